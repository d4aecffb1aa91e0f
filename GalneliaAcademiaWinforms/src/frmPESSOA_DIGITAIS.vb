' Declares the designer half of a biometric-capture form: its controls, held WithEvents so
' handlers in the class can attach with Handles, and private state for one worker thread, a cancel
' flag, a list of scanner templates and a chosen best one. Dispose releases the designer's
' component container and then the base form.
Imports Galnelia.Comum.ScannersDigitais

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPESSOA_DIGITAIS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents prbPROC As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPROC_AVISO As System.Windows.Forms.Label
    Friend WithEvents txtQUALIDADE As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents SecBOTAO1 As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents lnkVER_DATAS_ENVIOS As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlDATAS_ENVIOS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnDATAS_ENVIOS_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents dgvDATAS_ENVIOS As System.Windows.Forms.DataGridView
    Friend WithEvents pnlSELECIONAR_EQUIP As Galnelia.ControlsNet.secPANEL
    Friend WithEvents cmbSEL_EQUIP As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK_SEL_EQUIP As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents cmdFECHAR_SEL_EQUIP As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_BIOMETRIA As System.Windows.Forms.ComboBox
    Friend WithEvents lblTIPO_BIOMETRIA As System.Windows.Forms.Label
    Friend WithEvents cmbCAP_EQUIP As System.Windows.Forms.ComboBox
    Friend WithEvents lblCAP_EQUIP As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnCAP_CANCELAR As Galnelia.ControlsNet.secBOTAO

    Private PessoaID As Integer
    Private PessoaNIdentificador As String
    ''' <summary>
    ''' Only one thread reference is held, so starting another worker replaces the one stored here.
    ''' </summary>
    Private t As System.Threading.Thread
    ''' <summary>
    ''' Starts False, so a capture counts as not cancelled until code sets it.
    ''' </summary>
    Private cancelouCaptura As Boolean = False
    Private telaCarregada As Boolean = False
    Private lstTEMPLATES As New List(Of TemplateScanner)
    Private melhor_template As TemplateScanner
    Private quantidade_digitais As Integer
    Private tipos_scanner() As TiposBiometrias
    ''' <summary>
    ''' Defaults to NaoInformado until a biometric type is selected.
    ''' </summary>
    Private tipo_biometria_selecionada As TiposBiometrias = TiposBiometrias.NaoInformado
    ''' <summary>
    ''' Starts as Nothing rather than an empty array.
    ''' </summary>
    Private tmp_antes() As Byte = Nothing
    Private imagens_antes As New List(Of System.Drawing.Image)
    Private comunicando As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose call, not on the
            ' finalizer path where disposing is False, and only if the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even when releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
