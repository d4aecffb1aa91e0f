Imports Galnelia.ControlsNet

Partial Public Class frmH7XCONFIG
    Inherits System.Windows.Forms.Form

#Region "Declaracoes"

    ''' <summary>
    ''' Equipment record passed to LocalizarEquipamento in AbreConfiguracoes, just before
    ''' CarregaDados runs.
    ''' </summary>
    Private Config As New Galnelia.Comum.Equipamentos.stuEQUIPAMENTO

#Region "Objetos de conexao p/ DLL's"

    ''' <summary>
    ''' Created with DLLSessao during construction, before the constructor body runs; WithEvents
    ''' lets Handles clauses bind to its events.
    ''' </summary>
    Private WithEvents objH7X As New Galnelia.Comum.Henry7x(DLLSessao)

#End Region

#End Region

    Private Sub Exibe_Format(ByVal texto As String)

        txtFORMAT_MSG.Text = texto
        ' The panel is shown at a fixed point rather than centred like pnlPROCESSANDO.
        pnlFORMAT_MSG.Location = New System.Drawing.Point(200, 200)
        pnlFORMAT_MSG.Visible = True

    End Sub

    Private Sub CONTROLE_Ativar(ByVal Controle As System.Windows.Forms.Control, ByVal acao As Boolean)
        Controle.Enabled = acao
    End Sub

    Private Sub pnlREGISTROSOFF_Ativar(ByVal acao As Boolean)
        pnlREGISTROSOFF.Visible = acao
    End Sub

    Private Sub pnlPROCESSANDO_Ativar(ByVal visivel As Boolean, ByVal mensagem As String)
        pnlPROCESSANDO.Visible = visivel
        lblPROC_AVISO.Text = mensagem
        ' Hiding the panel leaves cmdCANCELAR's enabled state as it was.
        If visivel Then cmdCANCELAR.Enabled = True
    End Sub

    Public Sub New(ByVal UsandoOrionCR As Boolean)

        InitializeComponent()

        lblORION_CR.Visible = UsandoOrionCR
        pnlREGISTROSOFF.Location = New System.Drawing.Point(255, 31)
        CentralizaObjeto(pnlPROCESSANDO, Me)

        'Mensagens em relação a sincronismo entre o GPRS e o servidor.

        sMsg_NaoSincronizado = DLLSessao.TraduzPalavra("Aguarde a sincronização entre o software e o equipamento.", False, False)
        sMsg_Sincronizado = DLLSessao.TraduzPalavra("Software e equipamentos sincronizados.", False, False)

        pnlSINCRO_GPRS.Location = New System.Drawing.Point(355, 361)
        pnlSINCRO_GPRS.Visible = False

    End Sub

    ''' <summary>
    ''' Returns True only when pnlREGISTROSOFF is visible and the selected digit index differs from
    ''' ultimos_digitos_configurado, e.g. visible, configured 2, selected 3 gives True; otherwise,
    ''' or on any exception, the default False is returned.
    ''' </summary>
    Private Function BloquearEnvioDigitos() As Boolean

        Try
            If pnlREGISTROSOFF.Visible = True Then
                If cboDIGITOS.SelectedIndex <> Me.ultimos_digitos_configurado Then
                    BloquearEnvioDigitos = True
                End If
            End If
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Combos and tabs are prepared first, then Config is looked up by ID, then CarregaDados runs.
    ''' </summary>
    Public Sub AbreConfiguracoes(ByVal IDEquipamento As Integer)
        Enche_combos()
        ExibeGuias()
        Dim objEQUIP As New Galnelia.Comum.Equipamentos(DLLSessao)
        objEQUIP.LocalizarEquipamento(IDEquipamento, Config)
        CarregaDados()
    End Sub
End Class
