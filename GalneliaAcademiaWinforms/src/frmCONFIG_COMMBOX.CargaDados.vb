' Loads a stored configuration for one equipment record into an editing form, and shows only the
' sensor tabs its model uses. RecebeDados fetches the configuration text by equipment ID and
' parses it into a structure with CommboxMIO. It then fills 24 normal-state combos and 48 action
' combos, and sets the model combo last. When the model index changes,
' cboModelo_SelectedIndexChanged maps the model to a sensor count and calls RemoveTabs, which
' rebuilds the tab strip from the form's TabPage fields. Cancelling only closes the form, and
' nothing here writes the configuration back.
Partial Public Class frmCONFIG_COMMBOX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The combos must already hold their item lists. Assigning a SelectedIndex outside a combo's
    ''' item range throws, so a stored value beyond the list stops loading partway, and the combos
    ''' filled before it keep their new values.
    ''' </summary>
    Public Sub RecebeDados(ByVal IDEquipamento As Integer)

        ' Keeps the equipment ID on the form, so other members of the class can refer to the
        ' record being edited.
        mID_EQUIP = IDEquipamento

        Dim StrCfg As String
        Dim oEQUIP_ESPECIAIS As New Galnelia.Comum.EquipamentosEspeciais(DLLSessao)
        ' The whole configuration comes back as one string, and every per-sensor value below comes
        ' from parsing it once rather than from separate lookups.
        StrCfg = oEQUIP_ESPECIAIS.RetornaConfig(IDEquipamento)
        Dim oCommbox As Galnelia.Comum.CommboxMIO
        Dim mCFG As Galnelia.Comum.CommboxMIO.stuConfiguracoes
        oCommbox = New Galnelia.Comum.CommboxMIO
        mCFG = oCommbox.RetornaEstruturaConfig(StrCfg)

        'Estados Normais
        cboESTADO01.SelectedIndex = mCFG.Sensor1_EstadoNormal
        ' Sensor n's normal state goes to the matching cboESTADO combo by position, and the stored
        ' number is used directly as the item index.
        cboESTADO02.SelectedIndex = mCFG.Sensor2_EstadoNormal
        cboESTADO03.SelectedIndex = mCFG.Sensor3_EstadoNormal
        cboESTADO04.SelectedIndex = mCFG.Sensor4_EstadoNormal
        cboESTADO05.SelectedIndex = mCFG.Sensor5_EstadoNormal
        cboESTADO06.SelectedIndex = mCFG.Sensor6_EstadoNormal
        cboESTADO07.SelectedIndex = mCFG.Sensor7_EstadoNormal
        cboESTADO08.SelectedIndex = mCFG.Sensor8_EstadoNormal
        cboESTADO09.SelectedIndex = mCFG.Sensor9_EstadoNormal
        cboESTADO10.SelectedIndex = mCFG.Sensor10_EstadoNormal
        cboESTADO11.SelectedIndex = mCFG.Sensor11_EstadoNormal
        cboESTADO12.SelectedIndex = mCFG.Sensor12_EstadoNormal
        cboESTADO13.SelectedIndex = mCFG.Sensor13_EstadoNormal
        cboESTADO14.SelectedIndex = mCFG.Sensor14_EstadoNormal
        cboESTADO15.SelectedIndex = mCFG.Sensor15_EstadoNormal
        cboESTADO16.SelectedIndex = mCFG.Sensor16_EstadoNormal
        cboESTADO17.SelectedIndex = mCFG.Sensor17_EstadoNormal
        cboESTADO18.SelectedIndex = mCFG.Sensor18_EstadoNormal
        cboESTADO19.SelectedIndex = mCFG.Sensor19_EstadoNormal
        cboESTADO20.SelectedIndex = mCFG.Sensor20_EstadoNormal
        cboESTADO21.SelectedIndex = mCFG.Sensor21_EstadoNormal
        cboESTADO22.SelectedIndex = mCFG.Sensor22_EstadoNormal
        cboESTADO23.SelectedIndex = mCFG.Sensor23_EstadoNormal
        cboESTADO24.SelectedIndex = mCFG.Sensor24_EstadoNormal

        'Ações
        Procura_Item_Combo(cmb01, mCFG.Sensor1ProcessoAtivar.ToString)
        ' Each sensor has a pair of action combos: sensor n uses cmb(2n-1) for activation and
        ' cmb(2n) for deactivation, so sensor 3 maps to cmb05 and cmb06. The stored values are
        ' passed on as text.
        Procura_Item_Combo(cmb02, mCFG.Sensor1ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb03, mCFG.Sensor2ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb04, mCFG.Sensor2ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb05, mCFG.Sensor3ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb06, mCFG.Sensor3ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb07, mCFG.Sensor4ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb08, mCFG.Sensor4ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb09, mCFG.Sensor5ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb10, mCFG.Sensor5ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb11, mCFG.Sensor6ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb12, mCFG.Sensor6ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb13, mCFG.Sensor7ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb14, mCFG.Sensor7ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb15, mCFG.Sensor8ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb16, mCFG.Sensor8ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb17, mCFG.Sensor9ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb18, mCFG.Sensor9ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb19, mCFG.Sensor10ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb20, mCFG.Sensor10ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb21, mCFG.Sensor11ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb22, mCFG.Sensor11ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb23, mCFG.Sensor12ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb24, mCFG.Sensor12ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb25, mCFG.Sensor13ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb26, mCFG.Sensor13ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb27, mCFG.Sensor14ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb28, mCFG.Sensor14ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb29, mCFG.Sensor15ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb30, mCFG.Sensor15ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb31, mCFG.Sensor16ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb32, mCFG.Sensor16ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb33, mCFG.Sensor17ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb34, mCFG.Sensor17ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb35, mCFG.Sensor18ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb36, mCFG.Sensor18ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb37, mCFG.Sensor19ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb38, mCFG.Sensor19ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb39, mCFG.Sensor20ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb40, mCFG.Sensor20ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb41, mCFG.Sensor21ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb42, mCFG.Sensor21ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb43, mCFG.Sensor22ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb44, mCFG.Sensor22ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb45, mCFG.Sensor23ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb46, mCFG.Sensor23ProcessoDesativar.ToString)

        Procura_Item_Combo(cmb47, mCFG.Sensor24ProcessoAtivar.ToString)
        Procura_Item_Combo(cmb48, mCFG.Sensor24ProcessoDesativar.ToString)

        'Modelo
        cboModelo.SelectedIndex = mCFG.Modelo

    End Sub

    Private Sub cmdCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCANCELAR.Click
        ' Closes the form without reading any combo back, so changes made here are not stored.
        Me.Close()
    End Sub

    Private Sub cboModelo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboModelo.SelectedIndexChanged

        ' Maps the model index to how many sensor tabs stay visible: 0 keeps 1, 1 and 3 keep 4,
        ' and 2, 4 and 5 keep 8, while 6 keeps 24. Any other index, including -1 when nothing is
        ' selected, falls back to 1.
        Select Case cboModelo.SelectedIndex
            Case 0
                RemoveTabs(1)
            Case 1
                RemoveTabs(4)
            Case 3
                RemoveTabs(4)
            Case 2
                RemoveTabs(8)
            Case 4
                RemoveTabs(8)
            Case 5
                RemoveTabs(8)
            Case 6
                RemoveTabs(24)
            Case Else
                RemoveTabs(1)
        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the tab strip instead of hiding pages. The sensor pages are held in form fields, so
    ''' a removed page keeps its controls and their selections and can be added back later.
    ''' </summary>
    Private Sub RemoveTabs(ByVal NumSensoresManter As Integer)

        ' VB evaluates the loop bound once, at the start. With 5 tabs the loop runs 4 times, each
        ' pass removing the current last page, which leaves only the first tab. With a single tab
        ' it does not run at all.
        For i As Integer = 1 To TabControl1.TabCount - 1
            TabControl1.TabPages.RemoveAt(TabControl1.TabCount - 1)
        Next

        ' Pages come back in fixed blocks, giving 1, 4, 8 or 24 sensor pages from TabPage2 onward
        ' and always in the same order. A count between thresholds rounds down, so 6 keeps 4
        ' pages, and 0 or less keeps none.
        If NumSensoresManter > 0 Then TabControl1.TabPages.Add(TabPage2)
        If NumSensoresManter > 3 Then
            TabControl1.TabPages.Add(TabPage3)
            TabControl1.TabPages.Add(TabPage4)
            TabControl1.TabPages.Add(TabPage5)
        End If
        If NumSensoresManter > 7 Then
            TabControl1.TabPages.Add(TabPage6)
            TabControl1.TabPages.Add(TabPage7)
            TabControl1.TabPages.Add(TabPage8)
            TabControl1.TabPages.Add(TabPage9)
        End If
        ' Only a count above 23 brings back TabPage10 through TabPage25, making 24 sensor pages
        ' after the first tab.
        If NumSensoresManter > 23 Then
            TabControl1.TabPages.Add(TabPage10)
            TabControl1.TabPages.Add(TabPage11)
            TabControl1.TabPages.Add(TabPage12)
            TabControl1.TabPages.Add(TabPage13)
            TabControl1.TabPages.Add(TabPage14)
            TabControl1.TabPages.Add(TabPage15)
            TabControl1.TabPages.Add(TabPage16)
            TabControl1.TabPages.Add(TabPage17)
            TabControl1.TabPages.Add(TabPage18)
            TabControl1.TabPages.Add(TabPage19)
            TabControl1.TabPages.Add(TabPage20)
            TabControl1.TabPages.Add(TabPage21)
            TabControl1.TabPages.Add(TabPage22)
            TabControl1.TabPages.Add(TabPage23)
            TabControl1.TabPages.Add(TabPage24)
            TabControl1.TabPages.Add(TabPage25)
        End If

    End Sub

End Class
