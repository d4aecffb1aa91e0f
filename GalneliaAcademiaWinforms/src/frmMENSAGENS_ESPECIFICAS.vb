' Lists stored messages with the name of the linked person, lets the user add, edit and delete
' them, and sends them to equipment. Load runs AjustaTela, EncheCombos and AtualizaGrade in that
' order, and AtualizaGrade rebinds the grid and then reapplies the quick-search filter, so
' refreshes keep the current search. Sending runs EnviaMensagens on a worker thread, one equipment
' at a time, while the UI thread pumps events. The worker reports back only through
' msg_result_envio and msg_result_style, which the click handler reads after the thread has ended.
' While the progress panel is visible, the form refuses to close.
Imports System.Threading
Imports Galnelia.Comum
Imports Galnelia.Comum.MensagensEspecificas
Imports Galnelia.Academia

Public Class frmMENSAGENS_ESPECIFICAS
    ''' <summary>
    ''' Written by EnviaMensagens on the worker thread and read only after that thread is no longer
    ''' alive; each send overwrites both, so the box shown at the end reports the last equipment
    ''' processed.
    ''' </summary>
    Private msg_result_envio As String
    Private msg_result_style As MsgBoxStyle

#Region "Rotinas de Inicialização"
    ' **** ROTINA EXECUTADA NO FECHAMENTO DO FORMULÁRIO ****
    Private Sub frmMENSAGENS_ESPECIFICAS_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ' **** ROTINA EXECUTADA NO FECHAMENTO DO FORMULÁRIO ****
    Private Sub frmMENSAGENS_ESPECIFICAS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' pnlPROCESSO is visible only during the send loop, whose DoEvents calls let a close
        ' request through; cancelling here keeps the form alive until the loop finishes.
        If pnlPROCESSO.Visible Then
            e.Cancel = True
        End If
    End Sub

    ' **** ROTINA EXECUTADA NA CARGA DO FORMULÁRIO ****
    Private Sub frmMENSAGENS_ESPECIFICAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' AjustaTela sets button permissions first, and EncheCombos may then hide btnENVIAR.
        Call AjustaTela()

        Call EncheCombos()

        Call AtualizaGrade()
    End Sub

    ' **** ROTINA EXECUTADA NO REDIMENSIONAMENTO DO FORMULARIO ****
    Private Sub frmMENSAGENS_ESPECIFICAS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        CentralizaObjeto(pnlENVIAR, Me)
    End Sub

    ' **** ROTINA DE AJUSTE DA TELA DE ACORDO COM AS DIMENSOES E RESOLUCAO ****
    Private Sub AjustaTela()
        Me.Location = New System.Drawing.Point(10, 10)

        Me.Text = Me.Text & " " & DLLSessao.TraduzPalavra("Mensagens Específicas", False, False)

        pnlPROCESSO.Location = New Point(11, 54)

        Dim restricao As New RestricoesCadastros(DLLSessao)

        ' VerificaRestricaoCadastro returning True disables the button; btnEXCLUIR.Enabled also
        ' gates the Delete key in dgvGRADE_KeyDown.
        btnINCLUIR.Enabled = Not restricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, _
                                                                     RestricoesCadastros.TiposTelasCadastro.MensagensEspecificas, _
                                                                     RestricoesCadastros.TiposAcao.Incluir)
        btnEXCLUIR.Enabled = Not restricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, _
                                                                    RestricoesCadastros.TiposTelasCadastro.MensagensEspecificas, _
                                                                    RestricoesCadastros.TiposAcao.Excluir)
    End Sub

    ' **** ROTINA DE CARREGAMENTO DE ITENS DAS COMBO ****
    Private Sub EncheCombos()
        Dim consulta As New Consultas(DLLSessao)
        Dim equipam_lst As New Comum.ListaEquipamentosDisponiveis(DLLSessao, False)

        Dim tabela_dev As New DataTable()
        tabela_dev.Columns.Add("id", GetType(Integer))
        tabela_dev.Columns.Add("descricao", GetType(String))

        tabela_dev.Rows.Add(0, "Todos")

        Using tabela As DataTable = consulta.RetornaTabela("select id, codigo, descricao, tipo from equipamentos order by codigo", 0, False)
            Dim ok As Boolean

            For Each row As DataRow In tabela.Rows
                ' Only equipment whose tipo EnviaMensagemEspecifica accepts is listed.
                ok = equipam_lst.EnviaMensagemEspecifica(CInt(row.Item("tipo")))
                If ok Then
                    tabela_dev.Rows.Add(CInt(row.Item("id")), row.Item("codigo").ToString & " - " & row.Item("descricao").ToString)
                End If
            Next
        End Using

        cboEQUIPAMENTO.DataSource = tabela_dev
        cboEQUIPAMENTO.DisplayMember = "descricao"
        cboEQUIPAMENTO.ValueMember = "id"

        If cboEQUIPAMENTO.Items.Count <= 1 Then
            btnENVIAR.Visible = False
        End If
    End Sub

    ' **** ROTINA DE ATUALIZAÇÃO DOS DADOS DO GRID ****
    Public Sub AtualizaGrade()
        Dim consulta As New Consultas(DLLSessao)

        Dim SQL As New Text.StringBuilder

        SQL.Append("select m.id, p.nome as pessoa, m.data, m.mensagem ")
        SQL.Append("from mensagens m left join pessoas p on p.id = m.pessoa_id")

        Dim usuario As New Usuarios(DLLSessao)

        Dim restrições As New Text.StringBuilder

        Dim restricao As String
        ' The returned string goes straight after "in", so it must already be a parenthesised
        ' list; null or empty adds no condition. With both lists the tail is " where
        ' p.classificacao_id in X and p.empresa_id in Y"; with only the company list it is " where
        ' p.empresa_id in Y". Any such condition also drops messages whose left join found no
        ' person, since p columns are null there.
        restricao = usuario.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)

        If Not String.IsNullOrEmpty(restricao) Then
            restrições.Append(" where p.classificacao_id in ")
            restrições.Append(restricao)
        End If

        restricao = usuario.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)

        If Not String.IsNullOrEmpty(restricao) Then
            If restrições.Length > 0 Then
                restrições.Append(" and ")
            Else
                restrições.Append(" where ")
            End If

            restrições.Append("p.empresa_id in ")
            restrições.Append(restricao)
        End If

        SQL.Append(restrições.ToString)
        SQL.Append(" order by m.data")

        dgvGRADE.DataSource = consulta.RetornaTabela(SQL.ToString, 0, False)

        ' Columns are addressed by position in select order (id, pessoa, data, mensagem); the
        ' hidden id column is still read by name for editing and deleting.
        dgvGRADE.Columns(0).Visible = False

        dgvGRADE.Columns(1).HeaderText = "Pessoa"
        dgvGRADE.Columns(1).Width = 200

        dgvGRADE.Columns(2).HeaderText = "Data"
        dgvGRADE.Columns(2).Width = 120

        dgvGRADE.Columns(3).HeaderText = "Mensagem"
        dgvGRADE.Columns(3).Width = 200

        ' Public so other code can refresh the grid; reapplying the filter keeps the quick search
        ' in effect after the rebind.
        AplicaFiltro()
    End Sub

    ' **** ROTINA EXECUTADA NO CLIQUE DO BOTÃO INCLUIR ****
    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Call Abre_Form(frmMENSAGENS_ESPECIFICAS_DADOS)
    End Sub

    ' **** ROTINA EXECUTADA NO CLIQUE DO BOTÃO ALTERAR ****
    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        ' The double-click handler uses neither argument and works from CurrentRow, so passing
        ' Nothing is enough.
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    ' **** ROTINA EXECUTADA NO CLIQUE DO BOTÃO EXCLUIR ****
    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        ' The deletion password is asked before the selection is checked.
        If Not Testa_Senha(Usuarios.TipoSenha.Exclusao) Then
            Return
        End If

        Dim msg As String = ""

        If dgvGRADE.SelectedRows.Count = 0 Then
            Return
        ElseIf dgvGRADE.SelectedRows.Count = 1 Then
            msg = "Tem certeza que deseja excluir a mensagem selecionada?"
        Else
            msg = "Deseja excluir todos os registros selecionados?"
        End If

        If MessageBox.Show(msg, Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Disabling the button also blocks the Delete key shortcut while the loop runs.
            btnEXCLUIR.Enabled = False

            Dim mensagens As New Comum.MensagensEspecificas(DLLSessao)

            ' Each selected row is deleted by its hidden id. The first UsuarioNaoEncontrado or
            ' RegistroNaoEncontrado stops the loop, leaving later rows untouched, while rows
            ' already deleted stay deleted; the grid is refreshed either way.
            For Each row As DataGridViewRow In dgvGRADE.SelectedRows
                Select Case mensagens.ExcluirMensagem(CInt(row.Cells("id").Value))
                    Case ResultadoExclusaoMensagem.UsuarioNaoEncontrado
                        MessageBox.Show("Usuário não encontrado", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit For
                    Case ResultadoExclusaoMensagem.RegistroNaoEncontrado
                        MessageBox.Show("Registro não encontrado", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit For
                    Case ResultadoExclusaoMensagem.OK
                        'Mensagem excluída com sucesso
                End Select
            Next row

            Call AtualizaGrade()
            btnEXCLUIR.Enabled = True
        End If
    End Sub

    ' **** ROTINA EXECUTADA NO CLIQUE DO BOTÃO SAIR ****
    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    ' **** ROTINA EXECUTADA NO DUPLO CLIQUE NO GRID ****
    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        If dgvGRADE.CurrentRow Is Nothing Then Exit Sub

        Call Abre_Form(frmMENSAGENS_ESPECIFICAS_DADOS)
        ' The form is opened first and then loaded with the id of the current row.
        frmMENSAGENS_ESPECIFICAS_DADOS.CarregaDados(CInt(dgvGRADE.CurrentRow.Cells.Item("id").Value))
    End Sub

    ' **** ROTINA EXECUTADA QUANDO UMA TECLA É PRESSIONADA NO GRID ****
    Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
        ' Pressing Delete follows the same permission and in-progress state as the button.
        If Not btnEXCLUIR.Enabled Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            btnEXCLUIR_Click(Nothing, Nothing)
        End If
    End Sub
#End Region

#Region "Implementação - Pesquisa rapida"
    ''' <summary>
    ''' Builds a RowFilter that ORs a LIKE test over every String column of the bound table. For the
    ''' text ana, with pessoa and mensagem as the string columns, the filter is "pessoa like '%ana%'
    ''' or mensagem like '%ana%'". Column names are inserted without brackets. Empty text clears the
    ''' filter.
    ''' </summary>
    Private Sub AplicaFiltro()
        Dim dtGrid As DataTable = dgvGRADE.DataSource

        ' The filter is built from the corrected text, and the box keeps the text as typed.
        Dim textoPesquisa As String = Comum.modPUBLICO.CorrigeCharsRowFilter(Me.txtPESQUISA_RAPIDA.Text)

        If Not String.IsNullOrEmpty(textoPesquisa) Then
            Dim sql As New System.Text.StringBuilder

            For Each coluna As DataColumn In dtGrid.Columns
                If coluna.DataType Is GetType(System.String) Then
                    If sql.Length > 0 Then
                        sql.Append(" or ")
                    End If

                    sql.Append(coluna.ColumnName & " like '%" & textoPesquisa & "%'")
                End If
            Next coluna

            dtGrid.DefaultView.RowFilter = sql.ToString
        Else
            dtGrid.DefaultView.RowFilter = ""
        End If

        dgvGRADE.DataSource = dtGrid
    End Sub

    ' **** ROTINA EXECUTADA QUANDO ALGO É DIGITADO NO CAMPO DE PESQUISA ****
    Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
        Call AplicaFiltro()
    End Sub
#End Region

#Region "Envio de mensagem via offline"
    Private Sub btnENVIAR_Click(sender As Object, e As EventArgs) Handles btnENVIAR.Click
        pnlENVIAR.BringToFront()
        pnlENVIAR.Visible = True
    End Sub

    Private Sub btnENVIAR_FECHAR_Click(sender As Object, e As EventArgs) Handles btnENVIAR_FECHAR.Click
        pnlENVIAR.Visible = False
    End Sub

    Private Sub btnENVIAR_OK_Click(sender As Object, e As EventArgs) Handles btnENVIAR_OK.Click
        ' Showing this panel makes FormClosing cancel any close until the sends finish.
        pnlPROCESSO.Visible = True

        If CType(cboEQUIPAMENTO.SelectedValue, Integer) = 0 Then
            For i As Integer = 1 To cboEQUIPAMENTO.Items.Count - 1
                Dim class_dv As DataRowView

                class_dv = cboEQUIPAMENTO.Items(i)

                Dim td_aut As New ParameterizedThreadStart(AddressOf EnviaMensagens)
                Dim thd As Thread = New Thread(td_aut)
                thd.Start(class_dv.Row(0))

                ' Waiting here makes the threads run one after another while DoEvents keeps the
                ' window painting.
                While thd.IsAlive
                    System.Windows.Forms.Application.DoEvents()
                End While

                ' A Critical result stops the remaining equipment, and its error text is what is
                ' shown.
                If msg_result_style = vbCritical Then
                    Exit For
                End If
            Next
        Else
            Dim td_aut As New ParameterizedThreadStart(AddressOf EnviaMensagens)
            Dim thd As Thread = New Thread(td_aut)
            thd.Start(cboEQUIPAMENTO.SelectedValue)

            While thd.IsAlive
                System.Windows.Forms.Application.DoEvents()
            End While
        End If

        pnlPROCESSO.Visible = False
        ' Shows the result of the last equipment processed.
        MsgBox(msg_result_envio, msg_result_style)
    End Sub

    Private Sub EnviaMensagens(ByVal equip_id As Object)
        Dim comunicacao_off As Academia.ComunicacaoOffline
        ' A new connection object is created for each equipment and disposed at the end of the
        ' call.
        comunicacao_off = New Academia.ComunicacaoOffline(DLLSessao)

        Dim resposta As Galnelia.Comum.stuRESPOSTA_OFFLINE
        resposta = comunicacao_off.EnviaMensagensEspeficicas(CInt(equip_id), False)

        If resposta.ErroComunicacao Then
            msg_result_envio = resposta.MensagemErro
            msg_result_style = MsgBoxStyle.Critical
        Else
            msg_result_envio = "Mensagens enviadas com sucesso"
            msg_result_style = MsgBoxStyle.Information
        End If

        comunicacao_off.Dispose()
        comunicacao_off = Nothing
    End Sub
#End Region
End Class
