' Drives the login screen: on load it applies optional branding files, restores the last user and
' the password-warning preference, and shows who the system is registered to. The OK button checks
' the credentials through Usuarios, hides the screen and then opens the main window or the
' consumption module. The shared TelaJaAberta flag says whether the screen was reopened over a
' running session. In that case, success closes the open MDI children instead of opening a window,
' and the splash screen is left alone.
Imports Galnelia.Comum
Imports System.Windows.Forms

Public Class frmLOGIN
  Public TelaJaAberta As Boolean

  Private Sub frmLOGIN_Load(ByVal sender As Object, _
                            ByVal e As System.EventArgs) Handles MyBase.Load


    ' The consumption module has its own logo file and falls back to a built-in image, while the
    ' other systems keep the designer logo when no file exists.
    If DLLSessao.TipoSistema = TiposSistema.ModuloConsumo Then

      If IO.File.Exists(DLLSessao.CaminhoApp & "jcm.lgnc") Then
        LogoPictureBox.Image = Image.FromFile(DLLSessao.CaminhoApp & "jcm.lgnc")
        ' Custom branding replaces the default name, so the "Galnelia" caption is cleared.
        Label2.Text = ""
      Else
        LogoPictureBox.Image = My.Resources.Resources.imgLOGIN_CONSUMO
      End If

    Else

      If IO.File.Exists(DLLSessao.CaminhoApp & "jcm.lgn") Then
        LogoPictureBox.Image = Image.FromFile(DLLSessao.CaminhoApp & "jcm.lgn")
        Label2.Text = ""

      End If

    End If

    'Icone
    If IO.File.Exists(DLLSessao.CaminhoApp & "jcm.icn") Then
      Me.Icon = New System.Drawing.Icon(DLLSessao.CaminhoApp & "jcm.icn")
      Label2.Text = ""

    End If

    'Logo aplicativo
    If IO.File.Exists(DLLSessao.CaminhoApp & "jcm.lgt") Then
      PictureBox1.Image = Image.FromFile(DLLSessao.CaminhoApp & "jcm.lgt")
      Label2.Text = ""
    End If

    ApplicationTitle.Text = DLLSessao.TituloAplicacao

    ' Any title other than the default hides the caption, whatever the branding files did above.
    If ApplicationTitle.Text <> "Academia.Net" Then
      Label2.Visible = False
    End If

    txtUSUARIO.Text = My.Settings.UltimoUsuario

    ' The splash is only closed on the first opening; it was never shown when the screen is
    ' reopened over a session.
    If Not TelaJaAberta Then My.Forms.frmSPLASH.DoClose()

    Dim Opcao As String

    ' The value is written by btnOK_Click as Boolean.ToString ("True"/"False"), so CBool reads it
    ' back; an empty value means it was never saved and the designer default stays.
    Opcao = DLLSessao.LerConfig("Nao_Exibir_Aviso_Senha_Login")
    If Opcao <> "" Then
      chkNAO_EXIBIR_AVISO.Checked = CBool(Opcao)
    End If

    Dim Us As New Usuarios(DLLSessao)
    If Us.MostrarAvisoSenhaAdministrador Then
      CentralizaObjeto(pnlAVISO_SENHA, Me)
      pnlAVISO_SENHA.Visible = True
    End If

    If DLLSessao.EhSistemaRegistrado Then

      Dim cnBanco As New Consultas(DLLSessao)
      Dim dt As DataTable

      ' Only the company with ID 1 is read; if there is no such row, the label keeps its designer
      ' text.
      dt = cnBanco.RetornaTabela("SELECT NOME FROM EMPRESAS WHERE ID = 1", 0, False)

      If dt.Rows.Count <> 0 Then
        lblREGISTRO.Text = dt.Rows(0).Item(0).ToString
      End If

      dt.Dispose()

    Else
      lblREGISTRO.Text = "(Em Demostração)"
    End If

  End Sub

  Private Sub EsconderTela()

    Me.Visible = False
    ' Opened with ShowDialog (Trocar Usuário): on Windows hiding the screen ends the dialog, but on
    ' Mono the main window stays disabled until the dialog is closed.
    If TelaJaAberta Then Me.Close()

    ' On the first login, the splash is shown again while the chosen system loads, and DoEvents
    ' lets it paint before that work blocks the UI thread.
    If Not TelaJaAberta Then My.Forms.frmSPLASH.Show() : Application.DoEvents()

  End Sub

  Private Sub ChamarSistema()

    If TelaJaAberta = False Then

      If DLLSessao.TipoSistema = TiposSistema.SistemaPrincipal Then
        My.Forms.frmPRINCIPAL.Show()
        My.Forms.frmPRINCIPAL.TestaBaixarAtualizacao()
      ElseIf DLLSessao.TipoSistema = TiposSistema.ModuloConsumo Then
        My.Forms.frmCONSUMO_PRINCIPAL.Show()
      End If

    Else

      ' MdiChildren is read again on each pass, and closing removes a child, so counting down
      ' keeps index i in range: with 3 children, i goes 2, 1, 0.
      For i As Integer = My.Forms.frmPRINCIPAL.MdiChildren.Length - 1 To 0 Step -1
        My.Forms.frmPRINCIPAL.MdiChildren(i).Close()
      Next

    End If

  End Sub

  Private Sub btnFECHAR_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles btnFECHAR.Click

    Me.Close()
    Exit Sub

  End Sub

  Private Sub btnOK_Click(ByVal sender As System.Object, _
                          ByVal e As System.EventArgs) Handles btnOK.Click

    ' Lowered so the message boxes below are not hidden behind the login window.
    Me.TopMost = False

    Dim Us As New Usuarios(DLLSessao)
    Dim Usuario As Usuarios.stuUSUARIOS = Nothing

    ' The button stays disabled while TentaLogin runs and is re-enabled after every outcome, so a
    ' second click cannot start a parallel attempt.
    btnOK.Enabled = False
    Cursor.Current = Cursors.WaitCursor

    Select Case Us.TentaLogin(txtUSUARIO.Text, txtSENHA.Text, Usuario)

      Case Usuarios.ResultadoLoginUsuario.OK

        ' The screen is hidden before the user is stored and the system is called, so the splash
        ' or the main window appears without this form on top.
        EsconderTela()

        DLLSessao.DadosUsuario = Usuario

        Us.RegistraLogin(Usuario.ID)

        ' Saved only on success, so the next load pre-fills a name that is known to work.
        My.Settings.UltimoUsuario = txtUSUARIO.Text
        My.Settings.Save()

        DLLSessao.SalvarConfig("Nao_Exibir_Aviso_Senha_Login", chkNAO_EXIBIR_AVISO.Checked.ToString)

        ChamarSistema()

      Case Usuarios.ResultadoLoginUsuario.NomeIncorreto
        MsgBox("Usuário não encontrado", MsgBoxStyle.Exclamation)
        txtUSUARIO.Focus()

      Case Usuarios.ResultadoLoginUsuario.SenhaExpirada
        MsgBox("Senha expirada", MsgBoxStyle.Exclamation)
        txtUSUARIO.Focus()

      Case Usuarios.ResultadoLoginUsuario.SenhaIncorreta
        MsgBox("Senha inválida", MsgBoxStyle.Exclamation)
        txtSENHA.Focus()

      Case Usuarios.ResultadoLoginUsuario.UsuarioBloqueado
        MsgBox("Usuário bloqueado", MsgBoxStyle.Exclamation)
        txtUSUARIO.Focus()

      Case Usuarios.ResultadoLoginUsuario.UsuarioDesativado
        MsgBox("Usuário desativado", MsgBoxStyle.Exclamation)
        txtUSUARIO.Focus()

      Case Usuarios.ResultadoLoginUsuario.SistemaPrincipalBloqueado
        MsgBox("Este usuário não tem permissão para acessar o sistema principal", MsgBoxStyle.Exclamation)
        txtUSUARIO.Focus()

      Case Usuarios.ResultadoLoginUsuario.ConsumoContaCorrenteDesativado
        MsgBox(DLLSessao.TraduzPalavra("Para utilizar o módulo 'Consumo', é necessário ativar a opção de 'Controle de Contas Correntes' no sistema principal", False, False), MsgBoxStyle.Exclamation)
        txtUSUARIO.Focus()

    End Select

    btnOK.Enabled = True
    Cursor.Current = Cursors.Default

  End Sub

  Private Sub btnDICA_SENHA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDICA_SENHA.Click

    Dim Us As New Usuarios(DLLSessao)
    Dim Dica As String = ""

    ' And evaluates both sides, so Trim runs even when the lookup fails; Dica starts as "" so it
    ' is never Nothing there.
    If Us.RetornaDicaSenha(txtUSUARIO.Text, Dica) And Dica.Trim.Length > 0 Then
      MsgBox("Dica: " & Dica, MsgBoxStyle.Information)
    Else
      MsgBox("Não há dica cadastrada para este usuário", MsgBoxStyle.Exclamation)
    End If

  End Sub

  Private Sub btnAVISO_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAVISO_FECHAR.Click
    ' Only hides the panel for this session; the stored preference is written on a successful
    ' login.
    pnlAVISO_SENHA.Visible = False
  End Sub

End Class
