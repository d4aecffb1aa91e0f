' Part of a form class that declares its controls and three integer fields, and overrides Dispose
' to release the designer's component container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFICHA_TREINO_DADOS
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed if releasing the components
        ' throws.
        Try
            ' Components are only touched on an explicit Dispose call (disposing True), and only
            ' when a container was actually created.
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
    ''' WithEvents lets methods bind to these controls' events through Handles clauses, and Friend
    ''' exposes the controls to the rest of the assembly.
    ''' </summary>
    Friend WithEvents txtREPETICOES As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSERIE As Galnelia.ControlsNet.secTEXT
    Friend WithEvents cboExercicio As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnExercicioOk As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnExercicioCancelar As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnDATA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnREAVALIACAO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnIMPRIMIR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents pnlIMPRIMIR As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnIMPRIMIR_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnIMPRIMIR_CANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboFICHA_TIPOIMPRESSAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label82 As System.Windows.Forms.Label

    ''' <summary>
    ''' Each form instance keeps its own copy of these integers, which start at zero until set.
    ''' </summary>
    Private ficha_treino_id As Integer
    Private pessoa_id As Integer
    Private OrdemGrid As Integer
End Class
