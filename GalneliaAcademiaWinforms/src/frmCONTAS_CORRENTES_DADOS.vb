' A Windows Forms dialog that creates or edits one checking-account record, including its optional
' boleto settings. On Load the form positions and translates itself, then fills the bank and
' boleto-layout combos. A caller may then call CarregaDados to load an existing account; this sets
' xID_CONTA, which makes Concluir update that record instead of inserting a new one. Concluir
' checks the password and runs ConsisteDados, which may create a bank from the typed text and
' refill the combos. It then copies the controls into a stuCONTA_CORRENTE, saves it through
' ContasCorrentes and maps each result code to a translated message that focuses the offending
' control, or refreshes the list form and closes.
Imports Galnelia.Comum
Imports Galnelia.Comum.ContasCorrentes
Imports Galnelia.Comum.Bancos
Imports Galnelia.Comum.Usuarios

Public Class frmCONTAS_CORRENTES_DADOS

    ''' <summary>
    ''' Id of the account being edited; 0 means a new account. Only CarregaDados sets it, and only
    ''' after a successful lookup, and btnCONCLUIR_Click uses it to choose between
    ''' IncluirContaCorrente and AlterarContaCorrente.
    ''' </summary>
    Private xID_CONTA As Integer = 0

#Region " Rotinas "

    ''' <summary>
    ''' Fills every control from the stored account when the lookup succeeds. If the id is not
    ''' found, nothing changes and xID_CONTA stays 0, so Concluir would insert a new record. Setting
    ''' cboBANCO.SelectedIndex to 0 needs the combo to already hold rows, which EncheCombos provides
    ''' on Load.
    ''' </summary>
    Public Sub CarregaDados(ByVal xID As Integer)
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim objContasCorrentes As New ContasCorrentes(DLLSessao)
        Dim stuCONTA_CORRENTE As New stuCONTA_CORRENTE

        ' The structure is read only after LocalizarContaCorrente reports the record was found.
        If objContasCorrentes.LocalizarContaCorrente(xID, stuCONTA_CORRENTE) Then
            xID_CONTA = xID

            txtDESCRICAO.Text = stuCONTA_CORRENTE.Descricao
            txtAGENCIA.Text = stuCONTA_CORRENTE.Agencia
            txtN_CONTA_CORRENTE.Text = stuCONTA_CORRENTE.NumeroContaCorrente
            txtAGENCIA_DIGITO.Text = stuCONTA_CORRENTE.AgenciaDigito
            txtCONTA_CORRENTE_DIGITO.Text = stuCONTA_CORRENTE.ContaCorrenteDigito

            ' A BancoID of 0 or less means no bank, shown as index 0, the "<Nenhum>" row that
            ' EncheCombos inserts at the top of the list.
            If stuCONTA_CORRENTE.BancoID > 0 Then
                Procura_Item_Combo(cboBANCO, stuCONTA_CORRENTE.BancoID.ToString)
            Else
                cboBANCO.SelectedIndex = 0
            End If
            ' Uses the same AcertaSeparador formatting that the LostFocus handler applies to this
            ' field, so loaded and typed balances look alike.
            txtSALDO_INICIAL.Text = AcertaSeparador(stuCONTA_CORRENTE.SaldoInicial)

            ' A VB date literal with only a time has the date 1/1/0001, so this equals
            ' Date.MinValue. An unset date, which Concluir saves as Nothing, is therefore shown as
            ' an empty mask instead of 01/01/0001.
            If stuCONTA_CORRENTE.DataAbertura > #12:00:00 AM# Then
                mskDATA_ABERTURA.Text = stuCONTA_CORRENTE.DataAbertura.ToString("dd/MM/yyyy")
            Else
                mskDATA_ABERTURA.Text = ""
            End If

            ' Setting Checked raises chkGERAR_BOLETOS_CheckedChanged only when the value actually
            ' changes. If the stored value matches the current one, the boleto fields keep their
            ' existing enabled state.
            chkGERAR_BOLETOS.Checked = stuCONTA_CORRENTE.GeraBoletos
            txtCOD_CEDENTE.Text = stuCONTA_CORRENTE.CodCedente
            txtCOD_CEDENTE_DIGITO.Text = stuCONTA_CORRENTE.CodCedenteDigito
            txtNUMERO_CONVENIO.Text = stuCONTA_CORRENTE.NumeroConvenio
            txtCARTEIRA.Text = stuCONTA_CORRENTE.Carteira
            txtVARIACAO_CARTEIRA.Text = stuCONTA_CORRENTE.VariacaoCarteira
            txtINSTRUCOES.Text = stuCONTA_CORRENTE.Instrucoes
            cboLAYOUT_BOLETO.Text = stuCONTA_CORRENTE.LayoutBoleto

            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar", False, False)

            txtDESCRICAO.Focus()

            Dim objRestricoes As New Comum.RestricoesCadastros(DLLSessao)

            ' VerificaRestricaoCadastro returning True means the user is barred from altering
            ' accounts, so Concluir is disabled and the loaded data can only be viewed.
            btnCONCLUIR.Enabled = Not objRestricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.ContasCorrentes, Comum.RestricoesCadastros.TiposAcao.ALTERAR)
        End If
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region " Eventos "

    ''' <summary>
    ''' Shows the calendar at a fixed spot over the form, starting on the date already typed when
    ''' there is one.
    ''' </summary>
    Private Sub btnDATA_ABERTURA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_ABERTURA.Click
        mc.Left = 250
        mc.Top = 112
        ' IsDate guards CDate, which would throw on an incomplete or blank mask.
        If IsDate(mskDATA_ABERTURA.Text) Then mc.SetDate(CDate(mskDATA_ABERTURA.Text))
        mc.BringToFront()
        mc.Visible = True
    End Sub

    Private Sub mc_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        ' Writes the same dd/MM/yyyy format that CarregaDados uses, so the mask receives a value
        ' it already displays.
        mskDATA_ABERTURA.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        mc.Visible = False
    End Sub

    Private Sub frmCONTAS_CORRENTES_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Forces a full garbage collection each time this dialog closes.
        GC.Collect()
    End Sub

    Private Sub frmCONTAS_CORRENTES_DADOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Carrega configurações de Tela e Combos
        AjustaTela()
        EncheCombos()
    End Sub

    ''' <summary>
    ''' Translates every control through DLLSessao and appends the translated entity name to the
    ''' title. lblSTATUS is then moved to sit 8 pixels after Label1's right edge, whatever width
    ''' Label1 has after translation.
    ''' </summary>
    Private Sub AjustaTela()
        Me.Top = 15
        Me.Left = 110

        DLLSessao.TraduzTela(Me, Nothing, False, False)

        Me.Text &= " " & DLLSessao.TraduzPalavra("Contas Correntes", False, False)
        ' Reposiciona a Label lblSTATUS
        lblSTATUS.Left = Label1.Left + Label1.Width + 8
    End Sub

    ''' <summary>
    ''' Binds both combos. This runs on Load and again from ConsisteDados after a bank is created or
    ''' recognised, so it keeps whatever bank text was showing before the rebind.
    ''' </summary>
    Private Sub EncheCombos()
        Dim objConsultas As New Consultas(DLLSessao)
        Dim dt As DataTable
        Dim dr As DataRow

        dt = objConsultas.RetornaTabela("select id, descricao from bancos order by descricao", 0, False)
        ' Adds a placeholder row with id 0 at index 0. Index 0 therefore always exists, and
        ' choosing it saves BancoID 0.
        dr = dt.NewRow
        dr("id") = 0
        dr("descricao") = "<" & DLLSessao.TraduzPalavra("Nenhum", False, False) & ">"
        dt.Rows.InsertAt(dr, 0)

        ' The text is captured before the rebind because assigning DataSource changes the
        ' selection. For example, if the user typed "Banco Novo" and that bank was just inserted,
        ' FindStringExact finds the new row and selects it. If no row matches, the result is -1
        ' and the selection falls back to the placeholder.
        Dim ItemSelecionado As String = cboBANCO.Text
        cboBANCO.DataSource = dt
        cboBANCO.DisplayMember = "descricao"
        cboBANCO.ValueMember = "id"
        cboBANCO.SelectedIndex = cboBANCO.FindStringExact(ItemSelecionado)
        If cboBANCO.SelectedIndex = -1 Then
            cboBANCO.SelectedIndex = 0
        End If

        ' Only distinct layout names are listed, with no placeholder row. The first layout is
        ' preselected when any exist, so SelectedIndex stays -1 only when the table is empty or
        ' the text matches no name.
        dt = objConsultas.RetornaTabela("select distinct nome from boletos_layouts", 0, False)
        cboLAYOUT_BOLETO.DataSource = dt
        cboLAYOUT_BOLETO.DisplayMember = "nome"
        If cboLAYOUT_BOLETO.Items.Count > 0 Then cboLAYOUT_BOLETO.SelectedIndex = 0
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns False after showing a translated message and focusing the field at fault, which
    ''' stops the save. As a side effect it may insert a new bank and rebind both combos before
    ''' returning True.
    ''' </summary>
    Private Function ConsisteDados() As Boolean
        Dim objRestricoes As New Comum.RestricoesCadastros(DLLSessao)

        ' The text "__/__/____" is accepted as "no date". Any other text must parse as a date,
        ' otherwise the save stops here.
        If Not IsDate(mskDATA_ABERTURA.Text) And mskDATA_ABERTURA.Text <> "__/__/____" Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a data corretamente", False, False), MsgBoxStyle.Exclamation)
            mskDATA_ABERTURA.Focus()
            Return False
        End If

        ' A layout is required only while boleto generation is checked.
        If cboLAYOUT_BOLETO.SelectedIndex = -1 And chkGERAR_BOLETOS.Checked Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione o", False, False) & " " & DLLSessao.TraduzPalavra("Layout do Boleto", False, False) & " " & DLLSessao.TraduzPalavra("corretamente", False, False), MsgBoxStyle.Exclamation)
            cboLAYOUT_BOLETO.Focus()
            Return False
        End If

        ' Selection is re-resolved from the displayed text, so typing an existing name (matched
        ' case-insensitively) selects its row. The SelectedValue read later by Concluir then
        ' matches what the user sees, not an earlier selection.
        cboLAYOUT_BOLETO.SelectedIndex = cboLAYOUT_BOLETO.FindStringExact(cboLAYOUT_BOLETO.Text)
        cboBANCO.SelectedIndex = Me.cboBANCO.FindStringExact(cboBANCO.Text)
        ' -1 here means the typed bank text matches no row in the combo.
        If cboBANCO.SelectedIndex = -1 Then
            Dim objBanco As New Bancos(DLLSessao)
            ' Caso não seja codigo valido
            If objBanco.RetornaID(cboBANCO.Text) = 0 Then
                ' A user who may not add banks must pick an existing one, so unknown bank text is
                ' rejected instead of being created.
                If objRestricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Bancos, Comum.RestricoesCadastros.TiposAcao.INCLUIR) Then
                    MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Banco", False, False) & "' " & DLLSessao.TraduzPalavra("corretamente", False, False).ToLower, MsgBoxStyle.Exclamation)
                    cboBANCO.Focus()
                    Return False
                End If

                ' Creates a bank whose description is the typed text. Each failure result shows
                ' its own message and stops the save.
                Select Case objBanco.IncluirBanco(New stuBANCO With {.Descricao = cboBANCO.Text})
                    Case ResultadoGravacaoBanco.DescricaoCaracteresInvalidos
                        MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Banco", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                        cboBANCO.Focus()
                        Return False

                    Case ResultadoGravacaoBanco.DescricaoJaExiste
                        MsgBox(DLLSessao.TraduzPalavra("Já existe um", False, False) & " '" & DLLSessao.TraduzPalavra("Banco", False, False) & "' " & DLLSessao.TraduzPalavra("cadastrado com este nome", False, False), MsgBoxStyle.Exclamation)
                        cboBANCO.Focus()
                        Return False

                    Case ResultadoGravacaoBanco.DescricaoVazia
                        MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Banco", False, False) & "'", MsgBoxStyle.Exclamation)
                        cboBANCO.Focus()
                        Return False

                    Case ResultadoGravacaoBanco.RegistroNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), MsgBoxStyle.Exclamation)
                        Return False

                    Case ResultadoGravacaoBanco.UsuarioNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), MsgBoxStyle.Exclamation)
                        Return False

                    ' After a successful insert, the refill adds the new bank's row and reselects
                    ' it from the still-typed text. Any result not matched by a Case leaves the
                    ' combos as they are and still reaches Return True.
                    Case ResultadoGravacaoBanco.OK ' Incluiu com sucesso, então deve atualizar os dados
                        EncheCombos()
                End Select
            Else
                ' Numero valido, deve apenas carregar os dados
                EncheCombos()
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' The order matters. The password check comes first, then ConsisteDados, which may add a bank
    ''' and rebind cboBANCO. Only after that are the controls copied, so BancoID reflects the
    ''' refreshed combo.
    ''' </summary>
    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        ' Testa Senha
        If Not Testa_Senha(TipoSenha.Cadastro) Then Exit Sub
        If Not ConsisteDados() Then Exit Sub

        Dim objContasCorrentes As New ContasCorrentes(DLLSessao)
        Dim stuCONTA_CORRENTE As New stuCONTA_CORRENTE

        stuCONTA_CORRENTE.Descricao = txtDESCRICAO.Text
        stuCONTA_CORRENTE.Agencia = txtAGENCIA.Text
        stuCONTA_CORRENTE.NumeroContaCorrente = txtN_CONTA_CORRENTE.Text
        ' The placeholder row's value is 0, so "<Nenhum>" saves as no bank.
        stuCONTA_CORRENTE.BancoID = CInt(cboBANCO.SelectedValue)

        If IsDate(mskDATA_ABERTURA.Text) Then
            stuCONTA_CORRENTE.DataAbertura = CDate(mskDATA_ABERTURA.Text)
        Else
            ' Nothing assigned to a Date is Date.MinValue, which CarregaDados later shows as an
            ' empty mask.
            stuCONTA_CORRENTE.DataAbertura = Nothing
        End If

        stuCONTA_CORRENTE.GeraBoletos = chkGERAR_BOLETOS.Checked
        stuCONTA_CORRENTE.AgenciaDigito = txtAGENCIA_DIGITO.Text
        stuCONTA_CORRENTE.ContaCorrenteDigito = txtCONTA_CORRENTE_DIGITO.Text
        stuCONTA_CORRENTE.CodCedente = txtCOD_CEDENTE.Text
        stuCONTA_CORRENTE.CodCedenteDigito = txtCOD_CEDENTE_DIGITO.Text
        stuCONTA_CORRENTE.NumeroConvenio = txtNUMERO_CONVENIO.Text
        stuCONTA_CORRENTE.Carteira = txtCARTEIRA.Text
        stuCONTA_CORRENTE.VariacaoCarteira = txtVARIACAO_CARTEIRA.Text
        stuCONTA_CORRENTE.Instrucoes = txtINSTRUCOES.Text
        stuCONTA_CORRENTE.LayoutBoleto = cboLAYOUT_BOLETO.Text
        ' The text is converted with CDbl, which follows the current culture's number format.
        stuCONTA_CORRENTE.SaldoInicial = CDbl(txtSALDO_INICIAL.Text)

        Dim resultado As ResultadoGravacaoContaCorrente

        ' A new account is inserted. A loaded account is updated by the id that CarregaDados
        ' stored.
        If xID_CONTA = 0 Then
            resultado = objContasCorrentes.IncluirContaCorrente(stuCONTA_CORRENTE)
        Else
            resultado = objContasCorrentes.AlterarContaCorrente(xID_CONTA, stuCONTA_CORRENTE)
        End If

        ' Each failure shows a translated message and focuses the related control, leaving the
        ' dialog open for correction. Only OK closes it.
        Select Case resultado
            Case ResultadoGravacaoContaCorrente.DescricaoCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Descrição", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                Me.txtDESCRICAO.Focus()

            Case ResultadoGravacaoContaCorrente.DescricaoJaExiste
                MsgBox(DLLSessao.TraduzPalavra("Já existe uma", False, False) & " '" & DLLSessao.TraduzPalavra("Conta Corrente", False, False) & "' " & DLLSessao.TraduzPalavra("cadastrada com esta descrição", False, False), MsgBoxStyle.Exclamation)
                Me.txtDESCRICAO.Focus()

            Case ResultadoGravacaoContaCorrente.DescricaoVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Descrição", False, False), MsgBoxStyle.Exclamation)
                Me.txtDESCRICAO.Focus()

            Case ResultadoGravacaoContaCorrente.AgenciaCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Agência", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                Me.txtAGENCIA.Focus()

            Case ResultadoGravacaoContaCorrente.NumeroContaCorrenteCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Nº Conta Corrente", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                Me.txtN_CONTA_CORRENTE.Focus()

            Case ResultadoGravacaoContaCorrente.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), MsgBoxStyle.Exclamation)

            Case ResultadoGravacaoContaCorrente.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), MsgBoxStyle.Exclamation)

            Case ResultadoGravacaoContaCorrente.AgenciaDigitoVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Dígito da Agência", False, False), MsgBoxStyle.Exclamation)
                Me.txtAGENCIA_DIGITO.Focus()

            Case ResultadoGravacaoContaCorrente.AgenciaVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Agência", False, False), MsgBoxStyle.Exclamation)
                Me.txtAGENCIA.Focus()

            Case ResultadoGravacaoContaCorrente.AgenciaDigitoCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Dígito da Agência", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                Me.txtAGENCIA_DIGITO.Focus()

            Case ResultadoGravacaoContaCorrente.NumeroContaCorrenteVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Número da Conta Corrente", False, False), MsgBoxStyle.Exclamation)
                Me.txtN_CONTA_CORRENTE.Focus()

            Case ResultadoGravacaoContaCorrente.NumeroContaCorrenteDigitoVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Dígito da Conta Corrente", False, False), MsgBoxStyle.Exclamation)
                Me.txtCONTA_CORRENTE_DIGITO.Focus()

            Case ResultadoGravacaoContaCorrente.ContaCorrenteDigitoCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Dígito da Conta Corrente", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                Me.txtCONTA_CORRENTE_DIGITO.Focus()

            Case ResultadoGravacaoContaCorrente.CodCedenteVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Código Cedente", False, False), MsgBoxStyle.Exclamation)
                Me.txtCOD_CEDENTE.Focus()

            Case ResultadoGravacaoContaCorrente.CodCedenteCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Código Cedente", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                Me.txtCOD_CEDENTE.Focus()

            Case ResultadoGravacaoContaCorrente.CodCedenteDigitoVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Dígito do Código Cedente", False, False), MsgBoxStyle.Exclamation)
                Me.txtCOD_CEDENTE_DIGITO.Focus()

            Case ResultadoGravacaoContaCorrente.CodCedenteDigitoCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Dígito do Código Cedente", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                Me.txtCOD_CEDENTE_DIGITO.Focus()

            Case ResultadoGravacaoContaCorrente.NumeroConvenioVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Número do Convênio", False, False), MsgBoxStyle.Exclamation)
                Me.txtNUMERO_CONVENIO.Focus()

            Case ResultadoGravacaoContaCorrente.NumeroConvenioCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Número do Convênio", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                Me.txtNUMERO_CONVENIO.Focus()

            Case ResultadoGravacaoContaCorrente.CarteiraVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Carteira", False, False), MsgBoxStyle.Exclamation)
                Me.txtCARTEIRA.Focus()

            Case ResultadoGravacaoContaCorrente.CarteiraCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Carteira", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                Me.txtCARTEIRA.Focus()

            Case ResultadoGravacaoContaCorrente.VariacaoCarteiraVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Variação da Carteira", False, False), MsgBoxStyle.Exclamation)
                Me.txtVARIACAO_CARTEIRA.Focus()

            Case ResultadoGravacaoContaCorrente.VariacaoCarteiraCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Variação da Carteira", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                Me.txtVARIACAO_CARTEIRA.Focus()

            Case ResultadoGravacaoContaCorrente.InstrucoesVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Instruções", False, False), MsgBoxStyle.Exclamation)
                Me.txtINSTRUCOES.Focus()

            Case ResultadoGravacaoContaCorrente.LayoutBoletoVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Layout do Boleto", False, False), MsgBoxStyle.Exclamation)
                Me.cboLAYOUT_BOLETO.Focus()

            Case ResultadoGravacaoContaCorrente.LayoutBoletoCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Layout do Boleto", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                Me.cboLAYOUT_BOLETO.Focus()

            Case ResultadoGravacaoContaCorrente.OK
                ' Refreshes the grid on the list form through its default instance before this
                ' dialog closes.
                My.Forms.frmCONTAS_CORRENTES.AtualizaGrade()
                Me.Close()

        End Select
    End Sub

    ''' <summary>
    ''' The boleto fields and the layout combo are editable only while boleto generation is checked.
    ''' Their values stay in place and are still saved when the box is unchecked.
    ''' </summary>
    Private Sub chkGERAR_BOLETOS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGERAR_BOLETOS.CheckedChanged
        txtCOD_CEDENTE.Enabled = chkGERAR_BOLETOS.Checked
        txtCOD_CEDENTE_DIGITO.Enabled = chkGERAR_BOLETOS.Checked
        txtNUMERO_CONVENIO.Enabled = chkGERAR_BOLETOS.Checked
        txtCARTEIRA.Enabled = chkGERAR_BOLETOS.Checked
        txtVARIACAO_CARTEIRA.Enabled = chkGERAR_BOLETOS.Checked
        txtINSTRUCOES.Enabled = chkGERAR_BOLETOS.Checked
        cboLAYOUT_BOLETO.Enabled = chkGERAR_BOLETOS.Checked
    End Sub

#End Region

    ''' <summary>
    ''' Normalises the balance with AcertaSeparador when the field loses focus, then trims the
    ''' result. Assigning Text from code is not limited by MaxLength, so the length is cut back by
    ''' hand.
    ''' </summary>
    Private Sub txtSALDO_INICIAL_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSALDO_INICIAL.LostFocus
        With txtSALDO_INICIAL
            .Text = AcertaSeparador(.Text)
            If .Text.Length > .MaxLength Then
                ' Keeps the leftmost 10 characters, so only decimals are cut. For example,
                ' "1234567890,00" (13 characters) becomes "1234567890".
                .Text = .Text.Substring(0, .MaxLength)
            End If
        End With
    End Sub
End Class
