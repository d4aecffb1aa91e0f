' Designer half of a Windows form that keeps a table of rows and a public integer ID, and declares
' the controls of a panel for setting a minimum time.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmHORARIO_DADOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created empty with each form instance, not on first use.
    ''' </summary>
    Dim dtITENS As New DataTable

    ''' <summary>
    ''' Stays 0 until a caller assigns it.
    ''' </summary>
    Public xID_HORARIO As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on explicit disposal, not from a finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both cases so the base form frees its handle and controls.
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events.
    ''' </summary>
    Friend WithEvents lnkTempo_Minimo As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlTEMPO_MINIMO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents chkATIVAR_T_MINIMO As System.Windows.Forms.CheckBox
    Friend WithEvents cmdFECHAR_T_MINIMO As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents chkT_MINIMO_FORA_FAIXA As System.Windows.Forms.CheckBox
    Friend WithEvents mskT_MINIMO As Galnelia.ControlsNet.secMASKED
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboT_MINIMO_SENTIDO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class
