' Declares the fields and lifecycle plumbing of a Windows Forms dialog for editing one piece of
' equipment's settings, with controls spread across four tab pages and confirm/cancel buttons.
' Each control is held in a WithEvents field so event handlers declared with Handles clauses
' attach to it automatically. Beside the controls, the class keeps the equipment data being
' edited, a ProveuAcesso object built from DLLSessao, a change flag and a sixteen-slot TextBox
' array. Construction runs the field initializers first and then InitializeComponent, and Dispose
' releases the component container before the base form.
Imports Galnelia.Comum.Equipamentos
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCONFIG_PROVEU
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause for these fields attach automatically;
    ''' assigning a different object to a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents tcCONFIGS As System.Windows.Forms.TabControl
    Friend WithEvents tabCRACHA As System.Windows.Forms.TabPage
    Friend WithEvents tabGERAL As System.Windows.Forms.TabPage
    Friend WithEvents nudTIMEOUTLIBERACAO As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboEXIGEBIOMETRIA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSenhaEquipamento As Galnelia.ControlsNet.secTEXT
    Friend WithEvents tabHORARIO_VERAO As System.Windows.Forms.TabPage
    Friend WithEvents tabPERIFERICOS As System.Windows.Forms.TabPage
    Friend WithEvents cboTIPOLEITORA1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblLEITORA1 As System.Windows.Forms.Label
    Friend WithEvents mc As System.Windows.Forms.MonthCalendar
    Friend WithEvents cboBIOMETRIA1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cboTIPOLEITORA2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents cboTIPOTECLADO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblTECLADO As System.Windows.Forms.Label
    Friend WithEvents chkHABILITADIGITACAO As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkLISTACADASTRAL As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboMEMORIACHEIA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboMANTERBRACOLIBERADO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboGRAVARREGISTROS As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboLIBERARUSUARIOS As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboSENTIDOCATRACA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents chkOCULTARDIGITOSTECLADO As System.Windows.Forms.CheckBox
    Friend WithEvents chkMODOBIOMETRIA As System.Windows.Forms.CheckBox
    Friend WithEvents nudTEMPOACESSOLIBERADO As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboAPOSLIBERAR As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents chkVALIDAQUANTIDADEDIGITOS As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboTIPOCODIGOCRACHA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboTIPOLEITORA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents nudNUMERODIGITOS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Flat buttons, not secBOTAO like the confirm and cancel buttons, sit beside the masked date
    ''' boxes on the same tab as the MonthCalendar.
    ''' </summary>
    Friend WithEvents btnDATA_FIM As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnDATA_INICIO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents mskDATA_INI As Galnelia.ControlsNet.secMASKED
    Friend WithEvents mskDATA_FIM As Galnelia.ControlsNet.secMASKED
    Friend WithEvents cboBIOMETRIA2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkUSARHORARIOVERAO As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboDIGITOVERIFICADOR As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtPORTA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents pnlMASCARA As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnFECHAR_AVISO_PRIMEIRA_VEZ As Galnelia.ControlsNet.secBOTAO
    ''' <summary>
    ''' The txtDIGITO fields are declared out of numeric order but run from 1 to 16, the same count
    ''' as the slots in txtDigitos.
    ''' </summary>
    Friend WithEvents txtDIGITO4 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtDIGITO3 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtDIGITO2 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtDIGITO1 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lnkMASCARA As System.Windows.Forms.LinkLabel
    Friend WithEvents lblValorPadrao As System.Windows.Forms.LinkLabel
    Friend WithEvents txtDIGITO16 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtDIGITO15 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtDIGITO14 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtDIGITO13 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtDIGITO12 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtDIGITO11 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtDIGITO10 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtDIGITO9 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtDIGITO8 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtDIGITO7 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtDIGITO6 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtDIGITO5 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtEXEMPLO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtBARRAS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkREMOTO As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' A Dim at class level declares a Private field, so nothing outside this class reaches the
    ''' equipment data directly.
    ''' </summary>
    Dim dadosEquipamento As stuEQUIPAMENTO
    ''' <summary>
    ''' This initializer runs for each new instance before the constructor body, so DLLSessao must
    ''' already hold a usable value when the form is created, and any exception from the
    ''' ProveuAcesso constructor surfaces from New.
    ''' </summary>
    Dim proveu As New Comum.ProveuAcesso(DLLSessao)
    ''' <summary>
    ''' A Boolean field starts as False, so the form counts as unchanged until code sets the flag.
    ''' </summary>
    Dim alterou_dados As Boolean
    ''' <summary>
    ''' In Visual Basic the bound is the last index, so this array has 16 slots, 0 through 15, each
    ''' Nothing until assigned.
    ''' </summary>
    Dim txtDigitos(15) As TextBox

    ''' <summary>
    ''' InitializeComponent creates the controls, so any code that touches a control field must come
    ''' after this call; before it those fields are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if releasing the container throws, so the
        ' window handle and child controls are still freed.
        Try
            ' When disposing is False the call comes from the finalizer and other managed objects
            ' must not be touched; components stays Nothing when the form holds no
            ' container-tracked component.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposes its child controls and window handle, so it runs last, after
            ' the container has been released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
