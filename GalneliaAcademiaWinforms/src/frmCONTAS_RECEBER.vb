' Declares the controls and private state of a Windows Forms form for receivables, holding tables
' of people, installments and payments, change flags, print-setting keys and cheque data. The
' constructor runs InitializeComponent, which creates the controls declared WithEvents so that
' Handles clauses can receive their events.
Imports Galnelia.Comum
Imports CLA = Galnelia.Automacao.CLASSES.CONTAS_RECEBER
Imports CLA_PAR = Galnelia.Automacao.CLASSES.PARCELAS_CONTAS_RECEBER
Imports CLA_PAG = Galnelia.Automacao.CLASSES.PAGAMENTOS_CONTAS_RECEBER
Imports CLA_CON = Galnelia.Automacao.CLASSES.CONTAS
Imports CLA_CFG = Galnelia.Automacao.CLASSES.CONFIGURACOES
Imports CLA_CFI = Galnelia.Automacao.CLASSES.CONFIGURACOES_IMPRESSOS
Imports Galnelia.Comum.Numeros
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCONTAS_RECEBER


    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container the designer uses to hold components so they are disposed together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents txtPRODUTO_VALOR_UNITARIO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lblPRODUTO_VALOR_UNITARIO As System.Windows.Forms.Label
    Friend WithEvents btnDESMARCAR_PRODUTOS As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnMARCAR_PRODUTO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents lstPRODUTOS As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents nudSALTORECIBO As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblCHEQUE As System.Windows.Forms.Label
    Friend WithEvents pnlCHEQUE As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents txtCHEQUE As Galnelia.ControlsNet.secTEXT
    Friend WithEvents btnINCLUI_ALTERA_CHEQUE As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnLIMPA_CHEQUE As Galnelia.ControlsNet.secFLATBOTAO

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because each WithEvents
    ''' control stays Nothing until it is assigned there.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region "Campos Private"
    ''' <summary>
    ''' Each table is created empty at field initialization, so it exists before the constructor
    ''' body runs.
    ''' </summary>
    Private dtPESSOAS As New DataTable
    Private dtPARCELAS As New DataTable
    Private dtPAGAMENTOS As New DataTable

    ''' <summary>
    ''' Both flags start False, the Boolean default.
    ''' </summary>
    Private alterou_conta, alterou_pagtos As Boolean
    ''' <summary>
    ''' Constant key names for stored settings of the last receipt print type and copy count.
    ''' </summary>
    Private Const ULTIMO_TIPO_IMPRESSAO As String = "ULT_TIPO_IMPRESSAO_RECIBO"
    Private Const ULTIMA_IMPRESSAO_VIAS As String = "ULT_NUMERO_VIAS"

    ''' <summary>
    ''' Both start True, so including and excluding payments begin enabled.
    ''' </summary>
    Private incluir_pagto_enabled As Boolean = True
    Private excluir_pagto_enabled As Boolean = True
    Private logo As System.Drawing.Image
    Private subtitulo As String


    ''' <summary>
    ''' Created with New as a field initializer, so its fields hold their default values when the
    ''' form is built.
    ''' </summary>
    Private stuChequePnlPagamento As New Comum.Cheques.stuCHEQUE

#End Region

#End Region

End Class
