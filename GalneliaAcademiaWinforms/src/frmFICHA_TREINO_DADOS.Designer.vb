Partial Class frmFICHA_TREINO_DADOS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFICHA_TREINO_DADOS))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lblSTATUS = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.pnlDADOS = New Galnelia.ControlsNet.secPANEL
        Me.btnREAVALIACAO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnDATA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.chkVENCIDO = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.pnlUSUARIOS = New System.Windows.Forms.Panel
        Me.txtALTERADO = New Galnelia.ControlsNet.secTEXT
        Me.txtINCLUIDO = New Galnelia.ControlsNet.secTEXT
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.mskREAVALIACAO = New Galnelia.ControlsNet.secMASKED
        Me.txtCICLO = New Galnelia.ControlsNet.secTEXT
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnINSTRUTOR_LIMPAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.mskDATA = New Galnelia.ControlsNet.secMASKED
        Me.btnINSTRUTOR_PROCURAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.txtINSTRUTOR = New Galnelia.ControlsNet.secTEXT
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtNOME_PESSOA = New Galnelia.ControlsNet.secTEXT
        Me.txtOBSERVACAO = New Galnelia.ControlsNet.secTEXT
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.btnSUBIRORDEMPRE = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnDESCERORDEMPRE = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label2 = New System.Windows.Forms.Label
        Me.dgvGRADEPRE = New System.Windows.Forms.DataGridView
        Me.btnADICIONARPRE = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnREMOVERPRE = New Galnelia.ControlsNet.secFLATBOTAO
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnSUBIRORDEMTREINO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnDESCERORDEMTREINO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label6 = New System.Windows.Forms.Label
        Me.dgvGRADETREINO = New System.Windows.Forms.DataGridView
        Me.btnADICIONARTREINO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnREMOVERTREINO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.btnSUBIRORDEMPOS = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnDESCERORDEMPOS = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label7 = New System.Windows.Forms.Label
        Me.dgvGRADEPOS = New System.Windows.Forms.DataGridView
        Me.btnADICIONARPOS = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnREMOVERPOS = New Galnelia.ControlsNet.secFLATBOTAO
        Me.pnlExercicio = New Galnelia.ControlsNet.secPANEL
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtCARGA = New Galnelia.ControlsNet.secTEXT
        Me.lblTipoExercicio = New System.Windows.Forms.Label
        Me.txtREPETICOES = New Galnelia.ControlsNet.secTEXT
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtSERIE = New Galnelia.ControlsNet.secTEXT
        Me.cboExercicio = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnExercicioOk = New Galnelia.ControlsNet.secBOTAO
        Me.btnExercicioCancelar = New Galnelia.ControlsNet.secBOTAO
        Me.Label21 = New System.Windows.Forms.Label
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.mc = New System.Windows.Forms.MonthCalendar
        Me.btnIMPRIMIR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.pnlIMPRIMIR = New Galnelia.ControlsNet.secPANEL
        Me.cboFICHA_TIPOIMPRESSAO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label82 = New System.Windows.Forms.Label
        Me.btnIMPRIMIR_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnIMPRIMIR_CANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label22 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDADOS.SuspendLayout()
        Me.pnlUSUARIOS.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvGRADEPRE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvGRADETREINO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvGRADEPOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlExercicio.SuspendLayout()
        Me.pnlIMPRIMIR.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.Location = New System.Drawing.Point(209, 31)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(89, 13)
        Me.lblSTATUS.TabIndex = 1
        Me.lblSTATUS.Text = "Incluir - Editar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Fichas de Treino |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iFICHA_TREINO
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCANCELAR.Location = New System.Drawing.Point(102, 510)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 10
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(12, 510)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 9
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'pnlDADOS
        '
        Me.pnlDADOS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDADOS.BackColor = System.Drawing.Color.White
        Me.pnlDADOS.Controls.Add(Me.btnREAVALIACAO)
        Me.pnlDADOS.Controls.Add(Me.btnDATA)
        Me.pnlDADOS.Controls.Add(Me.chkVENCIDO)
        Me.pnlDADOS.Controls.Add(Me.Label13)
        Me.pnlDADOS.Controls.Add(Me.pnlUSUARIOS)
        Me.pnlDADOS.Controls.Add(Me.mskREAVALIACAO)
        Me.pnlDADOS.Controls.Add(Me.txtCICLO)
        Me.pnlDADOS.Controls.Add(Me.Label12)
        Me.pnlDADOS.Controls.Add(Me.Label11)
        Me.pnlDADOS.Controls.Add(Me.btnINSTRUTOR_LIMPAR)
        Me.pnlDADOS.Controls.Add(Me.mskDATA)
        Me.pnlDADOS.Controls.Add(Me.btnINSTRUTOR_PROCURAR)
        Me.pnlDADOS.Controls.Add(Me.txtINSTRUTOR)
        Me.pnlDADOS.Controls.Add(Me.Label10)
        Me.pnlDADOS.Controls.Add(Me.Label4)
        Me.pnlDADOS.Controls.Add(Me.txtNOME_PESSOA)
        Me.pnlDADOS.Controls.Add(Me.txtOBSERVACAO)
        Me.pnlDADOS.Controls.Add(Me.Label5)
        Me.pnlDADOS.Controls.Add(Me.Label3)
        Me.pnlDADOS.Controls.Add(Me.TabControl1)
        Me.pnlDADOS.Location = New System.Drawing.Point(12, 55)
        Me.pnlDADOS.Name = "pnlDADOS"
        Me.pnlDADOS.Size = New System.Drawing.Size(1241, 444)
        Me.pnlDADOS.TabIndex = 2
        '
        'btnREAVALIACAO
        '
        Me.btnREAVALIACAO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnREAVALIACAO.BackColor = System.Drawing.Color.Transparent
        Me.btnREAVALIACAO.BackgroundImage = CType(resources.GetObject("btnREAVALIACAO.BackgroundImage"), System.Drawing.Image)
        Me.btnREAVALIACAO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnREAVALIACAO.FlatAppearance.BorderSize = 0
        Me.btnREAVALIACAO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnREAVALIACAO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnREAVALIACAO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnREAVALIACAO.Location = New System.Drawing.Point(1086, 46)
        Me.btnREAVALIACAO.Name = "btnREAVALIACAO"
        Me.btnREAVALIACAO.Size = New System.Drawing.Size(21, 21)
        Me.btnREAVALIACAO.TabIndex = 15
        Me.btnREAVALIACAO.TabStop = False
        Me.btnREAVALIACAO.UseVisualStyleBackColor = False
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
        Me.btnDATA.Location = New System.Drawing.Point(207, 74)
        Me.btnDATA.Name = "btnDATA"
        Me.btnDATA.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA.TabIndex = 5
        Me.btnDATA.TabStop = False
        Me.btnDATA.UseVisualStyleBackColor = False
        '
        'chkVENCIDO
        '
        Me.chkVENCIDO.AutoSize = True
        Me.chkVENCIDO.Location = New System.Drawing.Point(435, 77)
        Me.chkVENCIDO.Name = "chkVENCIDO"
        Me.chkVENCIDO.Size = New System.Drawing.Size(110, 17)
        Me.chkVENCIDO.TabIndex = 8
        Me.chkVENCIDO.TabStop = False
        Me.chkVENCIDO.Text = "Treino vencido"
        Me.chkVENCIDO.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(888, 54)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(76, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Reavaliação"
        '
        'pnlUSUARIOS
        '
        Me.pnlUSUARIOS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlUSUARIOS.Controls.Add(Me.txtALTERADO)
        Me.pnlUSUARIOS.Controls.Add(Me.txtINCLUIDO)
        Me.pnlUSUARIOS.Controls.Add(Me.Label17)
        Me.pnlUSUARIOS.Controls.Add(Me.Label18)
        Me.pnlUSUARIOS.Location = New System.Drawing.Point(885, 71)
        Me.pnlUSUARIOS.Name = "pnlUSUARIOS"
        Me.pnlUSUARIOS.Size = New System.Drawing.Size(345, 50)
        Me.pnlUSUARIOS.TabIndex = 167
        Me.pnlUSUARIOS.Visible = False
        '
        'txtALTERADO
        '
        Me.txtALTERADO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtALTERADO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtALTERADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtALTERADO.Location = New System.Drawing.Point(121, 26)
        Me.txtALTERADO.Name = "txtALTERADO"
        Me.txtALTERADO.ReadOnly = True
        Me.txtALTERADO.Size = New System.Drawing.Size(208, 21)
        Me.txtALTERADO.TabIndex = 3
        Me.txtALTERADO.TabStop = False
        '
        'txtINCLUIDO
        '
        Me.txtINCLUIDO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtINCLUIDO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtINCLUIDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtINCLUIDO.Location = New System.Drawing.Point(121, 2)
        Me.txtINCLUIDO.Name = "txtINCLUIDO"
        Me.txtINCLUIDO.ReadOnly = True
        Me.txtINCLUIDO.Size = New System.Drawing.Size(208, 21)
        Me.txtINCLUIDO.TabIndex = 1
        Me.txtINCLUIDO.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(3, 35)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Última alteração"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(3, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Incluído por"
        '
        'mskREAVALIACAO
        '
        Me.mskREAVALIACAO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskREAVALIACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskREAVALIACAO.Location = New System.Drawing.Point(1006, 46)
        Me.mskREAVALIACAO.Mask = "##/##/####"
        Me.mskREAVALIACAO.Name = "mskREAVALIACAO"
        Me.mskREAVALIACAO.Size = New System.Drawing.Size(74, 21)
        Me.mskREAVALIACAO.TabIndex = 14
        Me.mskREAVALIACAO.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskREAVALIACAO.ValidatingType = GetType(Date)
        '
        'txtCICLO
        '
        Me.txtCICLO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCICLO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCICLO.Location = New System.Drawing.Point(309, 73)
        Me.txtCICLO.MaxLength = 5
        Me.txtCICLO.Name = "txtCICLO"
        Me.txtCICLO.Size = New System.Drawing.Size(76, 21)
        Me.txtCICLO.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(256, 81)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Ciclo"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(13, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Data"
        '
        'btnINSTRUTOR_LIMPAR
        '
        Me.btnINSTRUTOR_LIMPAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnINSTRUTOR_LIMPAR.BackColor = System.Drawing.Color.Transparent
        Me.btnINSTRUTOR_LIMPAR.BackgroundImage = My.Resources.Resources.btLIIMPAR
        Me.btnINSTRUTOR_LIMPAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnINSTRUTOR_LIMPAR.FlatAppearance.BorderSize = 0
        Me.btnINSTRUTOR_LIMPAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnINSTRUTOR_LIMPAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnINSTRUTOR_LIMPAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnINSTRUTOR_LIMPAR.Location = New System.Drawing.Point(858, 99)
        Me.btnINSTRUTOR_LIMPAR.Name = "btnINSTRUTOR_LIMPAR"
        Me.btnINSTRUTOR_LIMPAR.Size = New System.Drawing.Size(21, 21)
        Me.btnINSTRUTOR_LIMPAR.TabIndex = 166
        Me.btnINSTRUTOR_LIMPAR.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnINSTRUTOR_LIMPAR, "Limpar o campo instrutor")
        Me.btnINSTRUTOR_LIMPAR.UseVisualStyleBackColor = False
        '
        'mskDATA
        '
        Me.mskDATA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA.Location = New System.Drawing.Point(127, 73)
        Me.mskDATA.Mask = "##/##/####"
        Me.mskDATA.Name = "mskDATA"
        Me.mskDATA.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA.TabIndex = 4
        Me.mskDATA.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA.ValidatingType = GetType(Date)
        '
        'btnINSTRUTOR_PROCURAR
        '
        Me.btnINSTRUTOR_PROCURAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnINSTRUTOR_PROCURAR.BackColor = System.Drawing.Color.Transparent
        Me.btnINSTRUTOR_PROCURAR.BackgroundImage = My.Resources.Resources.btPROCURAR
        Me.btnINSTRUTOR_PROCURAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnINSTRUTOR_PROCURAR.FlatAppearance.BorderSize = 0
        Me.btnINSTRUTOR_PROCURAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnINSTRUTOR_PROCURAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnINSTRUTOR_PROCURAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnINSTRUTOR_PROCURAR.Location = New System.Drawing.Point(831, 100)
        Me.btnINSTRUTOR_PROCURAR.Name = "btnINSTRUTOR_PROCURAR"
        Me.btnINSTRUTOR_PROCURAR.Size = New System.Drawing.Size(21, 21)
        Me.btnINSTRUTOR_PROCURAR.TabIndex = 165
        Me.btnINSTRUTOR_PROCURAR.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnINSTRUTOR_PROCURAR, "Selecionar um instrutor")
        Me.btnINSTRUTOR_PROCURAR.UseVisualStyleBackColor = False
        '
        'txtINSTRUTOR
        '
        Me.txtINSTRUTOR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtINSTRUTOR.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtINSTRUTOR.Enabled = False
        Me.txtINSTRUTOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtINSTRUTOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtINSTRUTOR.Location = New System.Drawing.Point(127, 100)
        Me.txtINSTRUTOR.MaxLength = 20
        Me.txtINSTRUTOR.Name = "txtINSTRUTOR"
        Me.txtINSTRUTOR.Size = New System.Drawing.Size(698, 21)
        Me.txtINSTRUTOR.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(13, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Instrutor"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(13, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Nome"
        '
        'txtNOME_PESSOA
        '
        Me.txtNOME_PESSOA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNOME_PESSOA.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNOME_PESSOA.Enabled = False
        Me.txtNOME_PESSOA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNOME_PESSOA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME_PESSOA.Location = New System.Drawing.Point(127, 46)
        Me.txtNOME_PESSOA.MaxLength = 100
        Me.txtNOME_PESSOA.Name = "txtNOME_PESSOA"
        Me.txtNOME_PESSOA.Size = New System.Drawing.Size(752, 21)
        Me.txtNOME_PESSOA.TabIndex = 2
        Me.txtNOME_PESSOA.TabStop = False
        '
        'txtOBSERVACAO
        '
        Me.txtOBSERVACAO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOBSERVACAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOBSERVACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtOBSERVACAO.Location = New System.Drawing.Point(127, 127)
        Me.txtOBSERVACAO.MaxLength = 100
        Me.txtOBSERVACAO.Name = "txtOBSERVACAO"
        Me.txtOBSERVACAO.Size = New System.Drawing.Size(752, 21)
        Me.txtOBSERVACAO.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(13, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Observações"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(194, 18)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Dados de Identificação"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(16, 171)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1208, 257)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnSUBIRORDEMPRE)
        Me.TabPage1.Controls.Add(Me.btnDESCERORDEMPRE)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.dgvGRADEPRE)
        Me.TabPage1.Controls.Add(Me.btnADICIONARPRE)
        Me.TabPage1.Controls.Add(Me.btnREMOVERPRE)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1200, 231)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Pré-Treino"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnSUBIRORDEMPRE
        '
        Me.btnSUBIRORDEMPRE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSUBIRORDEMPRE.BackColor = System.Drawing.Color.Transparent
        Me.btnSUBIRORDEMPRE.BackgroundImage = My.Resources.Resources.acima
        Me.btnSUBIRORDEMPRE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSUBIRORDEMPRE.FlatAppearance.BorderSize = 0
        Me.btnSUBIRORDEMPRE.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnSUBIRORDEMPRE.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnSUBIRORDEMPRE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSUBIRORDEMPRE.Location = New System.Drawing.Point(1090, 13)
        Me.btnSUBIRORDEMPRE.Name = "btnSUBIRORDEMPRE"
        Me.btnSUBIRORDEMPRE.Size = New System.Drawing.Size(21, 21)
        Me.btnSUBIRORDEMPRE.TabIndex = 1
        Me.btnSUBIRORDEMPRE.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnSUBIRORDEMPRE, "Mudar para a posição do exercício anterior")
        Me.btnSUBIRORDEMPRE.UseVisualStyleBackColor = False
        '
        'btnDESCERORDEMPRE
        '
        Me.btnDESCERORDEMPRE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDESCERORDEMPRE.BackColor = System.Drawing.Color.Transparent
        Me.btnDESCERORDEMPRE.BackgroundImage = My.Resources.Resources.abaixo
        Me.btnDESCERORDEMPRE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDESCERORDEMPRE.FlatAppearance.BorderSize = 0
        Me.btnDESCERORDEMPRE.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDESCERORDEMPRE.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDESCERORDEMPRE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDESCERORDEMPRE.Location = New System.Drawing.Point(1117, 13)
        Me.btnDESCERORDEMPRE.Name = "btnDESCERORDEMPRE"
        Me.btnDESCERORDEMPRE.Size = New System.Drawing.Size(21, 21)
        Me.btnDESCERORDEMPRE.TabIndex = 2
        Me.btnDESCERORDEMPRE.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnDESCERORDEMPRE, "Mudar para a posição do exercício posterior")
        Me.btnDESCERORDEMPRE.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 18)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Pré-Treino"
        '
        'dgvGRADEPRE
        '
        Me.dgvGRADEPRE.AllowUserToAddRows = False
        Me.dgvGRADEPRE.AllowUserToDeleteRows = False
        Me.dgvGRADEPRE.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGRADEPRE.BackgroundColor = System.Drawing.Color.White
        Me.dgvGRADEPRE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGRADEPRE.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGRADEPRE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGRADEPRE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGRADEPRE.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGRADEPRE.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgvGRADEPRE.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvGRADEPRE.Location = New System.Drawing.Point(9, 37)
        Me.dgvGRADEPRE.MultiSelect = False
        Me.dgvGRADEPRE.Name = "dgvGRADEPRE"
        Me.dgvGRADEPRE.ReadOnly = True
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGRADEPRE.RowHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.dgvGRADEPRE.RowHeadersVisible = False
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADEPRE.RowsDefaultCellStyle = DataGridViewCellStyle26
        Me.dgvGRADEPRE.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvGRADEPRE.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADEPRE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRADEPRE.Size = New System.Drawing.Size(1185, 188)
        Me.dgvGRADEPRE.TabIndex = 46
        '
        'btnADICIONARPRE
        '
        Me.btnADICIONARPRE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnADICIONARPRE.BackColor = System.Drawing.Color.Transparent
        Me.btnADICIONARPRE.BackgroundImage = My.Resources.Resources.adicionar
        Me.btnADICIONARPRE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnADICIONARPRE.FlatAppearance.BorderSize = 0
        Me.btnADICIONARPRE.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnADICIONARPRE.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnADICIONARPRE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnADICIONARPRE.Location = New System.Drawing.Point(1144, 13)
        Me.btnADICIONARPRE.Name = "btnADICIONARPRE"
        Me.btnADICIONARPRE.Size = New System.Drawing.Size(21, 21)
        Me.btnADICIONARPRE.TabIndex = 3
        Me.btnADICIONARPRE.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnADICIONARPRE, "Adicionar exercício")
        Me.btnADICIONARPRE.UseVisualStyleBackColor = False
        '
        'btnREMOVERPRE
        '
        Me.btnREMOVERPRE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnREMOVERPRE.BackColor = System.Drawing.Color.Transparent
        Me.btnREMOVERPRE.BackgroundImage = My.Resources.Resources.remover
        Me.btnREMOVERPRE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnREMOVERPRE.FlatAppearance.BorderSize = 0
        Me.btnREMOVERPRE.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnREMOVERPRE.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnREMOVERPRE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnREMOVERPRE.Location = New System.Drawing.Point(1171, 13)
        Me.btnREMOVERPRE.Name = "btnREMOVERPRE"
        Me.btnREMOVERPRE.Size = New System.Drawing.Size(21, 21)
        Me.btnREMOVERPRE.TabIndex = 4
        Me.btnREMOVERPRE.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnREMOVERPRE, "Remover exercício")
        Me.btnREMOVERPRE.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnSUBIRORDEMTREINO)
        Me.TabPage2.Controls.Add(Me.btnDESCERORDEMTREINO)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.dgvGRADETREINO)
        Me.TabPage2.Controls.Add(Me.btnADICIONARTREINO)
        Me.TabPage2.Controls.Add(Me.btnREMOVERTREINO)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1200, 231)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Treino"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnSUBIRORDEMTREINO
        '
        Me.btnSUBIRORDEMTREINO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSUBIRORDEMTREINO.BackColor = System.Drawing.Color.Transparent
        Me.btnSUBIRORDEMTREINO.BackgroundImage = My.Resources.Resources.acima
        Me.btnSUBIRORDEMTREINO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSUBIRORDEMTREINO.FlatAppearance.BorderSize = 0
        Me.btnSUBIRORDEMTREINO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnSUBIRORDEMTREINO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnSUBIRORDEMTREINO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSUBIRORDEMTREINO.Location = New System.Drawing.Point(917, 13)
        Me.btnSUBIRORDEMTREINO.Name = "btnSUBIRORDEMTREINO"
        Me.btnSUBIRORDEMTREINO.Size = New System.Drawing.Size(21, 21)
        Me.btnSUBIRORDEMTREINO.TabIndex = 0
        Me.btnSUBIRORDEMTREINO.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnSUBIRORDEMTREINO, "Mudar para a posição do exercício anterior")
        Me.btnSUBIRORDEMTREINO.UseVisualStyleBackColor = False
        '
        'btnDESCERORDEMTREINO
        '
        Me.btnDESCERORDEMTREINO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDESCERORDEMTREINO.BackColor = System.Drawing.Color.Transparent
        Me.btnDESCERORDEMTREINO.BackgroundImage = My.Resources.Resources.abaixo
        Me.btnDESCERORDEMTREINO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDESCERORDEMTREINO.FlatAppearance.BorderSize = 0
        Me.btnDESCERORDEMTREINO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDESCERORDEMTREINO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDESCERORDEMTREINO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDESCERORDEMTREINO.Location = New System.Drawing.Point(944, 13)
        Me.btnDESCERORDEMTREINO.Name = "btnDESCERORDEMTREINO"
        Me.btnDESCERORDEMTREINO.Size = New System.Drawing.Size(21, 21)
        Me.btnDESCERORDEMTREINO.TabIndex = 1
        Me.btnDESCERORDEMTREINO.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnDESCERORDEMTREINO, "Mudar para a posição do exercício posterior")
        Me.btnDESCERORDEMTREINO.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 18)
        Me.Label6.TabIndex = 131
        Me.Label6.Text = "Treino"
        '
        'dgvGRADETREINO
        '
        Me.dgvGRADETREINO.AllowUserToAddRows = False
        Me.dgvGRADETREINO.AllowUserToDeleteRows = False
        Me.dgvGRADETREINO.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGRADETREINO.BackgroundColor = System.Drawing.Color.White
        Me.dgvGRADETREINO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGRADETREINO.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGRADETREINO.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.dgvGRADETREINO.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGRADETREINO.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGRADETREINO.DefaultCellStyle = DataGridViewCellStyle28
        Me.dgvGRADETREINO.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvGRADETREINO.Location = New System.Drawing.Point(9, 37)
        Me.dgvGRADETREINO.MultiSelect = False
        Me.dgvGRADETREINO.Name = "dgvGRADETREINO"
        Me.dgvGRADETREINO.ReadOnly = True
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGRADETREINO.RowHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.dgvGRADETREINO.RowHeadersVisible = False
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADETREINO.RowsDefaultCellStyle = DataGridViewCellStyle30
        Me.dgvGRADETREINO.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvGRADETREINO.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADETREINO.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRADETREINO.Size = New System.Drawing.Size(1012, 188)
        Me.dgvGRADETREINO.TabIndex = 132
        '
        'btnADICIONARTREINO
        '
        Me.btnADICIONARTREINO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnADICIONARTREINO.BackColor = System.Drawing.Color.Transparent
        Me.btnADICIONARTREINO.BackgroundImage = My.Resources.Resources.adicionar
        Me.btnADICIONARTREINO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnADICIONARTREINO.FlatAppearance.BorderSize = 0
        Me.btnADICIONARTREINO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnADICIONARTREINO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnADICIONARTREINO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnADICIONARTREINO.Location = New System.Drawing.Point(971, 13)
        Me.btnADICIONARTREINO.Name = "btnADICIONARTREINO"
        Me.btnADICIONARTREINO.Size = New System.Drawing.Size(21, 21)
        Me.btnADICIONARTREINO.TabIndex = 2
        Me.btnADICIONARTREINO.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnADICIONARTREINO, "Adicionar exercício")
        Me.btnADICIONARTREINO.UseVisualStyleBackColor = False
        '
        'btnREMOVERTREINO
        '
        Me.btnREMOVERTREINO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnREMOVERTREINO.BackColor = System.Drawing.Color.Transparent
        Me.btnREMOVERTREINO.BackgroundImage = My.Resources.Resources.remover
        Me.btnREMOVERTREINO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnREMOVERTREINO.FlatAppearance.BorderSize = 0
        Me.btnREMOVERTREINO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnREMOVERTREINO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnREMOVERTREINO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnREMOVERTREINO.Location = New System.Drawing.Point(998, 13)
        Me.btnREMOVERTREINO.Name = "btnREMOVERTREINO"
        Me.btnREMOVERTREINO.Size = New System.Drawing.Size(21, 21)
        Me.btnREMOVERTREINO.TabIndex = 3
        Me.btnREMOVERTREINO.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnREMOVERTREINO, "Remover exercício")
        Me.btnREMOVERTREINO.UseVisualStyleBackColor = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btnSUBIRORDEMPOS)
        Me.TabPage3.Controls.Add(Me.btnDESCERORDEMPOS)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.dgvGRADEPOS)
        Me.TabPage3.Controls.Add(Me.btnADICIONARPOS)
        Me.TabPage3.Controls.Add(Me.btnREMOVERPOS)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1200, 231)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Pós-Treino"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'btnSUBIRORDEMPOS
        '
        Me.btnSUBIRORDEMPOS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSUBIRORDEMPOS.BackColor = System.Drawing.Color.Transparent
        Me.btnSUBIRORDEMPOS.BackgroundImage = My.Resources.Resources.acima
        Me.btnSUBIRORDEMPOS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSUBIRORDEMPOS.FlatAppearance.BorderSize = 0
        Me.btnSUBIRORDEMPOS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnSUBIRORDEMPOS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnSUBIRORDEMPOS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSUBIRORDEMPOS.Location = New System.Drawing.Point(917, 13)
        Me.btnSUBIRORDEMPOS.Name = "btnSUBIRORDEMPOS"
        Me.btnSUBIRORDEMPOS.Size = New System.Drawing.Size(21, 21)
        Me.btnSUBIRORDEMPOS.TabIndex = 1
        Me.btnSUBIRORDEMPOS.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnSUBIRORDEMPOS, "Mudar para a posição do exercício anterior")
        Me.btnSUBIRORDEMPOS.UseVisualStyleBackColor = False
        '
        'btnDESCERORDEMPOS
        '
        Me.btnDESCERORDEMPOS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDESCERORDEMPOS.BackColor = System.Drawing.Color.Transparent
        Me.btnDESCERORDEMPOS.BackgroundImage = My.Resources.Resources.abaixo
        Me.btnDESCERORDEMPOS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDESCERORDEMPOS.FlatAppearance.BorderSize = 0
        Me.btnDESCERORDEMPOS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDESCERORDEMPOS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDESCERORDEMPOS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDESCERORDEMPOS.Location = New System.Drawing.Point(944, 13)
        Me.btnDESCERORDEMPOS.Name = "btnDESCERORDEMPOS"
        Me.btnDESCERORDEMPOS.Size = New System.Drawing.Size(21, 21)
        Me.btnDESCERORDEMPOS.TabIndex = 2
        Me.btnDESCERORDEMPOS.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnDESCERORDEMPOS, "Mudar para a posição do exercício posterior")
        Me.btnDESCERORDEMPOS.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 18)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Pós-Treino"
        '
        'dgvGRADEPOS
        '
        Me.dgvGRADEPOS.AllowUserToAddRows = False
        Me.dgvGRADEPOS.AllowUserToDeleteRows = False
        Me.dgvGRADEPOS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGRADEPOS.BackgroundColor = System.Drawing.Color.White
        Me.dgvGRADEPOS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGRADEPOS.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGRADEPOS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.dgvGRADEPOS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGRADEPOS.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGRADEPOS.DefaultCellStyle = DataGridViewCellStyle32
        Me.dgvGRADEPOS.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvGRADEPOS.Location = New System.Drawing.Point(9, 37)
        Me.dgvGRADEPOS.MultiSelect = False
        Me.dgvGRADEPOS.Name = "dgvGRADEPOS"
        Me.dgvGRADEPOS.ReadOnly = True
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGRADEPOS.RowHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.dgvGRADEPOS.RowHeadersVisible = False
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADEPOS.RowsDefaultCellStyle = DataGridViewCellStyle34
        Me.dgvGRADEPOS.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvGRADEPOS.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADEPOS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRADEPOS.Size = New System.Drawing.Size(1012, 188)
        Me.dgvGRADEPOS.TabIndex = 132
        '
        'btnADICIONARPOS
        '
        Me.btnADICIONARPOS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnADICIONARPOS.BackColor = System.Drawing.Color.Transparent
        Me.btnADICIONARPOS.BackgroundImage = My.Resources.Resources.adicionar
        Me.btnADICIONARPOS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnADICIONARPOS.FlatAppearance.BorderSize = 0
        Me.btnADICIONARPOS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnADICIONARPOS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnADICIONARPOS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnADICIONARPOS.Location = New System.Drawing.Point(971, 13)
        Me.btnADICIONARPOS.Name = "btnADICIONARPOS"
        Me.btnADICIONARPOS.Size = New System.Drawing.Size(21, 21)
        Me.btnADICIONARPOS.TabIndex = 3
        Me.btnADICIONARPOS.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnADICIONARPOS, "Adicionar exercício")
        Me.btnADICIONARPOS.UseVisualStyleBackColor = False
        '
        'btnREMOVERPOS
        '
        Me.btnREMOVERPOS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnREMOVERPOS.BackColor = System.Drawing.Color.Transparent
        Me.btnREMOVERPOS.BackgroundImage = My.Resources.Resources.remover
        Me.btnREMOVERPOS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnREMOVERPOS.FlatAppearance.BorderSize = 0
        Me.btnREMOVERPOS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnREMOVERPOS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnREMOVERPOS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnREMOVERPOS.Location = New System.Drawing.Point(998, 13)
        Me.btnREMOVERPOS.Name = "btnREMOVERPOS"
        Me.btnREMOVERPOS.Size = New System.Drawing.Size(21, 21)
        Me.btnREMOVERPOS.TabIndex = 4
        Me.btnREMOVERPOS.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnREMOVERPOS, "Remover exercício")
        Me.btnREMOVERPOS.UseVisualStyleBackColor = False
        '
        'pnlExercicio
        '
        Me.pnlExercicio.Controls.Add(Me.Label15)
        Me.pnlExercicio.Controls.Add(Me.txtCARGA)
        Me.pnlExercicio.Controls.Add(Me.lblTipoExercicio)
        Me.pnlExercicio.Controls.Add(Me.txtREPETICOES)
        Me.pnlExercicio.Controls.Add(Me.Label8)
        Me.pnlExercicio.Controls.Add(Me.txtSERIE)
        Me.pnlExercicio.Controls.Add(Me.cboExercicio)
        Me.pnlExercicio.Controls.Add(Me.Label9)
        Me.pnlExercicio.Controls.Add(Me.btnExercicioOk)
        Me.pnlExercicio.Controls.Add(Me.btnExercicioCancelar)
        Me.pnlExercicio.Controls.Add(Me.Label21)
        Me.pnlExercicio.Location = New System.Drawing.Point(941, 14)
        Me.pnlExercicio.Name = "pnlExercicio"
        Me.pnlExercicio.Size = New System.Drawing.Size(377, 207)
        Me.pnlExercicio.TabIndex = 0
        Me.pnlExercicio.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(11, 126)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 13)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Carga"
        '
        'txtCARGA
        '
        Me.txtCARGA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCARGA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCARGA.Location = New System.Drawing.Point(107, 119)
        Me.txtCARGA.MaxLength = 20
        Me.txtCARGA.Name = "txtCARGA"
        Me.txtCARGA.Size = New System.Drawing.Size(85, 21)
        Me.txtCARGA.TabIndex = 8
        '
        'lblTipoExercicio
        '
        Me.lblTipoExercicio.AutoSize = True
        Me.lblTipoExercicio.BackColor = System.Drawing.Color.Transparent
        Me.lblTipoExercicio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoExercicio.Location = New System.Drawing.Point(11, 101)
        Me.lblTipoExercicio.Name = "lblTipoExercicio"
        Me.lblTipoExercicio.Size = New System.Drawing.Size(69, 13)
        Me.lblTipoExercicio.TabIndex = 5
        Me.lblTipoExercicio.Text = "Repetições"
        '
        'txtREPETICOES
        '
        Me.txtREPETICOES.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtREPETICOES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtREPETICOES.Location = New System.Drawing.Point(108, 92)
        Me.txtREPETICOES.MaxLength = 20
        Me.txtREPETICOES.Name = "txtREPETICOES"
        Me.txtREPETICOES.Size = New System.Drawing.Size(84, 21)
        Me.txtREPETICOES.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Série"
        '
        'txtSERIE
        '
        Me.txtSERIE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSERIE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSERIE.Location = New System.Drawing.Point(108, 67)
        Me.txtSERIE.MaxLength = 20
        Me.txtSERIE.Name = "txtSERIE"
        Me.txtSERIE.Size = New System.Drawing.Size(84, 21)
        Me.txtSERIE.TabIndex = 4
        '
        'cboExercicio
        '
        Me.cboExercicio.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboExercicio.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboExercicio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExercicio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboExercicio.FormattingEnabled = True
        Me.cboExercicio.Location = New System.Drawing.Point(108, 40)
        Me.cboExercicio.MaxLength = 50
        Me.cboExercicio.Name = "cboExercicio"
        Me.cboExercicio.Size = New System.Drawing.Size(255, 21)
        Me.cboExercicio.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(11, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Exercício"
        '
        'btnExercicioOk
        '
        Me.btnExercicioOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExercicioOk.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExercicioOk.Location = New System.Drawing.Point(195, 174)
        Me.btnExercicioOk.Name = "btnExercicioOk"
        Me.btnExercicioOk.Size = New System.Drawing.Size(81, 20)
        Me.btnExercicioOk.TabIndex = 9
        Me.btnExercicioOk.Text = "OK"
        Me.btnExercicioOk.UseVisualStyleBackColor = True
        '
        'btnExercicioCancelar
        '
        Me.btnExercicioCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExercicioCancelar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExercicioCancelar.Location = New System.Drawing.Point(282, 174)
        Me.btnExercicioCancelar.Name = "btnExercicioCancelar"
        Me.btnExercicioCancelar.Size = New System.Drawing.Size(81, 20)
        Me.btnExercicioCancelar.TabIndex = 10
        Me.btnExercicioCancelar.Text = "Cancelar"
        Me.btnExercicioCancelar.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(11, 10)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(74, 16)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Exercício"
        '
        'mc
        '
        Me.mc.Location = New System.Drawing.Point(403, -118)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 12
        Me.mc.Visible = False
        '
        'btnIMPRIMIR
        '
        Me.btnIMPRIMIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIMPRIMIR.FlatAppearance.BorderSize = 0
        Me.btnIMPRIMIR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnIMPRIMIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnIMPRIMIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIMPRIMIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIMPRIMIR.Image = CType(resources.GetObject("btnIMPRIMIR.Image"), System.Drawing.Image)
        Me.btnIMPRIMIR.Location = New System.Drawing.Point(1149, 12)
        Me.btnIMPRIMIR.Name = "btnIMPRIMIR"
        Me.btnIMPRIMIR.Size = New System.Drawing.Size(104, 32)
        Me.btnIMPRIMIR.TabIndex = 13
        Me.btnIMPRIMIR.TabStop = False
        Me.btnIMPRIMIR.Text = " Imprimir"
        Me.btnIMPRIMIR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnIMPRIMIR.UseVisualStyleBackColor = True
        '
        'pnlIMPRIMIR
        '
        Me.pnlIMPRIMIR.Controls.Add(Me.cboFICHA_TIPOIMPRESSAO)
        Me.pnlIMPRIMIR.Controls.Add(Me.Label82)
        Me.pnlIMPRIMIR.Controls.Add(Me.btnIMPRIMIR_OK)
        Me.pnlIMPRIMIR.Controls.Add(Me.btnIMPRIMIR_CANCELAR)
        Me.pnlIMPRIMIR.Controls.Add(Me.Label22)
        Me.pnlIMPRIMIR.Location = New System.Drawing.Point(1086, 11)
        Me.pnlIMPRIMIR.Name = "pnlIMPRIMIR"
        Me.pnlIMPRIMIR.Size = New System.Drawing.Size(346, 108)
        Me.pnlIMPRIMIR.TabIndex = 11
        Me.pnlIMPRIMIR.Visible = False
        '
        'cboFICHA_TIPOIMPRESSAO
        '
        Me.cboFICHA_TIPOIMPRESSAO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFICHA_TIPOIMPRESSAO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFICHA_TIPOIMPRESSAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFICHA_TIPOIMPRESSAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFICHA_TIPOIMPRESSAO.FormattingEnabled = True
        Me.cboFICHA_TIPOIMPRESSAO.Location = New System.Drawing.Point(157, 41)
        Me.cboFICHA_TIPOIMPRESSAO.MaxLength = 50
        Me.cboFICHA_TIPOIMPRESSAO.Name = "cboFICHA_TIPOIMPRESSAO"
        Me.cboFICHA_TIPOIMPRESSAO.Size = New System.Drawing.Size(176, 21)
        Me.cboFICHA_TIPOIMPRESSAO.TabIndex = 139
        '
        'Label82
        '
        Me.Label82.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label82.Location = New System.Drawing.Point(11, 44)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(139, 21)
        Me.Label82.TabIndex = 138
        Me.Label82.Text = "Tipo de Impressão"
        '
        'btnIMPRIMIR_OK
        '
        Me.btnIMPRIMIR_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIMPRIMIR_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIMPRIMIR_OK.Location = New System.Drawing.Point(165, 78)
        Me.btnIMPRIMIR_OK.Name = "btnIMPRIMIR_OK"
        Me.btnIMPRIMIR_OK.Size = New System.Drawing.Size(81, 20)
        Me.btnIMPRIMIR_OK.TabIndex = 9
        Me.btnIMPRIMIR_OK.Text = "OK"
        Me.btnIMPRIMIR_OK.UseVisualStyleBackColor = True
        '
        'btnIMPRIMIR_CANCELAR
        '
        Me.btnIMPRIMIR_CANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIMPRIMIR_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIMPRIMIR_CANCELAR.Location = New System.Drawing.Point(252, 78)
        Me.btnIMPRIMIR_CANCELAR.Name = "btnIMPRIMIR_CANCELAR"
        Me.btnIMPRIMIR_CANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnIMPRIMIR_CANCELAR.TabIndex = 10
        Me.btnIMPRIMIR_CANCELAR.Text = "Cancelar"
        Me.btnIMPRIMIR_CANCELAR.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(11, 10)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(71, 16)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Imprimir"
        '
        'frmFICHA_TREINO_DADOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1265, 542)
        Me.Controls.Add(Me.pnlIMPRIMIR)
        Me.Controls.Add(Me.btnIMPRIMIR)
        Me.Controls.Add(Me.pnlExercicio)
        Me.Controls.Add(Me.mc)
        Me.Controls.Add(Me.pnlDADOS)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(940, 500)
        Me.Name = "frmFICHA_TREINO_DADOS"
        Me.Text = "Cadastro de Fichas de Treino"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDADOS.ResumeLayout(False)
        Me.pnlDADOS.PerformLayout()
        Me.pnlUSUARIOS.ResumeLayout(False)
        Me.pnlUSUARIOS.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.dgvGRADEPRE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgvGRADETREINO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.dgvGRADEPOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlExercicio.ResumeLayout(False)
        Me.pnlExercicio.PerformLayout()
        Me.pnlIMPRIMIR.ResumeLayout(False)
        Me.pnlIMPRIMIR.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
