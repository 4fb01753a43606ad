Imports Controle.My.MyProject

''' <summary>
''' What the ranking and report tests share: the login's globals (a club with its company code, a cashier
''' with the rankings and reports screens), a form opened as the menu opens it, and its dialogs answered.
''' </summary>
Public MustInherit Class TelasDeRelatorio
    Protected Const Banco As String = "teste_controle"

    Protected Shared Sub Entrar(Optional empresa As Integer = 7001)
        Ambiente.Preparar(Banco)
        If Not Controle.ConectarLocal Then Controle.MysqlLocalConexao()
        Controle.USUARIO = "caixa1"
        Forms.FrmAccessoSist.tela_9 = 1
        Forms.FrmAccessoSist.tela_11 = 1
        Forms.FrmMenuPrincipal.codigo_empresa = empresa
        Controle.MetodoTravaSiste.CodigoEmp = CStr(empresa)
    End Sub

    ''' <summary>
    ''' Opens a form as the program does (<paramref name="abrir"/> shows it modal), runs <paramref name="acao"/>
    ''' on it once shown, then closes it. Errors inside come back out.
    ''' </summary>
    Protected Shared Sub NaTela(Of T As Form)(abrir As Action, acao As Action(Of T))
        Dim erro As Exception = Nothing
        Using relogio As New Timer With {.Interval = 200}
            AddHandler relogio.Tick,
                Sub()
                    Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                    If f Is Nothing Then Exit Sub
                    relogio.Stop()
                    Try
                        acao(f)
                    Catch ex As Exception
                        erro = ex
                    End Try
                    f.Close()
                End Sub
            relogio.Start()
            abrir()
        End Using
        If erro IsNot Nothing Then Throw New Exception("Na tela " & GetType(T).Name, erro)
    End Sub

    ''' <summary>Raises a grid's event as a user's click or edit on cell (<paramref name="coluna"/>, <paramref name="linha"/>) does.</summary>
    Protected Shared Sub NaGrade(grade As DataGridView, evento As String, coluna As Integer, linha As Integer)
        grade.CurrentCell = grade(coluna, linha)
        GetType(DataGridView).GetMethod("On" & evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance,
            Nothing, {GetType(DataGridViewCellEventArgs)}, Nothing).Invoke(grade, {New DataGridViewCellEventArgs(coluna, linha)})
    End Sub

    ''' <summary>
    ''' Runs <paramref name="acao"/> answering each message box or input box it opens (the innermost call answers) with <paramref name="resposta"/>
    ''' (an input box gets <paramref name="texto"/>); returns the dialogs' texts.
    ''' </summary>
    Private Shared nivel As Integer

    Protected Shared Function Dialogos(acao As Action, Optional resposta As DialogResult = DialogResult.OK, Optional texto As String = Nothing) As List(Of String)
        Dim antes = Application.OpenForms.Cast(Of Form).ToList()
        Dim vistos As New List(Of String)
        nivel += 1
        Dim meu = nivel
        Using relogio As New Timer With {.Interval = 100}
            AddHandler relogio.Tick,
                Sub()
                    If meu <> nivel Then Exit Sub
                    For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso Not antes.Contains(x) AndAlso (x.GetType().Namespace <> "Controle")).ToList()
                        Dim msg = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        vistos.Add(If(msg IsNot Nothing, CStr(msg.GetValue(f)), f.Text))
                        If texto IsNot Nothing Then
                            For Each c In f.Controls.OfType(Of TextBox)()
                                c.Text = texto
                            Next
                        End If
                        f.DialogResult = resposta
                    Next
                End Sub
            relogio.Start()
            Try
                acao()
            Finally
                nivel -= 1
            End Try
        End Using
        Return vistos
    End Function
End Class
