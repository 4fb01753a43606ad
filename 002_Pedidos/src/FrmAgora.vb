''' <summary>
''' The clock read once per transaction: AGORA() sets the date and time parts as zero-padded text
''' (yyyy, MM, dd, HH, mm, ss), which callers join into 'yyyy-MM-dd HH:mm:ss' literals.
''' Shared by Controle, Pedidos and Telão.
''' </summary>
Module FrmAgora
    Public AnoAgora As String
    Public MesAgora As String
    Public DiaAgora As String
    Public HoraAgora As String
    Public MinutoAgora As String
    Public SegundoAgora As String

    Public Sub AGORA()
        Dim Agora As Date = Now
        AnoAgora = Agora.ToString("yyyy")
        MesAgora = Agora.ToString("MM")
        DiaAgora = Agora.ToString("dd")
        HoraAgora = Agora.ToString("HH")
        MinutoAgora = Agora.ToString("mm")
        SegundoAgora = Agora.ToString("ss")
    End Sub
End Module
