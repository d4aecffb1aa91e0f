' Shows rejected rows of a DataTable in a grid and can export them to a semicolon-separated text
' file. RecebeDados must run before either button is used, because it is the only place that
' stores the table the save and close handlers read.
Imports Galnelia.Comum
Imports System.Windows.Forms

Public Class frmPESSOAS_REJEITADAS

    ''' <summary>
    ''' Holds the same table object the caller passed in, and closing the form disposes it.
    ''' </summary>
    Dim dtREJEITADOS As DataTable

    Public Sub RecebeDados(ByVal DadosRejeitados As DataTable)
        btnSALVAR.Visible = True
        dtREJEITADOS = DadosRejeitados

        ' The table needs at least three columns, shown in order as number, line and reason.
        With dgvGRADE
            .DataSource = DadosRejeitados
            .Columns(0).Width = 80
            .Columns(0).HeaderText = "Núm."
            .Columns(1).Width = 270
            .Columns(1).HeaderText = "Linha"
            .Columns(2).Width = 245
            .Columns(2).HeaderText = "Motivo"
        End With
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        dtREJEITADOS.Dispose()
        Me.Close()
    End Sub

    Private Sub btnSALVAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSALVAR.Click
        Dim ofdAbrir As New SaveFileDialog()

        ' The time is formatted with dashes because colons are not allowed in Windows file names.
        ofdAbrir.FileName = String.Format("Rejeitados {0}.txt", Now().ToString("dd-MM-yy HH-mm-ss"))
        ofdAbrir.Filter = "Arquivos Texto (*.txt)|*.txt|Todos os arquivos (*.*)|*.*"

        If ofdAbrir.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' The button and cursor are restored after the Try, so they come back even when writing
        ' fails.
        btnSALVAR.Enabled = False
        Cursor = Cursors.WaitCursor

        Try
            Using swArquivo As IO.StreamWriter = New IO.StreamWriter(ofdAbrir.FileName)

            With dtREJEITADOS
                ' Each row becomes one line with every field followed by a semicolon, so a row 5,
                ' "abc", "bad" is written as 5;abc;bad;
                For intIndex As Integer = 0 To .Rows.Count - 1
                    swArquivo.Write(.Rows(intIndex).Item(0))
                    swArquivo.Write(";")
                    swArquivo.Write(.Rows(intIndex).Item(1))
                    swArquivo.Write(";")
                    swArquivo.Write(.Rows(intIndex).Item(2))
                    swArquivo.Write(";")
                    swArquivo.WriteLine()
                Next
            End With

            swArquivo.Close()
            swArquivo.Dispose()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ofdAbrir.Dispose()
        Cursor = Cursors.Default
        btnSALVAR.Enabled = True
    End Sub

    Private Sub frmPESSOAS_REJEITADAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
