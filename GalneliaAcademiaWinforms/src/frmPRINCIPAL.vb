' Designer-side part of the main form: the constructor builds the designer controls, Dispose frees
' the designer's component container, and the fields keep a timer plus some private state.
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports Galnelia
Imports System.Threading
Imports Galnelia.AcademiaWinforms.Managers
Imports System.ServiceModel
Imports System.ServiceModel.Description

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPRINCIPAL
    Inherits System.Windows.Forms.Form

    Private personalizado As Boolean
    ''' <summary>
    ''' Starts disabled with a 3000 ms interval, so it ticks only after something sets Enabled to
    ''' True.
    ''' </summary>
    Private WithEvents tmrMSG As New System.Windows.Forms.Timer With {.Enabled = False, .Interval = 3000}
    Dim caminho_atualizacao As String = String.Empty

    Dim data_ultima_propaganda As DateTime
    Dim exec_propaganda As Boolean

    ''' <summary>
    ''' InitializeComponent must run first so designer controls exist before use.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer adds no container-owned components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents mnu2REL_CHEQUES As ToolStripMenuItem
End Class
