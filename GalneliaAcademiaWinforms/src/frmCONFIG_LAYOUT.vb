''' <summary>
''' Maintains an ordered list of layout lines, each pairing a field code with a text value, read
''' from the layout_acesso_pessoal table and shown in dgvGRADE. The pnlCONFIG panel edits one line
''' at a time. Its Tag decides the save path: Nothing means insert with a fresh order number, and an
''' integer is the ordem of the row being changed. The cboCAMPO index doubles as the stored field
''' code, so the combo both captures input and turns codes back into names when the grid loads.
''' Every save or delete reloads the grid through CarregaDados.
''' </summary>
Public Class frmCONFIG_LAYOUT

    ''' <summary>
    ''' Shared by every handler for the list of field names, new order numbers and insert, change
    ''' and delete calls, all bound to the DLLSessao session.
    ''' </summary>
    Private obj As New Galnelia.Comum.LayoutAcessoPessoal(DLLSessao)

    Private Sub frmCONFIG_LAYOUT_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmCONFIG_LAYOUT_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Centres the edit panel on the form using integer division.
        pnlCONFIG.Left = Me.Width \ 2 - pnlCONFIG.Width \ 2
        pnlCONFIG.Top = Me.Height \ 2 - pnlCONFIG.Height \ 2

        ' Must be filled before CarregaDados, whose loop looks up field names through this combo's
        ' items.
        cboCAMPO.DataSource = obj.CamposLayout()
        CarregaDados()
    End Sub

    Private Sub CarregaDados()
        Dim dtLinhas As DataTable
        Dim sql As New System.Text.StringBuilder

        Dim oCon As New Galnelia.Comum.Consultas(DLLSessao)

        sql.Append("SELECT ordem, campo, valor ")
        sql.Append("FROM layout_acesso_pessoal  ")
        sql.Append("ORDER BY ordem ")

        dtLinhas = oCon.RetornaTabela(sql.ToString, 0, False)

        ' Campo_Nome is filled by selecting each row's stored code in the combo and copying its
        ' text; for example, campo 2 selects the third item. This leaves the combo on the last
        ' row's code and fires the hint handler, which is why btnINCLUIR resets the selection.
        dtLinhas.Columns.Add("Campo_Nome", GetType(String))
        For i As Integer = 0 To dtLinhas.Rows.Count - 1
            cboCAMPO.SelectedIndex = CType(dtLinhas.Rows(i).Item("campo"), Integer)
            dtLinhas.Rows(i).Item("campo_nome") = cboCAMPO.Text
        Next


        With dgvGRADE
            .DataSource = dtLinhas
            ' The hidden ordem and campo columns are still read by index in the double-click and
            ' delete handlers, so the SELECT column order must stay ordem, campo, valor.
            .Columns(0).Visible = False
            .Columns(1).Visible = False

            .Columns(2).HeaderText = "Valor"
            .Columns(3).HeaderText = "Campo"
            ' The added name column is last in the table, so it is moved to display before Valor.
            .Columns(3).DisplayIndex = 1
            .Columns(2).Width = 250
            .Columns(3).Width = 130
        End With
    End Sub

    Private Sub btnFECHAR_Click(sender As System.Object, e As System.EventArgs) Handles btnFECHAR.Click
        ' Cancels the edit: hides the panel without saving.
        pnlCONFIG.Visible = False
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Dim stu As Galnelia.Comum.LayoutAcessoPessoal.stuLAYOUT

        ' An index of -1 means no field is chosen, and -1 cannot be stored as a code.
        If cboCAMPO.SelectedIndex = -1 Then
            MsgBox("Selecione um campo corretamente", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The stored code is the combo position, matching how CarregaDados decodes it.
        stu.Campo = cboCAMPO.SelectedIndex
        stu.Valor = txtVALOR.Text

        ' Tag Nothing means insert mode, set by btnINCLUIR; otherwise Tag holds the ordem key set
        ' by the double-click handler.
        If pnlCONFIG.Tag Is Nothing Then
            stu.Ordem = obj.NovaOrdem()
            obj.IncluirLayout(stu)
        Else
            obj.AlterarLayout(CInt(pnlCONFIG.Tag), stu)
        End If

        pnlCONFIG.Visible = False
        CarregaDados()
    End Sub

    Private Sub btnINCLUIR_Click(sender As System.Object, e As System.EventArgs) Handles btnINCLUIR.Click
        cboCAMPO.SelectedIndex = -1
        txtVALOR.Text = ""
        pnlCONFIG.Visible = True
        ' Clearing Tag puts the panel in insert mode for btnOK.
        pnlCONFIG.Tag = Nothing
        cboCAMPO.Focus()
    End Sub

    Private Sub btnALTERAR_Click(sender As System.Object, e As System.EventArgs) Handles btnALTERAR.Click
        ' The double-click handler ignores sender and e, so passing Nothing is enough to open the
        ' current row.
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub dgvGRADE_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        If dgvGRADE.Rows.Count = 0 Then
            Beep()
            Exit Sub
        End If

        ' Taking ordem from hidden column 0 into Tag switches btnOK to the change path.
        pnlCONFIG.Tag = CType(dgvGRADE.CurrentRow.Cells(0).Value, Integer)
        cboCAMPO.SelectedIndex = CInt(dgvGRADE.CurrentRow.Cells(1).Value)

        ' valor can be DBNull in the table, and CStr would fail on it.
        If Not IsDBNull(dgvGRADE.CurrentRow.Cells(2).Value) Then
            txtVALOR.Text = CStr(dgvGRADE.CurrentRow.Cells(2).Value)
        Else
            txtVALOR.Text = ""
        End If

        pnlCONFIG.Visible = True
        cboCAMPO.Focus()
    End Sub

    Private Sub btnEXCLUIR_Click(sender As Object, e As System.EventArgs) Handles btnEXCLUIR.Click
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        If MessageBox.Show("Tem certeza que deseja excluir esta linha?", Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor
            ' The button stays disabled while the delete runs, which blocks a second click; the
            ' row is then identified by its ordem in column 0.
            btnEXCLUIR.Enabled = False

            obj.ExcluirLayout(CInt(dgvGRADE.CurrentRow.Cells(0).Value))

            btnEXCLUIR.Enabled = True
            CarregaDados()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub SecBOTAO1_Click(sender As System.Object, e As System.EventArgs) Handles SecBOTAO1.Click
        Me.Close()
    End Sub

    Private Sub cboCAMPO_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboCAMPO.SelectedIndexChanged
        ' Shows a hint describing the value expected for the chosen field; indexes 5 and 6 share
        ' the same text. Index -1, set by btnINCLUIR, or any index above 13 hides the hint.
        Select Case cboCAMPO.SelectedIndex
            Case 0
                pnlDICA.Visible = True
                lblDICA.Text = "Informe o texto que será utilizado no cabeçalho do arquivo"
            Case 1
                pnlDICA.Visible = True
                lblDICA.Text = "Informe o texto que será utilizado no rodapé do arquivo"
            Case 2
                pnlDICA.Visible = True
                lblDICA.Text = "Informe o formato do contador - Ex.:0000"
            Case 3
                pnlDICA.Visible = True
                lblDICA.Text = "Informe o texto que será utilizado"
            Case 4
                pnlDICA.Visible = True
                lblDICA.Text = "Informe o número de espaços em branco que serão utilizados"
            Case 5
                pnlDICA.Visible = True
                lblDICA.Text = "Formato utilizando '0' para zeros ou 'e' para espaços a esquerda - Ex.: 0000000 ou eeeeee"
            Case 6
                pnlDICA.Visible = True
                lblDICA.Text = "Formato utilizando '0' para zeros ou 'e' para espaços a esquerda - Ex.: 0000000 ou eeeeee"
            Case 7
                pnlDICA.Visible = True
                lblDICA.Text = "Informe o número de caracteres que serão utilizados para o nome"
            Case 8
                pnlDICA.Visible = True
                lblDICA.Text = "Informe o número de caracteres que serão utilizados para o RG"
            Case 9
                pnlDICA.Visible = True
                lblDICA.Text = "Informe o formato que será utilizado para a data - Ex.: dd/MM/yyyy"
            Case 10
                pnlDICA.Visible = True
                lblDICA.Text = "Informe o formato que será utilizado para a hora - Ex.: HH:mm"
            Case 11
                pnlDICA.Visible = True
                lblDICA.Text = "Informe o número de caracteres que serão utilizados para a descrição do equipamento"
            Case 12
                pnlDICA.Visible = True
                lblDICA.Text = "Informe o número de caracteres que serão utilizados para a descrição"
            Case 13
                ' This hint alone is assembled from words passed through DLLSessao.TraduzPalavra.
                pnlDICA.Visible = True
                lblDICA.Text = DLLSessao.TraduzPalavra("Formato utilizando", False, False) & " '0' " & DLLSessao.TraduzPalavra("para zeros", False, False).ToLower & ", 'e' " & DLLSessao.TraduzPalavra("ou", False, False).ToLower & " 'd' " & DLLSessao.TraduzPalavra("Para alinhar à", False, False).ToLower & " " & DLLSessao.TraduzPalavra("Esquerda", False, False).ToLower & "/" & DLLSessao.TraduzPalavra("Direita", False, False).ToLower & " - Ex.: 0000000 " & DLLSessao.TraduzPalavra("ou", False, False) & " eeeeee"
            Case Else
                pnlDICA.Visible = False
        End Select
    End Sub
End Class
