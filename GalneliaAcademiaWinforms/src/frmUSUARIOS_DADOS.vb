<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmUSUARIOS_DADOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before anything touches the controls; until then every
    ''' WithEvents field below is Nothing and using one throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed members may only be released when disposing is True; on a finalizer call other
        ' objects may already be collected. components stays Nothing when no designer component
        ' needed a container, so the check guards that case too.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must run on every path, including disposing False, so the window handle
        ' and child controls are still released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This is a public field with no setter logic, so it holds 0 until a caller assigns it.
    ''' </summary>
    Public xID_USUARIO As Integer

    ''' <summary>
    ''' Created as the form is built, so it is ready before Load runs and is only replaced if a
    ''' caller assigns over it.
    ''' </summary>
    Public xDADOS As New Galnelia.Comum.Usuarios.stuUSUARIOS

End Class
