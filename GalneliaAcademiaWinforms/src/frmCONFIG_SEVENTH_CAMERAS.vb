''' <summary>
''' Dialog for picking one camera name from a list. The caller fills the list with InformaCameras
''' before showing the form, then reads CameraSelecionada after it closes; the value stays empty if
''' the user cancels.
''' </summary>
Public Class frmCONFIG_SEVENTH_CAMERAS

    ''' <summary>
    ''' Items are appended, so calling this twice lists each camera twice.
    ''' </summary>
    Public Sub InformaCameras(Cameras() As String, Optional NomeSistema As String = "")
        If Not String.IsNullOrEmpty(NomeSistema) Then
            Me.Text = NomeSistema + " - " + DLLSessao.TraduzPalavra("Listagem de Câmeras", False, False)
            Me.Label1.Text = NomeSistema + " |"
            ' Moves lblSTATUS 8 pixels past Label1's right edge after its text changes.
            Me.lblSTATUS.Left = Me.Label1.Left + Me.Label1.Width + 8
        End If

        For Each camera As String In Cameras
            Me.lstCAMERAS.Items.Add(camera)
        Next
    End Sub

    Private Sub frmCONFIG_SEVENTH_CAMERAS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing, False, False)
    End Sub

    Private Sub btnCONCLUIR_Click(sender As Object, e As EventArgs) Handles btnCONCLUIR.Click
        ' SelectedIndex is -1 when nothing is selected.
        If Me.lstCAMERAS.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione uma câmera corretamente", False, False), MsgBoxStyle.Exclamation)
            Me.lstCAMERAS.Focus()
            Return
        Else
            CameraSelecionada = Me.lstCAMERAS.Text
            Me.Close()
        End If
    End Sub

    Private Sub btnCANCELAR_Click(sender As Object, e As EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Stays empty if the form closes without a selection being confirmed.
    ''' </summary>
    Public CameraSelecionada As String = String.Empty

End Class
