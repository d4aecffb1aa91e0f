' Declares the controls of a Windows Forms dialog (labels, text boxes, check boxes, picture boxes,
' panels, a progress bar, tab pages, and buttons and combo boxes from Galnelia.ControlsNet) and
' releases the designer's component container when the form is disposed. Each control field is
' declared WithEvents, so any method with a matching Handles clause is attached to the instance
' stored in the field; assigning a new instance moves those handlers to it. Two plain fields at
' the end hold an stuEQUIPAMENTO value and a Boolean flag for the form's own use.
Imports Galnelia.Comum.Equipamentos

Imports System.ServiceModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMCANET_CONFIG
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form's Dispose still runs if disposing the container
        ' throws, so the window handle and child controls are released in every case.
        Try
            ' The disposing argument is False when the call comes from the finalizer, and other
            ' managed objects must not be touched then; the Nothing check covers a form whose
            ' container was never assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same disposing flag is passed on, so the base class frees managed resources only
            ' on an explicit Dispose call.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly, not only from this
    ''' form.
    ''' </summary>
    Friend WithEvents lblPORTA As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents pnlPROCESSANDO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents lblPROC_AVISO As System.Windows.Forms.Label
    Friend WithEvents prbPROC As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdABRIR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents pnlCOPIAR_ABRIR As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnCOPIAR_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCOPIAR_CANC As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboEQUIPAMENTO As System.Windows.Forms.ComboBox
    Friend WithEvents cboBIOMETRIA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboSENSOR1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboSENSOR2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtSENHA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkUSA_LISTA As System.Windows.Forms.CheckBox
    Friend WithEvents chkSENHA As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtPADRAOLINHA2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPADRAOLINHA1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtENTRADALINHA2 As System.Windows.Forms.TextBox
    Friend WithEvents txtENTRADALINHA1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtSAIDALINHA2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSAIDALINHA1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Tab pages are declared like the other controls; the controls placed on each page are
    ''' separate WithEvents fields, so each can be handled directly without going through the page.
    ''' </summary>
    Friend WithEvents tbpRECUPERAR_REGISTROS As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents btnRECUPERAR_REGISTROS As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label2 As System.Windows.Forms.Label

    Friend WithEvents tbpFIRMWARE As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents btnENVIAR_FIRMWARE As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtVERSAO_FIRM As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lnkVERIFICAR_VERSAO As System.Windows.Forms.LinkLabel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tbpBIOMETRIA As System.Windows.Forms.TabPage
    Friend WithEvents txtBIO_QTD_USERS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lnkBIO_INFO_VERIFICAR As System.Windows.Forms.LinkLabel
    Friend WithEvents txtBIO_TIPO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboESTADO_ACI1 As Galnelia.ControlsNet.secCOMBOBOX

    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cboESTADO_SENSOR1 As Galnelia.ControlsNet.secCOMBOBOX

    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cboESTADO_SENSOR2 As Galnelia.ControlsNet.secCOMBOBOX

    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cboESTADO_ACI2 As Galnelia.ControlsNet.secCOMBOBOX

    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cboESTADO_RELE As Galnelia.ControlsNet.secCOMBOBOX

    ''' <summary>
    ''' Dim at class level declares private fields, visible only inside this class; a Structure
    ''' value would be copied on assignment, while a Class value would be shared by reference.
    ''' </summary>
    Dim Config As stuEQUIPAMENTO
    ''' <summary>
    ''' Starts as False, as every Boolean field does, until the form's code sets it.
    ''' </summary>
    Dim alterou_dados As Boolean

End Class
