''' <summary>
''' Lets the user edit a digit count. The caller passes the current value in, the Load handler shows
''' it in the text box, and Save checks the entry before closing. After the form closes, the caller
''' reads Digitos, which is nonzero only when a valid entry was saved.
''' </summary>
Public Class frmETIQUETAS_CONFIG_DIGITOS

    ' VARIÁVEIS PÚBLICAS
    Public Digitos As Byte = 0

    ' VARIÁVEIS PRIVADAS
    Private DigitosAtual As Byte

    ''' <summary>
    ''' Call this before the form loads, because the Load handler copies this value into the text
    ''' box.
    ''' </summary>
    Public Sub InformaDigitosAtual(ByVal d As Byte)
        Me.DigitosAtual = d
    End Sub

    Private Sub frmETIQUETAS_CONFIG_DIGITOS_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.txtDIGITOS.Focus()
    End Sub

    Private Sub frmETIQUETAS_CONFIG_DIGITOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing, False, False)
        Me.txtDIGITOS.Text = Me.DigitosAtual.ToString()
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub btnSALVAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSALVAR.Click

        ' TryParse writes straight into Digitos and sets it to 0 on failure. Entries such as "300"
        ' (too big for a Byte), "abc" or "0" are rejected here and leave Digitos at 0.
        If Not Byte.TryParse(Me.txtDIGITOS.Text, Me.Digitos) OrElse Me.Digitos = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Dígitos", False, False) & "' " & DLLSessao.TraduzPalavra("corretamente", False, False).ToLower(), MsgBoxStyle.Exclamation)
            Me.txtDIGITOS.Focus()
        Else
            Me.Close()
        End If

    End Sub

End Class
