' Collects command and result pairs into a DataTable through AdicionaLinha, and the grid shows
' them when the form loads. The table is created on the first added row, so rows must be added
' before Load for the grid to get columns. LimpaDT empties the rows but keeps the columns.
Imports System.Windows.Forms
Imports Galnelia.Comum

Public Class frmRESULTADOS

    Dim xDT As DataTable
    Dim mSessao As New Sessao

    Public Sub AdicionaLinha(ByVal Comando As String, ByVal Resultado As String)
        ' Line breaks are stripped and tabs become spaces so each command fits on one row.
        Comando = Comando.Replace(vbLf, "").Replace(vbCr, "").Replace(vbTab, " ")

        If Resultado.Contains("Falha ao conectar com banco de dados") Then
            Resultado = mSessao.TraduzPalavra("Falha ao conectar com o banco de dados", False, False)
        ElseIf Resultado.Contains("Banco de dados já existente") Then
            Resultado = mSessao.TraduzPalavra("Banco de dados já existente", False, False)
        End If

        If xDT Is Nothing Then
            xDT = New DataTable
            ' Column headers are translated once, when the table is built.
            xDT.Columns.Add(mSessao.TraduzPalavra("Comando", False, False), GetType(String))
            xDT.Columns.Add(mSessao.TraduzPalavra("Resultado", False, False), GetType(String))
        End If

        xDT.Rows.Add(Comando, Resultado.Replace(vbLf, "").Replace(vbCr, ""))
    End Sub

    Public Sub LimpaDT()
        If xDT IsNot Nothing Then
            xDT.Rows.Clear()
        End If
    End Sub

    Private Sub frmRESULTADOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        dgvRESULTADO.DataSource = xDT

        If dgvRESULTADO.Columns.Count > 0 Then
            ' Each column gets half the working-area width of the screen containing point (0,0),
            ' less 30 pixels.
            dgvRESULTADO.Columns(0).Width = CInt(Screen.GetWorkingArea(New Drawing.Point(0, 0)).Width / 2) - 30
            dgvRESULTADO.Columns(1).Width = dgvRESULTADO.Columns(0).Width
        End If

        mSessao.CaminhoApp = My.Application.Info.DirectoryPath & "\"
        mSessao.LerArquivoIdioma()
        mSessao.TraduzTela(Me, Nothing, False, False)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub
End Class
