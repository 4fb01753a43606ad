' Stand-in for the public postal-code web service that Controle's client and waiter screens ask for an address
' (http://cep.republicavirtual.com.br/web_cep.php?cep=...&formato=xml), which can't be had here. It answers the
' same XML from a small data file, a line per code: cep;uf;cidade;bairro;tipo_logradouro;logradouro. A code
' not in the file gets the answer "not found" (resultado 0, no address). setup.sh points the host name at this
' machine and starts it: mono Cep.exe ceps.txt (port 80, as the code's address names no port).
Imports System.IO
Imports System.Net
Imports System.Text

Module Servidor
    Sub Main(args As String())
        Dim enderecos As New Dictionary(Of String, String())
        For Each linha In File.ReadAllLines(args(0), Encoding.UTF8)
            Dim campos = linha.Split(";"c)
            If campos.Length = 6 Then enderecos(campos(0)) = campos
        Next
        Dim latin1 = Encoding.GetEncoding("iso-8859-1")
        Dim ouvinte As New HttpListener
        ouvinte.Prefixes.Add("http://*:80/")
        ouvinte.Start()
        Do
            Dim contexto = ouvinte.GetContext()
            Dim cep = New String(If(contexto.Request.QueryString("cep"), "").Where(AddressOf Char.IsDigit).ToArray())
            Dim campos As String() = Nothing
            Dim xml As String
            If enderecos.TryGetValue(cep, campos) Then
                xml = "<resultado>1</resultado><resultado_txt>sucesso - cep completo</resultado_txt>" &
                      $"<uf>{campos(1)}</uf><cidade>{campos(2)}</cidade><bairro>{campos(3)}</bairro>" &
                      $"<tipo_logradouro>{campos(4)}</tipo_logradouro><logradouro>{campos(5)}</logradouro>"
            Else
                xml = "<resultado>0</resultado><resultado_txt>sucesso - cep não encontrado</resultado_txt>"
            End If
            Dim corpo = latin1.GetBytes("<?xml version=""1.0"" encoding=""iso-8859-1""?>" & vbLf & "<webservicecep>" & xml & "</webservicecep>")
            contexto.Response.ContentType = "text/xml; charset=iso-8859-1"
            contexto.Response.OutputStream.Write(corpo, 0, corpo.Length)
            contexto.Response.Close()
        Loop
    End Sub
End Module
