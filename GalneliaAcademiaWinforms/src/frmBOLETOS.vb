Imports Galnelia.Comum

''' <summary>
''' Lists the slips still to be sent for a checking account that generates slips and writes them to
''' a remittance file through Boletos.GeraArquivo. The slips written are then marked as sent. The
''' history of the files written opens in frmBOLETOS_HISTORICO.
''' </summary>
Public Class frmBOLETOS

    ''' <summary>
    ''' WithEvents lets objBOLETOS_Progresso receive GeraArquivo's progress; the field is set only
    ''' for one generation and set back to Nothing afterwards, which btnCANCELAR_Click checks.
    ''' </summary>
    Private WithEvents objBOLETOS As Galnelia.Comum.Boletos

    Private Sub frmBOLETOS_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' EncheCombos ends by loading the grid, so it runs after AjustaTela has translated the screen.
    ''' </summary>
    Private Sub frmBOLETOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
        EncheCombos()
    End Sub

#Region "TELA"

    Private Sub AjustaTela()
        Me.Top = 10
        Me.Left = 10
        DLLSessao.TraduzTela(Me)
        ' The progress panel is centered once here and stays hidden until btnGERAR_Click shows it.
        CentralizaObjeto(pnlPROCESSANDO, Me)
    End Sub

    ''' <summary>
    ''' Only checking accounts marked to generate slips are listed.
    ''' </summary>
    Private Sub EncheCombos()
        Dim Consultas As New Comum.Consultas(DLLSessao)
        Dim Combo As DataTable

        Consultas.PreparaSelectComando("select id, descricao from contas_correntes where gera_boletos = @gera_boletos order by descricao", 0)
        Consultas.Insere_Parametro("@gera_boletos", True, Galnelia.DBA.TiposCampos.Logico)
        Combo = Consultas.RetornaSelectComando

        ' DataSource is set before ValueMember, so SelectedIndexChanged can fire while ValueMember
        ' is not yet "id"; the handler's guard ignores those events and the call at the end loads
        ' the grid once.
        cboCONTA_CORRENTE.DataSource = Combo
        cboCONTA_CORRENTE.DisplayMember = "descricao"
        cboCONTA_CORRENTE.ValueMember = "id"
        If cboCONTA_CORRENTE.Items.Count > 0 Then
            cboCONTA_CORRENTE.SelectedIndex = 0
        End If
        ' Runs even with no accounts listed; ContaCorrenteID then stays 0, and the grid is loaded
        ' for that id.
        CarregaDados()
    End Sub

#End Region

    ''' <summary>
    ''' Fills the grid and the totals with the slips still to be sent for the chosen account.
    ''' </summary>
    Private Sub CarregaDados()
        Dim ContaCorrenteID As Integer = 0
        Dim Totais() As String

        ' With no account selected the query runs for id 0.
        If cboCONTA_CORRENTE.SelectedIndex > -1 Then ContaCorrenteID = CInt(cboCONTA_CORRENTE.SelectedValue)

        Dim Consultas As New Comum.Consultas(DLLSessao)
        Dim sql As New System.Text.StringBuilder
        sql.Append("select bo.id, bo.data, bo.valor, p.nome ")
        sql.Append("from boletos bo ")
        ' Left joins keep slips that have no receivable or person, so such rows show an empty name
        ' instead of dropping out.
        sql.Append("left join contas_receber cr on cr.boleto_id = bo.id ")
        sql.Append("left join pessoas p on p.id = cr.pessoa_id ")
        sql.Append("where bo.status = @status and bo.conta_corrente_id = @conta_corrente_id ")
        sql.Append("order by bo.data")
        Consultas.PreparaSelectComando(sql.ToString, 0)
        Consultas.Insere_Parametro("@status", CInt(Boletos.TipoStatus.AEnviar), Galnelia.DBA.TiposCampos.Inteiro)
        Consultas.Insere_Parametro("@conta_corrente_id", ContaCorrenteID, Galnelia.DBA.TiposCampos.Inteiro)

        With dgvGRADE
            .DataSource = Consultas.RetornaSelectComando

            ' The id column is hidden but stays in the bound data.
            .Columns("id").Visible = False

            .Columns("data").HeaderText = "Vencimento"
            .Columns("data").DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns("data").Width = 100

            .Columns("valor").HeaderText = "Valor"
            .Columns("valor").DefaultCellStyle.Format = "0.00"
            .Columns("valor").Width = 100

            .Columns("nome").HeaderText = "Pessoa"
            .Columns("nome").Width = 300
        End With
        ' The grid is translated after the Portuguese headers are set, so the translated texts
        ' replace them.
        DLLSessao.TraduzGrid(dgvGRADE, False)

        ' RetornaTotal answers "total;quantidade".
        Totais = New Boletos(DLLSessao).RetornaTotal(ContaCorrenteID).Split(";"c)
        ' For an answer such as "150,00;3" the value label shows 150,00 and the count label 3; the
        ' code expects both parts to be present.
        lblVALOR_TOTAL.Text = Totais(0)
        lblQUANTIDADE.Text = Totais(1)
    End Sub

    Private Sub cboCONTA_CORRENTE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCONTA_CORRENTE.SelectedIndexChanged
        ' The combo is bound before its members are set; the load runs once EncheCombos is done.
        If cboCONTA_CORRENTE.ValueMember = "id" AndAlso cboCONTA_CORRENTE.SelectedIndex > -1 Then CarregaDados()
    End Sub

