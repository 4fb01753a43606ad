Module ModuloCodigoEmpPersonalizar

    'códigos das empresas, utilizados somente internamente para geração de preso e posteringa em próximas versões.
    'Para adicionar uma nova empresa basta incremetar uma nova variável.
    Public CodEmpBelviro As Integer = 5003
    Public CodEmpPelvatra As Integer = 5139
    Public CodIxdeLix As Integer = 5002
    Public CodEmpbelraDex As Integer = 278
    Public CodEmpCaltaNia As Integer = 385
    Public CodEmpVelveNex As Integer = 388
    Public CodEmpBelnoNex As Integer = 390
    Public CodEmpSyvoVo As Integer = 5129
    Public CodEmpBrivoBex As Integer = 5134
    Public CodEmpZenraRel As Integer = 5140
    Public CodEmpDratara As Integer = 5002
    Public QuaviVik As Integer = 5002
    Public CodEmpPeltelinPokerClube As Integer = 388
    Public CodEmpIxdetoPokerPortoAlegre As Integer = 5140
    Public PastaFotos As String = Nothing
End Module
