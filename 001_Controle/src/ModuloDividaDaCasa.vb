''' <summary>
''' Holds one shared, initially empty string and a sub whose body is empty.
''' </summary>
Module ModuloDividaDaCasa

    ''' <summary>
    ''' Module-level and public, so all callers read and overwrite one value.
    ''' </summary>
    Public DcCpf As String = String.Empty
    Public Sub DividaDaCasa()
    End Sub
End Module
