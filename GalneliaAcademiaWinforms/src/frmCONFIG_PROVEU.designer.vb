Partial Class frmCONFIG_PROVEU
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCONFIG_PROVEU))
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.tcCONFIGS = New System.Windows.Forms.TabControl
        Me.tabGERAL = New System.Windows.Forms.TabPage
        Me.chkREMOTO = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtPORTA = New Galnelia.ControlsNet.secTEXT
        Me.nudTEMPOACESSOLIBERADO = New System.Windows.Forms.NumericUpDown
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.cboAPOSLIBERAR = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboMEMORIACHEIA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label11 = New System.Windows.Forms.Label
        Me.cboMANTERBRACOLIBERADO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label14 = New System.Windows.Forms.Label
        Me.cboGRAVARREGISTROS = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboLIBERARUSUARIOS = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboSENTIDOCATRACA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.chkOCULTARDIGITOSTECLADO = New System.Windows.Forms.CheckBox
        Me.chkMODOBIOMETRIA = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkLISTACADASTRAL = New System.Windows.Forms.CheckBox
        Me.chkHABILITADIGITACAO = New System.Windows.Forms.CheckBox
        Me.cboEXIGEBIOMETRIA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.nudTIMEOUTLIBERACAO = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtSenhaEquipamento = New Galnelia.ControlsNet.secTEXT
        Me.tabCRACHA = New System.Windows.Forms.TabPage
        Me.lnkMASCARA = New System.Windows.Forms.LinkLabel
        Me.Label18 = New System.Windows.Forms.Label
        Me.cboDIGITOVERIFICADOR = New Galnelia.ControlsNet.secCOMBOBOX
        Me.chkVALIDAQUANTIDADEDIGITOS = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboTIPOCODIGOCRACHA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboTIPOLEITORA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.nudNUMERODIGITOS = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.tabHORARIO_VERAO = New System.Windows.Forms.TabPage
        Me.chkUSARHORARIOVERAO = New System.Windows.Forms.CheckBox
        Me.btnDATA_FIM = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnDATA_INICIO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.mskDATA_INI = New Galnelia.ControlsNet.secMASKED
        Me.mskDATA_FIM = New Galnelia.ControlsNet.secMASKED
        Me.tabPERIFERICOS = New System.Windows.Forms.TabPage
        Me.cboBIOMETRIA2 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label17 = New System.Windows.Forms.Label
        Me.cboTIPOTECLADO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblTECLADO = New System.Windows.Forms.Label
        Me.cboBIOMETRIA1 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label38 = New System.Windows.Forms.Label
        Me.cboTIPOLEITORA2 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label47 = New System.Windows.Forms.Label
        Me.cboTIPOLEITORA1 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblLEITORA1 = New System.Windows.Forms.Label
        Me.pnlMASCARA = New Galnelia.ControlsNet.secPANEL
        Me.txtEXEMPLO = New Galnelia.ControlsNet.secTEXT
        Me.txtBARRAS = New Galnelia.ControlsNet.secTEXT
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label23 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblValorPadrao = New System.Windows.Forms.LinkLabel
        Me.txtDIGITO16 = New Galnelia.ControlsNet.secTEXT
        Me.txtDIGITO15 = New Galnelia.ControlsNet.secTEXT
        Me.txtDIGITO14 = New Galnelia.ControlsNet.secTEXT
        Me.txtDIGITO13 = New Galnelia.ControlsNet.secTEXT
        Me.txtDIGITO12 = New Galnelia.ControlsNet.secTEXT
        Me.txtDIGITO11 = New Galnelia.ControlsNet.secTEXT
        Me.txtDIGITO10 = New Galnelia.ControlsNet.secTEXT
        Me.txtDIGITO9 = New Galnelia.ControlsNet.secTEXT
        Me.txtDIGITO8 = New Galnelia.ControlsNet.secTEXT
        Me.txtDIGITO7 = New Galnelia.ControlsNet.secTEXT
        Me.txtDIGITO6 = New Galnelia.ControlsNet.secTEXT
        Me.txtDIGITO5 = New Galnelia.ControlsNet.secTEXT
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtDIGITO4 = New Galnelia.ControlsNet.secTEXT
        Me.txtDIGITO3 = New Galnelia.ControlsNet.secTEXT
        Me.txtDIGITO2 = New Galnelia.ControlsNet.secTEXT
        Me.txtDIGITO1 = New Galnelia.ControlsNet.secTEXT
        Me.btnFECHAR_AVISO_PRIMEIRA_VEZ = New Galnelia.ControlsNet.secBOTAO
        Me.mc = New System.Windows.Forms.MonthCalendar
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcCONFIGS.SuspendLayout()
        Me.tabGERAL.SuspendLayout()
        CType(Me.nudTEMPOACESSOLIBERADO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTIMEOUTLIBERACAO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCRACHA.SuspendLayout()
        CType(Me.nudNUMERODIGITOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabHORARIO_VERAO.SuspendLayout()
        Me.tabPERIFERICOS.SuspendLayout()
        Me.pnlMASCARA.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 18)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Configurações do Equipamento"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iEQUIPS
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 35
        Me.PictureBox1.TabStop = False
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(111, 544)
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
        Me.btnCONCLUIR.Location = New System.Drawing.Point(21, 544)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 1
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'tcCONFIGS
        '
        Me.tcCONFIGS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcCONFIGS.Controls.Add(Me.tabGERAL)
        Me.tcCONFIGS.Controls.Add(Me.tabCRACHA)
        Me.tcCONFIGS.Controls.Add(Me.tabHORARIO_VERAO)
        Me.tcCONFIGS.Controls.Add(Me.tabPERIFERICOS)
        Me.tcCONFIGS.Location = New System.Drawing.Point(12, 59)
        Me.tcCONFIGS.Name = "tcCONFIGS"
        Me.tcCONFIGS.SelectedIndex = 0
        Me.tcCONFIGS.Size = New System.Drawing.Size(564, 472)
        Me.tcCONFIGS.TabIndex = 0
        '
        'tabGERAL
        '
        Me.tabGERAL.Controls.Add(Me.chkREMOTO)
        Me.tabGERAL.Controls.Add(Me.Label19)
        Me.tabGERAL.Controls.Add(Me.txtPORTA)
        Me.tabGERAL.Controls.Add(Me.nudTEMPOACESSOLIBERADO)
        Me.tabGERAL.Controls.Add(Me.Label20)
        Me.tabGERAL.Controls.Add(Me.Label16)
        Me.tabGERAL.Controls.Add(Me.cboAPOSLIBERAR)
        Me.tabGERAL.Controls.Add(Me.Label13)
        Me.tabGERAL.Controls.Add(Me.cboMEMORIACHEIA)
        Me.tabGERAL.Controls.Add(Me.Label11)
        Me.tabGERAL.Controls.Add(Me.cboMANTERBRACOLIBERADO)
        Me.tabGERAL.Controls.Add(Me.Label14)
        Me.tabGERAL.Controls.Add(Me.cboGRAVARREGISTROS)
        Me.tabGERAL.Controls.Add(Me.Label8)
        Me.tabGERAL.Controls.Add(Me.cboLIBERARUSUARIOS)
        Me.tabGERAL.Controls.Add(Me.Label3)
        Me.tabGERAL.Controls.Add(Me.cboSENTIDOCATRACA)
        Me.tabGERAL.Controls.Add(Me.chkOCULTARDIGITOSTECLADO)
        Me.tabGERAL.Controls.Add(Me.chkMODOBIOMETRIA)
        Me.tabGERAL.Controls.Add(Me.Label2)
        Me.tabGERAL.Controls.Add(Me.chkLISTACADASTRAL)
        Me.tabGERAL.Controls.Add(Me.chkHABILITADIGITACAO)
        Me.tabGERAL.Controls.Add(Me.cboEXIGEBIOMETRIA)
        Me.tabGERAL.Controls.Add(Me.nudTIMEOUTLIBERACAO)
        Me.tabGERAL.Controls.Add(Me.Label10)
        Me.tabGERAL.Controls.Add(Me.Label9)
        Me.tabGERAL.Controls.Add(Me.txtSenhaEquipamento)
        Me.tabGERAL.Location = New System.Drawing.Point(4, 22)
        Me.tabGERAL.Name = "tabGERAL"
        Me.tabGERAL.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGERAL.Size = New System.Drawing.Size(556, 446)
        Me.tabGERAL.TabIndex = 1
        Me.tabGERAL.Text = "Geral"
        Me.tabGERAL.UseVisualStyleBackColor = True
        '
        'chkREMOTO
        '
        Me.chkREMOTO.AutoSize = True
        Me.chkREMOTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkREMOTO.Location = New System.Drawing.Point(498, 292)
        Me.chkREMOTO.Name = "chkREMOTO"
        Me.chkREMOTO.Size = New System.Drawing.Size(208, 17)
        Me.chkREMOTO.TabIndex = 9
        Me.chkREMOTO.Text = "Reconhecimento Remoto Digital"
        Me.chkREMOTO.UseVisualStyleBackColor = True
        Me.chkREMOTO.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(40, 40)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(180, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Porta de Comunicação TCP-IP"
        '
        'txtPORTA
        '
        Me.txtPORTA.BackColor = System.Drawing.SystemColors.Window
        Me.txtPORTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPORTA.Location = New System.Drawing.Point(243, 32)
        Me.txtPORTA.MaxLength = 5
        Me.txtPORTA.Name = "txtPORTA"
        Me.txtPORTA.Size = New System.Drawing.Size(78, 21)
        Me.txtPORTA.TabIndex = 1
        '
        'nudTEMPOACESSOLIBERADO
        '
        Me.nudTEMPOACESSOLIBERADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEMPOACESSOLIBERADO.Location = New System.Drawing.Point(243, 395)
        Me.nudTEMPOACESSOLIBERADO.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudTEMPOACESSOLIBERADO.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTEMPOACESSOLIBERADO.Name = "nudTEMPOACESSOLIBERADO"
        Me.nudTEMPOACESSOLIBERADO.Size = New System.Drawing.Size(42, 21)
        Me.nudTEMPOACESSOLIBERADO.TabIndex = 25
        Me.nudTEMPOACESSOLIBERADO.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(41, 403)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(143, 13)
        Me.Label20.TabIndex = 24
        Me.Label20.Text = "Tempo Acesso Liberado"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(40, 376)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(91, 13)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "Após Time Out"
        '
        'cboAPOSLIBERAR
        '
        Me.cboAPOSLIBERAR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAPOSLIBERAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboAPOSLIBERAR.FormattingEnabled = True
        Me.cboAPOSLIBERAR.Location = New System.Drawing.Point(243, 368)
        Me.cboAPOSLIBERAR.Name = "cboAPOSLIBERAR"
        Me.cboAPOSLIBERAR.Size = New System.Drawing.Size(138, 21)
        Me.cboAPOSLIBERAR.TabIndex = 23
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(41, 322)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(93, 13)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Memória Cheia"
        '
        'cboMEMORIACHEIA
        '
        Me.cboMEMORIACHEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMEMORIACHEIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboMEMORIACHEIA.FormattingEnabled = True
        Me.cboMEMORIACHEIA.Location = New System.Drawing.Point(243, 314)
        Me.cboMEMORIACHEIA.Name = "cboMEMORIACHEIA"
        Me.cboMEMORIACHEIA.Size = New System.Drawing.Size(138, 21)
        Me.cboMEMORIACHEIA.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(41, 295)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(136, 13)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Manter Braço Liberado"
        '
        'cboMANTERBRACOLIBERADO
        '
        Me.cboMANTERBRACOLIBERADO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMANTERBRACOLIBERADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboMANTERBRACOLIBERADO.FormattingEnabled = True
        Me.cboMANTERBRACOLIBERADO.Location = New System.Drawing.Point(243, 287)
        Me.cboMANTERBRACOLIBERADO.Name = "cboMANTERBRACOLIBERADO"
        Me.cboMANTERBRACOLIBERADO.Size = New System.Drawing.Size(138, 21)
        Me.cboMANTERBRACOLIBERADO.TabIndex = 17
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(40, 268)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Gravar Registros"
        '
        'cboGRAVARREGISTROS
        '
        Me.cboGRAVARREGISTROS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGRAVARREGISTROS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboGRAVARREGISTROS.FormattingEnabled = True
        Me.cboGRAVARREGISTROS.Location = New System.Drawing.Point(244, 260)
        Me.cboGRAVARREGISTROS.Name = "cboGRAVARREGISTROS"
        Me.cboGRAVARREGISTROS.Size = New System.Drawing.Size(138, 21)
        Me.cboGRAVARREGISTROS.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(41, 241)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Liberar Usuários"
        '
        'cboLIBERARUSUARIOS
        '
        Me.cboLIBERARUSUARIOS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLIBERARUSUARIOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboLIBERARUSUARIOS.FormattingEnabled = True
        Me.cboLIBERARUSUARIOS.Location = New System.Drawing.Point(243, 233)
        Me.cboLIBERARUSUARIOS.Name = "cboLIBERARUSUARIOS"
        Me.cboLIBERARUSUARIOS.Size = New System.Drawing.Size(138, 21)
        Me.cboLIBERARUSUARIOS.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(41, 214)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Sentido Entrada"
        '
        'cboSENTIDOCATRACA
        '
        Me.cboSENTIDOCATRACA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSENTIDOCATRACA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSENTIDOCATRACA.FormattingEnabled = True
        Me.cboSENTIDOCATRACA.Location = New System.Drawing.Point(243, 206)
        Me.cboSENTIDOCATRACA.Name = "cboSENTIDOCATRACA"
        Me.cboSENTIDOCATRACA.Size = New System.Drawing.Size(138, 21)
        Me.cboSENTIDOCATRACA.TabIndex = 11
        '
        'chkOCULTARDIGITOSTECLADO
        '
        Me.chkOCULTARDIGITOSTECLADO.AutoSize = True
        Me.chkOCULTARDIGITOSTECLADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkOCULTARDIGITOSTECLADO.Location = New System.Drawing.Point(243, 136)
        Me.chkOCULTARDIGITOSTECLADO.Name = "chkOCULTARDIGITOSTECLADO"
        Me.chkOCULTARDIGITOSTECLADO.Size = New System.Drawing.Size(176, 17)
        Me.chkOCULTARDIGITOSTECLADO.TabIndex = 6
        Me.chkOCULTARDIGITOSTECLADO.Text = "Ocultar Dígitos do Teclado"
        Me.chkOCULTARDIGITOSTECLADO.UseVisualStyleBackColor = True
        '
        'chkMODOBIOMETRIA
        '
        Me.chkMODOBIOMETRIA.AutoSize = True
        Me.chkMODOBIOMETRIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkMODOBIOMETRIA.Location = New System.Drawing.Point(243, 183)
        Me.chkMODOBIOMETRIA.Name = "chkMODOBIOMETRIA"
        Me.chkMODOBIOMETRIA.Size = New System.Drawing.Size(139, 17)
        Me.chkMODOBIOMETRIA.TabIndex = 8
        Me.chkMODOBIOMETRIA.Text = "Modo Biometria 1:N"
        Me.chkMODOBIOMETRIA.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(40, 164)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Exige Biometria"
        '
        'chkLISTACADASTRAL
        '
        Me.chkLISTACADASTRAL.AutoSize = True
        Me.chkLISTACADASTRAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkLISTACADASTRAL.Location = New System.Drawing.Point(243, 90)
        Me.chkLISTACADASTRAL.Name = "chkLISTACADASTRAL"
        Me.chkLISTACADASTRAL.Size = New System.Drawing.Size(111, 17)
        Me.chkLISTACADASTRAL.TabIndex = 4
        Me.chkLISTACADASTRAL.Text = "Lista Cadastral"
        Me.chkLISTACADASTRAL.UseVisualStyleBackColor = True
        '
        'chkHABILITADIGITACAO
        '
        Me.chkHABILITADIGITACAO.AutoSize = True
        Me.chkHABILITADIGITACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkHABILITADIGITACAO.Location = New System.Drawing.Point(243, 113)
        Me.chkHABILITADIGITACAO.Name = "chkHABILITADIGITACAO"
        Me.chkHABILITADIGITACAO.Size = New System.Drawing.Size(125, 17)
        Me.chkHABILITADIGITACAO.TabIndex = 5
        Me.chkHABILITADIGITACAO.Text = "Habilita Digitação"
        Me.chkHABILITADIGITACAO.UseVisualStyleBackColor = True
        '
        'cboEXIGEBIOMETRIA
        '
        Me.cboEXIGEBIOMETRIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEXIGEBIOMETRIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboEXIGEBIOMETRIA.FormattingEnabled = True
        Me.cboEXIGEBIOMETRIA.Location = New System.Drawing.Point(243, 156)
        Me.cboEXIGEBIOMETRIA.Name = "cboEXIGEBIOMETRIA"
        Me.cboEXIGEBIOMETRIA.Size = New System.Drawing.Size(138, 21)
        Me.cboEXIGEBIOMETRIA.TabIndex = 7
        '
        'nudTIMEOUTLIBERACAO
        '
        Me.nudTIMEOUTLIBERACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTIMEOUTLIBERACAO.Location = New System.Drawing.Point(244, 341)
        Me.nudTIMEOUTLIBERACAO.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudTIMEOUTLIBERACAO.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudTIMEOUTLIBERACAO.Name = "nudTIMEOUTLIBERACAO"
        Me.nudTIMEOUTLIBERACAO.Size = New System.Drawing.Size(42, 21)
        Me.nudTIMEOUTLIBERACAO.TabIndex = 21
        Me.nudTIMEOUTLIBERACAO.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(41, 349)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(118, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Time Out Liberação"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(40, 67)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(139, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Senha do Equipamento"
        '
        'txtSenhaEquipamento
        '
        Me.txtSenhaEquipamento.BackColor = System.Drawing.SystemColors.Window
        Me.txtSenhaEquipamento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSenhaEquipamento.Location = New System.Drawing.Point(243, 59)
        Me.txtSenhaEquipamento.MaxLength = 6
        Me.txtSenhaEquipamento.Name = "txtSenhaEquipamento"
        Me.txtSenhaEquipamento.Size = New System.Drawing.Size(78, 21)
        Me.txtSenhaEquipamento.TabIndex = 3
        Me.txtSenhaEquipamento.UseSystemPasswordChar = True
        '
        'tabCRACHA
        '
        Me.tabCRACHA.Controls.Add(Me.lnkMASCARA)
        Me.tabCRACHA.Controls.Add(Me.Label18)
        Me.tabCRACHA.Controls.Add(Me.cboDIGITOVERIFICADOR)
        Me.tabCRACHA.Controls.Add(Me.chkVALIDAQUANTIDADEDIGITOS)
        Me.tabCRACHA.Controls.Add(Me.Label6)
        Me.tabCRACHA.Controls.Add(Me.cboTIPOCODIGOCRACHA)
        Me.tabCRACHA.Controls.Add(Me.Label5)
        Me.tabCRACHA.Controls.Add(Me.cboTIPOLEITORA)
        Me.tabCRACHA.Controls.Add(Me.nudNUMERODIGITOS)
        Me.tabCRACHA.Controls.Add(Me.Label4)
        Me.tabCRACHA.Location = New System.Drawing.Point(4, 22)
        Me.tabCRACHA.Name = "tabCRACHA"
        Me.tabCRACHA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCRACHA.Size = New System.Drawing.Size(556, 446)
        Me.tabCRACHA.TabIndex = 0
        Me.tabCRACHA.Text = "Crachá"
        Me.tabCRACHA.UseVisualStyleBackColor = True
        '
        'lnkMASCARA
        '
        Me.lnkMASCARA.AutoSize = True
        Me.lnkMASCARA.Location = New System.Drawing.Point(40, 179)
        Me.lnkMASCARA.Name = "lnkMASCARA"
        Me.lnkMASCARA.Size = New System.Drawing.Size(181, 13)
        Me.lnkMASCARA.TabIndex = 9
        Me.lnkMASCARA.TabStop = True
        Me.lnkMASCARA.Text = "Configurar máscara do crachá"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(40, 121)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(106, 13)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Dígito Verificador"
        '
        'cboDIGITOVERIFICADOR
        '
        Me.cboDIGITOVERIFICADOR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDIGITOVERIFICADOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboDIGITOVERIFICADOR.FormattingEnabled = True
        Me.cboDIGITOVERIFICADOR.Location = New System.Drawing.Point(216, 113)
        Me.cboDIGITOVERIFICADOR.Name = "cboDIGITOVERIFICADOR"
        Me.cboDIGITOVERIFICADOR.Size = New System.Drawing.Size(276, 21)
        Me.cboDIGITOVERIFICADOR.TabIndex = 7
        '
        'chkVALIDAQUANTIDADEDIGITOS
        '
        Me.chkVALIDAQUANTIDADEDIGITOS.AutoSize = True
        Me.chkVALIDAQUANTIDADEDIGITOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkVALIDAQUANTIDADEDIGITOS.Location = New System.Drawing.Point(216, 143)
        Me.chkVALIDAQUANTIDADEDIGITOS.Name = "chkVALIDAQUANTIDADEDIGITOS"
        Me.chkVALIDAQUANTIDADEDIGITOS.Size = New System.Drawing.Size(225, 17)
        Me.chkVALIDAQUANTIDADEDIGITOS.TabIndex = 8
        Me.chkVALIDAQUANTIDADEDIGITOS.Text = "Validar quantidade de dígitos dos crachás"
        Me.chkVALIDAQUANTIDADEDIGITOS.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(40, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Tipo Barras"
        '
        'cboTIPOCODIGOCRACHA
        '
        Me.cboTIPOCODIGOCRACHA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPOCODIGOCRACHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPOCODIGOCRACHA.FormattingEnabled = True
        Me.cboTIPOCODIGOCRACHA.Location = New System.Drawing.Point(216, 86)
        Me.cboTIPOCODIGOCRACHA.Name = "cboTIPOCODIGOCRACHA"
        Me.cboTIPOCODIGOCRACHA.Size = New System.Drawing.Size(276, 21)
        Me.cboTIPOCODIGOCRACHA.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(40, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Tipo de Leitor"
        '
        'cboTIPOLEITORA
        '
        Me.cboTIPOLEITORA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPOLEITORA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPOLEITORA.FormattingEnabled = True
        Me.cboTIPOLEITORA.Location = New System.Drawing.Point(216, 59)
        Me.cboTIPOLEITORA.Name = "cboTIPOLEITORA"
        Me.cboTIPOLEITORA.Size = New System.Drawing.Size(276, 21)
        Me.cboTIPOLEITORA.TabIndex = 3
        '
        'nudNUMERODIGITOS
        '
        Me.nudNUMERODIGITOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudNUMERODIGITOS.Location = New System.Drawing.Point(216, 32)
        Me.nudNUMERODIGITOS.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudNUMERODIGITOS.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudNUMERODIGITOS.Name = "nudNUMERODIGITOS"
        Me.nudNUMERODIGITOS.Size = New System.Drawing.Size(42, 21)
        Me.nudNUMERODIGITOS.TabIndex = 1
        Me.nudNUMERODIGITOS.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(40, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Número de Dígitos"
        '
        'tabHORARIO_VERAO
        '
        Me.tabHORARIO_VERAO.Controls.Add(Me.chkUSARHORARIOVERAO)
        Me.tabHORARIO_VERAO.Controls.Add(Me.btnDATA_FIM)
        Me.tabHORARIO_VERAO.Controls.Add(Me.btnDATA_INICIO)
        Me.tabHORARIO_VERAO.Controls.Add(Me.Label7)
        Me.tabHORARIO_VERAO.Controls.Add(Me.Label15)
        Me.tabHORARIO_VERAO.Controls.Add(Me.mskDATA_INI)
        Me.tabHORARIO_VERAO.Controls.Add(Me.mskDATA_FIM)
        Me.tabHORARIO_VERAO.Location = New System.Drawing.Point(4, 22)
        Me.tabHORARIO_VERAO.Name = "tabHORARIO_VERAO"
        Me.tabHORARIO_VERAO.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHORARIO_VERAO.Size = New System.Drawing.Size(556, 446)
        Me.tabHORARIO_VERAO.TabIndex = 2
        Me.tabHORARIO_VERAO.Text = "Horário de Verão"
        Me.tabHORARIO_VERAO.UseVisualStyleBackColor = True
        '
        'chkUSARHORARIOVERAO
        '
        Me.chkUSARHORARIOVERAO.AutoSize = True
        Me.chkUSARHORARIOVERAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkUSARHORARIOVERAO.Location = New System.Drawing.Point(40, 40)
        Me.chkUSARHORARIOVERAO.Name = "chkUSARHORARIOVERAO"
        Me.chkUSARHORARIOVERAO.Size = New System.Drawing.Size(131, 17)
        Me.chkUSARHORARIOVERAO.TabIndex = 0
        Me.chkUSARHORARIOVERAO.Text = "Usar Horário de Verão"
        Me.chkUSARHORARIOVERAO.UseVisualStyleBackColor = True
        '
        'btnDATA_FIM
        '
        Me.btnDATA_FIM.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_FIM.BackgroundImage = CType(resources.GetObject("btnDATA_FIM.BackgroundImage"), System.Drawing.Image)
        Me.btnDATA_FIM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_FIM.Enabled = False
        Me.btnDATA_FIM.FlatAppearance.BorderSize = 0
        Me.btnDATA_FIM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_FIM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_FIM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_FIM.Location = New System.Drawing.Point(199, 90)
        Me.btnDATA_FIM.Name = "btnDATA_FIM"
        Me.btnDATA_FIM.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_FIM.TabIndex = 6
        Me.btnDATA_FIM.TabStop = False
        Me.btnDATA_FIM.UseVisualStyleBackColor = False
        '
        'btnDATA_INICIO
        '
        Me.btnDATA_INICIO.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_INICIO.BackgroundImage = CType(resources.GetObject("btnDATA_INICIO.BackgroundImage"), System.Drawing.Image)
        Me.btnDATA_INICIO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_INICIO.Enabled = False
        Me.btnDATA_INICIO.FlatAppearance.BorderSize = 0
        Me.btnDATA_INICIO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_INICIO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_INICIO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_INICIO.Location = New System.Drawing.Point(199, 63)
        Me.btnDATA_INICIO.Name = "btnDATA_INICIO"
        Me.btnDATA_INICIO.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_INICIO.TabIndex = 3
        Me.btnDATA_INICIO.TabStop = False
        Me.btnDATA_INICIO.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(37, 98)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Fim Horário"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(37, 71)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(84, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Início Horário"
        '
        'mskDATA_INI
        '
        Me.mskDATA_INI.Enabled = False
        Me.mskDATA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_INI.Location = New System.Drawing.Point(140, 63)
        Me.mskDATA_INI.Mask = "##/##"
        Me.mskDATA_INI.Name = "mskDATA_INI"
        Me.mskDATA_INI.Size = New System.Drawing.Size(53, 21)
        Me.mskDATA_INI.TabIndex = 2
        Me.mskDATA_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_INI.ValidatingType = GetType(Date)
        '
        'mskDATA_FIM
        '
        Me.mskDATA_FIM.Enabled = False
        Me.mskDATA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_FIM.Location = New System.Drawing.Point(140, 90)
        Me.mskDATA_FIM.Mask = "##/##"
        Me.mskDATA_FIM.Name = "mskDATA_FIM"
        Me.mskDATA_FIM.Size = New System.Drawing.Size(53, 21)
        Me.mskDATA_FIM.TabIndex = 5
        Me.mskDATA_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'tabPERIFERICOS
        '
        Me.tabPERIFERICOS.Controls.Add(Me.cboBIOMETRIA2)
        Me.tabPERIFERICOS.Controls.Add(Me.Label17)
        Me.tabPERIFERICOS.Controls.Add(Me.cboTIPOTECLADO)
        Me.tabPERIFERICOS.Controls.Add(Me.lblTECLADO)
        Me.tabPERIFERICOS.Controls.Add(Me.cboBIOMETRIA1)
        Me.tabPERIFERICOS.Controls.Add(Me.Label38)
        Me.tabPERIFERICOS.Controls.Add(Me.cboTIPOLEITORA2)
        Me.tabPERIFERICOS.Controls.Add(Me.Label47)
        Me.tabPERIFERICOS.Controls.Add(Me.cboTIPOLEITORA1)
        Me.tabPERIFERICOS.Controls.Add(Me.lblLEITORA1)
        Me.tabPERIFERICOS.Location = New System.Drawing.Point(4, 22)
        Me.tabPERIFERICOS.Name = "tabPERIFERICOS"
        Me.tabPERIFERICOS.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPERIFERICOS.Size = New System.Drawing.Size(556, 446)
        Me.tabPERIFERICOS.TabIndex = 3
        Me.tabPERIFERICOS.Text = "Periféricos"
        Me.tabPERIFERICOS.UseVisualStyleBackColor = True
        '
        'cboBIOMETRIA2
        '
        Me.cboBIOMETRIA2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBIOMETRIA2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboBIOMETRIA2.FormattingEnabled = True
        Me.cboBIOMETRIA2.Location = New System.Drawing.Point(182, 112)
        Me.cboBIOMETRIA2.Name = "cboBIOMETRIA2"
        Me.cboBIOMETRIA2.Size = New System.Drawing.Size(165, 21)
        Me.cboBIOMETRIA2.TabIndex = 7
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(40, 120)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(73, 13)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "Biometria 2"
        '
        'cboTIPOTECLADO
        '
        Me.cboTIPOTECLADO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPOTECLADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPOTECLADO.FormattingEnabled = True
        Me.cboTIPOTECLADO.Location = New System.Drawing.Point(182, 139)
        Me.cboTIPOTECLADO.Name = "cboTIPOTECLADO"
        Me.cboTIPOTECLADO.Size = New System.Drawing.Size(165, 21)
        Me.cboTIPOTECLADO.TabIndex = 9
        '
        'lblTECLADO
        '
        Me.lblTECLADO.AutoSize = True
        Me.lblTECLADO.Location = New System.Drawing.Point(40, 147)
        Me.lblTECLADO.Name = "lblTECLADO"
        Me.lblTECLADO.Size = New System.Drawing.Size(51, 13)
        Me.lblTECLADO.TabIndex = 8
        Me.lblTECLADO.Text = "Teclado"
        '
        'cboBIOMETRIA1
        '
        Me.cboBIOMETRIA1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBIOMETRIA1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboBIOMETRIA1.FormattingEnabled = True
        Me.cboBIOMETRIA1.Location = New System.Drawing.Point(182, 85)
        Me.cboBIOMETRIA1.Name = "cboBIOMETRIA1"
        Me.cboBIOMETRIA1.Size = New System.Drawing.Size(165, 21)
        Me.cboBIOMETRIA1.TabIndex = 5
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(40, 93)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(73, 13)
        Me.Label38.TabIndex = 4
        Me.Label38.Text = "Biometria 1"
        '
        'cboTIPOLEITORA2
        '
        Me.cboTIPOLEITORA2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPOLEITORA2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPOLEITORA2.FormattingEnabled = True
        Me.cboTIPOLEITORA2.Location = New System.Drawing.Point(182, 58)
        Me.cboTIPOLEITORA2.Name = "cboTIPOLEITORA2"
        Me.cboTIPOLEITORA2.Size = New System.Drawing.Size(165, 21)
        Me.cboTIPOLEITORA2.TabIndex = 3
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label47.Location = New System.Drawing.Point(40, 66)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(92, 13)
        Me.Label47.TabIndex = 2
        Me.Label47.Text = "Leitor crachá 2"
        '
        'cboTIPOLEITORA1
        '
        Me.cboTIPOLEITORA1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPOLEITORA1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPOLEITORA1.FormattingEnabled = True
        Me.cboTIPOLEITORA1.Location = New System.Drawing.Point(182, 31)
        Me.cboTIPOLEITORA1.Name = "cboTIPOLEITORA1"
        Me.cboTIPOLEITORA1.Size = New System.Drawing.Size(165, 21)
        Me.cboTIPOLEITORA1.TabIndex = 1
        '
        'lblLEITORA1
        '
        Me.lblLEITORA1.AutoSize = True
        Me.lblLEITORA1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblLEITORA1.Location = New System.Drawing.Point(40, 40)
        Me.lblLEITORA1.Name = "lblLEITORA1"
        Me.lblLEITORA1.Size = New System.Drawing.Size(92, 13)
        Me.lblLEITORA1.TabIndex = 0
        Me.lblLEITORA1.Text = "Leitor crachá 1"
        '
        'pnlMASCARA
        '
        Me.pnlMASCARA.Controls.Add(Me.txtEXEMPLO)
        Me.pnlMASCARA.Controls.Add(Me.txtBARRAS)
        Me.pnlMASCARA.Controls.Add(Me.Label28)
        Me.pnlMASCARA.Controls.Add(Me.Label27)
        Me.pnlMASCARA.Controls.Add(Me.Label26)
        Me.pnlMASCARA.Controls.Add(Me.Label25)
        Me.pnlMASCARA.Controls.Add(Me.Panel3)
        Me.pnlMASCARA.Controls.Add(Me.Label24)
        Me.pnlMASCARA.Controls.Add(Me.Panel2)
        Me.pnlMASCARA.Controls.Add(Me.Label23)
        Me.pnlMASCARA.Controls.Add(Me.Panel1)
        Me.pnlMASCARA.Controls.Add(Me.Label12)
        Me.pnlMASCARA.Controls.Add(Me.lblValorPadrao)
        Me.pnlMASCARA.Controls.Add(Me.txtDIGITO16)
        Me.pnlMASCARA.Controls.Add(Me.txtDIGITO15)
        Me.pnlMASCARA.Controls.Add(Me.txtDIGITO14)
        Me.pnlMASCARA.Controls.Add(Me.txtDIGITO13)
        Me.pnlMASCARA.Controls.Add(Me.txtDIGITO12)
        Me.pnlMASCARA.Controls.Add(Me.txtDIGITO11)
        Me.pnlMASCARA.Controls.Add(Me.txtDIGITO10)
        Me.pnlMASCARA.Controls.Add(Me.txtDIGITO9)
        Me.pnlMASCARA.Controls.Add(Me.txtDIGITO8)
        Me.pnlMASCARA.Controls.Add(Me.txtDIGITO7)
        Me.pnlMASCARA.Controls.Add(Me.txtDIGITO6)
        Me.pnlMASCARA.Controls.Add(Me.txtDIGITO5)
        Me.pnlMASCARA.Controls.Add(Me.Label22)
        Me.pnlMASCARA.Controls.Add(Me.Label21)
        Me.pnlMASCARA.Controls.Add(Me.txtDIGITO4)
        Me.pnlMASCARA.Controls.Add(Me.txtDIGITO3)
        Me.pnlMASCARA.Controls.Add(Me.txtDIGITO2)
        Me.pnlMASCARA.Controls.Add(Me.txtDIGITO1)
        Me.pnlMASCARA.Controls.Add(Me.btnFECHAR_AVISO_PRIMEIRA_VEZ)
        Me.pnlMASCARA.Location = New System.Drawing.Point(578, 52)
        Me.pnlMASCARA.Name = "pnlMASCARA"
        Me.pnlMASCARA.Size = New System.Drawing.Size(512, 338)
        Me.pnlMASCARA.TabIndex = 75
        Me.pnlMASCARA.Visible = False
        '
        'txtEXEMPLO
        '
        Me.txtEXEMPLO.BackColor = System.Drawing.SystemColors.Window
        Me.txtEXEMPLO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtEXEMPLO.Location = New System.Drawing.Point(334, 259)
        Me.txtEXEMPLO.MaxLength = 16
        Me.txtEXEMPLO.Name = "txtEXEMPLO"
        Me.txtEXEMPLO.ReadOnly = True
        Me.txtEXEMPLO.Size = New System.Drawing.Size(161, 21)
        Me.txtEXEMPLO.TabIndex = 95
        '
        'txtBARRAS
        '
        Me.txtBARRAS.BackColor = System.Drawing.SystemColors.Window
        Me.txtBARRAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtBARRAS.Location = New System.Drawing.Point(238, 232)
        Me.txtBARRAS.MaxLength = 16
        Me.txtBARRAS.Name = "txtBARRAS"
        Me.txtBARRAS.Size = New System.Drawing.Size(167, 21)
        Me.txtBARRAS.TabIndex = 94
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(42, 267)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(286, 13)
        Me.Label28.TabIndex = 93
        Me.Label28.Text = "-Leitura no equipamento (Aplicação da máscara)"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(41, 240)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(186, 13)
        Me.Label27.TabIndex = 92
        Me.Label27.Text = "-Valor padrão código de barras"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(12, 218)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(127, 13)
        Me.Label26.TabIndex = 91
        Me.Label26.Text = "Legenda dos campos"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(371, 172)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(107, 13)
        Me.Label25.TabIndex = 90
        Me.Label25.Text = "Descartado (000)"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Silver
        Me.Panel3.Location = New System.Drawing.Point(344, 167)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(21, 18)
        Me.Panel3.TabIndex = 89
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(215, 172)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(118, 13)
        Me.Label24.TabIndex = 88
        Me.Label24.Text = "Valor fixo (Ex. F01)"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Lime
        Me.Panel2.Location = New System.Drawing.Point(188, 167)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(21, 18)
        Me.Panel2.TabIndex = 87
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(42, 172)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(140, 13)
        Me.Label23.TabIndex = 86
        Me.Label23.Text = "Valor padrão (ex. D01)"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Location = New System.Drawing.Point(15, 167)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(21, 18)
        Me.Panel1.TabIndex = 85
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(12, 144)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(127, 13)
        Me.Label12.TabIndex = 84
        Me.Label12.Text = "Legenda dos campos"
        '
        'lblValorPadrao
        '
        Me.lblValorPadrao.AutoSize = True
        Me.lblValorPadrao.Location = New System.Drawing.Point(401, 121)
        Me.lblValorPadrao.Name = "lblValorPadrao"
        Me.lblValorPadrao.Size = New System.Drawing.Size(94, 13)
        Me.lblValorPadrao.TabIndex = 83
        Me.lblValorPadrao.TabStop = True
        Me.lblValorPadrao.Text = "Valores padrão"
        '
        'txtDIGITO16
        '
        Me.txtDIGITO16.BackColor = System.Drawing.SystemColors.Window
        Me.txtDIGITO16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIGITO16.Location = New System.Drawing.Point(464, 94)
        Me.txtDIGITO16.MaxLength = 3
        Me.txtDIGITO16.Name = "txtDIGITO16"
        Me.txtDIGITO16.Size = New System.Drawing.Size(31, 21)
        Me.txtDIGITO16.TabIndex = 82
        '
        'txtDIGITO15
        '
        Me.txtDIGITO15.BackColor = System.Drawing.SystemColors.Window
        Me.txtDIGITO15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIGITO15.Location = New System.Drawing.Point(434, 94)
        Me.txtDIGITO15.MaxLength = 3
        Me.txtDIGITO15.Name = "txtDIGITO15"
        Me.txtDIGITO15.Size = New System.Drawing.Size(31, 21)
        Me.txtDIGITO15.TabIndex = 81
        '
        'txtDIGITO14
        '
        Me.txtDIGITO14.BackColor = System.Drawing.SystemColors.Window
        Me.txtDIGITO14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIGITO14.Location = New System.Drawing.Point(404, 94)
        Me.txtDIGITO14.MaxLength = 3
        Me.txtDIGITO14.Name = "txtDIGITO14"
        Me.txtDIGITO14.Size = New System.Drawing.Size(31, 21)
        Me.txtDIGITO14.TabIndex = 80
        '
        'txtDIGITO13
        '
        Me.txtDIGITO13.BackColor = System.Drawing.SystemColors.Window
        Me.txtDIGITO13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIGITO13.Location = New System.Drawing.Point(374, 94)
        Me.txtDIGITO13.MaxLength = 3
        Me.txtDIGITO13.Name = "txtDIGITO13"
        Me.txtDIGITO13.Size = New System.Drawing.Size(31, 21)
        Me.txtDIGITO13.TabIndex = 79
        '
        'txtDIGITO12
        '
        Me.txtDIGITO12.BackColor = System.Drawing.SystemColors.Window
        Me.txtDIGITO12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIGITO12.Location = New System.Drawing.Point(344, 94)
        Me.txtDIGITO12.MaxLength = 3
        Me.txtDIGITO12.Name = "txtDIGITO12"
        Me.txtDIGITO12.Size = New System.Drawing.Size(31, 21)
        Me.txtDIGITO12.TabIndex = 78
        '
        'txtDIGITO11
        '
        Me.txtDIGITO11.BackColor = System.Drawing.SystemColors.Window
        Me.txtDIGITO11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIGITO11.Location = New System.Drawing.Point(314, 94)
        Me.txtDIGITO11.MaxLength = 3
        Me.txtDIGITO11.Name = "txtDIGITO11"
        Me.txtDIGITO11.Size = New System.Drawing.Size(31, 21)
        Me.txtDIGITO11.TabIndex = 77
        '
        'txtDIGITO10
        '
        Me.txtDIGITO10.BackColor = System.Drawing.SystemColors.Window
        Me.txtDIGITO10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIGITO10.Location = New System.Drawing.Point(284, 94)
        Me.txtDIGITO10.MaxLength = 3
        Me.txtDIGITO10.Name = "txtDIGITO10"
        Me.txtDIGITO10.Size = New System.Drawing.Size(31, 21)
        Me.txtDIGITO10.TabIndex = 76
        '
        'txtDIGITO9
        '
        Me.txtDIGITO9.BackColor = System.Drawing.SystemColors.Window
        Me.txtDIGITO9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIGITO9.Location = New System.Drawing.Point(254, 94)
        Me.txtDIGITO9.MaxLength = 3
        Me.txtDIGITO9.Name = "txtDIGITO9"
        Me.txtDIGITO9.Size = New System.Drawing.Size(31, 21)
        Me.txtDIGITO9.TabIndex = 75
        '
        'txtDIGITO8
        '
        Me.txtDIGITO8.BackColor = System.Drawing.SystemColors.Window
        Me.txtDIGITO8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIGITO8.Location = New System.Drawing.Point(224, 94)
        Me.txtDIGITO8.MaxLength = 3
        Me.txtDIGITO8.Name = "txtDIGITO8"
        Me.txtDIGITO8.Size = New System.Drawing.Size(31, 21)
        Me.txtDIGITO8.TabIndex = 74
        '
        'txtDIGITO7
        '
        Me.txtDIGITO7.BackColor = System.Drawing.SystemColors.Window
        Me.txtDIGITO7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIGITO7.Location = New System.Drawing.Point(194, 94)
        Me.txtDIGITO7.MaxLength = 3
        Me.txtDIGITO7.Name = "txtDIGITO7"
        Me.txtDIGITO7.Size = New System.Drawing.Size(31, 21)
        Me.txtDIGITO7.TabIndex = 73
        '
        'txtDIGITO6
        '
        Me.txtDIGITO6.BackColor = System.Drawing.SystemColors.Window
        Me.txtDIGITO6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIGITO6.Location = New System.Drawing.Point(164, 94)
        Me.txtDIGITO6.MaxLength = 3
        Me.txtDIGITO6.Name = "txtDIGITO6"
        Me.txtDIGITO6.Size = New System.Drawing.Size(31, 21)
        Me.txtDIGITO6.TabIndex = 72
        '
        'txtDIGITO5
        '
        Me.txtDIGITO5.BackColor = System.Drawing.SystemColors.Window
        Me.txtDIGITO5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIGITO5.Location = New System.Drawing.Point(134, 94)
        Me.txtDIGITO5.MaxLength = 3
        Me.txtDIGITO5.Name = "txtDIGITO5"
        Me.txtDIGITO5.Size = New System.Drawing.Size(31, 21)
        Me.txtDIGITO5.TabIndex = 71
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(12, 54)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(483, 29)
        Me.Label22.TabIndex = 70
        Me.Label22.Text = "Digite a posição dos dígitos para configurar a máscara do crachá. Digite ""000""  " & _
            "para descartar o dígito"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.25!, System.Drawing.FontStyle.Bold)
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(12, 13)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(146, 16)
        Me.Label21.TabIndex = 69
        Me.Label21.Text = "Máscara do Crachá"
        '
        'txtDIGITO4
        '
        Me.txtDIGITO4.BackColor = System.Drawing.SystemColors.Window
        Me.txtDIGITO4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIGITO4.Location = New System.Drawing.Point(104, 94)
        Me.txtDIGITO4.MaxLength = 3
        Me.txtDIGITO4.Name = "txtDIGITO4"
        Me.txtDIGITO4.Size = New System.Drawing.Size(31, 21)
        Me.txtDIGITO4.TabIndex = 68
        '
        'txtDIGITO3
        '
        Me.txtDIGITO3.BackColor = System.Drawing.SystemColors.Window
        Me.txtDIGITO3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIGITO3.Location = New System.Drawing.Point(74, 94)
        Me.txtDIGITO3.MaxLength = 3
        Me.txtDIGITO3.Name = "txtDIGITO3"
        Me.txtDIGITO3.Size = New System.Drawing.Size(31, 21)
        Me.txtDIGITO3.TabIndex = 67
        '
        'txtDIGITO2
        '
        Me.txtDIGITO2.BackColor = System.Drawing.SystemColors.Window
        Me.txtDIGITO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIGITO2.Location = New System.Drawing.Point(44, 94)
        Me.txtDIGITO2.MaxLength = 3
        Me.txtDIGITO2.Name = "txtDIGITO2"
        Me.txtDIGITO2.Size = New System.Drawing.Size(31, 21)
        Me.txtDIGITO2.TabIndex = 66
        '
        'txtDIGITO1
        '
        Me.txtDIGITO1.BackColor = System.Drawing.SystemColors.Window
        Me.txtDIGITO1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIGITO1.Location = New System.Drawing.Point(15, 94)
        Me.txtDIGITO1.MaxLength = 3
        Me.txtDIGITO1.Name = "txtDIGITO1"
        Me.txtDIGITO1.Size = New System.Drawing.Size(31, 21)
        Me.txtDIGITO1.TabIndex = 65
        '
        'btnFECHAR_AVISO_PRIMEIRA_VEZ
        '
        Me.btnFECHAR_AVISO_PRIMEIRA_VEZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR_AVISO_PRIMEIRA_VEZ.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR_AVISO_PRIMEIRA_VEZ.Location = New System.Drawing.Point(411, 308)
        Me.btnFECHAR_AVISO_PRIMEIRA_VEZ.Name = "btnFECHAR_AVISO_PRIMEIRA_VEZ"
        Me.btnFECHAR_AVISO_PRIMEIRA_VEZ.Size = New System.Drawing.Size(84, 20)
        Me.btnFECHAR_AVISO_PRIMEIRA_VEZ.TabIndex = 63
        Me.btnFECHAR_AVISO_PRIMEIRA_VEZ.Text = "Fechar"
        Me.btnFECHAR_AVISO_PRIMEIRA_VEZ.UseVisualStyleBackColor = True
        '
        'mc
        '
        Me.mc.Location = New System.Drawing.Point(560, 524)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 72
        Me.mc.Visible = False
        '
        'frmCONFIG_PROVEU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(588, 576)
        Me.Controls.Add(Me.pnlMASCARA)
        Me.Controls.Add(Me.mc)
        Me.Controls.Add(Me.tcCONFIGS)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCONFIG_PROVEU"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurações do Equipamento"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcCONFIGS.ResumeLayout(False)
        Me.tabGERAL.ResumeLayout(False)
        Me.tabGERAL.PerformLayout()
        CType(Me.nudTEMPOACESSOLIBERADO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTIMEOUTLIBERACAO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCRACHA.ResumeLayout(False)
        Me.tabCRACHA.PerformLayout()
        CType(Me.nudNUMERODIGITOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabHORARIO_VERAO.ResumeLayout(False)
        Me.tabHORARIO_VERAO.PerformLayout()
        Me.tabPERIFERICOS.ResumeLayout(False)
        Me.tabPERIFERICOS.PerformLayout()
        Me.pnlMASCARA.ResumeLayout(False)
        Me.pnlMASCARA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
