Imports Galnelia.Comum

''' <summary>
''' Server, credentials and camera of a camera recorded on a Seventh recorder (kept in the camera's
''' configuration through Seventh.SalvarConfigs).
''' </summary>
Public Class frmCONFIG_SEVENTH

    ''' <summary>
    ''' One instance serves the whole form: Load reads the stored settings through it,
    ''' PreparaConexao loads the typed connection data into it for the camera listing, and
    ''' EnviaDados saves through it.
    ''' </summary>
    Dim objDVR As New Seventh(DLLSessao)
    ''' <summary>
    ''' Stays 0 until InformaCamera runs, so Load and every save then use camera id 0.
    ''' </summary>
    Dim xID_CAMERA As Integer

    ''' <summary>
    ''' Must be called before the form is shown; Load reads the camera's settings.
    ''' </summary>
    Public Sub InformaCamera(ByVal CameraID As Integer)
        xID_CAMERA = CameraID
    End Sub

    Private Sub frmCONFIG_SEVENTH_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DLLSessao.TraduzTela(Me, Nothing)
        Label1.Text = "Seventh |"
        Text = "Seventh" & " - " & DLLSessao.TraduzPalavra("Configurações", False, False)

        ' The text boxes start from the stored settings, so saving without edits writes the same
        ' values back.
        Dim configs As Seventh.stuCONFIGS = objDVR.RetornaConfigs(xID_CAMERA)
        txtSERVIDOR.Text = configs.Servidor
        ' A stored port of 0 or less leaves the port box with its designer text instead of showing
        ' "0".
        If configs.Porta > 0 Then txtPORTA.Text = configs.Porta.ToString
        txtUSUARIO.Text = configs.Usuario
        txtSENHA.Text = configs.Senha
        txtCAMERA.Text = configs.Camera
    End Sub

    Private Sub frmCONFIG_SEVENTH_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Only the camera listing uses this. EnviaDados builds its own stuCONFIGS from the boxes and
    ''' does not read objDVR's properties.
    ''' </summary>
    Private Sub PreparaConexao()
        Dim porta As Integer
        ' Text that does not parse, including an empty box, leaves porta at 0.
        Integer.TryParse(txtPORTA.Text, porta)
        objDVR.IP = txtSERVIDOR.Text
        objDVR.Porta = porta
        objDVR.Usuario = txtUSUARIO.Text
        objDVR.Senha = txtSENHA.Text
        objDVR.Camera = txtCAMERA.Text
    End Sub

    Private Sub lnkCAMERAS_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCAMERAS.LinkClicked
        PreparaConexao()
        Dim cameras As String() = Nothing
        Cursor.Current = Cursors.WaitCursor
        ' A failure is logged and cameras stays Nothing, so the user sees the same connection
        ' message as for an empty result.
        Try
            cameras = objDVR.RetornaCamerasDisponiveis()
        Catch ex As Exception
            GravaErro(ex)
        End Try
        Cursor.Current = Cursors.Default

        ' Three results count as a failed connection: Nothing, an empty array, or an array holding
        ' one empty string such as {""}.
        If cameras Is Nothing OrElse cameras.Length = 0 OrElse (cameras.Length = 1 AndAlso cameras(0) = "") Then
            MsgBox(DLLSessao.TraduzPalavra("Não foi possível conectar ao servidor", False, False), MsgBoxStyle.Critical)
            Exit Sub
        End If

        Using f As New frmCONFIG_SEVENTH_CAMERAS
            f.InformaCameras(cameras, "Seventh")
            f.ShowDialog()
            ' An empty selection, for example when the dialog is closed without a choice, keeps
            ' the camera already typed.
            If f.CameraSelecionada <> "" Then txtCAMERA.Text = f.CameraSelecionada
        End Using
    End Sub

    Private Sub lnkTESTAR_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTESTAR.LinkClicked
        ' Saved first: the capture screen reads the stored settings of the camera.
        If Not EnviaDados() Then Exit Sub
        Using f As New frmDVR_CAPTURAR
            f.AbrirCamera(xID_CAMERA, False, False, True)
            f.ShowDialog()
        End Using
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        ' When validation fails the form stays open, with focus on the field to correct.
        If EnviaDados() Then Me.Close()
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validation is left to SalvarConfigs. Each failure code shows a translated message and
    ''' focuses the matching box. Only OK returns True, so callers close or test only after a
    ''' successful save.
    ''' </summary>
    Private Function EnviaDados() As Boolean
        Dim configs As New Seventh.stuCONFIGS
        configs.Servidor = txtSERVIDOR.Text
        ' A port that does not parse is sent as 0.
        Integer.TryParse(txtPORTA.Text, configs.Porta)
        configs.Usuario = txtUSUARIO.Text
        configs.Senha = txtSENHA.Text
        configs.Camera = txtCAMERA.Text

        Select Case objDVR.SalvarConfigs(xID_CAMERA, configs)
            Case Seventh.ResultadoGravacaoConfigs.OK
                Return True
            Case Seventh.ResultadoGravacaoConfigs.ServidorVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Servidor", False, False) & "'", MsgBoxStyle.Exclamation)
                txtSERVIDOR.Focus()
            Case Seventh.ResultadoGravacaoConfigs.ServidorCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Servidor", False, False) & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos", False, False).ToLower & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtSERVIDOR.Focus()
            Case Seventh.ResultadoGravacaoConfigs.PortaVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Porta", False, False) & "'", MsgBoxStyle.Exclamation)
                txtPORTA.Focus()
            Case Seventh.ResultadoGravacaoConfigs.UsuarioCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Usuário", False, False) & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos", False, False).ToLower & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtUSUARIO.Focus()
            Case Seventh.ResultadoGravacaoConfigs.SenhaCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Senha", False, False) & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos", False, False).ToLower & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtSENHA.Focus()
            Case Seventh.ResultadoGravacaoConfigs.CameraVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Câmera", False, False) & "'", MsgBoxStyle.Exclamation)
                txtCAMERA.Focus()
            Case Seventh.ResultadoGravacaoConfigs.CameraCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Câmera", False, False) & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos", False, False).ToLower & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtCAMERA.Focus()
            ' These two results focus no box, because no field on the form can correct them.
            Case Seventh.ResultadoGravacaoConfigs.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), MsgBoxStyle.Exclamation)
            Case Seventh.ResultadoGravacaoConfigs.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), MsgBoxStyle.Exclamation)
        End Select
        ' Reached by every result other than OK, including any result the Select does not list;
        ' those return False with no message.
        Return False
    End Function

End Class
