Partial Class frmCONTAS_PAGAR
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  Não o modifique
    'usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCONTAS_PAGAR))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL
        Me.cboTIPO_PERIODO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.btnDATA_FIM = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnDATA_INI = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnATUALIZAR = New Galnelia.ControlsNet.secBOTAO
        Me.cboNOME = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label3 = New System.Windows.Forms.Label
        Me.mskDATA_FIM = New Galnelia.ControlsNet.secMASKED
        Me.Label2 = New System.Windows.Forms.Label
        Me.mskDATA_INI = New Galnelia.ControlsNet.secMASKED
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnIMPRIMIR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.dgvGRADE = New System.Windows.Forms.DataGridView
        Me.pnlVAZIO = New Galnelia.ControlsNet.secPANEL
        Me.Label5 = New System.Windows.Forms.Label
        Me.lnkCONSULTA_CADASTRO = New System.Windows.Forms.LinkLabel
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblPREV_NUM = New System.Windows.Forms.Label
        Me.lblREAL_NUM = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.mc = New System.Windows.Forms.MonthCalendar
        Me.pnlCONTA = New Galnelia.ControlsNet.secPANEL
        Me.pnlPESSOA = New System.Windows.Forms.FlowLayoutPanel
        Me.txtNOME = New Galnelia.ControlsNet.secTEXT
        Me.btnPROCURAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnREMOVER_PESSOA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.cboTIPO_CREDOR = New Galnelia.ControlsNet.secCOMBOBOX
        Me.txtDESCONTO = New Galnelia.ControlsNet.secTEXT
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtJUROS = New Galnelia.ControlsNet.secTEXT
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtMULTA = New Galnelia.ControlsNet.secTEXT
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnDATA_PAGO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.cboCONTA_CORRENTE = New Galnelia.ControlsNet.secCOMBOBOX
        Me.txtVALOR_PAGO = New Galnelia.ControlsNet.secTEXT
        Me.Label24 = New System.Windows.Forms.Label
        Me.cboTIPO_PAGTO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label25 = New System.Windows.Forms.Label
        Me.mskDATA_PAGO = New Galnelia.ControlsNet.secMASKED
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.chkAUTO_QUITAR = New System.Windows.Forms.CheckBox
        Me.txtALTERACAO = New Galnelia.ControlsNet.secTEXT
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtVALOR = New Galnelia.ControlsNet.secTEXT
        Me.btnDATA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtOBS = New Galnelia.ControlsNet.secTEXT
        Me.cboEMPRESA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.mskDATA = New Galnelia.ControlsNet.secMASKED
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnREG_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnREG_CANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label21 = New System.Windows.Forms.Label
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblREAL_VALOR = New System.Windows.Forms.Label
        Me.lblPREV_VALOR = New System.Windows.Forms.Label
        Me.lnkEXCLUIR = New System.Windows.Forms.LinkLabel
        Me.lnkALTERAR = New System.Windows.Forms.LinkLabel
        Me.lnkINCLUIR = New System.Windows.Forms.LinkLabel
        Me.lnkCOPIAR_CONTAS = New System.Windows.Forms.LinkLabel
        Me.lnkPARCELAR_CONTA = New System.Windows.Forms.LinkLabel
        Me.pnlPARCELAMENTOS = New Galnelia.ControlsNet.secPANEL
        Me.pnlPARCELAMENTO_INCLUIR = New Galnelia.ControlsNet.secPANEL
        Me.txtVALOR_PARCELA = New Galnelia.ControlsNet.secTEXT
        Me.Label22 = New System.Windows.Forms.Label
        Me.btnDATA_PARCELA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.mskDATA_PARCELA = New Galnelia.ControlsNet.secMASKED
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnINCLUIR_PARCELA_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnINCLUIR_PARCELA_CANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label40 = New System.Windows.Forms.Label
        Me.lblPARCELA_TOTAL = New System.Windows.Forms.Label
        Me.btnPARCELA_EXCLUIR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnPARCELA_INCLUIR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label42 = New System.Windows.Forms.Label
        Me.dgvPARCELAS = New System.Windows.Forms.DataGridView
        Me.lnkPREVER_PARCELAS = New System.Windows.Forms.LinkLabel
        Me.txtPARCELA_NUMERO = New Galnelia.ControlsNet.secTEXT
        Me.txtPARCELA_DIA_VENCTO = New Galnelia.ControlsNet.secTEXT
        Me.cboPARCELA_SERVICO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.btnPARCELA_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnPARCELA_CANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label39 = New System.Windows.Forms.Label
        Me.pnlIMPRIMIR = New Galnelia.ControlsNet.secPANEL
        Me.txtNUMERO_VIAS = New Galnelia.ControlsNet.secTEXT
        Me.Label34 = New System.Windows.Forms.Label
        Me.cboTIPO_IMPRESSAO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label27 = New System.Windows.Forms.Label
        Me.btnOK_IMPRIMIR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCANCELAR_IMPRIMIR = New Galnelia.ControlsNet.secBOTAO
        Me.Label44 = New System.Windows.Forms.Label
        Me.btnIMPRIMIR_RELATORIO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.pnlCOPIAR_CONTAS = New Galnelia.ControlsNet.secPANEL
        Me.chkFORCAR_DATA = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtCOPIAR_CONTA_INTERVALO = New Galnelia.ControlsNet.secTEXT
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtCOPIAR_CONTA_VEZES = New Galnelia.ControlsNet.secTEXT
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnCOPIAR_CONTA_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnCOPIAR_CONTA_CANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblATRASO_VALOR = New System.Windows.Forms.Label
        Me.lblATRASO_NUM = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.pnlRECIBO = New Galnelia.ControlsNet.secPANEL
        Me.Label48 = New System.Windows.Forms.Label
        Me.cboVIAS = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboTIPO_IMPRESSAO_RECIBO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label17 = New System.Windows.Forms.Label
        Me.btnGERAR_RECIBO = New Galnelia.ControlsNet.secBOTAO
        Me.btnCANCELAR_RECIBO = New Galnelia.ControlsNet.secBOTAO
        Me.Label26 = New System.Windows.Forms.Label
        Me.SecPANEL1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVAZIO.SuspendLayout()
        Me.pnlCONTA.SuspendLayout()
        Me.pnlPESSOA.SuspendLayout()
        Me.pnlPARCELAMENTOS.SuspendLayout()
        Me.pnlPARCELAMENTO_INCLUIR.SuspendLayout()
        CType(Me.dgvPARCELAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlIMPRIMIR.SuspendLayout()
        Me.pnlCOPIAR_CONTAS.SuspendLayout()
        Me.pnlRECIBO.SuspendLayout()
        Me.SuspendLayout()
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.cboTIPO_PERIODO)
        Me.SecPANEL1.Controls.Add(Me.btnDATA_FIM)
        Me.SecPANEL1.Controls.Add(Me.btnDATA_INI)
        Me.SecPANEL1.Controls.Add(Me.btnATUALIZAR)
        Me.SecPANEL1.Controls.Add(Me.cboNOME)
        Me.SecPANEL1.Controls.Add(Me.Label3)
        Me.SecPANEL1.Controls.Add(Me.mskDATA_FIM)
        Me.SecPANEL1.Controls.Add(Me.Label2)
        Me.SecPANEL1.Controls.Add(Me.mskDATA_INI)
        Me.SecPANEL1.Controls.Add(Me.Label4)
        Me.SecPANEL1.Location = New System.Drawing.Point(12, 53)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(871, 55)
        Me.SecPANEL1.TabIndex = 0
        '
        'cboTIPO_PERIODO
        '
        Me.cboTIPO_PERIODO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_PERIODO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_PERIODO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_PERIODO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_PERIODO.FormattingEnabled = True
        Me.cboTIPO_PERIODO.Location = New System.Drawing.Point(16, 25)
        Me.cboTIPO_PERIODO.MaxLength = 50
        Me.cboTIPO_PERIODO.Name = "cboTIPO_PERIODO"
        Me.cboTIPO_PERIODO.Size = New System.Drawing.Size(116, 21)
        Me.cboTIPO_PERIODO.TabIndex = 0
        '
        'btnDATA_FIM
        '
        Me.btnDATA_FIM.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_FIM.BackgroundImage = CType(resources.GetObject("btnDATA_FIM.BackgroundImage"), System.Drawing.Image)
        Me.btnDATA_FIM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_FIM.FlatAppearance.BorderSize = 0
        Me.btnDATA_FIM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_FIM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_FIM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_FIM.Location = New System.Drawing.Point(355, 25)
        Me.btnDATA_FIM.Name = "btnDATA_FIM"
        Me.btnDATA_FIM.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_FIM.TabIndex = 126
        Me.btnDATA_FIM.TabStop = False
        Me.btnDATA_FIM.UseVisualStyleBackColor = False
        '
        'btnDATA_INI
        '
        Me.btnDATA_INI.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_INI.BackgroundImage = CType(resources.GetObject("btnDATA_INI.BackgroundImage"), System.Drawing.Image)
        Me.btnDATA_INI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_INI.FlatAppearance.BorderSize = 0
        Me.btnDATA_INI.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_INI.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_INI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_INI.Location = New System.Drawing.Point(218, 24)
        Me.btnDATA_INI.Name = "btnDATA_INI"
        Me.btnDATA_INI.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_INI.TabIndex = 125
        Me.btnDATA_INI.TabStop = False
        Me.btnDATA_INI.UseVisualStyleBackColor = False
        '
        'btnATUALIZAR
        '
        Me.btnATUALIZAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnATUALIZAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnATUALIZAR.Location = New System.Drawing.Point(778, 25)
        Me.btnATUALIZAR.Name = "btnATUALIZAR"
        Me.btnATUALIZAR.Size = New System.Drawing.Size(81, 20)
        Me.btnATUALIZAR.TabIndex = 4
        Me.btnATUALIZAR.Text = "Atualizar"
        Me.btnATUALIZAR.UseVisualStyleBackColor = True
        '
        'cboNOME
        '
        Me.cboNOME.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboNOME.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboNOME.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboNOME.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNOME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboNOME.FormattingEnabled = True
        Me.cboNOME.Location = New System.Drawing.Point(382, 25)
        Me.cboNOME.MaxLength = 50
        Me.cboNOME.Name = "cboNOME"
        Me.cboNOME.Size = New System.Drawing.Size(384, 21)
        Me.cboNOME.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(379, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "Credor"
        '
        'mskDATA_FIM
        '
        Me.mskDATA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_FIM.Location = New System.Drawing.Point(275, 25)
        Me.mskDATA_FIM.Mask = "##/##/####"
        Me.mskDATA_FIM.Name = "mskDATA_FIM"
        Me.mskDATA_FIM.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_FIM.TabIndex = 2
        Me.mskDATA_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_FIM.ValidatingType = GetType(Date)
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(238, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "até"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'mskDATA_INI
        '
        Me.mskDATA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_INI.Location = New System.Drawing.Point(138, 25)
        Me.mskDATA_INI.Mask = "##/##/####"
        Me.mskDATA_INI.Name = "mskDATA_INI"
        Me.mskDATA_INI.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_INI.TabIndex = 1
        Me.mskDATA_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_INI.ValidatingType = GetType(Date)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Período"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 18)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Contas a Pagar"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iCONTA_PAGAR
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'btnIMPRIMIR
        '
        Me.btnIMPRIMIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIMPRIMIR.Enabled = False
        Me.btnIMPRIMIR.FlatAppearance.BorderSize = 0
        Me.btnIMPRIMIR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnIMPRIMIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnIMPRIMIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIMPRIMIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIMPRIMIR.Image = CType(resources.GetObject("btnIMPRIMIR.Image"), System.Drawing.Image)
        Me.btnIMPRIMIR.Location = New System.Drawing.Point(669, 12)
        Me.btnIMPRIMIR.Name = "btnIMPRIMIR"
        Me.btnIMPRIMIR.Size = New System.Drawing.Size(104, 32)
        Me.btnIMPRIMIR.TabIndex = 6
        Me.btnIMPRIMIR.TabStop = False
        Me.btnIMPRIMIR.Text = "Recibo"
        Me.btnIMPRIMIR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnIMPRIMIR.UseVisualStyleBackColor = True
        '
        'dgvGRADE
        '
        Me.dgvGRADE.AllowUserToAddRows = False
        Me.dgvGRADE.AllowUserToDeleteRows = False
        Me.dgvGRADE.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGRADE.BackgroundColor = System.Drawing.Color.White
        Me.dgvGRADE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGRADE.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGRADE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGRADE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGRADE.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGRADE.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvGRADE.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvGRADE.Location = New System.Drawing.Point(12, 114)
        Me.dgvGRADE.Name = "dgvGRADE"
        Me.dgvGRADE.ReadOnly = True
        Me.dgvGRADE.RowHeadersVisible = False
        Me.dgvGRADE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRADE.Size = New System.Drawing.Size(651, 436)
        Me.dgvGRADE.TabIndex = 1
        '
        'pnlVAZIO
        '
        Me.pnlVAZIO.BackColor = System.Drawing.Color.White
        Me.pnlVAZIO.Controls.Add(Me.Label5)
        Me.pnlVAZIO.Location = New System.Drawing.Point(155, 201)
        Me.pnlVAZIO.Name = "pnlVAZIO"
        Me.pnlVAZIO.Size = New System.Drawing.Size(346, 125)
        Me.pnlVAZIO.TabIndex = 8
        Me.pnlVAZIO.Visible = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(1, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(344, 18)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Não há contas neste período"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lnkCONSULTA_CADASTRO
        '
        Me.lnkCONSULTA_CADASTRO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkCONSULTA_CADASTRO.AutoSize = True
        Me.lnkCONSULTA_CADASTRO.Enabled = False
        Me.lnkCONSULTA_CADASTRO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCONSULTA_CADASTRO.Location = New System.Drawing.Point(669, 224)
        Me.lnkCONSULTA_CADASTRO.Name = "lnkCONSULTA_CADASTRO"
        Me.lnkCONSULTA_CADASTRO.Size = New System.Drawing.Size(118, 13)
        Me.lnkCONSULTA_CADASTRO.TabIndex = 2
        Me.lnkCONSULTA_CADASTRO.TabStop = True
        Me.lnkCONSULTA_CADASTRO.Text = "Consultar Cadastro"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(669, 126)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 13)
        Me.Label9.TabIndex = 64
        Me.Label9.Text = "Total Previsto"
        '
        'lblPREV_NUM
        '
        Me.lblPREV_NUM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPREV_NUM.BackColor = System.Drawing.Color.Transparent
        Me.lblPREV_NUM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPREV_NUM.Location = New System.Drawing.Point(772, 126)
        Me.lblPREV_NUM.Name = "lblPREV_NUM"
        Me.lblPREV_NUM.Size = New System.Drawing.Size(34, 13)
        Me.lblPREV_NUM.TabIndex = 65
        Me.lblPREV_NUM.Text = "0"
        Me.lblPREV_NUM.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblREAL_NUM
        '
        Me.lblREAL_NUM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblREAL_NUM.BackColor = System.Drawing.Color.Transparent
        Me.lblREAL_NUM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblREAL_NUM.Location = New System.Drawing.Point(769, 150)
        Me.lblREAL_NUM.Name = "lblREAL_NUM"
        Me.lblREAL_NUM.Size = New System.Drawing.Size(37, 13)
        Me.lblREAL_NUM.TabIndex = 67
        Me.lblREAL_NUM.Text = "0"
        Me.lblREAL_NUM.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(669, 150)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(94, 13)
        Me.Label12.TabIndex = 66
        Me.Label12.Text = "Total Realizado"
        '
        'mc
        '
        Me.mc.Location = New System.Drawing.Point(12, 554)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 71
        Me.mc.Visible = False
        '
        'pnlCONTA
        '
        Me.pnlCONTA.Controls.Add(Me.pnlPESSOA)
        Me.pnlCONTA.Controls.Add(Me.cboTIPO_CREDOR)
        Me.pnlCONTA.Controls.Add(Me.txtDESCONTO)
        Me.pnlCONTA.Controls.Add(Me.Label8)
        Me.pnlCONTA.Controls.Add(Me.txtJUROS)
        Me.pnlCONTA.Controls.Add(Me.Label7)
        Me.pnlCONTA.Controls.Add(Me.txtMULTA)
        Me.pnlCONTA.Controls.Add(Me.Label6)
        Me.pnlCONTA.Controls.Add(Me.btnDATA_PAGO)
        Me.pnlCONTA.Controls.Add(Me.cboCONTA_CORRENTE)
        Me.pnlCONTA.Controls.Add(Me.txtVALOR_PAGO)
        Me.pnlCONTA.Controls.Add(Me.Label24)
        Me.pnlCONTA.Controls.Add(Me.cboTIPO_PAGTO)
        Me.pnlCONTA.Controls.Add(Me.Label25)
        Me.pnlCONTA.Controls.Add(Me.mskDATA_PAGO)
        Me.pnlCONTA.Controls.Add(Me.Label29)
        Me.pnlCONTA.Controls.Add(Me.Label31)
        Me.pnlCONTA.Controls.Add(Me.chkAUTO_QUITAR)
        Me.pnlCONTA.Controls.Add(Me.txtALTERACAO)
        Me.pnlCONTA.Controls.Add(Me.Label33)
        Me.pnlCONTA.Controls.Add(Me.txtVALOR)
        Me.pnlCONTA.Controls.Add(Me.btnDATA)
        Me.pnlCONTA.Controls.Add(Me.Label23)
        Me.pnlCONTA.Controls.Add(Me.txtOBS)
        Me.pnlCONTA.Controls.Add(Me.cboEMPRESA)
        Me.pnlCONTA.Controls.Add(Me.mskDATA)
        Me.pnlCONTA.Controls.Add(Me.Label10)
        Me.pnlCONTA.Controls.Add(Me.Label11)
        Me.pnlCONTA.Controls.Add(Me.btnREG_OK)
        Me.pnlCONTA.Controls.Add(Me.btnREG_CANCELAR)
        Me.pnlCONTA.Controls.Add(Me.Label21)
        Me.pnlCONTA.Location = New System.Drawing.Point(179, 28)
        Me.pnlCONTA.Name = "pnlCONTA"
        Me.pnlCONTA.Size = New System.Drawing.Size(361, 424)
        Me.pnlCONTA.TabIndex = 0
        Me.pnlCONTA.Visible = False
        '
        'pnlPESSOA
        '
        Me.pnlPESSOA.Controls.Add(Me.txtNOME)
        Me.pnlPESSOA.Controls.Add(Me.btnPROCURAR)
        Me.pnlPESSOA.Controls.Add(Me.btnREMOVER_PESSOA)
        Me.pnlPESSOA.Location = New System.Drawing.Point(113, 9)
        Me.pnlPESSOA.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlPESSOA.Name = "pnlPESSOA"
        Me.pnlPESSOA.Size = New System.Drawing.Size(243, 25)
        Me.pnlPESSOA.TabIndex = 2
        Me.pnlPESSOA.Visible = False
        '
        'txtNOME
        '
        Me.txtNOME.Enabled = False
        Me.txtNOME.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNOME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME.Location = New System.Drawing.Point(3, 3)
        Me.txtNOME.MaxLength = 20
        Me.txtNOME.Name = "txtNOME"
        Me.txtNOME.Size = New System.Drawing.Size(182, 21)
        Me.txtNOME.TabIndex = 0
        '
        'btnPROCURAR
        '
        Me.btnPROCURAR.BackColor = System.Drawing.Color.Transparent
        Me.btnPROCURAR.BackgroundImage = My.Resources.Resources.btPROCURAR
        Me.btnPROCURAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPROCURAR.FlatAppearance.BorderSize = 0
        Me.btnPROCURAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnPROCURAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPROCURAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPROCURAR.Location = New System.Drawing.Point(191, 3)
        Me.btnPROCURAR.Name = "btnPROCURAR"
        Me.btnPROCURAR.Size = New System.Drawing.Size(21, 21)
        Me.btnPROCURAR.TabIndex = 1
        Me.btnPROCURAR.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnPROCURAR, "Procurar um credor")
        Me.btnPROCURAR.UseVisualStyleBackColor = False
        '
        'btnREMOVER_PESSOA
        '
        Me.btnREMOVER_PESSOA.BackColor = System.Drawing.Color.Transparent
        Me.btnREMOVER_PESSOA.BackgroundImage = My.Resources.Resources.btLIIMPAR
        Me.btnREMOVER_PESSOA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnREMOVER_PESSOA.FlatAppearance.BorderSize = 0
        Me.btnREMOVER_PESSOA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnREMOVER_PESSOA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnREMOVER_PESSOA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnREMOVER_PESSOA.Location = New System.Drawing.Point(218, 3)
        Me.btnREMOVER_PESSOA.Name = "btnREMOVER_PESSOA"
        Me.btnREMOVER_PESSOA.Size = New System.Drawing.Size(21, 21)
        Me.btnREMOVER_PESSOA.TabIndex = 2
        Me.btnREMOVER_PESSOA.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnREMOVER_PESSOA, "Limpar o campo credor")
        Me.btnREMOVER_PESSOA.UseVisualStyleBackColor = False
        '
        'cboTIPO_CREDOR
        '
        Me.cboTIPO_CREDOR.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_CREDOR.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_CREDOR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_CREDOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_CREDOR.FormattingEnabled = True
        Me.cboTIPO_CREDOR.Location = New System.Drawing.Point(10, 37)
        Me.cboTIPO_CREDOR.MaxLength = 50
        Me.cboTIPO_CREDOR.Name = "cboTIPO_CREDOR"
        Me.cboTIPO_CREDOR.Size = New System.Drawing.Size(98, 21)
        Me.cboTIPO_CREDOR.TabIndex = 0
        '
        'txtDESCONTO
        '
        Me.txtDESCONTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDESCONTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDESCONTO.Location = New System.Drawing.Point(114, 249)
        Me.txtDESCONTO.MaxLength = 10
        Me.txtDESCONTO.Name = "txtDESCONTO"
        Me.txtDESCONTO.Size = New System.Drawing.Size(101, 21)
        Me.txtDESCONTO.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 257)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 151
        Me.Label8.Text = "Desconto"
        '
        'txtJUROS
        '
        Me.txtJUROS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJUROS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtJUROS.Location = New System.Drawing.Point(114, 222)
        Me.txtJUROS.MaxLength = 10
        Me.txtJUROS.Name = "txtJUROS"
        Me.txtJUROS.Size = New System.Drawing.Size(101, 21)
        Me.txtJUROS.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 230)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 149
        Me.Label7.Text = "Juros"
        '
        'txtMULTA
        '
        Me.txtMULTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMULTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMULTA.Location = New System.Drawing.Point(114, 195)
        Me.txtMULTA.MaxLength = 10
        Me.txtMULTA.Name = "txtMULTA"
        Me.txtMULTA.Size = New System.Drawing.Size(101, 21)
        Me.txtMULTA.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 203)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 147
        Me.Label6.Text = "Multa"
        '
        'btnDATA_PAGO
        '
        Me.btnDATA_PAGO.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_PAGO.BackgroundImage = CType(resources.GetObject("btnDATA_PAGO.BackgroundImage"), System.Drawing.Image)
        Me.btnDATA_PAGO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_PAGO.Enabled = False
        Me.btnDATA_PAGO.FlatAppearance.BorderSize = 0
        Me.btnDATA_PAGO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_PAGO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_PAGO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_PAGO.Location = New System.Drawing.Point(194, 141)
        Me.btnDATA_PAGO.Name = "btnDATA_PAGO"
        Me.btnDATA_PAGO.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_PAGO.TabIndex = 7
        Me.btnDATA_PAGO.TabStop = False
        Me.btnDATA_PAGO.UseVisualStyleBackColor = False
        '
        'cboCONTA_CORRENTE
        '
        Me.cboCONTA_CORRENTE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCONTA_CORRENTE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCONTA_CORRENTE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCONTA_CORRENTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCONTA_CORRENTE.FormattingEnabled = True
        Me.cboCONTA_CORRENTE.Location = New System.Drawing.Point(114, 303)
        Me.cboCONTA_CORRENTE.MaxLength = 50
        Me.cboCONTA_CORRENTE.Name = "cboCONTA_CORRENTE"
        Me.cboCONTA_CORRENTE.Size = New System.Drawing.Size(217, 21)
        Me.cboCONTA_CORRENTE.TabIndex = 13
        '
        'txtVALOR_PAGO
        '
        Me.txtVALOR_PAGO.BackColor = System.Drawing.SystemColors.Control
        Me.txtVALOR_PAGO.Enabled = False
        Me.txtVALOR_PAGO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVALOR_PAGO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtVALOR_PAGO.Location = New System.Drawing.Point(114, 168)
        Me.txtVALOR_PAGO.MaxLength = 10
        Me.txtVALOR_PAGO.Name = "txtVALOR_PAGO"
        Me.txtVALOR_PAGO.Size = New System.Drawing.Size(101, 21)
        Me.txtVALOR_PAGO.TabIndex = 8
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(7, 311)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(93, 13)
        Me.Label24.TabIndex = 144
        Me.Label24.Text = "Conta corrente"
        '
        'cboTIPO_PAGTO
        '
        Me.cboTIPO_PAGTO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_PAGTO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_PAGTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_PAGTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_PAGTO.FormattingEnabled = True
        Me.cboTIPO_PAGTO.Location = New System.Drawing.Point(114, 276)
        Me.cboTIPO_PAGTO.MaxLength = 50
        Me.cboTIPO_PAGTO.Name = "cboTIPO_PAGTO"
        Me.cboTIPO_PAGTO.Size = New System.Drawing.Size(217, 21)
        Me.cboTIPO_PAGTO.TabIndex = 12
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(7, 284)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(31, 13)
        Me.Label25.TabIndex = 143
        Me.Label25.Text = "Tipo"
        '
        'mskDATA_PAGO
        '
        Me.mskDATA_PAGO.BackColor = System.Drawing.SystemColors.Control
        Me.mskDATA_PAGO.Enabled = False
        Me.mskDATA_PAGO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_PAGO.Location = New System.Drawing.Point(114, 141)
        Me.mskDATA_PAGO.Mask = "##/##/####"
        Me.mskDATA_PAGO.Name = "mskDATA_PAGO"
        Me.mskDATA_PAGO.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_PAGO.TabIndex = 6
        Me.mskDATA_PAGO.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_PAGO.ValidatingType = GetType(Date)
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(7, 149)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(71, 13)
        Me.Label29.TabIndex = 142
        Me.Label29.Text = "Pagamento"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(7, 176)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(69, 13)
        Me.Label31.TabIndex = 141
        Me.Label31.Text = "Valor Total"
        '
        'chkAUTO_QUITAR
        '
        Me.chkAUTO_QUITAR.AutoSize = True
        Me.chkAUTO_QUITAR.Checked = True
        Me.chkAUTO_QUITAR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAUTO_QUITAR.Location = New System.Drawing.Point(114, 118)
        Me.chkAUTO_QUITAR.Name = "chkAUTO_QUITAR"
        Me.chkAUTO_QUITAR.Size = New System.Drawing.Size(240, 17)
        Me.chkAUTO_QUITAR.TabIndex = 18
        Me.chkAUTO_QUITAR.Text = "Usar mesmos dados para pagamento"
        Me.chkAUTO_QUITAR.UseVisualStyleBackColor = True
        '
        'txtALTERACAO
        '
        Me.txtALTERACAO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtALTERACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtALTERACAO.Location = New System.Drawing.Point(114, 357)
        Me.txtALTERACAO.Name = "txtALTERACAO"
        Me.txtALTERACAO.ReadOnly = True
        Me.txtALTERACAO.Size = New System.Drawing.Size(216, 21)
        Me.txtALTERACAO.TabIndex = 15
        Me.txtALTERACAO.TabStop = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(7, 365)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(100, 13)
        Me.Label33.TabIndex = 135
        Me.Label33.Text = "Última alteração"
        '
        'txtVALOR
        '
        Me.txtVALOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVALOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtVALOR.Location = New System.Drawing.Point(114, 91)
        Me.txtVALOR.MaxLength = 10
        Me.txtVALOR.Name = "txtVALOR"
        Me.txtVALOR.Size = New System.Drawing.Size(74, 21)
        Me.txtVALOR.TabIndex = 5
        '
        'btnDATA
        '
        Me.btnDATA.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA.BackgroundImage = CType(resources.GetObject("btnDATA.BackgroundImage"), System.Drawing.Image)
        Me.btnDATA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA.FlatAppearance.BorderSize = 0
        Me.btnDATA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA.Location = New System.Drawing.Point(194, 65)
        Me.btnDATA.Name = "btnDATA"
        Me.btnDATA.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA.TabIndex = 4
        Me.btnDATA.TabStop = False
        Me.btnDATA.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(7, 338)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 13)
        Me.Label23.TabIndex = 83
        Me.Label23.Text = "Obs"
        '
        'txtOBS
        '
        Me.txtOBS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOBS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtOBS.Location = New System.Drawing.Point(114, 330)
        Me.txtOBS.MaxLength = 100
        Me.txtOBS.Name = "txtOBS"
        Me.txtOBS.Size = New System.Drawing.Size(217, 21)
        Me.txtOBS.TabIndex = 14
        '
        'cboEMPRESA
        '
        Me.cboEMPRESA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboEMPRESA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboEMPRESA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEMPRESA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboEMPRESA.FormattingEnabled = True
        Me.cboEMPRESA.Location = New System.Drawing.Point(114, 37)
        Me.cboEMPRESA.MaxLength = 50
        Me.cboEMPRESA.Name = "cboEMPRESA"
        Me.cboEMPRESA.Size = New System.Drawing.Size(217, 21)
        Me.cboEMPRESA.TabIndex = 1
        '
        'mskDATA
        '
        Me.mskDATA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA.Location = New System.Drawing.Point(114, 65)
        Me.mskDATA.Mask = "##/##/####"
        Me.mskDATA.Name = "mskDATA"
        Me.mskDATA.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA.TabIndex = 3
        Me.mskDATA.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA.ValidatingType = GetType(Date)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 73)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 13)
        Me.Label10.TabIndex = 75
        Me.Label10.Text = "Vencimento"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(7, 100)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 13)
        Me.Label11.TabIndex = 74
        Me.Label11.Text = "Previsão Valor"
        '
        'btnREG_OK
        '
        Me.btnREG_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnREG_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnREG_OK.Location = New System.Drawing.Point(179, 394)
        Me.btnREG_OK.Name = "btnREG_OK"
        Me.btnREG_OK.Size = New System.Drawing.Size(81, 20)
        Me.btnREG_OK.TabIndex = 16
        Me.btnREG_OK.Text = "OK"
        Me.btnREG_OK.UseVisualStyleBackColor = True
        '
        'btnREG_CANCELAR
        '
        Me.btnREG_CANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnREG_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnREG_CANCELAR.Location = New System.Drawing.Point(266, 394)
        Me.btnREG_CANCELAR.Name = "btnREG_CANCELAR"
        Me.btnREG_CANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnREG_CANCELAR.TabIndex = 17
        Me.btnREG_CANCELAR.Text = "Cancelar"
        Me.btnREG_CANCELAR.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(7, 10)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(51, 16)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Conta"
        '
        'lblREAL_VALOR
        '
        Me.lblREAL_VALOR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblREAL_VALOR.BackColor = System.Drawing.Color.Transparent
        Me.lblREAL_VALOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblREAL_VALOR.Location = New System.Drawing.Point(812, 150)
        Me.lblREAL_VALOR.Name = "lblREAL_VALOR"
        Me.lblREAL_VALOR.Size = New System.Drawing.Size(71, 13)
        Me.lblREAL_VALOR.TabIndex = 82
        Me.lblREAL_VALOR.Text = "0,00"
        Me.lblREAL_VALOR.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPREV_VALOR
        '
        Me.lblPREV_VALOR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPREV_VALOR.BackColor = System.Drawing.Color.Transparent
        Me.lblPREV_VALOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPREV_VALOR.Location = New System.Drawing.Point(812, 126)
        Me.lblPREV_VALOR.Name = "lblPREV_VALOR"
        Me.lblPREV_VALOR.Size = New System.Drawing.Size(71, 13)
        Me.lblPREV_VALOR.TabIndex = 81
        Me.lblPREV_VALOR.Text = "0,00"
        Me.lblPREV_VALOR.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lnkEXCLUIR
        '
        Me.lnkEXCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkEXCLUIR.AutoSize = True
        Me.lnkEXCLUIR.Enabled = False
        Me.lnkEXCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkEXCLUIR.Location = New System.Drawing.Point(669, 306)
        Me.lnkEXCLUIR.Name = "lnkEXCLUIR"
        Me.lnkEXCLUIR.Size = New System.Drawing.Size(83, 13)
        Me.lnkEXCLUIR.TabIndex = 5
        Me.lnkEXCLUIR.TabStop = True
        Me.lnkEXCLUIR.Text = "Excluir Conta"
        '
        'lnkALTERAR
        '
        Me.lnkALTERAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkALTERAR.AutoSize = True
        Me.lnkALTERAR.Enabled = False
        Me.lnkALTERAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkALTERAR.Location = New System.Drawing.Point(669, 282)
        Me.lnkALTERAR.Name = "lnkALTERAR"
        Me.lnkALTERAR.Size = New System.Drawing.Size(84, 13)
        Me.lnkALTERAR.TabIndex = 4
        Me.lnkALTERAR.TabStop = True
        Me.lnkALTERAR.Text = "Alterar Conta"
        '
        'lnkINCLUIR
        '
        Me.lnkINCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkINCLUIR.AutoSize = True
        Me.lnkINCLUIR.Enabled = False
        Me.lnkINCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkINCLUIR.Location = New System.Drawing.Point(669, 258)
        Me.lnkINCLUIR.Name = "lnkINCLUIR"
        Me.lnkINCLUIR.Size = New System.Drawing.Size(81, 13)
        Me.lnkINCLUIR.TabIndex = 3
        Me.lnkINCLUIR.TabStop = True
        Me.lnkINCLUIR.Text = "Incluir Conta"
        '
        'lnkCOPIAR_CONTAS
        '
        Me.lnkCOPIAR_CONTAS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkCOPIAR_CONTAS.AutoSize = True
        Me.lnkCOPIAR_CONTAS.Enabled = False
        Me.lnkCOPIAR_CONTAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCOPIAR_CONTAS.Location = New System.Drawing.Point(669, 364)
        Me.lnkCOPIAR_CONTAS.Name = "lnkCOPIAR_CONTAS"
        Me.lnkCOPIAR_CONTAS.Size = New System.Drawing.Size(89, 13)
        Me.lnkCOPIAR_CONTAS.TabIndex = 7
        Me.lnkCOPIAR_CONTAS.TabStop = True
        Me.lnkCOPIAR_CONTAS.Text = "Copiar Contas"
        '
        'lnkPARCELAR_CONTA
        '
        Me.lnkPARCELAR_CONTA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkPARCELAR_CONTA.AutoSize = True
        Me.lnkPARCELAR_CONTA.Enabled = False
        Me.lnkPARCELAR_CONTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPARCELAR_CONTA.Location = New System.Drawing.Point(669, 330)
        Me.lnkPARCELAR_CONTA.Name = "lnkPARCELAR_CONTA"
        Me.lnkPARCELAR_CONTA.Size = New System.Drawing.Size(95, 13)
        Me.lnkPARCELAR_CONTA.TabIndex = 8
        Me.lnkPARCELAR_CONTA.TabStop = True
        Me.lnkPARCELAR_CONTA.Text = "Parcelar Conta"
        '
        'pnlPARCELAMENTOS
        '
        Me.pnlPARCELAMENTOS.Controls.Add(Me.pnlPARCELAMENTO_INCLUIR)
        Me.pnlPARCELAMENTOS.Controls.Add(Me.Label40)
        Me.pnlPARCELAMENTOS.Controls.Add(Me.lblPARCELA_TOTAL)
        Me.pnlPARCELAMENTOS.Controls.Add(Me.btnPARCELA_EXCLUIR)
        Me.pnlPARCELAMENTOS.Controls.Add(Me.btnPARCELA_INCLUIR)
        Me.pnlPARCELAMENTOS.Controls.Add(Me.Label42)
        Me.pnlPARCELAMENTOS.Controls.Add(Me.dgvPARCELAS)
        Me.pnlPARCELAMENTOS.Controls.Add(Me.lnkPREVER_PARCELAS)
        Me.pnlPARCELAMENTOS.Controls.Add(Me.txtPARCELA_NUMERO)
        Me.pnlPARCELAMENTOS.Controls.Add(Me.txtPARCELA_DIA_VENCTO)
        Me.pnlPARCELAMENTOS.Controls.Add(Me.cboPARCELA_SERVICO)
        Me.pnlPARCELAMENTOS.Controls.Add(Me.Label36)
        Me.pnlPARCELAMENTOS.Controls.Add(Me.Label37)
        Me.pnlPARCELAMENTOS.Controls.Add(Me.Label38)
        Me.pnlPARCELAMENTOS.Controls.Add(Me.btnPARCELA_OK)
        Me.pnlPARCELAMENTOS.Controls.Add(Me.btnPARCELA_CANCELAR)
        Me.pnlPARCELAMENTOS.Controls.Add(Me.Label39)
        Me.pnlPARCELAMENTOS.Location = New System.Drawing.Point(858, 461)
        Me.pnlPARCELAMENTOS.Name = "pnlPARCELAMENTOS"
        Me.pnlPARCELAMENTOS.Size = New System.Drawing.Size(344, 369)
        Me.pnlPARCELAMENTOS.TabIndex = 85
        Me.pnlPARCELAMENTOS.Visible = False
        '
        'pnlPARCELAMENTO_INCLUIR
        '
        Me.pnlPARCELAMENTO_INCLUIR.Controls.Add(Me.txtVALOR_PARCELA)
        Me.pnlPARCELAMENTO_INCLUIR.Controls.Add(Me.Label22)
        Me.pnlPARCELAMENTO_INCLUIR.Controls.Add(Me.btnDATA_PARCELA)
        Me.pnlPARCELAMENTO_INCLUIR.Controls.Add(Me.mskDATA_PARCELA)
        Me.pnlPARCELAMENTO_INCLUIR.Controls.Add(Me.Label16)
        Me.pnlPARCELAMENTO_INCLUIR.Controls.Add(Me.Label15)
        Me.pnlPARCELAMENTO_INCLUIR.Controls.Add(Me.btnINCLUIR_PARCELA_OK)
        Me.pnlPARCELAMENTO_INCLUIR.Controls.Add(Me.btnINCLUIR_PARCELA_CANCELAR)
        Me.pnlPARCELAMENTO_INCLUIR.Location = New System.Drawing.Point(10, 349)
        Me.pnlPARCELAMENTO_INCLUIR.Name = "pnlPARCELAMENTO_INCLUIR"
        Me.pnlPARCELAMENTO_INCLUIR.Size = New System.Drawing.Size(208, 142)
        Me.pnlPARCELAMENTO_INCLUIR.TabIndex = 86
        Me.pnlPARCELAMENTO_INCLUIR.Visible = False
        '
        'txtVALOR_PARCELA
        '
        Me.txtVALOR_PARCELA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVALOR_PARCELA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtVALOR_PARCELA.Location = New System.Drawing.Point(91, 72)
        Me.txtVALOR_PARCELA.MaxLength = 10
        Me.txtVALOR_PARCELA.Name = "txtVALOR_PARCELA"
        Me.txtVALOR_PARCELA.Size = New System.Drawing.Size(101, 21)
        Me.txtVALOR_PARCELA.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(12, 80)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(37, 13)
        Me.Label22.TabIndex = 130
        Me.Label22.Text = "Valor"
        '
        'btnDATA_PARCELA
        '
        Me.btnDATA_PARCELA.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_PARCELA.BackgroundImage = CType(resources.GetObject("btnDATA_PARCELA.BackgroundImage"), System.Drawing.Image)
        Me.btnDATA_PARCELA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_PARCELA.FlatAppearance.BorderSize = 0
        Me.btnDATA_PARCELA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_PARCELA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_PARCELA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_PARCELA.Location = New System.Drawing.Point(171, 45)
        Me.btnDATA_PARCELA.Name = "btnDATA_PARCELA"
        Me.btnDATA_PARCELA.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_PARCELA.TabIndex = 128
        Me.btnDATA_PARCELA.TabStop = False
        Me.btnDATA_PARCELA.UseVisualStyleBackColor = False
        '
        'mskDATA_PARCELA
        '
        Me.mskDATA_PARCELA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_PARCELA.Location = New System.Drawing.Point(91, 45)
        Me.mskDATA_PARCELA.Mask = "##/##/####"
        Me.mskDATA_PARCELA.Name = "mskDATA_PARCELA"
        Me.mskDATA_PARCELA.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_PARCELA.TabIndex = 0
        Me.mskDATA_PARCELA.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_PARCELA.ValidatingType = GetType(Date)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(12, 53)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 13)
        Me.Label16.TabIndex = 127
        Me.Label16.Text = "Data"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(112, 16)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Incluir Parcela"
        '
        'btnINCLUIR_PARCELA_OK
        '
        Me.btnINCLUIR_PARCELA_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnINCLUIR_PARCELA_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINCLUIR_PARCELA_OK.Location = New System.Drawing.Point(26, 112)
        Me.btnINCLUIR_PARCELA_OK.Name = "btnINCLUIR_PARCELA_OK"
        Me.btnINCLUIR_PARCELA_OK.Size = New System.Drawing.Size(81, 20)
        Me.btnINCLUIR_PARCELA_OK.TabIndex = 6
        Me.btnINCLUIR_PARCELA_OK.Text = "OK"
        Me.btnINCLUIR_PARCELA_OK.UseVisualStyleBackColor = True
        '
        'btnINCLUIR_PARCELA_CANCELAR
        '
        Me.btnINCLUIR_PARCELA_CANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnINCLUIR_PARCELA_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINCLUIR_PARCELA_CANCELAR.Location = New System.Drawing.Point(113, 112)
        Me.btnINCLUIR_PARCELA_CANCELAR.Name = "btnINCLUIR_PARCELA_CANCELAR"
        Me.btnINCLUIR_PARCELA_CANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnINCLUIR_PARCELA_CANCELAR.TabIndex = 6
        Me.btnINCLUIR_PARCELA_CANCELAR.Text = "Cancelar"
        Me.btnINCLUIR_PARCELA_CANCELAR.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(7, 307)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(35, 13)
        Me.Label40.TabIndex = 143
        Me.Label40.Text = "Total"
        '
        'lblPARCELA_TOTAL
        '
        Me.lblPARCELA_TOTAL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPARCELA_TOTAL.BackColor = System.Drawing.Color.Transparent
        Me.lblPARCELA_TOTAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPARCELA_TOTAL.Location = New System.Drawing.Point(262, 307)
        Me.lblPARCELA_TOTAL.Name = "lblPARCELA_TOTAL"
        Me.lblPARCELA_TOTAL.Size = New System.Drawing.Size(71, 13)
        Me.lblPARCELA_TOTAL.TabIndex = 142
        Me.lblPARCELA_TOTAL.Text = "0,00"
        Me.lblPARCELA_TOTAL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnPARCELA_EXCLUIR
        '
        Me.btnPARCELA_EXCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPARCELA_EXCLUIR.BackgroundImage = My.Resources.Resources.btREMOVER
        Me.btnPARCELA_EXCLUIR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPARCELA_EXCLUIR.FlatAppearance.BorderSize = 0
        Me.btnPARCELA_EXCLUIR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnPARCELA_EXCLUIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPARCELA_EXCLUIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPARCELA_EXCLUIR.Location = New System.Drawing.Point(315, 146)
        Me.btnPARCELA_EXCLUIR.Name = "btnPARCELA_EXCLUIR"
        Me.btnPARCELA_EXCLUIR.Size = New System.Drawing.Size(18, 18)
        Me.btnPARCELA_EXCLUIR.TabIndex = 141
        Me.btnPARCELA_EXCLUIR.TabStop = False
        Me.btnPARCELA_EXCLUIR.UseVisualStyleBackColor = True
        '
        'btnPARCELA_INCLUIR
        '
        Me.btnPARCELA_INCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPARCELA_INCLUIR.BackgroundImage = My.Resources.Resources.btADICIONAR
        Me.btnPARCELA_INCLUIR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPARCELA_INCLUIR.FlatAppearance.BorderSize = 0
        Me.btnPARCELA_INCLUIR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnPARCELA_INCLUIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPARCELA_INCLUIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPARCELA_INCLUIR.Location = New System.Drawing.Point(291, 146)
        Me.btnPARCELA_INCLUIR.Name = "btnPARCELA_INCLUIR"
        Me.btnPARCELA_INCLUIR.Size = New System.Drawing.Size(18, 18)
        Me.btnPARCELA_INCLUIR.TabIndex = 140
        Me.btnPARCELA_INCLUIR.TabStop = False
        Me.btnPARCELA_INCLUIR.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(7, 154)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(55, 13)
        Me.Label42.TabIndex = 139
        Me.Label42.Text = "Parcelas"
        '
        'dgvPARCELAS
        '
        Me.dgvPARCELAS.AllowUserToAddRows = False
        Me.dgvPARCELAS.AllowUserToDeleteRows = False
        Me.dgvPARCELAS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPARCELAS.BackgroundColor = System.Drawing.Color.White
        Me.dgvPARCELAS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvPARCELAS.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPARCELAS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvPARCELAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPARCELAS.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPARCELAS.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvPARCELAS.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvPARCELAS.Location = New System.Drawing.Point(10, 170)
        Me.dgvPARCELAS.MultiSelect = False
        Me.dgvPARCELAS.Name = "dgvPARCELAS"
        Me.dgvPARCELAS.ReadOnly = True
        Me.dgvPARCELAS.RowHeadersVisible = False
        Me.dgvPARCELAS.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvPARCELAS.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvPARCELAS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPARCELAS.Size = New System.Drawing.Size(323, 134)
        Me.dgvPARCELAS.TabIndex = 138
        '
        'lnkPREVER_PARCELAS
        '
        Me.lnkPREVER_PARCELAS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkPREVER_PARCELAS.AutoSize = True
        Me.lnkPREVER_PARCELAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPREVER_PARCELAS.Location = New System.Drawing.Point(110, 125)
        Me.lnkPREVER_PARCELAS.Name = "lnkPREVER_PARCELAS"
        Me.lnkPREVER_PARCELAS.Size = New System.Drawing.Size(133, 13)
        Me.lnkPREVER_PARCELAS.TabIndex = 130
        Me.lnkPREVER_PARCELAS.TabStop = True
        Me.lnkPREVER_PARCELAS.Text = "Prever parcelamentos"
        '
        'txtPARCELA_NUMERO
        '
        Me.txtPARCELA_NUMERO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPARCELA_NUMERO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPARCELA_NUMERO.Location = New System.Drawing.Point(113, 64)
        Me.txtPARCELA_NUMERO.MaxLength = 2
        Me.txtPARCELA_NUMERO.Name = "txtPARCELA_NUMERO"
        Me.txtPARCELA_NUMERO.Size = New System.Drawing.Size(51, 21)
        Me.txtPARCELA_NUMERO.TabIndex = 1
        '
        'txtPARCELA_DIA_VENCTO
        '
        Me.txtPARCELA_DIA_VENCTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPARCELA_DIA_VENCTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPARCELA_DIA_VENCTO.Location = New System.Drawing.Point(114, 91)
        Me.txtPARCELA_DIA_VENCTO.MaxLength = 2
        Me.txtPARCELA_DIA_VENCTO.Name = "txtPARCELA_DIA_VENCTO"
        Me.txtPARCELA_DIA_VENCTO.Size = New System.Drawing.Size(50, 21)
        Me.txtPARCELA_DIA_VENCTO.TabIndex = 2
        '
        'cboPARCELA_SERVICO
        '
        Me.cboPARCELA_SERVICO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPARCELA_SERVICO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPARCELA_SERVICO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPARCELA_SERVICO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPARCELA_SERVICO.FormattingEnabled = True
        Me.cboPARCELA_SERVICO.Location = New System.Drawing.Point(113, 37)
        Me.cboPARCELA_SERVICO.MaxLength = 50
        Me.cboPARCELA_SERVICO.Name = "cboPARCELA_SERVICO"
        Me.cboPARCELA_SERVICO.Size = New System.Drawing.Size(217, 21)
        Me.cboPARCELA_SERVICO.TabIndex = 0
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(6, 45)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(50, 13)
        Me.Label36.TabIndex = 79
        Me.Label36.Text = "Serviço"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(7, 72)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(55, 13)
        Me.Label37.TabIndex = 75
        Me.Label37.Text = "Parcelas"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(7, 99)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(94, 13)
        Me.Label38.TabIndex = 74
        Me.Label38.Text = "Dia Pagamento"
        '
        'btnPARCELA_OK
        '
        Me.btnPARCELA_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPARCELA_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPARCELA_OK.Location = New System.Drawing.Point(162, 339)
        Me.btnPARCELA_OK.Name = "btnPARCELA_OK"
        Me.btnPARCELA_OK.Size = New System.Drawing.Size(81, 20)
        Me.btnPARCELA_OK.TabIndex = 6
        Me.btnPARCELA_OK.Text = "OK"
        Me.btnPARCELA_OK.UseVisualStyleBackColor = True
        '
        'btnPARCELA_CANCELAR
        '
        Me.btnPARCELA_CANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPARCELA_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPARCELA_CANCELAR.Location = New System.Drawing.Point(249, 339)
        Me.btnPARCELA_CANCELAR.Name = "btnPARCELA_CANCELAR"
        Me.btnPARCELA_CANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnPARCELA_CANCELAR.TabIndex = 6
        Me.btnPARCELA_CANCELAR.Text = "Cancelar"
        Me.btnPARCELA_CANCELAR.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(7, 10)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(117, 16)
        Me.Label39.TabIndex = 4
        Me.Label39.Text = "Parcelamentos"
        '
        'pnlIMPRIMIR
        '
        Me.pnlIMPRIMIR.Controls.Add(Me.txtNUMERO_VIAS)
        Me.pnlIMPRIMIR.Controls.Add(Me.Label34)
        Me.pnlIMPRIMIR.Controls.Add(Me.cboTIPO_IMPRESSAO)
        Me.pnlIMPRIMIR.Controls.Add(Me.Label27)
        Me.pnlIMPRIMIR.Controls.Add(Me.btnOK_IMPRIMIR)
        Me.pnlIMPRIMIR.Controls.Add(Me.btnCANCELAR_IMPRIMIR)
        Me.pnlIMPRIMIR.Controls.Add(Me.Label44)
        Me.pnlIMPRIMIR.Location = New System.Drawing.Point(883, 175)
        Me.pnlIMPRIMIR.Name = "pnlIMPRIMIR"
        Me.pnlIMPRIMIR.Size = New System.Drawing.Size(341, 143)
        Me.pnlIMPRIMIR.TabIndex = 87
        Me.pnlIMPRIMIR.Visible = False
        '
        'txtNUMERO_VIAS
        '
        Me.txtNUMERO_VIAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNUMERO_VIAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNUMERO_VIAS.Location = New System.Drawing.Point(141, 65)
        Me.txtNUMERO_VIAS.MaxLength = 2
        Me.txtNUMERO_VIAS.Name = "txtNUMERO_VIAS"
        Me.txtNUMERO_VIAS.Size = New System.Drawing.Size(47, 21)
        Me.txtNUMERO_VIAS.TabIndex = 4
        Me.txtNUMERO_VIAS.Text = "1"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(14, 73)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(97, 13)
        Me.Label34.TabIndex = 62
        Me.Label34.Text = "Número de vias"
        '
        'cboTIPO_IMPRESSAO
        '
        Me.cboTIPO_IMPRESSAO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTIPO_IMPRESSAO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_IMPRESSAO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_IMPRESSAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_IMPRESSAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_IMPRESSAO.FormattingEnabled = True
        Me.cboTIPO_IMPRESSAO.Location = New System.Drawing.Point(141, 38)
        Me.cboTIPO_IMPRESSAO.MaxLength = 50
        Me.cboTIPO_IMPRESSAO.Name = "cboTIPO_IMPRESSAO"
        Me.cboTIPO_IMPRESSAO.Size = New System.Drawing.Size(185, 21)
        Me.cboTIPO_IMPRESSAO.TabIndex = 3
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(14, 46)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(130, 13)
        Me.Label27.TabIndex = 59
        Me.Label27.Text = "Tipo de impressão"
        '
        'btnOK_IMPRIMIR
        '
        Me.btnOK_IMPRIMIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK_IMPRIMIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK_IMPRIMIR.Location = New System.Drawing.Point(159, 113)
        Me.btnOK_IMPRIMIR.Name = "btnOK_IMPRIMIR"
        Me.btnOK_IMPRIMIR.Size = New System.Drawing.Size(81, 20)
        Me.btnOK_IMPRIMIR.TabIndex = 5
        Me.btnOK_IMPRIMIR.Text = "OK"
        Me.btnOK_IMPRIMIR.UseVisualStyleBackColor = True
        '
        'btnCANCELAR_IMPRIMIR
        '
        Me.btnCANCELAR_IMPRIMIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR_IMPRIMIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR_IMPRIMIR.Location = New System.Drawing.Point(246, 113)
        Me.btnCANCELAR_IMPRIMIR.Name = "btnCANCELAR_IMPRIMIR"
        Me.btnCANCELAR_IMPRIMIR.Size = New System.Drawing.Size(81, 20)
        Me.btnCANCELAR_IMPRIMIR.TabIndex = 6
        Me.btnCANCELAR_IMPRIMIR.Text = "Cancelar"
        Me.btnCANCELAR_IMPRIMIR.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(7, 10)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(123, 16)
        Me.Label44.TabIndex = 4
        Me.Label44.Text = "Imprimir Recibo"
        '
        'btnIMPRIMIR_RELATORIO
        '
        Me.btnIMPRIMIR_RELATORIO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIMPRIMIR_RELATORIO.Enabled = False
        Me.btnIMPRIMIR_RELATORIO.FlatAppearance.BorderSize = 0
        Me.btnIMPRIMIR_RELATORIO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnIMPRIMIR_RELATORIO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnIMPRIMIR_RELATORIO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIMPRIMIR_RELATORIO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIMPRIMIR_RELATORIO.Image = CType(resources.GetObject("btnIMPRIMIR_RELATORIO.Image"), System.Drawing.Image)
        Me.btnIMPRIMIR_RELATORIO.Location = New System.Drawing.Point(779, 12)
        Me.btnIMPRIMIR_RELATORIO.Name = "btnIMPRIMIR_RELATORIO"
        Me.btnIMPRIMIR_RELATORIO.Size = New System.Drawing.Size(104, 32)
        Me.btnIMPRIMIR_RELATORIO.TabIndex = 90
        Me.btnIMPRIMIR_RELATORIO.TabStop = False
        Me.btnIMPRIMIR_RELATORIO.Text = " Imprimir"
        Me.btnIMPRIMIR_RELATORIO.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnIMPRIMIR_RELATORIO.UseVisualStyleBackColor = True
        '
        'pnlCOPIAR_CONTAS
        '
        Me.pnlCOPIAR_CONTAS.Controls.Add(Me.chkFORCAR_DATA)
        Me.pnlCOPIAR_CONTAS.Controls.Add(Me.Label14)
        Me.pnlCOPIAR_CONTAS.Controls.Add(Me.txtCOPIAR_CONTA_INTERVALO)
        Me.pnlCOPIAR_CONTAS.Controls.Add(Me.Label20)
        Me.pnlCOPIAR_CONTAS.Controls.Add(Me.Label19)
        Me.pnlCOPIAR_CONTAS.Controls.Add(Me.txtCOPIAR_CONTA_VEZES)
        Me.pnlCOPIAR_CONTAS.Controls.Add(Me.Label13)
        Me.pnlCOPIAR_CONTAS.Controls.Add(Me.btnCOPIAR_CONTA_OK)
        Me.pnlCOPIAR_CONTAS.Controls.Add(Me.btnCOPIAR_CONTA_CANCELAR)
        Me.pnlCOPIAR_CONTAS.Controls.Add(Me.Label18)
        Me.pnlCOPIAR_CONTAS.Location = New System.Drawing.Point(883, 324)
        Me.pnlCOPIAR_CONTAS.Name = "pnlCOPIAR_CONTAS"
        Me.pnlCOPIAR_CONTAS.Size = New System.Drawing.Size(260, 176)
        Me.pnlCOPIAR_CONTAS.TabIndex = 91
        Me.pnlCOPIAR_CONTAS.Visible = False
        '
        'chkFORCAR_DATA
        '
        Me.chkFORCAR_DATA.AutoSize = True
        Me.chkFORCAR_DATA.Checked = True
        Me.chkFORCAR_DATA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFORCAR_DATA.Location = New System.Drawing.Point(17, 111)
        Me.chkFORCAR_DATA.Name = "chkFORCAR_DATA"
        Me.chkFORCAR_DATA.Size = New System.Drawing.Size(194, 17)
        Me.chkFORCAR_DATA.TabIndex = 4
        Me.chkFORCAR_DATA.Text = "Forçar datas para mesmo dia"
        Me.chkFORCAR_DATA.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(194, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 13)
        Me.Label14.TabIndex = 66
        Me.Label14.Text = "dias"
        '
        'txtCOPIAR_CONTA_INTERVALO
        '
        Me.txtCOPIAR_CONTA_INTERVALO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCOPIAR_CONTA_INTERVALO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCOPIAR_CONTA_INTERVALO.Location = New System.Drawing.Point(141, 72)
        Me.txtCOPIAR_CONTA_INTERVALO.MaxLength = 2
        Me.txtCOPIAR_CONTA_INTERVALO.Name = "txtCOPIAR_CONTA_INTERVALO"
        Me.txtCOPIAR_CONTA_INTERVALO.Size = New System.Drawing.Size(47, 21)
        Me.txtCOPIAR_CONTA_INTERVALO.TabIndex = 1
        Me.txtCOPIAR_CONTA_INTERVALO.Text = "30"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(14, 80)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(59, 13)
        Me.Label20.TabIndex = 65
        Me.Label20.Text = "Intervalo"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(194, 51)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 13)
        Me.Label19.TabIndex = 63
        Me.Label19.Text = "vezes"
        '
        'txtCOPIAR_CONTA_VEZES
        '
        Me.txtCOPIAR_CONTA_VEZES.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCOPIAR_CONTA_VEZES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCOPIAR_CONTA_VEZES.Location = New System.Drawing.Point(141, 45)
        Me.txtCOPIAR_CONTA_VEZES.MaxLength = 2
        Me.txtCOPIAR_CONTA_VEZES.Name = "txtCOPIAR_CONTA_VEZES"
        Me.txtCOPIAR_CONTA_VEZES.Size = New System.Drawing.Size(47, 21)
        Me.txtCOPIAR_CONTA_VEZES.TabIndex = 0
        Me.txtCOPIAR_CONTA_VEZES.Text = "1"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(14, 53)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 13)
        Me.Label13.TabIndex = 62
        Me.Label13.Text = "Copiar conta"
        '
        'btnCOPIAR_CONTA_OK
        '
        Me.btnCOPIAR_CONTA_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCOPIAR_CONTA_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCOPIAR_CONTA_OK.Location = New System.Drawing.Point(78, 146)
        Me.btnCOPIAR_CONTA_OK.Name = "btnCOPIAR_CONTA_OK"
        Me.btnCOPIAR_CONTA_OK.Size = New System.Drawing.Size(81, 20)
        Me.btnCOPIAR_CONTA_OK.TabIndex = 2
        Me.btnCOPIAR_CONTA_OK.Text = "OK"
        Me.btnCOPIAR_CONTA_OK.UseVisualStyleBackColor = True
        '
        'btnCOPIAR_CONTA_CANCELAR
        '
        Me.btnCOPIAR_CONTA_CANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCOPIAR_CONTA_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCOPIAR_CONTA_CANCELAR.Location = New System.Drawing.Point(165, 146)
        Me.btnCOPIAR_CONTA_CANCELAR.Name = "btnCOPIAR_CONTA_CANCELAR"
        Me.btnCOPIAR_CONTA_CANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnCOPIAR_CONTA_CANCELAR.TabIndex = 3
        Me.btnCOPIAR_CONTA_CANCELAR.Text = "Cancelar"
        Me.btnCOPIAR_CONTA_CANCELAR.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(7, 10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(207, 16)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Copiar contas selecionadas"
        '
        'lblATRASO_VALOR
        '
        Me.lblATRASO_VALOR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblATRASO_VALOR.BackColor = System.Drawing.Color.Transparent
        Me.lblATRASO_VALOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblATRASO_VALOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblATRASO_VALOR.Location = New System.Drawing.Point(812, 173)
        Me.lblATRASO_VALOR.Name = "lblATRASO_VALOR"
        Me.lblATRASO_VALOR.Size = New System.Drawing.Size(71, 13)
        Me.lblATRASO_VALOR.TabIndex = 94
        Me.lblATRASO_VALOR.Text = "0,00"
        Me.lblATRASO_VALOR.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblATRASO_NUM
        '
        Me.lblATRASO_NUM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblATRASO_NUM.BackColor = System.Drawing.Color.Transparent
        Me.lblATRASO_NUM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblATRASO_NUM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblATRASO_NUM.Location = New System.Drawing.Point(769, 173)
        Me.lblATRASO_NUM.Name = "lblATRASO_NUM"
        Me.lblATRASO_NUM.Size = New System.Drawing.Size(37, 13)
        Me.lblATRASO_NUM.TabIndex = 93
        Me.lblATRASO_NUM.Text = "0"
        Me.lblATRASO_NUM.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label30
        '
        Me.Label30.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(669, 173)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(66, 13)
        Me.Label30.TabIndex = 92
        Me.Label30.Text = "Em Atraso"
        '
        'pnlRECIBO
        '
        Me.pnlRECIBO.Controls.Add(Me.Label48)
        Me.pnlRECIBO.Controls.Add(Me.cboVIAS)
        Me.pnlRECIBO.Controls.Add(Me.cboTIPO_IMPRESSAO_RECIBO)
        Me.pnlRECIBO.Controls.Add(Me.Label17)
        Me.pnlRECIBO.Controls.Add(Me.btnGERAR_RECIBO)
        Me.pnlRECIBO.Controls.Add(Me.btnCANCELAR_RECIBO)
        Me.pnlRECIBO.Controls.Add(Me.Label26)
        Me.pnlRECIBO.Location = New System.Drawing.Point(559, 15)
        Me.pnlRECIBO.Name = "pnlRECIBO"
        Me.pnlRECIBO.Size = New System.Drawing.Size(341, 132)
        Me.pnlRECIBO.TabIndex = 95
        Me.pnlRECIBO.Visible = False
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(15, 70)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(115, 13)
        Me.Label48.TabIndex = 61
        Me.Label48.Text = "Nº Vias"
        '
        'cboVIAS
        '
        Me.cboVIAS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboVIAS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboVIAS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboVIAS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVIAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboVIAS.FormattingEnabled = True
        Me.cboVIAS.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cboVIAS.Location = New System.Drawing.Point(142, 62)
        Me.cboVIAS.MaxLength = 50
        Me.cboVIAS.Name = "cboVIAS"
        Me.cboVIAS.Size = New System.Drawing.Size(98, 21)
        Me.cboVIAS.TabIndex = 60
        '
        'cboTIPO_IMPRESSAO_RECIBO
        '
        Me.cboTIPO_IMPRESSAO_RECIBO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTIPO_IMPRESSAO_RECIBO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_IMPRESSAO_RECIBO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_IMPRESSAO_RECIBO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_IMPRESSAO_RECIBO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_IMPRESSAO_RECIBO.FormattingEnabled = True
        Me.cboTIPO_IMPRESSAO_RECIBO.Location = New System.Drawing.Point(142, 35)
        Me.cboTIPO_IMPRESSAO_RECIBO.MaxLength = 50
        Me.cboTIPO_IMPRESSAO_RECIBO.Name = "cboTIPO_IMPRESSAO_RECIBO"
        Me.cboTIPO_IMPRESSAO_RECIBO.Size = New System.Drawing.Size(185, 21)
        Me.cboTIPO_IMPRESSAO_RECIBO.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(15, 43)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(121, 13)
        Me.Label17.TabIndex = 59
        Me.Label17.Text = "Tipo de impressão"
        '
        'btnGERAR_RECIBO
        '
        Me.btnGERAR_RECIBO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGERAR_RECIBO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGERAR_RECIBO.Location = New System.Drawing.Point(159, 100)
        Me.btnGERAR_RECIBO.Name = "btnGERAR_RECIBO"
        Me.btnGERAR_RECIBO.Size = New System.Drawing.Size(81, 20)
        Me.btnGERAR_RECIBO.TabIndex = 5
        Me.btnGERAR_RECIBO.Text = "OK"
        Me.btnGERAR_RECIBO.UseVisualStyleBackColor = True
        '
        'btnCANCELAR_RECIBO
        '
        Me.btnCANCELAR_RECIBO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR_RECIBO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR_RECIBO.Location = New System.Drawing.Point(246, 100)
        Me.btnCANCELAR_RECIBO.Name = "btnCANCELAR_RECIBO"
        Me.btnCANCELAR_RECIBO.Size = New System.Drawing.Size(81, 20)
        Me.btnCANCELAR_RECIBO.TabIndex = 6
        Me.btnCANCELAR_RECIBO.Text = "Cancelar"
        Me.btnCANCELAR_RECIBO.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(7, 10)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(123, 16)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Imprimir Recibo"
        '
        'frmCONTAS_PAGAR
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(895, 562)
        Me.Controls.Add(Me.pnlRECIBO)
        Me.Controls.Add(Me.pnlCONTA)
        Me.Controls.Add(Me.pnlVAZIO)
        Me.Controls.Add(Me.lblATRASO_VALOR)
        Me.Controls.Add(Me.lblATRASO_NUM)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.pnlCOPIAR_CONTAS)
        Me.Controls.Add(Me.btnIMPRIMIR_RELATORIO)
        Me.Controls.Add(Me.pnlIMPRIMIR)
        Me.Controls.Add(Me.pnlPARCELAMENTOS)
        Me.Controls.Add(Me.lnkCOPIAR_CONTAS)
        Me.Controls.Add(Me.lnkPARCELAR_CONTA)
        Me.Controls.Add(Me.lblREAL_VALOR)
        Me.Controls.Add(Me.mc)
        Me.Controls.Add(Me.lblPREV_VALOR)
        Me.Controls.Add(Me.lnkEXCLUIR)
        Me.Controls.Add(Me.lnkALTERAR)
        Me.Controls.Add(Me.lnkINCLUIR)
        Me.Controls.Add(Me.lblREAL_NUM)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblPREV_NUM)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lnkCONSULTA_CADASTRO)
        Me.Controls.Add(Me.dgvGRADE)
        Me.Controls.Add(Me.btnIMPRIMIR)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(903, 591)
        Me.Name = "frmCONTAS_PAGAR"
        Me.Text = "Contas a Pagar"
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVAZIO.ResumeLayout(False)
        Me.pnlCONTA.ResumeLayout(False)
        Me.pnlCONTA.PerformLayout()
        Me.pnlPESSOA.ResumeLayout(False)
        Me.pnlPESSOA.PerformLayout()
        Me.pnlPARCELAMENTOS.ResumeLayout(False)
        Me.pnlPARCELAMENTOS.PerformLayout()
        Me.pnlPARCELAMENTO_INCLUIR.ResumeLayout(False)
        Me.pnlPARCELAMENTO_INCLUIR.PerformLayout()
        CType(Me.dgvPARCELAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlIMPRIMIR.ResumeLayout(False)
        Me.pnlIMPRIMIR.PerformLayout()
        Me.pnlCOPIAR_CONTAS.ResumeLayout(False)
        Me.pnlCOPIAR_CONTAS.PerformLayout()
        Me.pnlRECIBO.ResumeLayout(False)
        Me.pnlRECIBO.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
