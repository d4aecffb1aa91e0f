' Edits the fixed-width layout used to import people: each row maps a field id to a 1-based start
' position and a length. On load the form shows the first eleven lines of a sample file whose path
' comes from configuration, fills the field combo, and loads the grid from the
' layout_importacao_pessoa table. Clicking a grid row copies its values into the editors and
' enables them. The pick button shows a hint panel, after which a mouse selection in the sample
' text fills start and length. Saving inserts or updates through ImportacaoPessoas and reloads the
' grid, which disables the editors again.
Imports System.IO
Imports System.Text
Imports Galnelia.Academia
Imports Galnelia.Comum

Public Class frmIMPORTAR_PESSOAS_CONFIG
    ''' <summary>
    ''' Base prompt text, set on load and completed by btnSEL_Click with a connecting word and the
    ''' chosen field name.
    ''' </summary>
    Dim msg As String

    Private Sub frmIMPORTAR_PESSOAS_CONFIG_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim sr As StreamReader
        Dim Linha As Integer
        Dim ex As Exception

        Dim ARQ As String

        ARQ = DLLSessao.LerConfig("ImpPesArquivo")

        If File.Exists(ARQ) = True Then
            ' Read errors are swallowed, keeping whatever was already appended. Past the end of
            ' the file, ReadLine returns Nothing, which concatenates as empty, so short files get
            ' trailing blank lines.
            Try
                sr = New StreamReader(ARQ)
                For Linha = 0 To 10
                    txtARQUIVO.Text = txtARQUIVO.Text + sr.ReadLine + vbCrLf
                Next
                sr.Close()
            Catch ex
            End Try
        End If

        msg = "Selecione no arquivo o local"

        Enche_Combos()
        Atualiza_Grade()
        ' Called directly so the rulers match the text box width before any user resize.
        frmIMPORTAR_PESSOAS_CONFIG_Resize(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid as string columns, with descriptions taken from RetornaDescricaoCampo.
    ''' Campo_id stays hidden but is the key used for update and delete. Editors start disabled, so
    ''' nothing is saved or deleted until a row is clicked.
    ''' </summary>
    Sub Atualiza_Grade()
        Dim sqlStr As StringBuilder
        Dim Consulta As New Consultas(DLLSessao)
        Dim Rotina As New Galnelia.Academia.ImportacaoPessoas(DLLSessao)

        Dim tbOrigem As DataTable
        Dim tbDest As DataTable

        Dim XLinhaOri As DataRow

        sqlStr = New StringBuilder
        tbOrigem = New DataTable
        tbDest = New DataTable

        sqlStr.Append("SELECT campo, posicao, tamanho ")
        sqlStr.Append("FROM layout_importacao_pessoa ")
        sqlStr.Append("ORDER BY posicao")

        tbOrigem = Consulta.RetornaTabela(sqlStr.ToString(), 0, False)

        With tbDest
            .Columns.Add("Campo_id")
            .Columns.Add("Campo")
            .Columns.Add("Posicao")
            .Columns.Add("Tamanho")
            For Each XLinhaOri In tbOrigem.Rows
                .Rows.Add(XLinhaOri.Item("campo").ToString, Rotina.RetornaDescricaoCampo(CInt(XLinhaOri.Item("campo"))), XLinhaOri.Item("posicao").ToString, XLinhaOri.Item("tamanho").ToString)
            Next
            ' Sentinel row with an empty id. CellClick and SalvaConfig treat the empty id as
            ' insert mode.
            .Rows.Add("", "<Adicionar>", "", "")
        End With

        With dgvGRADE
            .DataSource = tbDest
            .Columns(0).HeaderText = "Campo_id"
            .Columns(1).HeaderText = "Campo"
            .Columns(2).HeaderText = "Posicao"
            .Columns(3).HeaderText = "Tamanho"
            .Columns(0).Visible = False
            .Columns(1).Width = 250
            .Columns(2).Width = 100
            .Columns(3).Width = 100
        End With

        cboCAMPO.Enabled = False
        txtINI.Enabled = False
        txtTAM.Enabled = False
        btnSALVAR.Enabled = False
        btnEXCLUIR.Enabled = False
        btnSEL.Enabled = False
    End Sub

    Private Sub Enche_Combos()
        ''Carrega os combos
        Dim Rotina As New Galnelia.Academia.ImportacaoPessoas(DLLSessao)

        Dim TextoCBcampo As String
        Dim sqlStr As New StringBuilder

        With cboCAMPO
            ' Keeps the current text across rebinding; if the text is not in the new list, it is
            ' put back as typed.
            TextoCBcampo = .Text
            .DataSource = Rotina.CamposLayout()
            .DisplayMember = "NOME"
            .ValueMember = "ID"
            .SelectedIndex = cboCAMPO.FindStringExact(TextoCBcampo)

            If .SelectedIndex = -1 Then
                .Text = TextoCBcampo
            End If
        End With
    End Sub

    ''' <summary>
    ''' Requires a selected field and non-blank numeric start and length.
    ''' </summary>
    Private Function ValidaDados() As Boolean
        ''Valida antes de salvar

        If cboCAMPO.SelectedIndex = -1 Then
            Return False
        End If

        If txtINI.Text.Trim = "" Or Not IsNumeric(txtINI.Text) Then
            Return False
        End If

        If txtTAM.Text.Trim = "" Or Not IsNumeric(txtTAM.Text) Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Draws two rulers over the sample text. Label8 repeats digits 1 to 9 for each block of ten
    ''' characters, and Label12 labels each tens mark. Both branches append exactly ten characters,
    ''' for example "|   +10   " for I = 1 and "|  +100   " for I = 10, so columns stay aligned.
    ''' Each block is assumed to be 70 pixels wide; the loop grows until it reaches the text box
    ''' width, then both labels are trimmed to it.
    ''' </summary>
    Private Sub frmIMPORTAR_PESSOAS_CONFIG_Resize(sender As System.Object, e As System.EventArgs) Handles MyBase.Resize
        Dim I As Integer

        I = 1
        Label12.Text = "         "
        Label8.Text = "123456789"

        Label12.Width = 70

        Do While Label12.Width < txtARQUIVO.Width
            If Len(CStr(I)) = 1 Then
                Label12.Text = Label12.Text + "|   +" + CStr(I) + "0   "
            Else
                Label12.Text = Label12.Text + "|  +" + CStr(I) + "0   "
            End If
            Label8.Text = Label8.Text + "|123456789"
            Label12.Width = Label12.Width + 70
            I = I + 1
        Loop
        Label12.Width = txtARQUIVO.Width
        Label8.Width = Label12.Width

    End Sub

    Private Sub txtARQUIVO_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtARQUIVO.MouseUp

        ' Acts only after the pick button has shown the hint. SelectionStart is 0-based, so
        ' selecting three characters beginning at index 4 yields start 5, length 3.
        If pnlDICA.Visible = True Then
            Dim intStart As Integer
            Dim intLen As Integer

            intStart = txtARQUIVO.SelectionStart + 1
            intLen = txtARQUIVO.SelectionLength


            txtINI.Text = intStart.ToString
            txtTAM.Text = intLen.ToString

            pnlDICA.Visible = False

        End If
    End Sub

    Private Sub btnSEL_Click(sender As System.Object, e As System.EventArgs) Handles btnSEL.Click
        ' The field id picks the connecting word of the prompt: "da" for the listed ids, "do(a)"
        ' for 22 to 25, and "do" otherwise.
        Select Case CInt(cboCAMPO.SelectedValue)
            Case 9, 10, 11, 12, 13, 14, 20, 21
                lblDICA.Text = msg + " da "
            Case 22, 23, 24, 25
                lblDICA.Text = msg + " do(a) "
            Case 26
                lblDICA.Text = msg + " da "
            Case Else
                lblDICA.Text = msg + " do "
        End Select
        lblDICA.Text = lblDICA.Text + cboCAMPO.Text

        pnlDICA.Visible = True
    End Sub

    Private Function SalvaConfig() As Boolean
        Dim Rotina As New Galnelia.Academia.ImportacaoPessoas(DLLSessao)
        Dim dadosLayout As ImportacaoPessoas.stuLAYOUT
        Dim Resultado As ImportacaoPessoas.ResultadoGravacaoLayout

        If Not ValidaDados() Then Return False

        dadosLayout.Campo = CInt(cboCAMPO.SelectedValue)
        dadosLayout.Posicao = CInt(txtINI.Text)
        dadosLayout.Tamanho = CInt(txtTAM.Text)

        ' The current row decides whether the values are inserted or update an existing entry.
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Return False
        End If

        ' An empty id means the "<Adicionar>" row, so a new field is added. Otherwise the hidden
        ' id selects the entry to change.
        If dgvGRADE.CurrentRow.Cells.Item(0).Value Is "" Then
            Resultado = Rotina.IncluirCampo(dadosLayout)
        Else
            Resultado = Rotina.AlterarLayout(CInt(dgvGRADE.CurrentRow.Cells.Item(0).Value), dadosLayout)
        End If

        ' Only the two not-found results count as failure; any other result returns True.
        Select Case Resultado
            Case ImportacaoPessoas.ResultadoGravacaoLayout.UsuarioNaoEncontrado
                Return False
            Case ImportacaoPessoas.ResultadoGravacaoLayout.RegistroNaoEncontrado
                Return False
        End Select
        Return True
    End Function

    Private Sub dgvGRADE_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellClick
        Dim LinhaDgv As DataGridViewRow

        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        LinhaDgv = dgvGRADE.CurrentRow

        ' The add row resets the combo to its first item and clears start and length for new
        ' input.
        If LinhaDgv.Cells.Item(0).Value Is "" Then
            cboCAMPO.SelectedIndex = 0
            txtINI.Text = ""
            txtTAM.Text = ""
        Else
            ' Selecting by value picks the combo item whose ID matches the row's hidden id.
            cboCAMPO.SelectedValue = CInt(LinhaDgv.Cells.Item(0).Value)
            txtINI.Text = LinhaDgv.Cells.Item(2).Value.ToString
            txtTAM.Text = LinhaDgv.Cells.Item(3).Value.ToString
        End If
        LinhaDgv = Nothing

        cboCAMPO.Enabled = True
        txtINI.Enabled = True
        txtTAM.Enabled = True
        btnSALVAR.Enabled = True
        btnEXCLUIR.Enabled = True
        btnSEL.Enabled = True
    End Sub

    Private Sub btnEXCLUIR_Click(sender As System.Object, e As System.EventArgs) Handles btnEXCLUIR.Click
        Dim Rotina As New Galnelia.Academia.ImportacaoPessoas(DLLSessao)

        ' The add row has no stored entry, so there is nothing to delete.
        If dgvGRADE.CurrentRow.Cells.Item(0).Value.ToString Is "" Then
            Exit Sub
        End If

        If Not Rotina.ExcluirLayout(CInt(dgvGRADE.CurrentRow.Cells.Item(0).Value)) Then
            MsgBox("Não foi possível excluir o campo.")
            Exit Sub
        End If

        ' Clears the editors; Atualiza_Grade then disables them until another row is clicked.
        cboCAMPO.SelectedIndex = -1
        txtINI.Text = ""
        txtTAM.Text = ""

        Atualiza_Grade()

    End Sub
    Private Sub btnFECHAR_Click(sender As System.Object, e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub btnSALVAR_Click(sender As System.Object, e As System.EventArgs) Handles btnSALVAR.Click
        ' Invalid input exits silently, without any message.
        If Not ValidaDados() Then
            Exit Sub
        End If

        If SalvaConfig() = True Then
            Atualiza_Grade()
            ' After saving, the combo returns to its first item, whereas deleting leaves it
            ' unselected.
            cboCAMPO.SelectedIndex = 0
            txtINI.Text = ""
            txtTAM.Text = ""
        End If
    End Sub
End Class
