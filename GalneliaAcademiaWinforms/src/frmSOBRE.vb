''' <summary>
''' Shows the About screen. Ajusta_Tela translates the texts, removes the leading marker from two
''' labels, builds the version text and, through RecebeDados, fills the support labels from the
''' online service. When jcm.sob exists in the application folder, it becomes the background image,
''' the text labels and logo are hidden, the version moves to the title bar and the window shrinks.
''' A jcm.lgt file replaces the logo image. Both images are kept in fields so that FormClosed can
''' detach and dispose them.
''' </summary>
Public Class frmSOBRE
    Private imagemFundo As System.Drawing.Image
    Private imagemLogo As System.Drawing.Image

    ''' <summary>
    ''' Each image is detached from its control before Dispose, so the control never holds a
    ''' disposed image. Disposing also releases the file that Image.FromFile keeps open.
    ''' </summary>
    Private Sub frmSOBRE_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If imagemFundo IsNot Nothing Then
            If Me.BackgroundImage Is imagemFundo Then Me.BackgroundImage = Nothing
            imagemFundo.Dispose()
            imagemFundo = Nothing
        End If
        If imagemLogo IsNot Nothing Then
            If imgLOGO.Image Is imagemLogo Then imgLOGO.Image = Nothing
            imagemLogo.Dispose()
            imagemLogo = Nothing
        End If
    End Sub

    Private Sub frmSOBRE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Must run first: it formats lblVERSAO, which is copied into the window title below.
        Call Ajusta_Tela()
        ' Checking first means FromFile is only called on a file that is present.
        If System.IO.File.Exists(DLLSessao.CaminhoApp & "jcm.sob") Then

            imagemFundo = System.Drawing.Image.FromFile(DLLSessao.CaminhoApp & "jcm.sob")
            Me.BackgroundImage = imagemFundo

            lblSEU_CANAL.Visible = False
            lblSUPORTE_NOME.Visible = False
            lblSUPORTE_EMAIL.Visible = False
            lblSUPORTE_ENDERECO.Visible = False
            lblSUPORTE_ENDERECO2.Visible = False
            lblSUPORTE_TELEFONE.Visible = False

            lblDESENVOLVIDO_POR.Visible = False
            lblGALNELIA.Visible = False
            lblLINK_SITE.Visible = False

            Label7.Visible = False
            Label57.Visible = False
            imgLOGO.Visible = False
            lblVERSAO.Visible = False
            ApplicationTitle.Visible = False

            ' The version label is hidden, so the already formatted version goes into the title
            ' bar instead.
            Me.Text = Me.Text & " " & lblVERSAO.Text

            ' A fixed size for the background-image layout, since the hidden labels no longer need
            ' the full window.
            Me.Size = New Size(530, 275)

        End If

        ' The logo swap runs either way, but the logo is hidden when jcm.sob exists.
        If System.IO.File.Exists(DLLSessao.CaminhoApp & "jcm.lgt") Then
            imagemLogo = System.Drawing.Image.FromFile(DLLSessao.CaminhoApp & "jcm.lgt")
            imgLOGO.Image = imagemLogo
        End If


    End Sub

    Private Sub Ajusta_Tela()
        DLLSessao.TraduzTela(Me, Nothing, False, False)
        ' Designer texts start with "#"; Substring(1) drops that first character. This runs after
        ' translation, so the marker must still be there.
        lblGALNELIA.Text = lblGALNELIA.Text.Substring(1)
        lblLINK_SITE.Text = lblLINK_SITE.Text.Substring(1)

        ' The placeholders are added after translation and filled from the running assembly's
        ' version. For example, version 3.2.15 gives the translated word followed by ": 3.2.15".
        lblVERSAO.Text = DLLSessao.TraduzPalavra("Versão", False, False) & ": {0}.{1}.{2}"
        lblVERSAO.Text = String.Format(lblVERSAO.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)

        Call RecebeDados()

    End Sub

    ''' <summary>
    ''' The five strings start empty and are shown as they stand after the optional service call, so
    ''' a skipped or unsuccessful lookup leaves blank support labels.
    ''' </summary>
    Private Sub RecebeDados()

        Dim servicoOnline As New Comum.ServicosOnline(DLLSessao)

        Dim nome As String = ""
        Dim email As String = ""
        Dim endereco As String = ""
        Dim endereco2 As String = ""
        Dim telefone As String = ""


        Dim dadosEmpresa As New Academia.Empresas(DLLSessao, False, False)
        Dim dadosGridEmp As Academia.Empresas.stuEMPRESA = Nothing

        ' The online lookup runs only when company 1 is found with a CNPJ. Otherwise all support
        ' labels end up empty.
        If dadosEmpresa.LocalizarEmpresa(1, dadosGridEmp) AndAlso Not String.IsNullOrEmpty(dadosGridEmp.CNPJ) Then

            servicoOnline.RetornaDadosSuporteTecnicoRevenda(dadosGridEmp.CNPJ, nome, email, endereco, endereco2, telefone)

        End If

        lblSUPORTE_NOME.Text = nome
        lblSUPORTE_EMAIL.Text = email
        lblSUPORTE_ENDERECO.Text = endereco
        lblSUPORTE_ENDERECO2.Text = endereco2
        lblSUPORTE_TELEFONE.Text = telefone

    End Sub


    Private Sub lblLINK_SITE_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblLINK_SITE.LinkClicked
        ' Opens the label text with the shell's default handler. It depends on Ajusta_Tela having
        ' removed the leading marker.
        System.Diagnostics.Process.Start(lblLINK_SITE.Text)
    End Sub

    Private Sub lblSUPORTE_EMAIL_LinkClicked(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSUPORTE_EMAIL.LinkClicked

        If lblSUPORTE_EMAIL.Text.Contains("@") Then
            System.Diagnostics.Process.Start("mailto:" & lblSUPORTE_EMAIL.Text)
        Else
            Dim enderecoWeb As Uri = Nothing
            If Not (Uri.TryCreate(lblSUPORTE_EMAIL.Text, UriKind.Absolute, enderecoWeb) AndAlso _
                    (enderecoWeb.Scheme = Uri.UriSchemeHttp OrElse enderecoWeb.Scheme = Uri.UriSchemeHttps)) Then
                If Not (Uri.TryCreate("http://" & lblSUPORTE_EMAIL.Text, UriKind.Absolute, enderecoWeb) AndAlso _
                        enderecoWeb.Scheme = Uri.UriSchemeHttp) Then
                    Exit Sub
                End If
            End If
            System.Diagnostics.Process.Start(enderecoWeb.AbsoluteUri)
        End If

    End Sub
End Class
