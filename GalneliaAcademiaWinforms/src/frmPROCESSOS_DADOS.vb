' Partial Windows Forms form holding Portuguese caption strings, state fields for the process
' identified by ProcessoID, the designer constructor and Dispose, and relay-time text boxes with
' their labels. The constructor calls InitializeComponent before anything else.
Imports Galnelia.ControlsNet
Imports Galnelia.Comum
Imports Dalssoft.DiagramNet

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPROCESSOS_DADOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fixed Portuguese captions, each assigned once when its field is initialized.
    ''' </summary>
    Private palavra_inicio As String = "Início"
    Private palavra_acionar_rele As String = "Acionar rele"
    Private palavra_aguardar_segundos As String = "Aguardar segundos"
    Private palavra_enviar_email As String = "Enviar e-mail"
    Private palavra_enviar_sms As String = "Enviar SMS"
    Private palavra_gravar_aviso As String = "Gravar aviso"
    Private palavra_gravar_imagem As String = "Gravar imagem"
    Private palavra_parar_processo As String = "Parar processo"
    Private palavra_executar_programa As String = "Executar programa"

    Private lstOrdem As New List(Of String)
    ''' <summary>
    ''' Starts as an empty array rather than Nothing, so its Length is 0 before any item is added.
    ''' </summary>
    Private lstConfigs() As stConfigItem = {}
    ''' <summary>
    ''' Public so a caller can set it before the form is used, and 0 until then.
    ''' </summary>
    Public ProcessoID As Integer = 0

    ''' <summary>
    ''' Counter that starts at 1, not 0.
    ''' </summary>
    Private cont As Integer = 1

    Private mNaoAtualizarTelaCadastro As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' The container is disposed only on an explicit Dispose call, with disposing True, and
            ' only if it exists.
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
    ''' WithEvents lets methods with Handles clauses receive these controls' events.
    ''' </summary>
    Friend WithEvents lbl22 As System.Windows.Forms.Label
    Friend WithEvents txtCFG_RELE_TEMPO21 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lbl21 As System.Windows.Forms.Label
    Friend WithEvents txtCFG_RELE_TEMPO20 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lbl20 As System.Windows.Forms.Label
    Friend WithEvents txtCFG_RELE_TEMPO19 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lbl19 As System.Windows.Forms.Label
    Friend WithEvents txtCFG_RELE_TEMPO18 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lbl18 As System.Windows.Forms.Label
    Friend WithEvents txtCFG_RELE_TEMPO17 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lbl17 As System.Windows.Forms.Label

End Class
