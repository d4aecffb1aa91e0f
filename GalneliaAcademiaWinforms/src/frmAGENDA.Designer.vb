Partial Class frmAGENDA
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAGENDA))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL
        Me.btnPROCURAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.cboNOME = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnDATA_FIM = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnDATA_INI = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnATUALIZAR = New Galnelia.ControlsNet.secBOTAO
        Me.mskDATA_FIM = New Galnelia.ControlsNet.secMASKED
        Me.Label2 = New System.Windows.Forms.Label
        Me.mskDATA_INI = New Galnelia.ControlsNet.secMASKED
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.dgvGRADE = New System.Windows.Forms.DataGridView
        Me.pnlVAZIO = New Galnelia.ControlsNet.secPANEL
        Me.Label5 = New System.Windows.Forms.Label
        Me.mc = New System.Windows.Forms.MonthCalendar
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnREM_PESS = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnADD_PESS = New Galnelia.ControlsNet.secFLATBOTAO
        Me.lblATRASO_NUM = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblTOTAL_NUM = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lnkEXCLUIR = New System.Windows.Forms.LinkLabel
        Me.lnkALTERAR = New System.Windows.Forms.LinkLabel
        Me.lnkINCLUIR = New System.Windows.Forms.LinkLabel
        Me.pnlAGENDA = New Galnelia.ControlsNet.secPANEL
        Me.txtTEXTO = New System.Windows.Forms.TextBox
        Me.txtPESSOAS_ENVOLVIDAS = New Galnelia.ControlsNet.secTEXT
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDataConcluido = New Galnelia.ControlsNet.secTEXT
        Me.chkCONCLUIDO = New System.Windows.Forms.CheckBox
        Me.pnlUSUARIOS = New System.Windows.Forms.Panel
        Me.txtALTERADO = New Galnelia.ControlsNet.secTEXT
        Me.txtINCLUIDO = New Galnelia.ControlsNet.secTEXT
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lnkPESSOAS_ENVOLVIDAS = New System.Windows.Forms.LinkLabel
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnDATA_AGENDA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.mskHORA = New Galnelia.ControlsNet.secMASKED
        Me.mskDATA = New Galnelia.ControlsNet.secMASKED
        Me.txtASSUNTO = New Galnelia.ControlsNet.secTEXT
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.lblHora = New System.Windows.Forms.Label
        Me.btnAGENDA_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnAGENDA_CANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.lblOper = New System.Windows.Forms.Label
        Me.pnlRELACIONADOS = New Galnelia.ControlsNet.secPANEL
        Me.dgvENVOLVIDOS = New System.Windows.Forms.DataGridView
        Me.btnRELAC_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label59 = New System.Windows.Forms.Label
        Me.btnFILTRAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.pnlFILTROS = New Galnelia.ControlsNet.secPANEL
        Me.cboSTATUS_AGENDA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboFILTRO5 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblFILTRO5 = New System.Windows.Forms.Label
        Me.cboFILTRO4 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblFILTRO4 = New System.Windows.Forms.Label
        Me.cboFILTRO3 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblFILTRO3 = New System.Windows.Forms.Label
        Me.cboFILTRO2 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblFILTRO2 = New System.Windows.Forms.Label
        Me.cboFILTRO1 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblFILTRO1 = New System.Windows.Forms.Label
        Me.btnLIMPAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnOK = New Galnelia.ControlsNet.secBOTAO
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.cboCLASSIF = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboEMPRESA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.SecPANEL1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVAZIO.SuspendLayout()
        Me.pnlAGENDA.SuspendLayout()
        Me.pnlUSUARIOS.SuspendLayout()
        Me.pnlRELACIONADOS.SuspendLayout()
        CType(Me.dgvENVOLVIDOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFILTROS.SuspendLayout()
        Me.SuspendLayout()
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.btnPROCURAR)
        Me.SecPANEL1.Controls.Add(Me.cboNOME)
        Me.SecPANEL1.Controls.Add(Me.Label3)
        Me.SecPANEL1.Controls.Add(Me.btnDATA_FIM)
        Me.SecPANEL1.Controls.Add(Me.btnDATA_INI)
        Me.SecPANEL1.Controls.Add(Me.btnATUALIZAR)
        Me.SecPANEL1.Controls.Add(Me.mskDATA_FIM)
        Me.SecPANEL1.Controls.Add(Me.Label2)
        Me.SecPANEL1.Controls.Add(Me.mskDATA_INI)
        Me.SecPANEL1.Controls.Add(Me.Label4)
        Me.SecPANEL1.Location = New System.Drawing.Point(12, 55)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(871, 55)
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
        Me.btnPROCURAR.Location = New System.Drawing.Point(752, 24)
        Me.btnPROCURAR.Name = "btnPROCURAR"
        Me.btnPROCURAR.Size = New System.Drawing.Size(21, 21)
        Me.btnPROCURAR.TabIndex = 130
        Me.btnPROCURAR.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnPROCURAR, "Abre procura de Pessoas")
        Me.btnPROCURAR.UseVisualStyleBackColor = False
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
        Me.cboNOME.Location = New System.Drawing.Point(270, 25)
        Me.cboNOME.MaxLength = 50
        Me.cboNOME.Name = "cboNOME"
        Me.cboNOME.Size = New System.Drawing.Size(476, 21)
        Me.cboNOME.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(267, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 129
        Me.Label3.Text = "Nome"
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
        Me.btnDATA_FIM.TabIndex = 3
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
        Me.btnDATA_INI.TabIndex = 1
        Me.btnDATA_INI.TabStop = False
        Me.btnDATA_INI.UseVisualStyleBackColor = False
        '
        'btnATUALIZAR
        '
        Me.btnATUALIZAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnATUALIZAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnATUALIZAR.Location = New System.Drawing.Point(779, 25)
        Me.btnATUALIZAR.Name = "btnATUALIZAR"
        Me.btnATUALIZAR.Size = New System.Drawing.Size(81, 20)
        Me.btnATUALIZAR.TabIndex = 5
        Me.btnATUALIZAR.Text = "Atualizar"
        Me.btnATUALIZAR.UseVisualStyleBackColor = True
        '
        'mskDATA_FIM
        '
        Me.mskDATA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_FIM.Location = New System.Drawing.Point(163, 25)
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
        Me.Label1.Size = New System.Drawing.Size(70, 18)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Agenda"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iAGENDA1
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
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
        Me.dgvGRADE.Location = New System.Drawing.Point(12, 116)
        Me.dgvGRADE.Name = "dgvGRADE"
        Me.dgvGRADE.ReadOnly = True
        Me.dgvGRADE.RowHeadersVisible = False
        Me.dgvGRADE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRADE.Size = New System.Drawing.Size(717, 430)
        Me.dgvGRADE.TabIndex = 1
        '
        'pnlVAZIO
        '
        Me.pnlVAZIO.BackColor = System.Drawing.Color.White
        Me.pnlVAZIO.Controls.Add(Me.Label5)
        Me.pnlVAZIO.Location = New System.Drawing.Point(202, 256)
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
        Me.Label5.Text = "Não há agendas para este período"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'mc
        '
        Me.mc.Location = New System.Drawing.Point(884, 200)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 71
        Me.mc.Visible = False
        '
        'btnREM_PESS
        '
        Me.btnREM_PESS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnREM_PESS.BackColor = System.Drawing.Color.Transparent
        Me.btnREM_PESS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnREM_PESS.FlatAppearance.BorderSize = 0
        Me.btnREM_PESS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnREM_PESS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnREM_PESS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnREM_PESS.Image = My.Resources.Resources.remover
        Me.btnREM_PESS.Location = New System.Drawing.Point(614, 63)
        Me.btnREM_PESS.Name = "btnREM_PESS"
        Me.btnREM_PESS.Size = New System.Drawing.Size(21, 21)
        Me.btnREM_PESS.TabIndex = 128
        Me.btnREM_PESS.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnREM_PESS, "Remove a pessoa da lista de envolvidos")
        Me.btnREM_PESS.UseVisualStyleBackColor = False
        '
        'btnADD_PESS
        '
        Me.btnADD_PESS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnADD_PESS.BackColor = System.Drawing.Color.Transparent
        Me.btnADD_PESS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnADD_PESS.FlatAppearance.BorderSize = 0
        Me.btnADD_PESS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnADD_PESS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnADD_PESS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnADD_PESS.Image = My.Resources.Resources.adicionar
        Me.btnADD_PESS.Location = New System.Drawing.Point(614, 36)
        Me.btnADD_PESS.Name = "btnADD_PESS"
        Me.btnADD_PESS.Size = New System.Drawing.Size(21, 21)
        Me.btnADD_PESS.TabIndex = 127
        Me.btnADD_PESS.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnADD_PESS, "Adiciona uma pessoa envolvida")
        Me.btnADD_PESS.UseVisualStyleBackColor = False
        '
        'lblATRASO_NUM
        '
        Me.lblATRASO_NUM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblATRASO_NUM.BackColor = System.Drawing.Color.Transparent
        Me.lblATRASO_NUM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblATRASO_NUM.Location = New System.Drawing.Point(846, 165)
        Me.lblATRASO_NUM.Name = "lblATRASO_NUM"
        Me.lblATRASO_NUM.Size = New System.Drawing.Size(37, 13)
        Me.lblATRASO_NUM.TabIndex = 78
        Me.lblATRASO_NUM.Text = "0"
        Me.lblATRASO_NUM.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(735, 165)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 13)
        Me.Label12.TabIndex = 77
        Me.Label12.Text = "Atrasadas"
        '
        'lblTOTAL_NUM
        '
        Me.lblTOTAL_NUM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTOTAL_NUM.BackColor = System.Drawing.Color.Transparent
        Me.lblTOTAL_NUM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTOTAL_NUM.Location = New System.Drawing.Point(843, 141)
        Me.lblTOTAL_NUM.Name = "lblTOTAL_NUM"
        Me.lblTOTAL_NUM.Size = New System.Drawing.Size(40, 13)
        Me.lblTOTAL_NUM.TabIndex = 76
        Me.lblTOTAL_NUM.Text = "0"
        Me.lblTOTAL_NUM.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(735, 141)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 13)
        Me.Label9.TabIndex = 75
        Me.Label9.Text = "Total Agendas"
        '
        'lnkEXCLUIR
        '
        Me.lnkEXCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkEXCLUIR.AutoSize = True
        Me.lnkEXCLUIR.Enabled = False
        Me.lnkEXCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkEXCLUIR.Location = New System.Drawing.Point(735, 256)
        Me.lnkEXCLUIR.Name = "lnkEXCLUIR"
        Me.lnkEXCLUIR.Size = New System.Drawing.Size(92, 13)
        Me.lnkEXCLUIR.TabIndex = 74
        Me.lnkEXCLUIR.TabStop = True
        Me.lnkEXCLUIR.Text = "Excluir Agenda"
        '
        'lnkALTERAR
        '
        Me.lnkALTERAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkALTERAR.AutoSize = True
        Me.lnkALTERAR.Enabled = False
        Me.lnkALTERAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkALTERAR.Location = New System.Drawing.Point(735, 232)
        Me.lnkALTERAR.Name = "lnkALTERAR"
        Me.lnkALTERAR.Size = New System.Drawing.Size(93, 13)
        Me.lnkALTERAR.TabIndex = 73
        Me.lnkALTERAR.TabStop = True
        Me.lnkALTERAR.Text = "Alterar Agenda"
        '
        'lnkINCLUIR
        '
        Me.lnkINCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkINCLUIR.AutoSize = True
        Me.lnkINCLUIR.Enabled = False
        Me.lnkINCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkINCLUIR.Location = New System.Drawing.Point(735, 208)
        Me.lnkINCLUIR.Name = "lnkINCLUIR"
        Me.lnkINCLUIR.Size = New System.Drawing.Size(90, 13)
        Me.lnkINCLUIR.TabIndex = 72
        Me.lnkINCLUIR.TabStop = True
        Me.lnkINCLUIR.Text = "Incluir Agenda"
        '
        'pnlAGENDA
        '
        Me.pnlAGENDA.Controls.Add(Me.txtTEXTO)
        Me.pnlAGENDA.Controls.Add(Me.txtPESSOAS_ENVOLVIDAS)
        Me.pnlAGENDA.Controls.Add(Me.Label6)
        Me.pnlAGENDA.Controls.Add(Me.txtDataConcluido)
        Me.pnlAGENDA.Controls.Add(Me.chkCONCLUIDO)
        Me.pnlAGENDA.Controls.Add(Me.pnlUSUARIOS)
        Me.pnlAGENDA.Controls.Add(Me.lnkPESSOAS_ENVOLVIDAS)
        Me.pnlAGENDA.Controls.Add(Me.Label7)
        Me.pnlAGENDA.Controls.Add(Me.btnDATA_AGENDA)
        Me.pnlAGENDA.Controls.Add(Me.mskHORA)
        Me.pnlAGENDA.Controls.Add(Me.mskDATA)
        Me.pnlAGENDA.Controls.Add(Me.txtASSUNTO)
        Me.pnlAGENDA.Controls.Add(Me.Label34)
        Me.pnlAGENDA.Controls.Add(Me.Label37)
        Me.pnlAGENDA.Controls.Add(Me.lblHora)
        Me.pnlAGENDA.Controls.Add(Me.btnAGENDA_OK)
        Me.pnlAGENDA.Controls.Add(Me.btnAGENDA_CANCELAR)
        Me.pnlAGENDA.Controls.Add(Me.lblOper)
        Me.pnlAGENDA.Location = New System.Drawing.Point(417, 12)
        Me.pnlAGENDA.Name = "pnlAGENDA"
        Me.pnlAGENDA.Size = New System.Drawing.Size(466, 447)
        Me.pnlAGENDA.TabIndex = 86
        Me.pnlAGENDA.Visible = False
        '
        'txtTEXTO
        '
        Me.txtTEXTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtTEXTO.Location = New System.Drawing.Point(17, 173)
        Me.txtTEXTO.MaxLength = 1000
        Me.txtTEXTO.Multiline = True
        Me.txtTEXTO.Name = "txtTEXTO"
        Me.txtTEXTO.Size = New System.Drawing.Size(435, 168)
        Me.txtTEXTO.TabIndex = 7
        '
        'txtPESSOAS_ENVOLVIDAS
        '
        Me.txtPESSOAS_ENVOLVIDAS.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPESSOAS_ENVOLVIDAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPESSOAS_ENVOLVIDAS.Location = New System.Drawing.Point(120, 115)
        Me.txtPESSOAS_ENVOLVIDAS.Name = "txtPESSOAS_ENVOLVIDAS"
        Me.txtPESSOAS_ENVOLVIDAS.ReadOnly = True
        Me.txtPESSOAS_ENVOLVIDAS.Size = New System.Drawing.Size(332, 21)
        Me.txtPESSOAS_ENVOLVIDAS.TabIndex = 5
        Me.txtPESSOAS_ENVOLVIDAS.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 162
        Me.Label6.Text = "Pessoas"
        '
        'txtDataConcluido
        '
        Me.txtDataConcluido.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataConcluido.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDataConcluido.Location = New System.Drawing.Point(263, 61)
        Me.txtDataConcluido.MaxLength = 255
        Me.txtDataConcluido.Name = "txtDataConcluido"
        Me.txtDataConcluido.ReadOnly = True
        Me.txtDataConcluido.Size = New System.Drawing.Size(189, 21)
        Me.txtDataConcluido.TabIndex = 160
        Me.txtDataConcluido.TabStop = False
        '
        'chkCONCLUIDO
        '
        Me.chkCONCLUIDO.AutoSize = True
        Me.chkCONCLUIDO.Location = New System.Drawing.Point(263, 36)
        Me.chkCONCLUIDO.Name = "chkCONCLUIDO"
        Me.chkCONCLUIDO.Size = New System.Drawing.Size(82, 17)
        Me.chkCONCLUIDO.TabIndex = 2
        Me.chkCONCLUIDO.TabStop = False
        Me.chkCONCLUIDO.Text = "Concluído"
        Me.chkCONCLUIDO.UseVisualStyleBackColor = True
        '
        'pnlUSUARIOS
        '
        Me.pnlUSUARIOS.Controls.Add(Me.txtALTERADO)
        Me.pnlUSUARIOS.Controls.Add(Me.txtINCLUIDO)
        Me.pnlUSUARIOS.Controls.Add(Me.Label8)
        Me.pnlUSUARIOS.Controls.Add(Me.Label11)
        Me.pnlUSUARIOS.Location = New System.Drawing.Point(11, 349)
        Me.pnlUSUARIOS.Name = "pnlUSUARIOS"
        Me.pnlUSUARIOS.Size = New System.Drawing.Size(452, 60)
        Me.pnlUSUARIOS.TabIndex = 159
        Me.pnlUSUARIOS.Visible = False
        '
        'txtALTERADO
        '
        Me.txtALTERADO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtALTERADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtALTERADO.Location = New System.Drawing.Point(135, 30)
        Me.txtALTERADO.Name = "txtALTERADO"
        Me.txtALTERADO.ReadOnly = True
        Me.txtALTERADO.Size = New System.Drawing.Size(306, 21)
        Me.txtALTERADO.TabIndex = 1
        Me.txtALTERADO.TabStop = False
        '
        'txtINCLUIDO
        '
        Me.txtINCLUIDO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtINCLUIDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtINCLUIDO.Location = New System.Drawing.Point(135, 3)
        Me.txtINCLUIDO.Name = "txtINCLUIDO"
        Me.txtINCLUIDO.ReadOnly = True
        Me.txtINCLUIDO.Size = New System.Drawing.Size(306, 21)
        Me.txtINCLUIDO.TabIndex = 0
        Me.txtINCLUIDO.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 13)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Última alteração"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 13)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Incluído por"
        '
        'lnkPESSOAS_ENVOLVIDAS
        '
        Me.lnkPESSOAS_ENVOLVIDAS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkPESSOAS_ENVOLVIDAS.AutoSize = True
        Me.lnkPESSOAS_ENVOLVIDAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPESSOAS_ENVOLVIDAS.Location = New System.Drawing.Point(406, 139)
        Me.lnkPESSOAS_ENVOLVIDAS.Name = "lnkPESSOAS_ENVOLVIDAS"
        Me.lnkPESSOAS_ENVOLVIDAS.Size = New System.Drawing.Size(46, 13)
        Me.lnkPESSOAS_ENVOLVIDAS.TabIndex = 6
        Me.lnkPESSOAS_ENVOLVIDAS.TabStop = True
        Me.lnkPESSOAS_ENVOLVIDAS.Text = "Alterar"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(14, 157)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 157
        Me.Label7.Text = "Texto"
        '
        'btnDATA_AGENDA
        '
        Me.btnDATA_AGENDA.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_AGENDA.BackgroundImage = CType(resources.GetObject("btnDATA_AGENDA.BackgroundImage"), System.Drawing.Image)
        Me.btnDATA_AGENDA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_AGENDA.FlatAppearance.BorderSize = 0
        Me.btnDATA_AGENDA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_AGENDA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_AGENDA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_AGENDA.Location = New System.Drawing.Point(199, 34)
        Me.btnDATA_AGENDA.Name = "btnDATA_AGENDA"
        Me.btnDATA_AGENDA.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_AGENDA.TabIndex = 1
        Me.btnDATA_AGENDA.TabStop = False
        Me.btnDATA_AGENDA.UseVisualStyleBackColor = False
        '
        'mskHORA
        '
        Me.mskHORA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskHORA.Location = New System.Drawing.Point(120, 61)
        Me.mskHORA.Mask = "##:##"
        Me.mskHORA.Name = "mskHORA"
        Me.mskHORA.Size = New System.Drawing.Size(43, 21)
        Me.mskHORA.TabIndex = 3
        Me.mskHORA.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskHORA.ValidatingType = GetType(Date)
        '
        'mskDATA
        '
        Me.mskDATA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA.Location = New System.Drawing.Point(120, 34)
        Me.mskDATA.Mask = "##/##/####"
        Me.mskDATA.Name = "mskDATA"
        Me.mskDATA.Size = New System.Drawing.Size(73, 21)
        Me.mskDATA.TabIndex = 0
        Me.mskDATA.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA.ValidatingType = GetType(Date)
        '
        'txtASSUNTO
        '
        Me.txtASSUNTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtASSUNTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtASSUNTO.Location = New System.Drawing.Point(120, 88)
        Me.txtASSUNTO.MaxLength = 255
        Me.txtASSUNTO.Name = "txtASSUNTO"
        Me.txtASSUNTO.Size = New System.Drawing.Size(332, 21)
        Me.txtASSUNTO.TabIndex = 4
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(14, 96)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(52, 13)
        Me.Label34.TabIndex = 146
        Me.Label34.Text = "Assunto"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(14, 42)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(34, 13)
        Me.Label37.TabIndex = 75
        Me.Label37.Text = "Data"
        '
        'lblHora
        '
        Me.lblHora.AutoSize = True
        Me.lblHora.BackColor = System.Drawing.Color.Transparent
        Me.lblHora.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHora.Location = New System.Drawing.Point(14, 69)
        Me.lblHora.Name = "lblHora"
        Me.lblHora.Size = New System.Drawing.Size(34, 13)
        Me.lblHora.TabIndex = 74
        Me.lblHora.Text = "Hora"
        '
        'btnAGENDA_OK
        '
        Me.btnAGENDA_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAGENDA_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAGENDA_OK.Location = New System.Drawing.Point(284, 417)
        Me.btnAGENDA_OK.Name = "btnAGENDA_OK"
        Me.btnAGENDA_OK.Size = New System.Drawing.Size(81, 20)
        Me.btnAGENDA_OK.TabIndex = 8
        Me.btnAGENDA_OK.Text = "OK"
        Me.btnAGENDA_OK.UseVisualStyleBackColor = True
        '
        'btnAGENDA_CANCELAR
        '
        Me.btnAGENDA_CANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAGENDA_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAGENDA_CANCELAR.Location = New System.Drawing.Point(371, 417)
        Me.btnAGENDA_CANCELAR.Name = "btnAGENDA_CANCELAR"
        Me.btnAGENDA_CANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnAGENDA_CANCELAR.TabIndex = 9
        Me.btnAGENDA_CANCELAR.Text = "Cancelar"
        Me.btnAGENDA_CANCELAR.UseVisualStyleBackColor = True
        '
        'lblOper
        '
        Me.lblOper.AutoSize = True
        Me.lblOper.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOper.Location = New System.Drawing.Point(7, 10)
        Me.lblOper.Name = "lblOper"
        Me.lblOper.Size = New System.Drawing.Size(113, 16)
        Me.lblOper.TabIndex = 4
        Me.lblOper.Text = "Incluir Agenda"
        '
        'pnlRELACIONADOS
        '
        Me.pnlRELACIONADOS.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlRELACIONADOS.Controls.Add(Me.dgvENVOLVIDOS)
        Me.pnlRELACIONADOS.Controls.Add(Me.btnRELAC_FECHAR)
        Me.pnlRELACIONADOS.Controls.Add(Me.btnREM_PESS)
        Me.pnlRELACIONADOS.Controls.Add(Me.btnADD_PESS)
        Me.pnlRELACIONADOS.Controls.Add(Me.Label59)
        Me.pnlRELACIONADOS.Location = New System.Drawing.Point(791, 338)
        Me.pnlRELACIONADOS.Name = "pnlRELACIONADOS"
        Me.pnlRELACIONADOS.Size = New System.Drawing.Size(642, 321)
        Me.pnlRELACIONADOS.TabIndex = 162
        Me.pnlRELACIONADOS.Visible = False
        '
        'dgvENVOLVIDOS
        '
        Me.dgvENVOLVIDOS.AllowUserToAddRows = False
        Me.dgvENVOLVIDOS.AllowUserToDeleteRows = False
        Me.dgvENVOLVIDOS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvENVOLVIDOS.BackgroundColor = System.Drawing.Color.White
        Me.dgvENVOLVIDOS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvENVOLVIDOS.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvENVOLVIDOS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvENVOLVIDOS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvENVOLVIDOS.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvENVOLVIDOS.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvENVOLVIDOS.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvENVOLVIDOS.Location = New System.Drawing.Point(10, 36)
        Me.dgvENVOLVIDOS.Name = "dgvENVOLVIDOS"
        Me.dgvENVOLVIDOS.ReadOnly = True
        Me.dgvENVOLVIDOS.RowHeadersVisible = False
        Me.dgvENVOLVIDOS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvENVOLVIDOS.Size = New System.Drawing.Size(598, 241)
        Me.dgvENVOLVIDOS.TabIndex = 130
        '
        'btnRELAC_FECHAR
        '
        Me.btnRELAC_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRELAC_FECHAR.Location = New System.Drawing.Point(552, 290)
        Me.btnRELAC_FECHAR.Name = "btnRELAC_FECHAR"
        Me.btnRELAC_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnRELAC_FECHAR.TabIndex = 129
        Me.btnRELAC_FECHAR.Text = "Fechar"
        Me.btnRELAC_FECHAR.UseVisualStyleBackColor = True
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(7, 12)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(135, 13)
        Me.Label59.TabIndex = 28
        Me.Label59.Text = "Pessoas envolvidas"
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
        Me.btnFILTRAR.Location = New System.Drawing.Point(779, 12)
        Me.btnFILTRAR.Name = "btnFILTRAR"
        Me.btnFILTRAR.Size = New System.Drawing.Size(104, 32)
        Me.btnFILTRAR.TabIndex = 163
        Me.btnFILTRAR.TabStop = False
        Me.btnFILTRAR.Text = " Filtrar"
        Me.btnFILTRAR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnFILTRAR.UseVisualStyleBackColor = True
        '
        'pnlFILTROS
        '
        Me.pnlFILTROS.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlFILTROS.Controls.Add(Me.cboSTATUS_AGENDA)
        Me.pnlFILTROS.Controls.Add(Me.Label13)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO5)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO5)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO4)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO4)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO3)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO3)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO2)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO2)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO1)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO1)
        Me.pnlFILTROS.Controls.Add(Me.btnLIMPAR)
        Me.pnlFILTROS.Controls.Add(Me.btnOK)
        Me.pnlFILTROS.Controls.Add(Me.btnCANCELAR)
        Me.pnlFILTROS.Controls.Add(Me.cboCLASSIF)
        Me.pnlFILTROS.Controls.Add(Me.Label10)
        Me.pnlFILTROS.Controls.Add(Me.cboEMPRESA)
        Me.pnlFILTROS.Controls.Add(Me.Label15)
        Me.pnlFILTROS.Controls.Add(Me.Label16)
        Me.pnlFILTROS.Location = New System.Drawing.Point(750, 393)
        Me.pnlFILTROS.Name = "pnlFILTROS"
        Me.pnlFILTROS.Size = New System.Drawing.Size(604, 341)
        Me.pnlFILTROS.TabIndex = 164
        Me.pnlFILTROS.Visible = False
        '
        'cboSTATUS_AGENDA
        '
        Me.cboSTATUS_AGENDA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSTATUS_AGENDA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSTATUS_AGENDA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSTATUS_AGENDA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSTATUS_AGENDA.FormattingEnabled = True
        Me.cboSTATUS_AGENDA.Items.AddRange(New Object() {"Todos", "A vencer", "Em atraso", "Quitado"})
        Me.cboSTATUS_AGENDA.Location = New System.Drawing.Point(11, 110)
        Me.cboSTATUS_AGENDA.MaxLength = 50
        Me.cboSTATUS_AGENDA.Name = "cboSTATUS_AGENDA"
        Me.cboSTATUS_AGENDA.Size = New System.Drawing.Size(283, 21)
        Me.cboSTATUS_AGENDA.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 91)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(107, 13)
        Me.Label13.TabIndex = 145
        Me.Label13.Text = "Status da agenda"
        '
        'cboFILTRO5
        '
        Me.cboFILTRO5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO5.FormattingEnabled = True
        Me.cboFILTRO5.Location = New System.Drawing.Point(10, 269)
        Me.cboFILTRO5.MaxLength = 50
        Me.cboFILTRO5.Name = "cboFILTRO5"
        Me.cboFILTRO5.Size = New System.Drawing.Size(283, 21)
        Me.cboFILTRO5.TabIndex = 8
        '
        'lblFILTRO5
        '
        Me.lblFILTRO5.AutoSize = True
        Me.lblFILTRO5.BackColor = System.Drawing.Color.Transparent
        Me.lblFILTRO5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO5.Location = New System.Drawing.Point(7, 253)
        Me.lblFILTRO5.Name = "lblFILTRO5"
        Me.lblFILTRO5.Size = New System.Drawing.Size(55, 13)
        Me.lblFILTRO5.TabIndex = 143
        Me.lblFILTRO5.Text = "#Filtro 5"
        '
        'cboFILTRO4
        '
        Me.cboFILTRO4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO4.FormattingEnabled = True
        Me.cboFILTRO4.Location = New System.Drawing.Point(309, 219)
        Me.cboFILTRO4.MaxLength = 50
        Me.cboFILTRO4.Name = "cboFILTRO4"
        Me.cboFILTRO4.Size = New System.Drawing.Size(283, 21)
        Me.cboFILTRO4.TabIndex = 7
        '
        'lblFILTRO4
        '
        Me.lblFILTRO4.AutoSize = True
        Me.lblFILTRO4.BackColor = System.Drawing.Color.Transparent
        Me.lblFILTRO4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO4.Location = New System.Drawing.Point(306, 203)
        Me.lblFILTRO4.Name = "lblFILTRO4"
        Me.lblFILTRO4.Size = New System.Drawing.Size(55, 13)
        Me.lblFILTRO4.TabIndex = 137
        Me.lblFILTRO4.Text = "#Filtro 4"
        '
        'cboFILTRO3
        '
        Me.cboFILTRO3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO3.FormattingEnabled = True
        Me.cboFILTRO3.Location = New System.Drawing.Point(10, 219)
        Me.cboFILTRO3.MaxLength = 50
        Me.cboFILTRO3.Name = "cboFILTRO3"
        Me.cboFILTRO3.Size = New System.Drawing.Size(283, 21)
        Me.cboFILTRO3.TabIndex = 6
        '
        'lblFILTRO3
        '
        Me.lblFILTRO3.AutoSize = True
        Me.lblFILTRO3.BackColor = System.Drawing.Color.Transparent
        Me.lblFILTRO3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO3.Location = New System.Drawing.Point(7, 203)
        Me.lblFILTRO3.Name = "lblFILTRO3"
        Me.lblFILTRO3.Size = New System.Drawing.Size(55, 13)
        Me.lblFILTRO3.TabIndex = 135
        Me.lblFILTRO3.Text = "#Filtro 3"
        '
        'cboFILTRO2
        '
        Me.cboFILTRO2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO2.FormattingEnabled = True
        Me.cboFILTRO2.Location = New System.Drawing.Point(309, 169)
        Me.cboFILTRO2.MaxLength = 50
        Me.cboFILTRO2.Name = "cboFILTRO2"
        Me.cboFILTRO2.Size = New System.Drawing.Size(283, 21)
        Me.cboFILTRO2.TabIndex = 5
        '
        'lblFILTRO2
        '
        Me.lblFILTRO2.AutoSize = True
        Me.lblFILTRO2.BackColor = System.Drawing.Color.Transparent
        Me.lblFILTRO2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO2.Location = New System.Drawing.Point(306, 153)
        Me.lblFILTRO2.Name = "lblFILTRO2"
        Me.lblFILTRO2.Size = New System.Drawing.Size(55, 13)
        Me.lblFILTRO2.TabIndex = 133
        Me.lblFILTRO2.Text = "#Filtro 2"
        '
        'cboFILTRO1
        '
        Me.cboFILTRO1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO1.FormattingEnabled = True
        Me.cboFILTRO1.Location = New System.Drawing.Point(10, 169)
        Me.cboFILTRO1.MaxLength = 50
        Me.cboFILTRO1.Name = "cboFILTRO1"
        Me.cboFILTRO1.Size = New System.Drawing.Size(283, 21)
        Me.cboFILTRO1.TabIndex = 4
        '
        'lblFILTRO1
        '
        Me.lblFILTRO1.AutoSize = True
        Me.lblFILTRO1.BackColor = System.Drawing.Color.Transparent
        Me.lblFILTRO1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO1.Location = New System.Drawing.Point(7, 153)
        Me.lblFILTRO1.Name = "lblFILTRO1"
        Me.lblFILTRO1.Size = New System.Drawing.Size(55, 13)
        Me.lblFILTRO1.TabIndex = 131
        Me.lblFILTRO1.Text = "#Filtro 1"
        '
        'btnLIMPAR
        '
        Me.btnLIMPAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLIMPAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLIMPAR.Location = New System.Drawing.Point(11, 308)
        Me.btnLIMPAR.Name = "btnLIMPAR"
        Me.btnLIMPAR.Size = New System.Drawing.Size(81, 20)
        Me.btnLIMPAR.TabIndex = 11
        Me.btnLIMPAR.Text = "Limpar"
        Me.btnLIMPAR.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(424, 308)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(81, 20)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(511, 308)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnCANCELAR.TabIndex = 10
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
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(306, 34)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 13)
        Me.Label10.TabIndex = 65
        Me.Label10.Text = "Classificação"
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
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 34)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 63
        Me.Label15.Text = "Empresa"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(7, 10)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 16)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Filtros"
        '
        'frmAGENDA
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(895, 562)
        Me.Controls.Add(Me.mc)
        Me.Controls.Add(Me.pnlFILTROS)
        Me.Controls.Add(Me.btnFILTRAR)
        Me.Controls.Add(Me.pnlRELACIONADOS)
        Me.Controls.Add(Me.pnlAGENDA)
        Me.Controls.Add(Me.lblATRASO_NUM)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblTOTAL_NUM)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lnkEXCLUIR)
        Me.Controls.Add(Me.lnkALTERAR)
        Me.Controls.Add(Me.lnkINCLUIR)
        Me.Controls.Add(Me.pnlVAZIO)
        Me.Controls.Add(Me.dgvGRADE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(903, 596)
        Me.Name = "frmAGENDA"
        Me.Text = "Agenda"
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVAZIO.ResumeLayout(False)
        Me.pnlAGENDA.ResumeLayout(False)
        Me.pnlAGENDA.PerformLayout()
        Me.pnlUSUARIOS.ResumeLayout(False)
        Me.pnlUSUARIOS.PerformLayout()
        Me.pnlRELACIONADOS.ResumeLayout(False)
        Me.pnlRELACIONADOS.PerformLayout()
        CType(Me.dgvENVOLVIDOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFILTROS.ResumeLayout(False)
        Me.pnlFILTROS.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
