''' <summary>
''' Stops every listed timer on the application's forms. It never re-enables them, so any caller
''' that needs a timer again must switch each one back on individually.
''' </summary>
Module ModuloDesabilitar_timers

    Sub Timers_desabilitados()
        FrmAccessoSist.Timer1.Enabled = False
        FrmAccessoSist.Timer2.Enabled = False
        FrmTorneio.Timer3.Enabled = False
        FrmTorneio.Timer2.Enabled = False
        FrmVendasBar.Timer3.Enabled = False
        FrmVendasBar.Timer1.Enabled = False
        FrmVendasBar.Timer2.Enabled = False
        FrmVincularCartao.Timer1.Enabled = False
        FrmFicha.Timer3.Enabled = False
        FrmFicha.Timer_Atualizar_vendas.Enabled = False
        FrmFicha.Timer1.Enabled = False
        FrmFicha.Timer2.Enabled = False
        FrmFicha.Timer4.Enabled = False
        FrmFicha.Timer_Enebaled_timer_atualizar.Enabled = False
        FrmFechamento.Timer2.Enabled = False
        FrmTrocarCaixa.Timer1.Enabled = False
        FrmUsuarios.Timer1.Enabled = False
    End Sub

End Module
