' Declares the controls of a Windows Forms window: panels, buttons, text boxes, check boxes, combo
' boxes, list boxes, links, numeric spinners and a calendar. A handful of private state fields
' follow at the end. Every control is a Friend WithEvents field, so code anywhere in the assembly
' can reach it by name, and any method of the class can handle its events through a Handles
' clause. Because the class is Partial, these declarations merge at compile time with every other
' declaration of frmCONFIG_ESPECIAIS into a single class derived from Form. Declaring a field here
' only reserves the reference; each one stays Nothing until an instance is assigned to it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCONFIG_ESPECIAIS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents ties Handles clauses to the field rather than to one object. Assigning a new
    ''' control to any of these fields detaches those handlers from the old instance and attaches
    ''' them to the new one. Assigning Nothing leaves the handlers attached to no control. ListBox
    ''' SelectedIndex is -1 while nothing is selected, so reading SelectedItem in that state gives
    ''' Nothing.
    ''' </summary>
    Friend WithEvents lstOPCOES As System.Windows.Forms.ListBox
    ''' <summary>
    ''' The secPANEL fields in this list (pnlGERAIS, pnlCOM_ONLINE, pnlHENRY7X, pnlDVR, pnlEMAIL and
    ''' the rest) are separate containers. Which controls sit inside which panel is set by adding
    ''' them to the panel's Controls collection, not by the order of these declarations.
    ''' </summary>
    Friend WithEvents pnlHUMAM_SMS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents txtSMS_CONTA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlGERAIS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents pnlCOM_ONLINE As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnSALVAR_MSG As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMENSAGEM As Galnelia.ControlsNet.secTEXT
    Friend WithEvents cboTIPO_MSG As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' With ThreeState off a CheckBox only toggles between checked and unchecked. If ThreeState is
    ''' turned on, Checked also reads True in the Indeterminate state, so code that must tell those
    ''' apart has to read CheckState instead.
    ''' </summary>
    Friend WithEvents chkIDENT_AUTO As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtESPECIAL As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlHENRY7X As Galnelia.ControlsNet.secPANEL
    Friend WithEvents txtCAM_KERNEL As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' A LinkLabel raises LinkClicked when its link area is clicked, in addition to Click. A
    ''' Handles clause for the link behaviour should target LinkClicked, and the same applies to
    ''' every LinkLabel field below.
    ''' </summary>
    Friend WithEvents lnkH7X_REGISTRAR As System.Windows.Forms.LinkLabel
    Friend WithEvents txtH7X_VERSAO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkOCULTAR_MASTER As System.Windows.Forms.CheckBox
    Friend WithEvents pnlFILTROS_PESSOAS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents txtFILTRO4_PLURAL As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtFILTRO4_SINGULAR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtFILTRO3_PLURAL As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtFILTRO3_SINGULAR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtFILTRO2_PLURAL As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtFILTRO2_SINGULAR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtFILTRO1_PLURAL As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtFILTRO1_SINGULAR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtNIVEL_SEGURANCA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtQUALIDADE_MIN As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtTEMPO_PESQUISA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkDETECTAR_CENTRO As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtMINIMO_CAPTURA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkDESATIVAR_PROVISORIO As System.Windows.Forms.CheckBox
    Friend WithEvents pnlDVR As Galnelia.ControlsNet.secPANEL
    Friend WithEvents chkUSAR_DVR As System.Windows.Forms.CheckBox
    Friend WithEvents pnlEMAIL As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtEMAIL_SENHA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtEMAIL_USUARIO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtEMAIL_SMTP As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtEMAIL_ORIGEM As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtIP_SERVIDOR_ONLINE As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkIP_SERVIDOR_ONLINE As System.Windows.Forms.CheckBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents chkDVR_CAPTURA_FOTOS As System.Windows.Forms.CheckBox
    Friend WithEvents pnlPADROES_CADASTROS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents chkPessoas_Padroes As System.Windows.Forms.CheckBox
    Friend WithEvents mskHORA_INI As Galnelia.ControlsNet.secMASKED
    Friend WithEvents mskHORA_FIM As Galnelia.ControlsNet.secMASKED
    Friend WithEvents btnVALIDADE_FIM As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnVALIDADE_INICIO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnM_NIVEL As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnM_HORA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtOBS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents cboNIVEL As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents cboHORARIO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents cboCLASSIF As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cboEMPRESA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents cboESTADO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents mskDATA_INI As Galnelia.ControlsNet.secMASKED
    Friend WithEvents mskDATA_FIM As Galnelia.ControlsNet.secMASKED
    Friend WithEvents chkMASTER As System.Windows.Forms.CheckBox
    Friend WithEvents chkN_DIGITAL As System.Windows.Forms.CheckBox
    Friend WithEvents mc As System.Windows.Forms.MonthCalendar
    Friend WithEvents pnlGER_TAREFAS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents lnkGER_AGENTE As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkREM_GER As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkINST_GER As System.Windows.Forms.LinkLabel
    Friend WithEvents chkHABILITAR_SUGESTAO As System.Windows.Forms.CheckBox
    Friend WithEvents btnMODELOS As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents txtSMS_SENHA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlPASTAS_SISTEMA As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtPASTA_DIGITAIS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtPASTA_FOTOS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents chkMIFARE_MESA As System.Windows.Forms.CheckBox
    Friend WithEvents chkSALVAR_IMAGEM_BD As System.Windows.Forms.CheckBox
    Friend WithEvents chkUsarMascaraNIdentificador As System.Windows.Forms.CheckBox
    Friend WithEvents txtFILTRO5_PLURAL As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtFILTRO5_SINGULAR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents pnlTELAS_PESSOAS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label31 As System.Windows.Forms.Label
    ''' <summary>
    ''' As with lstOPCOES, SelectedIndex is -1 when the list is empty or nothing is selected.
    ''' Removing the selected item can also move the selection or clear it, so indexes read before a
    ''' removal should not be reused afterwards.
    ''' </summary>
    Friend WithEvents lstCLASSIFICACOES As System.Windows.Forms.ListBox
    Friend WithEvents btnREMOVER As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnINCLUIR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents pnlINCLUIR_CLASSIF As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnINCLUIR_CLASSIF_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents btnINCLUIR_CLASSIF_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents cboCLASSIFICACAO_INCLUIR As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents pnlCLASSIF_CONFIGS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents pnlCOR_FUNDO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnSEL_COR_FUNDO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents Label56 As System.Windows.Forms.Label
    ''' <summary>
    ''' These five check boxes are declared in the order 5, 3, 4, 2, 1. Declaration order affects
    ''' neither tab order nor layout, which come from each control's TabIndex and Location, so code
    ''' pairing them with txtFILTRO1 to txtFILTRO5 must go by name.
    ''' </summary>
    Friend WithEvents chkBLOQUEIA_FILTRO5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBLOQUEIA_FILTRO3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBLOQUEIA_FILTRO4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBLOQUEIA_FILTRO2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBLOQUEIA_FILTRO1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkATIVAR_ESTACIONAMENTO As System.Windows.Forms.CheckBox
    Friend WithEvents pnlRENOMEAR_CAMPOS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents txtNOME_PESSOAS_MATRICULA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtNOME_PESSOAS_N_IDENTIFICADOR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents lnkLIB_EQUIP As System.Windows.Forms.LinkLabel
    Friend WithEvents chkSUGESTAO_COPIAR_N_FOLHA As System.Windows.Forms.CheckBox
    Friend WithEvents txtSUGESTAO_N_DIGITOS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkSUGESTAO_N_DIGITOS As System.Windows.Forms.CheckBox
    Friend WithEvents chkSSL As System.Windows.Forms.CheckBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txtPORTA_SMTP As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtNOME_PESSOAS_N_PROVISORIO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents chkGRAVAR_AVISO_PESSOAS_BLOQ_EXTRAS As System.Windows.Forms.CheckBox
    Friend WithEvents pnlDICA As Galnelia.ControlsNet.secPANEL
    Friend WithEvents lblDICA As System.Windows.Forms.Label
    Friend WithEvents lnkCONFIGURAR_AVISOS_VENCIMENTO As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlCONFIG_AVISOS_VENCIMENTO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents btnAVISO_VENCIMENTO_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents txtAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA As System.Windows.Forms.CheckBox
    Friend WithEvents chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA As System.Windows.Forms.CheckBox
    Friend WithEvents txtAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA As System.Windows.Forms.CheckBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents txtAVISO_VENCIMENTO_ANTES_DIAS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkEXIBIR_AVISO_VENCIMENTO_ANTES As System.Windows.Forms.CheckBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents chkEXIBIR_NFOLHA_DISPLAY As System.Windows.Forms.CheckBox
    Friend WithEvents chkEXIBIR_FELIZ_ANIVER As System.Windows.Forms.CheckBox
    Friend WithEvents pnlTECNIBRA As Galnelia.ControlsNet.secPANEL
    ''' <summary>
    ''' NumericUpDown keeps Value as a Decimal within Minimum to Maximum. Text the user types
    ''' outside that range is clamped on validation, while assigning Value out of range from code
    ''' throws ArgumentOutOfRangeException. Code that loads a stored number into any of these
    ''' spinners should therefore fit it to the range first.
    ''' </summary>
    Friend WithEvents nudTEC_TIMEOUT_IDENTIFICACAO As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTEC_MINIMO_CAPTURA As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTEC_QUALIDADE_MINIMA As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents nudTEC_NIVEL_SEGURANCA As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents pnlTRIX As Galnelia.ControlsNet.secPANEL
    Friend WithEvents chkTRIX_DETECTAR_CENTRO_DEDO As System.Windows.Forms.CheckBox
    Friend WithEvents nudTRIX_MINIMO_CAPTURA As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTRIX_QUALIDADE_MINIMA As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents pnlVISUALIZADOR_ACESSOS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents cboEQUIPAMENTOS As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents chkPERMITEVISUALIZAR As System.Windows.Forms.CheckBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents chkFICHA_IMPRIMIRACESSO As System.Windows.Forms.CheckBox
    Friend WithEvents pnlFICHADETREINO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    ''' <summary>
    ''' RadioButtons with AutoCheck on (the default) uncheck their siblings in the same parent
    ''' container when checked. This pair only behaves as an either/or choice while both share one
    ''' parent.
    ''' </summary>
    Friend WithEvents optFICHA_SELECIONAR As System.Windows.Forms.RadioButton
    Friend WithEvents optFICHA_TODOS As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A CheckedListBox tracks the checked state separately from selection. CheckedItems and
    ''' CheckedIndices list only the checked entries, in item order, and GetItemChecked(i) reads one
    ''' entry by index. Checking through SetItemChecked raises ItemCheck before the state actually
    ''' changes, so a handler reading CheckedItems there still sees the old set.
    ''' </summary>
    Friend WithEvents lstFICHA_EQUIPAMENTOS As System.Windows.Forms.CheckedListBox
    Friend WithEvents cboFICHA_TIPOIMPRESSAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboFICHA_SENTIDO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboFICHA_IMPRESSAOACESSO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboIMPRESSORAS As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents btnIMP_EQUIP_DESMARCAR As Galnelia.ControlsNet.secFLATBOTAO
    ''' <summary>
    ''' A ToolTip holds its text per control, set with SetToolTip. One instance can serve every
    ''' control on the form.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnIMP_EQUIP_MARCAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents pnlBIOMETRIA_GALNELIA As Galnelia.ControlsNet.secPANEL
    Friend WithEvents txtSECBIO_CHAVELICENCA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    ''' <summary>
    ''' Value is a Decimal, and converting it with CInt rounds halves to the even neighbour, so 2.5
    ''' becomes 2 and 3.5 becomes 4. That only matters if DecimalPlaces allows fractions.
    ''' </summary>
    Friend WithEvents nudSECBIO_ROTACAO_MAXIMA As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents nudSECBIO_TOLERANCIA As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents chkSECBIO_DESATIVAR_CONFERENCIA As System.Windows.Forms.CheckBox
    Friend WithEvents nudSECBIO_MINIMO_CAPTURAS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents cboSECBIO_QUALIDADE_MINIMA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents lnkREGISTRAR_BIO_GALNELIA As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkGERENCIADOR_GRIAULE As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlANVIZ As Galnelia.ControlsNet.secPANEL
    Friend WithEvents nudANVIZ_MIN_DIGITAIS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    ''' <summary>
    ''' nudANVIZMINDIGITAIS and nudANVIZ_MIN_DIGITAIS are two distinct fields despite the
    ''' near-identical names. Reading or setting one never touches the other.
    ''' </summary>
    Friend WithEvents nudANVIZMINDIGITAIS As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' Dim at class level declares a Private field. These four Booleans start as False, so any code
    ''' that reads them before they are assigned sees False.
    ''' </summary>
    Dim tem_henry7x As Boolean
    Dim tem_ihm As Boolean
    Dim tem_trix As Boolean
    Dim tem_anviz As Boolean
    ''' <summary>
    ''' Starts as Nothing. Calling a member on it before an instance is assigned throws
    ''' NullReferenceException, so callers must either assign it first or check for Nothing.
    ''' </summary>
    Dim objH7X As Galnelia.Comum.Henry7x
    ''' <summary>
    ''' A System.Data.DataTable reference that is Nothing until assigned. Rows and Columns cannot be
    ''' read before then without a NullReferenceException.
    ''' </summary>
    Dim dtConfigTelasClassif As DataTable
End Class
