' Declares the state and the designer-created controls of a Windows Forms dialog that configures a
' piece of equipment. Its tab pages cover communication, general settings, biometrics,
' peripherals, access, status, messages and index. When the form is built, the field initializers
' run first: they create the device helper primme from DLLSessao and fill the model-name table.
' Only after that does the constructor call InitializeComponent, so no control exists while those
' initializers run. Every control is declared Friend WithEvents, so methods with Handles clauses
' stay wired to it even if the field is reassigned. Dispose releases the components container
' before handing off to the base form.
Imports Galnelia.Comum.Equipamentos

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class frmCONFIG_PRIMMEACESSO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Equipment record kept by the form, typed by the structure from the imported
    ''' Galnelia.Comum.Equipamentos namespace; it holds its default value until something assigns
    ''' it.
    ''' </summary>
    Private dadosEquipamento As stuEQUIPAMENTO
    ''' <summary>
    ''' As a field initializer this runs once per form instance, after the base Form constructor and
    ''' before InitializeComponent, so DLLSessao must already be usable when the form is created; if
    ''' the helper's constructor throws, the form itself fails to construct.
    ''' </summary>
    Private primme As New Comum.HenryPrimmeAcesso(DLLSessao)
    ''' <summary>
    ''' Starts as False on every new form and stays so until code sets it, so a freshly opened form
    ''' reports no pending changes.
    ''' </summary>
    Private alterou_dados As Boolean

    ''' <summary>
    ''' Starts as Nothing; any reader must handle that case until a table is assigned.
    ''' </summary>
    Private dtStatus As DataTable

    ''' <summary>
    ''' Maps each of the five TiposModelo values to its display text, for example
    ''' TiposModelo.Primme2 gives "Primme 2". The From initializer calls Add for each pair, so a
    ''' repeated key would throw ArgumentException during construction. A model missing from this
    ''' table makes the indexer throw KeyNotFoundException, while TryGetValue returns False instead.
    ''' </summary>
    Private dicionarioModelo As New Dictionary(Of Comum.HenryPrimmeAcesso.TiposModelo, String) From
    {
        {Comum.HenryPrimmeAcesso.TiposModelo.PrimmeAcesso, "Primme Acesso"},
        {Comum.HenryPrimmeAcesso.TiposModelo.Primme, "Primme"},
        {Comum.HenryPrimmeAcesso.TiposModelo.Primme2, "Primme 2"},
        {Comum.HenryPrimmeAcesso.TiposModelo.Argos, "Argos"},
        {Comum.HenryPrimmeAcesso.TiposModelo.Prisma2, "Prisma 2"}
    }

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched; until then every
    ''' WithEvents control below is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base Form cleanup still runs even if disposing the components
        ' container throws.
        Try
            ' disposing is False when the call comes from finalization, where other managed
            ' objects may already be gone, so the container is only disposed on an explicit
            ' Dispose; components is Nothing when the designer created no container-owned
            ' components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposes its child controls and releases the window handle, so the
            ' control fields below need no separate disposal here.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents turns each field into a property whose setter detaches Handles-bound event
    ''' handlers from the old control and attaches them to the new one; Friend makes the controls
    ''' reachable from anywhere in the same assembly.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' secBOTAO, secTEXT, secCOMBOBOX, secPANEL and secFLATBOTAO come from Galnelia.ControlsNet and
    ''' are used here alongside the standard Windows Forms controls.
    ''' </summary>
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    ''' <summary>
    ''' Top-level tab control; the TabPage fields that follow are declared here, while their
    ''' placement in this control is set in InitializeComponent.
    ''' </summary>
    Friend WithEvents tcCONFIGS As System.Windows.Forms.TabControl
    Friend WithEvents tabCOMUNICACAO As System.Windows.Forms.TabPage
    Friend WithEvents txtDNS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtGATEWAY As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtMASCARA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPORTA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents btnENVIAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnRECEBER As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents tabGERAL As System.Windows.Forms.TabPage
    Friend WithEvents nudVOLUME As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtMSG_DISPLAY As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkGER_INTELIGENTE As System.Windows.Forms.CheckBox
    Friend WithEvents cboLAYOUT_TECLADO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtMODELO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtMAC As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkCONEXAO_SEGURA As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtIP_CONEXAO_SEGURA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents tabBIOMETRIA As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The four biometric settings use TrackBar controls, whose Value is always clamped between the
    ''' Minimum and Maximum set on each bar.
    ''' </summary>
    Friend WithEvents trkBIO_SENSIBILIDADE As System.Windows.Forms.TrackBar
    Friend WithEvents lblBIO_SENSIBILIDADE As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblBIO_MIN_QUALIDADE As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents trkBIO_MIN_QUALIDADE As System.Windows.Forms.TrackBar
    Friend WithEvents lblBIO_QUALIDADE As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents trkBIO_QUALIDADE As System.Windows.Forms.TrackBar
    Friend WithEvents lblBIO_SEGURANCA As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents trkBIO_SEGURANCA As System.Windows.Forms.TrackBar
    Friend WithEvents chkBIO_1N As System.Windows.Forms.CheckBox
    Friend WithEvents chkBIO_AUTO_ON As System.Windows.Forms.CheckBox
    Friend WithEvents btnBIO_PADRAO As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    ''' <summary>
    ''' Windows Forms makes radio buttons mutually exclusive only when they share the same parent
    ''' container, so these two must stay in one container to act as a single choice.
    ''' </summary>
    Friend WithEvents radBIO_INTERNO As System.Windows.Forms.RadioButton
    Friend WithEvents radBIO_EXTERNO As System.Windows.Forms.RadioButton
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents tabPERIFERICOS As System.Windows.Forms.TabPage
    Friend WithEvents cboTIPO_LEITORA1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblLEITORA1 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents mc As System.Windows.Forms.MonthCalendar
    Friend WithEvents pnlCOMUNICANDO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents prbCOMUNICANDO As System.Windows.Forms.ProgressBar
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cboMODULO_BIOMETRICO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents pnlAVISO_PRIMEIRA_VEZ As Galnelia.ControlsNet.secPANEL
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnFECHAR_AVISO_PRIMEIRA_VEZ As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents chkARMAZENAMENTO_CICLICO As System.Windows.Forms.CheckBox
    Friend WithEvents tabACESSO As System.Windows.Forms.TabPage
    Friend WithEvents chkHABILITAR_PASS As System.Windows.Forms.CheckBox
    Friend WithEvents chkDIRECAO_PASS As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' NumericUpDown values are Decimal and kept within each control's Minimum and Maximum, so
    ''' converting them to integer types needs an explicit conversion.
    ''' </summary>
    Friend WithEvents nudTEMPO_PASS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents nudLATENCIA As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents nudTIMEOUT_ONLINE As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents chkREPORTA_OFFLINE As System.Windows.Forms.CheckBox
    Friend WithEvents cboTIPO_GRAVACAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cboMODO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtCHAVE_CRIPTOGRAFIA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkCRIPTOGRAFIA As System.Windows.Forms.CheckBox
    Friend WithEvents cboSENTIDO_BIOMETRICO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboSENTIDO2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboTIPO_LEITORA2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents cboSENTIDO1 As Galnelia.ControlsNet.secCOMBOBOX
    ''' <summary>
    ''' Nested tab control with one page per sensor, each page pairing a combo box with a
    ''' CheckedListBox.
    ''' </summary>
    Friend WithEvents tbcSENSORES As System.Windows.Forms.TabControl
    Friend WithEvents tbpSENSOR1 As System.Windows.Forms.TabPage
    Friend WithEvents cboSENSOR1 As Galnelia.ControlsNet.secCOMBOBOX
    ''' <summary>
    ''' CheckedListBox tracks checked state per item, so reading the selection means walking
    ''' CheckedItems or CheckedIndices rather than a single value.
    ''' </summary>
    Friend WithEvents clstSENSOR1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents tbpSENSOR2 As System.Windows.Forms.TabPage
    Friend WithEvents cboSENSOR2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents clstSENSOR2 As System.Windows.Forms.CheckedListBox
    ''' <summary>
    ''' Nested tab control for the three relays, each page holding a combo box and a NumericUpDown.
    ''' </summary>
    Friend WithEvents tbcRELE As System.Windows.Forms.TabControl
    Friend WithEvents tbpRELE1 As System.Windows.Forms.TabPage
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents nudTEMPOR1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboRELE1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents tbpRELE2 As System.Windows.Forms.TabPage
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents nudTEMPOR2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboRELE2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents tbpRELE3 As System.Windows.Forms.TabPage
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents nudTEMPOR3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboRELE3 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents chkCONTROLAR_VALIDADE As System.Windows.Forms.CheckBox
    Friend WithEvents chkCONTROLAR_HORARIOS As System.Windows.Forms.CheckBox
    Friend WithEvents chkMASTER As System.Windows.Forms.CheckBox
    Friend WithEvents cboGERENCIAMENTO_ACESSO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboSENTIDO_TECLADO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboTIPO_TECLADO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblTECLADO As System.Windows.Forms.Label
    Friend WithEvents chkCADASTRO_AUTOMATICO As System.Windows.Forms.CheckBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents chkLEITORAS_DIGITAIS As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkBEEP_TECLADO As System.Windows.Forms.CheckBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtSENHA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkDHCP As System.Windows.Forms.CheckBox
    Friend WithEvents chkMENU As System.Windows.Forms.CheckBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cboTAMPER As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents btnCANCELAR_OP As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents tabSTATUS As System.Windows.Forms.TabPage
    Friend WithEvents tabMENSAGENS As System.Windows.Forms.TabPage
    Friend WithEvents btnRECEBER_STATUS As Galnelia.ControlsNet.secBOTAO
    ''' <summary>
    ''' The grid's content depends on whatever DataSource or rows are assigned at run time; none is
    ''' set in these declarations.
    ''' </summary>
    Friend WithEvents dgvGRADE As System.Windows.Forms.DataGridView
    Friend WithEvents btnMSG_ENVIAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnMSG_RECEBER As Galnelia.ControlsNet.secBOTAO
    ''' <summary>
    ''' Second nested tab control, holding the entry and exit message pages (tbpENTRADA and
    ''' tbpSAIDA).
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tbpENTRADA As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Each message page has two lines, and each line pairs a combo box with a text box.
    ''' </summary>
    Friend WithEvents txtMEN_ENT_L2 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtMEN_ENT_L1 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents cboMEN_ENT_L2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents cboMEN_ENT_L1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents tbpSAIDA As System.Windows.Forms.TabPage
    Friend WithEvents txtMEN_SAI_L2 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtMEN_SAI_L1 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents cboMEN_SAI_L2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents cboMEN_SAI_L1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents tabINDICE As System.Windows.Forms.TabPage
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' Declared with the other secTEXT fields; its text, like every control here, is available only
    ''' after InitializeComponent has run.
    ''' </summary>
    Friend WithEvents txtULTIMOINDICE As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkDESATIVAR_ICMP As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Last designer control field; any control added to the form needs its own Friend WithEvents
    ''' field here for Handles clauses to bind to it.
    ''' </summary>
    Friend WithEvents lblTIMEOUTON As System.Windows.Forms.Label
End Class
