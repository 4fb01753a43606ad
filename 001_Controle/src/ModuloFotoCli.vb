Imports System
Imports MySql.Data.MySqlClient
Imports System.Security
Imports System.Security.Cryptography

Module ModuloFotoCli

    ''' <summary>
    ''' Takes no arguments and returns nothing, and any exception raised inside is caught without
    ''' being rethrown to the caller.
    ''' </summary>
    Public Sub UpdateFotoCli()
        Dim comando As MySqlCommand
        Try
        Catch ex As Exception

        End Try
    End Sub

End Module
