' Holds state for a Windows Forms form: one value shared by all instances, plus Win32 imports that
' find a top-level window by class or title and hide it.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmFechamento
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Shared, so every instance of the form sees one value, settable before any instance exists.
    ''' </summary>
    Public Shared caixa_id As Integer

    Dim Documento_Ant As String

    ' *** Parâmetros usados no posicionamento da tela do CMD ***
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' Returns zero when no window matches; otherwise its handle serves as hwnd for SetWindowPos.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    ''' <summary>
    ''' Win32 flag telling SetWindowPos to hide the target window.
    ''' </summary>
    Const SWP_HIDEWINDOW = &H80

    Dim tipo_rel As String

    'Vale
    Dim QtLinSeleccionada() As Integer
    Dim Documento As String
    Dim Filtro As String
End Class
