''' <summary>
''' Lists the boleto generation history in a grid and lets the user save the stored file content of
''' a chosen entry back to disk. On load, the form moves to near the top-left corner and binds
''' dgvGRADE to the history returned by RetornaHistorico, then relabels and sizes its columns. The
''' regenerate button reads the hidden id of the first selected row and writes the text returned by
''' RetornaBackupArquivo for that id to a path the user picks. Each action creates its own Boletos
''' object from DLLSessao. The bound "id" column is the only link between the listing and the
''' regeneration.
''' </summary>
Public Class frmBOLETOS_HISTORICO

    Private Sub frmBOLETOS_HISTORICO_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmBOLETOS_HISTORICO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
        CarregaDados()
    End Sub

#Region "TELA"

    ''' <summary>
    ''' Posiciona a tela no canto superior esquerdo
    ''' </summary>
    Private Sub AjustaTela()
        Me.Top = 10
        Me.Left = 10
    End Sub

#End Region

    ''' <summary>
    ''' Carrega os dados do grid com o histórico
    ''' </summary>
    Private Sub CarregaDados()
        Dim obj As New Galnelia.Comum.Boletos(DLLSessao)

        With dgvGRADE
            ' The column settings below look up columns by name, so the returned data must have
            ' id, data_hora, usuario, valor_total, quantidade and local_arquivo columns.
            .DataSource = obj.RetornaHistorico

            ' The column is hidden but still bound, so btnREGERAR can read the id from the
            ' selected row.
            .Columns("id").Visible = False

            .Columns("data_hora").HeaderText = "Data e Hora"
            .Columns("data_hora").Width = 120

            .Columns("usuario").HeaderText = "Usuário"
            .Columns("usuario").Width = 150

            .Columns("valor_total").HeaderText = "Valor Total"
            ' For example, 1234.5 shows as 1234.50, with no thousands separator.
            .Columns("valor_total").DefaultCellStyle.Format = "0.00"
            .Columns("valor_total").Width = 100

            .Columns("quantidade").HeaderText = "Qtd Boletos"
            .Columns("quantidade").Width = 100

            .Columns("local_arquivo").HeaderText = "Local do Arquivo"
            .Columns("local_arquivo").Width = 200
        End With

        DLLSessao.TraduzGrid(dgvGRADE, False)
    End Sub

#Region "BOTÕES"

    Private Sub btnFECHAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

#End Region

    Private Sub btnREGERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREGERAR.Click
        ' With no selection nothing happens and no message is shown; when several rows are
        ' selected, only SelectedRows(0) is used.
        If dgvGRADE.SelectedRows.Count = 0 Then
            Exit Sub
        End If

        Dim boletos As New Galnelia.Comum.Boletos(DLLSessao)

        Try
            Using dialog As New SaveFileDialog
                dialog.Filter = "Arquivos Texto (*.txt)|*.txt|Todos os arquivos (*.*)|*.*"

                If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Using sw As New IO.StreamWriter(dialog.FileName)
                        sw.Write(boletos.RetornaBackupArquivo(CInt(dgvGRADE.SelectedRows(0).Cells("id").Value)))

                        sw.Close()
                    End Using
                    MsgBox(DLLSessao.TraduzPalavra("Arquivo gerado com êxito", False, False), MsgBoxStyle.Information)
                End If

            End Using

        Catch ex As Exception
            ' Any failure from the dialog, the id conversion, the backup lookup or the file write
            ' is logged and reported here.
            GravaErro(ex)
            MsgBox(DLLSessao.TraduzPalavra("Houve um erro ao gerar o arquivo", False, False), MsgBoxStyle.Critical)
        End Try

    End Sub
End Class
