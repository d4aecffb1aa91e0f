Imports Galnelia.Comum
Imports Galnelia.Comum.Servicos

''' <summary>
''' Edits one service. The form starts blank for a new record, and CarregaDados fills it for an
''' existing one. Concluir checks the password and Valor, leaves the other checks to Servicos, and
''' maps each result code to a message and a field to focus. Only OK refreshes frmSERVICOS and
''' closes the form.
''' </summary>
Public Class frmSERVICOS_DADOS

    ''' <summary>
    ''' Zero means a new record. CarregaDados sets it only when the lookup succeeds.
    ''' </summary>
    Dim xID_SERVICO As Integer = 0

    ''' <summary>
    ''' Setting cboGERACAO.SelectedIndex needs the items that AjustaTela adds on Load, so this must
    ''' run after the form has loaded. frmSERVICOS calls it right after Abre_Form.
    ''' </summary>
    Public Sub CarregaDados(ByVal xID As Integer)
        Cursor.Current = Cursors.WaitCursor

        Dim xServicos As New Servicos(DLLSessao)
        Dim xServico As New stuSERVICO

        ' LocalizarServico fills xServico. When it fails, nothing on the form changes and
        ' xID_SERVICO keeps its value, so a form still at zero saves as a new record.
        If xServicos.LocalizarServico(xID, xServico) Then
            xID_SERVICO = xID
            txtDESCRICAO.Text = xServico.Descricao
            cboTIPO_SERVICO.SelectedValue = xServico.TipoServicoID
            txtVALOR.Text = xServico.Valor.ToString("0.00")
            txtDESCONTO.Text = xServico.Desconto.ToString("0.00")
            ' An instructor id of zero or less means none. The name is shown in the box and the id
            ' is kept in Tag for saving.
            If xServico.InstrutorID > 0 Then
                Dim pessoas As New Galnelia.Academia.Pessoas(DLLSessao)
                txtINSTRUTOR.Text = pessoas.RetornaNome(xServico.InstrutorID)
                txtINSTRUTOR.Tag = xServico.InstrutorID
            End If
            ' Geracao is cast straight to an index, which matches the item order set in
            ' AjustaTela.
            cboGERACAO.SelectedIndex = CInt(xServico.Geracao)
            ' Zero is shown as an empty box, and on save Val of an empty box gives zero again, so
            ' the value round-trips.
            txtDIA_VENCIMENTO.Text = If(xServico.DiaVencimento > 0, xServico.DiaVencimento.ToString, "")
            txtINTERVALO.Text = If(xServico.Intervalo > 0, xServico.Intervalo.ToString, "")
            chkIGNORAR_SEG.Checked = xServico.IgnorarSeg
            chkIGNORAR_TER.Checked = xServico.IgnorarTer
            chkIGNORAR_QUA.Checked = xServico.IgnorarQua
            chkIGNORAR_QUI.Checked = xServico.IgnorarQui
            chkIGNORAR_SEX.Checked = xServico.IgnorarSex
            chkIGNORAR_SAB.Checked = xServico.IgnorarSab
            chkIGNORAR_DOM.Checked = xServico.IgnorarDom
            chkIGNORAR_FER.Checked = xServico.IgnorarFer
            chkIGNORAR_ANTES.Checked = xServico.IgnorarAntes
            chkBLOQUEAR_ACESSO.Checked = xServico.BloquearAcesso
            txtBLOQUEAR_TOLERANCIA.Text = xServico.BloquearTolerancia.ToString

            lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar")
            txtDESCRICAO.Focus()

            Dim xCadastroRest As New RestricoesCadastros(DLLSessao)
            ' Only editing checks the Alterar restriction. For new records, the list screen
            ' disables Incluir instead.
            btnCONCLUIR.Enabled = Not xCadastroRest.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID,
                                    RestricoesCadastros.TiposTelasCadastro.Servicos,
                                    RestricoesCadastros.TiposAcao.Alterar)
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmSERVICOS_DADOS_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmSERVICOS_DADOS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AjustaTela()
    End Sub

    ''' <summary>
    ''' The fixed position offsets this form from the list form, which sits at 10,10.
    ''' </summary>
    Private Sub AjustaTela()
        Me.Top = 30
        Me.Left = 110

        DLLSessao.TraduzTela(Me, Nothing)

        Text = Text & " " & DLLSessao.TraduzPalavra("Serviços")

        lblSTATUS.Left = Label1.Left + Label1.Width + 8

        Dim consultas As New Consultas(DLLSessao)
        ' SelectedIndex -1 leaves no type chosen, so a new service must have its type picked
        ' before Servicos accepts it.
        cboTIPO_SERVICO.DataSource = consultas.RetornaTabela("select id, descricao from tipos_servicos order by descricao", 0, False)
        cboTIPO_SERVICO.DisplayMember = "descricao"
        cboTIPO_SERVICO.ValueMember = "id"
        cboTIPO_SERVICO.SelectedIndex = -1

        ' The items follow the values of Servicos.TipoGeracao, so the index is the stored value.
        cboGERACAO.Items.Clear()
        cboGERACAO.Items.Add(DLLSessao.TraduzPalavra("Periódica"))
        cboGERACAO.Items.Add(DLLSessao.TraduzPalavra("Manual"))
        cboGERACAO.Items.Add(DLLSessao.TraduzPalavra("Ao incluir na pessoa"))
        cboGERACAO.SelectedIndex = TipoGeracao.Periodica

        ' Sets the initial state by hand, because CheckedChanged does not fire when the box's
        ' value never changes.
        txtBLOQUEAR_TOLERANCIA.Enabled = chkBLOQUEAR_ACESSO.Checked
    End Sub

    Private Sub btnCANCELAR_Click(sender As Object, e As EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The password is checked before any field, so a refused password shows no validation
    ''' messages. Only Valor is checked locally, and the remaining rules come back as
    ''' ResultadoGravacaoServico codes.
    ''' </summary>
    Private Sub btnCONCLUIR_Click(sender As Object, e As EventArgs) Handles btnCONCLUIR.Click
        If Not Testa_Senha(Usuarios.TipoSenha.Cadastro) Then
            Exit Sub
        End If

        If Not IsNumeric(txtVALOR.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Valor"), vbExclamation + vbOKOnly)
            txtVALOR.Focus()
            Exit Sub
        End If

        Dim xServicos As New Servicos(DLLSessao)
        Dim xServico As New stuSERVICO
        Dim xResultadoGravacao As ResultadoGravacaoServico

        xServico.Descricao = txtDESCRICAO.Text
        ' SelectedValue is Nothing when no type is chosen. TipoServicoID then keeps the value New
        ' stuSERVICO gave it, and Servicos can reject that as TipoServicoIDVazio.
        If cboTIPO_SERVICO.SelectedValue IsNot Nothing Then xServico.TipoServicoID = CInt(cboTIPO_SERVICO.SelectedValue)
        xServico.Valor = CDbl(AcertaSeparador(txtVALOR.Text))
        xServico.Desconto = CDbl(AcertaSeparador(txtDESCONTO.Text))
        ' CInt(Nothing) is 0 in VB, so a Tag that was never set or was cleared by
        ' btnINSTRUTOR_LIMPAR saves as no instructor, matching the greater-than-zero test in
        ' CarregaDados.
        xServico.InstrutorID = CInt(txtINSTRUTOR.Tag)
        ' Math.Max maps -1, meaning nothing selected, to index 0, the first item.
        xServico.Geracao = CType(Math.Max(0, cboGERACAO.SelectedIndex), TipoGeracao)
        ' Val reads the leading digits, and the clamp keeps CByte from overflowing. For example,
        ' "300" is stored as 255 and "" as 0. Whether the day is valid is decided by Servicos as
        ' DiaVenctoInvalido.
        xServico.DiaVencimento = CByte(Math.Min(255, Val(txtDIA_VENCIMENTO.Text)))
        xServico.Intervalo = CByte(Math.Min(255, Val(txtINTERVALO.Text)))
        xServico.IgnorarSeg = chkIGNORAR_SEG.Checked
        xServico.IgnorarTer = chkIGNORAR_TER.Checked
        xServico.IgnorarQua = chkIGNORAR_QUA.Checked
        xServico.IgnorarQui = chkIGNORAR_QUI.Checked
        xServico.IgnorarSex = chkIGNORAR_SEX.Checked
        xServico.IgnorarSab = chkIGNORAR_SAB.Checked
        xServico.IgnorarDom = chkIGNORAR_DOM.Checked
        xServico.IgnorarFer = chkIGNORAR_FER.Checked
        xServico.IgnorarAntes = chkIGNORAR_ANTES.Checked
        xServico.BloquearAcesso = chkBLOQUEAR_ACESSO.Checked
        xServico.BloquearTolerancia = CByte(Math.Min(255, Val(txtBLOQUEAR_TOLERANCIA.Text)))

        ' A zero id inserts. Any other id updates the record that CarregaDados loaded.
        If xID_SERVICO = 0 Then
            xResultadoGravacao = xServicos.IncluirServico(xServico)
        Else
            xResultadoGravacao = xServicos.AlterarServico(xID_SERVICO, xServico)
        End If

        ' On every non-OK result, the form stays open with the typed data, so the user can correct
        ' it and press Concluir again.
        Select Case xResultadoGravacao
            Case ResultadoGravacaoServico.DescricaoVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Descrição"), vbExclamation + vbOKOnly)
                txtDESCRICAO.Focus()

            Case ResultadoGravacaoServico.DescricaoJaExiste
                MsgBox(DLLSessao.TraduzPalavra("Já existe um") & " '" & DLLSessao.TraduzPalavra("Serviço") & "' " & DLLSessao.TraduzPalavra("cadastrado com esta descrição"), vbExclamation + vbOKOnly)
                txtDESCRICAO.Focus()

            Case ResultadoGravacaoServico.DescricaoCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Descrição") & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos") & vbCr & MsgCaracteresInvalidos(), vbExclamation + vbOKOnly)
                txtDESCRICAO.Focus()

            Case ResultadoGravacaoServico.TipoServicoIDVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " " & DLLSessao.TraduzPalavra("Tipo de serviço"), vbExclamation + vbOKOnly)
                cboTIPO_SERVICO.Focus()

            Case ResultadoGravacaoServico.ValorDeveSerPositivo
                MsgBox(DLLSessao.TraduzPalavra("O valor não pode ser negativo"), vbExclamation + vbOKOnly)
                txtVALOR.Focus()

            Case ResultadoGravacaoServico.DescontoDeveSerPositivo
                MsgBox(DLLSessao.TraduzPalavra("O desconto não pode ser negativo"), vbExclamation + vbOKOnly)
                txtDESCONTO.Focus()

            Case ResultadoGravacaoServico.DiaVenctoInvalido
                MsgBox(DLLSessao.TraduzPalavra("Preencha o dia de vencimento corretamente"), vbExclamation + vbOKOnly)
                txtDIA_VENCIMENTO.Focus()

            Case ResultadoGravacaoServico.IntervaloInvalido
                MsgBox(DLLSessao.TraduzPalavra("Preencha o intervalo corretamente"), vbExclamation + vbOKOnly)
                txtINTERVALO.Focus()

            Case ResultadoGravacaoServico.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), vbExclamation + vbOKOnly)

            Case ResultadoGravacaoServico.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), vbExclamation + vbOKOnly)

            Case ResultadoGravacaoServico.OK
                ' Refreshes the list through its default instance. Atualiza_Grade reapplies the
                ' list's quick-search filter.
                frmSERVICOS.Atualiza_Grade()
                Me.Close()
        End Select

    End Sub

    Private Sub btnINSTRUTOR_PROCURAR_Click(sender As System.Object, e As System.EventArgs) Handles btnINSTRUTOR_PROCURAR.Click
        ' A returned id of zero or less means nothing was chosen, and the current instructor is
        ' kept.
        Dim xID As Integer = AbrePessoasProcura(False, False, 0)
        If (xID > 0) Then
            Dim pessoas As New Galnelia.Academia.Pessoas(DLLSessao)
            txtINSTRUTOR.Text = pessoas.RetornaNome(xID)
            txtINSTRUTOR.Tag = xID
        End If
    End Sub

    Private Sub btnINSTRUTOR_LIMPAR_Click(sender As System.Object, e As System.EventArgs) Handles btnINSTRUTOR_LIMPAR.Click
        txtINSTRUTOR.Text = ""
        ' Clearing Tag makes the save step store zero as the instructor.
        txtINSTRUTOR.Tag = Nothing
    End Sub

    Private Sub chkBLOQUEAR_ACESSO_CheckedChanged(sender As Object, e As EventArgs) Handles chkBLOQUEAR_ACESSO.CheckedChanged
        txtBLOQUEAR_TOLERANCIA.Enabled = chkBLOQUEAR_ACESSO.Checked
    End Sub

    ''' <summary>
    ''' Lets only digits and control keys such as Backspace through for the three numeric boxes, so
    ''' Val on save normally sees digits only.
    ''' </summary>
    Private Sub txtNUMERO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDIA_VENCIMENTO.KeyPress, txtINTERVALO.KeyPress, txtBLOQUEAR_TOLERANCIA.KeyPress
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

End Class
