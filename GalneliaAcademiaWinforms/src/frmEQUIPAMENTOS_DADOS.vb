' A Windows Forms dialog for viewing and editing an equipment record, built by the designer. The
' `WithEvents` controls cover several areas: identification and network address fields, model,
' communication and speed choices, a checked list of equipment with mark and unmark buttons,
' option check boxes, and combo boxes grouped on panels. The constructor must run
' `InitializeComponent` before any of these controls is touched. A few public and private fields
' hold per-form state for the code that opens and reads the dialog, and `Dispose` releases the
' designer's component container.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEQUIPAMENTOS_DADOS
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared `WithEvents` so handlers can attach to its events with `Handles`
    ''' clauses. Declaring them `Friend` lets other code in the same assembly read or change them
    ''' directly. Until `InitializeComponent` assigns them, every one of these fields is `Nothing`,
    ''' so touching a control before the constructor finishes throws a `NullReferenceException`.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblIP As System.Windows.Forms.Label
    Friend WithEvents lblPORTA As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lstEQUIPAMENTOS As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkATIVAR As System.Windows.Forms.CheckBox
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lnkOPCOES As System.Windows.Forms.LinkLabel
    Friend WithEvents btnFECHAR_OP As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkLADO As System.Windows.Forms.CheckBox
    Friend WithEvents chkVISITANTES As System.Windows.Forms.CheckBox
    Friend WithEvents chkURNA As System.Windows.Forms.CheckBox
    Friend WithEvents chkGIRO As System.Windows.Forms.CheckBox
    Friend WithEvents chkCATRACA As System.Windows.Forms.CheckBox
    Friend WithEvents chkSENHA As System.Windows.Forms.CheckBox
    Friend WithEvents chkDESCRIPTOGRAFIA As System.Windows.Forms.CheckBox
    Friend WithEvents lnkCONSISTENCIA As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents pnlUSUARIOS As System.Windows.Forms.Panel
    Friend WithEvents pnlCONSISTENCIA As Galnelia.ControlsNet.secPANEL
    Friend WithEvents pnlOPCOES As Galnelia.ControlsNet.secPANEL
    Friend WithEvents chkONLINE As System.Windows.Forms.CheckBox
    Friend WithEvents lblVELOCIDADE As System.Windows.Forms.Label
    Friend WithEvents chkIGNORAR_REGS As System.Windows.Forms.CheckBox
    Friend WithEvents lblTEMPO_MSG As System.Windows.Forms.Label
    Friend WithEvents chkREVISTA As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lnkCONFIG As System.Windows.Forms.LinkLabel
    Friend WithEvents txtCODIGO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtIP As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtPORTA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtALTERADO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtINCLUIDO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtDESCRICAO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents cboMODELO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboCOMUNICACAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboAMBIENTE As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboVELOCIDADE As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cmbIGNORAR_REGS As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents txtTEMPO_MSG As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtREVISTA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents cboVERSAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lnkDIGITAIS As System.Windows.Forms.LinkLabel
    Friend WithEvents lblVERSAO As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnDESMARCAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnMARCAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents chkDRV_CAMERA As System.Windows.Forms.CheckBox
    Friend WithEvents pnlPROCESSO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents cboPROC_LIBERADO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents cboPROC_NEGADO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents cmdPROC_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents lnkPROCESSOS As System.Windows.Forms.LinkLabel
    Friend WithEvents cboPROC_DESCONECTADO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboPROC_CONECTADO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkACESSO_ENTRADA As System.Windows.Forms.CheckBox
    Friend WithEvents lblCONCENTRADOR As System.Windows.Forms.Label
    Friend WithEvents cboCONCENTRADOR As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboCAMERA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents chkCOMUNICAR_SERVIDOR As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' This field is `Public`, so the code that creates the form can set it before showing the
    ''' dialog. As an `Integer` field it starts at 0 until assigned.
    ''' </summary>
    Public xID_EQUIPAMENTOS As Integer
    ''' <summary>
    ''' This flag is `Public` and starts as `False` on every new instance. The caller can read it
    ''' after the dialog closes.
    ''' </summary>
    Public alterou_dados As Boolean
    ''' <summary>
    ''' This flag is private, so only code inside the class can change it. Like any `Boolean` field,
    ''' it starts as `False`.
    ''' </summary>
    Private funciona_online As Boolean
    ''' <summary>
    ''' The explicit `False` here only restates the default value of a `Boolean` field, so it
    ''' changes nothing at runtime.
    ''' </summary>
    Private restri_alt As Boolean = False

    ''' <summary>
    ''' The constructor calls `InitializeComponent` first. That call creates the controls and
    ''' assigns them to the `WithEvents` fields, which also wires up their `Handles` events, so any
    ''' setup added to this constructor must come after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When `disposing` is `True`, the call came from `Dispose()` rather than from the
        ' finalizer, so managed objects may still be released. The `components` field can be
        ' `Nothing` when no component needed a container, which is why the `IsNot Nothing` check
        ' is required before calling `Dispose` on it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class call always runs, whether or not `disposing` is `True`. It lets `Form`
        ' release its own resources and child controls after the container has been cleaned up.
        MyBase.Dispose(disposing)
    End Sub
End Class
