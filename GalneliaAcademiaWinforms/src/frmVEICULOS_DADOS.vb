''' <summary>
''' Edits one vehicle and the list of people linked to it. Load creates the in-memory people table
''' bound to the grid and fills the three combos with values already stored. CarregaDados, for an
''' existing record, fills the fields and copies the linked people into that table. The add and
''' remove buttons change only that table. Nothing is written until Concluir, which inserts or
''' updates the vehicle, then deletes and re-adds every person link from the table, refreshes the
''' list form and closes.
''' </summary>
Public Class frmVEICULOS_DADOS

    ''' <summary>
    ''' Zero means a new vehicle, so Concluir inserts. CarregaDados sets it after a successful
    ''' lookup, and Concluir sets it from RetornaID after an insert.
    ''' </summary>
    Private VeiculoID As Integer
    ''' <summary>
    ''' Columns are id, nome and classificacao, and the grid shows this table. On save its rows are
    ''' the full set of person links, replacing whatever was stored.
    ''' </summary>
    Private dtPessoas As DataTable

    Public ReadOnly Property IDVeiculo() As Integer
        Get
            Return VeiculoID
        End Get
    End Property

    ''' <summary>
    ''' When LocalizarVeiculo fails, nothing changes and VeiculoID keeps its value, so with the
    ''' default zero a later Concluir inserts a new vehicle. dtPessoas is only created in AjustaTela
    ''' during Load, so the people step needs the form already loaded.
    ''' </summary>
    Public Sub CarregaDados(ByVal xID As Integer)
        Dim objVeiculos As New Comum.Veiculos(DLLSessao)
        Dim udtVeiculoOriginal As Comum.Veiculos.stuVEICULO = Nothing
        Dim Ret As String
        If objVeiculos.LocalizarVeiculo(xID, udtVeiculoOriginal) = True Then
            VeiculoID = xID
            Me.txtPLACA.Text = udtVeiculoOriginal.Placa
            Me.cboMARCA.Text = udtVeiculoOriginal.Marca
            Me.cboMODELO.Text = udtVeiculoOriginal.Modelo
            Me.cboCOR.Text = udtVeiculoOriginal.Cor
            Me.txtOBS.Text = udtVeiculoOriginal.Obs

            ' Carrega Pessoas
            Ret = objVeiculos.RetornaLigacoesPessoas(xID)
            ' An empty Ret means no linked people. Otherwise it is pasted right after "in", so the
            ' query only parses if Ret is already a parenthesised list.
            If Ret <> "" Then
                Dim objConsultas As Comum.Consultas
                objConsultas = New Comum.Consultas(DLLSessao)
                Using dtTemp As DataTable = objConsultas.RetornaTabela("select p.id, p.nome, c.descricao as classif from pessoas p, classificacoes c where p.id in " & Ret & " and p.classificacao_id = c.id order by p.nome", 0, False)
                    For Each drwTemp As DataRow In dtTemp.Rows
                        ' Rows are added by position, so the query alias classif need not match
                        ' the table's classificacao column.
                        Me.dtPessoas.Rows.Add(drwTemp("id"), drwTemp("nome"), drwTemp("classif"))
                    Next
                End Using
                ' Hides the id column again after the rows are filled.
                Me.dgvGRADE.Columns(0).Visible = False
            End If

            Me.lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar", False, False)
            Me.txtPLACA.Focus()
            ' Verifica as restrições de acesso de inclusão/alteração
            Dim objRestricoes As New Comum.RestricoesCadastros(DLLSessao)
            ' A True result from VerificaRestricaoCadastro means the user may not change vehicles,
            ' so the button is disabled. It runs only when editing; new records keep the button's
            ' designer state.
            Me.btnCONCLUIR.Enabled = Not objRestricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.VEICULOS, Comum.RestricoesCadastros.TiposAcao.Alterar)
        End If
    End Sub

    Private Sub frmVEICULOS_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmVEICULOS_DADOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
        EncheCombos()
    End Sub

    Private Sub AjustaTela()
        ' When hosted inside a parent control, the form is placed at a fixed offset rather than
        ' its own default position.
        If Me.Parent IsNot Nothing Then
            Me.Location = New Point(30, 30)
        End If

        CentralizaObjeto(Me.pnlPESSOAS, Me)

        ' DataTable do DataGrid
        dtPessoas = New DataTable
        dtPessoas.Columns.Add("id", GetType(Integer))
        dtPessoas.Columns.Add("nome", GetType(String))
        dtPessoas.Columns.Add("classificacao", GetType(String))
        ' Binding generates the grid columns from the table, so the column index settings below
        ' must come after this line.
        Me.dgvGRADE.DataSource = dtPessoas

        ' Ajusta as colunas
        Me.dgvGRADE.Columns(0).Visible = False

        Me.dgvGRADE.Columns(1).HeaderText = "Nome"
        Me.dgvGRADE.Columns(1).Width = 330

        Me.dgvGRADE.Columns(2).HeaderText = "Classificação"
        Me.dgvGRADE.Columns(2).Width = 150

        DLLSessao.TraduzTela(Me, Me.ToolTipPessoas, False, False)

        Me.Text &= " " & DLLSessao.TraduzPalavra("Veículos", False, False)

        ' Runs after TraduzTela so the status label is placed using Label1's translated size.
        Me.lblSTATUS.Left = (Me.Label1.Left + Me.Label1.Width + 8)
        DLLSessao.TraduzGrid(dgvGRADE, False)
    End Sub

    Private Sub EncheCombos()
        Dim objConsultas As New Comum.Consultas(DLLSessao)

        ' Each combo lists the distinct values already stored. SelectedIndex -1 leaves it blank,
        ' and the user may still type a new value.
        Me.cboMARCA.DataSource = objConsultas.RetornaTabela("select distinct marca from veiculos order by marca", 0, False)
        Me.cboMARCA.DisplayMember = "marca"
        Me.cboMARCA.SelectedIndex = -1

        Me.cboMODELO.DataSource = objConsultas.RetornaTabela("select distinct modelo from veiculos order by modelo", 0, False)
        Me.cboMODELO.DisplayMember = "modelo"
        Me.cboMODELO.SelectedIndex = -1

        Me.cboCOR.DataSource = objConsultas.RetornaTabela("select distinct cor from veiculos order by cor", 0, False)
        Me.cboCOR.DisplayMember = "cor"
        Me.cboCOR.SelectedIndex = -1
    End Sub

    Private Sub lnkPESSOAS_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkPESSOAS.LinkClicked
        ' The people panel sits over the other controls, so it is raised before being shown.
        Me.pnlPESSOAS.BringToFront()
        Me.pnlPESSOAS.Visible = True
    End Sub

    Private Sub btnPESSOAS_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPESSOAS_FECHAR.Click
        Me.pnlPESSOAS.Visible = False
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        ' Saving requires the cadastro password. If the check fails, nothing is read or written.
        If Testa_Senha(Comum.Usuarios.TipoSenha.Cadastro) = False Then
            Exit Sub
        End If

        ' Posiciona adequadamente para que o select faça o true abaixo
        ' A rotina foi criada pois a automação do combobox vínculava o texto
        ' mas o SelectedIndex e o SelectedValue estavam vazios
        Me.cboMARCA.SelectedIndex = Me.cboMARCA.FindStringExact(Me.cboMARCA.Text)
        Me.cboMODELO.SelectedIndex = Me.cboMODELO.FindStringExact(Me.cboMODELO.Text)
        Me.cboCOR.SelectedIndex = Me.cboCOR.FindStringExact(Me.cboCOR.Text)

        Cursor.Current = Cursors.WaitCursor
        ' The button is disabled during the save and enabled again before the result is handled,
        ' whatever the outcome.
        Me.btnCONCLUIR.Enabled = False
        Dim objVeiculos As New Comum.Veiculos(DLLSessao)
        Dim udtVeiculoNovo As Comum.Veiculos.stuVEICULO = Nothing
        Dim res As Comum.Veiculos.ResultadoGravacaoVeiculo

        udtVeiculoNovo.Placa = Me.txtPLACA.Text
        udtVeiculoNovo.Marca = Me.cboMARCA.Text
        udtVeiculoNovo.Modelo = Me.cboMODELO.Text
        udtVeiculoNovo.Cor = Me.cboCOR.Text
        udtVeiculoNovo.Obs = Me.txtOBS.Text

        ' VeiculoID zero means insert; any other value updates that record.
        If Me.VeiculoID = 0 Then
            res = objVeiculos.IncluirVeiculo(udtVeiculoNovo)
        Else
            res = objVeiculos.AlterarVeiculo(Me.VeiculoID, udtVeiculoNovo)
        End If
        Me.btnCONCLUIR.Enabled = True
        Cursor.Current = Cursors.Default

        ' Each validation outcome shows a translated message and, when a field is at fault, moves
        ' focus to it. The form stays open so the user can correct it.
        Select Case res
            Case Comum.Veiculos.ResultadoGravacaoVeiculo.CorCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " 'Cor' " & DLLSessao.TraduzPalavra("possui caracteres inválidos", False, False), MsgBoxStyle.Exclamation)
                Me.cboCOR.Focus()

            Case Comum.Veiculos.ResultadoGravacaoVeiculo.MarcaCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Marca", False, False) & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos", False, False), MsgBoxStyle.Exclamation)
                Me.cboMARCA.Focus()

            Case Comum.Veiculos.ResultadoGravacaoVeiculo.ModeloCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Modelo", False, False) & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos", False, False), MsgBoxStyle.Exclamation)
                Me.cboMODELO.Focus()

            Case Comum.Veiculos.ResultadoGravacaoVeiculo.ObsCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Observações", False, False) & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos", False, False), MsgBoxStyle.Exclamation)
                Me.txtOBS.Focus()

            Case Comum.Veiculos.ResultadoGravacaoVeiculo.PlacaCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Placa", False, False) & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos", False, False), MsgBoxStyle.Exclamation)
                Me.txtPLACA.Focus()

            Case Comum.Veiculos.ResultadoGravacaoVeiculo.PlacaJaExistente
                MsgBox(DLLSessao.TraduzPalavra("Já existe um veículo cadastrado com esta placa", False, False), MsgBoxStyle.Exclamation)
                Me.txtPLACA.Focus()

            Case Comum.Veiculos.ResultadoGravacaoVeiculo.PlacaVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Placa", False, False) & "'", MsgBoxStyle.Exclamation)
                Me.txtPLACA.Focus()

            Case Comum.Veiculos.ResultadoGravacaoVeiculo.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), MsgBoxStyle.Exclamation)

            Case Comum.Veiculos.ResultadoGravacaoVeiculo.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), MsgBoxStyle.Exclamation)

            ' OK is the outcome treated as success here. Every other value leaves the
            ' form open.
            Case Comum.Veiculos.ResultadoGravacaoVeiculo.OK
                If Me.VeiculoID = 0 Then
                    ' The insert does not return the ID, so it is fetched by plate. This relies on
                    ' plates being unique, which PlacaJaExistente enforces.
                    Me.VeiculoID = objVeiculos.RetornaID(udtVeiculoNovo.Placa)
                End If

                ' Apaga e depois inclui as pessoas
                objVeiculos.ApagaVeiculosPessoas(Me.VeiculoID)
                ' The delete runs first, so people removed from the grid lose their link. For
                ' example, with stored people 3 and 7 and a grid holding 7 and 9, the result is
                ' links to 7 and 9.
                For Each drwPessoas As DataRow In dtPessoas.Rows
                    objVeiculos.IncluiVeiculosPessoas(Me.VeiculoID, CInt(drwPessoas.Item("id")))
                Next

                ' Atualiza a tela chamadora
                If frmVEICULOS.IsHandleCreated Then
                    ' The list form is refreshed only if its window handle exists, meaning it has
                    ' been created.
                    frmVEICULOS.AtualizaGrade()
                End If

                ' Setting DialogResult tells a modal caller the save succeeded.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
        End Select
    End Sub

    Private Sub btnREMOVER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREMOVER.Click
        ' Nothing is removed when no grid row is current.
        If Me.dgvGRADE.CurrentRow Is Nothing Then
            Exit Sub
        End If

        For Each drw As DataRow In dtPessoas.Rows
            ' The match uses the hidden id in cell 0. Exit For is required because removing a row
            ' while For Each keeps enumerating the same collection throws.
            If CInt(drw.Item("id")) = CInt(Me.dgvGRADE.CurrentRow.Cells(0).Value) Then
                dtPessoas.Rows.Remove(drw)
                Exit For
            End If
        Next
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        ' Abre a procura
        Dim IDPessoa As Integer = AbrePessoasProcura(False, False, 0)

        ' A zero result is treated as no person chosen.
        If IDPessoa = 0 Then
            Exit Sub
        End If

        ' Verificar se a mesma pessoa já foi selecionada
        For Each drw As DataRow In dtPessoas.Rows
            ' Rejecting duplicates keeps one row per person, so the save calls
            ' IncluiVeiculosPessoas once per id.
            If CInt(drw.Item("id")) = IDPessoa Then
                MsgBox(DLLSessao.TraduzPalavra("Esta pessoa já está na lista", False, False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Next

        Dim objPessoas As New Academia.Pessoas(DLLSessao)
        Dim udtPessoaOriginal As Academia.Pessoas.stuPESSOA = Nothing
        Dim objClassificacoes As New Comum.Classificacoes(DLLSessao)
        If objPessoas.LocalizarPessoa(IDPessoa, udtPessoaOriginal) Then
            ' The classification description is looked up by its ID, so the new row has the same
            ' columns CarregaDados fills from its join. If LocalizarPessoa fails, no row is added.
            Me.dtPessoas.Rows.Add(IDPessoa, udtPessoaOriginal.Nome, objClassificacoes.RetornaDescricao(udtPessoaOriginal.ClassificacaoID))
        End If
    End Sub

    Private Sub frmVEICULOS_DADOS_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus is set here again because a Focus call in CarregaDados, made before the form is
        ' visible, does not take effect.
        Me.txtPLACA.Focus()
    End Sub

End Class
