<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSisteCor
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSisteCor))
        Me.Btn_DodgerBlue = New System.Windows.Forms.Button()
        Me.Btn_CornflowerBlue = New System.Windows.Forms.Button()
        Me.Btn_Purple = New System.Windows.Forms.Button()
        Me.Btn_BlueViolet = New System.Windows.Forms.Button()
        Me.Btn_RoyalBlue = New System.Windows.Forms.Button()
        Me.Btn_Blue = New System.Windows.Forms.Button()
        Me.Btn_Teal = New System.Windows.Forms.Button()
        Me.Btn_Peru = New System.Windows.Forms.Button()
        Me.Btn_Green = New System.Windows.Forms.Button()
        Me.Btn_DarkOliveGreen = New System.Windows.Forms.Button()
        Me.Btn_Olive = New System.Windows.Forms.Button()
        Me.Btn_Goldenrod = New System.Windows.Forms.Button()
        Me.Btn_Maroon = New System.Windows.Forms.Button()
        Me.Btn_IndianRed = New System.Windows.Forms.Button()
        Me.Btn_silver = New System.Windows.Forms.Button()
        Me.Btn_Gray = New System.Windows.Forms.Button()
        Me.Btn_White = New System.Windows.Forms.Button()
        Me.Btn_Violet = New System.Windows.Forms.Button()
        Me.Btn_SpringGreen = New System.Windows.Forms.Button()
        Me.Btn_Black = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Btn_DodgerBlue
        '
        Me.Btn_DodgerBlue.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_DodgerBlue.Location = New System.Drawing.Point(92, 89)
        Me.Btn_DodgerBlue.Name = "Btn_DodgerBlue"
        Me.Btn_DodgerBlue.Size = New System.Drawing.Size(28, 23)
        Me.Btn_DodgerBlue.TabIndex = 47
        Me.Btn_DodgerBlue.UseVisualStyleBackColor = False
        '
        'Btn_CornflowerBlue
        '
        Me.Btn_CornflowerBlue.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Btn_CornflowerBlue.Location = New System.Drawing.Point(61, 89)
        Me.Btn_CornflowerBlue.Name = "Btn_CornflowerBlue"
        Me.Btn_CornflowerBlue.Size = New System.Drawing.Size(28, 23)
        Me.Btn_CornflowerBlue.TabIndex = 46
        Me.Btn_CornflowerBlue.UseVisualStyleBackColor = False
        '
        'Btn_Purple
        '
        Me.Btn_Purple.BackColor = System.Drawing.Color.Purple
        Me.Btn_Purple.Location = New System.Drawing.Point(30, 89)
        Me.Btn_Purple.Name = "Btn_Purple"
        Me.Btn_Purple.Size = New System.Drawing.Size(28, 23)
        Me.Btn_Purple.TabIndex = 45
        Me.Btn_Purple.UseVisualStyleBackColor = False
        '
        'Btn_BlueViolet
        '
        Me.Btn_BlueViolet.BackColor = System.Drawing.Color.BlueViolet
        Me.Btn_BlueViolet.Location = New System.Drawing.Point(1, 89)
        Me.Btn_BlueViolet.Name = "Btn_BlueViolet"
        Me.Btn_BlueViolet.Size = New System.Drawing.Size(28, 23)
        Me.Btn_BlueViolet.TabIndex = 44
        Me.Btn_BlueViolet.UseVisualStyleBackColor = False
        '
        'Btn_RoyalBlue
        '
        Me.Btn_RoyalBlue.BackColor = System.Drawing.Color.RoyalBlue
        Me.Btn_RoyalBlue.Location = New System.Drawing.Point(92, 60)
        Me.Btn_RoyalBlue.Name = "Btn_RoyalBlue"
        Me.Btn_RoyalBlue.Size = New System.Drawing.Size(28, 23)
        Me.Btn_RoyalBlue.TabIndex = 43
        Me.Btn_RoyalBlue.UseVisualStyleBackColor = False
        '
        'Btn_Blue
        '
        Me.Btn_Blue.BackColor = System.Drawing.Color.Blue
        Me.Btn_Blue.Location = New System.Drawing.Point(61, 60)
        Me.Btn_Blue.Name = "Btn_Blue"
        Me.Btn_Blue.Size = New System.Drawing.Size(28, 23)
        Me.Btn_Blue.TabIndex = 42
        Me.Btn_Blue.UseVisualStyleBackColor = False
        '
        'Btn_Teal
        '
        Me.Btn_Teal.BackColor = System.Drawing.Color.Teal
        Me.Btn_Teal.Location = New System.Drawing.Point(30, 60)
        Me.Btn_Teal.Name = "Btn_Teal"
        Me.Btn_Teal.Size = New System.Drawing.Size(28, 23)
        Me.Btn_Teal.TabIndex = 41
        Me.Btn_Teal.UseVisualStyleBackColor = False
        '
        'Btn_Peru
        '
        Me.Btn_Peru.BackColor = System.Drawing.Color.Peru
        Me.Btn_Peru.Location = New System.Drawing.Point(1, 60)
        Me.Btn_Peru.Name = "Btn_Peru"
        Me.Btn_Peru.Size = New System.Drawing.Size(28, 23)
        Me.Btn_Peru.TabIndex = 40
        Me.Btn_Peru.UseVisualStyleBackColor = False
        '
        'Btn_Green
        '
        Me.Btn_Green.BackColor = System.Drawing.Color.Green
        Me.Btn_Green.Location = New System.Drawing.Point(92, 31)
        Me.Btn_Green.Name = "Btn_Green"
        Me.Btn_Green.Size = New System.Drawing.Size(28, 23)
        Me.Btn_Green.TabIndex = 39
        Me.Btn_Green.UseVisualStyleBackColor = False
        '
        'Btn_DarkOliveGreen
        '
        Me.Btn_DarkOliveGreen.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Btn_DarkOliveGreen.Location = New System.Drawing.Point(61, 31)
        Me.Btn_DarkOliveGreen.Name = "Btn_DarkOliveGreen"
        Me.Btn_DarkOliveGreen.Size = New System.Drawing.Size(28, 23)
        Me.Btn_DarkOliveGreen.TabIndex = 38
        Me.Btn_DarkOliveGreen.UseVisualStyleBackColor = False
        '
        'Btn_Olive
        '
        Me.Btn_Olive.BackColor = System.Drawing.Color.Olive
        Me.Btn_Olive.Location = New System.Drawing.Point(30, 31)
        Me.Btn_Olive.Name = "Btn_Olive"
        Me.Btn_Olive.Size = New System.Drawing.Size(28, 23)
        Me.Btn_Olive.TabIndex = 37
        Me.Btn_Olive.UseVisualStyleBackColor = False
        '
        'Btn_Goldenrod
        '
        Me.Btn_Goldenrod.BackColor = System.Drawing.Color.Goldenrod
        Me.Btn_Goldenrod.Location = New System.Drawing.Point(1, 31)
        Me.Btn_Goldenrod.Name = "Btn_Goldenrod"
        Me.Btn_Goldenrod.Size = New System.Drawing.Size(28, 23)
        Me.Btn_Goldenrod.TabIndex = 36
        Me.Btn_Goldenrod.UseVisualStyleBackColor = False
        '
        'Btn_Maroon
        '
        Me.Btn_Maroon.BackColor = System.Drawing.Color.Maroon
        Me.Btn_Maroon.Location = New System.Drawing.Point(92, 2)
        Me.Btn_Maroon.Name = "Btn_Maroon"
        Me.Btn_Maroon.Size = New System.Drawing.Size(28, 23)
        Me.Btn_Maroon.TabIndex = 35
        Me.Btn_Maroon.UseVisualStyleBackColor = False
        '
        'Btn_IndianRed
        '
        Me.Btn_IndianRed.BackColor = System.Drawing.Color.IndianRed
        Me.Btn_IndianRed.Location = New System.Drawing.Point(61, 2)
        Me.Btn_IndianRed.Name = "Btn_IndianRed"
        Me.Btn_IndianRed.Size = New System.Drawing.Size(28, 23)
        Me.Btn_IndianRed.TabIndex = 34
        Me.Btn_IndianRed.UseVisualStyleBackColor = False
        '
        'Btn_silver
        '
        Me.Btn_silver.BackColor = System.Drawing.Color.Silver
        Me.Btn_silver.Location = New System.Drawing.Point(30, 2)
        Me.Btn_silver.Name = "Btn_silver"
        Me.Btn_silver.Size = New System.Drawing.Size(28, 23)
        Me.Btn_silver.TabIndex = 33
        Me.Btn_silver.UseVisualStyleBackColor = False
        '
        'Btn_Gray
        '
        Me.Btn_Gray.BackColor = System.Drawing.Color.Gray
        Me.Btn_Gray.Location = New System.Drawing.Point(1, 2)
        Me.Btn_Gray.Name = "Btn_Gray"
        Me.Btn_Gray.Size = New System.Drawing.Size(28, 23)
        Me.Btn_Gray.TabIndex = 32
        Me.Btn_Gray.UseVisualStyleBackColor = False
        '
        'Btn_White
        '
        Me.Btn_White.BackColor = System.Drawing.Color.White
        Me.Btn_White.Location = New System.Drawing.Point(92, 114)
        Me.Btn_White.Name = "Btn_White"
        Me.Btn_White.Size = New System.Drawing.Size(28, 23)
        Me.Btn_White.TabIndex = 51
        Me.Btn_White.UseVisualStyleBackColor = False
        '
        'Btn_Violet
        '
        Me.Btn_Violet.BackColor = System.Drawing.Color.Violet
        Me.Btn_Violet.Location = New System.Drawing.Point(61, 114)
        Me.Btn_Violet.Name = "Btn_Violet"
        Me.Btn_Violet.Size = New System.Drawing.Size(28, 23)
        Me.Btn_Violet.TabIndex = 50
        Me.Btn_Violet.UseVisualStyleBackColor = False
        '
        'Btn_SpringGreen
        '
        Me.Btn_SpringGreen.BackColor = System.Drawing.Color.SpringGreen
        Me.Btn_SpringGreen.Location = New System.Drawing.Point(30, 114)
        Me.Btn_SpringGreen.Name = "Btn_SpringGreen"
        Me.Btn_SpringGreen.Size = New System.Drawing.Size(28, 23)
        Me.Btn_SpringGreen.TabIndex = 49
        Me.Btn_SpringGreen.UseVisualStyleBackColor = False
        '
        'Btn_Black
        '
        Me.Btn_Black.BackColor = System.Drawing.Color.Black
        Me.Btn_Black.Location = New System.Drawing.Point(1, 114)
        Me.Btn_Black.Name = "Btn_Black"
        Me.Btn_Black.Size = New System.Drawing.Size(28, 23)
        Me.Btn_Black.TabIndex = 48
        Me.Btn_Black.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(3, 162)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(28, 23)
        Me.Button1.TabIndex = 52
        Me.Button1.UseVisualStyleBackColor = False
        '
        'FrmSisteCor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(121, 138)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Btn_White)
        Me.Controls.Add(Me.Btn_Violet)
        Me.Controls.Add(Me.Btn_SpringGreen)
        Me.Controls.Add(Me.Btn_Black)
        Me.Controls.Add(Me.Btn_DodgerBlue)
        Me.Controls.Add(Me.Btn_CornflowerBlue)
        Me.Controls.Add(Me.Btn_Purple)
        Me.Controls.Add(Me.Btn_BlueViolet)
        Me.Controls.Add(Me.Btn_RoyalBlue)
        Me.Controls.Add(Me.Btn_Blue)
        Me.Controls.Add(Me.Btn_Teal)
        Me.Controls.Add(Me.Btn_Peru)
        Me.Controls.Add(Me.Btn_Green)
        Me.Controls.Add(Me.Btn_DarkOliveGreen)
        Me.Controls.Add(Me.Btn_Olive)
        Me.Controls.Add(Me.Btn_Goldenrod)
        Me.Controls.Add(Me.Btn_Maroon)
        Me.Controls.Add(Me.Btn_IndianRed)
        Me.Controls.Add(Me.Btn_silver)
        Me.Controls.Add(Me.Btn_Gray)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSisteCor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmSisteCor"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_DodgerBlue As System.Windows.Forms.Button
    Friend WithEvents Btn_CornflowerBlue As System.Windows.Forms.Button
    Friend WithEvents Btn_Purple As System.Windows.Forms.Button
    Friend WithEvents Btn_BlueViolet As System.Windows.Forms.Button
    Friend WithEvents Btn_RoyalBlue As System.Windows.Forms.Button
    Friend WithEvents Btn_Blue As System.Windows.Forms.Button
    Friend WithEvents Btn_Teal As System.Windows.Forms.Button
    Friend WithEvents Btn_Peru As System.Windows.Forms.Button
    Friend WithEvents Btn_Green As System.Windows.Forms.Button
    Friend WithEvents Btn_DarkOliveGreen As System.Windows.Forms.Button
    Friend WithEvents Btn_Olive As System.Windows.Forms.Button
    Friend WithEvents Btn_Goldenrod As System.Windows.Forms.Button
    Friend WithEvents Btn_Maroon As System.Windows.Forms.Button
    Friend WithEvents Btn_IndianRed As System.Windows.Forms.Button
    Friend WithEvents Btn_silver As System.Windows.Forms.Button
    Friend WithEvents Btn_Gray As System.Windows.Forms.Button
    Friend WithEvents Btn_White As System.Windows.Forms.Button
    Friend WithEvents Btn_Violet As System.Windows.Forms.Button
    Friend WithEvents Btn_SpringGreen As System.Windows.Forms.Button
    Friend WithEvents Btn_Black As System.Windows.Forms.Button
    Friend WithEvents Button1 As Button
End Class
