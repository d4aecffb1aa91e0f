Imports Galnelia.Comum

''' <summary>
''' Adding and editing a special number. xNUMERO = "" adds; any other value is the stored number
''' that will be edited.
''' </summary>
Public Class frmNUMEROSESPECIAIS_DADOS

    ''' <summary>
    ''' Stays empty while the form is adding. Carrega_dados sets it only when the number is found,
    ''' and btnCONCLUIR_Click then passes it to AlterarNumEspecial as the key of the stored record,
    ''' so the number typed in txtNUMERO may differ from it.
    ''' </summary>
    Public xNUMERO As String = ""

    ''' <summary>
    ''' Call this after the form is opened. If the lookup fails, the fields stay empty and xNUMERO
    ''' keeps its value, so Concluir then inserts instead of editing.
    ''' </summary>
    Public Sub Carrega_dados(ByVal Numero As String)
        Dim objNumEsp As New NumerosEspeciais(DLLSessao)
        Dim xDADOS As New NumerosEspeciais.stuNUMERO_ESPECIAL

        Cursor.Current = Cursors.WaitCursor

        If objNumEsp.LocalizarNumEspecial(Numero, xDADOS) Then
            xNUMERO = Numero

            txtNUMERO.Text = xDADOS.Numero
            txtN_REDUZIDO.Text = xDADOS.NReduzido

            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")
            txtNUMERO.Focus()

            Dim Restricoes As New RestricoesCadastros(DLLSessao)
            ' Only edit mode checks the Alterar restriction. In add mode the button keeps whatever
            ' state it already had.
            btnCONCLUIR.Enabled = Not Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.NumerosEspeciais, RestricoesCadastros.TiposAcao.Alterar)
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmNUMEROSESPECIAIS_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmNUMEROSESPECIAIS_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 30
        Me.Left = 110

        DLLSessao.TraduzTela(Me, Nothing)
        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Números Especiais")
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        Dim objNumEsp As New NumerosEspeciais(DLLSessao)
        Dim xDADOS As New NumerosEspeciais.stuNUMERO_ESPECIAL
        Dim xResultado As NumerosEspeciais.ResultadoGravacaoNumEspecial

        ' The password is asked before the fields are read, and a refusal leaves the form open
        ' with what was typed.
        If Not Testa_Senha(Usuarios.TipoSenha.Cadastro) Then Exit Sub

        xDADOS.Numero = txtNUMERO.Text
        xDADOS.NReduzido = txtN_REDUZIDO.Text

        ' An empty xNUMERO chooses insert; any other value chooses an update of that stored
        ' number.
        If xNUMERO = "" Then
            xResultado = objNumEsp.IncluirNumEspecial(xDADOS)
        Else
            xResultado = objNumEsp.AlterarNumEspecial(xNUMERO, xDADOS)
        End If

        ' Each refusal shows a message and keeps the form open. The validation cases move focus to
        ' the field to correct, while RegistroNaoEncontrado and UsuarioNaoEncontrado only show a
        ' message. Any result not listed is taken as a successful save.
        Select Case xResultado
            Case NumerosEspeciais.ResultadoGravacaoNumEspecial.NumeroVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Número") & "' " & DLLSessao.TraduzPalavra("corretamente"), MsgBoxStyle.Exclamation)
                txtNUMERO.Focus()
            Case NumerosEspeciais.ResultadoGravacaoNumEspecial.NumeroCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Número") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & vbCrLf & vbCrLf & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtNUMERO.Focus()
            Case NumerosEspeciais.ResultadoGravacaoNumEspecial.NReduzidoCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Nº Reduzido") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & vbCrLf & vbCrLf & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtN_REDUZIDO.Focus()
            Case NumerosEspeciais.ResultadoGravacaoNumEspecial.NumeroJaExistente
                MsgBox(DLLSessao.TraduzPalavra("Já existe um número especial cadastrado com este número"), MsgBoxStyle.Exclamation)
                txtNUMERO.Focus()
            Case NumerosEspeciais.ResultadoGravacaoNumEspecial.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
            Case NumerosEspeciais.ResultadoGravacaoNumEspecial.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
            Case Else
                ' The list screen is refreshed before this form closes, so the saved number
                ' appears there at once.
                frmNUMEROSESPECIAIS.Atualiza_Grade()
                Me.Close()
        End Select
    End Sub

End Class
