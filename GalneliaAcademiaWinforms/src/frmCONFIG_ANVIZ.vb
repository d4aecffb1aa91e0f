Imports Galnelia.Comum

Public Class frmCONFIG_ANVIZ

#Region "VARIÁVEIS PRIVADAS"
    ''' <summary>
    ''' Filled by AbreConfiguracoes and passed to RecebeStatusEquipamento, so that method must run
    ''' before the status button is used.
    ''' </summary>
    Private dadosEquipamento As Comum.Equipamentos.stuEQUIPAMENTO
#End Region

#Region "STATUS EQUIPAMENTO"
    Private Sub btnRECEBER_STATUS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRECEBER_STATUS.Click
        ' The buttons are disabled so another request or closing the form cannot start while the
        ' worker thread runs.
        pnlCOMUNICANDO.Visible = True
        btnRECEBER_STATUS.Enabled = False
        btnFECHAR.Enabled = False
        btnCONCLUIR.Enabled = False

        ' ****************** RECEBE O STATUS DO EQUIPAMENTO ********************
        Dim MeuThread As New System.Threading.Thread(AddressOf Receber)
        MeuThread.Start()
        ' The UI thread pumps messages instead of calling Join, because Receber uses Me.Invoke and
        ' would otherwise wait forever for the blocked UI thread.
        While MeuThread.IsAlive = True
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        ' ****************** RECEBE O STATUS DO EQUIPAMENTO ********************

        pnlCOMUNICANDO.Visible = False
        btnRECEBER_STATUS.Enabled = True
        btnFECHAR.Enabled = True
        btnCONCLUIR.Enabled = True
    End Sub

    Private Sub Receber()
        Dim tabela As New DataTable
        Dim objEquipamento As New Anviz(DLLSessao)
        Dim resposta As Comum.stuRESPOSTA_OFFLINE = Nothing
        ' The grid is cleared first, so a failed request leaves it empty rather than showing old
        ' status.
        Me.Invoke(Sub() dgvGRADE.DataSource = Nothing)

        resposta = objEquipamento.RecebeStatusEquipamento(dadosEquipamento, tabela)
        ' On a communication error the message is shown and the grid stays empty.
        If resposta.ErroComunicacao Then
            MsgBox(resposta.MensagemErro, MsgBoxStyle.Critical)
            Exit Sub
        End If

        Me.Invoke(Sub() dgvGRADE.DataSource = tabela)
    End Sub
#End Region

#Region "GERAL"
    Private Sub frmCONFIG_ANVIZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
    End Sub

    Private Sub AjustaTela()
        DLLSessao.TraduzTela(Me, Nothing)
        CentralizaObjeto(pnlCOMUNICANDO, Me)
    End Sub

    Public Sub AbreConfiguracoes(ByVal equipamentoId As Integer)
        Dim objEquip As New Comum.Equipamentos(DLLSessao)
        ' Looks up the equipment by id and stores it in dadosEquipamento for later status
        ' requests.
        objEquip.LocalizarEquipamento(equipamentoId, dadosEquipamento)
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        Me.Close()
    End Sub
#End Region

End Class
