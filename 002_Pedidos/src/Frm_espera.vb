''' <summary>
''' The "please wait" window shown while a long job runs (Show, Refresh, then Close or Hide).
''' Shared by Controle, Pedidos and Telão.
''' </summary>
Public Class Frm_espera

End Class
