' Collects filters for a report of provisional numbers and renders it with Stimulsoft. On load,
' the form fills the classification combo from the database and adds the ordering choices. It then
' sets default selections and captions from the session's configurable field name. One month
' calendar is shared by both date buttons, and its Tag records which masked box receives the
' picked date. On OK, ConsisteDados must pass before the report data is fetched, bound to the
' embedded template and shown modally.
Imports Galnelia.Academia.Relatorios

Public Class frmREL_NUMEROS_PROVISORIOS

    Private Sub frmREL_NUMEROS_PROVISORIOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' EncheCombos has to run first because AjustaTela sets cboORDEM.SelectedIndex to 0, and that
    ''' throws on a combo whose items EncheCombos has not yet added.
    ''' </summary>
    Private Sub frmREL_NUMEROS_PROVISORIOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EncheCombos()
        AjustaTela()
    End Sub

    Private Sub AjustaTela()
        Me.Location = New Point(10, 10)
        cboTIPO_VALIDADE.SelectedIndex = 0
        cboORDEM.SelectedIndex = 0

        Me.Text = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Números Provisórios")

        lblSTATUS.Text = Me.Text
        Label3.Text = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório")
        chkSOMENTE_VENCIDOS.Text = "Listar somente os " + DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "números provisórios") + " vencidos"
    End Sub

    Private Sub EncheCombos()
        Dim consulta As New Galnelia.Comum.Consultas(DLLSessao)
        Dim usuario As New Galnelia.Comum.Usuarios(DLLSessao)
        Dim restricoes As String = usuario.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)
        ' When the user has no restrictions, no where clause is added and every classification is
        ' listed. Otherwise the returned text must be a parenthesised list such as (3,7), giving
        ' "... where id in (3,7) order by descricao".
        If Not String.IsNullOrEmpty(restricoes) Then
            restricoes = " where id in " & restricoes
        End If

        Dim dt As DataTable = consulta.RetornaTabela("select id, descricao from classificacoes" + restricoes + " order by descricao", 0, False)
        ' A synthetic row with id 0 and text "Todas" is placed first, so the default selection
        ' sends 0 as the classification to the report query.
        Dim dr As DataRow = dt.NewRow
        dr("id") = 0
        dr("descricao") = "Todas"
        dt.Rows.InsertAt(dr, 0)
        cboCLASSIFICACAO.DataSource = dt
        cboCLASSIFICACAO.DisplayMember = "descricao"
        cboCLASSIFICACAO.ValueMember = "id"
        cboCLASSIFICACAO.SelectedIndex = 0

        ' The order of these items matters: btnOK passes SelectedIndex, so 0 means name and 1
        ' means the provisional number.
        cboORDEM.Items.Add("Nome")
        cboORDEM.Items.Add(DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório"))
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnDATA_INI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_INI.Click
        ' The calendar is moved under the matching field and preset to its current date when that
        ' text parses.
        mc.Location = New Point(122, 75)

        If IsDate(mskDATA_INI.Text) Then
            mc.SetDate(CDate(mskDATA_INI.Text))
        End If

        mc.BringToFront()
        ' The Tag tells mc_DateSelected which box to fill; without it the chosen date would be
        ' dropped.
        mc.Tag = "ini"
        mc.Visible = True
    End Sub

    Private Sub btnDATA_FIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_FIM.Click
        mc.Location = New Point(250, 75)

        If IsDate(mskDATA_FIM.Text) Then
            mc.SetDate(CDate(mskDATA_FIM.Text))
        End If

        mc.BringToFront()
        mc.Tag = "fim"
        mc.Visible = True
    End Sub

    Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        Select Case mc.Tag.ToString()
            Case "ini"
                ' The format matches the dd/MM/yyyy layout the masked boxes expect.
                mskDATA_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
            Case "fim"
                mskDATA_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        End Select

        mc.Visible = False
    End Sub

    Private Sub chkSOMENTE_VENCIDOS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSOMENTE_VENCIDOS.CheckedChanged
        ' Expired-only listing ignores the validity type and date range, so those controls are
        ' locked, reset and cleared.
        cboTIPO_VALIDADE.Enabled = Not chkSOMENTE_VENCIDOS.Checked
        mskDATA_INI.Enabled = Not chkSOMENTE_VENCIDOS.Checked
        mskDATA_FIM.Enabled = Not chkSOMENTE_VENCIDOS.Checked
        btnDATA_INI.Enabled = Not chkSOMENTE_VENCIDOS.Checked
        btnDATA_FIM.Enabled = Not chkSOMENTE_VENCIDOS.Checked

        If chkSOMENTE_VENCIDOS.Checked Then
            cboTIPO_VALIDADE.SelectedIndex = 0
            mskDATA_INI.Text = ""
            mskDATA_FIM.Text = ""
            mc.Visible = False
        End If
    End Sub

    Private Function ConsisteDados() As Boolean
        ' Dates are checked only when not in expired-only mode and at least one box differs from
        ' the empty mask. Then both dates must parse and the start must not be after the end; for
        ' example, a filled start with a blank end fails on the end date.
        If (Not chkSOMENTE_VENCIDOS.Checked) AndAlso (mskDATA_INI.Text <> "__/__/____" Or mskDATA_FIM.Text <> "__/__/____") Then
            If Not IsDate(mskDATA_INI.Text) Then
                MsgBox("Preencha a data inicial corretamente", MsgBoxStyle.Exclamation)
                mskDATA_INI.Focus()
                Return False
            End If

            If Not IsDate(mskDATA_FIM.Text) Then
                MsgBox("Preencha a data final corretamente", MsgBoxStyle.Exclamation)
                mskDATA_FIM.Focus()
                Return False
            End If

            If CDate(mskDATA_INI.Text) > CDate(mskDATA_FIM.Text) Then
                MsgBox("A data inicial não pode ser maior que a data final", MsgBoxStyle.Exclamation)
                mskDATA_INI.Focus()
                Return False
            End If
        End If

        Dim consulta As New Galnelia.Comum.Consultas(DLLSessao)
        ' A True result means the typed number was rejected, so the report is not run.
        If (consulta.TestaAntiSQLInjection(txtN_PROVISORIO.Text)) Then
            MsgBox("O campo " + DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório") + " contém caracteres inválidos", MsgBoxStyle.Exclamation)
            txtN_PROVISORIO.Focus()
            Return False
        End If

        ' Text typed into the combo must exactly match an item, so that SelectedValue corresponds
        ' to a real classification.
        If cboCLASSIFICACAO.FindStringExact(cboCLASSIFICACAO.Text) = -1 Then
            MsgBox("Preencha a classificação corretamente", MsgBoxStyle.Exclamation)
            cboCLASSIFICACAO.Focus()
            Return False
        End If

        Return True
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not ConsisteDados() Then Exit Sub

        Dim Rel As New Stimulsoft.Report.StiReport()
        Dim objRelatorios As New Galnelia.Academia.Relatorios(DLLSessao)
        Dim dt As stuRELATORIO

        Dim DataIni As Date
        Dim DataFim As Date

        ' The TryParse results are not checked. A blank box leaves the date at Date.MinValue,
        ' which is what the expired-only mode and empty ranges pass on.
        Date.TryParse(mskDATA_INI.Text, DataIni)
        Date.TryParse(mskDATA_FIM.Text, DataFim)

        dt = objRelatorios.DtRelNumerosProvisorios(cboTIPO_VALIDADE.SelectedIndex, DataIni, DataFim, _
                                                chkSOMENTE_VENCIDOS.Checked, txtN_PROVISORIO.Text, _
                                                CInt(cboCLASSIFICACAO.SelectedValue), cboCLASSIFICACAO.Text, _
                                                 cboORDEM.SelectedIndex)

        Rel.Load(My.Resources.rel_numeros_provisorios)
        ' The template must reference the data source by the name "datatable".
        Rel.RegData("datatable", dt.DT)

        Rel.Dictionary.Variables("SubTitulo").Value = dt.Subtitulo
        Rel.Dictionary.Variables("NomeNIdentificador").Value = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório").ToUpper
        Rel.Dictionary.Variables("NomeNProvisorio").Value = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório").ToUpper
        Rel.Dictionary.Variables("tituloRel").Value = "Relatório de " + DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Números Provisórios")
        ' Synchronize is called after the variables are set so the dictionary matches the
        ' registered data.
        Rel.Dictionary.Synchronize()

        Galnelia.Comum.modPUBLICO.ConfiguraRelatorio(Rel, dt.Logo, DLLSessao.CaminhoApp, modPRINCIPAL.NomePrograma, False)
        ' Show(True) is modal, so Dispose runs only after the viewer closes.
        Rel.Show(True)
        Rel.Dispose()
    End Sub
End Class
