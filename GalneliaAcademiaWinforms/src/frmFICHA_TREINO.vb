' Lists one person's training sheets in a grid and drives the related actions: deleting selected
' sheets, opening a second form to add or edit a sheet, filtering the grid by typed text, and
' choosing a non-expired sheet to record for printing. InformaPessoa must be called before the
' form loads, because the Load sequence (AjustaTela, AtualizaGrade, EncheCombos) builds every
' query from pessoa_id. After a deletion the grid and the print combo are both reloaded, so they
' keep showing the same set of sheets.
Imports Galnelia.Academia
Imports Galnelia.Comum

Public Class frmFICHA_TREINO

	''' <summary>
	''' Set only by InformaPessoa; if it is never called it stays 0 and every query filters on
	''' pessoa_id = 0.
	''' </summary>
	Private pessoa_id As Integer

	''' <summary>
	''' Stores the person whose sheets are shown and puts their name in lblNome; the wait cursor
	''' covers the lookup.
	''' </summary>
	Public Sub InformaPessoa(ByVal PessoaID As Integer)
		DLLSessao.TraduzTela(Me, Nothing, False, False)
		DLLSessao.TraduzGrid(dgvGRADE, True)
		Cursor.Current = Cursors.WaitCursor

		pessoa_id = PessoaID

		Dim objPessoa As New Galnelia.Academia.Pessoas(DLLSessao)
		lblNome.Text = objPessoa.RetornaNome(pessoa_id)

		Cursor.Current = Cursors.Default
	End Sub

	Private Sub AjustaTela()
		Location = New Point(50, 50)

		'#### RESTRIÇÃO DE ACESSO ####'
		Dim objUsuario As New Galnelia.Comum.Usuarios(DLLSessao)
		Dim objRestricaoCadastro As New Galnelia.Comum.RestricoesCadastros(DLLSessao)

		' When the check returns True for the current user, the Pessoas screen and the Incluir
		' action, the include, delete and OK buttons are disabled; the Delete key in the grid is
		' blocked too, since dgvGRADE_KeyDown tests btnEXCLUIR.Enabled.
		If objRestricaoCadastro.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Pessoas, Comum.RestricoesCadastros.TiposAcao.Incluir) Then
			btnINCLUIR.Enabled = False
			btnEXCLUIR.Enabled = False
			btnOK.Enabled = False
		End If
		'#### FIM RESTRIÇÃO DE ACESSO ####'

		CentralizaObjeto(pnlAutoImpressao, Me)

		Dim ObjConfig As New Academia.ConfigImpressaoFicha(DLLSessao)
		Dim Config As Academia.ConfigImpressaoFicha.stuConfigs

		Config = ObjConfig.CarregaConfigs

		' The print link, and so the print panel, is only reachable when the loaded config has
		' AtivarImpressao set.
		lnkIMPRESSAO.Visible = Config.AtivarImpressao
	End Sub

	Public Sub AtualizaGrade()
		Dim objConsultas As New Consultas(DLLSessao)

		Dim Sql As New System.Text.StringBuilder
		With Me.dgvGRADE
			Sql.Append("select t.id, t.data, t.ciclo, t.reavaliacao, t.vencida, i.nome as instrutor ")
			Sql.Append("from fichas_treino t ")
			Sql.Append("left join pessoas i on t.instrutor_id = i.id ")
			Sql.Append("where t.pessoa_id = ")
			Sql.Append(pessoa_id.ToString)
			Sql.Append(" order by data desc, ciclo")

			' Clearing before rebinding removes the checkbox column added by the SQL Server branch
			' on an earlier call, so repeated refreshes do not stack extra columns.
			dgvGRADE.Columns.Clear()
			.DataSource = objConsultas.RetornaTabela(Sql.ToString, 0, False)
			.Columns("id").Visible = False
			.Columns("data").HeaderText = "Data"
			.Columns("ciclo").HeaderText = "Ciclo"
			.Columns("reavaliacao").HeaderText = "Reavaliação"
			.Columns("vencida").HeaderText = "Vencida"
			.Columns("vencida").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
			.Columns("instrutor").HeaderText = "Instrutor"

			'Com o bug do SqlServer 2008 com Tipo Bit, a coluna 'vencida' é 
			'automaticamente do tipo Byte e não mostra nada. Se fizer um CAST (xxx as bit)
			'obriga ela a ser do tipo Boolean e aí o BindingSource faz com que ela
			'não apareça em modo design.
			'Para corrigir, adicionei manualmente uma coluna do tipo CheckBox para
			'o SqlServer apontando para o campo 'vencida' e esconde a coluna antiga
			'de Byte que sempre era gerado.

			.Columns("vencida").Width = 80
			' The new checkbox column copies header text, width, position and header alignment
			' from the generated vencida column, so it takes that column's place before the
			' original is hidden.
			If DLLSessao.TipoBancoDeDados = Comum.TiposBancoDeDados.SQLServer Then
				Dim colCheck As New DataGridViewCheckBoxColumn()
				colCheck.DataPropertyName = "vencida"
				With colCheck
					.HeaderText = dgvGRADE.Columns("vencida").HeaderText
					.Width = dgvGRADE.Columns("vencida").Width
					.DisplayIndex = dgvGRADE.Columns("vencida").DisplayIndex
					.HeaderCell.Style.Alignment = dgvGRADE.Columns("vencida").HeaderCell.Style.Alignment
				End With
				dgvGRADE.Columns.Add(colCheck)
				dgvGRADE.Columns("vencida").Visible = False
			End If
		End With
	End Sub

	Public Sub EncheCombos()
		Dim sSql As New System.Text.StringBuilder
		Dim objConsultas As New Consultas(DLLSessao)
		Dim objPessoas As New Pessoas(DLLSessao)

		sSql.Length = 0
		sSql.Append("select t.id, t.ciclo ")
		sSql.Append("from fichas_treino t ")
		sSql.Append("where t.pessoa_id = ")
		sSql.Append(pessoa_id.ToString)
		' Only sheets with vencida = 0 are offered, ordered by cycle; the combo shows CICLO and
		' returns ID as its value.
		sSql.Append(" and t.vencida = 0 order by ciclo")

		cboTreinos.DisplayMember = "CICLO"
		cboTreinos.ValueMember = "ID"
		Dim tb As DataTable = objConsultas.RetornaTabela(sSql.ToString, 0, False)
		cboTreinos.DataSource = tb

		' The combo starts with no selection. It then selects the row whose id, compared as text,
		' matches the person's last sheet, e.g. "15" against rows 12 and 15 selects index 1. If
		' there is no match, as with an expired last sheet or an empty result, it stays at -1.
		cboTreinos.SelectedIndex = -1
		Dim idUltimaFicha As String = objPessoas.RetornaIdUltimaFicha(pessoa_id.ToString)
		If idUltimaFicha.ToString <> "" Then
			For i As Integer = 0 To cboTreinos.Items.Count - 1
				If CType(cboTreinos.Items(i), DataRowView)("id").ToString = idUltimaFicha.ToString Then
					cboTreinos.SelectedIndex = i
				End If
			Next i
		End If
	End Sub

	Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
		Me.Close()
	End Sub

	Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click

		' The password check runs before the selection check, so the user is asked for a password
		' even when no row is selected.
		If Not Testa_Senha(Usuarios.TipoSenha.Exclusao) Then Exit Sub

		If dgvGRADE.SelectedRows.Count = 0 Then
			Beep()
			Exit Sub
		End If

		Dim sMsg As String
		' A single row gets the singular question; several rows get the "all selected records"
		' wording.
		If dgvGRADE.SelectedRows.Count = 1 Then
			sMsg = DLLSessao.TraduzPalavra("Deseja excluir a ficha de treino selecionada", False, False) & "?"
		Else
			sMsg = DLLSessao.TraduzPalavra("Deseja excluir todos os registros selecionados?", False, False)
		End If
		If MsgBox(sMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
			' The button stays disabled for the whole loop and refresh, which also stops the
			' Delete key from starting a second deletion.
			btnEXCLUIR.Enabled = False
			Dim objFichas As New FichaTreino(DLLSessao)
			Dim Resultado As Galnelia.Academia.FichaTreino.ResultadoExclusaoFichaTreino
			For Each Linha As DataGridViewRow In Me.dgvGRADE.SelectedRows
				Resultado = objFichas.ExcluirFichaTreino(CInt(Linha.Cells("id").Value))
				' The loop stops at the first RegistroNaoEncontrado or UsuarioNaoEncontrado; rows
				' deleted before that stay deleted, other results continue, and the grid and combo
				' are reloaded in every case.
				Select Case Resultado
					Case Academia.FichaTreino.ResultadoExclusaoFichaTreino.RegistroNaoEncontrado
						MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), MsgBoxStyle.Exclamation)
						Exit For
					Case Academia.FichaTreino.ResultadoExclusaoFichaTreino.UsuarioNaoEncontrado
						MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), MsgBoxStyle.Exclamation)
						Exit For
				End Select
			Next
			AtualizaGrade()
			EncheCombos()
			btnEXCLUIR.Enabled = True
		End If
	End Sub

	Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
		' Including only passes the person; the double-click path also loads an existing sheet.
		frmFICHA_TREINO_DADOS.InformaPessoa(pessoa_id)
		Abre_Form(frmFICHA_TREINO_DADOS)

	End Sub

	Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
		If dgvGRADE.SelectedRows.Count = 0 Then
			Beep()
			Exit Sub
		End If

		frmFICHA_TREINO_DADOS.InformaPessoa(pessoa_id)
		Abre_Form(frmFICHA_TREINO_DADOS)
		' CarregaDados is called after Abre_Form, using the id of the first selected row.
		frmFICHA_TREINO_DADOS.CarregaDados(CInt(dgvGRADE.SelectedRows(0).Cells("id").Value))
	End Sub

	Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
		' Reuses the double-click handler, which reads only the grid selection, never its
		' arguments.
		dgvGRADE_CellDoubleClick(Nothing, Nothing)
	End Sub

	Private Sub dgvGRADE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGRADE.KeyDown
		If btnEXCLUIR.Enabled = False Then Exit Sub

		If e.KeyCode = Keys.Delete Then
			btnEXCLUIR_Click(Nothing, Nothing)
		End If
	End Sub

	Private Sub frmFICHA_TREINO_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		GC.Collect()
	End Sub

	Private Sub AplicaFiltro()
		' Builds one "like" clause for each string-typed column, joined with "or". If ciclo and
		' instrutor were the string columns, typing ana gives "ciclo like '%ana%' or instrutor
		' like '%ana%'". Empty text clears the filter.
		Dim tb As DataTable = CType(dgvGRADE.DataSource, DataTable)
		Dim textoPesquisa As String = Comum.modPUBLICO.CorrigeCharsRowFilter(txtPESQUISA_RAPIDA.Text)
		If Not String.IsNullOrEmpty(textoPesquisa) Then
			Dim RowFilter As New System.Text.StringBuilder
			For Each Col As DataColumn In tb.Columns
				If Col.DataType Is GetType(System.String) Then
					If RowFilter.Length > 0 Then RowFilter.Append(" or ")
					RowFilter.Append(Col.ColumnName & " like '%" & textoPesquisa & "%'")
				End If
			Next
			tb.DefaultView.RowFilter = RowFilter.ToString
		Else
			tb.DefaultView.RowFilter = ""
		End If
		dgvGRADE.DataSource = tb
	End Sub

	Private Sub txtPESQUISA_RAPIDA_Pesquisa(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPESQUISA_RAPIDA.Pesquisa
		AplicaFiltro()
	End Sub

	Private Sub frmFICHA_TREINO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' AjustaTela runs first so the access rules and print settings are in place before the
		' data is bound.
		AjustaTela()
		AtualizaGrade()
		EncheCombos()
	End Sub

	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
		' Grava Id da ficha Ultima impressao
		Dim ObjPessoas As New Academia.Pessoas(DLLSessao)
		' Records the chosen sheet's ID as the person's sheet for printing, then closes the panel.
		ObjPessoas.AlteraIdFichaTreinoImpressao(pessoa_id, CInt(cboTreinos.SelectedValue))

		pnlAutoImpressao.Visible = False
	End Sub

	Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
		pnlAutoImpressao.Visible = False
	End Sub

	Private Sub btnImpressao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		pnlAutoImpressao.Visible = True
	End Sub

	Private Sub lnkIMPRESSAO_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkIMPRESSAO.LinkClicked
		' The combo is refilled each time the panel opens, so it reflects sheets added or deleted
		' since the form loaded.
		EncheCombos()
		pnlAutoImpressao.Visible = True
	End Sub

End Class
