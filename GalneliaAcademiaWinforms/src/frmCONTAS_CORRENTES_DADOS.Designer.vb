<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCONTAS_CORRENTES_DADOS
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCONTAS_CORRENTES_DADOS))
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL
        Me.txtSALDO_INICIAL = New Galnelia.ControlsNet.secTEXT
        Me.Label15 = New System.Windows.Forms.Label
        Me.mc = New System.Windows.Forms.MonthCalendar
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtCOD_CEDENTE_DIGITO = New Galnelia.ControlsNet.secTEXT
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtCONTA_CORRENTE_DIGITO = New Galnelia.ControlsNet.secTEXT
        Me.cboLAYOUT_BOLETO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtINSTRUCOES = New Galnelia.ControlsNet.secTEXT
        Me.txtAGENCIA_DIGITO = New Galnelia.ControlsNet.secTEXT
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtVARIACAO_CARTEIRA = New Galnelia.ControlsNet.secTEXT
        Me.btnDATA_ABERTURA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label11 = New System.Windows.Forms.Label
        Me.mskDATA_ABERTURA = New Galnelia.ControlsNet.secMASKED
        Me.txtCARTEIRA = New Galnelia.ControlsNet.secTEXT
        Me.cboBANCO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.txtNUMERO_CONVENIO = New Galnelia.ControlsNet.secTEXT
        Me.txtN_CONTA_CORRENTE = New Galnelia.ControlsNet.secTEXT
        Me.txtAGENCIA = New Galnelia.ControlsNet.secTEXT
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkGERAR_BOLETOS = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtCOD_CEDENTE = New Galnelia.ControlsNet.secTEXT
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblPROVISORIO = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.txtDESCRICAO = New Galnelia.ControlsNet.secTEXT
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblSTATUS = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(101, 527)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 2
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(11, 527)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 1
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.txtSALDO_INICIAL)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.mc)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.txtCOD_CEDENTE_DIGITO)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.txtCONTA_CORRENTE_DIGITO)
        Me.Panel1.Controls.Add(Me.cboLAYOUT_BOLETO)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.txtINSTRUCOES)
        Me.Panel1.Controls.Add(Me.txtAGENCIA_DIGITO)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtVARIACAO_CARTEIRA)
        Me.Panel1.Controls.Add(Me.btnDATA_ABERTURA)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.mskDATA_ABERTURA)
        Me.Panel1.Controls.Add(Me.txtCARTEIRA)
        Me.Panel1.Controls.Add(Me.cboBANCO)
        Me.Panel1.Controls.Add(Me.txtNUMERO_CONVENIO)
        Me.Panel1.Controls.Add(Me.txtN_CONTA_CORRENTE)
        Me.Panel1.Controls.Add(Me.txtAGENCIA)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.chkGERAR_BOLETOS)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtCOD_CEDENTE)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.lblPROVISORIO)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Controls.Add(Me.txtDESCRICAO)
        Me.Panel1.Controls.Add(Me.Label48)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(11, 58)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(731, 456)
        Me.Panel1.TabIndex = 0
        '
        'txtSALDO_INICIAL
        '
        Me.txtSALDO_INICIAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSALDO_INICIAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSALDO_INICIAL.Location = New System.Drawing.Point(159, 189)
        Me.txtSALDO_INICIAL.MaxLength = 10
        Me.txtSALDO_INICIAL.Name = "txtSALDO_INICIAL"
        Me.txtSALDO_INICIAL.Size = New System.Drawing.Size(136, 21)
        Me.txtSALDO_INICIAL.TabIndex = 8
        Me.txtSALDO_INICIAL.Text = "0,00"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(13, 197)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 13)
        Me.Label15.TabIndex = 138
        Me.Label15.Text = "Saldo Inicial"
        '
        'mc
        '
        Me.mc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mc.Location = New System.Drawing.Point(518, 394)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 134
        Me.mc.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(13, 223)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(69, 18)
        Me.Label14.TabIndex = 136
        Me.Label14.Text = "Boletos"
        '
        'txtCOD_CEDENTE_DIGITO
        '
        Me.txtCOD_CEDENTE_DIGITO.Enabled = False
        Me.txtCOD_CEDENTE_DIGITO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCOD_CEDENTE_DIGITO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCOD_CEDENTE_DIGITO.Location = New System.Drawing.Point(311, 278)
        Me.txtCOD_CEDENTE_DIGITO.MaxLength = 1
        Me.txtCOD_CEDENTE_DIGITO.Name = "txtCOD_CEDENTE_DIGITO"
        Me.txtCOD_CEDENTE_DIGITO.Size = New System.Drawing.Size(24, 21)
        Me.txtCOD_CEDENTE_DIGITO.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(297, 283)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(12, 13)
        Me.Label10.TabIndex = 126
        Me.Label10.Text = "-"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(13, 421)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(103, 13)
        Me.Label13.TabIndex = 135
        Me.Label13.Text = "Layout do Boleto"
        '
        'txtCONTA_CORRENTE_DIGITO
        '
        Me.txtCONTA_CORRENTE_DIGITO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCONTA_CORRENTE_DIGITO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCONTA_CORRENTE_DIGITO.Location = New System.Drawing.Point(352, 108)
        Me.txtCONTA_CORRENTE_DIGITO.MaxLength = 1
        Me.txtCONTA_CORRENTE_DIGITO.Name = "txtCONTA_CORRENTE_DIGITO"
        Me.txtCONTA_CORRENTE_DIGITO.Size = New System.Drawing.Size(24, 21)
        Me.txtCONTA_CORRENTE_DIGITO.TabIndex = 4
        '
        'cboLAYOUT_BOLETO
        '
        Me.cboLAYOUT_BOLETO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboLAYOUT_BOLETO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboLAYOUT_BOLETO.Enabled = False
        Me.cboLAYOUT_BOLETO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboLAYOUT_BOLETO.FormattingEnabled = True
        Me.cboLAYOUT_BOLETO.Location = New System.Drawing.Point(158, 413)
        Me.cboLAYOUT_BOLETO.MaxLength = 50
        Me.cboLAYOUT_BOLETO.Name = "cboLAYOUT_BOLETO"
        Me.cboLAYOUT_BOLETO.Size = New System.Drawing.Size(177, 21)
        Me.cboLAYOUT_BOLETO.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(338, 113)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(12, 13)
        Me.Label9.TabIndex = 126
        Me.Label9.Text = "-"
        '
        'txtINSTRUCOES
        '
        Me.txtINSTRUCOES.Enabled = False
        Me.txtINSTRUCOES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtINSTRUCOES.Location = New System.Drawing.Point(158, 386)
        Me.txtINSTRUCOES.MaxLength = 50
        Me.txtINSTRUCOES.Name = "txtINSTRUCOES"
        Me.txtINSTRUCOES.Size = New System.Drawing.Size(253, 21)
        Me.txtINSTRUCOES.TabIndex = 15
        '
        'txtAGENCIA_DIGITO
        '
        Me.txtAGENCIA_DIGITO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAGENCIA_DIGITO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtAGENCIA_DIGITO.Location = New System.Drawing.Point(311, 81)
        Me.txtAGENCIA_DIGITO.MaxLength = 1
        Me.txtAGENCIA_DIGITO.Name = "txtAGENCIA_DIGITO"
        Me.txtAGENCIA_DIGITO.Size = New System.Drawing.Size(24, 21)
        Me.txtAGENCIA_DIGITO.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(13, 394)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(67, 13)
        Me.Label12.TabIndex = 132
        Me.Label12.Text = "Instruções"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(297, 86)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(12, 13)
        Me.Label8.TabIndex = 124
        Me.Label8.Text = "-"
        '
        'txtVARIACAO_CARTEIRA
        '
        Me.txtVARIACAO_CARTEIRA.Enabled = False
        Me.txtVARIACAO_CARTEIRA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtVARIACAO_CARTEIRA.Location = New System.Drawing.Point(158, 359)
        Me.txtVARIACAO_CARTEIRA.MaxLength = 10
        Me.txtVARIACAO_CARTEIRA.Name = "txtVARIACAO_CARTEIRA"
        Me.txtVARIACAO_CARTEIRA.Size = New System.Drawing.Size(137, 21)
        Me.txtVARIACAO_CARTEIRA.TabIndex = 14
        '
        'btnDATA_ABERTURA
        '
        Me.btnDATA_ABERTURA.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_ABERTURA.BackgroundImage = CType(resources.GetObject("btnDATA_ABERTURA.BackgroundImage"), System.Drawing.Image)
        Me.btnDATA_ABERTURA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_ABERTURA.FlatAppearance.BorderSize = 0
        Me.btnDATA_ABERTURA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_ABERTURA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_ABERTURA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_ABERTURA.Location = New System.Drawing.Point(239, 162)
        Me.btnDATA_ABERTURA.Name = "btnDATA_ABERTURA"
        Me.btnDATA_ABERTURA.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_ABERTURA.TabIndex = 7
        Me.btnDATA_ABERTURA.TabStop = False
        Me.btnDATA_ABERTURA.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(13, 367)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(126, 13)
        Me.Label11.TabIndex = 130
        Me.Label11.Text = "Variação da Carteira"
        '
        'mskDATA_ABERTURA
        '
        Me.mskDATA_ABERTURA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_ABERTURA.Location = New System.Drawing.Point(159, 162)
        Me.mskDATA_ABERTURA.Mask = "##/##/####"
        Me.mskDATA_ABERTURA.Name = "mskDATA_ABERTURA"
        Me.mskDATA_ABERTURA.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_ABERTURA.TabIndex = 6
        Me.mskDATA_ABERTURA.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_ABERTURA.ValidatingType = GetType(Date)
        '
        'txtCARTEIRA
        '
        Me.txtCARTEIRA.Enabled = False
        Me.txtCARTEIRA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCARTEIRA.Location = New System.Drawing.Point(158, 332)
        Me.txtCARTEIRA.MaxLength = 10
        Me.txtCARTEIRA.Name = "txtCARTEIRA"
        Me.txtCARTEIRA.Size = New System.Drawing.Size(137, 21)
        Me.txtCARTEIRA.TabIndex = 13
        '
        'cboBANCO
        '
        Me.cboBANCO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboBANCO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboBANCO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboBANCO.FormattingEnabled = True
        Me.cboBANCO.Location = New System.Drawing.Point(159, 135)
        Me.cboBANCO.MaxLength = 50
        Me.cboBANCO.Name = "cboBANCO"
        Me.cboBANCO.Size = New System.Drawing.Size(405, 21)
        Me.cboBANCO.TabIndex = 5
        '
        'txtNUMERO_CONVENIO
        '
        Me.txtNUMERO_CONVENIO.Enabled = False
        Me.txtNUMERO_CONVENIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNUMERO_CONVENIO.Location = New System.Drawing.Point(158, 305)
        Me.txtNUMERO_CONVENIO.MaxLength = 10
        Me.txtNUMERO_CONVENIO.Name = "txtNUMERO_CONVENIO"
        Me.txtNUMERO_CONVENIO.Size = New System.Drawing.Size(137, 21)
        Me.txtNUMERO_CONVENIO.TabIndex = 12
        '
        'txtN_CONTA_CORRENTE
        '
        Me.txtN_CONTA_CORRENTE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtN_CONTA_CORRENTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtN_CONTA_CORRENTE.Location = New System.Drawing.Point(159, 108)
        Me.txtN_CONTA_CORRENTE.MaxLength = 30
        Me.txtN_CONTA_CORRENTE.Name = "txtN_CONTA_CORRENTE"
        Me.txtN_CONTA_CORRENTE.Size = New System.Drawing.Size(176, 21)
        Me.txtN_CONTA_CORRENTE.TabIndex = 3
        '
        'txtAGENCIA
        '
        Me.txtAGENCIA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAGENCIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtAGENCIA.Location = New System.Drawing.Point(159, 81)
        Me.txtAGENCIA.MaxLength = 20
        Me.txtAGENCIA.Name = "txtAGENCIA"
        Me.txtAGENCIA.Size = New System.Drawing.Size(136, 21)
        Me.txtAGENCIA.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 170)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Data Abertura"
        '
        'chkGERAR_BOLETOS
        '
        Me.chkGERAR_BOLETOS.AutoSize = True
        Me.chkGERAR_BOLETOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGERAR_BOLETOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkGERAR_BOLETOS.Location = New System.Drawing.Point(158, 255)
        Me.chkGERAR_BOLETOS.Name = "chkGERAR_BOLETOS"
        Me.chkGERAR_BOLETOS.Size = New System.Drawing.Size(286, 17)
        Me.chkGERAR_BOLETOS.TabIndex = 9
        Me.chkGERAR_BOLETOS.Text = "Permitir que esta conta corrente gere boletos"
        Me.chkGERAR_BOLETOS.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 143)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Banco"
        '
        'txtCOD_CEDENTE
        '
        Me.txtCOD_CEDENTE.Enabled = False
        Me.txtCOD_CEDENTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCOD_CEDENTE.Location = New System.Drawing.Point(158, 278)
        Me.txtCOD_CEDENTE.MaxLength = 10
        Me.txtCOD_CEDENTE.Name = "txtCOD_CEDENTE"
        Me.txtCOD_CEDENTE.Size = New System.Drawing.Size(137, 21)
        Me.txtCOD_CEDENTE.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Nº Conta Corrente"
        '
        'lblPROVISORIO
        '
        Me.lblPROVISORIO.AutoSize = True
        Me.lblPROVISORIO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPROVISORIO.Location = New System.Drawing.Point(12, 286)
        Me.lblPROVISORIO.Name = "lblPROVISORIO"
        Me.lblPROVISORIO.Size = New System.Drawing.Size(99, 13)
        Me.lblPROVISORIO.TabIndex = 90
        Me.lblPROVISORIO.Text = "Código Cedente"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Agência"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(13, 340)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(54, 13)
        Me.Label45.TabIndex = 60
        Me.Label45.Text = "Carteira"
        '
        'txtDESCRICAO
        '
        Me.txtDESCRICAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDESCRICAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDESCRICAO.Location = New System.Drawing.Point(159, 54)
        Me.txtDESCRICAO.MaxLength = 50
        Me.txtDESCRICAO.Name = "txtDESCRICAO"
        Me.txtDESCRICAO.Size = New System.Drawing.Size(405, 21)
        Me.txtDESCRICAO.TabIndex = 0
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(12, 313)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(128, 13)
        Me.Label48.TabIndex = 59
        Me.Label48.Text = "Número do Convênio"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Descrição"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Dados de Identificação"
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.Location = New System.Drawing.Point(219, 29)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(89, 13)
        Me.lblSTATUS.TabIndex = 23
        Me.lblSTATUS.Text = "Incluir - Editar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(49, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(164, 18)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Contas Correntes |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iCONTA_CORRENTE
        Me.PictureBox1.Location = New System.Drawing.Point(11, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'frmCONTAS_CORRENTES_DADOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(751, 557)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmCONTAS_CORRENTES_DADOS"
        Me.Text = "Cadastro de"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Panel1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents txtDESCRICAO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAGENCIA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtN_CONTA_CORRENTE As Galnelia.ControlsNet.secTEXT
    Friend WithEvents cboBANCO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents btnDATA_ABERTURA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents mskDATA_ABERTURA As Galnelia.ControlsNet.secMASKED
    Friend WithEvents mc As System.Windows.Forms.MonthCalendar
    Friend WithEvents txtCONTA_CORRENTE_DIGITO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAGENCIA_DIGITO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCOD_CEDENTE As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lblPROVISORIO As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents chkGERAR_BOLETOS As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboLAYOUT_BOLETO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents txtINSTRUCOES As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtVARIACAO_CARTEIRA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCARTEIRA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtNUMERO_CONVENIO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtCOD_CEDENTE_DIGITO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtSALDO_INICIAL As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class
