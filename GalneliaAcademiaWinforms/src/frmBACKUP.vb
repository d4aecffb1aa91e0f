''' <summary>
''' Lets the user choose a destination file, stores the backup settings through DLLSessao, and runs
''' DLLSessao.ExecutaBackup on a separate thread. AjustaTela loads the BackupPergunta, BackupAgenda
''' and BackupCaminho settings. The configuration panel writes the first two back, and btnOK writes
''' the path. btnOK handles an existing file, then starts GeraBackup with the path. It pumps
''' messages until that thread ends, keeping pnlGERANDO visible the whole time. FormClosing uses
''' that visibility to stop the form from closing during a backup.
''' </summary>
Public Class frmBACKUP

    Private Sub btnSEL_CAMINHO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSEL_CAMINHO.Click
        'Utiliza SaveFileDialog para dar possibilidade de Nome para o Arquivo
        Using DI As New System.Windows.Forms.SaveFileDialog
            DI.Filter = "Backups|*.bak|Todos os arquivos|*.*"

            If DI.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Me.txtCAMINHO.Text = DI.FileName
            End If
        End Using
    End Sub

    Private Sub frmBACKUP_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmBACKUP_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Me.pnlGERANDO.Visible Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmBACKUP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AjustaTela()
    End Sub

    Private Sub AjustaTela()
        ' When the form has a parent form, it is pinned near that parent's top-left corner.
        If Not Me.ParentForm Is Nothing Then
            Me.Location = New Point(10, 10)
        End If

        'Centraliza o Objeto
        CentralizaObjeto(Me.pnlCONFIG, Me)
        CentralizaObjeto(Me.pnlGERANDO, Me)

        'Padrão na Combo
        cboP_BACKUP.SelectedIndex = 0

        Dim Config As String
        Config = DLLSessao.LerConfig("BackupPergunta")
        ' Only the exact text "True" checks the box, which is what Boolean.ToString writes in
        ' btnCONFIG_OK; any other value leaves it unchecked.
        Me.chkNAO_PERGUNTAR.Checked = Config.Equals("True")

        Config = DLLSessao.LerConfig("BackupAgenda")
        If Not String.IsNullOrEmpty(Config) Then
            ' The saved value is the combo's SelectedIndex stored as text, so it converts straight
            ' back to an index.
            cboP_BACKUP.SelectedIndex = CInt(Config)
        End If

        Config = DLLSessao.LerConfig("BackupCaminho")
        Me.txtCAMINHO.Text = Config
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONFIGURAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONFIGURAR.Click
        Me.pnlCONFIG.BringToFront()
        Me.pnlCONFIG.Visible = True
    End Sub

    Private Sub btnCONFIG_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONFIG_FECHAR.Click
        Me.pnlCONFIG.Visible = False
    End Sub

    Private Sub btnCONFIG_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONFIG_OK.Click
        DLLSessao.SalvarConfig("BackupAgenda", Me.cboP_BACKUP.SelectedIndex.ToString)
        DLLSessao.SalvarConfig("BackupPergunta", Me.chkNAO_PERGUNTAR.Checked.ToString)
        Me.pnlCONFIG.Visible = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If System.IO.File.Exists(Me.txtCAMINHO.Text) Then
            ' The file name is the text after the last backslash, for example "C:\b\x.bak" gives
            ' "x.bak". A path without a backslash yields -1 + 1 = 0, which shows the whole path.
            If (MessageBox.Show(DLLSessao.TraduzPalavra("O arquivo", False, False) + " " + Me.txtCAMINHO.Text.Substring(Me.txtCAMINHO.Text.LastIndexOf("\", Me.txtCAMINHO.Text.Length) + 1) + " " + DLLSessao.TraduzPalavra("já existe", False, False) + ". " + DLLSessao.TraduzPalavra("Deseja substituir?", False, False), Me.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Yes) Then
                System.IO.File.Delete(Me.txtCAMINHO.Text)
            Else
                Me.txtCAMINHO.Focus()
                ' Answering No returns before any state changes, so no backup starts.
                Exit Sub
            End If
        End If

        Me.btnOK.Enabled = False
        Me.pnlGERANDO.Visible = True

        DLLSessao.SalvarConfig("BackupCaminho", Me.txtCAMINHO.Text)

        Dim objThread As System.Threading.Thread

        objThread = New System.Threading.Thread(AddressOf GeraBackup)
        ' The path goes in as an Object because the thread uses the parameterized start that
        ' GeraBackup's signature matches.
        objThread.Start(Me.txtCAMINHO.Text)
        ' DoEvents keeps the UI painting while the click handler waits. The disabled button stops
        ' the backup from being started twice.
        While objThread.IsAlive = True
            Windows.Forms.Application.DoEvents()
        End While

        Me.pnlGERANDO.Visible = False
        Me.btnOK.Enabled = True
    End Sub

    Private Sub GeraBackup(ByVal Caminho As Object)
        Dim Mensagem As String
        Mensagem = DLLSessao.ExecutaBackup(Caminho.ToString)
        ' An empty message from ExecutaBackup means success; any other text is shown as the error.
        If Mensagem.Length <> 0 Then
            MsgBox(Mensagem, MsgBoxStyle.Critical)
        Else
            MsgBox("Backup gerado com sucesso", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnAGENDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAGENDAR.Click
        frmAGENDA_TAREFAS.Informa_Tipo(Comum.AgendaTarefas.TipoTarefa.GerarBackup)

        Abre_Form(frmAGENDA_TAREFAS)
    End Sub

End Class
