Partial Class frmH6XCONFIG
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmH6XCONFIG))
        Me.btnENVIAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnRECEBER = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.tabCONFIGS = New System.Windows.Forms.TabControl()
        Me.tbpPERIFERICOS = New System.Windows.Forms.TabPage()
        Me.lblPORTA_TCP = New System.Windows.Forms.Label()
        Me.txtPORTA_TCP = New Galnelia.ControlsNet.secTEXT()
        Me.pnlAVISO485 = New Galnelia.ControlsNet.secPANEL()
        Me.lblAVISO485 = New System.Windows.Forms.Label()
        Me.chkCONTROLAR_OFF = New System.Windows.Forms.CheckBox()
        Me.chkHABILITAR_OFF = New System.Windows.Forms.CheckBox()
        Me.tbcRELE = New System.Windows.Forms.TabControl()
        Me.tbpRELE1 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudTEMPOR1 = New System.Windows.Forms.NumericUpDown()
        Me.cboRELE1 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.tbpRELE2 = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudTEMPOR2 = New System.Windows.Forms.NumericUpDown()
        Me.cboRELE2 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboLEITOR2 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.cboLEITOR1 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.cboTECLADO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboMODO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbpACESSO = New System.Windows.Forms.TabPage()
        Me.lblREVISTA = New System.Windows.Forms.Label()
        Me.nudREVISTA = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cboREVISTA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboGRAVACAO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboLIBERACAO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbpAVANCADO = New System.Windows.Forms.TabPage()
        Me.pnlREGISTROSOFF = New Galnelia.ControlsNet.secPANEL()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.optDIGITOS_MANUAL = New System.Windows.Forms.RadioButton()
        Me.optDIGITOS_AUTOMATICOS = New System.Windows.Forms.RadioButton()
        Me.optPADRAO_HENRY = New System.Windows.Forms.RadioButton()
        Me.chkINVERTIDA = New System.Windows.Forms.CheckBox()
        Me.chkSINALIZAR = New System.Windows.Forms.CheckBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtSENHA = New Galnelia.ControlsNet.secTEXT()
        Me.chkMASTER = New System.Windows.Forms.CheckBox()
        Me.chkSENHA = New System.Windows.Forms.CheckBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.pnlDIGITOS = New System.Windows.Forms.Panel()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.lstDIGITOS = New System.Windows.Forms.ListBox()
        Me.cboDIGITOS = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.tbpMENSAGEM_PADRAO = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tbpPADRAO = New System.Windows.Forms.TabPage()
        Me.txtPADRAOLINHA2 = New System.Windows.Forms.TextBox()
        Me.txtPADRAOLINHA1 = New System.Windows.Forms.TextBox()
        Me.cboMENSPADRAO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.tbpENTRADA = New System.Windows.Forms.TabPage()
        Me.txtENTRADALINHA2 = New System.Windows.Forms.TextBox()
        Me.txtENTRADALINHA1 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.nudMENSENTRADA = New System.Windows.Forms.NumericUpDown()
        Me.cboMENSENTRADA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.PictureBox21 = New System.Windows.Forms.PictureBox()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.tbpSAIDA = New System.Windows.Forms.TabPage()
        Me.txtSAIDALINHA2 = New System.Windows.Forms.TextBox()
        Me.txtSAIDALINHA1 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.nudMENSSAIDA = New System.Windows.Forms.NumericUpDown()
        Me.cboMENSSAIDA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.cmdABRIR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.pnlPROCESSANDO = New Galnelia.ControlsNet.secPANEL()
        Me.prbPROC = New System.Windows.Forms.ProgressBar()
        Me.lblPROC_AVISO = New System.Windows.Forms.Label()
        Me.pnlCOPIAR_ABRIR = New Galnelia.ControlsNet.secPANEL()
        Me.btnCOPIAR_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCOPIAR_CANC = New Galnelia.ControlsNet.secBOTAO()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboEQUIPAMENTO = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCONFIGS.SuspendLayout()
        Me.tbpPERIFERICOS.SuspendLayout()
        Me.pnlAVISO485.SuspendLayout()
        Me.tbcRELE.SuspendLayout()
        Me.tbpRELE1.SuspendLayout()
        CType(Me.nudTEMPOR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpRELE2.SuspendLayout()
        CType(Me.nudTEMPOR2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpACESSO.SuspendLayout()
        CType(Me.nudREVISTA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpAVANCADO.SuspendLayout()
        Me.pnlREGISTROSOFF.SuspendLayout()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDIGITOS.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpMENSAGEM_PADRAO.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tbpPADRAO.SuspendLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpENTRADA.SuspendLayout()
        CType(Me.nudMENSENTRADA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpSAIDA.SuspendLayout()
        CType(Me.nudMENSSAIDA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPROCESSANDO.SuspendLayout()
        Me.pnlCOPIAR_ABRIR.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnENVIAR
        '
        Me.btnENVIAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnENVIAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnENVIAR.FlatAppearance.BorderSize = 0
        Me.btnENVIAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnENVIAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnENVIAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnENVIAR.Image = My.Resources.Resources.enviar
        Me.btnENVIAR.Location = New System.Drawing.Point(476, 12)
        Me.btnENVIAR.Name = "btnENVIAR"
        Me.btnENVIAR.Size = New System.Drawing.Size(104, 32)
        Me.btnENVIAR.TabIndex = 8
        Me.btnENVIAR.TabStop = False
        Me.btnENVIAR.Text = "Enviar"
        Me.btnENVIAR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnENVIAR.UseVisualStyleBackColor = True
        '
        'btnRECEBER
        '
        Me.btnRECEBER.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRECEBER.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRECEBER.FlatAppearance.BorderSize = 0
        Me.btnRECEBER.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnRECEBER.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnRECEBER.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRECEBER.Image = My.Resources.Resources.receber
        Me.btnRECEBER.Location = New System.Drawing.Point(586, 12)
        Me.btnRECEBER.Name = "btnRECEBER"
        Me.btnRECEBER.Size = New System.Drawing.Size(104, 32)
        Me.btnRECEBER.TabIndex = 7
        Me.btnRECEBER.TabStop = False
        Me.btnRECEBER.Text = "Receber"
        Me.btnRECEBER.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRECEBER.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(50, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(260, 18)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Configurações do Equipamento"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.iEQUIPS
        Me.PictureBox2.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 9
        Me.PictureBox2.TabStop = False
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(12, 508)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 11
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(102, 508)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 12
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'tabCONFIGS
        '
        Me.tabCONFIGS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabCONFIGS.Controls.Add(Me.tbpPERIFERICOS)
        Me.tabCONFIGS.Controls.Add(Me.tbpACESSO)
        Me.tabCONFIGS.Controls.Add(Me.tbpAVANCADO)
        Me.tabCONFIGS.Controls.Add(Me.tbpMENSAGEM_PADRAO)
        Me.tabCONFIGS.Location = New System.Drawing.Point(12, 50)
        Me.tabCONFIGS.Name = "tabCONFIGS"
        Me.tabCONFIGS.SelectedIndex = 0
        Me.tabCONFIGS.Size = New System.Drawing.Size(678, 452)
        Me.tabCONFIGS.TabIndex = 13
        '
        'tbpPERIFERICOS
        '
        Me.tbpPERIFERICOS.Controls.Add(Me.lblPORTA_TCP)
        Me.tbpPERIFERICOS.Controls.Add(Me.txtPORTA_TCP)
        Me.tbpPERIFERICOS.Controls.Add(Me.pnlAVISO485)
        Me.tbpPERIFERICOS.Controls.Add(Me.chkCONTROLAR_OFF)
        Me.tbpPERIFERICOS.Controls.Add(Me.chkHABILITAR_OFF)
        Me.tbpPERIFERICOS.Controls.Add(Me.tbcRELE)
        Me.tbpPERIFERICOS.Controls.Add(Me.PictureBox5)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label15)
        Me.tbpPERIFERICOS.Controls.Add(Me.cboLEITOR2)
        Me.tbpPERIFERICOS.Controls.Add(Me.cboLEITOR1)
        Me.tbpPERIFERICOS.Controls.Add(Me.cboTECLADO)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label12)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label13)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label18)
        Me.tbpPERIFERICOS.Controls.Add(Me.PictureBox3)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label8)
        Me.tbpPERIFERICOS.Controls.Add(Me.cboMODO)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label1)
        Me.tbpPERIFERICOS.Controls.Add(Me.PictureBox1)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label3)
        Me.tbpPERIFERICOS.Location = New System.Drawing.Point(4, 22)
        Me.tbpPERIFERICOS.Name = "tbpPERIFERICOS"
        Me.tbpPERIFERICOS.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpPERIFERICOS.Size = New System.Drawing.Size(670, 426)
        Me.tbpPERIFERICOS.TabIndex = 0
        Me.tbpPERIFERICOS.Text = "Periféricos"
        Me.tbpPERIFERICOS.UseVisualStyleBackColor = True
        '
        'lblPORTA_TCP
        '
        Me.lblPORTA_TCP.AutoSize = True
        Me.lblPORTA_TCP.Location = New System.Drawing.Point(44, 92)
        Me.lblPORTA_TCP.Name = "lblPORTA_TCP"
        Me.lblPORTA_TCP.Size = New System.Drawing.Size(81, 13)
        Me.lblPORTA_TCP.TabIndex = 134
        Me.lblPORTA_TCP.Text = "Porta TCP-IP"
        Me.lblPORTA_TCP.Visible = False
        '
        'txtPORTA_TCP
        '
        Me.txtPORTA_TCP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPORTA_TCP.Location = New System.Drawing.Point(139, 84)
        Me.txtPORTA_TCP.MaxLength = 5
        Me.txtPORTA_TCP.Name = "txtPORTA_TCP"
        Me.txtPORTA_TCP.Size = New System.Drawing.Size(86, 21)
        Me.txtPORTA_TCP.TabIndex = 133
        Me.txtPORTA_TCP.Text = "3000"
        Me.txtPORTA_TCP.Visible = False
        '
        'pnlAVISO485
        '
        Me.pnlAVISO485.BackColor = System.Drawing.SystemColors.Info
        Me.pnlAVISO485.Controls.Add(Me.lblAVISO485)
        Me.pnlAVISO485.Location = New System.Drawing.Point(346, 323)
        Me.pnlAVISO485.Name = "pnlAVISO485"
        Me.pnlAVISO485.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlAVISO485.Size = New System.Drawing.Size(263, 70)
        Me.pnlAVISO485.TabIndex = 132
        Me.pnlAVISO485.Visible = False
        '
        'lblAVISO485
        '
        Me.lblAVISO485.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAVISO485.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAVISO485.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblAVISO485.Location = New System.Drawing.Point(5, 5)
        Me.lblAVISO485.Name = "lblAVISO485"
        Me.lblAVISO485.Size = New System.Drawing.Size(253, 60)
        Me.lblAVISO485.TabIndex = 83
        Me.lblAVISO485.Text = "Para comunicação RS485, só é permitido um equipamento"
        Me.lblAVISO485.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCONTROLAR_OFF
        '
        Me.chkCONTROLAR_OFF.AutoSize = True
        Me.chkCONTROLAR_OFF.Enabled = False
        Me.chkCONTROLAR_OFF.Location = New System.Drawing.Point(346, 84)
        Me.chkCONTROLAR_OFF.Name = "chkCONTROLAR_OFF"
        Me.chkCONTROLAR_OFF.Size = New System.Drawing.Size(184, 17)
        Me.chkCONTROLAR_OFF.TabIndex = 78
        Me.chkCONTROLAR_OFF.Text = "Controlar acesso em offline"
        Me.chkCONTROLAR_OFF.UseVisualStyleBackColor = True
        '
        'chkHABILITAR_OFF
        '
        Me.chkHABILITAR_OFF.AutoSize = True
        Me.chkHABILITAR_OFF.Enabled = False
        Me.chkHABILITAR_OFF.Location = New System.Drawing.Point(346, 61)
        Me.chkHABILITAR_OFF.Name = "chkHABILITAR_OFF"
        Me.chkHABILITAR_OFF.Size = New System.Drawing.Size(240, 17)
        Me.chkHABILITAR_OFF.TabIndex = 77
        Me.chkHABILITAR_OFF.Text = "Habilitar offline quando desconectado"
        Me.chkHABILITAR_OFF.UseVisualStyleBackColor = True
        '
        'tbcRELE
        '
        Me.tbcRELE.Controls.Add(Me.tbpRELE1)
        Me.tbcRELE.Controls.Add(Me.tbpRELE2)
        Me.tbcRELE.Location = New System.Drawing.Point(47, 301)
        Me.tbcRELE.Name = "tbcRELE"
        Me.tbcRELE.SelectedIndex = 0
        Me.tbcRELE.Size = New System.Drawing.Size(221, 92)
        Me.tbcRELE.TabIndex = 76
        '
        'tbpRELE1
        '
        Me.tbpRELE1.Controls.Add(Me.Label2)
        Me.tbpRELE1.Controls.Add(Me.nudTEMPOR1)
        Me.tbpRELE1.Controls.Add(Me.cboRELE1)
        Me.tbpRELE1.Location = New System.Drawing.Point(4, 22)
        Me.tbpRELE1.Name = "tbpRELE1"
        Me.tbpRELE1.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRELE1.Size = New System.Drawing.Size(213, 66)
        Me.tbpRELE1.TabIndex = 0
        Me.tbpRELE1.Text = "Rele 1"
        Me.tbpRELE1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "Tempo"
        '
        'nudTEMPOR1
        '
        Me.nudTEMPOR1.Enabled = False
        Me.nudTEMPOR1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEMPOR1.Location = New System.Drawing.Point(67, 33)
        Me.nudTEMPOR1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTEMPOR1.Name = "nudTEMPOR1"
        Me.nudTEMPOR1.Size = New System.Drawing.Size(65, 21)
        Me.nudTEMPOR1.TabIndex = 47
        '
        'cboRELE1
        '
        Me.cboRELE1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRELE1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboRELE1.FormattingEnabled = True
        Me.cboRELE1.Location = New System.Drawing.Point(6, 6)
        Me.cboRELE1.Name = "cboRELE1"
        Me.cboRELE1.Size = New System.Drawing.Size(201, 21)
        Me.cboRELE1.TabIndex = 0
        '
        'tbpRELE2
        '
        Me.tbpRELE2.Controls.Add(Me.Label7)
        Me.tbpRELE2.Controls.Add(Me.nudTEMPOR2)
        Me.tbpRELE2.Controls.Add(Me.cboRELE2)
        Me.tbpRELE2.Location = New System.Drawing.Point(4, 22)
        Me.tbpRELE2.Name = "tbpRELE2"
        Me.tbpRELE2.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRELE2.Size = New System.Drawing.Size(213, 66)
        Me.tbpRELE2.TabIndex = 1
        Me.tbpRELE2.Text = "Rele 2"
        Me.tbpRELE2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "Tempo"
        '
        'nudTEMPOR2
        '
        Me.nudTEMPOR2.Enabled = False
        Me.nudTEMPOR2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEMPOR2.Location = New System.Drawing.Point(67, 33)
        Me.nudTEMPOR2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTEMPOR2.Name = "nudTEMPOR2"
        Me.nudTEMPOR2.Size = New System.Drawing.Size(65, 21)
        Me.nudTEMPOR2.TabIndex = 4
        '
        'cboRELE2
        '
        Me.cboRELE2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRELE2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboRELE2.FormattingEnabled = True
        Me.cboRELE2.Location = New System.Drawing.Point(6, 6)
        Me.cboRELE2.Name = "cboRELE2"
        Me.cboRELE2.Size = New System.Drawing.Size(201, 21)
        Me.cboRELE2.TabIndex = 0
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.btACIONAMENTO
        Me.PictureBox5.Location = New System.Drawing.Point(6, 256)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 75
        Me.PictureBox5.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(44, 270)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(124, 18)
        Me.Label15.TabIndex = 74
        Me.Label15.Text = "Acionamentos"
        '
        'cboLEITOR2
        '
        Me.cboLEITOR2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLEITOR2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboLEITOR2.FormattingEnabled = True
        Me.cboLEITOR2.Location = New System.Drawing.Point(139, 192)
        Me.cboLEITOR2.Name = "cboLEITOR2"
        Me.cboLEITOR2.Size = New System.Drawing.Size(140, 21)
        Me.cboLEITOR2.TabIndex = 67
        '
        'cboLEITOR1
        '
        Me.cboLEITOR1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLEITOR1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboLEITOR1.FormattingEnabled = True
        Me.cboLEITOR1.Location = New System.Drawing.Point(139, 165)
        Me.cboLEITOR1.Name = "cboLEITOR1"
        Me.cboLEITOR1.Size = New System.Drawing.Size(140, 21)
        Me.cboLEITOR1.TabIndex = 66
        '
        'cboTECLADO
        '
        Me.cboTECLADO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTECLADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTECLADO.FormattingEnabled = True
        Me.cboTECLADO.Location = New System.Drawing.Point(456, 165)
        Me.cboTECLADO.Name = "cboTECLADO"
        Me.cboTECLADO.Size = New System.Drawing.Size(140, 21)
        Me.cboTECLADO.TabIndex = 68
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(44, 200)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 13)
        Me.Label12.TabIndex = 73
        Me.Label12.Text = "Leitor 2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(44, 173)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 13)
        Me.Label13.TabIndex = 72
        Me.Label13.Text = "Leitor 1"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(343, 173)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 13)
        Me.Label18.TabIndex = 71
        Me.Label18.Text = "Teclado"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.iENTRADADADOS
        Me.PictureBox3.Location = New System.Drawing.Point(6, 123)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 70
        Me.PictureBox3.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(44, 137)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(153, 18)
        Me.Label8.TabIndex = 69
        Me.Label8.Text = "Entrada de Dados"
        '
        'cboMODO
        '
        Me.cboMODO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMODO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboMODO.FormattingEnabled = True
        Me.cboMODO.Location = New System.Drawing.Point(139, 57)
        Me.cboMODO.Name = "cboMODO"
        Me.cboMODO.Size = New System.Drawing.Size(140, 21)
        Me.cboMODO.TabIndex = 62
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(44, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "Modo"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.iMODELO
        Me.PictureBox1.Location = New System.Drawing.Point(6, 15)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 64
        Me.PictureBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(44, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 18)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Comunicação"
        '
        'tbpACESSO
        '
        Me.tbpACESSO.Controls.Add(Me.lblREVISTA)
        Me.tbpACESSO.Controls.Add(Me.nudREVISTA)
        Me.tbpACESSO.Controls.Add(Me.Label24)
        Me.tbpACESSO.Controls.Add(Me.cboREVISTA)
        Me.tbpACESSO.Controls.Add(Me.Label21)
        Me.tbpACESSO.Controls.Add(Me.PictureBox10)
        Me.tbpACESSO.Controls.Add(Me.Label23)
        Me.tbpACESSO.Controls.Add(Me.cboGRAVACAO)
        Me.tbpACESSO.Controls.Add(Me.Label19)
        Me.tbpACESSO.Controls.Add(Me.PictureBox8)
        Me.tbpACESSO.Controls.Add(Me.Label20)
        Me.tbpACESSO.Controls.Add(Me.cboLIBERACAO)
        Me.tbpACESSO.Controls.Add(Me.Label14)
        Me.tbpACESSO.Controls.Add(Me.PictureBox7)
        Me.tbpACESSO.Controls.Add(Me.Label16)
        Me.tbpACESSO.Location = New System.Drawing.Point(4, 22)
        Me.tbpACESSO.Name = "tbpACESSO"
        Me.tbpACESSO.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpACESSO.Size = New System.Drawing.Size(670, 426)
        Me.tbpACESSO.TabIndex = 1
        Me.tbpACESSO.Text = "Acesso"
        Me.tbpACESSO.UseVisualStyleBackColor = True
        '
        'lblREVISTA
        '
        Me.lblREVISTA.AutoSize = True
        Me.lblREVISTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblREVISTA.Location = New System.Drawing.Point(348, 335)
        Me.lblREVISTA.Name = "lblREVISTA"
        Me.lblREVISTA.Size = New System.Drawing.Size(67, 13)
        Me.lblREVISTA.TabIndex = 66
        Me.lblREVISTA.Text = "Percentual"
        Me.lblREVISTA.Visible = False
        '
        'nudREVISTA
        '
        Me.nudREVISTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudREVISTA.Location = New System.Drawing.Point(436, 328)
        Me.nudREVISTA.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudREVISTA.Name = "nudREVISTA"
        Me.nudREVISTA.Size = New System.Drawing.Size(65, 21)
        Me.nudREVISTA.TabIndex = 61
        Me.nudREVISTA.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudREVISTA.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(44, 334)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(114, 13)
        Me.Label24.TabIndex = 65
        Me.Label24.Text = "Modo de Operação"
        '
        'cboREVISTA
        '
        Me.cboREVISTA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboREVISTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboREVISTA.FormattingEnabled = True
        Me.cboREVISTA.Location = New System.Drawing.Point(179, 327)
        Me.cboREVISTA.Name = "cboREVISTA"
        Me.cboREVISTA.Size = New System.Drawing.Size(146, 21)
        Me.cboREVISTA.TabIndex = 60
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(44, 301)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(426, 13)
        Me.Label21.TabIndex = 64
        Me.Label21.Text = "O Equipamento sinaliza de forma sonora para operações de amostragem"
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = My.Resources.Resources.iREVISTA
        Me.PictureBox10.Location = New System.Drawing.Point(6, 257)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 63
        Me.PictureBox10.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(44, 271)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(160, 18)
        Me.Label23.TabIndex = 62
        Me.Label23.Text = "Opções de Revista"
        '
        'cboGRAVACAO
        '
        Me.cboGRAVACAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGRAVACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboGRAVACAO.FormattingEnabled = True
        Me.cboGRAVACAO.Location = New System.Drawing.Point(47, 201)
        Me.cboGRAVACAO.Name = "cboGRAVACAO"
        Me.cboGRAVACAO.Size = New System.Drawing.Size(278, 21)
        Me.cboGRAVACAO.TabIndex = 44
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(44, 171)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(524, 27)
        Me.Label19.TabIndex = 50
        Me.Label19.Text = "A gravação dos registros determina quais registros serão armazenados pelo equipame" & _
            "nto e após coleta em Banco/Arquivo Texto"
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = My.Resources.Resources.iGRAVACAO
        Me.PictureBox8.Location = New System.Drawing.Point(6, 129)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 49
        Me.PictureBox8.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(44, 143)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(202, 18)
        Me.Label20.TabIndex = 48
        Me.Label20.Text = "Gravação dos Registros"
        '
        'cboLIBERACAO
        '
        Me.cboLIBERACAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLIBERACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboLIBERACAO.FormattingEnabled = True
        Me.cboLIBERACAO.Location = New System.Drawing.Point(47, 78)
        Me.cboLIBERACAO.Name = "cboLIBERACAO"
        Me.cboLIBERACAO.Size = New System.Drawing.Size(278, 21)
        Me.cboLIBERACAO.TabIndex = 43
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(44, 62)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(491, 13)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "A liberação de usuários define quais colaboradores podem registrar no equipamento"
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.iLIBERACAO
        Me.PictureBox7.Location = New System.Drawing.Point(6, 15)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 46
        Me.PictureBox7.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(44, 29)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(188, 18)
        Me.Label16.TabIndex = 45
        Me.Label16.Text = "Liberação de Usuários"
        '
        'tbpAVANCADO
        '
        Me.tbpAVANCADO.Controls.Add(Me.pnlREGISTROSOFF)
        Me.tbpAVANCADO.Controls.Add(Me.optDIGITOS_MANUAL)
        Me.tbpAVANCADO.Controls.Add(Me.optDIGITOS_AUTOMATICOS)
        Me.tbpAVANCADO.Controls.Add(Me.optPADRAO_HENRY)
        Me.tbpAVANCADO.Controls.Add(Me.chkINVERTIDA)
        Me.tbpAVANCADO.Controls.Add(Me.chkSINALIZAR)
        Me.tbpAVANCADO.Controls.Add(Me.PictureBox14)
        Me.tbpAVANCADO.Controls.Add(Me.Label46)
        Me.tbpAVANCADO.Controls.Add(Me.txtSENHA)
        Me.tbpAVANCADO.Controls.Add(Me.chkMASTER)
        Me.tbpAVANCADO.Controls.Add(Me.chkSENHA)
        Me.tbpAVANCADO.Controls.Add(Me.PictureBox13)
        Me.tbpAVANCADO.Controls.Add(Me.Label25)
        Me.tbpAVANCADO.Controls.Add(Me.pnlDIGITOS)
        Me.tbpAVANCADO.Controls.Add(Me.PictureBox11)
        Me.tbpAVANCADO.Controls.Add(Me.Label26)
        Me.tbpAVANCADO.Location = New System.Drawing.Point(4, 22)
        Me.tbpAVANCADO.Name = "tbpAVANCADO"
        Me.tbpAVANCADO.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpAVANCADO.Size = New System.Drawing.Size(670, 426)
        Me.tbpAVANCADO.TabIndex = 2
        Me.tbpAVANCADO.Text = "Avançado"
        Me.tbpAVANCADO.UseVisualStyleBackColor = True
        '
        'pnlREGISTROSOFF
        '
        Me.pnlREGISTROSOFF.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlREGISTROSOFF.Controls.Add(Me.PictureBox20)
        Me.pnlREGISTROSOFF.Controls.Add(Me.Label45)
        Me.pnlREGISTROSOFF.Controls.Add(Me.Label62)
        Me.pnlREGISTROSOFF.Location = New System.Drawing.Point(570, 178)
        Me.pnlREGISTROSOFF.Name = "pnlREGISTROSOFF"
        Me.pnlREGISTROSOFF.Size = New System.Drawing.Size(495, 107)
        Me.pnlREGISTROSOFF.TabIndex = 77
        Me.pnlREGISTROSOFF.Visible = False
        '
        'PictureBox20
        '
        Me.PictureBox20.Image = My.Resources.Resources.iREGISTROSOFF
        Me.PictureBox20.Location = New System.Drawing.Point(7, 9)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox20.TabIndex = 14
        Me.PictureBox20.TabStop = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(45, 23)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(157, 18)
        Me.Label45.TabIndex = 13
        Me.Label45.Text = "Existem Registros"
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(45, 55)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(447, 44)
        Me.Label62.TabIndex = 12
        Me.Label62.Text = "Foram encontrados registros no seu equipamento." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Para execut" & _
            "ar alterações em todas as configurações colete os registros."
        '
        'optDIGITOS_MANUAL
        '
        Me.optDIGITOS_MANUAL.AutoSize = True
        Me.optDIGITOS_MANUAL.Location = New System.Drawing.Point(333, 60)
        Me.optDIGITOS_MANUAL.Name = "optDIGITOS_MANUAL"
        Me.optDIGITOS_MANUAL.Size = New System.Drawing.Size(177, 17)
        Me.optDIGITOS_MANUAL.TabIndex = 91
        Me.optDIGITOS_MANUAL.Text = "Configurar Dígitos Manualmente"
        Me.optDIGITOS_MANUAL.UseVisualStyleBackColor = True
        '
        'optDIGITOS_AUTOMATICOS
        '
        Me.optDIGITOS_AUTOMATICOS.AutoSize = True
        Me.optDIGITOS_AUTOMATICOS.Checked = True
        Me.optDIGITOS_AUTOMATICOS.Location = New System.Drawing.Point(47, 60)
        Me.optDIGITOS_AUTOMATICOS.Name = "optDIGITOS_AUTOMATICOS"
        Me.optDIGITOS_AUTOMATICOS.Size = New System.Drawing.Size(120, 17)
        Me.optDIGITOS_AUTOMATICOS.TabIndex = 90
        Me.optDIGITOS_AUTOMATICOS.TabStop = True
        Me.optDIGITOS_AUTOMATICOS.Text = "Dígitos Automáticos"
        Me.optDIGITOS_AUTOMATICOS.UseVisualStyleBackColor = True
        '
        'optPADRAO_HENRY
        '
        Me.optPADRAO_HENRY.AutoSize = True
        Me.optPADRAO_HENRY.Location = New System.Drawing.Point(206, 60)
        Me.optPADRAO_HENRY.Name = "optPADRAO_HENRY"
        Me.optPADRAO_HENRY.Size = New System.Drawing.Size(90, 17)
        Me.optPADRAO_HENRY.TabIndex = 89
        Me.optPADRAO_HENRY.Text = "Padrão Henry"
        Me.optPADRAO_HENRY.UseVisualStyleBackColor = True
        '
        'chkINVERTIDA
        '
        Me.chkINVERTIDA.AutoSize = True
        Me.chkINVERTIDA.Location = New System.Drawing.Point(304, 343)
        Me.chkINVERTIDA.Name = "chkINVERTIDA"
        Me.chkINVERTIDA.Size = New System.Drawing.Size(137, 17)
        Me.chkINVERTIDA.TabIndex = 88
        Me.chkINVERTIDA.Text = "Modo Catraca Invertida"
        Me.chkINVERTIDA.UseVisualStyleBackColor = True
        '
        'chkSINALIZAR
        '
        Me.chkSINALIZAR.AutoSize = True
        Me.chkSINALIZAR.Location = New System.Drawing.Point(47, 343)
        Me.chkSINALIZAR.Name = "chkSINALIZAR"
        Me.chkSINALIZAR.Size = New System.Drawing.Size(190, 17)
        Me.chkSINALIZAR.TabIndex = 87
        Me.chkSINALIZAR.Text = "Sinalizar 50% de memória ocupada"
        Me.chkSINALIZAR.UseVisualStyleBackColor = True
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = My.Resources.Resources.iDIVERSOS
        Me.PictureBox14.Location = New System.Drawing.Point(6, 289)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox14.TabIndex = 86
        Me.PictureBox14.TabStop = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(44, 303)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(79, 18)
        Me.Label46.TabIndex = 85
        Me.Label46.Text = "Diversas"
        '
        'txtSENHA
        '
        Me.txtSENHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSENHA.Location = New System.Drawing.Point(66, 247)
        Me.txtSENHA.MaxLength = 5
        Me.txtSENHA.Name = "txtSENHA"
        Me.txtSENHA.Size = New System.Drawing.Size(100, 21)
        Me.txtSENHA.TabIndex = 84
        Me.txtSENHA.UseSystemPasswordChar = True
        Me.txtSENHA.Visible = False
        '
        'chkMASTER
        '
        Me.chkMASTER.AutoSize = True
        Me.chkMASTER.Location = New System.Drawing.Point(304, 224)
        Me.chkMASTER.Name = "chkMASTER"
        Me.chkMASTER.Size = New System.Drawing.Size(88, 17)
        Me.chkMASTER.TabIndex = 83
        Me.chkMASTER.Text = "Ativar Master"
        Me.chkMASTER.UseVisualStyleBackColor = True
        '
        'chkSENHA
        '
        Me.chkSENHA.AutoSize = True
        Me.chkSENHA.Location = New System.Drawing.Point(47, 224)
        Me.chkSENHA.Name = "chkSENHA"
        Me.chkSENHA.Size = New System.Drawing.Size(155, 17)
        Me.chkSENHA.TabIndex = 82
        Me.chkSENHA.Text = "Solicitar senha para ajustes"
        Me.chkSENHA.UseVisualStyleBackColor = True
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = My.Resources.Resources.iSEGURANCA
        Me.PictureBox13.Location = New System.Drawing.Point(6, 178)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox13.TabIndex = 81
        Me.PictureBox13.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(44, 192)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(94, 18)
        Me.Label25.TabIndex = 80
        Me.Label25.Text = "Segurança"
        '
        'pnlDIGITOS
        '
        Me.pnlDIGITOS.Controls.Add(Me.Label48)
        Me.pnlDIGITOS.Controls.Add(Me.lstDIGITOS)
        Me.pnlDIGITOS.Controls.Add(Me.cboDIGITOS)
        Me.pnlDIGITOS.Controls.Add(Me.Label47)
        Me.pnlDIGITOS.Location = New System.Drawing.Point(54, 83)
        Me.pnlDIGITOS.Name = "pnlDIGITOS"
        Me.pnlDIGITOS.Size = New System.Drawing.Size(426, 84)
        Me.pnlDIGITOS.TabIndex = 76
        Me.pnlDIGITOS.Visible = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(9, 15)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(111, 13)
        Me.Label48.TabIndex = 73
        Me.Label48.Text = "Número de dígitos"
        '
        'lstDIGITOS
        '
        Me.lstDIGITOS.ColumnWidth = 20
        Me.lstDIGITOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstDIGITOS.FormattingEnabled = True
        Me.lstDIGITOS.Location = New System.Drawing.Point(12, 58)
        Me.lstDIGITOS.MultiColumn = True
        Me.lstDIGITOS.Name = "lstDIGITOS"
        Me.lstDIGITOS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstDIGITOS.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstDIGITOS.Size = New System.Drawing.Size(404, 17)
        Me.lstDIGITOS.TabIndex = 40
        '
        'cboDIGITOS
        '
        Me.cboDIGITOS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDIGITOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboDIGITOS.FormattingEnabled = True
        Me.cboDIGITOS.Location = New System.Drawing.Point(126, 7)
        Me.cboDIGITOS.Name = "cboDIGITOS"
        Me.cboDIGITOS.Size = New System.Drawing.Size(124, 21)
        Me.cboDIGITOS.TabIndex = 72
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(9, 42)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(247, 13)
        Me.Label47.TabIndex = 71
        Me.Label47.Text = "Selecione os dígitos não válidos do cartão"
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = My.Resources.Resources.iDIGITOS
        Me.PictureBox11.Location = New System.Drawing.Point(6, 15)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 39
        Me.PictureBox11.TabStop = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(44, 29)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(64, 18)
        Me.Label26.TabIndex = 38
        Me.Label26.Text = "Dígitos"
        '
        'tbpMENSAGEM_PADRAO
        '
        Me.tbpMENSAGEM_PADRAO.Controls.Add(Me.TabControl1)
        Me.tbpMENSAGEM_PADRAO.Location = New System.Drawing.Point(4, 22)
        Me.tbpMENSAGEM_PADRAO.Name = "tbpMENSAGEM_PADRAO"
        Me.tbpMENSAGEM_PADRAO.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpMENSAGEM_PADRAO.Size = New System.Drawing.Size(670, 426)
        Me.tbpMENSAGEM_PADRAO.TabIndex = 3
        Me.tbpMENSAGEM_PADRAO.Text = "Mensagens Padrão"
        Me.tbpMENSAGEM_PADRAO.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tbpPADRAO)
        Me.TabControl1.Controls.Add(Me.tbpENTRADA)
        Me.TabControl1.Controls.Add(Me.tbpSAIDA)
        Me.TabControl1.Location = New System.Drawing.Point(25, 45)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(613, 268)
        Me.TabControl1.TabIndex = 8
        '
        'tbpPADRAO
        '
        Me.tbpPADRAO.Controls.Add(Me.txtPADRAOLINHA2)
        Me.tbpPADRAO.Controls.Add(Me.txtPADRAOLINHA1)
        Me.tbpPADRAO.Controls.Add(Me.cboMENSPADRAO)
        Me.tbpPADRAO.Controls.Add(Me.Label4)
        Me.tbpPADRAO.Controls.Add(Me.PictureBox16)
        Me.tbpPADRAO.Controls.Add(Me.PictureBox15)
        Me.tbpPADRAO.ForeColor = System.Drawing.Color.DarkBlue
        Me.tbpPADRAO.Location = New System.Drawing.Point(4, 22)
        Me.tbpPADRAO.Name = "tbpPADRAO"
        Me.tbpPADRAO.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpPADRAO.Size = New System.Drawing.Size(605, 242)
        Me.tbpPADRAO.TabIndex = 0
        Me.tbpPADRAO.Text = "Padrão"
        Me.tbpPADRAO.UseVisualStyleBackColor = True
        '
        'txtPADRAOLINHA2
        '
        Me.txtPADRAOLINHA2.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPADRAOLINHA2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPADRAOLINHA2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPADRAOLINHA2.Location = New System.Drawing.Point(162, 146)
        Me.txtPADRAOLINHA2.MaxLength = 16
        Me.txtPADRAOLINHA2.Name = "txtPADRAOLINHA2"
        Me.txtPADRAOLINHA2.Size = New System.Drawing.Size(166, 19)
        Me.txtPADRAOLINHA2.TabIndex = 44
        '
        'txtPADRAOLINHA1
        '
        Me.txtPADRAOLINHA1.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPADRAOLINHA1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPADRAOLINHA1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPADRAOLINHA1.Location = New System.Drawing.Point(162, 132)
        Me.txtPADRAOLINHA1.MaxLength = 16
        Me.txtPADRAOLINHA1.Name = "txtPADRAOLINHA1"
        Me.txtPADRAOLINHA1.Size = New System.Drawing.Size(166, 19)
        Me.txtPADRAOLINHA1.TabIndex = 43
        '
        'cboMENSPADRAO
        '
        Me.cboMENSPADRAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMENSPADRAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboMENSPADRAO.FormattingEnabled = True
        Me.cboMENSPADRAO.Location = New System.Drawing.Point(58, 32)
        Me.cboMENSPADRAO.Name = "cboMENSPADRAO"
        Me.cboMENSPADRAO.Size = New System.Drawing.Size(268, 21)
        Me.cboMENSPADRAO.TabIndex = 40
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(55, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Estilo"
        '
        'PictureBox16
        '
        Me.PictureBox16.Image = My.Resources.Resources.iPADRAO
        Me.PictureBox16.Location = New System.Drawing.Point(6, 21)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox16.TabIndex = 1
        Me.PictureBox16.TabStop = False
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = My.Resources.Resources.iDISPLAY
        Me.PictureBox15.Location = New System.Drawing.Point(58, 76)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(380, 146)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox15.TabIndex = 0
        Me.PictureBox15.TabStop = False
        '
        'tbpENTRADA
        '
        Me.tbpENTRADA.Controls.Add(Me.txtENTRADALINHA2)
        Me.tbpENTRADA.Controls.Add(Me.txtENTRADALINHA1)
        Me.tbpENTRADA.Controls.Add(Me.Label30)
        Me.tbpENTRADA.Controls.Add(Me.nudMENSENTRADA)
        Me.tbpENTRADA.Controls.Add(Me.cboMENSENTRADA)
        Me.tbpENTRADA.Controls.Add(Me.Label36)
        Me.tbpENTRADA.Controls.Add(Me.PictureBox21)
        Me.tbpENTRADA.Controls.Add(Me.PictureBox17)
        Me.tbpENTRADA.Location = New System.Drawing.Point(4, 22)
        Me.tbpENTRADA.Name = "tbpENTRADA"
        Me.tbpENTRADA.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpENTRADA.Size = New System.Drawing.Size(605, 242)
        Me.tbpENTRADA.TabIndex = 1
        Me.tbpENTRADA.Text = "Entrada"
        Me.tbpENTRADA.UseVisualStyleBackColor = True
        '
        'txtENTRADALINHA2
        '
        Me.txtENTRADALINHA2.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtENTRADALINHA2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtENTRADALINHA2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtENTRADALINHA2.Location = New System.Drawing.Point(162, 146)
        Me.txtENTRADALINHA2.MaxLength = 16
        Me.txtENTRADALINHA2.Name = "txtENTRADALINHA2"
        Me.txtENTRADALINHA2.Size = New System.Drawing.Size(166, 19)
        Me.txtENTRADALINHA2.TabIndex = 51
        Me.txtENTRADALINHA2.Text = " * Entrada OK * "
        '
        'txtENTRADALINHA1
        '
        Me.txtENTRADALINHA1.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtENTRADALINHA1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtENTRADALINHA1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtENTRADALINHA1.Location = New System.Drawing.Point(162, 132)
        Me.txtENTRADALINHA1.MaxLength = 16
        Me.txtENTRADALINHA1.Name = "txtENTRADALINHA1"
        Me.txtENTRADALINHA1.Size = New System.Drawing.Size(166, 19)
        Me.txtENTRADALINHA1.TabIndex = 50
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(344, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(123, 13)
        Me.Label30.TabIndex = 49
        Me.Label30.Text = "Duração (segundos)"
        '
        'nudMENSENTRADA
        '
        Me.nudMENSENTRADA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudMENSENTRADA.Location = New System.Drawing.Point(347, 32)
        Me.nudMENSENTRADA.Name = "nudMENSENTRADA"
        Me.nudMENSENTRADA.Size = New System.Drawing.Size(63, 21)
        Me.nudMENSENTRADA.TabIndex = 48
        Me.nudMENSENTRADA.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'cboMENSENTRADA
        '
        Me.cboMENSENTRADA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMENSENTRADA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboMENSENTRADA.FormattingEnabled = True
        Me.cboMENSENTRADA.Location = New System.Drawing.Point(58, 32)
        Me.cboMENSENTRADA.Name = "cboMENSENTRADA"
        Me.cboMENSENTRADA.Size = New System.Drawing.Size(268, 21)
        Me.cboMENSENTRADA.TabIndex = 47
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(55, 16)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(37, 13)
        Me.Label36.TabIndex = 46
        Me.Label36.Text = "Estilo"
        '
        'PictureBox21
        '
        Me.PictureBox21.Image = My.Resources.Resources.iDISPLAY
        Me.PictureBox21.Location = New System.Drawing.Point(58, 76)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(380, 146)
        Me.PictureBox21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox21.TabIndex = 43
        Me.PictureBox21.TabStop = False
        '
        'PictureBox17
        '
        Me.PictureBox17.Image = My.Resources.Resources.iENTRADA
        Me.PictureBox17.Location = New System.Drawing.Point(6, 20)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(45, 33)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 2
        Me.PictureBox17.TabStop = False
        '
        'tbpSAIDA
        '
        Me.tbpSAIDA.Controls.Add(Me.txtSAIDALINHA2)
        Me.tbpSAIDA.Controls.Add(Me.txtSAIDALINHA1)
        Me.tbpSAIDA.Controls.Add(Me.Label38)
        Me.tbpSAIDA.Controls.Add(Me.nudMENSSAIDA)
        Me.tbpSAIDA.Controls.Add(Me.cboMENSSAIDA)
        Me.tbpSAIDA.Controls.Add(Me.Label39)
        Me.tbpSAIDA.Controls.Add(Me.PictureBox18)
        Me.tbpSAIDA.Controls.Add(Me.PictureBox19)
        Me.tbpSAIDA.Location = New System.Drawing.Point(4, 22)
        Me.tbpSAIDA.Name = "tbpSAIDA"
        Me.tbpSAIDA.Size = New System.Drawing.Size(605, 242)
        Me.tbpSAIDA.TabIndex = 2
        Me.tbpSAIDA.Text = "Saída"
        Me.tbpSAIDA.UseVisualStyleBackColor = True
        '
        'txtSAIDALINHA2
        '
        Me.txtSAIDALINHA2.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtSAIDALINHA2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSAIDALINHA2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSAIDALINHA2.Location = New System.Drawing.Point(162, 146)
        Me.txtSAIDALINHA2.MaxLength = 16
        Me.txtSAIDALINHA2.Name = "txtSAIDALINHA2"
        Me.txtSAIDALINHA2.Size = New System.Drawing.Size(166, 19)
        Me.txtSAIDALINHA2.TabIndex = 58
        Me.txtSAIDALINHA2.Text = " *  Saida OK  * "
        '
        'txtSAIDALINHA1
        '
        Me.txtSAIDALINHA1.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtSAIDALINHA1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSAIDALINHA1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSAIDALINHA1.Location = New System.Drawing.Point(162, 132)
        Me.txtSAIDALINHA1.MaxLength = 16
        Me.txtSAIDALINHA1.Name = "txtSAIDALINHA1"
        Me.txtSAIDALINHA1.Size = New System.Drawing.Size(166, 19)
        Me.txtSAIDALINHA1.TabIndex = 57
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(344, 16)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(123, 13)
        Me.Label38.TabIndex = 56
        Me.Label38.Text = "Duração (segundos)"
        '
        'nudMENSSAIDA
        '
        Me.nudMENSSAIDA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudMENSSAIDA.Location = New System.Drawing.Point(347, 32)
        Me.nudMENSSAIDA.Name = "nudMENSSAIDA"
        Me.nudMENSSAIDA.Size = New System.Drawing.Size(63, 21)
        Me.nudMENSSAIDA.TabIndex = 55
        Me.nudMENSSAIDA.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'cboMENSSAIDA
        '
        Me.cboMENSSAIDA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMENSSAIDA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboMENSSAIDA.FormattingEnabled = True
        Me.cboMENSSAIDA.Location = New System.Drawing.Point(58, 32)
        Me.cboMENSSAIDA.Name = "cboMENSSAIDA"
        Me.cboMENSSAIDA.Size = New System.Drawing.Size(268, 21)
        Me.cboMENSSAIDA.TabIndex = 54
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(55, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(37, 13)
        Me.Label39.TabIndex = 53
        Me.Label39.Text = "Estilo"
        '
        'PictureBox18
        '
        Me.PictureBox18.Image = My.Resources.Resources.iDISPLAY
        Me.PictureBox18.Location = New System.Drawing.Point(58, 76)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(380, 146)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox18.TabIndex = 51
        Me.PictureBox18.TabStop = False
        '
        'PictureBox19
        '
        Me.PictureBox19.Image = My.Resources.Resources.iSAIDA
        Me.PictureBox19.Location = New System.Drawing.Point(6, 20)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(45, 33)
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox19.TabIndex = 50
        Me.PictureBox19.TabStop = False
        '
        'cmdABRIR
        '
        Me.cmdABRIR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdABRIR.FlatAppearance.BorderSize = 0
        Me.cmdABRIR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cmdABRIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cmdABRIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdABRIR.Image = My.Resources.Resources.abrir
        Me.cmdABRIR.Location = New System.Drawing.Point(366, 12)
        Me.cmdABRIR.Name = "cmdABRIR"
        Me.cmdABRIR.Size = New System.Drawing.Size(104, 32)
        Me.cmdABRIR.TabIndex = 79
        Me.cmdABRIR.TabStop = False
        Me.cmdABRIR.Text = "Abrir"
        Me.cmdABRIR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdABRIR.UseVisualStyleBackColor = True
        '
        'pnlPROCESSANDO
        '
        Me.pnlPROCESSANDO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlPROCESSANDO.Controls.Add(Me.prbPROC)
        Me.pnlPROCESSANDO.Controls.Add(Me.lblPROC_AVISO)
        Me.pnlPROCESSANDO.Location = New System.Drawing.Point(476, 508)
        Me.pnlPROCESSANDO.Name = "pnlPROCESSANDO"
        Me.pnlPROCESSANDO.Size = New System.Drawing.Size(305, 92)
        Me.pnlPROCESSANDO.TabIndex = 80
        Me.pnlPROCESSANDO.Visible = False
        '
        'prbPROC
        '
        Me.prbPROC.Location = New System.Drawing.Point(31, 54)
        Me.prbPROC.MarqueeAnimationSpeed = 50
        Me.prbPROC.Name = "prbPROC"
        Me.prbPROC.Size = New System.Drawing.Size(245, 16)
        Me.prbPROC.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.prbPROC.TabIndex = 13
        '
        'lblPROC_AVISO
        '
        Me.lblPROC_AVISO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPROC_AVISO.Location = New System.Drawing.Point(3, 19)
        Me.lblPROC_AVISO.Name = "lblPROC_AVISO"
        Me.lblPROC_AVISO.Size = New System.Drawing.Size(299, 22)
        Me.lblPROC_AVISO.TabIndex = 12
        Me.lblPROC_AVISO.Text = "Enviando dados"
        Me.lblPROC_AVISO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlCOPIAR_ABRIR
        '
        Me.pnlCOPIAR_ABRIR.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.btnCOPIAR_OK)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.btnCOPIAR_CANC)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.Label10)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.cboEQUIPAMENTO)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.Label5)
        Me.pnlCOPIAR_ABRIR.Location = New System.Drawing.Point(85, 534)
        Me.pnlCOPIAR_ABRIR.Name = "pnlCOPIAR_ABRIR"
        Me.pnlCOPIAR_ABRIR.Size = New System.Drawing.Size(325, 127)
        Me.pnlCOPIAR_ABRIR.TabIndex = 81
        Me.pnlCOPIAR_ABRIR.Visible = False
        '
        'btnCOPIAR_OK
        '
        Me.btnCOPIAR_OK.Location = New System.Drawing.Point(136, 93)
        Me.btnCOPIAR_OK.Name = "btnCOPIAR_OK"
        Me.btnCOPIAR_OK.Size = New System.Drawing.Size(84, 20)
        Me.btnCOPIAR_OK.TabIndex = 16
        Me.btnCOPIAR_OK.Text = "OK"
        Me.btnCOPIAR_OK.UseVisualStyleBackColor = True
        '
        'btnCOPIAR_CANC
        '
        Me.btnCOPIAR_CANC.Location = New System.Drawing.Point(226, 93)
        Me.btnCOPIAR_CANC.Name = "btnCOPIAR_CANC"
        Me.btnCOPIAR_CANC.Size = New System.Drawing.Size(84, 20)
        Me.btnCOPIAR_CANC.TabIndex = 15
        Me.btnCOPIAR_CANC.Text = "Cancelar"
        Me.btnCOPIAR_CANC.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(22, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Equipamento"
        '
        'cboEQUIPAMENTO
        '
        Me.cboEQUIPAMENTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEQUIPAMENTO.FormattingEnabled = True
        Me.cboEQUIPAMENTO.Location = New System.Drawing.Point(23, 56)
        Me.cboEQUIPAMENTO.Name = "cboEQUIPAMENTO"
        Me.cboEQUIPAMENTO.Size = New System.Drawing.Size(266, 21)
        Me.cboEQUIPAMENTO.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(299, 22)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Abrir configurações de outro equipamento"
        '
        'frmH6XCONFIG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(702, 540)
        Me.Controls.Add(Me.pnlCOPIAR_ABRIR)
        Me.Controls.Add(Me.pnlPROCESSANDO)
        Me.Controls.Add(Me.cmdABRIR)
        Me.Controls.Add(Me.tabCONFIGS)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnENVIAR)
        Me.Controls.Add(Me.btnRECEBER)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.PictureBox2)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmH6XCONFIG"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurações do Equipamento"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCONFIGS.ResumeLayout(False)
        Me.tbpPERIFERICOS.ResumeLayout(False)
        Me.tbpPERIFERICOS.PerformLayout()
        Me.pnlAVISO485.ResumeLayout(False)
        Me.tbcRELE.ResumeLayout(False)
        Me.tbpRELE1.ResumeLayout(False)
        Me.tbpRELE1.PerformLayout()
        CType(Me.nudTEMPOR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpRELE2.ResumeLayout(False)
        Me.tbpRELE2.PerformLayout()
        CType(Me.nudTEMPOR2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpACESSO.ResumeLayout(False)
        Me.tbpACESSO.PerformLayout()
        CType(Me.nudREVISTA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpAVANCADO.ResumeLayout(False)
        Me.tbpAVANCADO.PerformLayout()
        Me.pnlREGISTROSOFF.ResumeLayout(False)
        Me.pnlREGISTROSOFF.PerformLayout()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDIGITOS.ResumeLayout(False)
        Me.pnlDIGITOS.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpMENSAGEM_PADRAO.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tbpPADRAO.ResumeLayout(False)
        Me.tbpPADRAO.PerformLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpENTRADA.ResumeLayout(False)
        Me.tbpENTRADA.PerformLayout()
        CType(Me.nudMENSENTRADA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpSAIDA.ResumeLayout(False)
        Me.tbpSAIDA.PerformLayout()
        CType(Me.nudMENSSAIDA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPROCESSANDO.ResumeLayout(False)
        Me.pnlCOPIAR_ABRIR.ResumeLayout(False)
        Me.pnlCOPIAR_ABRIR.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
