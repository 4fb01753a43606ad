' Starts a process from the given path and shows any start failure in a message box.
Imports System
Imports MySql.Data.MySqlClient
Imports System.Security
Imports System.Security.Cryptography

Module ModuloExecutarProg
    Public Sub ExecutarExe(ByVal Arquivo As String)
        Try
            Dim programa As New Process
            programa.StartInfo.FileName = Arquivo
            programa.Start()
        Catch ex As Exception
            ' Callers get no exception or result, only the shown message.
            MsgBox(ex.Message)
        End Try
    End Sub
End Module
