' Holds the fields and controls of a form partial class: two data tables, flags for adding,
' changing and listing overdue entries, and the id of the appointment being edited. The
' constructor builds the controls, and Dispose releases the designer's component container.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAGENDA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created with the form, so both tables are empty but never Nothing.
    ''' </summary>
    Dim dtPESSOAS As New DataTable
    Dim dtRELAC As New DataTable

    Dim pode_incluir As Boolean = True
    Dim pode_alterar As Boolean = True

    Dim lista_atrasados As Boolean = False

    ''' <summary>
    ''' The id of the appointment AlteraItem loaded, which OK saves whatever row is selected then.
    ''' </summary>
    Dim id_agenda_alteracao As Integer

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer added no components. Disposing is False on the
        ' finalizer path, where managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every path, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new instance moves
    ''' the handlers to it.
    ''' </summary>
    Friend WithEvents cboFILTRO4 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO4 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO3 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO3 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO2 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO1 As System.Windows.Forms.Label
    Friend WithEvents btnLIMPAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnOK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents cboCLASSIF As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboEMPRESA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtTEXTO As System.Windows.Forms.TextBox

End Class
