''' <summary>
''' Touch numeric keypad form that builds a digit string in vData, mirrors it in Txt_tela_cartao
''' and, on OK, copies the displayed text into Frm_Transacao_garcao. The Digit_preco, Digit_cartao
''' and Digit_Qtd_material flags on that form choose the target field: price, card or quantity.
''' Digit buttons append, Button_Corrige removes the last digit, and cancel closes the form without
''' copying anything.
''' </summary>
Public Class Frm_cartao_touch
    ''' <summary>
    ''' Digits entered so far; while it is empty the display shows "0".
    ''' </summary>
    Dim vData As String = ""
    Public NumeroCartao As String


    Private Sub Frm_cartao_touch_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        BackColor = Frm_Logim_garcom.BackColor

    End Sub

    ''' <summary>
    ''' The setter keeps the text box in step with vData and shows "0" instead of a blank when the
    ''' value is empty.
    ''' </summary>
    Property Data() As String
        Get
            Return vData
        End Get
        Set(ByVal Value As String)
            vData = Value
            If Value = "" Then
                Txt_tela_cartao.Text = "0"
            Else
                Txt_tela_cartao.Text = Value
            End If

        End Set
    End Property

    Sub NumericMouseUp(ByVal sender As Object, ByVal e As EventArgs) _
Handles Button1.MouseClick, Button2.MouseClick,
Button3.MouseClick, Button4.MouseClick, Button5.MouseClick,
Button6.MouseClick, Button7.MouseClick, Button8.MouseClick,
Button9.MouseClick, Button0.MouseClick
        ' The clicked button holds focus, so its name picks the digit. With any other control
        ' active, digit stays empty and nothing is appended.
        Dim digit As String = ""
        ' If Form control focus.
        If Me.ActiveControl.Name = "Button1" Then
            digit = "1"
        ElseIf Me.ActiveControl.Name = "Button2" Then
            digit = "2"
        ElseIf Me.ActiveControl.Name = "Button3" Then
            digit = "3"
        ElseIf Me.ActiveControl.Name = "Button4" Then
            digit = "4"
        ElseIf Me.ActiveControl.Name = "Button5" Then
            digit = "5"
        ElseIf Me.ActiveControl.Name = "Button6" Then
            digit = "6"
        ElseIf Me.ActiveControl.Name = "Button7" Then
            digit = "7"
        ElseIf Me.ActiveControl.Name = "Button8" Then
            digit = "8"
        ElseIf Me.ActiveControl.Name = "Button9" Then
            digit = "9"
        ElseIf Me.ActiveControl.Name = "Button0" Then
            digit = "0"
        End If
        ' guarita para nao incluir varios 0 no inico do texto 
        If sender Is Button0 And vData = "0" Then
            Exit Sub
        End If

        Data = Data & digit
    End Sub
    Private Sub Btn_OK_MouseUp(ByVal sender As Object _
            , ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_OK.MouseClick
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        ' Each flag is tested on its own, so every field whose flag is 1 receives the same text,
        ' including "0" when nothing was typed.
        If Frm_Transacao_garcao.Digit_preco = 1 Then
            Frm_Transacao_garcao.Txt_Venda_material.Text = Txt_tela_cartao.Text
        End If
        If Frm_Transacao_garcao.Digit_cartao = 1 Then
            Frm_Transacao_garcao.Txt_Cartão.Text = Txt_tela_cartao.Text
            ' The card number is written before Ler_cartão is called.
            Frm_Transacao_garcao.Ler_cartão()
        End If
        If Frm_Transacao_garcao.Digit_Qtd_material = 1 Then
            Frm_Transacao_garcao.Txt_Qtd_material.Text = Txt_tela_cartao.Text

        End If


    End Sub

    Private Sub buCancel_MouseUp(ByVal sender As Object _
            , ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_cancelar_agora.MouseClick
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()


    End Sub

    Private Sub buClear_MouseUp(ByVal sender As Object _
            , ByVal e As System.Windows.Forms.MouseEventArgs)
        Data = ""

    End Sub

    Private Sub Txt_tela_cartao_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_tela_cartao.KeyPress
        ' Digits and control keys such as Backspace pass through; any other key is discarded and a
        ' message is shown.
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MsgBox("Permite so numeros", vbInformation, "ERRO")
        End If
    End Sub

    Private Sub Button_Corrige_MouseClick(sender As Object, e As MouseEventArgs) Handles Button_Corrige.MouseClick
        ' An empty value stays empty; otherwise the last character is dropped, so "123" becomes
        ' "12".
        If Data.Length = 0 Then
            Data = ""
        Else
            Data = Data.Substring(0, Data.Length - 1)

        End If


    End Sub
    Private Sub NumericMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
Handles Button1.MouseClick, Button2.MouseClick,
Button3.MouseClick, Button4.MouseClick, Button5.MouseClick,
Button6.MouseClick, Button7.MouseClick, Button8.MouseClick,
Button9.MouseClick, Button0.MouseClick
    End Sub
End Class
