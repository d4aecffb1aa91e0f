' Password dialog: Load translates the form, and OK closes it only when the typed text exactly
' matches the fixed constant, so the caller reads LoginSucceeded afterward.
Imports System.Windows.Forms

Public Class frmSENHA_TECNICA

    ''' <summary>
    ''' Set True only on a match; Cancel or closing the window leaves it False.
    ''' </summary>
    Public LoginSucceeded As Boolean = False
    Private Const Password As String = "43690"

    Dim mSessao As New Galnelia.Comum.Sessao

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click

        LoginSucceeded = False
        Me.Close()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' On a mismatch the form stays open and focus returns to the box for another try.
        If Password = txtSENHA.Text Then
            LoginSucceeded = True
            Me.Close()
        Else
            MsgBox(mSessao.TraduzPalavra("Senha inválida", False, False), MsgBoxStyle.Exclamation)
            txtSENHA.Focus()
        End If

    End Sub

    Private Sub frmSENHA_TECNICA_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtSENHA.Focus()
    End Sub

    Private Sub frmSENHA_TECNICA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The path is set before the language file is read and the screen is translated.
        mSessao.CaminhoApp = My.Application.Info.DirectoryPath & "\"

        mSessao.LerArquivoIdioma()
        mSessao.TraduzTela(Me)
    End Sub

End Class
