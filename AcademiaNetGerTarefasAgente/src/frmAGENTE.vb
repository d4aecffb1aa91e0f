' Runs a tray window that watches and controls the Windows service "AcademiaNetGerTarefas": a
' ServiceController starts, stops and polls it, and WMI's Win32_Service class reads and changes
' its start mode. Load blocks a second copy, fills the start-mode list and creates the controller.
' Shown then reads the command line and either shows the window and starts polling or minimizes it
' to the tray. Each timer tick refreshes the status and redraws the label, image and buttons only
' when the status has changed, keeping the last status in the timer's Tag. Minimizing hides the
' window and pauses polling, and a double-click on the tray icon resumes both.
Imports System.ServiceProcess
Imports System.Management
Public Class frmAGENTE

    Private Sub btnINICIAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINICIAR.Click
        Try
            ' Start does not wait for the service to come up; the next tick shows StartPending and
            ' then Running.
            mServiceController.Start()
        Catch ex As Exception
            MsgBox("Houve um erro ao iniciar o serviço", vbCritical)
        End Try
    End Sub

    Private Sub frmAGENTE_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stops polling so no tick touches controls while the form is being torn down.
        mTimer.Stop()
    End Sub

    Private Sub frmAGENTE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The list of processes includes this one, so a count above 1 means another copy is
        ' already open, and End quits at once.
        If Process.GetProcessesByName("AcademiaNetGerTarefas_Agente").Length > 1 Then
            MsgBox("Este programa já está aberto neste computador", MsgBoxStyle.Critical)
            End
        End If

        ' The order of the items matters: index 0 is read from and written as the automatic start
        ' mode, and index 1 as manual.
        With cmbINICIAR.Items
            .Clear()
            .Add("Automático")
            .Add("Manual")
        End With

        pnlCONFIG.Location = New Point(12, 12)
        mNotifyIcon.Icon = Me.Icon
        mNotifyIcon.Text = Me.Text
        ' This must be set before the first tick, which only happens after Shown.
        ' Made with the name: Mono's ServiceController throws on setting ServiceName (no service
        ' manager), and the same controller comes out on Windows.
        mServiceController = New ServiceController("AcademiaNetGerTarefas")
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mTimer.Tick
        mTimer.Stop()
        Try
            mServiceController.Refresh()
            ' Tag is Nothing on the first tick, which forces a first paint; after that, an
            ' unchanged status (for example Running, then Running again) skips the whole redraw.
            If IsNothing(mTimer.Tag) OrElse mTimer.Tag.Equals(mServiceController.Status) = False Then
                Select Case mServiceController.Status
                    Case ServiceControllerStatus.ContinuePending
                        lblSTATUS.Text = "Continuando..."
                        imgSTATUS.Image = My.Resources.servico_aguarde
                        btnINICIAR.Enabled = False
                        btnPARAR.Enabled = False
                    Case ServiceControllerStatus.Paused
                        lblSTATUS.Text = "Pausa"
                        imgSTATUS.Image = My.Resources.servico_parado
                        btnINICIAR.Enabled = True
                        btnPARAR.Enabled = True
                    Case ServiceControllerStatus.PausePending
                        lblSTATUS.Text = "Pausando..."
                        imgSTATUS.Image = My.Resources.servico_aguarde
                        btnINICIAR.Enabled = False
                        btnPARAR.Enabled = False
                    Case ServiceControllerStatus.Running
                        lblSTATUS.Text = "Em execução"
                        imgSTATUS.Image = My.Resources.servico_iniciado
                        btnINICIAR.Enabled = False
                        btnPARAR.Enabled = True
                    Case ServiceControllerStatus.StartPending
                        lblSTATUS.Text = "Iniciando..."
                        imgSTATUS.Image = My.Resources.servico_aguarde
                        btnINICIAR.Enabled = False
                        btnPARAR.Enabled = False
                    Case ServiceControllerStatus.Stopped
                        lblSTATUS.Text = "Parado"
                        imgSTATUS.Image = My.Resources.servico_parado
                        btnINICIAR.Enabled = True
                        btnPARAR.Enabled = False
                    Case ServiceControllerStatus.StopPending
                        lblSTATUS.Text = "Parando..."
                        imgSTATUS.Image = My.Resources.servico_aguarde
                        btnINICIAR.Enabled = False
                        btnPARAR.Enabled = False
                End Select
                ' The status is stored boxed, so the Equals call above compares it with the live
                ' status by value.
                mTimer.Tag = mServiceController.Status
            End If
        Catch ex As Exception
        End Try
        ' Restarting here, after the catch, keeps polling alive even when Refresh or the status
        ' read throws.
        mTimer.Start()
    End Sub

    Private Sub btnPARAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPARAR.Click
        Try
            mServiceController.Stop()
            ' Disables the button at once so it can't be clicked again before the next tick shows
            ' the pending state.
            btnPARAR.Enabled = False
        Catch ex As Exception
            MsgBox("Houve um erro ao parar o serviço", vbCritical)
        End Try
    End Sub

    Private Sub mNotifyIcon_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mNotifyIcon.MouseDoubleClick
        ' Tag still holds the last status seen, so the display changes only if the service changed
        ' while the window was hidden.
        mTimer.Start()
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal
        Me.Focus()
    End Sub

    Private Sub frmAGENTE_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            ' Hiding leaves only the tray icon, and polling stops until the window is restored.
            Me.Visible = False
            mTimer.Stop()
        End If
    End Sub

    Private Sub frmAGENTE_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim PRINCIPAL As Boolean
        For Each param As String In My.Application.CommandLineArgs
            ' Any argument beginning with "1" selects the visible mode; with no such argument the
            ' window starts hidden in the tray.
            If param.ToLower.StartsWith("1") Then
                PRINCIPAL = True
            End If
        Next
        If PRINCIPAL Then
            ' A direct call paints the status at once, without waiting a full timer interval.
            mTimer_Tick(Nothing, Nothing)
            mTimer.Start()
        Else
            Me.WindowState = FormWindowState.Minimized
            ' Calling the Resize handler directly hides the window and stops the timer, whether or
            ' not setting WindowState has already raised Resize.
            frmAGENTE_Resize(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnCONFIG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONFIG.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        btnCONFIG.Enabled = False

        Try
            Using mServiceManagementObject As New ManagementObject("Win32_Service.Name='" & mServiceController.ServiceName & "'")
            ' Only "Auto" and "Manual" change the selection; any other start mode leaves the list
            ' as it was.
            Select Case mServiceManagementObject.Properties("StartMode").Value.ToString
                Case "Auto"
                    cmbINICIAR.SelectedIndex = 0
                Case "Manual"
                    cmbINICIAR.SelectedIndex = 1
            End Select
            End Using
        Catch ex As Exception
            MsgBox("Houve um erro ao carregar informações do serviço", vbCritical)
        End Try

        ' The panel opens even when loading failed, with the last selection still in place.
        pnlCONFIG.Visible = True
        btnCONFIG.Enabled = True
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnCONFIG_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONFIG_FECHAR.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        btnCONFIG_FECHAR.Enabled = False

        Try
            Using mServiceManagementObject As New ManagementObject("Win32_Service.Name='" & mServiceController.ServiceName & "'")
            ' ChangeStartMode takes one argument, and expects "Automatic" where StartMode reports
            ' "Auto".
            Dim parameters(0) As Object
            Select Case cmbINICIAR.SelectedIndex
                Case 0
                    parameters(0) = "Automatic"
                Case Else
                    parameters(0) = "Manual"
            End Select
            ' A nonzero result code means the change failed; the message is shown, but the steps
            ' below still run.
            If Convert.ToInt64(mServiceManagementObject.InvokeMethod("ChangeStartMode", parameters)) <> 0 Then
                MsgBox("Houve um erro ao configurar o serviço", vbCritical)
            End If
            mServiceManagementObject.Put()
            End Using
        Catch ex As Exception
            MsgBox("Houve um erro ao configurar o serviço", vbCritical)
        End Try

        btnCONFIG_FECHAR.Enabled = True
        ' The panel closes whatever the outcome, so the user learns of an error only from the
        ' message box.
        pnlCONFIG.Visible = False
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

End Class
