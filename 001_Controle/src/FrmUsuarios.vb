' Declares the designer-made members of a Windows Forms window: yes/no radio button pairs in
' panels, labels, picture boxes, check boxes, and a text box with a browse button and save-file
' dialog. It also declares user32 calls to find a top-level window and to show, hide or reposition
' it. The controls are WithEvents fields, so any method of the class can attach to their events
' with a Handles clause.
Imports System.Threading.Thread
Imports System.Data.OleDb
Imports System.Drawing.Printing.PrintDocument
Imports System.Security.Cryptography
Imports System.Threading
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmUsuarios
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Radio buttons clear each other only among siblings of the same parent, so each SIM/NAO pair
    ''' needs its own container to be set independently. Moving a button to another panel changes
    ''' which buttons it clears.
    ''' </summary>
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents RdbSistemaSocioNAO As System.Windows.Forms.RadioButton
    Friend WithEvents RdbSistemaSocioSIM As System.Windows.Forms.RadioButton
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents RdbTrazerCliComCartoNAO As System.Windows.Forms.RadioButton
    Friend WithEvents RdbTrazerCliComCartoSIM As System.Windows.Forms.RadioButton
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents RdbSugesDocNAO As System.Windows.Forms.RadioButton
    Friend WithEvents RdbSugesDocSIM As System.Windows.Forms.RadioButton
    Friend WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel31 As System.Windows.Forms.Panel
    Friend WithEvents Rdb_ImprimirComprovante_NAO As System.Windows.Forms.RadioButton
    Friend WithEvents Rdb_ImprimirComprovante_SIM As System.Windows.Forms.RadioButton
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel34 As System.Windows.Forms.Panel
    Friend WithEvents RdbPemaneciaJogNAO As System.Windows.Forms.RadioButton
    Friend WithEvents RdbPemaneciaJogSIM As System.Windows.Forms.RadioButton
    Friend WithEvents Panel35 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel36 As System.Windows.Forms.Panel
    Friend WithEvents RdbLimiteCredJogNAO As System.Windows.Forms.RadioButton
    Friend WithEvents RdbLimiteCredJogSIM As System.Windows.Forms.RadioButton
    Friend WithEvents Panel37 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel38 As System.Windows.Forms.Panel
    Friend WithEvents RdbSugesCartaoNAO As System.Windows.Forms.RadioButton
    Friend WithEvents RdbSugesCartaoSIM As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Unlike the radio pairs, each check box keeps its own on/off state, independent of the
    ''' others.
    ''' </summary>
    Friend WithEvents CHK_TipoPagamento As System.Windows.Forms.CheckBox
    Friend WithEvents TxtPastaFotosCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents BtnProcurarFotos As System.Windows.Forms.Button
    Friend WithEvents sfdpastafotocliente As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Chk_FazerFechamento As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAbrirFecharTrocarCaixa As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCaixaConsolidada As System.Windows.Forms.CheckBox
    Friend WithEvents Panel39 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents chk_master As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Without SWP_NOMOVE or SWP_NOSIZE in wFlags, x, y, cx and cy are applied too, so a visibility
    ''' change alone must still pass the window's current bounds.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' The FindWindowA alias uses the ANSI entry point. Nothing for either argument matches any
    ''' class or title, and a zero result means no window matched.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    ''' <summary>
    ''' Flags for wFlags of SetWindowPos. They can be combined with other SWP flags using Or.
    ''' </summary>
    Private Const SWP_HIDEWINDOW As Integer = &H80
    Private Const SWP_SHOWWINDOW As Integer = &H40

End Class
