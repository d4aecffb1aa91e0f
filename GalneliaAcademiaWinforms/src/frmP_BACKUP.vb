''' <summary>
''' Asks whether to make a backup, opening frmBACKUP modally on Yes, and keeps the ask-again
''' settings in DLLSessao config. Load shrinks the form and restores the schedule combo and "don't
''' ask" checkbox from config. Every close writes them back with today's date. PerguntaAoSair reads
''' the same three keys to decide whether the form is due. The Cancel button is the only path that
''' hands Cancel to the caller instead of OK.
''' </summary>
Public Class frmP_BACKUP
    ''' <summary>
    ''' AjustaTela resets this to OK on each load, and FormClosing copies it into DialogResult.
    ''' </summary>
    Private dlgResult As DialogResult
    Private Sub btnNAO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNAO.Click
        Me.Close()
    End Sub


    Private Sub frmP_BACKUP_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub btnSIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSIM.Click
        frmBACKUP.ShowDialog()
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.dlgResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnAGENDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAGENDAR.Click
        ' Grows the form from the 123 set on load to reveal the schedule options.
        Me.Height = 226
    End Sub

    Private Sub frmP_BACKUP_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DLLSessao.SalvarConfig("BackupAgenda", cboP_BACKUP.SelectedIndex.ToString)
        DLLSessao.SalvarConfig("BackupPergunta", chkNAO_PERGUNTAR.Checked.ToString)
        ' Written on every close, whichever button was used, so PerguntaAoSair counts from the
        ' last time the form was shown.
        DLLSessao.SalvarConfig("BackupData", Now.Date.ToString)
        Me.DialogResult = dlgResult

    End Sub

    ''' <summary>
    ''' Whether the question is due when the user leaves the system: never after "Não perguntar
    ''' novamente"; otherwise always, once a day or once a week (BackupAgenda 0, 1, 2) counted from
    ''' the last time it was asked (BackupData, saved on every close).
    ''' </summary>
    Public Function PerguntaAoSair() As Boolean
        Dim Ultima As Date

        If DLLSessao.LerConfig("BackupPergunta").Equals("True") Then Return False
        ' A missing or unparsable date counts as due.
        If Not Date.TryParse(DLLSessao.LerConfig("BackupData"), Ultima) Then Return True

        Select Case DLLSessao.LerConfig("BackupAgenda")
            Case "1" : Return Ultima < Today
            ' Weekly: if last asked on day 1, this is due again from day 8.
            Case "2" : Return Ultima <= Today.AddDays(-7)
            Case Else : Return True
        End Select
    End Function

    Private Sub frmP_BACKUP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AjustaTela()
    End Sub
    Private Sub AjustaTela()
        Me.Height = 123
        dlgResult = Windows.Forms.DialogResult.OK
        ' Index 0 stays selected when no schedule has been stored yet.
        cboP_BACKUP.SelectedIndex = 0
        Dim resp As String = DLLSessao.LerConfig("BackupAgenda")
        If Not String.IsNullOrEmpty(resp) Then
            cboP_BACKUP.SelectedIndex = CInt(resp)
        End If
        resp = DLLSessao.LerConfig("BackupPergunta")
        ' Compares against the "True" text that Boolean.ToString wrote on close.
        chkNAO_PERGUNTAR.Checked = resp.Equals("True")
    End Sub

End Class
