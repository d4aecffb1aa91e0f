' Declares a Windows Forms dialog's control fields, its form-level state and the dispose override
' for its component container. Every control field stays Nothing until the constructor runs
' InitializeComponent, which creates and lays out the controls. The class-level variables hold an
' equipment structure, a helper object built from modPRINCIPAL.DLLSessao during construction, a
' thread reference, a barcode-type value, a byte count and a Boolean flag. Construction runs in a
' fixed order: field initializers run first, then InitializeComponent, and Dispose later releases
' the container's components before the base form's resources.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmH6XCONFIG
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's Dispose still runs if releasing the container
        ' throws, so the window handle and child controls are released either way.
        Try
            ' Components are released only on an explicit Dispose (disposing = True), not from a
            ' finalizer; components may be Nothing when the form holds no container-owned
            ' component, and the IsNot Nothing test avoids a NullReferenceException in that case.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last so the container's components are gone before the base Form tears down its
            ' handle and child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any handler declared with a Handles clause for these controls attach
    ''' automatically whenever InitializeComponent assigns the field. Friend makes them reachable
    ''' from anywhere in the same assembly, not just this form.
    ''' </summary>
    Friend WithEvents btnENVIAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnRECEBER As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents tabCONFIGS As System.Windows.Forms.TabControl
    Friend WithEvents tbpPERIFERICOS As System.Windows.Forms.TabPage
    Friend WithEvents cboMODO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboLEITOR2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboLEITOR1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboTECLADO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tbcRELE As System.Windows.Forms.TabControl
    Friend WithEvents tbpRELE2 As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudTEMPOR2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboRELE2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents tbpRELE1 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudTEMPOR1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboRELE1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents chkCONTROLAR_OFF As System.Windows.Forms.CheckBox
    Friend WithEvents chkHABILITAR_OFF As System.Windows.Forms.CheckBox
    Friend WithEvents tbpACESSO As System.Windows.Forms.TabPage
    Friend WithEvents cboGRAVACAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cboLIBERACAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblREVISTA As System.Windows.Forms.Label
    Friend WithEvents nudREVISTA As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cboREVISTA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmdABRIR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents tbpAVANCADO As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents pnlREGISTROSOFF As Galnelia.ControlsNet.secPANEL
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents txtSENHA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkMASTER As System.Windows.Forms.CheckBox
    Friend WithEvents chkSENHA As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents chkINVERTIDA As System.Windows.Forms.CheckBox
    Friend WithEvents chkSINALIZAR As System.Windows.Forms.CheckBox
    Friend WithEvents tbpMENSAGEM_PADRAO As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tbpPADRAO As System.Windows.Forms.TabPage
    Friend WithEvents txtPADRAOLINHA2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPADRAOLINHA1 As System.Windows.Forms.TextBox
    Friend WithEvents cboMENSPADRAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents tbpENTRADA As System.Windows.Forms.TabPage
    Friend WithEvents txtENTRADALINHA2 As System.Windows.Forms.TextBox
    Friend WithEvents txtENTRADALINHA1 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents nudMENSENTRADA As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboMENSENTRADA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents tbpSAIDA As System.Windows.Forms.TabPage
    Friend WithEvents txtSAIDALINHA2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSAIDALINHA1 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents nudMENSSAIDA As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboMENSSAIDA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlDIGITOS As System.Windows.Forms.Panel
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents lstDIGITOS As System.Windows.Forms.ListBox
    Friend WithEvents cboDIGITOS As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents optDIGITOS_MANUAL As System.Windows.Forms.RadioButton
    Friend WithEvents optDIGITOS_AUTOMATICOS As System.Windows.Forms.RadioButton
    Friend WithEvents optPADRAO_HENRY As System.Windows.Forms.RadioButton
    Friend WithEvents pnlPROCESSANDO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents prbPROC As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPROC_AVISO As System.Windows.Forms.Label
    Friend WithEvents pnlCOPIAR_ABRIR As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnCOPIAR_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCOPIAR_CANC As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike most selectors here, this one is a standard Windows Forms ComboBox rather than the
    ''' custom combo control, so it exposes only the standard ComboBox members.
    ''' </summary>
    Friend WithEvents cboEQUIPAMENTO As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlAVISO485 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents lblAVISO485 As System.Windows.Forms.Label
    Friend WithEvents lblPORTA_TCP As System.Windows.Forms.Label
    Friend WithEvents txtPORTA_TCP As Galnelia.ControlsNet.secTEXT

#Region "Variaveis"
    ''' <summary>
    ''' A class-level Dim is Private to the form; being a structure, it starts with every member at
    ''' its default value rather than as Nothing.
    ''' </summary>
    Dim stEQUIP As Galnelia.Comum.Equipamentos.stuEQUIPAMENTO

    ''' <summary>
    ''' The initializer runs when the form is constructed, before InitializeComponent, so it reads
    ''' whatever value modPRINCIPAL.DLLSessao holds at that moment; a value set afterwards does not
    ''' reach this instance.
    ''' </summary>
    Dim objHENRY6x As New Galnelia.Comum.Henry6x(modPRINCIPAL.DLLSessao)

    ''' <summary>
    ''' Holds no thread until code assigns one; it is Nothing after construction, so any use must
    ''' check for Nothing first.
    ''' </summary>
    Dim thrCOMU As Threading.Thread

    ''' <summary>
    ''' An enum field starts at the enum's default value, not at any named choice, until code
    ''' assigns it.
    ''' </summary>
    Dim ult_padrao_barras As Galnelia.Comum.Henry6x.TipoCodigoBarras

    ''' <summary>
    ''' Byte limits this count to the range 0 to 255; it starts at 0, and assigning a value outside
    ''' that range raises an OverflowException in Visual Basic's checked arithmetic by default.
    ''' </summary>
    Dim ult_qtd_digitos As Byte

    ''' <summary>
    ''' Starts False for each new form instance and is not reset by anything shown here.
    ''' </summary>
    Dim alterou_dados As Boolean

#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched, since each is Nothing
    ''' until then; code added to this constructor belongs after that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
