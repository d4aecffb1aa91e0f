' Edits a per-sensor configuration for one equipment record, with 24 sensors, each having a
' normal-state combo and two process combos (activate and deactivate). On load, the state combos
' get a fixed two-item list, and the 48 process combos are filled from the processos table with an
' extra "<Nenhum>" entry. Each of the 48 add buttons opens the process registration dialog,
' refills every process combo and selects the new process in the matching combo. Concluding copies
' all selections into stuConfiguracoes, converts it to text through CommboxMIO and saves it under
' mID_EQUIP.
Imports Galnelia.ControlsNet
Imports Galnelia.Comum
Imports Galnelia.Comum.CommboxMIO

Partial Public Class frmCONFIG_COMMBOX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both steps look up controls by name, so designer names must follow the cboESTADOnn and cmbnn
    ''' patterns.
    ''' </summary>
    Private Sub frmCommbox_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
        EncheCombos()
    End Sub

    Private Sub cmdCONCLUIR_Click(sender As System.Object, e As System.EventArgs) Handles cmdCONCLUIR.Click
        Dim oConfig As stuConfiguracoes
        Dim xCONFIGURACOES As String
        Dim oCommbox As New CommboxMIO
        Dim oEQUIP_ESPECIAIS As New EquipamentosEspeciais(DLLSessao)

        ' EstadoNormal stores the position in the list set by AjustaTela: 0 is "Desativado" and 1
        ' is "Ativado". The process fields store the bound id, where 0 means "<Nenhum>". Sensor n
        ' uses cmb(2n-1) to activate and cmb(2n) to deactivate, so sensor 7 uses cmb13 and cmb14.
        oConfig.Sensor1_EstadoNormal = cboESTADO01.SelectedIndex
        oConfig.Sensor1ProcessoAtivar = cmb01.SelectedValue
        oConfig.Sensor1ProcessoDesativar = cmb02.SelectedValue

        oConfig.Sensor2_EstadoNormal = cboESTADO02.SelectedIndex
        oConfig.Sensor2ProcessoAtivar = cmb03.SelectedValue
        oConfig.Sensor2ProcessoDesativar = cmb04.SelectedValue

        oConfig.Sensor3_EstadoNormal = cboESTADO03.SelectedIndex
        oConfig.Sensor3ProcessoAtivar = cmb05.SelectedValue
        oConfig.Sensor3ProcessoDesativar = cmb06.SelectedValue

        oConfig.Sensor4_EstadoNormal = cboESTADO04.SelectedIndex
        oConfig.Sensor4ProcessoAtivar = cmb07.SelectedValue
        oConfig.Sensor4ProcessoDesativar = cmb08.SelectedValue

        oConfig.Sensor5_EstadoNormal = cboESTADO05.SelectedIndex
        oConfig.Sensor5ProcessoAtivar = cmb09.SelectedValue
        oConfig.Sensor5ProcessoDesativar = cmb10.SelectedValue

        oConfig.Sensor6_EstadoNormal = cboESTADO06.SelectedIndex
        oConfig.Sensor6ProcessoAtivar = cmb11.SelectedValue
        oConfig.Sensor6ProcessoDesativar = cmb12.SelectedValue

        oConfig.Sensor7_EstadoNormal = cboESTADO07.SelectedIndex
        oConfig.Sensor7ProcessoAtivar = cmb13.SelectedValue
        oConfig.Sensor7ProcessoDesativar = cmb14.SelectedValue

        oConfig.Sensor8_EstadoNormal = cboESTADO08.SelectedIndex
        oConfig.Sensor8ProcessoAtivar = cmb15.SelectedValue
        oConfig.Sensor8ProcessoDesativar = cmb16.SelectedValue

        oConfig.Sensor9_EstadoNormal = cboESTADO09.SelectedIndex
        oConfig.Sensor9ProcessoAtivar = cmb17.SelectedValue
        oConfig.Sensor9ProcessoDesativar = cmb18.SelectedValue

        oConfig.Sensor10_EstadoNormal = cboESTADO10.SelectedIndex
        oConfig.Sensor10ProcessoAtivar = cmb19.SelectedValue
        oConfig.Sensor10ProcessoDesativar = cmb20.SelectedValue

        oConfig.Sensor11_EstadoNormal = cboESTADO11.SelectedIndex
        oConfig.Sensor11ProcessoAtivar = cmb21.SelectedValue
        oConfig.Sensor11ProcessoDesativar = cmb22.SelectedValue

        oConfig.Sensor12_EstadoNormal = cboESTADO12.SelectedIndex
        oConfig.Sensor12ProcessoAtivar = cmb23.SelectedValue
        oConfig.Sensor12ProcessoDesativar = cmb24.SelectedValue


        oConfig.Sensor13_EstadoNormal = cboESTADO13.SelectedIndex
        oConfig.Sensor13ProcessoAtivar = cmb25.SelectedValue
        oConfig.Sensor13ProcessoDesativar = cmb26.SelectedValue

        oConfig.Sensor14_EstadoNormal = cboESTADO14.SelectedIndex
        oConfig.Sensor14ProcessoAtivar = cmb27.SelectedValue
        oConfig.Sensor14ProcessoDesativar = cmb28.SelectedValue

        oConfig.Sensor15_EstadoNormal = cboESTADO15.SelectedIndex
        oConfig.Sensor15ProcessoAtivar = cmb29.SelectedValue
        oConfig.Sensor15ProcessoDesativar = cmb30.SelectedValue

        oConfig.Sensor16_EstadoNormal = cboESTADO16.SelectedIndex
        oConfig.Sensor16ProcessoAtivar = cmb31.SelectedValue
        oConfig.Sensor16ProcessoDesativar = cmb32.SelectedValue

        oConfig.Sensor17_EstadoNormal = cboESTADO17.SelectedIndex
        oConfig.Sensor17ProcessoAtivar = cmb33.SelectedValue
        oConfig.Sensor17ProcessoDesativar = cmb34.SelectedValue

        oConfig.Sensor18_EstadoNormal = cboESTADO18.SelectedIndex
        oConfig.Sensor18ProcessoAtivar = cmb35.SelectedValue
        oConfig.Sensor18ProcessoDesativar = cmb36.SelectedValue

        oConfig.Sensor19_EstadoNormal = cboESTADO19.SelectedIndex
        oConfig.Sensor19ProcessoAtivar = cmb37.SelectedValue
        oConfig.Sensor19ProcessoDesativar = cmb38.SelectedValue

        oConfig.Sensor20_EstadoNormal = cboESTADO20.SelectedIndex
        oConfig.Sensor20ProcessoAtivar = cmb39.SelectedValue
        oConfig.Sensor20ProcessoDesativar = cmb40.SelectedValue

        oConfig.Sensor21_EstadoNormal = cboESTADO21.SelectedIndex
        oConfig.Sensor21ProcessoAtivar = cmb41.SelectedValue
        oConfig.Sensor21ProcessoDesativar = cmb42.SelectedValue

        oConfig.Sensor22_EstadoNormal = cboESTADO22.SelectedIndex
        oConfig.Sensor22ProcessoAtivar = cmb43.SelectedValue
        oConfig.Sensor22ProcessoDesativar = cmb44.SelectedValue

        oConfig.Sensor23_EstadoNormal = cboESTADO23.SelectedIndex
        oConfig.Sensor23ProcessoAtivar = cmb45.SelectedValue
        oConfig.Sensor23ProcessoDesativar = cmb46.SelectedValue

        oConfig.Sensor24_EstadoNormal = cboESTADO24.SelectedIndex
        oConfig.Sensor24ProcessoAtivar = cmb47.SelectedValue
        oConfig.Sensor24ProcessoDesativar = cmb48.SelectedValue

        ' cboModelo is not filled anywhere in this class, so its items come from elsewhere.
        oConfig.Modelo = cboModelo.SelectedIndex

        xCONFIGURACOES = oCommbox.RetornaStringConfig(oConfig)

        ' If saving throws, the exception leaves the handler before Me.Close, so the form stays
        ' open.
        oEQUIP_ESPECIAIS.SalvaConfig(mID_EQUIP, xCONFIGURACOES)

        Me.Close()
    End Sub

    ''' <summary>
    ''' A single handler serves all 48 buttons. It pairs each button with a combo by its last two
    ''' characters, so btn07 maps to cmb07. Every button therefore needs a two-digit suffix and a
    ''' combo with the same suffix.
    ''' </summary>
    Private Sub btnADD_PROCESSO_Click(sender As System.Object, e As System.EventArgs) Handles btn46.Click, btn48.Click, btn47.Click, btn45.Click, btn32.Click, btn31.Click, btn10.Click, btn09.Click, btn28.Click, btn27.Click, btn42.Click, btn41.Click, btn44.Click, btn43.Click, btn06.Click, btn05.Click, btn04.Click, btn03.Click, btn14.Click, btn13.Click, btn12.Click, btn11.Click, btn22.Click, btn21.Click, btn20.Click, btn19.Click, btn36.Click, btn35.Click, btn34.Click, btn33.Click, btn02.Click, btn01.Click, btn40.Click, btn39.Click, btn38.Click, btn37.Click, btn16.Click, btn15.Click, btn18.Click, btn17.Click, btn30.Click, btn29.Click, btn26.Click, btn25.Click, btn24.Click, btn23.Click, btn08.Click, btn07.Click
        Dim combo As String
        combo = CType(sender, secFLATBOTAO).Name
        combo = "cmb" + combo.Substring(combo.Length - 2, 2)
        ' Passing True to Find also searches nested containers, so combos inside panels or group
        ' boxes are found.
        AdicionarProcesso(Me.Controls.Find(combo, True)(0))
    End Sub

    ''' <summary>
    ''' If the dialog is cancelled, every combo is left as it was. On OK, all combos are reloaded so
    ''' the new process appears in each, and only the combo that asked for it gets the new id
    ''' selected.
    ''' </summary>
    Private Sub AdicionarProcesso(ByRef cmb As Galnelia.ControlsNet.secCOMBOBOX)

        Dim f As New frmPROCESSOS_DADOS()
        f.NaoAtualizarTelaCadastro()

        If (f.ShowDialog() = DialogResult.OK) Then
            EncheCombos()
            Procura_Item_Combo(cmb, f.ProcessoID.ToString())
        End If
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is disposed
        ' here explicitly.
        f.Dispose()

    End Sub

    Private Sub EncheCombos()

        Dim novaLinha As DataRow
        Dim dt As DataTable
        Dim oConsultas As New Comum.Consultas(DLLSessao)
        Dim indice As Integer

        ' Only id and descricao are selected, in that order. Procura_Item_Combo depends on id
        ' being column 0.
        dt = oConsultas.RetornaTabela("select id, descricao from processos order by descricao", 0, False)

        novaLinha = dt.NewRow()
        novaLinha("id") = 0
        novaLinha("descricao") = "<Nenhum>"
        ' The row is inserted after sorting, so "<Nenhum>" with id 0 always stays first.
        ' AtualizaCombo falls back to this row.
        dt.Rows.InsertAt(novaLinha, 0)


        For indice = 1 To 48
            ' indice.ToString("00") builds cmb01 through cmb48. Names that are not found are
            ' skipped instead of raising an error.
            If (Me.Controls.Find("cmb" + indice.ToString("00"), True).Length <> 0) Then
                AtualizaCombo(Me.Controls.Find("cmb" + indice.ToString("00"), True)(0), dt)
            End If
        Next

        dt = Nothing
        oConsultas = Nothing
        novaLinha = Nothing
    End Sub

    ''' <summary>
    ''' Compares column 0 of each bound row, the process id, as text with xTEXTO. It selects the
    ''' first match and returns True. With no match, the selection stays at -1 and it returns False.
    ''' For example, adding process 12 finds the row whose id text is "12".
    ''' </summary>
    Public Function Procura_Item_Combo(ByRef xCOMBO As Galnelia.ControlsNet.secCOMBOBOX, xTEXTO As String) As Boolean
        Dim loop1 As Integer
        Dim Results As Boolean
        Dim MyItemView As DataRowView


        ' Clearing the selection first means a miss leaves nothing selected rather than the old
        ' choice.
        xCOMBO.SelectedIndex = -1

        For loop1 = 0 To xCOMBO.Items.Count - 1
            MyItemView = xCOMBO.Items(loop1)
            If MyItemView.Row(0).ToString = xTEXTO Then
                xCOMBO.SelectedIndex = loop1
                Results = True
                Exit For
            End If
        Next

        Return Results
    End Function

    ''' <summary>
    ''' Keeps the user's choice across a reload by matching the displayed description, not the id.
    ''' If the text is not found, as on the first load or after a rename, it selects index 0, which
    ''' is "&lt;Nenhum&gt;".
    ''' </summary>
    Private Sub AtualizaCombo(ByRef combo As Galnelia.ControlsNet.secCOMBOBOX, ByRef dt As DataTable)


        With combo
            Dim selecionado As String

            selecionado = .Text

            .DataSource = Nothing
            ' Each combo gets its own copy of the table. Combos bound to one shared source in the
            ' same binding context share a current position, so changing one would change them
            ' all.
            .DataSource = dt.Copy()
            .ValueMember = "id"
            .DisplayMember = "descricao"

            ' When two processes have the same description, the exact-text match picks the first
            ' one in sort order.
            .SelectedIndex = .FindStringExact(selecionado)

            If .SelectedIndex = -1 Then
                .SelectedIndex = 0
            End If
        End With

    End Sub

    ''' <summary>
    ''' Fills cboESTADO01 to cboESTADO24 and defaults each to "Desativado". Indexing the result of
    ''' Find with (0) requires all 24 combos to exist.
    ''' </summary>
    Private Sub AjustaTela()

        Dim itens() As String = {"Desativado", "Ativado"}
        Dim cmb As Galnelia.ControlsNet.secCOMBOBOX

        For i As Integer = 1 To 24
            cmb = Me.Controls.Find("cboESTADO" + i.ToString("00"), True)(0)
            ' Cloning gives each combo its own array, so each has a separate data source and keeps
            ' its own selection.
            cmb.DataSource = itens.Clone
            cmb.SelectedIndex = 0
            cmb = Nothing
        Next
    End Sub

End Class
