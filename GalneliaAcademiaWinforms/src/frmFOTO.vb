Public Class frmFOTO

    'Classe de uso da webcam
    Private webcam As New clsWEBCAM

#Region "Abre ou fecha camera"

    ''' <summary>
    ''' The button text holds the camera state. "Filmar" starts the live image in picFOTO, and any
    ''' other text freezes the current frame as the photo and closes the camera.
    ''' </summary>
    Private Sub cmdACAO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdACAO.Click


        'Variaveis
        Dim Imagem As Bitmap

        'Verifica de a camera dever ou nao ser iniciada
        If cmdACAO.Text = DLLSessao.TraduzPalavra("Filmar") Then

            'Inicia camera
            webcam.initCam(Me.picFOTO.Handle.ToInt32)

            'Carrega novo estado do botao de filmagens
            cmdACAO.Text = DLLSessao.TraduzPalavra("Pausar")

        Else

            'Copia imagem atual para a classe
            Imagem = webcam.copyFrame()

            'Encerra camera
            webcam.closeCam()

            'Atualiza ultimo frame como foto no formulario
            Me.picFOTO.Image = Imagem

            'Carrega novo estado do botao de filmagens
            cmdACAO.Text = DLLSessao.TraduzPalavra("Filmar")

        End If

    End Sub

    Private Sub frmFOTO_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'Fecha classe
        webcam.closeCam()
        webcam = Nothing

    End Sub

    Private Sub frmFOTO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.cmdCONFIGURAR.Visible = DLLSessao.DadosUsuario.Administrador

        'Atribui configuracoes
        RecebeConfigs()

        'Traduz essa tela
        DLLSessao.TraduzTela(Me)

    End Sub

    ''' <summary>
    ''' Loads device and size from the registry into the text boxes, then resizes the form and
    ''' passes the values to the webcam class.
    ''' </summary>
    Private Sub RecebeConfigs()

        'Pega reg de configurações da camera
        'Abre classe de acesso ao registro
        Dim DispName As String = ""
        Dim VideoHeight As String = ""
        Dim VideoWidth As String = ""
        Dim Reg As Microsoft.Win32.RegistryKey = Nothing

        Try

            ' All three values are read before any text box changes. A missing key or value throws
            ' here, so the boxes keep their defaults (0, 240, 320), and an empty value keeps its
            ' default too.
            Reg = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\GalneliaAcessoNet")
            DispName = Reg.GetValue("WebCamDeviceID").ToString()
            VideoHeight = Reg.GetValue("WebCamAltura").ToString()
            VideoWidth = Reg.GetValue("WebCamLargura").ToString()
            Reg.Close()
            Reg = Nothing
            If DispName.Length <> 0 Then Me.txtN_DISPOSITIVO.Text = DispName
            If VideoHeight.Length <> 0 Then Me.txtALTURA.Text = VideoHeight
            If VideoWidth.Length <> 0 Then Me.txtLARGURA.Text = VideoWidth

        Catch erro As Exception

            'Nao foi possivel acessar registro para verificar as configuracoes
            'do componente de camera
            If Reg IsNot Nothing Then Reg.Close()

        End Try

        'Atribui configuracoes a classe de uso da web cam
        Try

            'Informações visuais
            Me.Height = CInt(Me.txtALTURA.Text) + 116
            ' For the default 320x240 the form is 357 wide and 356 high.
            Me.Width = CInt(Me.txtLARGURA.Text) + 37 '10 + picbox(20 + 3) + 3 + 1
            Me.CenterToScreen()

            'Configuracoes de camera
            webcam.CameraAltura = CInt(Me.txtALTURA.Text)
            webcam.CameraLargura = CInt(Me.txtLARGURA.Text)
            ' A value that fails to convert stops the rest, but the steps already done stay
            ' applied.
            webcam.CameraID = CShort(Me.txtN_DISPOSITIVO.Text)

        Catch erro As Exception

            'Sem do configurações que precisam ser setadas

        End Try

    End Sub

