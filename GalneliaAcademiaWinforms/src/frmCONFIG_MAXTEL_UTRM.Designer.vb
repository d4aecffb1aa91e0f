Partial Class frmCONFIG_MAXTEL_UTRM
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCONFIG_MAXTEL_UTRM))
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnABRIR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnENVIAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cboSENTIDO_LEITORA2 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.cboSENTIDO_LEITORA1 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.nudTEMPO_MENSAGEM = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cboLEITORA1 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboLEITORA2 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboAPLICATIVO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtMENSAGEM_INICIAL = New Galnelia.ControlsNet.secTEXT()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lnkIP5 = New System.Windows.Forms.LinkLabel()
        Me.lnkIP4 = New System.Windows.Forms.LinkLabel()
        Me.lnkIP3 = New System.Windows.Forms.LinkLabel()
        Me.lnkIP2 = New System.Windows.Forms.LinkLabel()
        Me.lnkIP1 = New System.Windows.Forms.LinkLabel()
        Me.lnkALTERAR_IP = New System.Windows.Forms.LinkLabel()
        Me.txtFILTRO_IP5 = New Galnelia.ControlsNet.secTEXT()
        Me.txtFILTRO_IP4 = New Galnelia.ControlsNet.secTEXT()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtFILTRO_IP3 = New Galnelia.ControlsNet.secTEXT()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFILTRO_IP2 = New Galnelia.ControlsNet.secTEXT()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFILTRO_IP1 = New Galnelia.ControlsNet.secTEXT()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtGATEWAY = New Galnelia.ControlsNet.secTEXT()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMASCARA_REDE = New Galnelia.ControlsNet.secTEXT()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtIP_SERVIDOR = New Galnelia.ControlsNet.secTEXT()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.cboPORTA_FLUXO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.nudTEMPO_PORTA = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboPORTA_CONFIG = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.nudTEMPO_PASSAGEM = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.nudANTI_PASSBACK = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cboCATRACA_POSICAO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboCATRACA_FLUXO_SAIDA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboCATRACA_FLUXO_ENTRADA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.chkTODAS_MSG = New System.Windows.Forms.CheckBox()
        Me.cmdMSG_PADRAO = New Galnelia.ControlsNet.secBOTAO()
        Me.btnENVIAR_MENSAGEM = New Galnelia.ControlsNet.secBOTAO()
        Me.txtMSG_LINHA2 = New Galnelia.ControlsNet.secTEXT()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cboTIPO_MENSAGEM = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtMSG_LINHA1 = New Galnelia.ControlsNet.secTEXT()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.pnlCOPIAR_ABRIR = New Galnelia.ControlsNet.secPANEL()
        Me.btnCOPIAR_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCOPIAR_CANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboOUTRASCFGS = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.pnlENVIANDO = New Galnelia.ControlsNet.secPANEL()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.pnlALTERAR_IP = New Galnelia.ControlsNet.secPANEL()
        Me.btnALTERAR_IP_CANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnALTERAR_IP_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtNOVO_IP = New Galnelia.ControlsNet.secTEXT()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.chkBROADCAST_AUTOMATICO = New System.Windows.Forms.CheckBox()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.nudTEMPO_MENSAGEM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.nudTEMPO_PORTA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.nudTEMPO_PASSAGEM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudANTI_PASSBACK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.pnlCOPIAR_ABRIR.SuspendLayout()
        Me.pnlENVIANDO.SuspendLayout()
        Me.pnlALTERAR_IP.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(50, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(260, 18)
        Me.Label11.TabIndex = 122
        Me.Label11.Text = "Configurações do Equipamento"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.iEQUIPS
        Me.PictureBox2.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 121
        Me.PictureBox2.TabStop = False
        '
        'btnABRIR
        '
        Me.btnABRIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnABRIR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnABRIR.FlatAppearance.BorderSize = 0
        Me.btnABRIR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnABRIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnABRIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABRIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnABRIR.Image = My.Resources.Resources.abrir
        Me.btnABRIR.Location = New System.Drawing.Point(319, 12)
        Me.btnABRIR.Name = "btnABRIR"
        Me.btnABRIR.Size = New System.Drawing.Size(104, 32)
        Me.btnABRIR.TabIndex = 3
        Me.btnABRIR.TabStop = False
        Me.btnABRIR.Text = "Abrir"
        Me.btnABRIR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnABRIR.UseVisualStyleBackColor = True
        '
        'btnENVIAR
        '
        Me.btnENVIAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnENVIAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnENVIAR.FlatAppearance.BorderSize = 0
        Me.btnENVIAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnENVIAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnENVIAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnENVIAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnENVIAR.Image = My.Resources.Resources.enviar
        Me.btnENVIAR.Location = New System.Drawing.Point(429, 12)
        Me.btnENVIAR.Name = "btnENVIAR"
        Me.btnENVIAR.Size = New System.Drawing.Size(104, 32)
        Me.btnENVIAR.TabIndex = 4
        Me.btnENVIAR.TabStop = False
        Me.btnENVIAR.Text = "Enviar"
        Me.btnENVIAR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnENVIAR.UseVisualStyleBackColor = True
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(102, 391)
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
        Me.btnCONCLUIR.Location = New System.Drawing.Point(12, 391)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 1
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(12, 60)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(521, 325)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cboSENTIDO_LEITORA2)
        Me.TabPage1.Controls.Add(Me.cboSENTIDO_LEITORA1)
        Me.TabPage1.Controls.Add(Me.nudTEMPO_MENSAGEM)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.cboLEITORA1)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.cboLEITORA2)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.cboAPLICATIVO)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.txtMENSAGEM_INICIAL)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(513, 299)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "Principal"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cboSENTIDO_LEITORA2
        '
        Me.cboSENTIDO_LEITORA2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSENTIDO_LEITORA2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSENTIDO_LEITORA2.FormattingEnabled = True
        Me.cboSENTIDO_LEITORA2.Items.AddRange(New Object() {"Desativado", "Entrada", "Saída", "Pergunta E/S"})
        Me.cboSENTIDO_LEITORA2.Location = New System.Drawing.Point(349, 146)
        Me.cboSENTIDO_LEITORA2.Name = "cboSENTIDO_LEITORA2"
        Me.cboSENTIDO_LEITORA2.Size = New System.Drawing.Size(109, 21)
        Me.cboSENTIDO_LEITORA2.TabIndex = 137
        '
        'cboSENTIDO_LEITORA1
        '
        Me.cboSENTIDO_LEITORA1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSENTIDO_LEITORA1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSENTIDO_LEITORA1.FormattingEnabled = True
        Me.cboSENTIDO_LEITORA1.Items.AddRange(New Object() {"Desativado", "Entrada", "Saída", "Pergunta E/S"})
        Me.cboSENTIDO_LEITORA1.Location = New System.Drawing.Point(349, 119)
        Me.cboSENTIDO_LEITORA1.Name = "cboSENTIDO_LEITORA1"
        Me.cboSENTIDO_LEITORA1.Size = New System.Drawing.Size(109, 21)
        Me.cboSENTIDO_LEITORA1.TabIndex = 136
        '
        'nudTEMPO_MENSAGEM
        '
        Me.nudTEMPO_MENSAGEM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEMPO_MENSAGEM.Location = New System.Drawing.Point(186, 244)
        Me.nudTEMPO_MENSAGEM.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.nudTEMPO_MENSAGEM.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTEMPO_MENSAGEM.Name = "nudTEMPO_MENSAGEM"
        Me.nudTEMPO_MENSAGEM.Size = New System.Drawing.Size(65, 21)
        Me.nudTEMPO_MENSAGEM.TabIndex = 134
        Me.nudTEMPO_MENSAGEM.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(43, 252)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(113, 13)
        Me.Label30.TabIndex = 135
        Me.Label30.Text = "Tempo Mensagens"
        '
        'cboLEITORA1
        '
        Me.cboLEITORA1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLEITORA1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboLEITORA1.FormattingEnabled = True
        Me.cboLEITORA1.Items.AddRange(New Object() {"Desativado", "Entrada", "Saída", "Pergunta E/S"})
        Me.cboLEITORA1.Location = New System.Drawing.Point(186, 119)
        Me.cboLEITORA1.Name = "cboLEITORA1"
        Me.cboLEITORA1.Size = New System.Drawing.Size(157, 21)
        Me.cboLEITORA1.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(43, 127)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(57, 13)
        Me.Label13.TabIndex = 130
        Me.Label13.Text = "Leitora 1"
        '
        'cboLEITORA2
        '
        Me.cboLEITORA2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLEITORA2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboLEITORA2.FormattingEnabled = True
        Me.cboLEITORA2.Items.AddRange(New Object() {"Desativado", "Entrada", "Saída", "Pergunta E/S"})
        Me.cboLEITORA2.Location = New System.Drawing.Point(186, 146)
        Me.cboLEITORA2.Name = "cboLEITORA2"
        Me.cboLEITORA2.Size = New System.Drawing.Size(157, 21)
        Me.cboLEITORA2.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(43, 154)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 13)
        Me.Label12.TabIndex = 128
        Me.Label12.Text = "Leitora 2"
        '
        'cboAPLICATIVO
        '
        Me.cboAPLICATIVO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAPLICATIVO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboAPLICATIVO.FormattingEnabled = True
        Me.cboAPLICATIVO.Items.AddRange(New Object() {"Desativado", "Entrada", "Saída", "Pergunta E/S"})
        Me.cboAPLICATIVO.Location = New System.Drawing.Point(186, 31)
        Me.cboAPLICATIVO.Name = "cboAPLICATIVO"
        Me.cboAPLICATIVO.Size = New System.Drawing.Size(197, 21)
        Me.cboAPLICATIVO.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(43, 39)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 13)
        Me.Label10.TabIndex = 126
        Me.Label10.Text = "Aplicativo"
        '
        'txtMENSAGEM_INICIAL
        '
        Me.txtMENSAGEM_INICIAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMENSAGEM_INICIAL.Location = New System.Drawing.Point(186, 197)
        Me.txtMENSAGEM_INICIAL.MaxLength = 11
        Me.txtMENSAGEM_INICIAL.Name = "txtMENSAGEM_INICIAL"
        Me.txtMENSAGEM_INICIAL.Size = New System.Drawing.Size(143, 21)
        Me.txtMENSAGEM_INICIAL.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(43, 205)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(106, 13)
        Me.Label9.TabIndex = 123
        Me.Label9.Text = "Mensagem Inicial"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chkBROADCAST_AUTOMATICO)
        Me.TabPage2.Controls.Add(Me.LinkLabel1)
        Me.TabPage2.Controls.Add(Me.lnkIP5)
        Me.TabPage2.Controls.Add(Me.lnkIP4)
        Me.TabPage2.Controls.Add(Me.lnkIP3)
        Me.TabPage2.Controls.Add(Me.lnkIP2)
        Me.TabPage2.Controls.Add(Me.lnkIP1)
        Me.TabPage2.Controls.Add(Me.lnkALTERAR_IP)
        Me.TabPage2.Controls.Add(Me.txtFILTRO_IP5)
        Me.TabPage2.Controls.Add(Me.txtFILTRO_IP4)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.txtFILTRO_IP3)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.txtFILTRO_IP2)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.txtFILTRO_IP1)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.txtGATEWAY)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.txtMASCARA_REDE)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.txtIP_SERVIDOR)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(513, 299)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Rede"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(345, 173)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(79, 13)
        Me.LinkLabel1.TabIndex = 136
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Usar IP local"
        '
        'lnkIP5
        '
        Me.lnkIP5.AutoSize = True
        Me.lnkIP5.Location = New System.Drawing.Point(345, 133)
        Me.lnkIP5.Name = "lnkIP5"
        Me.lnkIP5.Size = New System.Drawing.Size(79, 13)
        Me.lnkIP5.TabIndex = 135
        Me.lnkIP5.TabStop = True
        Me.lnkIP5.Text = "Usar IP local"
        '
        'lnkIP4
        '
        Me.lnkIP4.AutoSize = True
        Me.lnkIP4.Location = New System.Drawing.Point(345, 106)
        Me.lnkIP4.Name = "lnkIP4"
        Me.lnkIP4.Size = New System.Drawing.Size(79, 13)
        Me.lnkIP4.TabIndex = 134
        Me.lnkIP4.TabStop = True
        Me.lnkIP4.Text = "Usar IP local"
        '
        'lnkIP3
        '
        Me.lnkIP3.AutoSize = True
        Me.lnkIP3.Location = New System.Drawing.Point(345, 79)
        Me.lnkIP3.Name = "lnkIP3"
        Me.lnkIP3.Size = New System.Drawing.Size(79, 13)
        Me.lnkIP3.TabIndex = 133
        Me.lnkIP3.TabStop = True
        Me.lnkIP3.Text = "Usar IP local"
        '
        'lnkIP2
        '
        Me.lnkIP2.AutoSize = True
        Me.lnkIP2.Location = New System.Drawing.Point(345, 52)
        Me.lnkIP2.Name = "lnkIP2"
        Me.lnkIP2.Size = New System.Drawing.Size(79, 13)
        Me.lnkIP2.TabIndex = 132
        Me.lnkIP2.TabStop = True
        Me.lnkIP2.Text = "Usar IP local"
        '
        'lnkIP1
        '
        Me.lnkIP1.AutoSize = True
        Me.lnkIP1.Location = New System.Drawing.Point(345, 25)
        Me.lnkIP1.Name = "lnkIP1"
        Me.lnkIP1.Size = New System.Drawing.Size(79, 13)
        Me.lnkIP1.TabIndex = 131
        Me.lnkIP1.TabStop = True
        Me.lnkIP1.Text = "Usar IP local"
        '
        'lnkALTERAR_IP
        '
        Me.lnkALTERAR_IP.AutoSize = True
        Me.lnkALTERAR_IP.Location = New System.Drawing.Point(175, 275)
        Me.lnkALTERAR_IP.Name = "lnkALTERAR_IP"
        Me.lnkALTERAR_IP.Size = New System.Drawing.Size(158, 13)
        Me.lnkALTERAR_IP.TabIndex = 130
        Me.lnkALTERAR_IP.TabStop = True
        Me.lnkALTERAR_IP.Text = "Alterar IP do equipamento"
        '
        'txtFILTRO_IP5
        '
        Me.txtFILTRO_IP5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFILTRO_IP5.Location = New System.Drawing.Point(178, 125)
        Me.txtFILTRO_IP5.MaxLength = 15
        Me.txtFILTRO_IP5.Name = "txtFILTRO_IP5"
        Me.txtFILTRO_IP5.Size = New System.Drawing.Size(161, 21)
        Me.txtFILTRO_IP5.TabIndex = 4
        '
        'txtFILTRO_IP4
        '
        Me.txtFILTRO_IP4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFILTRO_IP4.Location = New System.Drawing.Point(178, 98)
        Me.txtFILTRO_IP4.MaxLength = 15
        Me.txtFILTRO_IP4.Name = "txtFILTRO_IP4"
        Me.txtFILTRO_IP4.Size = New System.Drawing.Size(161, 21)
        Me.txtFILTRO_IP4.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(35, 133)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 129
        Me.Label7.Text = "Filtro IP 5"
        '
        'txtFILTRO_IP3
        '
        Me.txtFILTRO_IP3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFILTRO_IP3.Location = New System.Drawing.Point(178, 71)
        Me.txtFILTRO_IP3.MaxLength = 15
        Me.txtFILTRO_IP3.Name = "txtFILTRO_IP3"
        Me.txtFILTRO_IP3.Size = New System.Drawing.Size(161, 21)
        Me.txtFILTRO_IP3.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(35, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.TabIndex = 127
        Me.Label5.Text = "Filtro IP 4"
        '
        'txtFILTRO_IP2
        '
        Me.txtFILTRO_IP2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFILTRO_IP2.Location = New System.Drawing.Point(178, 44)
        Me.txtFILTRO_IP2.MaxLength = 15
        Me.txtFILTRO_IP2.Name = "txtFILTRO_IP2"
        Me.txtFILTRO_IP2.Size = New System.Drawing.Size(161, 21)
        Me.txtFILTRO_IP2.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(35, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 125
        Me.Label6.Text = "Filtro IP 3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(35, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 123
        Me.Label4.Text = "Filtro IP 2"
        '
        'txtFILTRO_IP1
        '
        Me.txtFILTRO_IP1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFILTRO_IP1.Location = New System.Drawing.Point(178, 17)
        Me.txtFILTRO_IP1.MaxLength = 15
        Me.txtFILTRO_IP1.Name = "txtFILTRO_IP1"
        Me.txtFILTRO_IP1.Size = New System.Drawing.Size(161, 21)
        Me.txtFILTRO_IP1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(35, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 121
        Me.Label3.Text = "Filtro IP 1"
        '
        'txtGATEWAY
        '
        Me.txtGATEWAY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtGATEWAY.Location = New System.Drawing.Point(178, 242)
        Me.txtGATEWAY.MaxLength = 15
        Me.txtGATEWAY.Name = "txtGATEWAY"
        Me.txtGATEWAY.Size = New System.Drawing.Size(161, 21)
        Me.txtGATEWAY.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(35, 250)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 119
        Me.Label2.Text = "Gateway"
        '
        'txtMASCARA_REDE
        '
        Me.txtMASCARA_REDE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMASCARA_REDE.Location = New System.Drawing.Point(178, 215)
        Me.txtMASCARA_REDE.MaxLength = 15
        Me.txtMASCARA_REDE.Name = "txtMASCARA_REDE"
        Me.txtMASCARA_REDE.Size = New System.Drawing.Size(161, 21)
        Me.txtMASCARA_REDE.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(35, 223)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 13)
        Me.Label1.TabIndex = 117
        Me.Label1.Text = "Máscara de Rede"
        '
        'txtIP_SERVIDOR
        '
        Me.txtIP_SERVIDOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtIP_SERVIDOR.Location = New System.Drawing.Point(178, 165)
        Me.txtIP_SERVIDOR.MaxLength = 15
        Me.txtIP_SERVIDOR.Name = "txtIP_SERVIDOR"
        Me.txtIP_SERVIDOR.Size = New System.Drawing.Size(161, 21)
        Me.txtIP_SERVIDOR.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(35, 173)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 13)
        Me.Label8.TabIndex = 115
        Me.Label8.Text = "IP do Servidor"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.cboPORTA_FLUXO)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.nudTEMPO_PORTA)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.cboPORTA_CONFIG)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(513, 299)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Porta"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'cboPORTA_FLUXO
        '
        Me.cboPORTA_FLUXO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPORTA_FLUXO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPORTA_FLUXO.FormattingEnabled = True
        Me.cboPORTA_FLUXO.Items.AddRange(New Object() {"Desativado", "Entrada", "Saída", "Pergunta E/S"})
        Me.cboPORTA_FLUXO.Location = New System.Drawing.Point(197, 121)
        Me.cboPORTA_FLUXO.Name = "cboPORTA_FLUXO"
        Me.cboPORTA_FLUXO.Size = New System.Drawing.Size(248, 21)
        Me.cboPORTA_FLUXO.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(54, 129)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(37, 13)
        Me.Label21.TabIndex = 132
        Me.Label21.Text = "Fluxo"
        '
        'nudTEMPO_PORTA
        '
        Me.nudTEMPO_PORTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEMPO_PORTA.Location = New System.Drawing.Point(197, 178)
        Me.nudTEMPO_PORTA.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.nudTEMPO_PORTA.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTEMPO_PORTA.Name = "nudTEMPO_PORTA"
        Me.nudTEMPO_PORTA.Size = New System.Drawing.Size(65, 21)
        Me.nudTEMPO_PORTA.TabIndex = 2
        Me.nudTEMPO_PORTA.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(54, 186)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(124, 13)
        Me.Label15.TabIndex = 129
        Me.Label15.Text = "Tempo Acionamento"
        '
        'cboPORTA_CONFIG
        '
        Me.cboPORTA_CONFIG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPORTA_CONFIG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPORTA_CONFIG.FormattingEnabled = True
        Me.cboPORTA_CONFIG.Items.AddRange(New Object() {"Desativado", "Entrada", "Saída", "Pergunta E/S"})
        Me.cboPORTA_CONFIG.Location = New System.Drawing.Point(197, 64)
        Me.cboPORTA_CONFIG.Name = "cboPORTA_CONFIG"
        Me.cboPORTA_CONFIG.Size = New System.Drawing.Size(248, 21)
        Me.cboPORTA_CONFIG.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(54, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(83, 13)
        Me.Label14.TabIndex = 128
        Me.Label14.Text = "Configuração"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.nudTEMPO_PASSAGEM)
        Me.TabPage4.Controls.Add(Me.Label20)
        Me.TabPage4.Controls.Add(Me.nudANTI_PASSBACK)
        Me.TabPage4.Controls.Add(Me.Label19)
        Me.TabPage4.Controls.Add(Me.cboCATRACA_POSICAO)
        Me.TabPage4.Controls.Add(Me.Label18)
        Me.TabPage4.Controls.Add(Me.cboCATRACA_FLUXO_SAIDA)
        Me.TabPage4.Controls.Add(Me.Label17)
        Me.TabPage4.Controls.Add(Me.cboCATRACA_FLUXO_ENTRADA)
        Me.TabPage4.Controls.Add(Me.Label16)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(513, 299)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "Catraca"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'nudTEMPO_PASSAGEM
        '
        Me.nudTEMPO_PASSAGEM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEMPO_PASSAGEM.Location = New System.Drawing.Point(177, 219)
        Me.nudTEMPO_PASSAGEM.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.nudTEMPO_PASSAGEM.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTEMPO_PASSAGEM.Name = "nudTEMPO_PASSAGEM"
        Me.nudTEMPO_PASSAGEM.Size = New System.Drawing.Size(65, 21)
        Me.nudTEMPO_PASSAGEM.TabIndex = 4
        Me.nudTEMPO_PASSAGEM.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(34, 227)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(108, 13)
        Me.Label20.TabIndex = 135
        Me.Label20.Text = "Tempo Passagem"
        '
        'nudANTI_PASSBACK
        '
        Me.nudANTI_PASSBACK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudANTI_PASSBACK.Location = New System.Drawing.Point(177, 192)
        Me.nudANTI_PASSBACK.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.nudANTI_PASSBACK.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudANTI_PASSBACK.Name = "nudANTI_PASSBACK"
        Me.nudANTI_PASSBACK.Size = New System.Drawing.Size(65, 21)
        Me.nudANTI_PASSBACK.TabIndex = 3
        Me.nudANTI_PASSBACK.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(34, 200)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(129, 13)
        Me.Label19.TabIndex = 133
        Me.Label19.Text = "Tempo Anti Passback"
        '
        'cboCATRACA_POSICAO
        '
        Me.cboCATRACA_POSICAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCATRACA_POSICAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCATRACA_POSICAO.FormattingEnabled = True
        Me.cboCATRACA_POSICAO.Items.AddRange(New Object() {"Desativado", "Entrada", "Saída", "Pergunta E/S"})
        Me.cboCATRACA_POSICAO.Location = New System.Drawing.Point(177, 130)
        Me.cboCATRACA_POSICAO.Name = "cboCATRACA_POSICAO"
        Me.cboCATRACA_POSICAO.Size = New System.Drawing.Size(171, 21)
        Me.cboCATRACA_POSICAO.TabIndex = 2
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(34, 138)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(50, 13)
        Me.Label18.TabIndex = 131
        Me.Label18.Text = "Posição"
        '
        'cboCATRACA_FLUXO_SAIDA
        '
        Me.cboCATRACA_FLUXO_SAIDA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCATRACA_FLUXO_SAIDA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCATRACA_FLUXO_SAIDA.FormattingEnabled = True
        Me.cboCATRACA_FLUXO_SAIDA.Items.AddRange(New Object() {"Desativado", "Entrada", "Saída", "Pergunta E/S"})
        Me.cboCATRACA_FLUXO_SAIDA.Location = New System.Drawing.Point(177, 71)
        Me.cboCATRACA_FLUXO_SAIDA.Name = "cboCATRACA_FLUXO_SAIDA"
        Me.cboCATRACA_FLUXO_SAIDA.Size = New System.Drawing.Size(171, 21)
        Me.cboCATRACA_FLUXO_SAIDA.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(34, 79)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(73, 13)
        Me.Label17.TabIndex = 129
        Me.Label17.Text = "Fluxo Saída"
        '
        'cboCATRACA_FLUXO_ENTRADA
        '
        Me.cboCATRACA_FLUXO_ENTRADA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCATRACA_FLUXO_ENTRADA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCATRACA_FLUXO_ENTRADA.FormattingEnabled = True
        Me.cboCATRACA_FLUXO_ENTRADA.Items.AddRange(New Object() {"Desativado", "Entrada", "Saída", "Pergunta E/S"})
        Me.cboCATRACA_FLUXO_ENTRADA.Location = New System.Drawing.Point(177, 44)
        Me.cboCATRACA_FLUXO_ENTRADA.Name = "cboCATRACA_FLUXO_ENTRADA"
        Me.cboCATRACA_FLUXO_ENTRADA.Size = New System.Drawing.Size(171, 21)
        Me.cboCATRACA_FLUXO_ENTRADA.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(34, 52)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(85, 13)
        Me.Label16.TabIndex = 127
        Me.Label16.Text = "Fluxo Entrada"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.chkTODAS_MSG)
        Me.TabPage5.Controls.Add(Me.cmdMSG_PADRAO)
        Me.TabPage5.Controls.Add(Me.btnENVIAR_MENSAGEM)
        Me.TabPage5.Controls.Add(Me.txtMSG_LINHA2)
        Me.TabPage5.Controls.Add(Me.Label29)
        Me.TabPage5.Controls.Add(Me.cboTIPO_MENSAGEM)
        Me.TabPage5.Controls.Add(Me.Label27)
        Me.TabPage5.Controls.Add(Me.txtMSG_LINHA1)
        Me.TabPage5.Controls.Add(Me.Label28)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(513, 299)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Mensagens"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'chkTODAS_MSG
        '
        Me.chkTODAS_MSG.AutoSize = True
        Me.chkTODAS_MSG.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTODAS_MSG.Location = New System.Drawing.Point(180, 155)
        Me.chkTODAS_MSG.Name = "chkTODAS_MSG"
        Me.chkTODAS_MSG.Size = New System.Drawing.Size(183, 17)
        Me.chkTODAS_MSG.TabIndex = 135
        Me.chkTODAS_MSG.TabStop = False
        Me.chkTODAS_MSG.Text = "Enviar todas as mensagens"
        Me.chkTODAS_MSG.UseVisualStyleBackColor = True
        '
        'cmdMSG_PADRAO
        '
        Me.cmdMSG_PADRAO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdMSG_PADRAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMSG_PADRAO.Location = New System.Drawing.Point(376, 69)
        Me.cmdMSG_PADRAO.Name = "cmdMSG_PADRAO"
        Me.cmdMSG_PADRAO.Size = New System.Drawing.Size(125, 20)
        Me.cmdMSG_PADRAO.TabIndex = 134
        Me.cmdMSG_PADRAO.Text = "Restaurar padrões"
        Me.cmdMSG_PADRAO.UseVisualStyleBackColor = True
        '
        'btnENVIAR_MENSAGEM
        '
        Me.btnENVIAR_MENSAGEM.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnENVIAR_MENSAGEM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnENVIAR_MENSAGEM.Location = New System.Drawing.Point(180, 180)
        Me.btnENVIAR_MENSAGEM.Name = "btnENVIAR_MENSAGEM"
        Me.btnENVIAR_MENSAGEM.Size = New System.Drawing.Size(84, 20)
        Me.btnENVIAR_MENSAGEM.TabIndex = 133
        Me.btnENVIAR_MENSAGEM.Text = "Enviar"
        Me.btnENVIAR_MENSAGEM.UseVisualStyleBackColor = True
        '
        'txtMSG_LINHA2
        '
        Me.txtMSG_LINHA2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMSG_LINHA2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMSG_LINHA2.Location = New System.Drawing.Point(180, 123)
        Me.txtMSG_LINHA2.MaxLength = 16
        Me.txtMSG_LINHA2.Name = "txtMSG_LINHA2"
        Me.txtMSG_LINHA2.Size = New System.Drawing.Size(186, 20)
        Me.txtMSG_LINHA2.TabIndex = 131
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(37, 131)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(113, 13)
        Me.Label29.TabIndex = 132
        Me.Label29.Text = "Mensagem Linha 2"
        '
        'cboTIPO_MENSAGEM
        '
        Me.cboTIPO_MENSAGEM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_MENSAGEM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_MENSAGEM.FormattingEnabled = True
        Me.cboTIPO_MENSAGEM.Items.AddRange(New Object() {"Desativado", "Entrada", "Saída", "Pergunta E/S"})
        Me.cboTIPO_MENSAGEM.Location = New System.Drawing.Point(180, 70)
        Me.cboTIPO_MENSAGEM.Name = "cboTIPO_MENSAGEM"
        Me.cboTIPO_MENSAGEM.Size = New System.Drawing.Size(186, 21)
        Me.cboTIPO_MENSAGEM.TabIndex = 127
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(37, 78)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(114, 13)
        Me.Label27.TabIndex = 130
        Me.Label27.Text = "Tipo de Mensagem"
        '
        'txtMSG_LINHA1
        '
        Me.txtMSG_LINHA1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMSG_LINHA1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMSG_LINHA1.Location = New System.Drawing.Point(180, 97)
        Me.txtMSG_LINHA1.MaxLength = 16
        Me.txtMSG_LINHA1.Name = "txtMSG_LINHA1"
        Me.txtMSG_LINHA1.Size = New System.Drawing.Size(186, 20)
        Me.txtMSG_LINHA1.TabIndex = 128
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(37, 105)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(113, 13)
        Me.Label28.TabIndex = 129
        Me.Label28.Text = "Mensagem Linha 1"
        '
        'pnlCOPIAR_ABRIR
        '
        Me.pnlCOPIAR_ABRIR.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.btnCOPIAR_OK)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.btnCOPIAR_CANCELAR)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.Label22)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.cboOUTRASCFGS)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.Label23)
        Me.pnlCOPIAR_ABRIR.Location = New System.Drawing.Point(535, 26)
        Me.pnlCOPIAR_ABRIR.Name = "pnlCOPIAR_ABRIR"
        Me.pnlCOPIAR_ABRIR.Size = New System.Drawing.Size(333, 124)
        Me.pnlCOPIAR_ABRIR.TabIndex = 177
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
        'btnCOPIAR_CANCELAR
        '
        Me.btnCOPIAR_CANCELAR.Location = New System.Drawing.Point(226, 93)
        Me.btnCOPIAR_CANCELAR.Name = "btnCOPIAR_CANCELAR"
        Me.btnCOPIAR_CANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCOPIAR_CANCELAR.TabIndex = 15
        Me.btnCOPIAR_CANCELAR.Text = "Cancelar"
        Me.btnCOPIAR_CANCELAR.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(22, 40)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(81, 13)
        Me.Label22.TabIndex = 14
        Me.Label22.Text = "Equipamento"
        '
        'cboOUTRASCFGS
        '
        Me.cboOUTRASCFGS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOUTRASCFGS.FormattingEnabled = True
        Me.cboOUTRASCFGS.Location = New System.Drawing.Point(23, 56)
        Me.cboOUTRASCFGS.Name = "cboOUTRASCFGS"
        Me.cboOUTRASCFGS.Size = New System.Drawing.Size(266, 21)
        Me.cboOUTRASCFGS.TabIndex = 13
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(3, 12)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(299, 22)
        Me.Label23.TabIndex = 12
        Me.Label23.Text = "Abrir configurações de outro equipamento"
        '
        'pnlENVIANDO
        '
        Me.pnlENVIANDO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlENVIANDO.Controls.Add(Me.ProgressBar1)
        Me.pnlENVIANDO.Controls.Add(Me.Label25)
        Me.pnlENVIANDO.Location = New System.Drawing.Point(535, 175)
        Me.pnlENVIANDO.Name = "pnlENVIANDO"
        Me.pnlENVIANDO.Size = New System.Drawing.Size(294, 98)
        Me.pnlENVIANDO.TabIndex = 178
        Me.pnlENVIANDO.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(21, 51)
        Me.ProgressBar1.MarqueeAnimationSpeed = 50
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(250, 19)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 13
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(3, 7)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(288, 48)
        Me.Label25.TabIndex = 12
        Me.Label25.Text = "Enviando configurações"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlALTERAR_IP
        '
        Me.pnlALTERAR_IP.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlALTERAR_IP.Controls.Add(Me.btnALTERAR_IP_CANCELAR)
        Me.pnlALTERAR_IP.Controls.Add(Me.btnALTERAR_IP_OK)
        Me.pnlALTERAR_IP.Controls.Add(Me.Label26)
        Me.pnlALTERAR_IP.Controls.Add(Me.txtNOVO_IP)
        Me.pnlALTERAR_IP.Controls.Add(Me.Label24)
        Me.pnlALTERAR_IP.Location = New System.Drawing.Point(535, 283)
        Me.pnlALTERAR_IP.Name = "pnlALTERAR_IP"
        Me.pnlALTERAR_IP.Size = New System.Drawing.Size(282, 115)
        Me.pnlALTERAR_IP.TabIndex = 179
        Me.pnlALTERAR_IP.Visible = False
        '
        'btnALTERAR_IP_CANCELAR
        '
        Me.btnALTERAR_IP_CANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnALTERAR_IP_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnALTERAR_IP_CANCELAR.Location = New System.Drawing.Point(105, 81)
        Me.btnALTERAR_IP_CANCELAR.Name = "btnALTERAR_IP_CANCELAR"
        Me.btnALTERAR_IP_CANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnALTERAR_IP_CANCELAR.TabIndex = 120
        Me.btnALTERAR_IP_CANCELAR.Text = "Cancelar"
        Me.btnALTERAR_IP_CANCELAR.UseVisualStyleBackColor = True
        '
        'btnALTERAR_IP_OK
        '
        Me.btnALTERAR_IP_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnALTERAR_IP_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnALTERAR_IP_OK.Location = New System.Drawing.Point(15, 81)
        Me.btnALTERAR_IP_OK.Name = "btnALTERAR_IP_OK"
        Me.btnALTERAR_IP_OK.Size = New System.Drawing.Size(84, 20)
        Me.btnALTERAR_IP_OK.TabIndex = 119
        Me.btnALTERAR_IP_OK.Text = "Concluir"
        Me.btnALTERAR_IP_OK.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(12, 11)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(180, 13)
        Me.Label26.TabIndex = 118
        Me.Label26.Text = "Alterar IP do equipamento"
        '
        'txtNOVO_IP
        '
        Me.txtNOVO_IP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOVO_IP.Location = New System.Drawing.Point(105, 40)
        Me.txtNOVO_IP.MaxLength = 15
        Me.txtNOVO_IP.Name = "txtNOVO_IP"
        Me.txtNOVO_IP.Size = New System.Drawing.Size(161, 21)
        Me.txtNOVO_IP.TabIndex = 116
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(12, 48)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(52, 13)
        Me.Label24.TabIndex = 117
        Me.Label24.Text = "Novo IP"
        '
        'chkBROADCAST_AUTOMATICO
        '
        Me.chkBROADCAST_AUTOMATICO.AutoSize = True
        Me.chkBROADCAST_AUTOMATICO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBROADCAST_AUTOMATICO.Location = New System.Drawing.Point(178, 192)
        Me.chkBROADCAST_AUTOMATICO.Name = "chkBROADCAST_AUTOMATICO"
        Me.chkBROADCAST_AUTOMATICO.Size = New System.Drawing.Size(150, 17)
        Me.chkBROADCAST_AUTOMATICO.TabIndex = 137
        Me.chkBROADCAST_AUTOMATICO.TabStop = False
        Me.chkBROADCAST_AUTOMATICO.Text = "Broadcast automático"
        Me.chkBROADCAST_AUTOMATICO.UseVisualStyleBackColor = True
        '
        'frmCONFIG_MAXTEL_UTRM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(545, 423)
        Me.Controls.Add(Me.pnlALTERAR_IP)
        Me.Controls.Add(Me.pnlENVIANDO)
        Me.Controls.Add(Me.pnlCOPIAR_ABRIR)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.btnABRIR)
        Me.Controls.Add(Me.btnENVIAR)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.PictureBox2)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCONFIG_MAXTEL_UTRM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurações"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.nudTEMPO_MENSAGEM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.nudTEMPO_PORTA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.nudTEMPO_PASSAGEM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudANTI_PASSBACK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.pnlCOPIAR_ABRIR.ResumeLayout(False)
        Me.pnlCOPIAR_ABRIR.PerformLayout()
        Me.pnlENVIANDO.ResumeLayout(False)
        Me.pnlALTERAR_IP.ResumeLayout(False)
        Me.pnlALTERAR_IP.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
