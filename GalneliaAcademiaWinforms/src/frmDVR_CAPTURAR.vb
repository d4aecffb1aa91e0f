Imports Galnelia.Comum

''' <summary>
''' Shows the live image of a registered camera (through its DVR integration), captures a photo
''' into the caller's picture box, or shows a person's photo enlarged.
''' </summary>
Public Class frmDVR_CAPTURAR

    Private WithEvents objDVR As IntegracaoDVR
    Private monitorando As Boolean

    ''' <summary>
    ''' With True, "Capturar" copies the image shown into ControleFoto and closes with OK.
    ''' </summary>
    Public Property CapturarFoto As Boolean

    Public Property ControleFoto As PictureBox

    Private Sub frmDVR_CAPTURAR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing)
        btnCAPTURAR.Visible = CapturarFoto
    End Sub

    ''' <summary>
    ''' Opens the camera. Monitorar keeps the image coming (IniciaMonitoramento); otherwise one
    ''' picture is read, and "Atualizar" reads the next. The other two flags are the callers'
    ''' (save and test), which need nothing more from this screen.
    ''' </summary>
    Public Sub AbrirCamera(ByVal CameraID As Integer, ByVal GravarImagem As Boolean, ByVal Monitorar As Boolean, ByVal Teste As Boolean)
        Dim dados As New Cameras.stuCAMERA
        If New Cameras(DLLSessao).LocalizarCamera(CameraID, dados) Then
            Label1.Text = dados.Descricao & " |"
            lblSTATUS.Left = Label1.Right + 8
        End If

        objDVR = Cameras.CriaObjetoIntegracao(CameraID, DLLSessao)
        If objDVR Is Nothing Then
            lblSTATUS.Text = DLLSessao.TraduzPalavra("Câmera não encontrada", False, False)
            btnATUALIZAR.Enabled = False
            Exit Sub
        End If

        monitorando = Monitorar
        btnATUALIZAR.Visible = Not Monitorar
        If Monitorar Then
            lblSTATUS.Text = DLLSessao.TraduzPalavra("Conectando", False, False) & "..."
            objDVR.IniciaMonitoramento()
        Else
            MostraUnicaImagem()
        End If
    End Sub

    Private Sub MostraUnicaImagem()
        Cursor.Current = Cursors.WaitCursor
        Dim imagem As Image = Nothing
        Try
            imagem = objDVR.RetornaUnicaImagem()
        Catch ex As Exception
            GravaErro(ex)
        End Try
        Cursor.Current = Cursors.Default

        If imagem Is Nothing Then
            lblSTATUS.Text = DLLSessao.TraduzPalavra("Não foi possível conectar à câmera", False, False)
        Else
            imgCAMERA.Image = imagem
            lblSTATUS.Text = Now.ToString("dd/MM/yyyy HH:mm:ss")
        End If
    End Sub

    Private Sub objDVR_RecebeuImagem(ByVal Camera As String, ByVal Imagem As System.Drawing.Image) Handles objDVR.RecebeuImagem
        If Me.IsDisposed Then Exit Sub
        Me.BeginInvoke(Sub()
                           imgCAMERA.Image = Imagem
                           lblSTATUS.Text = Now.ToString("dd/MM/yyyy HH:mm:ss")
                       End Sub)
    End Sub

    ''' <summary>
    ''' Shows a person's photo enlarged.
    ''' </summary>
    Public Sub AbreFotoPessoa(ByVal Foto As Image)
        btnATUALIZAR.Visible = False
        Label1.Text = DLLSessao.TraduzPalavra("Foto", False, False) & " |"
        imgCAMERA.Image = Foto
        ShowDialog()
    End Sub

    Private Sub btnATUALIZAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnATUALIZAR.Click
        MostraUnicaImagem()
    End Sub

    Private Sub btnCAPTURAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCAPTURAR.Click
        If imgCAMERA.Image Is Nothing Then
            MsgBox(DLLSessao.TraduzPalavra("Nenhuma imagem recebida da câmera", False, False), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If ControleFoto IsNot Nothing Then ControleFoto.Image = New Bitmap(imgCAMERA.Image)
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Close()
    End Sub

    Private Sub frmDVR_CAPTURAR_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If monitorando AndAlso objDVR IsNot Nothing Then objDVR.CancelarMonitoramento()
        monitorando = False
    End Sub

End Class
