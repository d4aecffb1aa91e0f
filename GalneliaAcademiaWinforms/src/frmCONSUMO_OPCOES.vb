' Lets the user view and change the consumption settings that ConfigConsumo stores. On load the
' payment combo is filled first, then the stored settings are copied into the controls, since the
' stored payment method is looked up among the combo's items. Concluding builds a fresh settings
' structure from the controls, saves it and returns OK, while cancelling closes without saving.
Imports Galnelia.Academia
Imports Galnelia.Comum

Public Class frmCONSUMO_OPCOES

    Private Sub frmCONSUMO_OPCOES_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmCONSUMO_OPCOES_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
        RecebeDados()
    End Sub

    Private Sub AjustaTela()
        DLLSessao.TraduzTela(Me, Nothing, False, False)

        Dim dtb As New DataTable
        dtb.Columns.Add("id", GetType(Byte))
        dtb.Columns.Add("descricao", GetType(String))
        ' The ids 0 and 1 are the byte values later cast to ConfigConsumo.TFormaPagamento when
        ' saving.
        dtb.Rows.Add(CByte(0), DLLSessao.TraduzPalavra("À Vista", False, False))
        dtb.Rows.Add(CByte(1), DLLSessao.TraduzPalavra("A Prazo", False, False))
        cboFORMA_PAGTO.DataSource = dtb
        cboFORMA_PAGTO.DisplayMember = "descricao"
        cboFORMA_PAGTO.ValueMember = "id"
        cboFORMA_PAGTO.SelectedIndex = 0
    End Sub

    Private Sub RecebeDados()
        Dim config As New ConfigConsumo(DLLSessao)
        Dim stu As ConfigConsumo.stuConfigs = config.CarregaConfigs

        chkEXIBIR_LOCALIZAR_DIGITAL.Checked = stu.LocalizarComDigital
        chkPERGUNTAR_VISTA_PRAZO.Checked = stu.PerguntarAPrazoAvista
        ' The stored method goes to byte and then to text, so a stored 1 is searched for as "1",
        ' matching the combo's id values.
        Procura_Item_Combo(Me.cboFORMA_PAGTO, CByte(stu.FormaPagamento).ToString)
        chkIMPRIMIR_TICKET.Checked = stu.ImprimirTicketAoFecharVenda
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        Dim config As New ConfigConsumo(DLLSessao)
        Dim stu As New ConfigConsumo.stuConfigs

        stu.LocalizarComDigital = chkEXIBIR_LOCALIZAR_DIGITAL.Checked
        stu.PerguntarAPrazoAvista = chkPERGUNTAR_VISTA_PRAZO.Checked
        ' SelectedValue holds the Byte from the id column, not the translated text.
        stu.FormaPagamento = CType(CByte(cboFORMA_PAGTO.SelectedValue), ConfigConsumo.TFormaPagamento)
        stu.ImprimirTicketAoFecharVenda = chkIMPRIMIR_TICKET.Checked

        config.SalvaConfigs(stu)

        ' When the form is shown with ShowDialog, setting DialogResult closes it.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub


End Class
