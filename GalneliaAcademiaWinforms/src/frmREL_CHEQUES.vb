' Collects filters for a cheque report, checks them and shows the result as a Stimulsoft report.
' On load the screen is translated and the combos are filled. The four date buttons share one
' calendar control, mc, and its Tag records which masked box should receive the picked date. The
' person search stores the chosen id in txtPESSOA.Tag. The OK button runs ConsisteDados, which
' hands the checked dates back through ByRef arguments, then passes them with the other filters to
' DtRelCheques to build the report data.
Imports Galnelia.Comum.modPUBLICO
Public Class frmREL_CHEQUES

    Private Sub frmREL_CHEQUES_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'TRADUZ TELA
        DLLSessao.TraduzTela(Me, Nothing)
        EncheCombos()
    End Sub


    ''' <summary>
    ''' Index 0 of the due/payment combo means due date and index 1 means payment; btnOK_Click
    ''' passes that index unchanged to DtRelCheques. The bank list gets an extra translated "all"
    ''' row with id 0, so the default selection yields SelectedValue 0.
    ''' </summary>
    Private Sub EncheCombos()

        Dim objcon As New Comum.Consultas(DLLSessao)

        cboVENC_PAG.Items.Add(DLLSessao.TraduzPalavra("Vencimento"))
        cboVENC_PAG.Items.Add(DLLSessao.TraduzPalavra("Pagamento"))
        cboVENC_PAG.SelectedIndex = 0

        Dim tabela As DataTable = objcon.RetornaTabela("SELECT id, descricao FROM bancos ORDER BY descricao")
        Dim datarow As DataRow = tabela.NewRow

        datarow("id") = 0
        datarow("descricao") = DLLSessao.TraduzPalavra("Todos")

        ' The row is inserted at position 0 rather than appended, so it stays first even though
        ' the query sorts banks by descricao.
        tabela.Rows.InsertAt(datarow, 0)
        cboBANCO.DataSource = tabela
        cboBANCO.DisplayMember = "descricao"
        cboBANCO.ValueMember = "id"
        cboBANCO.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' The calendar is moved next to the field it serves, and the Tag names the opening button so
    ''' mc_DateSelected can route the chosen date. It is preset to the box's current date only when
    ''' that text parses as a date.
    ''' </summary>
    Private Sub btnDATA_VENC_PAG_INI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_VENC_PAG_INI.Click

        mc.Top = 21
        mc.Left = 259
        mc.Tag = "btnDATA_VENC_PAG_INI"

        If IsDate(mskDATA_VENC_PAG_INI.Text) Then
            mc.SetDate(CDate(mskDATA_VENC_PAG_INI.Text))
        End If

        mc.BringToFront()
        mc.Visible = True
    End Sub

    Private Sub btnDATA_VENC_PAG_FIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_VENC_PAG_FIM.Click

        mc.Top = 21
        mc.Left = 200
        mc.Tag = "btnDATA_VENC_PAG_FIM"

        If IsDate(mskDATA_VENC_PAG_FIM.Text) Then
            mc.SetDate(CDate(mskDATA_VENC_PAG_FIM.Text))
        End If
        mc.BringToFront()
        mc.Visible = True
    End Sub

    ''' <summary>
    ''' The same pattern as the due/payment buttons, but a different Top places the calendar beside
    ''' the good-for date row.
    ''' </summary>
    Private Sub btnDATA_BOM_PARA_INI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_BOM_PARA_INI.Click
        mc.Top = 15
        mc.Left = 259
        mc.Tag = "btnDATA_BOM_PARA_INI"

        If IsDate(mskDATA_BOM_PARA_INI.Text) Then
            mc.SetDate(CDate(mskDATA_BOM_PARA_INI.Text))
        End If

        mc.BringToFront()

        mc.Visible = True
    End Sub

    Private Sub btnDATA_BOM_PARA_FIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA_BOM_PARA_FIM.Click
        mc.Top = 15
        mc.Left = 200
        mc.Tag = "btnDATA_BOM_PARA_FIM"

        If IsDate(mskDATA_BOM_PARA_FIM.Text) Then
            mc.SetDate(CDate(mskDATA_BOM_PARA_FIM.Text))
        End If

        mc.BringToFront()
        mc.Visible = True
    End Sub

    ''' <summary>
    ''' The Tag set by the last date button decides which box is filled. An unmatched Tag fills
    ''' nothing, but the calendar is still hidden. The dd/MM/yyyy format matches the masked boxes,
    ''' so the text passes IsDate later.
    ''' </summary>
    Private Sub mc_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected

        Select Case CStr(mc.Tag)

            Case "btnDATA_VENC_PAG_INI"
                mskDATA_VENC_PAG_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")

            Case "btnDATA_VENC_PAG_FIM"
                mskDATA_VENC_PAG_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")

            Case "btnDATA_BOM_PARA_INI"
                mskDATA_BOM_PARA_INI.Text = mc.SelectionStart.ToString("dd/MM/yyyy")

            Case "btnDATA_BOM_PARA_FIM"
                mskDATA_BOM_PARA_FIM.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        End Select

        mc.Visible = False

    End Sub

    Private Sub btnPROCURA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPROCURA.Click
        ' Any nonzero return counts as a chosen person, and zero leaves the current selection
        ' alone. The id kept in Tag is read with CInt when the report is built.
        Dim pes As Integer = AbrePessoasProcura()
        If pes Then
            Dim objp As New Academia.Pessoas(DLLSessao)

            txtPESSOA.Tag = pes
            txtPESSOA.Text = objp.RetornaNome(pes)
        End If
    End Sub

    Private Sub btnPESSOA_LIMPAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPESSOA_LIMPAR.Click
        ' Clears the person filter by putting 0 back in the Tag that btnOK_Click reads.
        txtPESSOA.Tag = 0
        txtPESSOA.Text = String.Empty
    End Sub

    ''' <summary>
    ''' "__/__/____" is the text of an empty masked box. At least one of the four boxes must be
    ''' filled. Each range is checked only when either of its ends is filled, and then both ends are
    ''' required. A range that is not checked leaves its ByRef dates at Date's default value.
    ''' </summary>
    Private Function ConsisteDados(ByRef dataIniVencOuPag As Date, ByRef dataFimVencOuPag As Date, ByRef dataIniBomPara As Date, ByRef dataFimBomPara As Date) As Boolean

        Dim tipoPag As String
        tipoPag = If(cboVENC_PAG.SelectedIndex = 0, "Vencimento", "Pagamento")

        ' When every box is empty, the message always names the initial due/payment date,
        ' whichever range the user meant to fill.
        If mskDATA_VENC_PAG_INI.Text = "__/__/____" And mskDATA_VENC_PAG_FIM.Text = "__/__/____" And mskDATA_BOM_PARA_INI.Text = "__/__/____" And mskDATA_BOM_PARA_FIM.Text = "__/__/____" Then
            MsgBox(DLLSessao.TraduzPalavra("Você deve preencher a data de " & tipoPag & " inicial corretamente"), MsgBoxStyle.Exclamation)
            mskDATA_VENC_PAG_INI.Focus()
            Return False
        End If

        ' Or makes a half-filled range fail. For example, a filled start with an empty end passes
        ' the first check and then stops at the "final" message.
        If mskDATA_VENC_PAG_INI.Text <> "__/__/____" Or mskDATA_VENC_PAG_FIM.Text <> "__/__/____" Then
            'VERIFICA SE A DATA DE VENCIMENTO OU PAGAMENTO INICIAL ESTA CORRETO
            If Not IsDate(mskDATA_VENC_PAG_INI.Text) OrElse Not TestaPeriodoSmallDate(mskDATA_VENC_PAG_INI.Text) Then
                MsgBox(DLLSessao.TraduzPalavra("Você deve preencher a data de " & tipoPag & " inicial corretamente"), MsgBoxStyle.Exclamation)
                mskDATA_VENC_PAG_INI.Focus()
                Return False
            End If

            dataIniVencOuPag = CType(mskDATA_VENC_PAG_INI.Text, Date)

            'VERIFICA SE A DATA DE VENCIMENTO OU PAGAMENTO FINAL ESTA CORRETO
            If Not IsDate(mskDATA_VENC_PAG_FIM.Text) OrElse Not TestaPeriodoSmallDate(mskDATA_VENC_PAG_FIM.Text) Then
                MsgBox(DLLSessao.TraduzPalavra("Você deve preencher a data de " & tipoPag & " final corretamente"), MsgBoxStyle.Exclamation)
                mskDATA_VENC_PAG_FIM.Focus()
                Return False
            End If

            dataFimVencOuPag = CType(mskDATA_VENC_PAG_FIM.Text, Date)

            ' Equal dates are accepted; only an end strictly earlier than the start is rejected.
            If dataFimVencOuPag < dataIniVencOuPag Then
                MsgBox(DLLSessao.TraduzPalavra("A data de " & tipoPag & " final deve ser maior que a data inicial"), MsgBoxStyle.Exclamation)
                mskDATA_VENC_PAG_FIM.Focus()
                Return False
            End If
        End If

        If mskDATA_BOM_PARA_INI.Text <> "__/__/____" Or mskDATA_BOM_PARA_FIM.Text <> "__/__/____" Then
            'VERIFICA SE A DATA DE BOM PARA INICIAL ESTA CORRETO
            If Not IsDate(mskDATA_BOM_PARA_INI.Text) OrElse Not TestaPeriodoSmallDate(mskDATA_BOM_PARA_INI.Text) Then
                MessageBox.Show(DLLSessao.TraduzPalavra("Você deve preencher a data de Bom Para inicial corretamente"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mskDATA_BOM_PARA_INI.Focus()
                Return False
            End If

            'VERIFICA SE A DATA DE BOM PARA FINAL ESTA CORRETO
            If Not IsDate(mskDATA_BOM_PARA_FIM.Text) OrElse Not TestaPeriodoSmallDate(mskDATA_BOM_PARA_FIM.Text) Then
                MessageBox.Show(DLLSessao.TraduzPalavra("Você deve preencher a data de Bom Para final corretamente"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mskDATA_BOM_PARA_FIM.Focus()
                Return False
            End If

            'VERIFICA SE A DATA DE BOM PARA FINAL É MAIOR QUE A INICIAL
            If CDate(mskDATA_BOM_PARA_INI.Text) > CDate(mskDATA_BOM_PARA_FIM.Text) Then
                MessageBox.Show(DLLSessao.TraduzPalavra("A data de Bom Para final deve ser maior que a data inicial"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mskDATA_BOM_PARA_INI.Focus()
                Return False
            End If

            dataIniBomPara = CType(mskDATA_BOM_PARA_INI.Text, Date)
            dataFimBomPara = CType(mskDATA_BOM_PARA_FIM.Text, Date)

        End If

        Return True
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim dataIniVencOuPag As Date
        Dim dataFimVencOuPag As Date
        Dim dataIniBomPara As Date
        Dim dataFimBomPara As Date

        ' The dates are filled only through ConsisteDados, so nothing is queried when validation
        ' fails.
        If ConsisteDados(dataIniVencOuPag, dataFimVencOuPag, dataIniBomPara, dataFimBomPara) = False Then Exit Sub

        ' Disabling OK prevents a second report request while this one is built and shown.
        btnOK.Enabled = False

        'RELATÓRIO
        Dim objREL As New Stimulsoft.Report.StiReport
        Dim objr As New Galnelia.Academia.Relatorios(DLLSessao)
        Dim tu As Academia.Relatorios.stuRELATORIO = Nothing

        ' The filters passed are the combo index (0 due, 1 payment), both date ranges, the person
        ' id from Tag, the bank id (0 for the "all" row) and the trimmed cheque text.
        tu = objr.DtRelCheques(cboVENC_PAG.SelectedIndex, dataIniVencOuPag, dataFimVencOuPag,
                               CInt(txtPESSOA.Tag), CInt(cboBANCO.SelectedValue), txtCHEQUE.Text.Trim(), dataIniBomPara, dataFimBomPara)

        ' The embedded template is loaded and translated before data is registered. The data is
        ' registered under "datatable" and SubTitulo is set before Synchronize, so the dictionary
        ' reflects both.
        objREL.Load(My.Resources.rel_cheques)

        TraduzRelatorio(objREL, DLLSessao)

        objREL.RegData("datatable", tu.DT)
        objREL.Dictionary.Variables("SubTitulo").Value = tu.Subtitulo
        objREL.Dictionary.Synchronize()

        ConfiguraRelatorio(objREL, tu.Logo, DLLSessao.CaminhoApp, NomePrograma, False)


        ' OK is enabled again only after Show returns.
        objREL.Show(True)

        btnOK.Enabled = True

    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub
End Class