#End Region

    Private Sub cmdCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCONCLUIR.Click

        ' A camera still running is paused first, so picFOTO keeps the last frame as the photo
        ' when the dialog returns OK.
        If cmdACAO.Text = DLLSessao.TraduzPalavra("Pausar") Then
            cmdACAO_Click(Nothing, Nothing)
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

#Region "Configuracoes"

    Private Sub btnCONFIG_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONFIG_FECHAR.Click

        Me.pnlCONFIG.Visible = False

    End Sub

    Private Sub cmdCONFIGURAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCONFIGURAR.Click

        'Mostra painel de configuracoes
        CentralizaObjeto(Me.pnlCONFIG, Me)
        Me.pnlCONFIG.Visible = True
        Me.txtN_DISPOSITIVO.Focus()

    End Sub

    Private Sub btnCONFIG_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONFIG_OK.Click

        'Abre classe de acesso ao registro
        Dim Reg As Microsoft.Win32.RegistryKey

        'Verifica se Cod_Disp pode ser convertido para long
        If Not IsNumeric(Me.txtN_DISPOSITIVO.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha corremente o Nº do Dispositivo"), MsgBoxStyle.Exclamation)
            Me.txtN_DISPOSITIVO.Focus()
            Exit Sub
        End If

        'Verifica se Altura e do Tamanho do Video pode ser convertido para long
        If Not IsNumeric(Me.txtALTURA.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha corremente a altura"), MsgBoxStyle.Exclamation)
            Me.txtALTURA.Focus()
            Exit Sub
        End If

        'Verifica se Largura e do Tamanho do Video pode ser convertido para long
        If Not IsNumeric(Me.txtLARGURA.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha corremente a largura"), MsgBoxStyle.Exclamation)
            Me.txtLARGURA.Focus()
            Exit Sub
        End If

        'Encerra camera aberta
        webcam.closeCam()
        Application.DoEvents()

        'Desaloca camera
        webcam = Nothing
        Application.DoEvents()

        'Coleta sobras de memoria
        System.GC.Collect()

        'Salva no REGISTRO as configuracoes
        Try

            ' The camera was closed and released above. A new instance is created only after
            ' saving, so it gets the new settings. If saving fails, only a message is shown and
            ' the camera is still restarted below.
            Reg = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
            Reg.CreateSubKey("GalneliaAcessoNet")
            Reg.Close()
            Reg = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\GalneliaAcessoNet", True)

            Reg.SetValue("WebCamDeviceID", Me.txtN_DISPOSITIVO.Text)
            Reg.SetValue("WebCamAltura", Me.txtALTURA.Text)
            Reg.SetValue("WebCamLargura", Me.txtLARGURA.Text)
            Reg.Close()

        Catch erro As Exception

            MsgBox(DLLSessao.TraduzPalavra("Houve um erro ao gravar informações no Registro do Windows"), MsgBoxStyle.Critical)

        End Try

        'Cria novamente a classe de webcam
        webcam = New clsWEBCAM

        'Recupera do registro as configuracoes
        RecebeConfigs()

        'Inicia camera
        webcam.initCam(Me.picFOTO.Handle.ToInt32)
        cmdACAO.Text = DLLSessao.TraduzPalavra("Pausar")

        'Oculta painel
        Me.pnlCONFIG.Visible = False

    End Sub

    Private Sub lnkCONFIG_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCONFIG.LinkClicked

        'Abre configuracoes do dispositivo selecionado
        webcam.AbrirConfiguracoes()

    End Sub

#End Region

#Region "Timers"

    ''' <summary>
    ''' Starts enabled, so the camera opens on the first tick after Load, once RecebeConfigs has
    ''' passed the saved size and device to the webcam class.
    ''' </summary>
    Private WithEvents tmrINICIA_CAMERA As New Timer With {
        .Enabled = True,
        .Interval = 10
    }

    Private Sub thr_Tick(sender As Object, e As EventArgs) Handles tmrINICIA_CAMERA.Tick

        ' Disabled before initCam so the camera is opened only once.
        tmrINICIA_CAMERA.Enabled = False
        webcam.initCam(Me.picFOTO.Handle.ToInt32)

    End Sub

#End Region

End Class
