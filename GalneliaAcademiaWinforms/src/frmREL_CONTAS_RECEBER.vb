Imports Galnelia.Comum
Imports Galnelia.Academia

Public Class frmREL_CONTAS_RECEBER

    ''' <summary>
    ''' Forces a full garbage collection each time this form closes.
    ''' </summary>
    Private Sub frmREL_CONTAS_RECEBER_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmREL_CONTAS_RECEBER_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        AjustaTela()
        EncheCombos()

    End Sub

    ''' <summary>
    ''' Puts the form at point 30,30, translates its controls, then places lblSTATUS 8 pixels to the
    ''' right of Label1. The realignment comes after TraduzTela so it uses Label1's width as that
    ''' call leaves it.
    ''' </summary>
    Private Sub AjustaTela()

        Me.Location = New System.Drawing.Point(30, 30)

        DLLSessao.TraduzTela(Me, Nothing, False, False)
        Me.lblSTATUS.Left = Me.Label1.Left + Me.Label1.Width + 8

    End Sub

    Private Sub EncheCombos()

        Dim objCONSULTA As New Consultas(DLLSessao)
        Dim dtMODELOS As DataTable
        Dim drNEW As DataRow
        Dim objDAC As Usuarios = New Usuarios(DLLSessao)
        Dim strWHERE As String

        'Serviços
        dtMODELOS = objCONSULTA.RetornaTabela("select id, descricao from servicos order by descricao", 0, False)

        ' Inserting at index 0 instead of appending keeps the placeholder first even though the
        ' query sorts by descricao; the same pattern repeats for products, service types, product
        ' types, classifications and users.
        drNEW = dtMODELOS.NewRow
        drNEW("id") = 0
        drNEW("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
        dtMODELOS.Rows.InsertAt(drNEW, 0)

        With Me.cboSERVICO
            .DataSource = dtMODELOS
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With


        'Produto
        dtMODELOS = objCONSULTA.RetornaTabela("select id, descricao from produtos order by descricao", 0, False)

        drNEW = dtMODELOS.NewRow
        drNEW("id") = 0
        drNEW("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
        dtMODELOS.Rows.InsertAt(drNEW, 0)

        With Me.cboPRODUTO
            .DataSource = dtMODELOS
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With


        'TIPO SERVIÇO
        dtMODELOS = objCONSULTA.RetornaTabela("select id, descricao from tipos_servicos order by descricao", 0, False)

        drNEW = dtMODELOS.NewRow
        drNEW("id") = 0
        drNEW("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
        dtMODELOS.Rows.InsertAt(drNEW, 0)

        With Me.cboTIPO_SERVICO
            .DataSource = dtMODELOS
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With

        'TIPO PRODUTO
        dtMODELOS = objCONSULTA.RetornaTabela("select id, descricao from produtos_tipos order by descricao", 0, False)

        drNEW = dtMODELOS.NewRow
        drNEW("id") = 0
        drNEW("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
        dtMODELOS.Rows.InsertAt(drNEW, 0)

        With Me.cboTIPO_PRODUTO
            .DataSource = dtMODELOS
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With

        'Classificação
        strWHERE = objDAC.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)

        ' Whatever RetornaRestricoesClassif returns for the logged-in user is appended verbatim
        ' after " where id in "; an empty string leaves the query without a where clause, so every
        ' classification is listed.
        If strWHERE.Length > 0 Then
            strWHERE = " where id in " & strWHERE
        End If

        dtMODELOS = objCONSULTA.RetornaTabela("select id, descricao from classificacoes" & strWHERE & " order by descricao", 0, False)

        drNEW = dtMODELOS.NewRow
        drNEW("id") = 0
        drNEW("descricao") = DLLSessao.TraduzPalavra("Todos", False, False)
        dtMODELOS.Rows.InsertAt(drNEW, 0)

        With Me.cboCLASSIFICACAO
            .DataSource = dtMODELOS
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With

        'Turmas
        dtMODELOS = objCONSULTA.RetornaTabela("SELECT id, nome, nome as ordem from turmas order by nome", 0, False)


        ' Unlike the other lists, the Todas row is appended at the end with an empty ordem.
        ' Sorting the default view on ordem, a copy of nome, puts the empty string ahead of every
        ' non-empty name, so Todas shows first and SelectedIndex 0 picks it.
        dtMODELOS.Rows.Add(New Object() {0, DLLSessao.TraduzPalavra("Todas", False, False), ""})
        dtMODELOS.DefaultView.Sort = "ordem"

        With Me.cboTURMA
            .DataSource = dtMODELOS
            .DisplayMember = "nome"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With

        'Status
        With Me.cboSTATUS
            .DataSource = New String() _
                           {
                DLLSessao.TraduzPalavra("Todos", False, False), DLLSessao.TraduzPalavra("Quitados", False, False),
                                        DLLSessao.TraduzPalavra("A Quitar", False, False)
                        }
            .SelectedIndex = 0
        End With

        'Tipo pagamento
        With Me.cboTIPO_PAGAMENTO
            .DataSource = New String() _
                           {
                            DLLSessao.TraduzPalavra("Todos", False, False),
                            DLLSessao.TraduzPalavra("Dinheiro", False, False),
                            DLLSessao.TraduzPalavra("Cheque", False, False),
                            DLLSessao.TraduzPalavra("Cartão Crédito", False, False),
                            DLLSessao.TraduzPalavra("Cartão Débito", False, False),
                            DLLSessao.TraduzPalavra("Tranferência Bancária", False, False),
                            DLLSessao.TraduzPalavra("Outros", False, False)
                            }
            .SelectedIndex = 0
        End With

        With Me.cboTIPO_REL
            ' The position chosen here selects the Relatorios method and the template in
            ' btnOK_Click, 0 through 5 in exactly this order.
            .DataSource = New String() _
                           {
                DLLSessao.TraduzPalavra("Resumido", False, False),
                DLLSessao.TraduzPalavra("Por Pessoa - Completo", False, False),
                DLLSessao.TraduzPalavra("Por Serviço - Completo", False, False),
                DLLSessao.TraduzPalavra("Por Serviço - Resumido", False, False),
                DLLSessao.TraduzPalavra("Por Produto - Completo", False, False),
                DLLSessao.TraduzPalavra("Por Produto - Resumido", False, False)
                           }
            .SelectedIndex = 0
        End With

        With Me.cboTIPO_DATA
            ' Passed by position as the date-type filter: 0 Vencimento, 1 Pagamento.
            .DataSource = New String() _
                           {DLLSessao.TraduzPalavra("Vencimento", False, False), DLLSessao.TraduzPalavra("Pagamento", False, False)}
            .SelectedIndex = 0
        End With

        ' The id > 0 condition keeps any real user row from sharing the id 0 given to the
        ' placeholder inserted below.
        dtMODELOS = objCONSULTA.RetornaTabela("select id, nome from usuarios where id > 0 order by nome", 0, False)

        drNEW = dtMODELOS.NewRow
        drNEW("id") = 0
        drNEW("nome") = DLLSessao.TraduzPalavra("Todos", False, False)
        dtMODELOS.Rows.InsertAt(drNEW, 0)

        With Me.cboUSUARIO
            .DataSource = dtMODELOS
            .DisplayMember = "nome"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With


        ' Starts disabled with no placeholder row. cboUSUARIO_SelectedIndexChanged enables it once
        ' a specific user is picked, and btnOK_Click passes True when Pagamento, index 1, is
        ' selected.
        With Me.cboTIPO_CONTA_USU
            .DataSource = New String() _
                           {DLLSessao.TraduzPalavra("Conta", False, False), DLLSessao.TraduzPalavra("Pagamento", False, False)}
            Me.cboTIPO_CONTA_USU.Enabled = False
        End With

        'monta combo ordem
        dtMODELOS = New DataTable
        dtMODELOS.Columns.Add("id", GetType(System.Int32))
        dtMODELOS.Columns.Add("descricao", GetType(System.String))
        dtMODELOS.Rows.Add(New Object() {0, DLLSessao.TraduzPalavra("Vencimento", False, False)})
        dtMODELOS.Rows.Add(New Object() {1, DLLSessao.TraduzPalavra("Data Pago", False, False)})
        dtMODELOS.Rows.Add(New Object() {2, DLLSessao.TraduzPalavra("Pessoa", False, False)})
        dtMODELOS.Rows.Add(New Object() {3, DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório")})
        dtMODELOS.Rows.Add(New Object() {4, DLLSessao.TraduzPalavra("Serviço", False, False)})
        dtMODELOS.Rows.Add(New Object() {8, DLLSessao.TraduzPalavra("Produto", False, False)})
        dtMODELOS.Rows.Add(New Object() {5, DLLSessao.TraduzPalavra("Nº Conta", False, False)})
        dtMODELOS.Rows.Add(New Object() {6, DLLSessao.TraduzPalavra("Valor", False, False)})
        dtMODELOS.Rows.Add(New Object() {7, DLLSessao.TraduzPalavra("Valor Pago", False, False)})

        With Me.cboORDEM
            .DataSource = dtMODELOS
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With

    End Sub

    ''' <summary>
    ''' Both date buttons show the same calendar at 200,80 and mark its Tag with the target field.
    ''' mc_DateSelected reads that mark, so the Tag must be set before the calendar becomes visible.
    ''' </summary>
    Private Sub btnDATA_INI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_INI.Click
        Me.mc.Left = 200
        Me.mc.Top = 80
        Me.mc.Tag = "ini"
        Me.mc.BringToFront()
        Me.mc.Visible = True
    End Sub

    Private Sub btnDATA_FIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_FIM.Click
        Me.mc.Left = 200
        Me.mc.Top = 80
        Me.mc.Tag = "fim"
        Me.mc.BringToFront()
        Me.mc.Visible = True
    End Sub

    ''' <summary>
    ''' Writes the first selected day as dd/MM/yyyy into the field named by Tag; any other Tag
    ''' writes nothing, and the calendar is hidden either way. That text is later read back by
    ''' IsDate and CDate, which parse with the current culture.
    ''' </summary>
    Private Sub mc_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        Select Case Me.mc.Tag.ToString()
            Case "ini"
                Me.mskDATA_INI.Text = Me.mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "fim"
                Me.mskDATA_FIM.Text = Me.mc.SelectionStart.ToString("dd/MM/yyyy")
        End Select

        Me.mc.Visible = False

    End Sub

    ''' <summary>
    ''' Clearing Tag to Nothing makes CInt(txtNOME.Tag) in btnOK_Click give 0, the same value sent
    ''' when no person was ever chosen.
    ''' </summary>
    Private Sub btnREMOVER_PESSOA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREMOVER_PESSOA.Click
        Me.txtNOME.Text = ""
        Me.txtNOME.Tag = Nothing
    End Sub

    Private Sub btnPROCURAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPROCURAR.Click

        Dim ID As Integer = 0

        ID = modPRINCIPAL.AbrePessoasProcura(False, False, 0)

        ' Only a positive id replaces the current person; a zero or negative result from the
        ' search leaves the previous name and Tag in place.
        If ID > 0 Then
            Dim objPessoa As New Pessoas(DLLSessao)
            Me.txtNOME.Text = objPessoa.RetornaNome(ID)
            Me.txtNOME.Tag = ID
        End If

    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Returns False at the first failure, after showing a message and focusing the field at fault.
    ''' Each date must parse and have a year of 1970 or later, and the start must not be after the
    ''' end. A year of 1969 is rejected, and the same day in both fields is accepted.
    ''' </summary>
    Private Function ConsisteDados() As Boolean

        If Not IsDate(Me.mskDATA_INI.Text) OrElse CDate(Me.mskDATA_INI.Text).Year < 1970 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a data corretamente", False, False), MsgBoxStyle.Exclamation)
            Me.mskDATA_INI.Focus()
            Return False
        End If

        If Not IsDate(Me.mskDATA_FIM.Text) OrElse CDate(Me.mskDATA_FIM.Text).Year < 1970 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a data corretamente", False, False), MsgBoxStyle.Exclamation)
            Me.mskDATA_FIM.Focus()
            Return False
        End If

        ' CDate cannot fail here because both fields already passed IsDate above.
        If CDate(Me.mskDATA_INI.Text) > CDate(Me.mskDATA_FIM.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("A data inicial não pode ser maior do que a data final", False, False), MsgBoxStyle.Exclamation)
            Me.mskDATA_INI.Focus()
            Return False
        End If

        Return True

    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Validation comes first because every branch converts both date texts with CDate.
        If Not ConsisteDados() Then Exit Sub

        Dim objDAC As New Relatorios(DLLSessao)
        Dim stuRELATORIO As Relatorios.stuRELATORIO = Nothing
        Dim report As New Stimulsoft.Report.StiReport()


        Try
            ' Each branch calls a different Relatorios method with its own argument list and loads
            ' the matching embedded template. Branches 0 and 1 pass every filter. The service
            ' branches 2 and 3 leave out product filters. The product branches 4 and 5 leave out
            ' service and class filters.
            If Me.cboTIPO_REL.SelectedIndex = 0 Then ' resumido
                stuRELATORIO = objDAC.DtRelContasReceberResumido(CDate(Me.mskDATA_INI.Text), _
                                               CDate(Me.mskDATA_FIM.Text), _
                                               CInt(Me.txtNOME.Tag), _
                                               Me.txtNOME.Text, _
                                               Me.cboSERVICO.SelectedValue, Me.cboSERVICO.Text, _
                                              Me.cboPRODUTO.SelectedValue, Me.cboPRODUTO.Text, _
                                               Me.cboCLASSIFICACAO.SelectedValue, _
                                               Me.cboCLASSIFICACAO.Text, Me.cboSTATUS.SelectedIndex, _
                                               Me.cboTIPO_DATA.SelectedIndex, Me.cboTURMA.SelectedValue, _
                                               Me.cboORDEM.SelectedValue, Me.chkORDEM_DESC.Checked, _
                                               Me.cboTIPO_SERVICO.SelectedValue, Me.cboTIPO_SERVICO.Text, _
                                               Me.cboTIPO_PRODUTO.SelectedValue, Me.cboTIPO_PRODUTO.Text, _
                                               Me.cboUSUARIO.SelectedValue, _
                                               (Me.cboTIPO_CONTA_USU.SelectedIndex = 1), Me.cboTIPO_PAGAMENTO.SelectedIndex, _
                                               Me.cboTIPO_PAGAMENTO.Text, Me.chkPessoasDesligadas.Checked)

                report.Load(My.Resources.rel_contas_receber_resumo)

            ElseIf Me.cboTIPO_REL.SelectedIndex = 1 Then ' por pessoa completo

                stuRELATORIO = objDAC.DtRelContasReceber(CDate(Me.mskDATA_INI.Text), _
                           CDate(Me.mskDATA_FIM.Text), _
                           CInt(Me.txtNOME.Tag), _
                           Me.txtNOME.Text, _
                           Me.cboSERVICO.SelectedValue, Me.cboSERVICO.Text, _
                           Me.cboPRODUTO.SelectedValue, Me.cboPRODUTO.Text, _
                           Me.cboCLASSIFICACAO.SelectedValue, _
                           Me.cboCLASSIFICACAO.Text, Me.cboSTATUS.SelectedIndex, _
                           Me.cboTIPO_DATA.SelectedIndex, Me.cboTURMA.SelectedValue, _
                           Me.cboORDEM.SelectedValue, Me.chkORDEM_DESC.Checked, _
                           Me.cboTIPO_SERVICO.SelectedValue, Me.cboTIPO_SERVICO.Text, _
                           Me.cboTIPO_PRODUTO.SelectedValue, Me.cboTIPO_PRODUTO.Text, _
                           Me.cboUSUARIO.SelectedValue, Me.cboTIPO_CONTA_USU.SelectedIndex = 1, _
                           Me.cboTIPO_PAGAMENTO.SelectedIndex, Me.cboTIPO_PAGAMENTO.Text, Me.chkPessoasDesligadas.Checked)

                report.Load(My.Resources.rel_contas_receber)

                ' Only the per-person complete template receives NomeNIdentificador, upper-cased
                ' from the configurable field name.
                report.Dictionary.Variables("NomeNIdentificador").ValueObject = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório").ToUpper

            ElseIf Me.cboTIPO_REL.SelectedIndex = 2 Then 'por serviço completo
                stuRELATORIO = objDAC.DtRelContasReceberServicoCompleto( _
                    CDate(Me.mskDATA_INI.Text),
                    CDate(Me.mskDATA_FIM.Text),
                    CInt(Me.txtNOME.Tag),
                    Me.txtNOME.Text,
                    Me.cboSERVICO.SelectedValue, Me.cboSERVICO.Text,
                    Me.cboCLASSIFICACAO.SelectedValue,
                    Me.cboCLASSIFICACAO.Text,
                    Me.cboTIPO_SERVICO.SelectedValue,
                    Me.cboTIPO_SERVICO.Text,
                    Me.cboTIPO_PAGAMENTO.SelectedIndex, Me.cboTIPO_PAGAMENTO.Text,
                    Me.cboTURMA.SelectedValue,
                    Me.cboTURMA.Text,
                    Me.cboSTATUS.SelectedIndex,
                    Me.cboTIPO_DATA.SelectedIndex,
                    Me.cboUSUARIO.SelectedValue,
                    Me.cboTIPO_CONTA_USU.SelectedIndex = 1,
                    Me.cboORDEM.SelectedValue,
                    Me.chkORDEM_DESC.Checked,
                    Me.chkPessoasDesligadas.Checked)

                report.Load(My.Resources.rel_contas_receber_servico_completo)

            ElseIf Me.cboTIPO_REL.SelectedIndex = 3 Then 'por serviço resumido
                stuRELATORIO = objDAC.DtRelContasReceberServicoResumido( _
                    CDate(Me.mskDATA_INI.Text),
                    CDate(Me.mskDATA_FIM.Text),
                    CInt(Me.txtNOME.Tag),
                    Me.txtNOME.Text,
                    Me.cboSERVICO.SelectedValue, Me.cboSERVICO.Text,
                    Me.cboCLASSIFICACAO.SelectedValue,
                    Me.cboCLASSIFICACAO.Text,
                    Me.cboTIPO_SERVICO.SelectedValue,
                    Me.cboTIPO_SERVICO.Text,
                    Me.cboTIPO_PAGAMENTO.SelectedIndex, Me.cboTIPO_PAGAMENTO.Text,
                    Me.cboTURMA.SelectedValue,
                    Me.cboTURMA.Text,
                    Me.cboSTATUS.SelectedIndex,
                    Me.cboTIPO_DATA.SelectedIndex,
                    Me.cboUSUARIO.SelectedValue,
                    Me.cboTIPO_CONTA_USU.SelectedIndex = 1,
                    Me.cboORDEM.SelectedValue,
                    Me.chkORDEM_DESC.Checked,
                    Me.chkPessoasDesligadas.Checked)

                report.Load(My.Resources.rel_contas_receber_servico_resumido)

            ElseIf Me.cboTIPO_REL.SelectedIndex = 4 Then 'por produto completo
                stuRELATORIO = objDAC.DtRelContasReceberProdutoCompleto( _
                    CDate(Me.mskDATA_INI.Text),
                    CDate(Me.mskDATA_FIM.Text),
                    CInt(Me.txtNOME.Tag),
                    Me.txtNOME.Text,
                    Me.cboPRODUTO.SelectedValue, Me.cboPRODUTO.Text,
                    Me.cboCLASSIFICACAO.SelectedValue,
                    Me.cboCLASSIFICACAO.Text,
                    Me.cboTIPO_PRODUTO.SelectedValue,
                    Me.cboTIPO_PRODUTO.Text,
                    Me.cboTIPO_PAGAMENTO.SelectedIndex, Me.cboTIPO_PAGAMENTO.Text,
                    Me.cboSTATUS.SelectedIndex,
                    Me.cboTIPO_DATA.SelectedIndex,
                    Me.cboUSUARIO.SelectedValue,
                    Me.cboTIPO_CONTA_USU.SelectedIndex = 1,
                    Me.cboORDEM.SelectedValue,
                    Me.chkORDEM_DESC.Checked,
                    Me.chkPessoasDesligadas.Checked)

                report.Load(My.Resources.rel_contas_receber_produto_completo)

            ElseIf Me.cboTIPO_REL.SelectedIndex = 5 Then 'por produto resumido
                stuRELATORIO = objDAC.DtRelContasReceberProdutoResumido( _
                    CDate(Me.mskDATA_INI.Text),
                    CDate(Me.mskDATA_FIM.Text),
                    CInt(Me.txtNOME.Tag),
                    Me.txtNOME.Text,
                    Me.cboPRODUTO.SelectedValue, Me.cboPRODUTO.Text,
                    Me.cboCLASSIFICACAO.SelectedValue,
                    Me.cboCLASSIFICACAO.Text,
                    Me.cboTIPO_PRODUTO.SelectedValue,
                    Me.cboTIPO_PRODUTO.Text,
                    Me.cboTIPO_PAGAMENTO.SelectedIndex, Me.cboTIPO_PAGAMENTO.Text,
                    Me.cboSTATUS.SelectedIndex,
                    Me.cboTIPO_DATA.SelectedIndex,
                    Me.cboUSUARIO.SelectedValue,
                    Me.cboTIPO_CONTA_USU.SelectedIndex = 1,
                    Me.cboORDEM.SelectedValue,
                    Me.chkORDEM_DESC.Checked,
                    Me.chkPessoasDesligadas.Checked)

                report.Load(My.Resources.rel_contas_receber_produto_resumido)
            End If
            ' The table is registered under the name datatable for the loaded template, and the
            ' subtitle built by Relatorios goes into the SubTitulo variable.
            report.RegData("datatable", stuRELATORIO.DT)
            report.Dictionary.Variables("SubTitulo").Value = stuRELATORIO.Subtitulo

            ' NomeNFolha is set for types 0, 1, 2 and 4, and is not set for the two
            ' resumido-by-group types 3 and 5.
            If Me.cboTIPO_REL.SelectedIndex <> 3 And Me.cboTIPO_REL.SelectedIndex <> 5 Then
                report.Dictionary.Variables("NomeNFolha").ValueObject = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório").ToUpper
            End If

            ' Atualizar os itens do dicionário 
            report.Dictionary.Synchronize()

            ' Hands ConfiguraRelatorio the logo returned by Relatorios, the application path, the
            ' program name and whether the system is unregistered, before the report is shown.
            ConfiguraRelatorio(report, stuRELATORIO.Logo, DLLSessao.CaminhoApp,
                                 NomePrograma, Not DLLSessao.EhSistemaRegistrado)

            ' Exibir o relatório
            MsgTestaSistemaRegistrado()
            ' The Finally block disposes the report once Show returns or when any call above
            ' throws. Exceptions are not caught here and still reach the caller.
            report.Show(True)
        Finally
            If report IsNot Nothing Then
                report.Dispose()
            End If
        End Try


    End Sub

    Private Sub cboSTATUS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSTATUS.SelectedIndexChanged

        If Me.cboSTATUS.SelectedIndex = 1 Then
            Me.cboTIPO_PAGAMENTO.Enabled = True
        Else
            Me.cboTIPO_PAGAMENTO.Enabled = False
            Me.cboTIPO_PAGAMENTO.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' The sort controls are disabled only for type 3, yet btnOK_Click still passes their current
    ''' values for every type.
    ''' </summary>
    Private Sub cboTIPO_REL_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTIPO_REL.SelectedIndexChanged
        If Me.cboTIPO_REL.SelectedIndex = 3 Then 'desabilita filtro ordem
            Me.cboORDEM.Enabled = False
            Me.chkORDEM_DESC.Enabled = False
        Else
            Me.cboORDEM.Enabled = True
            Me.chkORDEM_DESC.Enabled = True
        End If

    End Sub

    Private Sub cboUSUARIO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUSUARIO.SelectedIndexChanged
        Me.cboTIPO_CONTA_USU.Enabled = Me.cboUSUARIO.SelectedIndex <> 0
    End Sub

End Class
