' Declares the designer-side half of a Windows Forms form: its child controls and the form's own
' per-instance state. The controls are WithEvents fields, so Handles clauses can bind to their
' events. The constructor builds them through InitializeComponent. Dispose releases the component
' container before handing off to the base form's cleanup.
Imports System.Data.SqlClient
Imports Galnelia.Comum
Imports Galnelia.Comum.Equipamentos
Imports Galnelia.Comum.MaxtelUTRM
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCONFIG_MAXTEL_UTRM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent runs inside the constructor, so every control field is already assigned
    ''' once New returns and the form can be shown.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally ensures the base form's Dispose still runs even if disposing the
        ' component container throws.
        Try
            ' The container is released only on an explicit Dispose, where disposing is True, and
            ' only when one was created. A finalizer call therefore skips it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a different control to one of them moves its
    ''' Handles-bound event handlers to the new control automatically.
    ''' </summary>
    Friend WithEvents btnCOPIAR_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCOPIAR_CANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboOUTRASCFGS As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents pnlENVIANDO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lnkALTERAR_IP As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlALTERAR_IP As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnALTERAR_IP_CANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnALTERAR_IP_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtNOVO_IP As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents txtMSG_LINHA2 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_MENSAGEM As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtMSG_LINHA1 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btnENVIAR_MENSAGEM As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents nudTEMPO_MENSAGEM As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cboSENTIDO_LEITORA2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboSENTIDO_LEITORA1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cmdMSG_PADRAO As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents lnkIP1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkIP5 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkIP4 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkIP3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkIP2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents chkTODAS_MSG As System.Windows.Forms.CheckBox
    Friend WithEvents chkBROADCAST_AUTOMATICO As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Each instance of the form keeps its own copy of these fields. They start at their type
    ''' defaults: zero, default or Nothing, and False.
    ''' </summary>
    Dim idEquip As Integer
    Dim stuEquip As stuEQUIPAMENTO
    Dim stuConfig As Galnelia.Comum.MaxtelUTRM.Configs
    Dim alterou_dados As Boolean

End Class
