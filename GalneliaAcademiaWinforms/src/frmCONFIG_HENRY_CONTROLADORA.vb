' A dialog edits one equipment's settings for three sensors. Each sensor has a normal state
' (Desativado/Ativado) plus a process to run on open and on close. Load binds the state combos and
' fills all six process combos from the processos table, with a leading "<Nenhum>" row of id 0.
' RecebeDados then reads the stored config string, parses it with HenryPControladora and selects
' matching items. It must run after Load, since AjustaTela resets the state combos to index 0.
' cmdCONCLUIR rebuilds the structure from the combos, serializes it and saves it under the
' received equipment id.
Imports Galnelia.Comum

Public Class frmCONFIG_HENRY_CONTROLADORA

    ''' <summary>
    ''' Equipment id kept from RecebeDados and used by cmdCONCLUIR as the key for saving; it stays 0
    ''' if RecebeDados was never called.
    ''' </summary>
    Private mID_EQUIP As Integer
    Public Sub RecebeDados(ByVal IDEquipamento As Integer)
        mID_EQUIP = IDEquipamento

        Dim stuConfig As HenryPControladora.stuHPC_CONFIG
        Dim StrConfig As String
        Dim clEP As New EquipamentosEspeciais(DLLSessao)
        ' The stored config text for this equipment is parsed below by RetornaEstruturaConfig into
        ' the per-sensor fields.
        StrConfig = clEP.RetornaConfig(IDEquipamento)
        With New HenryPControladora
            stuConfig = .RetornaEstruturaConfig(StrConfig)
        End With


        'primeiro sensor
        cmbESTADO1.SelectedIndex = stuConfig.Sensor1EstadoNormal
        ' The process id is passed as text to pick the combo item with that value; an id of 0
        ' lands on the "<Nenhum>" row added in EncheCombos.
        modPRINCIPAL.Procura_Item_Combo(cmbPROCESSO_ABERTO1, stuConfig.Sensor1ProcessoAtivar.ToString)
        modPRINCIPAL.Procura_Item_Combo(cmbPROCESSO_FECHADO1, stuConfig.Sensor1ProcessoDesativar.ToString)

        'segundo sensor
        cmbESTADO2.SelectedIndex = stuConfig.Sensor2EstadoNormal
        modPRINCIPAL.Procura_Item_Combo(cmbPROCESSO_ABERTO2, stuConfig.Sensor2ProcessoAtivar.ToString)
        modPRINCIPAL.Procura_Item_Combo(cmbPROCESSO_FECHADO2, stuConfig.Sensor2ProcessoDesativar.ToString)

        'terceiro sensor
        cmbESTADO3.SelectedIndex = stuConfig.Sensor3EstadoNormal
        modPRINCIPAL.Procura_Item_Combo(cmbPROCESSO_ABERTO3, stuConfig.Sensor3ProcessoAtivar.ToString)
        modPRINCIPAL.Procura_Item_Combo(cmbPROCESSO_FECHADO3, stuConfig.Sensor3ProcessoDesativar.ToString)
    End Sub

    Private Sub cmdCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub frmCONFIG_HENRY_CONTROLADORA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
        EncheCombos()
    End Sub

    Private Sub AjustaTela()
        ' The array index equals the stored EstadoNormal value, so 0 means Desativado and 1 means
        ' Ativado.
        Dim Items(1) As String
        Items(0) = "Desativado"
        Items(1) = "Ativado"

        With cmbESTADO1
            ' Each combo gets its own array copy so it binds to a separate list and changing one
            ' combo's selection does not move the others.
            .DataSource = Items.Clone
            .SelectedIndex = 0
        End With

        With cmbESTADO2
            .DataSource = Items.Clone
            .SelectedIndex = 0
        End With

        With cmbESTADO3
            .DataSource = Items.Clone
            .SelectedIndex = 0
        End With

    End Sub

    Private Sub EncheCombos()

        'todos possuem dados idênticos para poder apontar com qualquer sensor
        Dim Consulta As New Consultas(DLLSessao)
        Dim DT As DataTable = Consulta.RetornaTabela("select id, descricao from processos order by descricao", 0, False)
        Dim linha As DataRow
        ' A row with id 0 is put at position 0 so index 0 means no process, which is also the
        ' fallback AtualizaCombo uses.
        linha = DT.NewRow()
        linha("id") = 0
        linha("descricao") = "<Nenhum>"
        DT.Rows.InsertAt(linha, 0)

        ' All six combos share one list, so any process can be chosen for any sensor;
        ' AtualizaCombo binds a copy to each.
        AtualizaCombo(cmbPROCESSO_ABERTO1, DT)
        AtualizaCombo(cmbPROCESSO_ABERTO2, DT)
        AtualizaCombo(cmbPROCESSO_ABERTO3, DT)

        AtualizaCombo(cmbPROCESSO_FECHADO1, DT)
        AtualizaCombo(cmbPROCESSO_FECHADO2, DT)
        AtualizaCombo(cmbPROCESSO_FECHADO3, DT)

    End Sub

    Private Sub AtualizaCombo(ByRef combo As Galnelia.ControlsNet.secCOMBOBOX, ByRef dt As DataTable)
        With combo
            ' The shown text is captured before rebinding so a refill keeps the user's choice. If
            ' the text is not found, for example on the first fill, FindStringExact gives -1 and
            ' the selection falls back to index 0.
            Dim TxtSelecionado As String = .Text
            .DataSource = Nothing
            .DataSource = dt.Copy
            .ValueMember = "id"
            .DisplayMember = "descricao"
            .SelectedIndex = .FindStringExact(TxtSelecionado)
            If .SelectedIndex = -1 Then
                .SelectedIndex = 0
            End If
        End With
    End Sub

    Private Sub AdicionarProcesso(ByRef cmb As Galnelia.ControlsNet.secCOMBOBOX)
        Dim Form As New frmPROCESSOS_DADOS
        Form.NaoAtualizarTelaCadastro()

        ' Only on OK are all combos refilled, keeping their current choices, and the new
        ' ProcessoID is selected in the combo tied to the clicked button.
        If Form.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Vamos atualizar os combos com os novos processos
            EncheCombos()
            modPRINCIPAL.Procura_Item_Combo(cmb, Form.ProcessoID.ToString)
        End If
        Form.Dispose()
    End Sub

    Private Sub btnADD_PROCESSO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADD_PROCESSO.Click
        AdicionarProcesso(cmbPROCESSO_ABERTO1)
    End Sub

    Private Sub SecFLATBOTAO1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecFLATBOTAO1.Click
        AdicionarProcesso(cmbPROCESSO_FECHADO1)
    End Sub

    Private Sub SecFLATBOTAO3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecFLATBOTAO3.Click
        AdicionarProcesso(cmbPROCESSO_ABERTO2)
    End Sub

    Private Sub SecFLATBOTAO2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecFLATBOTAO2.Click
        AdicionarProcesso(cmbPROCESSO_FECHADO2)
    End Sub

    Private Sub SecFLATBOTAO5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecFLATBOTAO5.Click
        AdicionarProcesso(cmbPROCESSO_ABERTO3)
    End Sub

    Private Sub SecFLATBOTAO4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecFLATBOTAO4.Click
        AdicionarProcesso(cmbPROCESSO_FECHADO3)
    End Sub

    Private Sub cmdCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCONCLUIR.Click
        With New HenryPControladora
            Dim DLL As New EquipamentosEspeciais(DLLSessao)
            Dim Configuracao As HenryPControladora.stuHPC_CONFIG

            'primeiro sensor
            Configuracao.Sensor1EstadoNormal = cmbESTADO1.SelectedIndex
            ' SelectedValue comes from the "id" column, so "<Nenhum>" stores 0, while the state
            ' fields store the combo index 0 or 1.
            Configuracao.Sensor1ProcessoAtivar = cmbPROCESSO_ABERTO1.SelectedValue
            Configuracao.Sensor1ProcessoDesativar = cmbPROCESSO_FECHADO1.SelectedValue

            'segundo sensor
            Configuracao.Sensor2EstadoNormal = cmbESTADO2.SelectedIndex
            Configuracao.Sensor2ProcessoAtivar = cmbPROCESSO_ABERTO2.SelectedValue
            Configuracao.Sensor2ProcessoDesativar = cmbPROCESSO_FECHADO2.SelectedValue

            'terceiro sensor
            Configuracao.Sensor3EstadoNormal = cmbESTADO3.SelectedIndex
            Configuracao.Sensor3ProcessoAtivar = cmbPROCESSO_ABERTO3.SelectedValue
            Configuracao.Sensor3ProcessoDesativar = cmbPROCESSO_FECHADO3.SelectedValue

            ' The structure is serialized back to text and saved under mID_EQUIP before the dialog
            ' closes.
            DLL.SalvaConfig(mID_EQUIP, .RetornaStringConfig(Configuracao))
        End With
        Me.Close()
    End Sub
End Class
