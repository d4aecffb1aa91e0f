Imports Galnelia.Comum

Public Class frmAGUARDE

    Dim mSessao As New Sessao

    Private Sub frmAGUARDE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        mSessao.CaminhoApp = My.Application.Info.DirectoryPath & "\"
        mSessao.LerArquivoIdioma()
        mSessao.TraduzTela(Me, Nothing, False, False)
    End Sub

    Private Sub frmAGUARDE_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Paints the form at once, since the caller starts the update right after Show.
        Me.Refresh()
    End Sub

End Class
