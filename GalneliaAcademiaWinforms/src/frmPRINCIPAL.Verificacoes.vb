' Runs the main MDI window's startup and periodic checks and handles its menu items, nearly all of
' which just pass a child form to Abre_Form. TestaRegistro limits unregistered installs by a
' stored access count and can close the window. TestaGerarContas, TestaErroBackup and
' TestaBaixarAtualizacao each open a notice or prompt only when a condition holds. tmrMSG_Tick
' polls the current user's pending messages and restarts its own timer. All checks go through the
' shared DLLSessao session, and the update check hands its result to the rest of the class through
' the caminho_atualizacao field before closing the window.
Imports Galnelia.Comum
Imports System.Data.OleDb
Imports System.Windows.Forms.Form
Imports Galnelia.Academia
Imports System.Data.SqlClient
Imports System.ServiceModel

Imports System.IO

Partial Public Class frmPRINCIPAL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only acts when the system is unregistered: it reads the stored access counter, then either
    ''' forces registration and closes the main window or shows a warning with the counts. The
    ''' person-limit check at the end runs whether or not the system is registered.
    ''' </summary>
    Private Sub TestaRegistro()
        ' The access limit. The comparison below is strict, so a count of exactly 40 still gets
        ' the warning and only 41 or more closes the window.
        Dim FAIXA_QTD As Integer = 40
        Dim TotalAcessos As Integer
        Dim consultas As Comum.Consultas

        ' The title suffix is added on every call, so calling this twice would append it twice.
        If DLLSessao.EhSistemaRegistrado() = False Then
            Text = Text & " (Não registrado)"

            consultas = New Comum.Consultas(DLLSessao)

            TotalAcessos = 0

            ' Only the first column of the first row is read; any further rows are ignored.
            Dim dtAcessos = consultas.RetornaTabela("select acessos from REGISTRO_SISTEMA_config", 0, False)

            ' An empty table or a NULL value leaves TotalAcessos at 0, which takes the warning
            ' path with a count of 0.
            If dtAcessos.Rows.Count > 0 AndAlso IsDBNull(dtAcessos.Rows(0).Item(0)) = False Then
                ' The implicit conversion to Integer can fail on a non-numeric or out-of-range
                ' value. The error is swallowed, so the count stays 0 and the user gets the
                ' warning instead of the forced close.
                Try
                    TotalAcessos = dtAcessos.Rows(0).Item(0)

                Catch ex As Exception
                End Try
            End If

            ' The count has already been copied into an Integer, so the table is no longer needed.
            dtAcessos.Dispose()

            ' Worked case: a stored value of 41 gives 40 < 41, so the registration dialog opens
            ' and the window closes. A value of 40 gives 40 < 40, which is false, so the warning
            ' opens with (40, 40).
            If FAIXA_QTD < TotalAcessos Then
                ' Modal, so the main window closes only after the registration dialog is
                ' dismissed. It closes whatever the dialog's outcome: the backup question, whose
                ' Cancelar would keep the window, is not asked here.
                frmREGISTRO.ShowDialog()
                ' Must come before Close. The handler stays detached for the rest of this form
                ' instance's life, so any later close of this instance also skips it.
                RemoveHandler Me.FormClosing, AddressOf frmPRINCIPAL_FormClosing
                Me.Close()

            Else
                ' A fresh instance is built so the counts can be set through InformaAcessos before
                ' Abre_Form shows it.
                Dim frmAcessos As New frmREG_AVISO
                frmAcessos.InformaAcessos(TotalAcessos, FAIXA_QTD)
                Abre_Form(frmAcessos)
            End If
        End If

        ' The literal 0 is passed as given. When the limit is exceeded, the notice opens in
        ' addition to any registration warning above.
        If UltrapassaLimitePessoasSQLCE(DLLSessao, 0) Then
            Dim form As New frmAVISO_LIMITE_PESSOAS
            Abre_Form(form)
        End If
    End Sub

    ''' <summary>
    ''' Opens the accounts-receivable notice only when ChecaDataGeracaoContasReceber returns True.
    ''' Nothing is shown otherwise.
    ''' </summary>
    Private Sub TestaGerarContas()
        Dim cotas As New Comum.ContasReceber(Galnelia.AcademiaWinforms.DLLSessao)
        If cotas.ChecaDataGeracaoContasReceber() Then
            Dim frmAVISO_CONTAS As New frmAVISO_CONTAS
            Abre_Form(frmAVISO_CONTAS)
        End If
    End Sub

    ''' <summary>
    ''' Like most handlers below, this passes the form by its type name, which in Visual Basic
    ''' resolves to that form's default instance, unlike the New instances created in the startup
    ''' checks.
    ''' </summary>
    Private Sub mnu2RELPESSOAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2RELPESSOAS.Click
        Abre_Form(frmREL_PESSOAS)
    End Sub

    Private Sub mnu2ACOMPANHAMENTOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2ACOMPANHAMENTOS.Click
        Abre_Form(frmACOMP_ACESSOS)
    End Sub

    Private Sub mnu2HISTORICO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2HISTORICO.Click
        Abre_Form(frmREL_HISTORICO_NUMEROS)
    End Sub

    Private Sub mnu3INCONFORMIDADE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3INCONFORMIDADE.Click
        Abre_Form(frmREL_INCONFORMIDADES)
    End Sub

    ''' <summary>
    ''' MdiChildren returns an array of the children, so closing them inside the loop does not
    ''' disturb the iteration. A child that cancels its own FormClosing stays open.
    ''' </summary>
    Private Sub mnu2FECHAR_TODAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2FECHAR_TODAS.Click
        For Each form As Form In Me.MdiChildren
            form.Close()
        Next form
    End Sub

    Private Sub mnu2SOBRE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2SOBRE.Click
        Abre_Form(frmSOBRE)
    End Sub

    Private Sub mnu3RESUMOACESSO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3RESUMOACESSO.Click
        Abre_Form(frmREL_RESUMO_ACESSOS)
    End Sub

    Private Sub mnu2LIBEXTRAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2LIBEXTRAS.Click
        Abre_Form(frmREL_LIBERACOES_EXTRAS)
    End Sub

    Private Sub mnu4FUNCOES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu4FUNCOES.Click
        Abre_Form(frmEQUIPAMENTOS_FUNCOES)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub

    Private Sub mnu2IMPORTAR_BANCOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2IMPORTAR_BANCOS.Click
        Abre_Form(frmIMPORTAR_BANCOS)
    End Sub

    Private Sub mnu2PLANTA_BAIXA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2PLANTA_BAIXA.Click
        Abre_Form(frmPLANTA_BAIXA)
    End Sub

    Private Sub mnu3EQUIP_ESP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3EQUIP_ESP.Click
        Abre_Form(frmEQUIP_ESP)
    End Sub

    Private Sub mnu2PROCESSOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2PROCESSOS.Click
        Abre_Form(frmPROCESSOS)
    End Sub

    Private Sub mnu2REL_IMAGENS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2REL_IMAGENS.Click
        Abre_Form(frmREL_IMAGENS)
    End Sub

    Private Sub mnu3CAMERAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3CAMERAS.Click
        Abre_Form(frmCAMERAS)
    End Sub

    Private Sub mnu2IMPFUNC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2IMPFUNC.Click
        Abre_Form(frmIMPORTAR_PESSOAS)
    End Sub

    Private Sub mnu3STATUS_COMU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3STATUS_COMU.Click
        Abre_Form(frmSTATUS_COMUNICACAO)
    End Sub

    Private Sub lnkMENSAGENS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMENSAGENS.LinkClicked
        Abre_Form(frmMENSAGENS_USUARIOS)
    End Sub

    ''' <summary>
    ''' The timer is stopped while the work runs and started again at the end. The next interval
    ''' therefore counts from when this run finishes, and a failed message query, being caught,
    ''' still lets the timer restart.
    ''' </summary>
    Private Sub tmrMSG_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMSG.Tick

        tmrMSG.Stop()

        Try
            Dim msgs As New Comum.UsuariosMensagens(DLLSessao)
            ' Counts pending messages for the logged-in user's ID only.
            Dim qtd As Integer = msgs.QuantidadeMensagensPendentes(DLLSessao.DadosUsuario.ID)

            If qtd > 0 Then
                ' Worked case: qtd = 3 gives "Mensagens Recebidas (3)" in bold with the icon
                ' shown, and qtd = 1 gives "Mensagem Recebida (1)". Zero resets the label to plain
                ' "Mensagens" with the icon hidden.
                If qtd = 1 Then
                    lnkMENSAGENS.Text = "Mensagem Recebida"
                Else
                    lnkMENSAGENS.Text = "Mensagens Recebidas"
                End If
                imgMensagemAviso.Visible = True

                lnkMENSAGENS.Text = lnkMENSAGENS.Text & " (" & qtd.ToString & ")"

                ' A new Font is built from the label's current font, keeping its family and size
                ' and changing only the style.
                lnkMENSAGENS.Font = New Font(lnkMENSAGENS.Font, FontStyle.Bold)
            Else
                imgMensagemAviso.Visible = False
                lnkMENSAGENS.Text = "Mensagens"
                lnkMENSAGENS.Font = New Font(lnkMENSAGENS.Font, FontStyle.Regular)
            End If

        Catch ex As Exception
            ' On failure the label and icon keep whatever the previous tick set.
            GravaErro(ex)
        End Try

        ' A real timer tick passes the timer as sender. A direct call with Nothing refreshes only
        ' the message label and skips the advertisement update.
        If Not sender Is Nothing Then
            AtualizaPropagandas()
        End If

        tmrMSG.Start()

    End Sub

    Private Sub mnu2REL_NUMEROS_PROVISORIOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2REL_NUMEROS_PROVISORIOS.Click
        Abre_Form(frmREL_NUMEROS_PROVISORIOS)
    End Sub

    Private Sub mnu4MSGESPEC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu4MSGESPEC.Click
        Abre_Form(frmMENSAGENS_ESPECIFICAS)
    End Sub

    Private Sub CópiaDeSegurançaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CópiaDeSegurançaToolStripMenuItem.Click
        Abre_Form(frmBACKUP)
    End Sub

    Private Sub mnu2HISTORICO_CLASSIF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2HISTORICO_CLASSIF.Click
        Abre_Form(frmREL_HISTORICO_CLASSIF)
    End Sub

    Private Sub mnu2VEICULOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2VEICULOS.Click
        Abre_Form(frmVEICULOS)
    End Sub

    ''' <summary>
    ''' Picks the HTML help for the "Academia.Net" title and the PDF manual for any other title,
    ''' then opens the file through the shell.
    ''' </summary>
    Private Sub mnu2CONTEUDO_AJUDA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2CONTEUDO_AJUDA.Click
        Dim arquivoAjuda As String = ""

        If DLLSessao.TituloAplicacao = "Academia.Net" Then
            ' The path is wrapped in double quotes before being handed to Process.Start.
            arquivoAjuda = """" & DLLSessao.CaminhoApp & "Web\Help\index.html"""
        Else
            arquivoAjuda = """" & DLLSessao.CaminhoApp & "Manual do Sistema.pdf"""
        End If

        Try
            System.Diagnostics.Process.Start(arquivoAjuda)
        Catch ex As Exception
            MsgBox("Arquivo de ajuda não foi encontrado no diretório do sistema", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub mnu2REL_DIST_HORARIOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2REL_DIST_HORARIOS.Click
        Abre_Form(frmREL_DISTRIBUICAO_HORARIOS)
    End Sub

    Private Sub mnu3OPCOES_LIMPEZA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3OPCOES_LIMPEZA.Click
        Abre_Form(frmOPCOES_LIMPEZA)
    End Sub

    Private Sub mnu2REL_VEICULOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2REL_VEICULOS.Click
        Abre_Form(frmREL_VEICULOS)
    End Sub

    Private Sub mnu2TIPOS_PRODUTOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2TIPOS_PRODUTOS.Click
        Abre_Form(frmTIPOS_PRODUTOS)
    End Sub

    Private Sub mnu2PRODUTOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2PRODUTOS.Click
        Abre_Form(frmPRODUTOS)
    End Sub

    Private Sub mnu2REL_PRODUTOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2REL_PRODUTOS.Click
        Abre_Form(frmREL_PRODUTOS)
    End Sub

    Private Sub mnu3FILTRO1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3FILTRO1.Click
        Abre_Form(frmFILTRO1)
    End Sub

    Private Sub mnu3FILTRO2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3FILTRO2.Click
        Abre_Form(frmFILTRO2)
    End Sub

    Private Sub mnu3FILTRO3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3FILTRO3.Click
        Abre_Form(frmFILTRO3)
    End Sub

    Private Sub mnu3FILTRO4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3FILTRO4.Click
        Abre_Form(frmFILTRO4)
    End Sub

    Private Sub mnu3FILTRO5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3FILTRO5.Click
        Abre_Form(frmFILTRO5)
    End Sub

    Private Sub mnu2BLOQUEIOEXTRA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2BLOQUEIOEXTRA.Click
        Abre_Form(frmBLOQUEIOEXTRA)
    End Sub

    Private Sub mnu2REL_BLOQEXTRA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2REL_BLOQEXTRA.Click
        Abre_Form(frmREL_BLOQUEIOS_EXTRAS)
    End Sub

    Private Sub mnu2TIPOS_SERVICOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2TIPOS_SERVICOS.Click
        Abre_Form(frmTIPOS_SERVICOS)
    End Sub

    Private Sub mnu2BANCOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2BANCOS.Click
        Abre_Form(frmBANCOS)
    End Sub

    Private Sub mnu2CONTAS_CORRENTES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2CONTAS_CORRENTES.Click
        Abre_Form(frmCONTAS_CORRENTES)
    End Sub

    Private Sub mnu2SERVICOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2SERVICOS.Click
        Abre_Form(frmSERVICOS)
    End Sub

    Private Sub mnu2CONTAS_RECEBER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2CONTAS_RECEBER.Click
        Abre_Form(frmCONTAS_RECEBER)
    End Sub

    Private Sub mnu2GERAR_CONTAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2GERAR_CONTAS.Click
        Abre_Form(frmGERAR_CONTAS_RECEBER)
    End Sub

    Private Sub mnu2REL_CONTAS_RECEBER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2REL_CONTAS_RECEBER.Click
        Abre_Form(frmREL_CONTAS_RECEBER)
    End Sub

    Private Sub mnu2REL_CONTAS_RECEBER_ATRASO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2REL_CONTAS_RECEBER_ATRASO.Click
        Abre_Form(frmREL_CONTAS_REC_ATRASO)
    End Sub

    Private Sub mnu3LAYOUTS_BOLETOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3LAYOUTS_BOLETOS.Click
        Abre_Form(frmBOLETOS_LAYOUTS)
    End Sub

    Private Sub mnu2TURMAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2TURMAS.Click
        Abre_Form(frmTURMA)
    End Sub

    Private Sub BoletosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoletosToolStripMenuItem.Click
        Abre_Form(frmBOLETOS)
    End Sub

    Private Sub mnu2ETIQUETAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2ETIQUETAS.Click
        Abre_Form(frmETIQUETAS)
    End Sub

    Private Sub mnu2FICHA_INSCRICAO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2FICHA_INSCRICAO.Click
        Abre_Form(frmCONFIG_FICHA_INSCRICAO)
    End Sub

    Private Sub mnu2CONTAS_PAGAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2CONTAS_PAGAR.Click
        Abre_Form(frmCONTAS_PAGAR)
    End Sub

    Private Sub mnu3REL_CONTAS_PAGAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3REL_CONTAS_PAGAR.Click
        Abre_Form(frmREL_CONTAS_PAGAR)
    End Sub

    Private Sub mnu3REL_FLUXO_CAIXA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3REL_FLUXO_CAIXA.Click
        Abre_Form(frmREL_FLUXO_CAIXA)
    End Sub

    ''' <summary>
    ''' Acts for administrators only. It reports the running version, asks ServicosOnline whether an
    ''' update should be installed, and on a Yes stores the path it received and closes the main
    ''' window.
    ''' </summary>
    Public Sub TestaBaixarAtualizacao()
        Dim usuarioAtual As Usuarios.stuUSUARIOS = DLLSessao.DadosUsuario
        If usuarioAtual.Administrador = False Then
            Exit Sub
        End If

        Dim atualizar As New ServicosOnline(DLLSessao)
        Dim caminho As String = String.Empty

        Dim assVersao As Version = My.Application.Info.Version
        atualizar.InformaVersao(assVersao.Major.ToString, assVersao.Minor.ToString, assVersao.Build.ToString)
        assVersao = Nothing

        ' caminho starts empty and is handed to VerificaInstalarAtualizacao. Whatever it holds
        ' afterwards is what gets stored when the user accepts.
        If atualizar.VerificaInstalarAtualizacao(caminho) Then
            If MsgBox(DLLSessao.TraduzPalavra("Deseja instalar a atualização do sistema agora?", False, False), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Set before Close so the value is already in place while the window shuts down.
                caminho_atualizacao = caminho
                ' This close goes through frmPRINCIPAL_FormClosing unless TestaRegistro already
                ' detached that handler from this instance.
                Me.Close()
            End If
        End If

        atualizar = Nothing
    End Sub

    Private Sub mnu3AT_AUTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3AT_AUTO.Click
        Abre_Form(frmSO_AT_AUTOMATICAS)
    End Sub

    Private Sub mnu3_BAC_REMOTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3_BAC_REMOTO.Click
        Abre_Form(frmSO_BACKUP_REMOTO)
    End Sub

    ''' <summary>
    ''' Shows the backup-error notice to an administrator when the "BackupErro" setting is exactly
    ''' "True". For non-administrators the flag is left untouched, so it can still be reported at a
    ''' later administrator login.
    ''' </summary>
    Private Sub TestaErroBackup()
        Dim usuarioAtual As Usuarios.stuUSUARIOS = DLLSessao.DadosUsuario
        If usuarioAtual.Administrador = False Then
            Exit Sub
        End If

        If DLLSessao.LerConfig("BackupErro") = "True" Then
            ' The flag is cleared before the notice opens, so each recorded error is reported once
            ' even if opening the form fails.
            DLLSessao.SalvarConfig("BackupErro", "")
            Abre_Form(frmAVISO_ERRO_BACKUP)
        End If
    End Sub

    Private Sub mnu3RESTRI_CADASTROS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3RESTRI_CADASTROS.Click
        Abre_Form(frmRESTRI_CADASTRO)
    End Sub

    Private Sub mnu2FICHA_ANAMNESE_QUESTOES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2FICHA_ANAMNESE_QUESTOES.Click
        Abre_Form(frmFICHA_ANAMNESE_QUESTOES)
    End Sub

    Private Sub mnu2AVISOS_SISTEMA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2AVISOS_SISTEMA.Click
        Abre_Form(frmCONFIG_AVISOS)
    End Sub

    Private Sub mnu3VISU_ACESSOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3VISU_ACESSOS.Click
        ' CaminhoApp is joined without adding a separator, here and in the help handler, so it is
        ' expected to end with one.
        Dim caminho As String = DLLSessao.CaminhoApp & "VisuAcademiaNet.exe"

        ' The file's existence is checked up front, so a missing viewer gets a translated message
        ' instead of an exception from Process.Start.
        If IO.File.Exists(caminho) = False Then
            MsgBox(DLLSessao.TraduzPalavra("Visualizador de acessos não encontrado", False, False) & ".", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Process.Start(caminho)
    End Sub

    Private Sub mnu2MOV_AGENDA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2MOV_AGENDA.Click
        Abre_Form(frmAGENDA)
    End Sub

    Private Sub mnu3ULTIMO_ACESSO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu3ULTIMO_ACESSO.Click
        Abre_Form(frmREL_ULTIMO_ACESSO)
    End Sub

    ''' <summary>
    ''' The image's Tag is turned into a string and handed to ProcessaClickPropaganda, which decides
    ''' what the click does.
    ''' </summary>
    Private Sub imgPROPAGANDA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgPROPAGANDA.Click
        ProcessaClickPropaganda(imgPROPAGANDA.Tag.ToString())
    End Sub

    ''' <summary>
    ''' Looks up an open MDI child by its Name property, not by its type. If two children share a
    ''' Name, the first one in MdiChildren order is returned, and Nothing comes back when none
    ''' matches.
    ''' </summary>
    Public Function RetornaFormAberto(ByVal nome As String) As Form
        For Each form As Form In Me.MdiChildren
            If form.Name = nome Then
                Return form
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Like the other menu handlers, this only opens the form through Abre_Form. Any rule about
    ''' duplicate or already-open windows is applied there.
    ''' </summary>
    Private Sub mnu4LIBCATRACA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu4LIBCATRACA.Click
        Abre_Form(frmLIBERA_CATRACA)
    End Sub

    Private Sub mnu2AVISOS_EMAILS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2AVISOS_EMAILS.Click
        Abre_Form(frmCONFIG_AVISOS_EMAIL)
    End Sub

    Private Sub mnu2EXERCICIOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2EXERCICIOS.Click
        Abre_Form(frmEXERCICIOS)
    End Sub

    Private Sub mnu2FICHA_AVALIACAO_QUESTOES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2FICHA_AVALIACAO_QUESTOES.Click
        Abre_Form(frmFICHA_AVALIACAO_QUESTOES)
    End Sub

    ''' <summary>
    ''' The last of the menu handlers. It passes the report form's default instance to Abre_Form,
    ''' the same way the earlier report entries do.
    ''' </summary>
    Private Sub mnu2REL_CHEQUES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2REL_CHEQUES.Click
        Abre_Form(frmREL_CHEQUES)
    End Sub
End Class