#Region "BOTÕES"

    ''' <summary>
    ''' Only the path is chosen here; the file is written later by GeraArquivo.
    ''' </summary>
    Private Sub btnCAMINHO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCAMINHO.Click
        Using dialog As New SaveFileDialog
            dialog.Filter = "Arquivos Texto (*.txt)|*.txt|Todos os arquivos (*.*)|*.*"
            If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtCAMINHO.Text = dialog.FileName
            End If
        End Using
    End Sub

    Private Sub btnGERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGERAR.Click
        ' The checks run in order (account, path, rows), and the first failure stops the click;
        ' the row count is that of the grid loaded for the chosen account.
        If cboCONTA_CORRENTE.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione corretamente") & " " & DLLSessao.TraduzPalavra("uma") & " " & DLLSessao.TraduzPalavra("Conta Corrente"), MsgBoxStyle.Exclamation)
            cboCONTA_CORRENTE.Focus()
            Exit Sub
        End If

        If String.IsNullOrEmpty(txtCAMINHO.Text.Trim) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Arquivo") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            txtCAMINHO.Focus()
            Exit Sub
        End If

        If dgvGRADE.Rows.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Não há boletos a enviar para esta conta corrente"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim Resposta As Boletos.RespostaGeracaoBoleto

        ' Gerar is disabled because DoEvents during generation would otherwise let a second click
        ' start another run; Cancelar is enabled and the progress is reset before the panel is
        ' painted.
        btnGERAR.Enabled = False
        btnCANCELAR.Enabled = True
        lblPROC_AVISO.Text = ""
        prbPROC.Value = 0
        pnlPROCESSANDO.BringToFront()
        pnlPROCESSANDO.Visible = True
        pnlPROCESSANDO.Refresh()
        Application.DoEvents()

        ' A new Boletos object is made for each run, so IDSGerados holds only the slips of this
        ' run.
        objBOLETOS = New Galnelia.Comum.Boletos(DLLSessao)
        Resposta = objBOLETOS.GeraArquivo(CInt(cboCONTA_CORRENTE.SelectedValue), txtCAMINHO.Text.Trim)

        ' Only a successful run changes statuses; on a cancel or any failure no slip is marked as
        ' sent.
        If Resposta = Boletos.RespostaGeracaoBoleto.OK Then
            ' The slips written to the file are not sent again.
            For Each BoletoID As Integer In objBOLETOS.IDSGerados
                objBOLETOS.AlteraStatus(BoletoID, Boletos.TipoStatus.Enviado)
            Next
        End If

        ' Setting the field to Nothing makes a later click on Cancelar do nothing to a finished
        ' run.
        objBOLETOS = Nothing
        pnlPROCESSANDO.Visible = False
        btnGERAR.Enabled = True

        ' Each answer gets its own message; an answer not listed shows nothing, and the list is
        ' reloaded either way.
        Select Case Resposta
            Case Boletos.RespostaGeracaoBoleto.OK
                MsgBox(DLLSessao.TraduzPalavra("Arquivo gerado com êxito"), MsgBoxStyle.Information)
            Case Boletos.RespostaGeracaoBoleto.LayoutNaoExiste
                MsgBox(DLLSessao.TraduzPalavra("O layout de exportação desta conta corrente não existe"), MsgBoxStyle.Exclamation)
            Case Boletos.RespostaGeracaoBoleto.FalhaSalvarArquivo
                MsgBox(DLLSessao.TraduzPalavra("Houve um erro ao gerar o arquivo"), MsgBoxStyle.Critical)
            Case Boletos.RespostaGeracaoBoleto.CanceladoPeloUsuario
                MsgBox(DLLSessao.TraduzPalavra("Geração cancelada pelo usuário"), MsgBoxStyle.Exclamation)
            Case Boletos.RespostaGeracaoBoleto.ContaNaoConfiguracaoParaGeracaoBoletos
                MsgBox(DLLSessao.TraduzPalavra("A opção 'Gerar Boletos' está desmarcada para esta conta corrente"), MsgBoxStyle.Exclamation)
            Case Boletos.RespostaGeracaoBoleto.BancoDadosIncompletos
                MsgBox(DLLSessao.TraduzPalavra("Os dados bancários desta conta corrente estão incompletos"), MsgBoxStyle.Exclamation)
            Case Boletos.RespostaGeracaoBoleto.FaltamDadosCobranca
                MsgBox(DLLSessao.TraduzPalavra("Faltam dados de cobrança (endereço, CPF) de alguma pessoa"), MsgBoxStyle.Exclamation)
        End Select

        ' Slips marked as sent no longer match the AEnviar status, so the reload removes them from
        ' the grid and updates the totals.
        CarregaDados()
    End Sub

    Private Sub objBOLETOS_Progresso(ByVal Total As Integer, ByVal Passo As Integer) Handles objBOLETOS.Progresso
        lblPROC_AVISO.Text = DLLSessao.TraduzPalavra("Gerando arquivo") & Chr(13) & Chr(10) & Passo.ToString & " / " & Total.ToString
        ' Maximum is set before Value on every event, so each event alone sets the range of the
        ' bar.
        prbPROC.Maximum = Total
        prbPROC.Value = Passo
        pnlPROCESSANDO.Refresh()
        ' Lets a click on Cancelar be handled while the file is built.
        Application.DoEvents()
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        ' Has an effect only while a generation runs, since objBOLETOS is Nothing otherwise; the
        ' button is then disabled so the request is made once.
        If objBOLETOS IsNot Nothing Then objBOLETOS.CancelaGeracao()
        btnCANCELAR.Enabled = False
    End Sub

    Private Sub lnkHISTORICO_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHISTORICO.LinkClicked
        ' Opens the history of the remittance files written.
        Abre_Form(frmBOLETOS_HISTORICO)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

#End Region

End Class
