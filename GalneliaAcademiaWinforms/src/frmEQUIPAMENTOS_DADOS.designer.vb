Partial Class frmEQUIPAMENTOS_DADOS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEQUIPAMENTOS_DADOS))
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL
        Me.lblCONCENTRADOR = New System.Windows.Forms.Label
        Me.cboCONCENTRADOR = New Galnelia.ControlsNet.secCOMBOBOX
        Me.chkACESSO_ENTRADA = New System.Windows.Forms.CheckBox
        Me.lnkPROCESSOS = New System.Windows.Forms.LinkLabel
        Me.lblVERSAO = New System.Windows.Forms.Label
        Me.lnkDIGITAIS = New System.Windows.Forms.LinkLabel
        Me.cboVERSAO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lnkCONFIG = New System.Windows.Forms.LinkLabel
        Me.lnkCONSISTENCIA = New System.Windows.Forms.LinkLabel
        Me.Label11 = New System.Windows.Forms.Label
        Me.cboVELOCIDADE = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblVELOCIDADE = New System.Windows.Forms.Label
        Me.cboAMBIENTE = New Galnelia.ControlsNet.secCOMBOBOX
        Me.chkONLINE = New System.Windows.Forms.CheckBox
        Me.lnkOPCOES = New System.Windows.Forms.LinkLabel
        Me.cboCOMUNICACAO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboMODELO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.txtDESCRICAO = New Galnelia.ControlsNet.secTEXT
        Me.pnlUSUARIOS = New System.Windows.Forms.Panel
        Me.txtALTERADO = New Galnelia.ControlsNet.secTEXT
        Me.txtINCLUIDO = New Galnelia.ControlsNet.secTEXT
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtCODIGO = New Galnelia.ControlsNet.secTEXT
        Me.txtIP = New Galnelia.ControlsNet.secTEXT
        Me.txtPORTA = New Galnelia.ControlsNet.secTEXT
        Me.chkCATRACA = New System.Windows.Forms.CheckBox
        Me.lblIP = New System.Windows.Forms.Label
        Me.lblPORTA = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.pnlOPCOES = New Galnelia.ControlsNet.secPANEL
        Me.chkCOMUNICAR_SERVIDOR = New System.Windows.Forms.CheckBox
        Me.cboCAMERA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.chkDRV_CAMERA = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtREVISTA = New Galnelia.ControlsNet.secTEXT
        Me.chkREVISTA = New System.Windows.Forms.CheckBox
        Me.txtTEMPO_MSG = New Galnelia.ControlsNet.secTEXT
        Me.lblTEMPO_MSG = New System.Windows.Forms.Label
        Me.cmbIGNORAR_REGS = New Galnelia.ControlsNet.secCOMBOBOX
        Me.chkIGNORAR_REGS = New System.Windows.Forms.CheckBox
        Me.chkSENHA = New System.Windows.Forms.CheckBox
        Me.chkDESCRIPTOGRAFIA = New System.Windows.Forms.CheckBox
        Me.chkLADO = New System.Windows.Forms.CheckBox
        Me.chkVISITANTES = New System.Windows.Forms.CheckBox
        Me.chkURNA = New System.Windows.Forms.CheckBox
        Me.chkGIRO = New System.Windows.Forms.CheckBox
        Me.btnFECHAR_OP = New Galnelia.ControlsNet.secBOTAO
        Me.Label14 = New System.Windows.Forms.Label
        Me.pnlCONSISTENCIA = New Galnelia.ControlsNet.secPANEL
        Me.btnDESMARCAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnMARCAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.lstEQUIPAMENTOS = New System.Windows.Forms.CheckedListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkATIVAR = New System.Windows.Forms.CheckBox
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.lblSTATUS = New System.Windows.Forms.Label
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlPROCESSO = New Galnelia.ControlsNet.secPANEL
        Me.cboPROC_DESCONECTADO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboPROC_CONECTADO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboPROC_LIBERADO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label66 = New System.Windows.Forms.Label
        Me.cboPROC_NEGADO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label67 = New System.Windows.Forms.Label
        Me.cmdPROC_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label65 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlUSUARIOS.SuspendLayout()
        Me.pnlOPCOES.SuspendLayout()
        Me.pnlCONSISTENCIA.SuspendLayout()
        Me.pnlPROCESSO.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Equipamentos |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iEQUIPS
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lblCONCENTRADOR)
        Me.Panel1.Controls.Add(Me.cboCONCENTRADOR)
        Me.Panel1.Controls.Add(Me.chkACESSO_ENTRADA)
        Me.Panel1.Controls.Add(Me.lnkPROCESSOS)
        Me.Panel1.Controls.Add(Me.lblVERSAO)
        Me.Panel1.Controls.Add(Me.lnkDIGITAIS)
        Me.Panel1.Controls.Add(Me.cboVERSAO)
        Me.Panel1.Controls.Add(Me.lnkCONFIG)
        Me.Panel1.Controls.Add(Me.lnkCONSISTENCIA)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.cboVELOCIDADE)
        Me.Panel1.Controls.Add(Me.lblVELOCIDADE)
        Me.Panel1.Controls.Add(Me.cboAMBIENTE)
        Me.Panel1.Controls.Add(Me.chkONLINE)
        Me.Panel1.Controls.Add(Me.lnkOPCOES)
        Me.Panel1.Controls.Add(Me.cboCOMUNICACAO)
        Me.Panel1.Controls.Add(Me.cboMODELO)
        Me.Panel1.Controls.Add(Me.txtDESCRICAO)
        Me.Panel1.Controls.Add(Me.pnlUSUARIOS)
        Me.Panel1.Controls.Add(Me.txtCODIGO)
        Me.Panel1.Controls.Add(Me.txtIP)
        Me.Panel1.Controls.Add(Me.txtPORTA)
        Me.Panel1.Controls.Add(Me.chkCATRACA)
        Me.Panel1.Controls.Add(Me.lblIP)
        Me.Panel1.Controls.Add(Me.lblPORTA)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Location = New System.Drawing.Point(12, 50)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(697, 375)
        Me.Panel1.TabIndex = 0
        '
        'lblCONCENTRADOR
        '
        Me.lblCONCENTRADOR.AutoSize = True
        Me.lblCONCENTRADOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCONCENTRADOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblCONCENTRADOR.Location = New System.Drawing.Point(13, 353)
        Me.lblCONCENTRADOR.Name = "lblCONCENTRADOR"
        Me.lblCONCENTRADOR.Size = New System.Drawing.Size(85, 13)
        Me.lblCONCENTRADOR.TabIndex = 130
        Me.lblCONCENTRADOR.Text = "Concentrador"
        Me.lblCONCENTRADOR.Visible = False
        '
        'cboCONCENTRADOR
        '
        Me.cboCONCENTRADOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCONCENTRADOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCONCENTRADOR.FormattingEnabled = True
        Me.cboCONCENTRADOR.Location = New System.Drawing.Point(114, 345)
        Me.cboCONCENTRADOR.Name = "cboCONCENTRADOR"
        Me.cboCONCENTRADOR.Size = New System.Drawing.Size(255, 21)
        Me.cboCONCENTRADOR.TabIndex = 129
        Me.cboCONCENTRADOR.Visible = False
        '
        'chkACESSO_ENTRADA
        '
        Me.chkACESSO_ENTRADA.AutoSize = True
        Me.chkACESSO_ENTRADA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkACESSO_ENTRADA.Location = New System.Drawing.Point(381, 189)
        Me.chkACESSO_ENTRADA.Name = "chkACESSO_ENTRADA"
        Me.chkACESSO_ENTRADA.Size = New System.Drawing.Size(227, 17)
        Me.chkACESSO_ENTRADA.TabIndex = 128
        Me.chkACESSO_ENTRADA.TabStop = False
        Me.chkACESSO_ENTRADA.Text = "Equipamento de Acesso à Empresa"
        Me.chkACESSO_ENTRADA.UseVisualStyleBackColor = True
        '
        'lnkPROCESSOS
        '
        Me.lnkPROCESSOS.AutoSize = True
        Me.lnkPROCESSOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPROCESSOS.Location = New System.Drawing.Point(522, 253)
        Me.lnkPROCESSOS.Name = "lnkPROCESSOS"
        Me.lnkPROCESSOS.Size = New System.Drawing.Size(64, 13)
        Me.lnkPROCESSOS.TabIndex = 127
        Me.lnkPROCESSOS.TabStop = True
        Me.lnkPROCESSOS.Text = "Processos"
        Me.lnkPROCESSOS.Visible = False
        '
        'lblVERSAO
        '
        Me.lblVERSAO.AutoSize = True
        Me.lblVERSAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVERSAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblVERSAO.Location = New System.Drawing.Point(13, 191)
        Me.lblVERSAO.Name = "lblVERSAO"
        Me.lblVERSAO.Size = New System.Drawing.Size(47, 13)
        Me.lblVERSAO.TabIndex = 67
        Me.lblVERSAO.Text = "Versão"
        '
        'lnkDIGITAIS
        '
        Me.lnkDIGITAIS.AutoSize = True
        Me.lnkDIGITAIS.Enabled = False
        Me.lnkDIGITAIS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDIGITAIS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lnkDIGITAIS.Location = New System.Drawing.Point(522, 233)
        Me.lnkDIGITAIS.Name = "lnkDIGITAIS"
        Me.lnkDIGITAIS.Size = New System.Drawing.Size(62, 13)
        Me.lnkDIGITAIS.TabIndex = 66
        Me.lnkDIGITAIS.TabStop = True
        Me.lnkDIGITAIS.Text = "Biometria"
        '
        'cboVERSAO
        '
        Me.cboVERSAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVERSAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboVERSAO.FormattingEnabled = True
        Me.cboVERSAO.Location = New System.Drawing.Point(114, 183)
        Me.cboVERSAO.Name = "cboVERSAO"
        Me.cboVERSAO.Size = New System.Drawing.Size(110, 21)
        Me.cboVERSAO.TabIndex = 3
        '
        'lnkCONFIG
        '
        Me.lnkCONFIG.AutoSize = True
        Me.lnkCONFIG.Enabled = False
        Me.lnkCONFIG.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCONFIG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lnkCONFIG.Location = New System.Drawing.Point(378, 273)
        Me.lnkCONFIG.Name = "lnkCONFIG"
        Me.lnkCONFIG.Size = New System.Drawing.Size(89, 13)
        Me.lnkCONFIG.TabIndex = 0
        Me.lnkCONFIG.TabStop = True
        Me.lnkCONFIG.Text = "Configurações"
        '
        'lnkCONSISTENCIA
        '
        Me.lnkCONSISTENCIA.AutoSize = True
        Me.lnkCONSISTENCIA.Enabled = False
        Me.lnkCONSISTENCIA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCONSISTENCIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lnkCONSISTENCIA.Location = New System.Drawing.Point(378, 253)
        Me.lnkCONSISTENCIA.Name = "lnkCONSISTENCIA"
        Me.lnkCONSISTENCIA.Size = New System.Drawing.Size(85, 13)
        Me.lnkCONSISTENCIA.TabIndex = 0
        Me.lnkCONSISTENCIA.TabStop = True
        Me.lnkCONSISTENCIA.Text = "Consistências"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(13, 326)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 13)
        Me.Label11.TabIndex = 47
        Me.Label11.Text = "Ambiente"
        '
        'cboVELOCIDADE
        '
        Me.cboVELOCIDADE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVELOCIDADE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVELOCIDADE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboVELOCIDADE.FormattingEnabled = True
        Me.cboVELOCIDADE.Location = New System.Drawing.Point(114, 237)
        Me.cboVELOCIDADE.Name = "cboVELOCIDADE"
        Me.cboVELOCIDADE.Size = New System.Drawing.Size(110, 21)
        Me.cboVELOCIDADE.TabIndex = 5
        '
        'lblVELOCIDADE
        '
        Me.lblVELOCIDADE.AutoSize = True
        Me.lblVELOCIDADE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVELOCIDADE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblVELOCIDADE.Location = New System.Drawing.Point(13, 245)
        Me.lblVELOCIDADE.Name = "lblVELOCIDADE"
        Me.lblVELOCIDADE.Size = New System.Drawing.Size(69, 13)
        Me.lblVELOCIDADE.TabIndex = 65
        Me.lblVELOCIDADE.Text = "Velocidade"
        '
        'cboAMBIENTE
        '
        Me.cboAMBIENTE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAMBIENTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboAMBIENTE.FormattingEnabled = True
        Me.cboAMBIENTE.Location = New System.Drawing.Point(114, 318)
        Me.cboAMBIENTE.Name = "cboAMBIENTE"
        Me.cboAMBIENTE.Size = New System.Drawing.Size(255, 21)
        Me.cboAMBIENTE.TabIndex = 8
        '
        'chkONLINE
        '
        Me.chkONLINE.AutoSize = True
        Me.chkONLINE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkONLINE.Location = New System.Drawing.Point(381, 166)
        Me.chkONLINE.Name = "chkONLINE"
        Me.chkONLINE.Size = New System.Drawing.Size(143, 17)
        Me.chkONLINE.TabIndex = 62
        Me.chkONLINE.TabStop = False
        Me.chkONLINE.Text = "Comunicação Online"
        Me.chkONLINE.UseVisualStyleBackColor = True
        '
        'lnkOPCOES
        '
        Me.lnkOPCOES.AutoSize = True
        Me.lnkOPCOES.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkOPCOES.Location = New System.Drawing.Point(378, 233)
        Me.lnkOPCOES.Name = "lnkOPCOES"
        Me.lnkOPCOES.Size = New System.Drawing.Size(114, 13)
        Me.lnkOPCOES.TabIndex = 0
        Me.lnkOPCOES.TabStop = True
        Me.lnkOPCOES.Text = "Opções avançadas"
        '
        'cboCOMUNICACAO
        '
        Me.cboCOMUNICACAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCOMUNICACAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCOMUNICACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCOMUNICACAO.FormattingEnabled = True
        Me.cboCOMUNICACAO.Location = New System.Drawing.Point(114, 210)
        Me.cboCOMUNICACAO.Name = "cboCOMUNICACAO"
        Me.cboCOMUNICACAO.Size = New System.Drawing.Size(110, 21)
        Me.cboCOMUNICACAO.TabIndex = 4
        '
        'cboMODELO
        '
        Me.cboMODELO.DisplayMember = "1"
        Me.cboMODELO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMODELO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMODELO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboMODELO.FormattingEnabled = True
        Me.cboMODELO.Location = New System.Drawing.Point(114, 156)
        Me.cboMODELO.Name = "cboMODELO"
        Me.cboMODELO.Size = New System.Drawing.Size(255, 21)
        Me.cboMODELO.TabIndex = 2
        '
        'txtDESCRICAO
        '
        Me.txtDESCRICAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDESCRICAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDESCRICAO.Location = New System.Drawing.Point(114, 71)
        Me.txtDESCRICAO.MaxLength = 50
        Me.txtDESCRICAO.Name = "txtDESCRICAO"
        Me.txtDESCRICAO.Size = New System.Drawing.Size(295, 21)
        Me.txtDESCRICAO.TabIndex = 1
        '
        'pnlUSUARIOS
        '
        Me.pnlUSUARIOS.Controls.Add(Me.txtALTERADO)
        Me.pnlUSUARIOS.Controls.Add(Me.txtINCLUIDO)
        Me.pnlUSUARIOS.Controls.Add(Me.Label17)
        Me.pnlUSUARIOS.Controls.Add(Me.Label18)
        Me.pnlUSUARIOS.Location = New System.Drawing.Point(375, 296)
        Me.pnlUSUARIOS.Name = "pnlUSUARIOS"
        Me.pnlUSUARIOS.Size = New System.Drawing.Size(319, 62)
        Me.pnlUSUARIOS.TabIndex = 41
        Me.pnlUSUARIOS.Visible = False
        '
        'txtALTERADO
        '
        Me.txtALTERADO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtALTERADO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtALTERADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtALTERADO.Location = New System.Drawing.Point(107, 27)
        Me.txtALTERADO.Name = "txtALTERADO"
        Me.txtALTERADO.ReadOnly = True
        Me.txtALTERADO.Size = New System.Drawing.Size(208, 21)
        Me.txtALTERADO.TabIndex = 30
        Me.txtALTERADO.TabStop = False
        '
        'txtINCLUIDO
        '
        Me.txtINCLUIDO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtINCLUIDO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtINCLUIDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtINCLUIDO.Location = New System.Drawing.Point(107, 0)
        Me.txtINCLUIDO.Name = "txtINCLUIDO"
        Me.txtINCLUIDO.ReadOnly = True
        Me.txtINCLUIDO.Size = New System.Drawing.Size(208, 21)
        Me.txtINCLUIDO.TabIndex = 29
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
        Me.Label17.TabIndex = 28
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
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "Incluído por"
        '
        'txtCODIGO
        '
        Me.txtCODIGO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCODIGO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCODIGO.Location = New System.Drawing.Point(115, 44)
        Me.txtCODIGO.MaxLength = 10
        Me.txtCODIGO.Name = "txtCODIGO"
        Me.txtCODIGO.Size = New System.Drawing.Size(77, 21)
        Me.txtCODIGO.TabIndex = 0
        '
        'txtIP
        '
        Me.txtIP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtIP.Location = New System.Drawing.Point(114, 291)
        Me.txtIP.MaxLength = 20
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(110, 21)
        Me.txtIP.TabIndex = 7
        '
        'txtPORTA
        '
        Me.txtPORTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPORTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPORTA.Location = New System.Drawing.Point(114, 264)
        Me.txtPORTA.MaxLength = 3
        Me.txtPORTA.Name = "txtPORTA"
        Me.txtPORTA.Size = New System.Drawing.Size(77, 21)
        Me.txtPORTA.TabIndex = 6
        '
        'chkCATRACA
        '
        Me.chkCATRACA.AutoSize = True
        Me.chkCATRACA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCATRACA.Location = New System.Drawing.Point(381, 143)
        Me.chkCATRACA.Name = "chkCATRACA"
        Me.chkCATRACA.Size = New System.Drawing.Size(71, 17)
        Me.chkCATRACA.TabIndex = 18
        Me.chkCATRACA.TabStop = False
        Me.chkCATRACA.Text = "Catraca"
        Me.chkCATRACA.UseVisualStyleBackColor = True
        '
        'lblIP
        '
        Me.lblIP.AutoSize = True
        Me.lblIP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblIP.Location = New System.Drawing.Point(13, 299)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.Size = New System.Drawing.Size(76, 13)
        Me.lblIP.TabIndex = 24
        Me.lblIP.Text = "Endereço IP"
        '
        'lblPORTA
        '
        Me.lblPORTA.AutoSize = True
        Me.lblPORTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPORTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblPORTA.Location = New System.Drawing.Point(13, 272)
        Me.lblPORTA.Name = "lblPORTA"
        Me.lblPORTA.Size = New System.Drawing.Size(68, 13)
        Me.lblPORTA.TabIndex = 23
        Me.lblPORTA.Text = "Porta COM"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(13, 218)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Comunicação"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(13, 164)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Marca / Modelo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 18)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Dados Genéricos"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(13, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Descrição"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(13, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Código"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(194, 18)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Dados de Identificação"
        '
        'pnlOPCOES
        '
        Me.pnlOPCOES.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlOPCOES.Controls.Add(Me.chkCOMUNICAR_SERVIDOR)
        Me.pnlOPCOES.Controls.Add(Me.cboCAMERA)
        Me.pnlOPCOES.Controls.Add(Me.chkDRV_CAMERA)
        Me.pnlOPCOES.Controls.Add(Me.Label15)
        Me.pnlOPCOES.Controls.Add(Me.txtREVISTA)
        Me.pnlOPCOES.Controls.Add(Me.chkREVISTA)
        Me.pnlOPCOES.Controls.Add(Me.txtTEMPO_MSG)
        Me.pnlOPCOES.Controls.Add(Me.lblTEMPO_MSG)
        Me.pnlOPCOES.Controls.Add(Me.cmbIGNORAR_REGS)
        Me.pnlOPCOES.Controls.Add(Me.chkIGNORAR_REGS)
        Me.pnlOPCOES.Controls.Add(Me.chkSENHA)
        Me.pnlOPCOES.Controls.Add(Me.chkDESCRIPTOGRAFIA)
        Me.pnlOPCOES.Controls.Add(Me.chkLADO)
        Me.pnlOPCOES.Controls.Add(Me.chkVISITANTES)
        Me.pnlOPCOES.Controls.Add(Me.chkURNA)
        Me.pnlOPCOES.Controls.Add(Me.chkGIRO)
        Me.pnlOPCOES.Controls.Add(Me.btnFECHAR_OP)
        Me.pnlOPCOES.Controls.Add(Me.Label14)
        Me.pnlOPCOES.Location = New System.Drawing.Point(552, 435)
        Me.pnlOPCOES.Name = "pnlOPCOES"
        Me.pnlOPCOES.Size = New System.Drawing.Size(358, 275)
        Me.pnlOPCOES.TabIndex = 46
        Me.pnlOPCOES.Visible = False
        '
        'chkCOMUNICAR_SERVIDOR
        '
        Me.chkCOMUNICAR_SERVIDOR.AutoSize = True
        Me.chkCOMUNICAR_SERVIDOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCOMUNICAR_SERVIDOR.Location = New System.Drawing.Point(25, 196)
        Me.chkCOMUNICAR_SERVIDOR.Name = "chkCOMUNICAR_SERVIDOR"
        Me.chkCOMUNICAR_SERVIDOR.Size = New System.Drawing.Size(293, 17)
        Me.chkCOMUNICAR_SERVIDOR.TabIndex = 74
        Me.chkCOMUNICAR_SERVIDOR.Text = "Comunicar somente através do Serviço Online"
        Me.chkCOMUNICAR_SERVIDOR.UseVisualStyleBackColor = True
        '
        'cboCAMERA
        '
        Me.cboCAMERA.DisplayMember = "1"
        Me.cboCAMERA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCAMERA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCAMERA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCAMERA.FormattingEnabled = True
        Me.cboCAMERA.Location = New System.Drawing.Point(178, 216)
        Me.cboCAMERA.Name = "cboCAMERA"
        Me.cboCAMERA.Size = New System.Drawing.Size(154, 21)
        Me.cboCAMERA.TabIndex = 73
        '
        'chkDRV_CAMERA
        '
        Me.chkDRV_CAMERA.AutoSize = True
        Me.chkDRV_CAMERA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDRV_CAMERA.Location = New System.Drawing.Point(25, 222)
        Me.chkDRV_CAMERA.Name = "chkDRV_CAMERA"
        Me.chkDRV_CAMERA.Size = New System.Drawing.Size(121, 17)
        Me.chkDRV_CAMERA.TabIndex = 68
        Me.chkDRV_CAMERA.Text = "Associar câmera"
        Me.chkDRV_CAMERA.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(229, 151)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 13)
        Me.Label15.TabIndex = 64
        Me.Label15.Text = "acessos"
        '
        'txtREVISTA
        '
        Me.txtREVISTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtREVISTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtREVISTA.Location = New System.Drawing.Point(188, 145)
        Me.txtREVISTA.MaxLength = 1
        Me.txtREVISTA.Name = "txtREVISTA"
        Me.txtREVISTA.Size = New System.Drawing.Size(35, 21)
        Me.txtREVISTA.TabIndex = 48
        '
        'chkREVISTA
        '
        Me.chkREVISTA.AutoSize = True
        Me.chkREVISTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkREVISTA.Location = New System.Drawing.Point(25, 151)
        Me.chkREVISTA.Name = "chkREVISTA"
        Me.chkREVISTA.Size = New System.Drawing.Size(157, 17)
        Me.chkREVISTA.TabIndex = 47
        Me.chkREVISTA.Text = "Solicitar revista a cada"
        Me.chkREVISTA.UseVisualStyleBackColor = True
        '
        'txtTEMPO_MSG
        '
        Me.txtTEMPO_MSG.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEMPO_MSG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtTEMPO_MSG.Location = New System.Drawing.Point(266, 167)
        Me.txtTEMPO_MSG.MaxLength = 2
        Me.txtTEMPO_MSG.Name = "txtTEMPO_MSG"
        Me.txtTEMPO_MSG.Size = New System.Drawing.Size(35, 21)
        Me.txtTEMPO_MSG.TabIndex = 45
        '
        'lblTEMPO_MSG
        '
        Me.lblTEMPO_MSG.AutoSize = True
        Me.lblTEMPO_MSG.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEMPO_MSG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblTEMPO_MSG.Location = New System.Drawing.Point(22, 175)
        Me.lblTEMPO_MSG.Name = "lblTEMPO_MSG"
        Me.lblTEMPO_MSG.Size = New System.Drawing.Size(238, 13)
        Me.lblTEMPO_MSG.TabIndex = 46
        Me.lblTEMPO_MSG.Text = "Tempo de exibição da mensagem online"
        '
        'cmbIGNORAR_REGS
        '
        Me.cmbIGNORAR_REGS.DisplayMember = "1"
        Me.cmbIGNORAR_REGS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIGNORAR_REGS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIGNORAR_REGS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbIGNORAR_REGS.FormattingEnabled = True
        Me.cmbIGNORAR_REGS.Location = New System.Drawing.Point(204, 119)
        Me.cmbIGNORAR_REGS.Name = "cmbIGNORAR_REGS"
        Me.cmbIGNORAR_REGS.Size = New System.Drawing.Size(128, 21)
        Me.cmbIGNORAR_REGS.TabIndex = 44
        '
        'chkIGNORAR_REGS
        '
        Me.chkIGNORAR_REGS.AutoSize = True
        Me.chkIGNORAR_REGS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIGNORAR_REGS.Location = New System.Drawing.Point(25, 124)
        Me.chkIGNORAR_REGS.Name = "chkIGNORAR_REGS"
        Me.chkIGNORAR_REGS.Size = New System.Drawing.Size(159, 17)
        Me.chkIGNORAR_REGS.TabIndex = 25
        Me.chkIGNORAR_REGS.Text = "Não salvar registros de"
        Me.chkIGNORAR_REGS.UseVisualStyleBackColor = True
        '
        'chkSENHA
        '
        Me.chkSENHA.AutoSize = True
        Me.chkSENHA.Enabled = False
        Me.chkSENHA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSENHA.Location = New System.Drawing.Point(25, 266)
        Me.chkSENHA.Name = "chkSENHA"
        Me.chkSENHA.Size = New System.Drawing.Size(200, 17)
        Me.chkSENHA.TabIndex = 24
        Me.chkSENHA.Text = "Solicitar senha a cada registro"
        Me.chkSENHA.UseVisualStyleBackColor = True
        Me.chkSENHA.Visible = False
        '
        'chkDESCRIPTOGRAFIA
        '
        Me.chkDESCRIPTOGRAFIA.AutoSize = True
        Me.chkDESCRIPTOGRAFIA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDESCRIPTOGRAFIA.Location = New System.Drawing.Point(25, 289)
        Me.chkDESCRIPTOGRAFIA.Name = "chkDESCRIPTOGRAFIA"
        Me.chkDESCRIPTOGRAFIA.Size = New System.Drawing.Size(141, 17)
        Me.chkDESCRIPTOGRAFIA.TabIndex = 23
        Me.chkDESCRIPTOGRAFIA.Text = "Usar descriptografia"
        Me.chkDESCRIPTOGRAFIA.UseVisualStyleBackColor = True
        Me.chkDESCRIPTOGRAFIA.Visible = False
        '
        'chkLADO
        '
        Me.chkLADO.AutoSize = True
        Me.chkLADO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLADO.Location = New System.Drawing.Point(25, 100)
        Me.chkLADO.Name = "chkLADO"
        Me.chkLADO.Size = New System.Drawing.Size(232, 17)
        Me.chkLADO.TabIndex = 22
        Me.chkLADO.Text = "Identificar sentido automaticamente"
        Me.chkLADO.UseVisualStyleBackColor = True
        '
        'chkVISITANTES
        '
        Me.chkVISITANTES.AutoSize = True
        Me.chkVISITANTES.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVISITANTES.Location = New System.Drawing.Point(25, 77)
        Me.chkVISITANTES.Name = "chkVISITANTES"
        Me.chkVISITANTES.Size = New System.Drawing.Size(250, 17)
        Me.chkVISITANTES.TabIndex = 21
        Me.chkVISITANTES.Text = "Desativar visitantes ao registrar saídas"
        Me.chkVISITANTES.UseVisualStyleBackColor = True
        '
        'chkURNA
        '
        Me.chkURNA.AutoSize = True
        Me.chkURNA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkURNA.Location = New System.Drawing.Point(25, 54)
        Me.chkURNA.Name = "chkURNA"
        Me.chkURNA.Size = New System.Drawing.Size(231, 17)
        Me.chkURNA.TabIndex = 20
        Me.chkURNA.Text = "Controlar urna para coletar crachás"
        Me.chkURNA.UseVisualStyleBackColor = True
        '
        'chkGIRO
        '
        Me.chkGIRO.AutoSize = True
        Me.chkGIRO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGIRO.Location = New System.Drawing.Point(25, 31)
        Me.chkGIRO.Name = "chkGIRO"
        Me.chkGIRO.Size = New System.Drawing.Size(215, 17)
        Me.chkGIRO.TabIndex = 19
        Me.chkGIRO.Text = "Gravar somente ao girar o braço"
        Me.chkGIRO.UseVisualStyleBackColor = True
        '
        'btnFECHAR_OP
        '
        Me.btnFECHAR_OP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR_OP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR_OP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnFECHAR_OP.Location = New System.Drawing.Point(259, 243)
        Me.btnFECHAR_OP.Name = "btnFECHAR_OP"
        Me.btnFECHAR_OP.Size = New System.Drawing.Size(84, 20)
        Me.btnFECHAR_OP.TabIndex = 2
        Me.btnFECHAR_OP.Text = "Fechar"
        Me.btnFECHAR_OP.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(5, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(62, 16)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Opções"
        '
        'pnlCONSISTENCIA
        '
        Me.pnlCONSISTENCIA.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCONSISTENCIA.Controls.Add(Me.btnDESMARCAR)
        Me.pnlCONSISTENCIA.Controls.Add(Me.btnMARCAR)
        Me.pnlCONSISTENCIA.Controls.Add(Me.lstEQUIPAMENTOS)
        Me.pnlCONSISTENCIA.Controls.Add(Me.Label3)
        Me.pnlCONSISTENCIA.Controls.Add(Me.chkATIVAR)
        Me.pnlCONSISTENCIA.Controls.Add(Me.btnFECHAR)
        Me.pnlCONSISTENCIA.Controls.Add(Me.Label7)
        Me.pnlCONSISTENCIA.Location = New System.Drawing.Point(715, 12)
        Me.pnlCONSISTENCIA.Name = "pnlCONSISTENCIA"
        Me.pnlCONSISTENCIA.Size = New System.Drawing.Size(312, 305)
        Me.pnlCONSISTENCIA.TabIndex = 45
        Me.pnlCONSISTENCIA.Visible = False
        '
        'btnDESMARCAR
        '
        Me.btnDESMARCAR.BackgroundImage = My.Resources.Resources.desmarcar
        Me.btnDESMARCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDESMARCAR.Enabled = False
        Me.btnDESMARCAR.FlatAppearance.BorderSize = 0
        Me.btnDESMARCAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDESMARCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDESMARCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDESMARCAR.Location = New System.Drawing.Point(282, 125)
        Me.btnDESMARCAR.Name = "btnDESMARCAR"
        Me.btnDESMARCAR.Size = New System.Drawing.Size(18, 18)
        Me.btnDESMARCAR.TabIndex = 76
        Me.btnDESMARCAR.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnDESMARCAR, "Desmarcar todos")
        Me.btnDESMARCAR.UseVisualStyleBackColor = True
        '
        'btnMARCAR
        '
        Me.btnMARCAR.BackgroundImage = My.Resources.Resources.marcar
        Me.btnMARCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMARCAR.Enabled = False
        Me.btnMARCAR.FlatAppearance.BorderSize = 0
        Me.btnMARCAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnMARCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnMARCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMARCAR.Location = New System.Drawing.Point(282, 101)
        Me.btnMARCAR.Name = "btnMARCAR"
        Me.btnMARCAR.Size = New System.Drawing.Size(18, 18)
        Me.btnMARCAR.TabIndex = 75
        Me.btnMARCAR.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnMARCAR, "Marcar todos")
        Me.btnMARCAR.UseVisualStyleBackColor = True
        '
        'lstEQUIPAMENTOS
        '
        Me.lstEQUIPAMENTOS.Enabled = False
        Me.lstEQUIPAMENTOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstEQUIPAMENTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstEQUIPAMENTOS.FormattingEnabled = True
        Me.lstEQUIPAMENTOS.Location = New System.Drawing.Point(17, 101)
        Me.lstEQUIPAMENTOS.Name = "lstEQUIPAMENTOS"
        Me.lstEQUIPAMENTOS.Size = New System.Drawing.Size(259, 164)
        Me.lstEQUIPAMENTOS.TabIndex = 63
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(17, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(281, 35)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Selecione os equipamentos que participarão deste grupo de consistencia"
        '
        'chkATIVAR
        '
        Me.chkATIVAR.AutoSize = True
        Me.chkATIVAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkATIVAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkATIVAR.Location = New System.Drawing.Point(17, 35)
        Me.chkATIVAR.Name = "chkATIVAR"
        Me.chkATIVAR.Size = New System.Drawing.Size(226, 17)
        Me.chkATIVAR.TabIndex = 15
        Me.chkATIVAR.Text = "Ativar consistência Entrada / Saída"
        Me.chkATIVAR.UseVisualStyleBackColor = True
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnFECHAR.Location = New System.Drawing.Point(201, 271)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnFECHAR.TabIndex = 2
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(5, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Consistências"
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(110, 438)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 3
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(20, 438)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 2
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.Location = New System.Drawing.Point(193, 31)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(89, 13)
        Me.lblSTATUS.TabIndex = 34
        Me.lblSTATUS.Text = "Incluir - Editar"
        '
        'pnlPROCESSO
        '
        Me.pnlPROCESSO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlPROCESSO.Controls.Add(Me.cboPROC_DESCONECTADO)
        Me.pnlPROCESSO.Controls.Add(Me.Label12)
        Me.pnlPROCESSO.Controls.Add(Me.cboPROC_CONECTADO)
        Me.pnlPROCESSO.Controls.Add(Me.Label8)
        Me.pnlPROCESSO.Controls.Add(Me.cboPROC_LIBERADO)
        Me.pnlPROCESSO.Controls.Add(Me.Label66)
        Me.pnlPROCESSO.Controls.Add(Me.cboPROC_NEGADO)
        Me.pnlPROCESSO.Controls.Add(Me.Label67)
        Me.pnlPROCESSO.Controls.Add(Me.cmdPROC_FECHAR)
        Me.pnlPROCESSO.Controls.Add(Me.Label65)
        Me.pnlPROCESSO.Location = New System.Drawing.Point(259, 435)
        Me.pnlPROCESSO.Name = "pnlPROCESSO"
        Me.pnlPROCESSO.Size = New System.Drawing.Size(273, 303)
        Me.pnlPROCESSO.TabIndex = 158
        Me.pnlPROCESSO.Visible = False
        '
        'cboPROC_DESCONECTADO
        '
        Me.cboPROC_DESCONECTADO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPROC_DESCONECTADO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPROC_DESCONECTADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPROC_DESCONECTADO.FormattingEnabled = True
        Me.cboPROC_DESCONECTADO.Location = New System.Drawing.Point(10, 228)
        Me.cboPROC_DESCONECTADO.MaxLength = 50
        Me.cboPROC_DESCONECTADO.Name = "cboPROC_DESCONECTADO"
        Me.cboPROC_DESCONECTADO.Size = New System.Drawing.Size(248, 21)
        Me.cboPROC_DESCONECTADO.TabIndex = 65
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(7, 211)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(147, 13)
        Me.Label12.TabIndex = 66
        Me.Label12.Text = "Desconectado em online"
        '
        'cboPROC_CONECTADO
        '
        Me.cboPROC_CONECTADO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPROC_CONECTADO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPROC_CONECTADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPROC_CONECTADO.FormattingEnabled = True
        Me.cboPROC_CONECTADO.Location = New System.Drawing.Point(10, 176)
        Me.cboPROC_CONECTADO.MaxLength = 50
        Me.cboPROC_CONECTADO.Name = "cboPROC_CONECTADO"
        Me.cboPROC_CONECTADO.Size = New System.Drawing.Size(248, 21)
        Me.cboPROC_CONECTADO.TabIndex = 63
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 159)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 13)
        Me.Label8.TabIndex = 64
        Me.Label8.Text = "Conectado em online"
        '
        'cboPROC_LIBERADO
        '
        Me.cboPROC_LIBERADO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPROC_LIBERADO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPROC_LIBERADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPROC_LIBERADO.FormattingEnabled = True
        Me.cboPROC_LIBERADO.Location = New System.Drawing.Point(10, 66)
        Me.cboPROC_LIBERADO.MaxLength = 50
        Me.cboPROC_LIBERADO.Name = "cboPROC_LIBERADO"
        Me.cboPROC_LIBERADO.Size = New System.Drawing.Size(248, 21)
        Me.cboPROC_LIBERADO.TabIndex = 59
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(7, 50)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(100, 13)
        Me.Label66.TabIndex = 62
        Me.Label66.Text = "Acesso Liberado"
        '
        'cboPROC_NEGADO
        '
        Me.cboPROC_NEGADO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPROC_NEGADO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPROC_NEGADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPROC_NEGADO.FormattingEnabled = True
        Me.cboPROC_NEGADO.Location = New System.Drawing.Point(10, 119)
        Me.cboPROC_NEGADO.MaxLength = 50
        Me.cboPROC_NEGADO.Name = "cboPROC_NEGADO"
        Me.cboPROC_NEGADO.Size = New System.Drawing.Size(248, 21)
        Me.cboPROC_NEGADO.TabIndex = 60
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(7, 102)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(94, 13)
        Me.Label67.TabIndex = 61
        Me.Label67.Text = "Acesso Negado"
        '
        'cmdPROC_FECHAR
        '
        Me.cmdPROC_FECHAR.Location = New System.Drawing.Point(183, 271)
        Me.cmdPROC_FECHAR.Name = "cmdPROC_FECHAR"
        Me.cmdPROC_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.cmdPROC_FECHAR.TabIndex = 28
        Me.cmdPROC_FECHAR.Text = "Fechar"
        Me.cmdPROC_FECHAR.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(7, 8)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(271, 31)
        Me.Label65.TabIndex = 27
        Me.Label65.Text = "Selecione o processo que deve ser executado para cada evento"
        '
        'frmEQUIPAMENTOS_DADOS
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(721, 472)
        Me.Controls.Add(Me.pnlPROCESSO)
        Me.Controls.Add(Me.pnlOPCOES)
        Me.Controls.Add(Me.pnlCONSISTENCIA)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEQUIPAMENTOS_DADOS"
        Me.Text = "Cadastro de"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlUSUARIOS.ResumeLayout(False)
        Me.pnlUSUARIOS.PerformLayout()
        Me.pnlOPCOES.ResumeLayout(False)
        Me.pnlOPCOES.PerformLayout()
        Me.pnlCONSISTENCIA.ResumeLayout(False)
        Me.pnlCONSISTENCIA.PerformLayout()
        Me.pnlPROCESSO.ResumeLayout(False)
        Me.pnlPROCESSO.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
