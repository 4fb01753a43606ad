Partial Class Frm_Telao
    Inherits System.Windows.Forms.Form

    Friend WithEvents LblPr1 As Label
    Friend WithEvents lblPr3 As Label
    Friend WithEvents LblPr2 As Label
    Friend WithEvents lblPr5 As Label
    Friend WithEvents lblPr4 As Label
    Friend WithEvents TimerPremios As Timer
    Friend WithEvents lbl_Premio As Label
    Friend WithEvents Lbl_Encabe_Premio As Label
    Friend WithEvents Lbl_Tempo_chrono As Label
    Friend WithEvents ProgressBar1 As DevComponents.DotNetBar.Controls.ProgressBarX
End Class
