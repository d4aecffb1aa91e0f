Partial Class frmACESSOPESSOAL
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmACESSOPESSOAL))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL()
        Me.btnPROCURAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnDATA_FIM = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnDATA_INI = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnATUALIZAR = New Galnelia.ControlsNet.secBOTAO()
        Me.cboNOME = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mskDATA_FIM = New Galnelia.ControlsNet.secMASKED()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskDATA_INI = New Galnelia.ControlsNet.secMASKED()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnIMPRIMIR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnEXPORTAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnFILTRAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.dgvGRADE = New System.Windows.Forms.DataGridView()
        Me.pnlVAZIO = New Galnelia.ControlsNet.secPANEL()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlFILTROS = New Galnelia.ControlsNet.secPANEL()
        Me.cboPERIFERICO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cboFILTRO5 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.lblFILTRO5 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkPRIMEIRO_ULTIMO = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cboFUNCAO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.cboFILTRO4 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.lblFILTRO4 = New System.Windows.Forms.Label()
        Me.cboFILTRO3 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.lblFILTRO3 = New System.Windows.Forms.Label()
        Me.cboFILTRO2 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.lblFILTRO2 = New System.Windows.Forms.Label()
        Me.cboFILTRO1 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.lblFILTRO1 = New System.Windows.Forms.Label()
        Me.btnDESMARCAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnMARCAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnLIMPAR = New Galnelia.ControlsNet.secBOTAO()
        Me.cboSENTIDO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.mskHORA_FIM = New Galnelia.ControlsNet.secMASKED()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.mskHORA_INI = New Galnelia.ControlsNet.secMASKED()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lstEQUIPAMENTOS = New System.Windows.Forms.CheckedListBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboTIPO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnOK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.cboCLASSIF = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboEMPRESA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lnkCONSULTA_CADASTRO = New System.Windows.Forms.LinkLabel()
        Me.imgFOTO = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblTOTAL = New System.Windows.Forms.Label()
        Me.lblNEGADOS = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lnkINCLUIR = New System.Windows.Forms.LinkLabel()
        Me.lnkALTERAR = New System.Windows.Forms.LinkLabel()
        Me.lnkEXCLUIR = New System.Windows.Forms.LinkLabel()
        Me.mc = New System.Windows.Forms.MonthCalendar()
        Me.pnlREGISTRO = New Galnelia.ControlsNet.secPANEL()
        Me.btnDATA = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboREG_SENTIDO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.txtDESC = New Galnelia.ControlsNet.secTEXT()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboEQUIPAMENTO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.mskDATA = New Galnelia.ControlsNet.secMASKED()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.mskHORA = New Galnelia.ControlsNet.secMASKED()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnREG_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnREG_CANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.pnlARQUIVO = New Galnelia.ControlsNet.secPANEL()
        Me.chkNEGADOS = New System.Windows.Forms.CheckBox()
        Me.chkARQ_PESSOA = New System.Windows.Forms.CheckBox()
        Me.btnCONFIG = New Galnelia.ControlsNet.secBOTAO()
        Me.txtEXEMPLO_LAYOUT = New Galnelia.ControlsNet.secTEXT()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btnABRIR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.txtARQUIVO = New Galnelia.ControlsNet.secTEXT()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnGERAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnARQ_CANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.pnlIMPRIMIR = New Galnelia.ControlsNet.secPANEL()
        Me.chkINCLUIR_DIAS_EM_BRANCO = New System.Windows.Forms.CheckBox()
        Me.btnIMP_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.chkIMP_TODOS = New System.Windows.Forms.CheckBox()
        Me.optREL_PRESENCA = New System.Windows.Forms.RadioButton()
        Me.optLISTAGEM = New System.Windows.Forms.RadioButton()
        Me.btnIMP_FECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lnkCONSULTAR_IMAGENS = New System.Windows.Forms.LinkLabel()
        Me.SecPANEL1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVAZIO.SuspendLayout()
        Me.pnlFILTROS.SuspendLayout()
        CType(Me.imgFOTO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlREGISTRO.SuspendLayout()
        Me.pnlARQUIVO.SuspendLayout()
        Me.pnlIMPRIMIR.SuspendLayout()
        Me.SuspendLayout()
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.btnPROCURAR)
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
        Me.SecPANEL1.Size = New System.Drawing.Size(845, 55)
        Me.SecPANEL1.TabIndex = 0
        '
        'btnPROCURAR
        '
        Me.btnPROCURAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPROCURAR.BackColor = System.Drawing.Color.Transparent
        Me.btnPROCURAR.FlatAppearance.BorderSize = 0
        Me.btnPROCURAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnPROCURAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPROCURAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPROCURAR.Image = CType(resources.GetObject("btnPROCURAR.Image"), System.Drawing.Image)
        Me.btnPROCURAR.Location = New System.Drawing.Point(708, 25)
        Me.btnPROCURAR.Name = "btnPROCURAR"
        Me.btnPROCURAR.Size = New System.Drawing.Size(21, 21)
        Me.btnPROCURAR.TabIndex = 127
        Me.btnPROCURAR.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnPROCURAR, "Abre procura de Pessoas")
        Me.btnPROCURAR.UseVisualStyleBackColor = False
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
        Me.btnDATA_FIM.Location = New System.Drawing.Point(243, 25)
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
        Me.btnDATA_INI.Location = New System.Drawing.Point(96, 25)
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
        Me.btnATUALIZAR.Location = New System.Drawing.Point(752, 25)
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
        Me.cboNOME.Enabled = False
        Me.cboNOME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboNOME.FormattingEnabled = True
        Me.cboNOME.Location = New System.Drawing.Point(286, 25)
        Me.cboNOME.MaxLength = 50
        Me.cboNOME.Name = "cboNOME"
        Me.cboNOME.Size = New System.Drawing.Size(416, 21)
        Me.cboNOME.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(283, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "Nome"
        '
        'mskDATA_FIM
        '
        Me.mskDATA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_FIM.Location = New System.Drawing.Point(163, 25)
        Me.mskDATA_FIM.Mask = "##/##/####"
        Me.mskDATA_FIM.Name = "mskDATA_FIM"
        Me.mskDATA_FIM.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_FIM.TabIndex = 1
        Me.mskDATA_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_FIM.ValidatingType = GetType(Date)
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(119, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "até"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'mskDATA_INI
        '
        Me.mskDATA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_INI.Location = New System.Drawing.Point(16, 25)
        Me.mskDATA_INI.Mask = "##/##/####"
        Me.mskDATA_INI.Name = "mskDATA_INI"
        Me.mskDATA_INI.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_INI.TabIndex = 0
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
        Me.Label1.Size = New System.Drawing.Size(134, 18)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Acesso Pessoal"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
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
        Me.btnIMPRIMIR.Location = New System.Drawing.Point(753, 12)
        Me.btnIMPRIMIR.Name = "btnIMPRIMIR"
        Me.btnIMPRIMIR.Size = New System.Drawing.Size(104, 32)
        Me.btnIMPRIMIR.TabIndex = 6
        Me.btnIMPRIMIR.TabStop = False
        Me.btnIMPRIMIR.Text = " Imprimir"
        Me.btnIMPRIMIR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnIMPRIMIR.UseVisualStyleBackColor = True
        '
        'btnEXPORTAR
        '
        Me.btnEXPORTAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEXPORTAR.Enabled = False
        Me.btnEXPORTAR.FlatAppearance.BorderSize = 0
        Me.btnEXPORTAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnEXPORTAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnEXPORTAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEXPORTAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEXPORTAR.Image = CType(resources.GetObject("btnEXPORTAR.Image"), System.Drawing.Image)
        Me.btnEXPORTAR.Location = New System.Drawing.Point(643, 12)
        Me.btnEXPORTAR.Name = "btnEXPORTAR"
        Me.btnEXPORTAR.Size = New System.Drawing.Size(104, 32)
        Me.btnEXPORTAR.TabIndex = 5
        Me.btnEXPORTAR.TabStop = False
        Me.btnEXPORTAR.Text = " Exportar"
        Me.btnEXPORTAR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEXPORTAR.UseVisualStyleBackColor = True
        '
        'btnFILTRAR
        '
        Me.btnFILTRAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFILTRAR.FlatAppearance.BorderSize = 0
        Me.btnFILTRAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnFILTRAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnFILTRAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFILTRAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFILTRAR.Image = CType(resources.GetObject("btnFILTRAR.Image"), System.Drawing.Image)
        Me.btnFILTRAR.Location = New System.Drawing.Point(533, 12)
        Me.btnFILTRAR.Name = "btnFILTRAR"
        Me.btnFILTRAR.Size = New System.Drawing.Size(104, 32)
        Me.btnFILTRAR.TabIndex = 4
        Me.btnFILTRAR.TabStop = False
        Me.btnFILTRAR.Text = " Filtrar"
        Me.btnFILTRAR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnFILTRAR.UseVisualStyleBackColor = True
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
        Me.dgvGRADE.MultiSelect = False
        Me.dgvGRADE.Name = "dgvGRADE"
        Me.dgvGRADE.ReadOnly = True
        Me.dgvGRADE.RowHeadersVisible = False
        Me.dgvGRADE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRADE.Size = New System.Drawing.Size(682, 526)
        Me.dgvGRADE.TabIndex = 7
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
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(46, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(252, 18)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Não há acessos neste período"
        '
        'pnlFILTROS
        '
        Me.pnlFILTROS.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlFILTROS.Controls.Add(Me.cboPERIFERICO)
        Me.pnlFILTROS.Controls.Add(Me.Label28)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO5)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO5)
        Me.pnlFILTROS.Controls.Add(Me.Label27)
        Me.pnlFILTROS.Controls.Add(Me.chkPRIMEIRO_ULTIMO)
        Me.pnlFILTROS.Controls.Add(Me.Label26)
        Me.pnlFILTROS.Controls.Add(Me.cboFUNCAO)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO4)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO4)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO3)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO3)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO2)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO2)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO1)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO1)
        Me.pnlFILTROS.Controls.Add(Me.btnDESMARCAR)
        Me.pnlFILTROS.Controls.Add(Me.btnMARCAR)
        Me.pnlFILTROS.Controls.Add(Me.btnLIMPAR)
        Me.pnlFILTROS.Controls.Add(Me.cboSENTIDO)
        Me.pnlFILTROS.Controls.Add(Me.Label22)
        Me.pnlFILTROS.Controls.Add(Me.mskHORA_FIM)
        Me.pnlFILTROS.Controls.Add(Me.Label15)
        Me.pnlFILTROS.Controls.Add(Me.mskHORA_INI)
        Me.pnlFILTROS.Controls.Add(Me.Label16)
        Me.pnlFILTROS.Controls.Add(Me.lstEQUIPAMENTOS)
        Me.pnlFILTROS.Controls.Add(Me.Label14)
        Me.pnlFILTROS.Controls.Add(Me.cboTIPO)
        Me.pnlFILTROS.Controls.Add(Me.Label13)
        Me.pnlFILTROS.Controls.Add(Me.btnOK)
        Me.pnlFILTROS.Controls.Add(Me.btnCANCELAR)
        Me.pnlFILTROS.Controls.Add(Me.cboCLASSIF)
        Me.pnlFILTROS.Controls.Add(Me.Label8)
        Me.pnlFILTROS.Controls.Add(Me.cboEMPRESA)
        Me.pnlFILTROS.Controls.Add(Me.Label7)
        Me.pnlFILTROS.Controls.Add(Me.Label6)
        Me.pnlFILTROS.Location = New System.Drawing.Point(185, 12)
        Me.pnlFILTROS.Name = "pnlFILTROS"
        Me.pnlFILTROS.Size = New System.Drawing.Size(604, 481)
        Me.pnlFILTROS.TabIndex = 9
        Me.pnlFILTROS.Visible = False
        '
        'cboPERIFERICO
        '
        Me.cboPERIFERICO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPERIFERICO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPERIFERICO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPERIFERICO.FormattingEnabled = True
        Me.cboPERIFERICO.Location = New System.Drawing.Point(310, 203)
        Me.cboPERIFERICO.MaxLength = 50
        Me.cboPERIFERICO.Name = "cboPERIFERICO"
        Me.cboPERIFERICO.Size = New System.Drawing.Size(283, 21)
        Me.cboPERIFERICO.TabIndex = 144
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(307, 189)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(61, 13)
        Me.Label28.TabIndex = 145
        Me.Label28.Text = "Periférico"
        '
        'cboFILTRO5
        '
        Me.cboFILTRO5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO5.FormattingEnabled = True
        Me.cboFILTRO5.Location = New System.Drawing.Point(10, 417)
        Me.cboFILTRO5.MaxLength = 50
        Me.cboFILTRO5.Name = "cboFILTRO5"
        Me.cboFILTRO5.Size = New System.Drawing.Size(283, 21)
        Me.cboFILTRO5.TabIndex = 142
        '
        'lblFILTRO5
        '
        Me.lblFILTRO5.AutoSize = True
        Me.lblFILTRO5.BackColor = System.Drawing.Color.Transparent
        Me.lblFILTRO5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO5.Location = New System.Drawing.Point(7, 401)
        Me.lblFILTRO5.Name = "lblFILTRO5"
        Me.lblFILTRO5.Size = New System.Drawing.Size(46, 13)
        Me.lblFILTRO5.TabIndex = 143
        Me.lblFILTRO5.Text = "Filtro 5"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(326, 257)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(73, 13)
        Me.Label27.TabIndex = 141
        Me.Label27.Text = "de cada dia"
        '
        'chkPRIMEIRO_ULTIMO
        '
        Me.chkPRIMEIRO_ULTIMO.AutoSize = True
        Me.chkPRIMEIRO_ULTIMO.Location = New System.Drawing.Point(310, 241)
        Me.chkPRIMEIRO_ULTIMO.Name = "chkPRIMEIRO_ULTIMO"
        Me.chkPRIMEIRO_ULTIMO.Size = New System.Drawing.Size(255, 17)
        Me.chkPRIMEIRO_ULTIMO.TabIndex = 140
        Me.chkPRIMEIRO_ULTIMO.Text = "Listar somente primeiro e último acesso"
        Me.chkPRIMEIRO_ULTIMO.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(7, 134)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(143, 13)
        Me.Label26.TabIndex = 139
        Me.Label26.Text = "Função do Equipamento"
        '
        'cboFUNCAO
        '
        Me.cboFUNCAO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFUNCAO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFUNCAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFUNCAO.FormattingEnabled = True
        Me.cboFUNCAO.Location = New System.Drawing.Point(9, 150)
        Me.cboFUNCAO.MaxLength = 50
        Me.cboFUNCAO.Name = "cboFUNCAO"
        Me.cboFUNCAO.Size = New System.Drawing.Size(284, 21)
        Me.cboFUNCAO.TabIndex = 138
        '
        'cboFILTRO4
        '
        Me.cboFILTRO4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO4.FormattingEnabled = True
        Me.cboFILTRO4.Location = New System.Drawing.Point(309, 367)
        Me.cboFILTRO4.MaxLength = 50
        Me.cboFILTRO4.Name = "cboFILTRO4"
        Me.cboFILTRO4.Size = New System.Drawing.Size(283, 21)
        Me.cboFILTRO4.TabIndex = 136
        '
        'lblFILTRO4
        '
        Me.lblFILTRO4.AutoSize = True
        Me.lblFILTRO4.BackColor = System.Drawing.Color.Transparent
        Me.lblFILTRO4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO4.Location = New System.Drawing.Point(306, 351)
        Me.lblFILTRO4.Name = "lblFILTRO4"
        Me.lblFILTRO4.Size = New System.Drawing.Size(46, 13)
        Me.lblFILTRO4.TabIndex = 137
        Me.lblFILTRO4.Text = "Filtro 4"
        '
        'cboFILTRO3
        '
        Me.cboFILTRO3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO3.FormattingEnabled = True
        Me.cboFILTRO3.Location = New System.Drawing.Point(10, 367)
        Me.cboFILTRO3.MaxLength = 50
        Me.cboFILTRO3.Name = "cboFILTRO3"
        Me.cboFILTRO3.Size = New System.Drawing.Size(283, 21)
        Me.cboFILTRO3.TabIndex = 134
        '
        'lblFILTRO3
        '
        Me.lblFILTRO3.AutoSize = True
        Me.lblFILTRO3.BackColor = System.Drawing.Color.Transparent
        Me.lblFILTRO3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO3.Location = New System.Drawing.Point(7, 351)
        Me.lblFILTRO3.Name = "lblFILTRO3"
        Me.lblFILTRO3.Size = New System.Drawing.Size(46, 13)
        Me.lblFILTRO3.TabIndex = 135
        Me.lblFILTRO3.Text = "Filtro 3"
        '
        'cboFILTRO2
        '
        Me.cboFILTRO2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO2.FormattingEnabled = True
        Me.cboFILTRO2.Location = New System.Drawing.Point(309, 317)
        Me.cboFILTRO2.MaxLength = 50
        Me.cboFILTRO2.Name = "cboFILTRO2"
        Me.cboFILTRO2.Size = New System.Drawing.Size(283, 21)
        Me.cboFILTRO2.TabIndex = 132
        '
        'lblFILTRO2
        '
        Me.lblFILTRO2.AutoSize = True
        Me.lblFILTRO2.BackColor = System.Drawing.Color.Transparent
        Me.lblFILTRO2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO2.Location = New System.Drawing.Point(306, 301)
        Me.lblFILTRO2.Name = "lblFILTRO2"
        Me.lblFILTRO2.Size = New System.Drawing.Size(46, 13)
        Me.lblFILTRO2.TabIndex = 133
        Me.lblFILTRO2.Text = "Filtro 2"
        '
        'cboFILTRO1
        '
        Me.cboFILTRO1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO1.FormattingEnabled = True
        Me.cboFILTRO1.Location = New System.Drawing.Point(10, 317)
        Me.cboFILTRO1.MaxLength = 50
        Me.cboFILTRO1.Name = "cboFILTRO1"
        Me.cboFILTRO1.Size = New System.Drawing.Size(283, 21)
        Me.cboFILTRO1.TabIndex = 130
        '
        'lblFILTRO1
        '
        Me.lblFILTRO1.AutoSize = True
        Me.lblFILTRO1.BackColor = System.Drawing.Color.Transparent
        Me.lblFILTRO1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO1.Location = New System.Drawing.Point(7, 301)
        Me.lblFILTRO1.Name = "lblFILTRO1"
        Me.lblFILTRO1.Size = New System.Drawing.Size(46, 13)
        Me.lblFILTRO1.TabIndex = 131
        Me.lblFILTRO1.Text = "Filtro 1"
        '
        'btnDESMARCAR
        '
        Me.btnDESMARCAR.BackgroundImage = My.Resources.Resources.desmarcar
        Me.btnDESMARCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDESMARCAR.FlatAppearance.BorderSize = 0
        Me.btnDESMARCAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDESMARCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDESMARCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDESMARCAR.Location = New System.Drawing.Point(275, 181)
        Me.btnDESMARCAR.Name = "btnDESMARCAR"
        Me.btnDESMARCAR.Size = New System.Drawing.Size(18, 18)
        Me.btnDESMARCAR.TabIndex = 129
        Me.btnDESMARCAR.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnDESMARCAR, "Desmarcar todos")
        Me.btnDESMARCAR.UseVisualStyleBackColor = True
        '
        'btnMARCAR
        '
        Me.btnMARCAR.BackgroundImage = My.Resources.Resources.marcar
        Me.btnMARCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMARCAR.FlatAppearance.BorderSize = 0
        Me.btnMARCAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnMARCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnMARCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMARCAR.Location = New System.Drawing.Point(251, 181)
        Me.btnMARCAR.Name = "btnMARCAR"
        Me.btnMARCAR.Size = New System.Drawing.Size(18, 18)
        Me.btnMARCAR.TabIndex = 128
        Me.btnMARCAR.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnMARCAR, "Marcar todos")
        Me.btnMARCAR.UseVisualStyleBackColor = True
        '
        'btnLIMPAR
        '
        Me.btnLIMPAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLIMPAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLIMPAR.Location = New System.Drawing.Point(10, 451)
        Me.btnLIMPAR.Name = "btnLIMPAR"
        Me.btnLIMPAR.Size = New System.Drawing.Size(81, 20)
        Me.btnLIMPAR.TabIndex = 127
        Me.btnLIMPAR.Text = "Limpar"
        Me.btnLIMPAR.UseVisualStyleBackColor = True
        '
        'cboSENTIDO
        '
        Me.cboSENTIDO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSENTIDO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSENTIDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSENTIDO.FormattingEnabled = True
        Me.cboSENTIDO.Location = New System.Drawing.Point(310, 150)
        Me.cboSENTIDO.MaxLength = 50
        Me.cboSENTIDO.Name = "cboSENTIDO"
        Me.cboSENTIDO.Size = New System.Drawing.Size(283, 21)
        Me.cboSENTIDO.TabIndex = 5
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(307, 136)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(50, 13)
        Me.Label22.TabIndex = 126
        Me.Label22.Text = "Sentido"
        '
        'mskHORA_FIM
        '
        Me.mskHORA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskHORA_FIM.Location = New System.Drawing.Point(122, 100)
        Me.mskHORA_FIM.Mask = "##:##:##"
        Me.mskHORA_FIM.Name = "mskHORA_FIM"
        Me.mskHORA_FIM.Size = New System.Drawing.Size(62, 21)
        Me.mskHORA_FIM.TabIndex = 3
        Me.mskHORA_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskHORA_FIM.ValidatingType = GetType(Date)
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(78, 108)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 13)
        Me.Label15.TabIndex = 76
        Me.Label15.Text = "até"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'mskHORA_INI
        '
        Me.mskHORA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskHORA_INI.Location = New System.Drawing.Point(10, 100)
        Me.mskHORA_INI.Mask = "##:##:##"
        Me.mskHORA_INI.Name = "mskHORA_INI"
        Me.mskHORA_INI.Size = New System.Drawing.Size(62, 21)
        Me.mskHORA_INI.TabIndex = 2
        Me.mskHORA_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskHORA_INI.ValidatingType = GetType(Date)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 84)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 13)
        Me.Label16.TabIndex = 74
        Me.Label16.Text = "Hora"
        '
        'lstEQUIPAMENTOS
        '
        Me.lstEQUIPAMENTOS.CheckOnClick = True
        Me.lstEQUIPAMENTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstEQUIPAMENTOS.FormattingEnabled = True
        Me.lstEQUIPAMENTOS.Location = New System.Drawing.Point(10, 203)
        Me.lstEQUIPAMENTOS.Name = "lstEQUIPAMENTOS"
        Me.lstEQUIPAMENTOS.Size = New System.Drawing.Size(283, 84)
        Me.lstEQUIPAMENTOS.TabIndex = 6
        Me.lstEQUIPAMENTOS.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(7, 187)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(87, 13)
        Me.Label14.TabIndex = 72
        Me.Label14.Text = "Equipamentos"
        '
        'cboTIPO
        '
        Me.cboTIPO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO.FormattingEnabled = True
        Me.cboTIPO.Location = New System.Drawing.Point(309, 100)
        Me.cboTIPO.MaxLength = 50
        Me.cboTIPO.Name = "cboTIPO"
        Me.cboTIPO.Size = New System.Drawing.Size(283, 21)
        Me.cboTIPO.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(307, 84)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(93, 13)
        Me.Label13.TabIndex = 69
        Me.Label13.Text = "Tipo de Acesso"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(420, 451)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(81, 20)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(507, 451)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnCANCELAR.TabIndex = 7
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'cboCLASSIF
        '
        Me.cboCLASSIF.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCLASSIF.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCLASSIF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCLASSIF.FormattingEnabled = True
        Me.cboCLASSIF.Location = New System.Drawing.Point(309, 50)
        Me.cboCLASSIF.MaxLength = 50
        Me.cboCLASSIF.Name = "cboCLASSIF"
        Me.cboCLASSIF.Size = New System.Drawing.Size(283, 21)
        Me.cboCLASSIF.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(306, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 13)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "Classificação"
        '
        'cboEMPRESA
        '
        Me.cboEMPRESA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboEMPRESA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboEMPRESA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboEMPRESA.FormattingEnabled = True
        Me.cboEMPRESA.Location = New System.Drawing.Point(10, 50)
        Me.cboEMPRESA.MaxLength = 50
        Me.cboEMPRESA.Name = "cboEMPRESA"
        Me.cboEMPRESA.Size = New System.Drawing.Size(283, 21)
        Me.cboEMPRESA.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 63
        Me.Label7.Text = "Empresa"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Filtros"
        '
        'lnkCONSULTA_CADASTRO
        '
        Me.lnkCONSULTA_CADASTRO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkCONSULTA_CADASTRO.AutoSize = True
        Me.lnkCONSULTA_CADASTRO.Enabled = False
        Me.lnkCONSULTA_CADASTRO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCONSULTA_CADASTRO.Location = New System.Drawing.Point(700, 313)
        Me.lnkCONSULTA_CADASTRO.Name = "lnkCONSULTA_CADASTRO"
        Me.lnkCONSULTA_CADASTRO.Size = New System.Drawing.Size(118, 13)
        Me.lnkCONSULTA_CADASTRO.TabIndex = 0
        Me.lnkCONSULTA_CADASTRO.TabStop = True
        Me.lnkCONSULTA_CADASTRO.Text = "Consultar Cadastro"
        '
        'imgFOTO
        '
        Me.imgFOTO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgFOTO.BackColor = System.Drawing.Color.White
        Me.imgFOTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgFOTO.Location = New System.Drawing.Point(700, 114)
        Me.imgFOTO.Name = "imgFOTO"
        Me.imgFOTO.Size = New System.Drawing.Size(157, 125)
        Me.imgFOTO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgFOTO.TabIndex = 62
        Me.imgFOTO.TabStop = False
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(700, 247)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(102, 13)
        Me.Label9.TabIndex = 64
        Me.Label9.Text = "Total de acessos"
        '
        'lblTOTAL
        '
        Me.lblTOTAL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTOTAL.BackColor = System.Drawing.Color.Transparent
        Me.lblTOTAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTOTAL.Location = New System.Drawing.Point(823, 247)
        Me.lblTOTAL.Name = "lblTOTAL"
        Me.lblTOTAL.Size = New System.Drawing.Size(34, 13)
        Me.lblTOTAL.TabIndex = 65
        Me.lblTOTAL.Text = "0"
        Me.lblTOTAL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNEGADOS
        '
        Me.lblNEGADOS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNEGADOS.BackColor = System.Drawing.Color.Transparent
        Me.lblNEGADOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNEGADOS.Location = New System.Drawing.Point(820, 271)
        Me.lblNEGADOS.Name = "lblNEGADOS"
        Me.lblNEGADOS.Size = New System.Drawing.Size(37, 13)
        Me.lblNEGADOS.TabIndex = 67
        Me.lblNEGADOS.Text = "0"
        Me.lblNEGADOS.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(700, 271)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(105, 13)
        Me.Label12.TabIndex = 66
        Me.Label12.Text = "Acessos negados"
        '
        'lnkINCLUIR
        '
        Me.lnkINCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkINCLUIR.AutoSize = True
        Me.lnkINCLUIR.Enabled = False
        Me.lnkINCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkINCLUIR.Location = New System.Drawing.Point(700, 360)
        Me.lnkINCLUIR.Name = "lnkINCLUIR"
        Me.lnkINCLUIR.Size = New System.Drawing.Size(87, 13)
        Me.lnkINCLUIR.TabIndex = 0
        Me.lnkINCLUIR.TabStop = True
        Me.lnkINCLUIR.Text = "Incluir Acesso"
        '
        'lnkALTERAR
        '
        Me.lnkALTERAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkALTERAR.AutoSize = True
        Me.lnkALTERAR.Enabled = False
        Me.lnkALTERAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkALTERAR.Location = New System.Drawing.Point(700, 384)
        Me.lnkALTERAR.Name = "lnkALTERAR"
        Me.lnkALTERAR.Size = New System.Drawing.Size(90, 13)
        Me.lnkALTERAR.TabIndex = 0
        Me.lnkALTERAR.TabStop = True
        Me.lnkALTERAR.Text = "Alterar Acesso"
        '
        'lnkEXCLUIR
        '
        Me.lnkEXCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkEXCLUIR.AutoSize = True
        Me.lnkEXCLUIR.Enabled = False
        Me.lnkEXCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkEXCLUIR.Location = New System.Drawing.Point(700, 408)
        Me.lnkEXCLUIR.Name = "lnkEXCLUIR"
        Me.lnkEXCLUIR.Size = New System.Drawing.Size(89, 13)
        Me.lnkEXCLUIR.TabIndex = 0
        Me.lnkEXCLUIR.TabStop = True
        Me.lnkEXCLUIR.Text = "Excluir Acesso"
        '
        'mc
        '
        Me.mc.Location = New System.Drawing.Point(768, 430)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 71
        Me.mc.Visible = False
        '
        'pnlREGISTRO
        '
        Me.pnlREGISTRO.Controls.Add(Me.btnDATA)
        Me.pnlREGISTRO.Controls.Add(Me.Label23)
        Me.pnlREGISTRO.Controls.Add(Me.cboREG_SENTIDO)
        Me.pnlREGISTRO.Controls.Add(Me.txtDESC)
        Me.pnlREGISTRO.Controls.Add(Me.Label18)
        Me.pnlREGISTRO.Controls.Add(Me.cboEQUIPAMENTO)
        Me.pnlREGISTRO.Controls.Add(Me.Label17)
        Me.pnlREGISTRO.Controls.Add(Me.mskDATA)
        Me.pnlREGISTRO.Controls.Add(Me.Label10)
        Me.pnlREGISTRO.Controls.Add(Me.mskHORA)
        Me.pnlREGISTRO.Controls.Add(Me.Label11)
        Me.pnlREGISTRO.Controls.Add(Me.btnREG_OK)
        Me.pnlREGISTRO.Controls.Add(Me.btnREG_CANCELAR)
        Me.pnlREGISTRO.Controls.Add(Me.Label21)
        Me.pnlREGISTRO.Location = New System.Drawing.Point(370, 646)
        Me.pnlREGISTRO.Name = "pnlREGISTRO"
        Me.pnlREGISTRO.Size = New System.Drawing.Size(344, 215)
        Me.pnlREGISTRO.TabIndex = 72
        Me.pnlREGISTRO.Visible = False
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
        Me.btnDATA.Location = New System.Drawing.Point(194, 37)
        Me.btnDATA.Name = "btnDATA"
        Me.btnDATA.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA.TabIndex = 126
        Me.btnDATA.TabStop = False
        Me.btnDATA.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(7, 153)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(63, 13)
        Me.Label23.TabIndex = 83
        Me.Label23.Text = "Descrição"
        '
        'cboREG_SENTIDO
        '
        Me.cboREG_SENTIDO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboREG_SENTIDO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboREG_SENTIDO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboREG_SENTIDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboREG_SENTIDO.FormattingEnabled = True
        Me.cboREG_SENTIDO.Location = New System.Drawing.Point(114, 118)
        Me.cboREG_SENTIDO.MaxLength = 50
        Me.cboREG_SENTIDO.Name = "cboREG_SENTIDO"
        Me.cboREG_SENTIDO.Size = New System.Drawing.Size(217, 21)
        Me.cboREG_SENTIDO.TabIndex = 3
        '
        'txtDESC
        '
        Me.txtDESC.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDESC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDESC.Location = New System.Drawing.Point(114, 145)
        Me.txtDESC.MaxLength = 100
        Me.txtDESC.Name = "txtDESC"
        Me.txtDESC.Size = New System.Drawing.Size(217, 21)
        Me.txtDESC.TabIndex = 4
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(7, 126)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(50, 13)
        Me.Label18.TabIndex = 81
        Me.Label18.Text = "Sentido"
        '
        'cboEQUIPAMENTO
        '
        Me.cboEQUIPAMENTO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboEQUIPAMENTO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboEQUIPAMENTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEQUIPAMENTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboEQUIPAMENTO.FormattingEnabled = True
        Me.cboEQUIPAMENTO.Location = New System.Drawing.Point(114, 91)
        Me.cboEQUIPAMENTO.MaxLength = 50
        Me.cboEQUIPAMENTO.Name = "cboEQUIPAMENTO"
        Me.cboEQUIPAMENTO.Size = New System.Drawing.Size(217, 21)
        Me.cboEQUIPAMENTO.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(7, 99)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(81, 13)
        Me.Label17.TabIndex = 79
        Me.Label17.Text = "Equipamento"
        '
        'mskDATA
        '
        Me.mskDATA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA.Location = New System.Drawing.Point(114, 37)
        Me.mskDATA.Mask = "##/##/####"
        Me.mskDATA.Name = "mskDATA"
        Me.mskDATA.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA.TabIndex = 0
        Me.mskDATA.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA.ValidatingType = GetType(Date)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 45)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 75
        Me.Label10.Text = "Data"
        '
        'mskHORA
        '
        Me.mskHORA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskHORA.Location = New System.Drawing.Point(114, 64)
        Me.mskHORA.Mask = "##:##:##"
        Me.mskHORA.Name = "mskHORA"
        Me.mskHORA.Size = New System.Drawing.Size(62, 21)
        Me.mskHORA.TabIndex = 1
        Me.mskHORA.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskHORA.ValidatingType = GetType(Date)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(7, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 13)
        Me.Label11.TabIndex = 74
        Me.Label11.Text = "Hora"
        '
        'btnREG_OK
        '
        Me.btnREG_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnREG_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnREG_OK.Location = New System.Drawing.Point(162, 185)
        Me.btnREG_OK.Name = "btnREG_OK"
        Me.btnREG_OK.Size = New System.Drawing.Size(81, 20)
        Me.btnREG_OK.TabIndex = 6
        Me.btnREG_OK.Text = "OK"
        Me.btnREG_OK.UseVisualStyleBackColor = True
        '
        'btnREG_CANCELAR
        '
        Me.btnREG_CANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnREG_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnREG_CANCELAR.Location = New System.Drawing.Point(249, 185)
        Me.btnREG_CANCELAR.Name = "btnREG_CANCELAR"
        Me.btnREG_CANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnREG_CANCELAR.TabIndex = 6
        Me.btnREG_CANCELAR.Text = "Cancelar"
        Me.btnREG_CANCELAR.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(7, 10)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(68, 16)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Registro"
        '
        'pnlARQUIVO
        '
        Me.pnlARQUIVO.Controls.Add(Me.chkNEGADOS)
        Me.pnlARQUIVO.Controls.Add(Me.chkARQ_PESSOA)
        Me.pnlARQUIVO.Controls.Add(Me.btnCONFIG)
        Me.pnlARQUIVO.Controls.Add(Me.txtEXEMPLO_LAYOUT)
        Me.pnlARQUIVO.Controls.Add(Me.Label19)
        Me.pnlARQUIVO.Controls.Add(Me.btnABRIR)
        Me.pnlARQUIVO.Controls.Add(Me.txtARQUIVO)
        Me.pnlARQUIVO.Controls.Add(Me.Label20)
        Me.pnlARQUIVO.Controls.Add(Me.btnGERAR)
        Me.pnlARQUIVO.Controls.Add(Me.btnARQ_CANCELAR)
        Me.pnlARQUIVO.Controls.Add(Me.Label25)
        Me.pnlARQUIVO.Location = New System.Drawing.Point(784, 606)
        Me.pnlARQUIVO.Name = "pnlARQUIVO"
        Me.pnlARQUIVO.Size = New System.Drawing.Size(389, 245)
        Me.pnlARQUIVO.TabIndex = 73
        Me.pnlARQUIVO.Visible = False
        '
        'chkNEGADOS
        '
        Me.chkNEGADOS.AutoSize = True
        Me.chkNEGADOS.Location = New System.Drawing.Point(10, 183)
        Me.chkNEGADOS.Name = "chkNEGADOS"
        Me.chkNEGADOS.Size = New System.Drawing.Size(248, 17)
        Me.chkNEGADOS.TabIndex = 133
        Me.chkNEGADOS.Text = "Exportar registros de acessos negados"
        Me.chkNEGADOS.UseVisualStyleBackColor = True
        '
        'chkARQ_PESSOA
        '
        Me.chkARQ_PESSOA.AutoSize = True
        Me.chkARQ_PESSOA.Location = New System.Drawing.Point(10, 160)
        Me.chkARQ_PESSOA.Name = "chkARQ_PESSOA"
        Me.chkARQ_PESSOA.Size = New System.Drawing.Size(325, 17)
        Me.chkARQ_PESSOA.TabIndex = 132
        Me.chkARQ_PESSOA.Text = "Gerar somente para pessoa atualmente selecionada"
        Me.chkARQ_PESSOA.UseVisualStyleBackColor = True
        '
        'btnCONFIG
        '
        Me.btnCONFIG.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONFIG.Location = New System.Drawing.Point(299, 92)
        Me.btnCONFIG.Name = "btnCONFIG"
        Me.btnCONFIG.Size = New System.Drawing.Size(81, 20)
        Me.btnCONFIG.TabIndex = 131
        Me.btnCONFIG.Text = "Configurar"
        Me.btnCONFIG.UseVisualStyleBackColor = True
        '
        'txtEXEMPLO_LAYOUT
        '
        Me.txtEXEMPLO_LAYOUT.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEXEMPLO_LAYOUT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtEXEMPLO_LAYOUT.Location = New System.Drawing.Point(10, 65)
        Me.txtEXEMPLO_LAYOUT.MaxLength = 100
        Me.txtEXEMPLO_LAYOUT.Name = "txtEXEMPLO_LAYOUT"
        Me.txtEXEMPLO_LAYOUT.ReadOnly = True
        Me.txtEXEMPLO_LAYOUT.Size = New System.Drawing.Size(370, 21)
        Me.txtEXEMPLO_LAYOUT.TabIndex = 129
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(10, 49)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(199, 13)
        Me.Label19.TabIndex = 130
        Me.Label19.Text = "Exemplo do layout de exportação"
        '
        'btnABRIR
        '
        Me.btnABRIR.BackColor = System.Drawing.Color.Transparent
        Me.btnABRIR.FlatAppearance.BorderSize = 0
        Me.btnABRIR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnABRIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnABRIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABRIR.Image = My.Resources.Resources.btABRIR
        Me.btnABRIR.Location = New System.Drawing.Point(359, 133)
        Me.btnABRIR.Name = "btnABRIR"
        Me.btnABRIR.Size = New System.Drawing.Size(21, 21)
        Me.btnABRIR.TabIndex = 128
        Me.btnABRIR.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnABRIR, "Abre janela para escolher local onde será salvo o arquivo de exportação")
        Me.btnABRIR.UseVisualStyleBackColor = False
        '
        'txtARQUIVO
        '
        Me.txtARQUIVO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtARQUIVO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtARQUIVO.Location = New System.Drawing.Point(10, 133)
        Me.txtARQUIVO.MaxLength = 100
        Me.txtARQUIVO.Name = "txtARQUIVO"
        Me.txtARQUIVO.Size = New System.Drawing.Size(343, 21)
        Me.txtARQUIVO.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(10, 117)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(51, 13)
        Me.Label20.TabIndex = 81
        Me.Label20.Text = "Arquivo"
        '
        'btnGERAR
        '
        Me.btnGERAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGERAR.Location = New System.Drawing.Point(210, 214)
        Me.btnGERAR.Name = "btnGERAR"
        Me.btnGERAR.Size = New System.Drawing.Size(81, 20)
        Me.btnGERAR.TabIndex = 5
        Me.btnGERAR.Text = "Gerar"
        Me.btnGERAR.UseVisualStyleBackColor = True
        '
        'btnARQ_CANCELAR
        '
        Me.btnARQ_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnARQ_CANCELAR.Location = New System.Drawing.Point(297, 214)
        Me.btnARQ_CANCELAR.Name = "btnARQ_CANCELAR"
        Me.btnARQ_CANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnARQ_CANCELAR.TabIndex = 6
        Me.btnARQ_CANCELAR.Text = "Cancelar"
        Me.btnARQ_CANCELAR.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(7, 10)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(119, 16)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Exportar dados"
        '
        'pnlIMPRIMIR
        '
        Me.pnlIMPRIMIR.Controls.Add(Me.chkINCLUIR_DIAS_EM_BRANCO)
        Me.pnlIMPRIMIR.Controls.Add(Me.btnIMP_OK)
        Me.pnlIMPRIMIR.Controls.Add(Me.chkIMP_TODOS)
        Me.pnlIMPRIMIR.Controls.Add(Me.optREL_PRESENCA)
        Me.pnlIMPRIMIR.Controls.Add(Me.optLISTAGEM)
        Me.pnlIMPRIMIR.Controls.Add(Me.btnIMP_FECHAR)
        Me.pnlIMPRIMIR.Controls.Add(Me.Label24)
        Me.pnlIMPRIMIR.Location = New System.Drawing.Point(3, 379)
        Me.pnlIMPRIMIR.Name = "pnlIMPRIMIR"
        Me.pnlIMPRIMIR.Size = New System.Drawing.Size(352, 213)
        Me.pnlIMPRIMIR.TabIndex = 77
        Me.pnlIMPRIMIR.Visible = False
        '
        'chkINCLUIR_DIAS_EM_BRANCO
        '
        Me.chkINCLUIR_DIAS_EM_BRANCO.AutoSize = True
        Me.chkINCLUIR_DIAS_EM_BRANCO.Enabled = False
        Me.chkINCLUIR_DIAS_EM_BRANCO.Location = New System.Drawing.Point(34, 136)
        Me.chkINCLUIR_DIAS_EM_BRANCO.Name = "chkINCLUIR_DIAS_EM_BRANCO"
        Me.chkINCLUIR_DIAS_EM_BRANCO.Size = New System.Drawing.Size(171, 17)
        Me.chkINCLUIR_DIAS_EM_BRANCO.TabIndex = 10
        Me.chkINCLUIR_DIAS_EM_BRANCO.Text = "Incluir dias sem registros"
        Me.chkINCLUIR_DIAS_EM_BRANCO.UseVisualStyleBackColor = True
        '
        'btnIMP_OK
        '
        Me.btnIMP_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIMP_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIMP_OK.Location = New System.Drawing.Point(169, 183)
        Me.btnIMP_OK.Name = "btnIMP_OK"
        Me.btnIMP_OK.Size = New System.Drawing.Size(81, 20)
        Me.btnIMP_OK.TabIndex = 11
        Me.btnIMP_OK.Text = "OK"
        Me.btnIMP_OK.UseVisualStyleBackColor = True
        '
        'chkIMP_TODOS
        '
        Me.chkIMP_TODOS.AutoSize = True
        Me.chkIMP_TODOS.Location = New System.Drawing.Point(34, 113)
        Me.chkIMP_TODOS.Name = "chkIMP_TODOS"
        Me.chkIMP_TODOS.Size = New System.Drawing.Size(279, 17)
        Me.chkIMP_TODOS.TabIndex = 9
        Me.chkIMP_TODOS.Text = "Incluir todas as pessoas da lista no relatório"
        Me.chkIMP_TODOS.UseVisualStyleBackColor = True
        '
        'optREL_PRESENCA
        '
        Me.optREL_PRESENCA.AutoSize = True
        Me.optREL_PRESENCA.Location = New System.Drawing.Point(34, 79)
        Me.optREL_PRESENCA.Name = "optREL_PRESENCA"
        Me.optREL_PRESENCA.Size = New System.Drawing.Size(156, 17)
        Me.optREL_PRESENCA.TabIndex = 8
        Me.optREL_PRESENCA.Text = "Relatório de presenças"
        Me.optREL_PRESENCA.UseVisualStyleBackColor = True
        '
        'optLISTAGEM
        '
        Me.optLISTAGEM.AutoSize = True
        Me.optLISTAGEM.Checked = True
        Me.optLISTAGEM.Location = New System.Drawing.Point(34, 50)
        Me.optLISTAGEM.Name = "optLISTAGEM"
        Me.optLISTAGEM.Size = New System.Drawing.Size(76, 17)
        Me.optLISTAGEM.TabIndex = 7
        Me.optLISTAGEM.TabStop = True
        Me.optLISTAGEM.Text = "Listagem"
        Me.optLISTAGEM.UseVisualStyleBackColor = True
        '
        'btnIMP_FECHAR
        '
        Me.btnIMP_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIMP_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIMP_FECHAR.Location = New System.Drawing.Point(256, 183)
        Me.btnIMP_FECHAR.Name = "btnIMP_FECHAR"
        Me.btnIMP_FECHAR.Size = New System.Drawing.Size(81, 20)
        Me.btnIMP_FECHAR.TabIndex = 12
        Me.btnIMP_FECHAR.Text = "Fechar"
        Me.btnIMP_FECHAR.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(7, 10)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(86, 16)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Impressão"
        '
        'lnkCONSULTAR_IMAGENS
        '
        Me.lnkCONSULTAR_IMAGENS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkCONSULTAR_IMAGENS.AutoSize = True
        Me.lnkCONSULTAR_IMAGENS.Enabled = False
        Me.lnkCONSULTAR_IMAGENS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCONSULTAR_IMAGENS.Location = New System.Drawing.Point(700, 337)
        Me.lnkCONSULTAR_IMAGENS.Name = "lnkCONSULTAR_IMAGENS"
        Me.lnkCONSULTAR_IMAGENS.Size = New System.Drawing.Size(116, 13)
        Me.lnkCONSULTAR_IMAGENS.TabIndex = 78
        Me.lnkCONSULTAR_IMAGENS.TabStop = True
        Me.lnkCONSULTAR_IMAGENS.Text = "Consultar Imagens"
        '
        'frmACESSOPESSOAL
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(869, 652)
        Me.Controls.Add(Me.lnkCONSULTAR_IMAGENS)
        Me.Controls.Add(Me.pnlARQUIVO)
        Me.Controls.Add(Me.pnlIMPRIMIR)
        Me.Controls.Add(Me.mc)
        Me.Controls.Add(Me.pnlREGISTRO)
        Me.Controls.Add(Me.pnlFILTROS)
        Me.Controls.Add(Me.lnkEXCLUIR)
        Me.Controls.Add(Me.lnkALTERAR)
        Me.Controls.Add(Me.lnkINCLUIR)
        Me.Controls.Add(Me.lblNEGADOS)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblTOTAL)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lnkCONSULTA_CADASTRO)
        Me.Controls.Add(Me.imgFOTO)
        Me.Controls.Add(Me.pnlVAZIO)
        Me.Controls.Add(Me.dgvGRADE)
        Me.Controls.Add(Me.btnFILTRAR)
        Me.Controls.Add(Me.btnEXPORTAR)
        Me.Controls.Add(Me.btnIMPRIMIR)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmACESSOPESSOAL"
        Me.Text = "Acesso Pessoal"
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVAZIO.ResumeLayout(False)
        Me.pnlVAZIO.PerformLayout()
        Me.pnlFILTROS.ResumeLayout(False)
        Me.pnlFILTROS.PerformLayout()
        CType(Me.imgFOTO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlREGISTRO.ResumeLayout(False)
        Me.pnlREGISTRO.PerformLayout()
        Me.pnlARQUIVO.ResumeLayout(False)
        Me.pnlARQUIVO.PerformLayout()
        Me.pnlIMPRIMIR.ResumeLayout(False)
        Me.pnlIMPRIMIR.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
