' Loads, edits and saves the connection settings (server, port, user, password, camera) of one
' camera record through a shared Comum.AlphaDigi object, chosen by the ID a caller passes to
' InformaCamera before the form loads. On load the screen is translated and the fields are filled
' from RetornaConfigs. The test link starts a worker thread that copies the typed values into the
' AlphaDigi object, tests the connection, saves through EnviaDados and, when both succeed, opens a
' capture dialog on the UI thread. The Invoke-based helpers let that worker read and change
' controls. Conclude saves and closes only when SalvarConfigs reports OK.
Imports Galnelia.Comum

Public Class frmCONFIG_ALPHADIGI
    ''' <summary>
    ''' One instance serves both the UI thread and the test worker; TestarConexao overwrites its IP,
    ''' port, user, password and camera before each TestaConexao call.
    ''' </summary>
    Dim objALPHADIGI As New Comum.AlphaDigi(DLLSessao)
    ''' <summary>
    ''' Stays 0 unless InformaCamera runs before Load, because CarregaDados reads it during Load and
    ''' the save and test paths reuse it.
    ''' </summary>
    Dim xID_CAMERA As Integer

    'delegate com o método Invoke para mudar um objeto da thread verificadora 
    Public Delegate Sub DlgSetaTextoControle(ByVal Controle As Control, ByVal Texto As String)
    Public Delegate Function DlgRetornaTextoControle(ByVal Controle As Control) As String
    Public Delegate Sub DlgSetaControleVisivel(ByVal Controle As Control, ByVal Visivel As Boolean)

    ''' <summary>
    ''' Off the UI thread it re-invokes itself through Invoke, which blocks until the UI thread
    ''' returns the text; on the UI thread it reads Text directly.
    ''' </summary>
    Public Function RetornaTextoControle(ByVal Controle As Control) As String
        If Me.InvokeRequired Then
            Return Me.Invoke(New DlgRetornaTextoControle(AddressOf RetornaTextoControle), New Object() {Controle}).ToString
        Else
            Return Controle.Text
        End If
    End Function

    Public Sub SetaTextoControle(ByVal Controle As Control, ByVal Texto As String)
        If Me.InvokeRequired Then
            Me.Invoke(New DlgSetaTextoControle(AddressOf SetaTextoControle), New Object() {Controle, Texto})
        Else
            Controle.Text = Texto
        End If
    End Sub

    ''' <summary>
    ''' Bringing the panel to the front before showing it lets it cover the other controls while the
    ''' test runs.
    ''' </summary>
    Public Sub SetaControleVisivel(ByVal Controle As Control, ByVal Visivel As Boolean)
        If Me.InvokeRequired Then
            Me.Invoke(New DlgSetaControleVisivel(AddressOf SetaControleVisivel), New Object() {Controle, Visivel})
        Else
            If Visivel Then
                Controle.BringToFront()
            End If

            Controle.Visible = Visivel
        End If
    End Sub

    Public Sub InformaCamera(CameraID As Integer)
        xID_CAMERA = CameraID
    End Sub

    Private Sub frmCONFIG_ALPHADIGI_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmCONFIG_ALPHADIGI_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtSERVIDOR.Focus()
    End Sub

    Private Sub frmCONFIG_ALPHADIGI_Load(sender As Object, e As EventArgs) Handles Me.Load
        AjustaTela()
        CarregaDados()
    End Sub

    Private Sub AjustaTela()
        Call DLLSessao.TraduzTela(Me, Me.ToolTip1)
        Label1.Text = "Alpha Digi |"
        Text = "Alpha Digi" + " - " + DLLSessao.TraduzPalavra("Configurações")
        Label7.Text &= "..."

        'centralizar painéis
        Call CentralizaObjeto(pnlCOMUNICANDO, Me)
    End Sub

    Private Sub CarregaDados()

        ' A port of 0 or less leaves the port box empty, and an empty camera value falls back to
        ' "1".
        Dim stuALPHADIGI As AlphaDigi.stuCONFIGS = objALPHADIGI.RetornaConfigs(xID_CAMERA)

        txtSERVIDOR.Text = stuALPHADIGI.Servidor
        If stuALPHADIGI.Porta > 0 Then txtPORTA.Text = stuALPHADIGI.Porta.ToString
        txtUSUARIO.Text = stuALPHADIGI.Usuario
        txtSENHA.Text = stuALPHADIGI.Senha

        If Not String.IsNullOrEmpty(stuALPHADIGI.Camera) Then
            nudCAMERA.Text = stuALPHADIGI.Camera
        Else
            nudCAMERA.Text = "1"
        End If
    End Sub

    Private Function TestarConexao() As Boolean
        Dim Porta As Integer
        ' If the text is not a whole number, TryParse leaves Porta at 0, so "abc" reaches the
        ' object as port 0.
        Integer.TryParse(RetornaTextoControle(txtPORTA), Porta)

        objALPHADIGI.IP = RetornaTextoControle(txtSERVIDOR)
        objALPHADIGI.Porta = Porta
        objALPHADIGI.Usuario = RetornaTextoControle(txtUSUARIO)
        objALPHADIGI.Senha = RetornaTextoControle(txtSENHA)
        ' NumericUpDown.Value is read through Invoke so the worker thread does not touch the
        ' control directly.
        objALPHADIGI.Camera = CStr(Me.Invoke(New Func(Of String)(Function() nudCAMERA.Value.ToString)))

        Return objALPHADIGI.TestaConexao()
    End Function

    Private Sub ThreadTestaConexao()

        ' Runs on the worker thread; settings are saved only after a successful connection test,
        ' and the panel is hidden again whether the test passes or fails.
        SetaControleVisivel(pnlCOMUNICANDO, True)

        If TestarConexao() Then
            If EnviaDados() Then
                ' The capture form is built and shown on the UI thread; ShowDialog holds this
                ' Invoke, and so the worker, until the dialog closes, so the panel stays visible
                ' meanwhile, and Using disposes the form afterwards.
                Me.Invoke(
                    Sub()
                        Using objFormDVR As New frmDVR_CAPTURAR
                            objFormDVR.AbrirCamera(xID_CAMERA, False, False, True)
                            objFormDVR.ShowDialog()
                        End Using
                    End Sub)
            End If
        Else
            MsgBox(DLLSessao.TraduzPalavra("Não foi possível conectar ao servidor"), MsgBoxStyle.Critical)
        End If

        SetaControleVisivel(pnlCOMUNICANDO, False)

    End Sub

    Private Sub lnkTESTAR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTESTAR.LinkClicked
        ' Disabling the link keeps a second test from starting while one is running.
        lnkTESTAR.Enabled = False

        Dim T As New System.Threading.Thread(AddressOf ThreadTestaConexao)
        T.Start()


        ' The UI thread cannot simply wait for the worker: the worker's Invoke calls need the UI
        ' thread to process messages, so DoEvents pumps them every 50 ms until the thread ends.
        While T.IsAlive
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(50)
        End While

        lnkTESTAR.Enabled = True
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        ' The form stays open when validation fails so the user can correct the field that was
        ' focused.
        If EnviaDados() Then Me.Close()
    End Sub

    Private Function EnviaDados() As Boolean

        ' Called from both the UI thread and the test worker, so every control is read through the
        ' Invoke-aware helpers; an unparseable port is passed on as 0.
        Dim stuALPHADIGI As New AlphaDigi.stuCONFIGS
        stuALPHADIGI.Servidor = RetornaTextoControle(txtSERVIDOR)
        Integer.TryParse(RetornaTextoControle(txtPORTA), stuALPHADIGI.Porta)
        stuALPHADIGI.Usuario = RetornaTextoControle(txtUSUARIO)
        stuALPHADIGI.Senha = RetornaTextoControle(txtSENHA)
        stuALPHADIGI.Camera = CStr(Me.Invoke(New Func(Of String)(Function() nudCAMERA.Value.ToString)))

        ' Each failure result shows a translated message; for text fields, focus is queued with
        ' BeginInvoke so it moves after the message box and works from either thread. Camera
        ' results move no focus, and any result other than OK ends at Return False.
        Select Case objALPHADIGI.SalvarConfigs(xID_CAMERA, stuALPHADIGI)

            Case AlphaDigi.ResultadoGravacaoConfigs.ServidorVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Servidor") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
                Me.BeginInvoke(DirectCast(Sub() txtSERVIDOR.Focus(), System.Windows.Forms.MethodInvoker))

            Case AlphaDigi.ResultadoGravacaoConfigs.ServidorCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Servidor") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos").ToLower() & vbCr & MsgCaracteresInvalidos, MsgBoxStyle.Exclamation)
                Me.BeginInvoke(DirectCast(Sub() txtSERVIDOR.Focus(), System.Windows.Forms.MethodInvoker))

            Case AlphaDigi.ResultadoGravacaoConfigs.PortaVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Porta") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
                Me.BeginInvoke(DirectCast(Sub() txtPORTA.Focus(), System.Windows.Forms.MethodInvoker))

            Case AlphaDigi.ResultadoGravacaoConfigs.PortaInvalida
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Porta") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
                Me.BeginInvoke(DirectCast(Sub() txtPORTA.Focus(), System.Windows.Forms.MethodInvoker))

            Case AlphaDigi.ResultadoGravacaoConfigs.UsuarioCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Usuário") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos").ToLower() & vbCr & MsgCaracteresInvalidos, MsgBoxStyle.Exclamation)
                Me.BeginInvoke(DirectCast(Sub() txtUSUARIO.Focus(), System.Windows.Forms.MethodInvoker))

            Case AlphaDigi.ResultadoGravacaoConfigs.SenhaCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Senha") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos").ToLower() & vbCr & MsgCaracteresInvalidos, MsgBoxStyle.Exclamation)
                Me.BeginInvoke(DirectCast(Sub() txtSENHA.Focus(), System.Windows.Forms.MethodInvoker))

            Case AlphaDigi.ResultadoGravacaoConfigs.CameraVazia
                MsgBox(DLLSessao.TraduzPalavra("Selecione uma") & " '" & DLLSessao.TraduzPalavra("Câmera") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            Case AlphaDigi.ResultadoGravacaoConfigs.CameraCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Câmera") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos").ToLower() & vbCr & MsgCaracteresInvalidos, MsgBoxStyle.Exclamation)

            Case AlphaDigi.ResultadoGravacaoConfigs.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)

            Case AlphaDigi.ResultadoGravacaoConfigs.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)

            Case AlphaDigi.ResultadoGravacaoConfigs.OK
                Return True

        End Select

        Return False

    End Function

    ''' <summary>
    ''' Text that is not numeric, such as "" or "x", is replaced by Minimum in both Value and Text
    ''' so the displayed text matches the value later saved.
    ''' </summary>
    Private Sub nudCAMERA_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nudCAMERA.Validating
        If Not IsNumeric(nudCAMERA.Text) Then
            nudCAMERA.Value = nudCAMERA.Minimum
            nudCAMERA.Text = nudCAMERA.Minimum.ToString
        End If
    End Sub
End Class
