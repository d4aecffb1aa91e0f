' Declares the fields and lifetime handling for one part of a Windows Forms form class, split
' across a partial class. The constructor builds the controls through InitializeComponent, and
' Dispose releases the components container before the base form tears itself down. Each control
' field is declared WithEvents, so methods of the class can bind to its events with Handles
' clauses. dtPESSOAS is a table created once per form instance for the rest of the class to fill
' and read.
Imports Galnelia.Academia.Entidades
Imports System.Data.SqlClient
Imports Galnelia.Comum.Classes
Imports Galnelia.Comum.ServicoEntidades
Imports Galnelia.Academia.Servicos
Imports Galnelia.Comum.ServicoImportacao

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmACESSOPESSOAL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The control fields stay Nothing until InitializeComponent runs, so any setup that touches
    ''' them must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose call, not during finalization, and
        ' the Nothing check guards against a container that was never assigned.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in every case, so the form's window handle and child controls are
        ' freed even when there is no container.
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one detaches its Handles
    ''' methods from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnDATA_INI As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnDATA_FIM As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnPROCURAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents cboREG_SENTIDO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents btnDATA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents pnlIMPRIMIR As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnIMP_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents chkIMP_TODOS As System.Windows.Forms.CheckBox
    Friend WithEvents optREL_PRESENCA As System.Windows.Forms.RadioButton
    Friend WithEvents optLISTAGEM As System.Windows.Forms.RadioButton
    Friend WithEvents btnIMP_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnLIMPAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnDESMARCAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnMARCAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnABRIR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents txtEXEMPLO_LAYOUT As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnCONFIG As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents chkARQ_PESSOA As System.Windows.Forms.CheckBox
    Friend WithEvents cboFILTRO1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO1 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO4 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO4 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO3 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO3 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO2 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cboFUNCAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents chkPRIMEIRO_ULTIMO As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents chkNEGADOS As System.Windows.Forms.CheckBox
    Friend WithEvents cboFILTRO5 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO5 As System.Windows.Forms.Label
    Friend WithEvents lnkCONSULTAR_IMAGENS As System.Windows.Forms.LinkLabel
    Friend WithEvents cboPERIFERICO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents chkINCLUIR_DIAS_EM_BRANCO As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' The table is built with the form and starts with no rows or columns, so code reading it
    ''' before it is filled gets an empty table rather than Nothing.
    ''' </summary>
    Private dtPESSOAS As New DataTable

End Class
