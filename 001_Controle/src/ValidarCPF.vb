Module ValidarCPF
    ''' <summary>
    ''' Length must be exactly 11, so a CPF with dots or a dash fails. Any non-digit character
    ''' counts as 0 through Val.
    ''' </summary>
    Function FU_ValidaCPF(ByVal CPF As String) As Boolean
        Dim soma As Integer   ' armazena a soma dos digitos
        Dim resto As Integer  ' armazena o resto da divisao por 11
        Dim cont As Integer ' controle do loop

        soma = 0

        ' teste do primeiro digito verificador
        If Not (Len(CPF) = 11) Then
            Return (False)
        End If

        ' CPFs formed by eleven repetitions of the same digit are not valid.
        If CPF = StrDup(11, Mid(CPF, 1, 1)) Then
            Return (False)
        End If

        For cont = 1 To 9 ' como vimos, o primeiro digito verificador verifica os 9 primeiros numeros do CPF
            soma = soma + Val(Mid(CPF, cont, 1)) * (11 - cont)
            ' Val(string) funcao que converte uma string em numero, retirando os espacos a esquerda e direita
            ' Mid(string, posição_inicial, quantidade_de_caracteres) função que extrai uma certa quantidade de caracteres de uma string, começando de uma determinada posição
        Next cont

        ' This is 11 minus soma mod 11. For soma 295: 295 mod 11 = 9, giving 2.
        resto = 11 - (soma - (Int(soma / 11) * 11))

        ' Remainders that give 10 or 11 map to check digit 0.
        If resto = 10 Or resto = 11 Then
            resto = 0
        End If

        If Not Val(resto) = Val(Mid(CPF, 10, 1)) Then
            Return (False)
        End If

        ' teste do segundo digito verificador
        soma = 0
        For cont = 1 To 10  ' como vimos O segundo digito verificador verifica os 9 primeiros numeros do CPF e o primeiro digito verificador
            ' Weights run 11 down to 2 over the first ten characters, including the first check
            ' digit.
            soma = soma + Val(Mid(CPF, cont, 1)) * (12 - cont)
        Next cont

        resto = 11 - (soma - (Int(soma / 11) * 11))

        If resto = 10 Or resto = 11 Then
            resto = 0
        End If

        If Not Val(resto) = Val(Mid(CPF, 11, 1)) Then
            Return (False)
        End If

        Return (True)

    End Function
End Module
