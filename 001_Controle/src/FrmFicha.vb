' Partial Windows Forms form that keeps a record id, a decimal total and two status strings, and
' declares user32 functions for finding a window and changing its position or visibility.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Threading
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmFicha
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Private id As Integer
    Private total As Decimal




    'para rebuy



    Private mo_status As String


    Private mo_data_compensado As String

    ''' <summary>
    ''' Win32 call that moves, resizes or reorders a window by handle; wFlags picks the action, such
    ''' as the show or hide flags below.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, _
    ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, _
    ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' Uses the ANSI entry point to return a top-level window handle matched by class name or
    ''' title, or zero if none matches.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" _
    (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer

    ''' <summary>
    ''' Values for the SetWindowPos wFlags argument.
    ''' </summary>
    Private Const SWP_HIDEWINDOW As Integer = &H80
    Private Const SWP_SHOWWINDOW As Integer = &H40

#Region "palavra barra rake_jp"
#End Region
#Region "DO DATA GRID"

#End Region
End Class
