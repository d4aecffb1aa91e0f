Imports Galnelia.Comum

Public Class frmEQUIPAMENTOS_FUNCOES_DADOS

    ''' <summary>
    ''' Holds 0 for a new record and the loaded id after a successful lookup. EnviaDados uses it to
    ''' choose between insert and update.
    ''' </summary>
    Public xID_FUNCAO As Integer
    ''' <summary>
    ''' Set when the user may not alter this record type. EnviaDados then skips the save entirely.
    ''' </summary>
    Dim restri_alt As Boolean = False

    Private Sub frmEQUIPAMENTOS_FUNCOES_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing)
        Text = Text & " " & DLLSessao.TraduzPalavra("Funções do Equipamento", False, False)
        ' Load resets the id to 0, so a Carrega_Dados call made before the form is shown would be
        ' wiped here. It must run after Load.
        xID_FUNCAO = 0
        lblSTATUS.Text = DLLSessao.TraduzPalavra("Incluir", False, False)
    End Sub

    Private Sub frmEQUIPAMENTOS_FUNCOES_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Loads one function key into the form (called by frmEQUIPAMENTOS_FUNCOES after the form is
    ''' shown).
    ''' </summary>
    Sub Carrega_Dados(ByVal xID As Integer)
        Dim mDados As New EquipamentosFuncoes(DLLSessao)
        Dim stuFUNCAO As New EquipamentosFuncoes.stuEQUIPFUNCAO

        ' On a failed lookup nothing changes: the id stays 0, the status stays "Incluir", and
        ' saving inserts a new record.
        If mDados.LocalizarEquipFuncao(xID, stuFUNCAO) Then
            xID_FUNCAO = xID
            txtCODIGO.Text = stuFUNCAO.Codigo
            txtDESCRICAO.Text = stuFUNCAO.Descricao
            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar", False, False)

            Dim Restricoes As New RestricoesCadastros(DLLSessao)
            ' Only edit mode is restricted; inserts never reach this check. Disabling Concluir and
            ' setting the flag together keep the record from being changed.
            If Restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.FuncoesDoEquipamento, RestricoesCadastros.TiposAcao.Alterar) Then
                btnCONCLUIR.Enabled = False
                restri_alt = True
            End If
        End If
    End Sub

    Private Function EnviaDados() As Boolean
        ' A restricted form writes nothing, but the caller still sees success, refreshes the list
        ' grid and closes.
        If restri_alt Then Return True

        Dim mDados As New EquipamentosFuncoes(DLLSessao)
        ' Both values are trimmed first, so input such as " A1 " is sent as "A1", and a box
        ' holding only spaces reaches the save as empty.
        Dim stuFUNCAO As New EquipamentosFuncoes.stuEQUIPFUNCAO With {.Codigo = txtCODIGO.Text.Trim, .Descricao = txtDESCRICAO.Text.Trim}
        Dim Resultado As EquipamentosFuncoes.ResultadoGravacaoEquipFuncao

        If xID_FUNCAO = 0 Then
            Resultado = mDados.IncluirEquipFuncao(stuFUNCAO)
        Else
            Resultado = mDados.AlterarEquipFuncao(xID_FUNCAO, stuFUNCAO)
        End If

        ' Field errors show a translated message and move focus to the box concerned. Missing
        ' record or user only shows a message. Every result other than OK, listed or not, reaches
        ' the final Return False and keeps the form open.
        Select Case Resultado
            Case EquipamentosFuncoes.ResultadoGravacaoEquipFuncao.OK
                Return True
            Case EquipamentosFuncoes.ResultadoGravacaoEquipFuncao.CodigoVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo 'Código'", False, False), MsgBoxStyle.Exclamation)
                txtCODIGO.Focus()
            Case EquipamentosFuncoes.ResultadoGravacaoEquipFuncao.CodigoJaExistente
                MsgBox(DLLSessao.TraduzPalavra("Já existe uma função cadastrada com este código", False, False), MsgBoxStyle.Exclamation)
                txtCODIGO.Focus()
            Case EquipamentosFuncoes.ResultadoGravacaoEquipFuncao.CodigoCaracsInvalidos
                ' Chr(13) puts the text from MsgCaracteresInvalidos on its own line under the
                ' message.
                MsgBox(DLLSessao.TraduzPalavra("O campo 'Código' contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtCODIGO.Focus()
            Case EquipamentosFuncoes.ResultadoGravacaoEquipFuncao.DescricaoVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo 'Descrição'", False, False), MsgBoxStyle.Exclamation)
                txtDESCRICAO.Focus()
            Case EquipamentosFuncoes.ResultadoGravacaoEquipFuncao.DescricaoJaExistente
                MsgBox(DLLSessao.TraduzPalavra("Já existe uma função cadastrada com esta descrição", False, False), MsgBoxStyle.Exclamation)
                txtDESCRICAO.Focus()
            Case EquipamentosFuncoes.ResultadoGravacaoEquipFuncao.DescricaoCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo 'Descrição' contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtDESCRICAO.Focus()
            Case EquipamentosFuncoes.ResultadoGravacaoEquipFuncao.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), MsgBoxStyle.Exclamation)
            Case EquipamentosFuncoes.ResultadoGravacaoEquipFuncao.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), MsgBoxStyle.Exclamation)
        End Select
        Return False
    End Function

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        If EnviaDados() Then
            ' The list form's grid is refreshed only when that form is still open, and before this
            ' one closes.
            If Application.OpenForms("frmEQUIPAMENTOS_FUNCOES") IsNot Nothing Then frmEQUIPAMENTOS_FUNCOES.Atualiza_Grade()
            Me.Close()
        End If
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

End Class
