' Sets up the form's field state, builds its controls on construction and releases the component
' container on disposal.
Imports Galnelia.ControlsNet
Imports Galnelia.Comum.Cadastros

Partial Public Class frmPESSOA_DADOS
    Inherits System.Windows.Forms.Form

#Region "Variaveis"

    Public PermiteLetrasNIdentificador As Boolean = False
    Dim xClassifID As Integer = 0
    ''' <summary>
    ''' This is built during construction, so modPRINCIPAL.DLLSessao must be usable before the form
    ''' is created.
    ''' </summary>
    Dim NENHUM_HORARIO As String = "<" & modPRINCIPAL.DLLSessao.TraduzPalavra("Não especificado", False, False) & ">"

    Private restri_alt As Boolean = False
    Private clicou_concluir As Boolean = False
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on explicit disposal, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
