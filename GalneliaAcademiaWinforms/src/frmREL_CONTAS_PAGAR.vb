' Collects filters for a bill report, builds its data through Relatorios.DtContasPagar and shows
' it in a Stimulsoft viewer. Load fills every combo first, and InformaFiltros can then preset them
' from outside. The two date buttons share one calendar, whose Tag says which date box receives
' the pick. The creditor is either a company from cboEMPRESA or a person whose id is kept in
' txtNOME.Tag; cboTIPO_CREDOR toggles which input is visible. btnOK validates the dates, turns the
' combo indexes into report arguments and picks one of two templates.
Option Strict On
Option Explicit On

Imports Galnelia.Academia
Imports Galnelia.Academia.Relatorios
Imports Galnelia.Comum
Imports Galnelia.ControlsNet
Imports Stimulsoft.Report

Public Class frmREL_CONTAS_PAGAR

    ''' <summary>
    ''' The indexes follow the item order set in EncheCombos (period 0 = due date, 1 = payment;
    ''' creditor 0 = company, 1 = person). Call this after Load, because Load fills the combos and
    ''' would reset these indexes to 0.
    ''' </summary>
    Public Sub InformaFiltros(ByVal TipoPeriodo As Integer, ByVal DataIni As String, ByVal DataFim As String,
                              ByVal TipoCredor As Integer, ByVal CredorID As Integer)
        cboTIPO_DATA.SelectedIndex = TipoPeriodo
        mskDATA_INI.Text = DataIni
        mskDATA_FIM.Text = DataFim
        ' Setting the index raises SelectedIndexChanged, which switches between the company combo
        ' and the person panel.
        cboTIPO_CREDOR.SelectedIndex = TipoCredor

        If TipoCredor = 0 Then
            'Empresas
            modPRINCIPAL.Procura_Item_Combo(cboEMPRESA, CredorID.ToString)
        Else
            'Pessoas
            Dim Pessoas As New Pessoas(DLLSessao)
            txtNOME.Text = Pessoas.RetornaNome(CredorID)
            ' btnOK reads the person id back from this Tag.
            txtNOME.Tag = CredorID
        End If
    End Sub

    Private Sub frmREL_CONTAS_PAGAR_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmREL_CONTAS_PAGAR_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
        EncheCombos()
    End Sub

    Private Sub AjustaTela()
        Me.Location = New Point(30, 30)
        ' The person panel sits over the company combo's spot, and only one of the two is visible
        ' at a time.
        pnlPESSOA.Location = New Point(cboEMPRESA.Left - 3, cboEMPRESA.Top - 3)

        DLLSessao.TraduzTela(Me, Nothing, False, False)

        ' Runs after TraduzTela so the status label follows Label1's width after translation.
        lblSTATUS.Left = Label1.Left + Label1.Width + 8
    End Sub

    Private Sub EncheCombos()
        Dim consultas As New Consultas(DLLSessao)
        Dim Usuarios As New Usuarios(DLLSessao)

        cboTIPO_DATA.DataSource = New String() {DLLSessao.TraduzPalavra("Vencimento", False, False), DLLSessao.TraduzPalavra("Pagamento", False, False)}
        cboTIPO_DATA.SelectedIndex = 0

        cboTIPO_CREDOR.Items.Clear()
        cboTIPO_CREDOR.Items.Add(DLLSessao.TraduzPalavra("Empresa", False, False))
        cboTIPO_CREDOR.Items.Add(DLLSessao.TraduzPalavra("Pessoa", False, False))
        cboTIPO_CREDOR.SelectedIndex = 0

        Dim dtEMPRESAS As DataTable
        Dim dr As DataRow

        ' Any restriction text is appended to the query as an IN list; an empty result leaves
        ' every company listed.
        Dim where As String = Usuarios.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)

        If Not String.IsNullOrEmpty(where) Then
            where = " where id in " & where
        End If

        dtEMPRESAS = consultas.RetornaTabela("select id, nome from empresas" & where & " order by nome", 0, False)
        ' An extra row with id 0, labelled as "all", goes to the top, so the default selection
        ' sends EmpresaID 0.
        dr = dtEMPRESAS.NewRow()
        dr("id") = 0
        dr("nome") = DLLSessao.TraduzPalavra("Todas", False, False)
        dtEMPRESAS.Rows.InsertAt(dr, 0)
        cboEMPRESA.DataSource = dtEMPRESAS
        cboEMPRESA.DisplayMember = "nome"
        cboEMPRESA.ValueMember = "id"
        cboEMPRESA.SelectedIndex = 0

        ' The index is passed as the status filter: 0 all, 1 settled, 2 still to settle.
        cboSTATUS.DataSource =
            New String() {DLLSessao.TraduzPalavra("Todos", False, False),
                          DLLSessao.TraduzPalavra("Quitados", False, False),
                          DLLSessao.TraduzPalavra("A Quitar", False, False)}
        cboSTATUS.SelectedIndex = 0

        ' Index 1 both sets the grouping flag and selects the second report template in btnOK.
        cboTIPO_REL.DataSource =
            New String() {DLLSessao.TraduzPalavra("Listagem Simples", False, False), DLLSessao.TraduzPalavra("Agrupado por Credor", False, False)}
        cboTIPO_REL.SelectedIndex = 0

        cboORDEM.DataSource =
            New String() {DLLSessao.TraduzPalavra("Vencimento", False, False), DLLSessao.TraduzPalavra("Pagamento", False, False),
                          DLLSessao.TraduzPalavra("Empresa", False, False), DLLSessao.TraduzPalavra("Previsão Valor", False, False),
                          DLLSessao.TraduzPalavra("Valor Total", False, False)}
        cboORDEM.SelectedIndex = 0
    End Sub

    Private Sub btnDATA_INI_Click(sender As System.Object, e As System.EventArgs) _
        Handles btnDATA_INI.Click

        ' One calendar serves both date boxes, and the Tag records which box takes the selected
        ' date.
        mc.Left = 210
        mc.Top = 103
        mc.Tag = "ini"
        ' The calendar is preset only when the box already holds a valid date.
        If IsDate(mskDATA_INI.Text) Then
            mc.SetDate(CDate(mskDATA_INI.Text))
        End If
        mc.BringToFront()
        mc.Visible = True
    End Sub

    Private Sub btnDATA_FIM_Click(sender As System.Object, e As System.EventArgs) _
        Handles btnDATA_FIM.Click

        mc.Left = 204
        mc.Top = 103
        mc.Tag = "fim"
        If IsDate(mskDATA_FIM.Text) Then
            mc.SetDate(CDate(mskDATA_FIM.Text))
        End If
        mc.BringToFront()
        mc.Visible = True
    End Sub

    Private Sub mc_DateSelected(sender As Object, e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        ' Writes the pick as dd/MM/yyyy into the box named by the Tag, then hides the calendar.
        Select Case mc.Tag.ToString
            Case "ini"
                mskDATA_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "fim"
                mskDATA_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        End Select

        mc.Visible = False
    End Sub

    Private Sub btnCANCELAR_Click(sender As System.Object, e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Function ConsisteDados() As Boolean
        ' Text that isn't a date fails, and so does a year before 1970; for example 01/01/1969 is
        ' rejected.
        If Not IsDate(mskDATA_INI.Text) OrElse CDate(mskDATA_INI.Text).Year < 1970 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a data corretamente", False, False), MsgBoxStyle.Exclamation)
            mskDATA_INI.Focus()
            Return False
        End If

        If Not IsDate(mskDATA_FIM.Text) OrElse CDate(mskDATA_FIM.Text).Year < 1970 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a data corretamente", False, False), MsgBoxStyle.Exclamation)
            mskDATA_FIM.Focus()
            Return False
        End If

        ' Equal start and end dates pass; only a start later than the end is refused.
        If CDate(mskDATA_INI.Text) > CDate(mskDATA_FIM.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("A data inicial não pode ser maior do que a data final", False, False),
                   MsgBoxStyle.Exclamation)
            mskDATA_INI.Focus()
            Return False
        End If

        Return True
    End Function

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        If Not ConsisteDados() Then
            Exit Sub
        End If

        Dim Relatorios As New Relatorios(DLLSessao)
        Dim DT As stuRELATORIO

        Dim EmpresaID As Integer = 0
        Dim CredorID As Integer = 0

        ' Only one of the two ids can be non-zero. In person mode with no person chosen, a Nothing
        ' Tag converts to 0.
        If cboTIPO_CREDOR.SelectedIndex = 0 Then
            EmpresaID = CInt(cboEMPRESA.SelectedValue)
        Else
            CredorID = CInt(txtNOME.Tag)
        End If

        ' The boolean argument is true only for the grouped layout (index 1).
        DT = Relatorios.DtContasPagar(CDate(mskDATA_INI.Text), CDate(mskDATA_FIM.Text), EmpresaID, CredorID,
                                      cboTIPO_DATA.SelectedIndex, cboSTATUS.SelectedIndex, cboORDEM.SelectedIndex,
                                      cboTIPO_REL.SelectedIndex = 1, chkORDEM_DESC.Checked)
        Using report As New StiReport
            If cboTIPO_REL.SelectedIndex = 0 Then
                report.Load(My.Resources.rel_contas_pagar)
            Else
                If cboTIPO_REL.SelectedIndex = 1 Then
                    report.Load(My.Resources.rel_contas_pagar_empresa)
                End If
            End If

            ' The data source name "datatable" and the variable "SubTitulo" are the names the
            ' templates refer to.
            report.RegData("datatable", DT.DT)
            report.Dictionary.Variables("SubTitulo").Value = DT.Subtitulo
            report.Dictionary.Synchronize()

            ' The last argument is true when the system is not registered.
            ConfiguraRelatorio(report, DT.Logo, DLLSessao.CaminhoApp, NomePrograma, Not DLLSessao.EhSistemaRegistrado)
            MsgTestaSistemaRegistrado()

            ' Shown as a dialog, so the Using block disposes the report only after the viewer
            ' closes.
            report.Show(True)
        End Using
    End Sub

    Private Sub btnREMOVER_PESSOA_Click(sender As Object, e As EventArgs) Handles btnREMOVER_PESSOA.Click
        txtNOME.Text = ""
        ' Resetting the Tag to 0 makes btnOK send CredorID 0.
        txtNOME.Tag = 0
    End Sub

    Private Sub btnPROCURAR_Click(sender As System.Object, e As System.EventArgs) Handles btnPROCURAR.Click
        Dim id As Integer = AbrePessoasProcura(False, False, 0)
        ' An id of 0 or less leaves the current person unchanged.
        If id > 0 Then
            Dim Pessoas As New Pessoas(DLLSessao)
            txtNOME.Text = Pessoas.RetornaNome(id)
            txtNOME.Tag = id
        End If
    End Sub

    Private Sub cboTIPO_CREDOR_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTIPO_CREDOR.SelectedIndexChanged
        pnlPESSOA.Visible = cboTIPO_CREDOR.SelectedIndex = 1
        cboEMPRESA.Visible = cboTIPO_CREDOR.SelectedIndex = 0
    End Sub

End Class
