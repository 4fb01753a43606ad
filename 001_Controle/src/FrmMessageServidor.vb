''' <summary>
''' Lets the user choose whether this computer is set up as a server or a workstation, plus a new or
''' existing license for a server, and stores the choice in FrmADMIN.TipodeConfiguracao and
''' FrmADMIN.NovaLicenca. On load, the form closes itself when the fifth line of ServDef.ini already
''' reads SERVIDOR or ESTACAO. Otherwise it defaults to server with a new license. The exit button
''' asks for confirmation, then calls LerMysqlini and calls EndSistema when LerAqrINI is False.
''' </summary>
Public Class FrmMessageServidor

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        If rdbSERVIDOR.Checked = False And rdbESTACAO.Checked = False Then Exit Sub
       
        If rdbSERVIDOR.Checked = True Then
            FrmADMIN.TipodeConfiguracao = "SERVIDOR"
            ' Both license buttons are cleared whenever the mode toggles, so switching back to
            ' server forces a fresh license pick here.
            If rdbNovoLicenca.Checked = False And rdbExistenteLicenca.Checked = False Then
                MsgBox("Favor assinar um tipo de licença ", MsgBoxStyle.Information, "ESTRELA NORTE")
                Exit Sub

            End If
        End If
        If rdbESTACAO.Checked = True Then FrmADMIN.TipodeConfiguracao = "ESTAÇÃO"
        If rdbNovoLicenca.Checked = True Then
            FrmADMIN.NovaLicenca = True

        Else
            FrmADMIN.NovaLicenca = False
        End If

        Dim Msgs As String = "Este computador vai ser configurado como um " + FrmADMIN.TipodeConfiguracao + " CONFIRMAR?"
        ' 36 is MsgBoxStyle.YesNo (4) plus Question (32).
        Dim Vector As Short = MsgBox(Msgs, 36)
        ' The FrmADMIN fields are assigned before this question, so answering No still leaves them
        ' changed.
        If Vector = vbNo Then
            Exit Sub
        Else
            Me.Close()
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim Msg As String = "Deseja realmente sair?"
        Dim Vector As Short = MsgBox(Msg, 36)
        If Vector = vbNo Then
            Frm_espera.Close()
            Exit Sub
        Else
            LerMysqlini()

            If LerAqrINI = True Then
                Me.Close()
            Else
                EndSistema()
            End If

            Me.Close()
        End If
    End Sub

    Private Sub FrmMessageServidor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Flerstr As IO.StreamReader = Nothing
        Dim strLinha As String = Nothing
        Try
            ' The relative path resolves against the working directory; a missing file or fewer
            ' than five lines leaves the form open with the defaults.
            Flerstr = IO.File.OpenText("ServDef.ini")
            strLinha = Flerstr.ReadLine
            strLinha = Flerstr.ReadLine
            strLinha = Flerstr.ReadLine
            strLinha = Flerstr.ReadLine
            strLinha = Flerstr.ReadLine
            If strLinha = "SERVIDOR" Or strLinha = "ESTACAO" Then
                Flerstr.Close()
                Me.Close()
            End If

        Catch ex As Exception
        Finally
            If Flerstr IsNot Nothing Then Flerstr.Close()
        End Try

        rdbESTACAO.Checked = False
        rdbSERVIDOR.Checked = True
        grbLicenca.Visible = True
        rdbNovoLicenca.Checked = True
    End Sub

    Private Sub rdbESTACAO_CheckedChanged(sender As Object, e As EventArgs) Handles rdbESTACAO.CheckedChanged
        grbLicenca.Visible = False
        rdbNovoLicenca.Checked = False
        rdbExistenteLicenca.Checked = False
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking.
    ''' </summary>
    Private Sub rdbSERVIDOR_CheckedChanged(sender As Object, e As EventArgs) Handles rdbSERVIDOR.CheckedChanged
        grbLicenca.Visible = True
        rdbNovoLicenca.Checked = False
        rdbExistenteLicenca.Checked = False

    End Sub
End Class
