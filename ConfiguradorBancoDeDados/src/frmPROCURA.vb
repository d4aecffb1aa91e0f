' Searches a DataGridView passed in by the caller for the first cell whose text contains the typed
' term, ignoring case, and makes that cell current. With the next option checked, the scan begins
' just after the current cell; otherwise it begins at the top-left. It runs left to right, row by
' row, and does not wrap back to the start, so a translated message reports when nothing matches.
Imports Galnelia.Comum
Imports System.Windows.Forms

Public Class frmPROCURA

    Dim grid As DataGridView

    Dim mSessao As New Sessao

    Sub New(ByVal DataGrid As DataGridView)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        grid = DataGrid
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub btnPROCURAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPROCURAR.Click
        If String.IsNullOrEmpty(txtPROCURA.Text) Then Exit Sub

        Dim vLINHA As Integer = 0
        Dim vCOLUNA As Integer = 0

        If optPROXIMO.Checked AndAlso grid.CurrentCell IsNot Nothing Then
            vLINHA = grid.CurrentCell.RowIndex
            ' Starting one column past the current cell skips the match just found. In a 5-column
            ' grid, a current cell at row 2, column 4 resumes at row 3, column 0.
            vCOLUNA = grid.CurrentCell.ColumnIndex + 1
            If vCOLUNA >= grid.Columns.Count Then
                vCOLUNA = 0
                vLINHA += 1
            End If
        End If

        For y As Integer = vLINHA To (grid.Rows.Count - 1)
            For x As Integer = vCOLUNA To (grid.Columns.Count - 1)
                Dim obj As Object = grid.Rows(y).Cells(x).Value
                ' Empty cells compare as empty text.
                If obj Is Nothing Then obj = ""
                If obj.ToString.ToUpper.Contains(txtPROCURA.Text.ToUpper) Then
                    grid.CurrentCell = grid.Rows(y).Cells(x)
                    grid.FirstDisplayedScrollingColumnIndex = x
                    Exit Sub
                End If
            Next
            ' Only the first scanned row starts mid-row.
            vCOLUNA = 0
        Next

        MsgBox(mSessao.TraduzPalavra("Não encontrado", False, False), MsgBoxStyle.Information)

    End Sub

    Private Sub frmPROCURA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            btnPROCURAR_Click(sender, e)
        End If
    End Sub

    Private Sub frmPROCURA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        mSessao.CaminhoApp = My.Application.Info.DirectoryPath & "\"
        mSessao.LerArquivoIdioma()
        mSessao.TraduzTela(Me, Nothing, False, False)
    End Sub

End Class
