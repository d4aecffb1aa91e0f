' The designer half of a Windows Forms form. The constructor builds the controls through
' InitializeComponent, and the components container collects designer-made components so Dispose
' can release them before the base form cleans up. The Friend WithEvents fields expose each
' control so that Handles clauses can attach event handlers to it. Two private string constants
' sit beside them as fixed values.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCONTAS_PAGAR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A compile-time constant, so its text is embedded wherever it is used and cannot be changed
    ''' at run time.
    ''' </summary>
    Private Const ULTIMO_TIPO_IMPRESSAO As String = "ULT_TIPO_IMPRESSAO_CONTAS_PAGAR"
    ''' <summary>
    ''' Also constant; any code that reads or writes a stored value under this text must use exactly
    ''' the same string to find it again.
    ''' </summary>
    Private Const ULTIMA_IMPRESSAO_VIAS As String = "ULT_QTD_VIAS_CONTAS_PAGAR"

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor when Just My Code is on.
    ''' Code that touches the control fields must run after InitializeComponent.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is False when the call comes from the finalizer, where managed objects must
        ' not be touched. The Nothing check covers a form that created no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both cases so the base Form can release its window handle and dispose its child
        ' controls.
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these fields; assigning a new control to a field
    ''' moves those handlers to it. Friend gives code elsewhere in the assembly access to them.
    ''' </summary>
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnDATA_PARCELA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents mskDATA_PARCELA As Galnelia.ControlsNet.secMASKED
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnINCLUIR_PARCELA_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnINCLUIR_PARCELA_CANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlIMPRIMIR As Galnelia.ControlsNet.secPANEL
    Friend WithEvents cboTIPO_IMPRESSAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents btnOK_IMPRIMIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCANCELAR_IMPRIMIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents btnIMPRIMIR_RELATORIO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents txtNUMERO_VIAS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtDESCONTO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtJUROS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMULTA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnDATA_PAGO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents cboCONTA_CORRENTE As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents txtVALOR_PAGO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_PAGTO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents mskDATA_PAGO As Galnelia.ControlsNet.secMASKED
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    ''' <summary>
    ''' A plain CheckBox rather than a control from the Galnelia library; its Checked value is the
    ''' only state it holds.
    ''' </summary>
    Friend WithEvents chkAUTO_QUITAR As System.Windows.Forms.CheckBox
    Friend WithEvents pnlCOPIAR_CONTAS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents txtCOPIAR_CONTA_VEZES As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnCOPIAR_CONTA_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCOPIAR_CONTA_CANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents chkFORCAR_DATA As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtCOPIAR_CONTA_INTERVALO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblATRASO_VALOR As System.Windows.Forms.Label
    Friend WithEvents lblATRASO_NUM As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_PERIODO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboTIPO_CREDOR As Galnelia.ControlsNet.secCOMBOBOX
    ''' <summary>
    ''' A FlowLayoutPanel places its child controls one after another automatically, so their order
    ''' in its Controls collection sets where they appear.
    ''' </summary>
    Friend WithEvents pnlPESSOA As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents txtNOME As Galnelia.ControlsNet.secTEXT
    Friend WithEvents btnPROCURAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnREMOVER_PESSOA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents pnlRECIBO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents cboVIAS As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboTIPO_IMPRESSAO_RECIBO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnGERAR_RECIBO As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCANCELAR_RECIBO As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label26 As System.Windows.Forms.Label
End Class
