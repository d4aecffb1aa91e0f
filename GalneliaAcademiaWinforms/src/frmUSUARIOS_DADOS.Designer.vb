Partial Class frmUSUARIOS_DADOS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUSUARIOS_DADOS))
        Me.lblSTATUS = New System.Windows.Forms.Label
        Me.lblTITULO = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL
        Me.lnkRESTRI_CONTA_RECEBER = New System.Windows.Forms.LinkLabel
        Me.chkBLOQUEAR_PRINCIPAL = New System.Windows.Forms.CheckBox
        Me.chkBloquearEstado = New System.Windows.Forms.CheckBox
        Me.lnkRESTRI_EQUIPAMENTOS = New System.Windows.Forms.LinkLabel
        Me.lnkRESTRI_CLASSIFICACOES = New System.Windows.Forms.LinkLabel
        Me.lnkRESTRI_EMPRESAS = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.lnkSENHAS = New System.Windows.Forms.LinkLabel
        Me.chkBLOQUEADO = New System.Windows.Forms.CheckBox
        Me.chkDESATIVADO = New System.Windows.Forms.CheckBox
        Me.pnlUSUARIOS = New System.Windows.Forms.Panel
        Me.txtALTERADO = New Galnelia.ControlsNet.secTEXT
        Me.txtINCLUIDO = New Galnelia.ControlsNet.secTEXT
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.chkADMIN = New System.Windows.Forms.CheckBox
        Me.txtNOME = New Galnelia.ControlsNet.secTEXT
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblVALIDADE_SENHA = New System.Windows.Forms.Label
        Me.mskVALIDADE = New Galnelia.ControlsNet.secMASKED
        Me.mc = New System.Windows.Forms.MonthCalendar
        Me.pnlSENHAS = New Galnelia.ControlsNet.secPANEL
        Me.btnDATA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.cboTIPO_SENHA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblDICA_SENHA = New System.Windows.Forms.Label
        Me.lblCONFIRMAR_SENHA = New System.Windows.Forms.Label
        Me.txtDICA = New Galnelia.ControlsNet.secTEXT
        Me.txtR_SENHA = New Galnelia.ControlsNet.secTEXT
        Me.btnSalvar = New Galnelia.ControlsNet.secBOTAO
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.txtNOVA_SENHA = New Galnelia.ControlsNet.secTEXT
        Me.lblN_SENHA = New System.Windows.Forms.Label
        Me.lblSENHA_ATUAL = New System.Windows.Forms.Label
        Me.txtSENHA_ATUAL = New Galnelia.ControlsNet.secTEXT
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.pnlEMPRESAS = New Galnelia.ControlsNet.secPANEL
        Me.lstEMPRESAS = New System.Windows.Forms.CheckedListBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkEMPRESA = New System.Windows.Forms.CheckBox
        Me.btnEMPRESAS_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label16 = New System.Windows.Forms.Label
        Me.pnlCLASSIFICACOES = New Galnelia.ControlsNet.secPANEL
        Me.lstCLASSIFICACOES = New System.Windows.Forms.CheckedListBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.chkCLASSIFICACOES = New System.Windows.Forms.CheckBox
        Me.btnCLASSIFICACOES_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label12 = New System.Windows.Forms.Label
        Me.pnlEQUIPAMENTOS = New Galnelia.ControlsNet.secPANEL
        Me.lstEQUIPAMENTOS = New System.Windows.Forms.CheckedListBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkEQUIPAMENTOS = New System.Windows.Forms.CheckBox
        Me.btnEQUIPAMENTO_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label14 = New System.Windows.Forms.Label
        Me.pnlRESTRI_CONTAS = New Galnelia.ControlsNet.secPANEL
        Me.btnRESTRI_CONTA_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.pnlADMIN = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.cboCONTA_CORRENTE = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblCONTACORRENTE = New System.Windows.Forms.Label
        Me.chkCONTA_CORRENTE = New System.Windows.Forms.CheckBox
        Me.pnlALTERAR_SENHA = New Galnelia.ControlsNet.secPANEL
        Me.chkSOLICITAR_SENHA = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtALT_SENHA_CONFIRMAR = New Galnelia.ControlsNet.secTEXT
        Me.btnALT_SENHA_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnALT_SENHA_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.txtALT_SENHA_NOVA = New Galnelia.ControlsNet.secTEXT
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtALT_SENHA_ATUAL = New Galnelia.ControlsNet.secTEXT
        Me.Label25 = New System.Windows.Forms.Label
        Me.lnkSENHA_EXCLUIR_PAGTO = New System.Windows.Forms.LinkLabel
        Me.lnkSENHA_ALTERAR_PAGTO = New System.Windows.Forms.LinkLabel
        Me.lnkSENHA_INCLUIR_PAGTO = New System.Windows.Forms.LinkLabel
        Me.lnkSENHA_EXCLUIR_CONTA = New System.Windows.Forms.LinkLabel
        Me.lnkSENHA_ALTERAR_CONTA = New System.Windows.Forms.LinkLabel
        Me.lnkSENHA_INCLUIR_CONTA = New System.Windows.Forms.LinkLabel
        Me.chkEXCLUIR_PAGTOS = New System.Windows.Forms.CheckBox
        Me.chkALTERAR_PAGTOS = New System.Windows.Forms.CheckBox
        Me.chkINCLUIR_PAGTOS = New System.Windows.Forms.CheckBox
        Me.chkEXCLUIR_CONTA = New System.Windows.Forms.CheckBox
        Me.chkALTERAR_CONTA = New System.Windows.Forms.CheckBox
        Me.chkINCLUIR_CONTA = New System.Windows.Forms.CheckBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblCONTA_CORRENTE = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlUSUARIOS.SuspendLayout()
        Me.pnlSENHAS.SuspendLayout()
        Me.pnlEMPRESAS.SuspendLayout()
        Me.pnlCLASSIFICACOES.SuspendLayout()
        Me.pnlEQUIPAMENTOS.SuspendLayout()
        Me.pnlRESTRI_CONTAS.SuspendLayout()
        Me.pnlADMIN.SuspendLayout()
        Me.pnlALTERAR_SENHA.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblSTATUS.Location = New System.Drawing.Point(148, 31)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(89, 13)
        Me.lblSTATUS.TabIndex = 2
        Me.lblSTATUS.Text = "Incluir - Editar"
        '
        'lblTITULO
        '
        Me.lblTITULO.AutoSize = True
        Me.lblTITULO.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTITULO.Location = New System.Drawing.Point(50, 26)
        Me.lblTITULO.Name = "lblTITULO"
        Me.lblTITULO.Size = New System.Drawing.Size(92, 18)
        Me.lblTITULO.TabIndex = 1
        Me.lblTITULO.Text = "Usuários |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iUSUARIOS
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lnkRESTRI_CONTA_RECEBER)
        Me.Panel1.Controls.Add(Me.chkBLOQUEAR_PRINCIPAL)
        Me.Panel1.Controls.Add(Me.chkBloquearEstado)
        Me.Panel1.Controls.Add(Me.lnkRESTRI_EQUIPAMENTOS)
        Me.Panel1.Controls.Add(Me.lnkRESTRI_CLASSIFICACOES)
        Me.Panel1.Controls.Add(Me.lnkRESTRI_EMPRESAS)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lnkSENHAS)
        Me.Panel1.Controls.Add(Me.chkBLOQUEADO)
        Me.Panel1.Controls.Add(Me.chkDESATIVADO)
        Me.Panel1.Controls.Add(Me.pnlUSUARIOS)
        Me.Panel1.Controls.Add(Me.chkADMIN)
        Me.Panel1.Controls.Add(Me.txtNOME)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(12, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(696, 217)
        Me.Panel1.TabIndex = 0
        '
        'lnkRESTRI_CONTA_RECEBER
        '
        Me.lnkRESTRI_CONTA_RECEBER.AutoSize = True
        Me.lnkRESTRI_CONTA_RECEBER.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkRESTRI_CONTA_RECEBER.Location = New System.Drawing.Point(365, 168)
        Me.lnkRESTRI_CONTA_RECEBER.Name = "lnkRESTRI_CONTA_RECEBER"
        Me.lnkRESTRI_CONTA_RECEBER.Size = New System.Drawing.Size(196, 13)
        Me.lnkRESTRI_CONTA_RECEBER.TabIndex = 66
        Me.lnkRESTRI_CONTA_RECEBER.TabStop = True
        Me.lnkRESTRI_CONTA_RECEBER.Text = "Restrições para contas a receber"
        '
        'chkBLOQUEAR_PRINCIPAL
        '
        Me.chkBLOQUEAR_PRINCIPAL.AutoSize = True
        Me.chkBLOQUEAR_PRINCIPAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBLOQUEAR_PRINCIPAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkBLOQUEAR_PRINCIPAL.Location = New System.Drawing.Point(78, 164)
        Me.chkBLOQUEAR_PRINCIPAL.Name = "chkBLOQUEAR_PRINCIPAL"
        Me.chkBLOQUEAR_PRINCIPAL.Size = New System.Drawing.Size(258, 17)
        Me.chkBLOQUEAR_PRINCIPAL.TabIndex = 65
        Me.chkBLOQUEAR_PRINCIPAL.TabStop = False
        Me.chkBLOQUEAR_PRINCIPAL.Text = "Não permitir acesso ao sistema principal"
        Me.chkBLOQUEAR_PRINCIPAL.UseVisualStyleBackColor = True
        Me.chkBLOQUEAR_PRINCIPAL.Visible = False
        '
        'chkBloquearEstado
        '
        Me.chkBloquearEstado.AutoSize = True
        Me.chkBloquearEstado.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBloquearEstado.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkBloquearEstado.Location = New System.Drawing.Point(78, 141)
        Me.chkBloquearEstado.Name = "chkBloquearEstado"
        Me.chkBloquearEstado.Size = New System.Drawing.Size(246, 17)
        Me.chkBloquearEstado.TabIndex = 64
        Me.chkBloquearEstado.TabStop = False
        Me.chkBloquearEstado.Text = "Bloquear edição de estado de pessoas"
        Me.chkBloquearEstado.UseVisualStyleBackColor = True
        '
        'lnkRESTRI_EQUIPAMENTOS
        '
        Me.lnkRESTRI_EQUIPAMENTOS.AutoSize = True
        Me.lnkRESTRI_EQUIPAMENTOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkRESTRI_EQUIPAMENTOS.Location = New System.Drawing.Point(365, 148)
        Me.lnkRESTRI_EQUIPAMENTOS.Name = "lnkRESTRI_EQUIPAMENTOS"
        Me.lnkRESTRI_EQUIPAMENTOS.Size = New System.Drawing.Size(173, 13)
        Me.lnkRESTRI_EQUIPAMENTOS.TabIndex = 63
        Me.lnkRESTRI_EQUIPAMENTOS.TabStop = True
        Me.lnkRESTRI_EQUIPAMENTOS.Text = "Restrições por equipamentos"
        '
        'lnkRESTRI_CLASSIFICACOES
        '
        Me.lnkRESTRI_CLASSIFICACOES.AutoSize = True
        Me.lnkRESTRI_CLASSIFICACOES.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkRESTRI_CLASSIFICACOES.Location = New System.Drawing.Point(365, 128)
        Me.lnkRESTRI_CLASSIFICACOES.Name = "lnkRESTRI_CLASSIFICACOES"
        Me.lnkRESTRI_CLASSIFICACOES.Size = New System.Drawing.Size(170, 13)
        Me.lnkRESTRI_CLASSIFICACOES.TabIndex = 62
        Me.lnkRESTRI_CLASSIFICACOES.TabStop = True
        Me.lnkRESTRI_CLASSIFICACOES.Text = "Restrições por classificações"
        '
        'lnkRESTRI_EMPRESAS
        '
        Me.lnkRESTRI_EMPRESAS.AutoSize = True
        Me.lnkRESTRI_EMPRESAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkRESTRI_EMPRESAS.Location = New System.Drawing.Point(365, 108)
        Me.lnkRESTRI_EMPRESAS.Name = "lnkRESTRI_EMPRESAS"
        Me.lnkRESTRI_EMPRESAS.Size = New System.Drawing.Size(149, 13)
        Me.lnkRESTRI_EMPRESAS.TabIndex = 61
        Me.lnkRESTRI_EMPRESAS.TabStop = True
        Me.lnkRESTRI_EMPRESAS.Text = "Restrições por empresas"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 18)
        Me.Label2.TabIndex = 60
        Me.Label2.Text = "Dados de Identificação"
        '
        'lnkSENHAS
        '
        Me.lnkSENHAS.AutoSize = True
        Me.lnkSENHAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSENHAS.Location = New System.Drawing.Point(75, 184)
        Me.lnkSENHAS.Name = "lnkSENHAS"
        Me.lnkSENHAS.Size = New System.Drawing.Size(92, 13)
        Me.lnkSENHAS.TabIndex = 0
        Me.lnkSENHAS.TabStop = True
        Me.lnkSENHAS.Text = "Alterar Senhas"
        '
        'chkBLOQUEADO
        '
        Me.chkBLOQUEADO.AutoSize = True
        Me.chkBLOQUEADO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBLOQUEADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkBLOQUEADO.Location = New System.Drawing.Point(78, 117)
        Me.chkBLOQUEADO.Name = "chkBLOQUEADO"
        Me.chkBLOQUEADO.Size = New System.Drawing.Size(86, 17)
        Me.chkBLOQUEADO.TabIndex = 44
        Me.chkBLOQUEADO.TabStop = False
        Me.chkBLOQUEADO.Text = "Bloqueado"
        Me.chkBLOQUEADO.UseVisualStyleBackColor = True
        '
        'chkDESATIVADO
        '
        Me.chkDESATIVADO.AutoSize = True
        Me.chkDESATIVADO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDESATIVADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkDESATIVADO.Location = New System.Drawing.Point(78, 94)
        Me.chkDESATIVADO.Name = "chkDESATIVADO"
        Me.chkDESATIVADO.Size = New System.Drawing.Size(90, 17)
        Me.chkDESATIVADO.TabIndex = 43
        Me.chkDESATIVADO.TabStop = False
        Me.chkDESATIVADO.Text = "Desativado"
        Me.chkDESATIVADO.UseVisualStyleBackColor = True
        '
        'pnlUSUARIOS
        '
        Me.pnlUSUARIOS.Controls.Add(Me.txtALTERADO)
        Me.pnlUSUARIOS.Controls.Add(Me.txtINCLUIDO)
        Me.pnlUSUARIOS.Controls.Add(Me.Label17)
        Me.pnlUSUARIOS.Controls.Add(Me.Label18)
        Me.pnlUSUARIOS.Location = New System.Drawing.Point(368, 44)
        Me.pnlUSUARIOS.Name = "pnlUSUARIOS"
        Me.pnlUSUARIOS.Size = New System.Drawing.Size(325, 52)
        Me.pnlUSUARIOS.TabIndex = 42
        Me.pnlUSUARIOS.Visible = False
        '
        'txtALTERADO
        '
        Me.txtALTERADO.BackColor = System.Drawing.Color.WhiteSmoke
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
        Me.Label17.Location = New System.Drawing.Point(-3, 35)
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
        Me.Label18.Location = New System.Drawing.Point(-3, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 13)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "Incluído por"
        '
        'chkADMIN
        '
        Me.chkADMIN.AutoSize = True
        Me.chkADMIN.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkADMIN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkADMIN.Location = New System.Drawing.Point(78, 71)
        Me.chkADMIN.Name = "chkADMIN"
        Me.chkADMIN.Size = New System.Drawing.Size(153, 17)
        Me.chkADMIN.TabIndex = 32
        Me.chkADMIN.TabStop = False
        Me.chkADMIN.Text = "Usuário Administrador"
        Me.chkADMIN.UseVisualStyleBackColor = True
        '
        'txtNOME
        '
        Me.txtNOME.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNOME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME.Location = New System.Drawing.Point(78, 44)
        Me.txtNOME.MaxLength = 100
        Me.txtNOME.Name = "txtNOME"
        Me.txtNOME.Size = New System.Drawing.Size(271, 21)
        Me.txtNOME.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(13, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Nome"
        '
        'lblVALIDADE_SENHA
        '
        Me.lblVALIDADE_SENHA.AutoSize = True
        Me.lblVALIDADE_SENHA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVALIDADE_SENHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblVALIDADE_SENHA.Location = New System.Drawing.Point(16, 172)
        Me.lblVALIDADE_SENHA.Name = "lblVALIDADE_SENHA"
        Me.lblVALIDADE_SENHA.Size = New System.Drawing.Size(96, 13)
        Me.lblVALIDADE_SENHA.TabIndex = 47
        Me.lblVALIDADE_SENHA.Text = "Validade Senha"
        '
        'mskVALIDADE
        '
        Me.mskVALIDADE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskVALIDADE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskVALIDADE.Location = New System.Drawing.Point(132, 164)
        Me.mskVALIDADE.Mask = "##/##/####"
        Me.mskVALIDADE.Name = "mskVALIDADE"
        Me.mskVALIDADE.Size = New System.Drawing.Size(74, 21)
        Me.mskVALIDADE.TabIndex = 5
        Me.mskVALIDADE.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskVALIDADE.ValidatingType = GetType(Date)
        '
        'mc
        '
        Me.mc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mc.Location = New System.Drawing.Point(494, -111)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 57
        Me.mc.Visible = False
        '
        'pnlSENHAS
        '
        Me.pnlSENHAS.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlSENHAS.Controls.Add(Me.btnDATA)
        Me.pnlSENHAS.Controls.Add(Me.cboTIPO_SENHA)
        Me.pnlSENHAS.Controls.Add(Me.Label10)
        Me.pnlSENHAS.Controls.Add(Me.lblDICA_SENHA)
        Me.pnlSENHAS.Controls.Add(Me.lblVALIDADE_SENHA)
        Me.pnlSENHAS.Controls.Add(Me.lblCONFIRMAR_SENHA)
        Me.pnlSENHAS.Controls.Add(Me.mskVALIDADE)
        Me.pnlSENHAS.Controls.Add(Me.txtDICA)
        Me.pnlSENHAS.Controls.Add(Me.txtR_SENHA)
        Me.pnlSENHAS.Controls.Add(Me.btnSalvar)
        Me.pnlSENHAS.Controls.Add(Me.btnFECHAR)
        Me.pnlSENHAS.Controls.Add(Me.txtNOVA_SENHA)
        Me.pnlSENHAS.Controls.Add(Me.lblN_SENHA)
        Me.pnlSENHAS.Controls.Add(Me.lblSENHA_ATUAL)
        Me.pnlSENHAS.Controls.Add(Me.txtSENHA_ATUAL)
        Me.pnlSENHAS.Controls.Add(Me.Label7)
        Me.pnlSENHAS.Location = New System.Drawing.Point(360, 321)
        Me.pnlSENHAS.Name = "pnlSENHAS"
        Me.pnlSENHAS.Size = New System.Drawing.Size(325, 239)
        Me.pnlSENHAS.TabIndex = 35
        Me.pnlSENHAS.Visible = False
        '
        'btnDATA
        '
        Me.btnDATA.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA.BackgroundImage = My.Resources.Resources.btCAL
        Me.btnDATA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA.FlatAppearance.BorderSize = 0
        Me.btnDATA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA.Location = New System.Drawing.Point(212, 164)
        Me.btnDATA.Name = "btnDATA"
        Me.btnDATA.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA.TabIndex = 122
        Me.btnDATA.TabStop = False
        Me.btnDATA.UseVisualStyleBackColor = False
        '
        'cboTIPO_SENHA
        '
        Me.cboTIPO_SENHA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_SENHA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTIPO_SENHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_SENHA.FormattingEnabled = True
        Me.cboTIPO_SENHA.Location = New System.Drawing.Point(132, 29)
        Me.cboTIPO_SENHA.Name = "cboTIPO_SENHA"
        Me.cboTIPO_SENHA.Size = New System.Drawing.Size(178, 21)
        Me.cboTIPO_SENHA.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(16, 37)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Tipo"
        '
        'lblDICA_SENHA
        '
        Me.lblDICA_SENHA.AutoSize = True
        Me.lblDICA_SENHA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDICA_SENHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblDICA_SENHA.Location = New System.Drawing.Point(16, 145)
        Me.lblDICA_SENHA.Name = "lblDICA_SENHA"
        Me.lblDICA_SENHA.Size = New System.Drawing.Size(88, 13)
        Me.lblDICA_SENHA.TabIndex = 18
        Me.lblDICA_SENHA.Text = "Dica da senha"
        '
        'lblCONFIRMAR_SENHA
        '
        Me.lblCONFIRMAR_SENHA.AutoSize = True
        Me.lblCONFIRMAR_SENHA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCONFIRMAR_SENHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblCONFIRMAR_SENHA.Location = New System.Drawing.Point(16, 118)
        Me.lblCONFIRMAR_SENHA.Name = "lblCONFIRMAR_SENHA"
        Me.lblCONFIRMAR_SENHA.Size = New System.Drawing.Size(103, 13)
        Me.lblCONFIRMAR_SENHA.TabIndex = 17
        Me.lblCONFIRMAR_SENHA.Text = "Confirmar senha"
        '
        'txtDICA
        '
        Me.txtDICA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDICA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDICA.Location = New System.Drawing.Point(132, 137)
        Me.txtDICA.MaxLength = 255
        Me.txtDICA.Name = "txtDICA"
        Me.txtDICA.Size = New System.Drawing.Size(178, 21)
        Me.txtDICA.TabIndex = 4
        '
        'txtR_SENHA
        '
        Me.txtR_SENHA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR_SENHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtR_SENHA.Location = New System.Drawing.Point(132, 110)
        Me.txtR_SENHA.MaxLength = 20
        Me.txtR_SENHA.Name = "txtR_SENHA"
        Me.txtR_SENHA.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtR_SENHA.Size = New System.Drawing.Size(105, 21)
        Me.txtR_SENHA.TabIndex = 3
        Me.txtR_SENHA.UseSystemPasswordChar = True
        '
        'btnSalvar
        '
        Me.btnSalvar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnSalvar.Location = New System.Drawing.Point(136, 207)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(84, 20)
        Me.btnSalvar.TabIndex = 6
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnFECHAR.Location = New System.Drawing.Point(226, 207)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnFECHAR.TabIndex = 6
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'txtNOVA_SENHA
        '
        Me.txtNOVA_SENHA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNOVA_SENHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOVA_SENHA.Location = New System.Drawing.Point(132, 83)
        Me.txtNOVA_SENHA.MaxLength = 20
        Me.txtNOVA_SENHA.Name = "txtNOVA_SENHA"
        Me.txtNOVA_SENHA.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNOVA_SENHA.Size = New System.Drawing.Size(105, 21)
        Me.txtNOVA_SENHA.TabIndex = 2
        Me.txtNOVA_SENHA.UseSystemPasswordChar = True
        '
        'lblN_SENHA
        '
        Me.lblN_SENHA.AutoSize = True
        Me.lblN_SENHA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblN_SENHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblN_SENHA.Location = New System.Drawing.Point(16, 91)
        Me.lblN_SENHA.Name = "lblN_SENHA"
        Me.lblN_SENHA.Size = New System.Drawing.Size(74, 13)
        Me.lblN_SENHA.TabIndex = 13
        Me.lblN_SENHA.Text = "Nova senha"
        '
        'lblSENHA_ATUAL
        '
        Me.lblSENHA_ATUAL.AutoSize = True
        Me.lblSENHA_ATUAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSENHA_ATUAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblSENHA_ATUAL.Location = New System.Drawing.Point(16, 64)
        Me.lblSENHA_ATUAL.Name = "lblSENHA_ATUAL"
        Me.lblSENHA_ATUAL.Size = New System.Drawing.Size(75, 13)
        Me.lblSENHA_ATUAL.TabIndex = 12
        Me.lblSENHA_ATUAL.Text = "Senha atual"
        '
        'txtSENHA_ATUAL
        '
        Me.txtSENHA_ATUAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSENHA_ATUAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSENHA_ATUAL.Location = New System.Drawing.Point(132, 56)
        Me.txtSENHA_ATUAL.MaxLength = 20
        Me.txtSENHA_ATUAL.Name = "txtSENHA_ATUAL"
        Me.txtSENHA_ATUAL.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSENHA_ATUAL.Size = New System.Drawing.Size(105, 21)
        Me.txtSENHA_ATUAL.TabIndex = 1
        Me.txtSENHA_ATUAL.UseSystemPasswordChar = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(5, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Senhas"
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCANCELAR.Location = New System.Drawing.Point(110, 286)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 5
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(20, 286)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 1
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'pnlEMPRESAS
        '
        Me.pnlEMPRESAS.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlEMPRESAS.Controls.Add(Me.lstEMPRESAS)
        Me.pnlEMPRESAS.Controls.Add(Me.Label4)
        Me.pnlEMPRESAS.Controls.Add(Me.chkEMPRESA)
        Me.pnlEMPRESAS.Controls.Add(Me.btnEMPRESAS_FECHAR)
        Me.pnlEMPRESAS.Controls.Add(Me.Label16)
        Me.pnlEMPRESAS.Location = New System.Drawing.Point(711, 12)
        Me.pnlEMPRESAS.Name = "pnlEMPRESAS"
        Me.pnlEMPRESAS.Size = New System.Drawing.Size(340, 203)
        Me.pnlEMPRESAS.TabIndex = 58
        Me.pnlEMPRESAS.Visible = False
        '
        'lstEMPRESAS
        '
        Me.lstEMPRESAS.Enabled = False
        Me.lstEMPRESAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstEMPRESAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstEMPRESAS.FormattingEnabled = True
        Me.lstEMPRESAS.Location = New System.Drawing.Point(8, 63)
        Me.lstEMPRESAS.Name = "lstEMPRESAS"
        Me.lstEMPRESAS.Size = New System.Drawing.Size(318, 100)
        Me.lstEMPRESAS.TabIndex = 35
        Me.lstEMPRESAS.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(5, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(291, 13)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Selecione as empresas que o usuário terá acesso"
        '
        'chkEMPRESA
        '
        Me.chkEMPRESA.AutoSize = True
        Me.chkEMPRESA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEMPRESA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkEMPRESA.Location = New System.Drawing.Point(8, 27)
        Me.chkEMPRESA.Name = "chkEMPRESA"
        Me.chkEMPRESA.Size = New System.Drawing.Size(252, 17)
        Me.chkEMPRESA.TabIndex = 33
        Me.chkEMPRESA.TabStop = False
        Me.chkEMPRESA.Text = "Ativar restrição de acesso por empresa"
        Me.chkEMPRESA.UseVisualStyleBackColor = True
        '
        'btnEMPRESAS_FECHAR
        '
        Me.btnEMPRESAS_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEMPRESAS_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEMPRESAS_FECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnEMPRESAS_FECHAR.Location = New System.Drawing.Point(242, 172)
        Me.btnEMPRESAS_FECHAR.Name = "btnEMPRESAS_FECHAR"
        Me.btnEMPRESAS_FECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnEMPRESAS_FECHAR.TabIndex = 6
        Me.btnEMPRESAS_FECHAR.Text = "Fechar"
        Me.btnEMPRESAS_FECHAR.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(5, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(188, 16)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Restrições por Empresas"
        '
        'pnlCLASSIFICACOES
        '
        Me.pnlCLASSIFICACOES.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCLASSIFICACOES.Controls.Add(Me.lstCLASSIFICACOES)
        Me.pnlCLASSIFICACOES.Controls.Add(Me.Label11)
        Me.pnlCLASSIFICACOES.Controls.Add(Me.chkCLASSIFICACOES)
        Me.pnlCLASSIFICACOES.Controls.Add(Me.btnCLASSIFICACOES_FECHAR)
        Me.pnlCLASSIFICACOES.Controls.Add(Me.Label12)
        Me.pnlCLASSIFICACOES.Location = New System.Drawing.Point(697, 287)
        Me.pnlCLASSIFICACOES.Name = "pnlCLASSIFICACOES"
        Me.pnlCLASSIFICACOES.Size = New System.Drawing.Size(340, 203)
        Me.pnlCLASSIFICACOES.TabIndex = 59
        Me.pnlCLASSIFICACOES.Visible = False
        '
        'lstCLASSIFICACOES
        '
        Me.lstCLASSIFICACOES.Enabled = False
        Me.lstCLASSIFICACOES.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCLASSIFICACOES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstCLASSIFICACOES.FormattingEnabled = True
        Me.lstCLASSIFICACOES.Location = New System.Drawing.Point(8, 63)
        Me.lstCLASSIFICACOES.Name = "lstCLASSIFICACOES"
        Me.lstCLASSIFICACOES.Size = New System.Drawing.Size(318, 100)
        Me.lstCLASSIFICACOES.TabIndex = 35
        Me.lstCLASSIFICACOES.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(5, 47)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(312, 13)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "Selecione as classificações que o usuário terá acesso"
        '
        'chkCLASSIFICACOES
        '
        Me.chkCLASSIFICACOES.AutoSize = True
        Me.chkCLASSIFICACOES.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCLASSIFICACOES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkCLASSIFICACOES.Location = New System.Drawing.Point(8, 27)
        Me.chkCLASSIFICACOES.Name = "chkCLASSIFICACOES"
        Me.chkCLASSIFICACOES.Size = New System.Drawing.Size(279, 17)
        Me.chkCLASSIFICACOES.TabIndex = 33
        Me.chkCLASSIFICACOES.TabStop = False
        Me.chkCLASSIFICACOES.Text = "Ativar restrição de acesso por classificações"
        Me.chkCLASSIFICACOES.UseVisualStyleBackColor = True
        '
        'btnCLASSIFICACOES_FECHAR
        '
        Me.btnCLASSIFICACOES_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCLASSIFICACOES_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCLASSIFICACOES_FECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCLASSIFICACOES_FECHAR.Location = New System.Drawing.Point(242, 172)
        Me.btnCLASSIFICACOES_FECHAR.Name = "btnCLASSIFICACOES_FECHAR"
        Me.btnCLASSIFICACOES_FECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCLASSIFICACOES_FECHAR.TabIndex = 6
        Me.btnCLASSIFICACOES_FECHAR.Text = "Fechar"
        Me.btnCLASSIFICACOES_FECHAR.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(5, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(219, 16)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Restrições por Classificações"
        '
        'pnlEQUIPAMENTOS
        '
        Me.pnlEQUIPAMENTOS.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlEQUIPAMENTOS.Controls.Add(Me.lstEQUIPAMENTOS)
        Me.pnlEQUIPAMENTOS.Controls.Add(Me.Label13)
        Me.pnlEQUIPAMENTOS.Controls.Add(Me.chkEQUIPAMENTOS)
        Me.pnlEQUIPAMENTOS.Controls.Add(Me.btnEQUIPAMENTO_FECHAR)
        Me.pnlEQUIPAMENTOS.Controls.Add(Me.Label14)
        Me.pnlEQUIPAMENTOS.Location = New System.Drawing.Point(14, 321)
        Me.pnlEQUIPAMENTOS.Name = "pnlEQUIPAMENTOS"
        Me.pnlEQUIPAMENTOS.Size = New System.Drawing.Size(340, 203)
        Me.pnlEQUIPAMENTOS.TabIndex = 60
        Me.pnlEQUIPAMENTOS.Visible = False
        '
        'lstEQUIPAMENTOS
        '
        Me.lstEQUIPAMENTOS.Enabled = False
        Me.lstEQUIPAMENTOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstEQUIPAMENTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstEQUIPAMENTOS.FormattingEnabled = True
        Me.lstEQUIPAMENTOS.Location = New System.Drawing.Point(8, 63)
        Me.lstEQUIPAMENTOS.Name = "lstEQUIPAMENTOS"
        Me.lstEQUIPAMENTOS.Size = New System.Drawing.Size(318, 100)
        Me.lstEQUIPAMENTOS.TabIndex = 35
        Me.lstEQUIPAMENTOS.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(5, 47)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(315, 13)
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "Selecione os equipamentos que o usuário terá acesso"
        '
        'chkEQUIPAMENTOS
        '
        Me.chkEQUIPAMENTOS.AutoSize = True
        Me.chkEQUIPAMENTOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEQUIPAMENTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkEQUIPAMENTOS.Location = New System.Drawing.Point(8, 27)
        Me.chkEQUIPAMENTOS.Name = "chkEQUIPAMENTOS"
        Me.chkEQUIPAMENTOS.Size = New System.Drawing.Size(282, 17)
        Me.chkEQUIPAMENTOS.TabIndex = 33
        Me.chkEQUIPAMENTOS.TabStop = False
        Me.chkEQUIPAMENTOS.Text = "Ativar restrição de acesso por equipamentos"
        Me.chkEQUIPAMENTOS.UseVisualStyleBackColor = True
        '
        'btnEQUIPAMENTO_FECHAR
        '
        Me.btnEQUIPAMENTO_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEQUIPAMENTO_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEQUIPAMENTO_FECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnEQUIPAMENTO_FECHAR.Location = New System.Drawing.Point(242, 172)
        Me.btnEQUIPAMENTO_FECHAR.Name = "btnEQUIPAMENTO_FECHAR"
        Me.btnEQUIPAMENTO_FECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnEQUIPAMENTO_FECHAR.TabIndex = 6
        Me.btnEQUIPAMENTO_FECHAR.Text = "Fechar"
        Me.btnEQUIPAMENTO_FECHAR.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(5, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(220, 16)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Restrições por Equipamentos"
        '
        'pnlRESTRI_CONTAS
        '
        Me.pnlRESTRI_CONTAS.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.btnRESTRI_CONTA_FECHAR)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.pnlADMIN)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.cboCONTA_CORRENTE)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.lblCONTACORRENTE)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.chkCONTA_CORRENTE)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.pnlALTERAR_SENHA)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.lnkSENHA_EXCLUIR_PAGTO)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.lnkSENHA_ALTERAR_PAGTO)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.lnkSENHA_INCLUIR_PAGTO)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.lnkSENHA_EXCLUIR_CONTA)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.lnkSENHA_ALTERAR_CONTA)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.lnkSENHA_INCLUIR_CONTA)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.chkEXCLUIR_PAGTOS)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.chkALTERAR_PAGTOS)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.chkINCLUIR_PAGTOS)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.chkEXCLUIR_CONTA)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.chkALTERAR_CONTA)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.chkINCLUIR_CONTA)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.Label24)
        Me.pnlRESTRI_CONTAS.Controls.Add(Me.lblCONTA_CORRENTE)
        Me.pnlRESTRI_CONTAS.Location = New System.Drawing.Point(794, 225)
        Me.pnlRESTRI_CONTAS.Name = "pnlRESTRI_CONTAS"
        Me.pnlRESTRI_CONTAS.Size = New System.Drawing.Size(290, 281)
        Me.pnlRESTRI_CONTAS.TabIndex = 61
        Me.pnlRESTRI_CONTAS.Visible = False
        '
        'btnRESTRI_CONTA_FECHAR
        '
        Me.btnRESTRI_CONTA_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRESTRI_CONTA_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRESTRI_CONTA_FECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnRESTRI_CONTA_FECHAR.Location = New System.Drawing.Point(191, 249)
        Me.btnRESTRI_CONTA_FECHAR.Name = "btnRESTRI_CONTA_FECHAR"
        Me.btnRESTRI_CONTA_FECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnRESTRI_CONTA_FECHAR.TabIndex = 17
        Me.btnRESTRI_CONTA_FECHAR.Text = "Fechar"
        Me.btnRESTRI_CONTA_FECHAR.UseVisualStyleBackColor = True
        '
        'pnlADMIN
        '
        Me.pnlADMIN.Controls.Add(Me.Label15)
        Me.pnlADMIN.Location = New System.Drawing.Point(323, 38)
        Me.pnlADMIN.Name = "pnlADMIN"
        Me.pnlADMIN.Size = New System.Drawing.Size(276, 118)
        Me.pnlADMIN.TabIndex = 63
        Me.pnlADMIN.Visible = False
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(11, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(257, 109)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "Não é possível alterar as configurações de restrições de contas a receber para us" & _
            "uários administradores pois eles tem permissão para efetuar qualquer alteração n" & _
            "o sistema."
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboCONTA_CORRENTE
        '
        Me.cboCONTA_CORRENTE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCONTA_CORRENTE.Enabled = False
        Me.cboCONTA_CORRENTE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCONTA_CORRENTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCONTA_CORRENTE.FormattingEnabled = True
        Me.cboCONTA_CORRENTE.Location = New System.Drawing.Point(133, 213)
        Me.cboCONTA_CORRENTE.Name = "cboCONTA_CORRENTE"
        Me.cboCONTA_CORRENTE.Size = New System.Drawing.Size(144, 21)
        Me.cboCONTA_CORRENTE.TabIndex = 16
        '
        'lblCONTACORRENTE
        '
        Me.lblCONTACORRENTE.AutoSize = True
        Me.lblCONTACORRENTE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCONTACORRENTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblCONTACORRENTE.Location = New System.Drawing.Point(34, 221)
        Me.lblCONTACORRENTE.Name = "lblCONTACORRENTE"
        Me.lblCONTACORRENTE.Size = New System.Drawing.Size(93, 13)
        Me.lblCONTACORRENTE.TabIndex = 15
        Me.lblCONTACORRENTE.Text = "Conta corrente"
        '
        'chkCONTA_CORRENTE
        '
        Me.chkCONTA_CORRENTE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCONTA_CORRENTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkCONTA_CORRENTE.Location = New System.Drawing.Point(11, 175)
        Me.chkCONTA_CORRENTE.Name = "chkCONTA_CORRENTE"
        Me.chkCONTA_CORRENTE.Size = New System.Drawing.Size(14, 25)
        Me.chkCONTA_CORRENTE.TabIndex = 13
        Me.chkCONTA_CORRENTE.TabStop = False
        Me.chkCONTA_CORRENTE.UseVisualStyleBackColor = True
        '
        'pnlALTERAR_SENHA
        '
        Me.pnlALTERAR_SENHA.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlALTERAR_SENHA.Controls.Add(Me.chkSOLICITAR_SENHA)
        Me.pnlALTERAR_SENHA.Controls.Add(Me.Label21)
        Me.pnlALTERAR_SENHA.Controls.Add(Me.txtALT_SENHA_CONFIRMAR)
        Me.pnlALTERAR_SENHA.Controls.Add(Me.btnALT_SENHA_OK)
        Me.pnlALTERAR_SENHA.Controls.Add(Me.btnALT_SENHA_FECHAR)
        Me.pnlALTERAR_SENHA.Controls.Add(Me.txtALT_SENHA_NOVA)
        Me.pnlALTERAR_SENHA.Controls.Add(Me.Label22)
        Me.pnlALTERAR_SENHA.Controls.Add(Me.Label23)
        Me.pnlALTERAR_SENHA.Controls.Add(Me.txtALT_SENHA_ATUAL)
        Me.pnlALTERAR_SENHA.Controls.Add(Me.Label25)
        Me.pnlALTERAR_SENHA.Location = New System.Drawing.Point(173, 297)
        Me.pnlALTERAR_SENHA.Name = "pnlALTERAR_SENHA"
        Me.pnlALTERAR_SENHA.Size = New System.Drawing.Size(247, 175)
        Me.pnlALTERAR_SENHA.TabIndex = 62
        Me.pnlALTERAR_SENHA.Visible = False
        '
        'chkSOLICITAR_SENHA
        '
        Me.chkSOLICITAR_SENHA.AutoSize = True
        Me.chkSOLICITAR_SENHA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSOLICITAR_SENHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkSOLICITAR_SENHA.Location = New System.Drawing.Point(11, 36)
        Me.chkSOLICITAR_SENHA.Name = "chkSOLICITAR_SENHA"
        Me.chkSOLICITAR_SENHA.Size = New System.Drawing.Size(199, 17)
        Me.chkSOLICITAR_SENHA.TabIndex = 44
        Me.chkSOLICITAR_SENHA.TabStop = False
        Me.chkSOLICITAR_SENHA.Text = "Solicitar senha para esta ação"
        Me.chkSOLICITAR_SENHA.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(8, 122)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(103, 13)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "Confirmar senha"
        '
        'txtALT_SENHA_CONFIRMAR
        '
        Me.txtALT_SENHA_CONFIRMAR.Enabled = False
        Me.txtALT_SENHA_CONFIRMAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtALT_SENHA_CONFIRMAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtALT_SENHA_CONFIRMAR.Location = New System.Drawing.Point(129, 114)
        Me.txtALT_SENHA_CONFIRMAR.MaxLength = 20
        Me.txtALT_SENHA_CONFIRMAR.Name = "txtALT_SENHA_CONFIRMAR"
        Me.txtALT_SENHA_CONFIRMAR.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtALT_SENHA_CONFIRMAR.Size = New System.Drawing.Size(105, 21)
        Me.txtALT_SENHA_CONFIRMAR.TabIndex = 2
        Me.txtALT_SENHA_CONFIRMAR.UseSystemPasswordChar = True
        '
        'btnALT_SENHA_OK
        '
        Me.btnALT_SENHA_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnALT_SENHA_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnALT_SENHA_OK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnALT_SENHA_OK.Location = New System.Drawing.Point(60, 144)
        Me.btnALT_SENHA_OK.Name = "btnALT_SENHA_OK"
        Me.btnALT_SENHA_OK.Size = New System.Drawing.Size(84, 20)
        Me.btnALT_SENHA_OK.TabIndex = 3
        Me.btnALT_SENHA_OK.Text = "OK"
        Me.btnALT_SENHA_OK.UseVisualStyleBackColor = True
        '
        'btnALT_SENHA_FECHAR
        '
        Me.btnALT_SENHA_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnALT_SENHA_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnALT_SENHA_FECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnALT_SENHA_FECHAR.Location = New System.Drawing.Point(150, 144)
        Me.btnALT_SENHA_FECHAR.Name = "btnALT_SENHA_FECHAR"
        Me.btnALT_SENHA_FECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnALT_SENHA_FECHAR.TabIndex = 4
        Me.btnALT_SENHA_FECHAR.Text = "Fechar"
        Me.btnALT_SENHA_FECHAR.UseVisualStyleBackColor = True
        '
        'txtALT_SENHA_NOVA
        '
        Me.txtALT_SENHA_NOVA.Enabled = False
        Me.txtALT_SENHA_NOVA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtALT_SENHA_NOVA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtALT_SENHA_NOVA.Location = New System.Drawing.Point(129, 87)
        Me.txtALT_SENHA_NOVA.MaxLength = 20
        Me.txtALT_SENHA_NOVA.Name = "txtALT_SENHA_NOVA"
        Me.txtALT_SENHA_NOVA.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtALT_SENHA_NOVA.Size = New System.Drawing.Size(105, 21)
        Me.txtALT_SENHA_NOVA.TabIndex = 1
        Me.txtALT_SENHA_NOVA.UseSystemPasswordChar = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(9, 95)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(74, 13)
        Me.Label22.TabIndex = 13
        Me.Label22.Text = "Nova senha"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(8, 68)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(75, 13)
        Me.Label23.TabIndex = 12
        Me.Label23.Text = "Senha atual"
        '
        'txtALT_SENHA_ATUAL
        '
        Me.txtALT_SENHA_ATUAL.Enabled = False
        Me.txtALT_SENHA_ATUAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtALT_SENHA_ATUAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtALT_SENHA_ATUAL.Location = New System.Drawing.Point(129, 60)
        Me.txtALT_SENHA_ATUAL.MaxLength = 20
        Me.txtALT_SENHA_ATUAL.Name = "txtALT_SENHA_ATUAL"
        Me.txtALT_SENHA_ATUAL.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtALT_SENHA_ATUAL.Size = New System.Drawing.Size(105, 21)
        Me.txtALT_SENHA_ATUAL.TabIndex = 0
        Me.txtALT_SENHA_ATUAL.UseSystemPasswordChar = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(8, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(106, 16)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Alterar senha"
        '
        'lnkSENHA_EXCLUIR_PAGTO
        '
        Me.lnkSENHA_EXCLUIR_PAGTO.AutoSize = True
        Me.lnkSENHA_EXCLUIR_PAGTO.Enabled = False
        Me.lnkSENHA_EXCLUIR_PAGTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSENHA_EXCLUIR_PAGTO.Location = New System.Drawing.Point(234, 153)
        Me.lnkSENHA_EXCLUIR_PAGTO.Name = "lnkSENHA_EXCLUIR_PAGTO"
        Me.lnkSENHA_EXCLUIR_PAGTO.Size = New System.Drawing.Size(43, 13)
        Me.lnkSENHA_EXCLUIR_PAGTO.TabIndex = 12
        Me.lnkSENHA_EXCLUIR_PAGTO.TabStop = True
        Me.lnkSENHA_EXCLUIR_PAGTO.Text = "Senha"
        '
        'lnkSENHA_ALTERAR_PAGTO
        '
        Me.lnkSENHA_ALTERAR_PAGTO.AutoSize = True
        Me.lnkSENHA_ALTERAR_PAGTO.Enabled = False
        Me.lnkSENHA_ALTERAR_PAGTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSENHA_ALTERAR_PAGTO.Location = New System.Drawing.Point(234, 130)
        Me.lnkSENHA_ALTERAR_PAGTO.Name = "lnkSENHA_ALTERAR_PAGTO"
        Me.lnkSENHA_ALTERAR_PAGTO.Size = New System.Drawing.Size(43, 13)
        Me.lnkSENHA_ALTERAR_PAGTO.TabIndex = 10
        Me.lnkSENHA_ALTERAR_PAGTO.TabStop = True
        Me.lnkSENHA_ALTERAR_PAGTO.Text = "Senha"
        '
        'lnkSENHA_INCLUIR_PAGTO
        '
        Me.lnkSENHA_INCLUIR_PAGTO.AutoSize = True
        Me.lnkSENHA_INCLUIR_PAGTO.Enabled = False
        Me.lnkSENHA_INCLUIR_PAGTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSENHA_INCLUIR_PAGTO.Location = New System.Drawing.Point(234, 107)
        Me.lnkSENHA_INCLUIR_PAGTO.Name = "lnkSENHA_INCLUIR_PAGTO"
        Me.lnkSENHA_INCLUIR_PAGTO.Size = New System.Drawing.Size(43, 13)
        Me.lnkSENHA_INCLUIR_PAGTO.TabIndex = 8
        Me.lnkSENHA_INCLUIR_PAGTO.TabStop = True
        Me.lnkSENHA_INCLUIR_PAGTO.Text = "Senha"
        '
        'lnkSENHA_EXCLUIR_CONTA
        '
        Me.lnkSENHA_EXCLUIR_CONTA.AutoSize = True
        Me.lnkSENHA_EXCLUIR_CONTA.Enabled = False
        Me.lnkSENHA_EXCLUIR_CONTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSENHA_EXCLUIR_CONTA.Location = New System.Drawing.Point(234, 84)
        Me.lnkSENHA_EXCLUIR_CONTA.Name = "lnkSENHA_EXCLUIR_CONTA"
        Me.lnkSENHA_EXCLUIR_CONTA.Size = New System.Drawing.Size(43, 13)
        Me.lnkSENHA_EXCLUIR_CONTA.TabIndex = 6
        Me.lnkSENHA_EXCLUIR_CONTA.TabStop = True
        Me.lnkSENHA_EXCLUIR_CONTA.Text = "Senha"
        '
        'lnkSENHA_ALTERAR_CONTA
        '
        Me.lnkSENHA_ALTERAR_CONTA.AutoSize = True
        Me.lnkSENHA_ALTERAR_CONTA.Enabled = False
        Me.lnkSENHA_ALTERAR_CONTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSENHA_ALTERAR_CONTA.Location = New System.Drawing.Point(234, 61)
        Me.lnkSENHA_ALTERAR_CONTA.Name = "lnkSENHA_ALTERAR_CONTA"
        Me.lnkSENHA_ALTERAR_CONTA.Size = New System.Drawing.Size(43, 13)
        Me.lnkSENHA_ALTERAR_CONTA.TabIndex = 4
        Me.lnkSENHA_ALTERAR_CONTA.TabStop = True
        Me.lnkSENHA_ALTERAR_CONTA.Text = "Senha"
        '
        'lnkSENHA_INCLUIR_CONTA
        '
        Me.lnkSENHA_INCLUIR_CONTA.AutoSize = True
        Me.lnkSENHA_INCLUIR_CONTA.Enabled = False
        Me.lnkSENHA_INCLUIR_CONTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSENHA_INCLUIR_CONTA.Location = New System.Drawing.Point(234, 38)
        Me.lnkSENHA_INCLUIR_CONTA.Name = "lnkSENHA_INCLUIR_CONTA"
        Me.lnkSENHA_INCLUIR_CONTA.Size = New System.Drawing.Size(43, 13)
        Me.lnkSENHA_INCLUIR_CONTA.TabIndex = 2
        Me.lnkSENHA_INCLUIR_CONTA.TabStop = True
        Me.lnkSENHA_INCLUIR_CONTA.Text = "Senha"
        '
        'chkEXCLUIR_PAGTOS
        '
        Me.chkEXCLUIR_PAGTOS.AutoSize = True
        Me.chkEXCLUIR_PAGTOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEXCLUIR_PAGTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkEXCLUIR_PAGTOS.Location = New System.Drawing.Point(11, 152)
        Me.chkEXCLUIR_PAGTOS.Name = "chkEXCLUIR_PAGTOS"
        Me.chkEXCLUIR_PAGTOS.Size = New System.Drawing.Size(187, 17)
        Me.chkEXCLUIR_PAGTOS.TabIndex = 11
        Me.chkEXCLUIR_PAGTOS.TabStop = False
        Me.chkEXCLUIR_PAGTOS.Text = "Permitir excluir pagamentos"
        Me.chkEXCLUIR_PAGTOS.UseVisualStyleBackColor = True
        '
        'chkALTERAR_PAGTOS
        '
        Me.chkALTERAR_PAGTOS.AutoSize = True
        Me.chkALTERAR_PAGTOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkALTERAR_PAGTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkALTERAR_PAGTOS.Location = New System.Drawing.Point(11, 129)
        Me.chkALTERAR_PAGTOS.Name = "chkALTERAR_PAGTOS"
        Me.chkALTERAR_PAGTOS.Size = New System.Drawing.Size(187, 17)
        Me.chkALTERAR_PAGTOS.TabIndex = 9
        Me.chkALTERAR_PAGTOS.TabStop = False
        Me.chkALTERAR_PAGTOS.Text = "Permitir alterar pagamentos"
        Me.chkALTERAR_PAGTOS.UseVisualStyleBackColor = True
        '
        'chkINCLUIR_PAGTOS
        '
        Me.chkINCLUIR_PAGTOS.AutoSize = True
        Me.chkINCLUIR_PAGTOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkINCLUIR_PAGTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkINCLUIR_PAGTOS.Location = New System.Drawing.Point(11, 106)
        Me.chkINCLUIR_PAGTOS.Name = "chkINCLUIR_PAGTOS"
        Me.chkINCLUIR_PAGTOS.Size = New System.Drawing.Size(183, 17)
        Me.chkINCLUIR_PAGTOS.TabIndex = 7
        Me.chkINCLUIR_PAGTOS.TabStop = False
        Me.chkINCLUIR_PAGTOS.Text = "Permitir incluir pagamentos"
        Me.chkINCLUIR_PAGTOS.UseVisualStyleBackColor = True
        '
        'chkEXCLUIR_CONTA
        '
        Me.chkEXCLUIR_CONTA.AutoSize = True
        Me.chkEXCLUIR_CONTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEXCLUIR_CONTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkEXCLUIR_CONTA.Location = New System.Drawing.Point(11, 83)
        Me.chkEXCLUIR_CONTA.Name = "chkEXCLUIR_CONTA"
        Me.chkEXCLUIR_CONTA.Size = New System.Drawing.Size(213, 17)
        Me.chkEXCLUIR_CONTA.TabIndex = 5
        Me.chkEXCLUIR_CONTA.TabStop = False
        Me.chkEXCLUIR_CONTA.Text = "Permitir excluir contas a receber"
        Me.chkEXCLUIR_CONTA.UseVisualStyleBackColor = True
        '
        'chkALTERAR_CONTA
        '
        Me.chkALTERAR_CONTA.AutoSize = True
        Me.chkALTERAR_CONTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkALTERAR_CONTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkALTERAR_CONTA.Location = New System.Drawing.Point(11, 60)
        Me.chkALTERAR_CONTA.Name = "chkALTERAR_CONTA"
        Me.chkALTERAR_CONTA.Size = New System.Drawing.Size(213, 17)
        Me.chkALTERAR_CONTA.TabIndex = 3
        Me.chkALTERAR_CONTA.TabStop = False
        Me.chkALTERAR_CONTA.Text = "Permitir alterar contas a receber"
        Me.chkALTERAR_CONTA.UseVisualStyleBackColor = True
        '
        'chkINCLUIR_CONTA
        '
        Me.chkINCLUIR_CONTA.AutoSize = True
        Me.chkINCLUIR_CONTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkINCLUIR_CONTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkINCLUIR_CONTA.Location = New System.Drawing.Point(11, 37)
        Me.chkINCLUIR_CONTA.Name = "chkINCLUIR_CONTA"
        Me.chkINCLUIR_CONTA.Size = New System.Drawing.Size(209, 17)
        Me.chkINCLUIR_CONTA.TabIndex = 1
        Me.chkINCLUIR_CONTA.TabStop = False
        Me.chkINCLUIR_CONTA.Text = "Permitir incluir contas a receber"
        Me.chkINCLUIR_CONTA.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(8, 8)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(252, 16)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Restrições para Contas a Receber"
        '
        'lblCONTA_CORRENTE
        '
        Me.lblCONTA_CORRENTE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCONTA_CORRENTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblCONTA_CORRENTE.Location = New System.Drawing.Point(27, 179)
        Me.lblCONTA_CORRENTE.Name = "lblCONTA_CORRENTE"
        Me.lblCONTA_CORRENTE.Size = New System.Drawing.Size(246, 30)
        Me.lblCONTA_CORRENTE.TabIndex = 14
        Me.lblCONTA_CORRENTE.Text = "Permitir ao usuário fazer pagamentos de contas apenas para uma conta corrente esp" & _
            "ecífica"
        '
        'frmUSUARIOS_DADOS
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(721, 320)
        Me.Controls.Add(Me.pnlRESTRI_CONTAS)
        Me.Controls.Add(Me.pnlCLASSIFICACOES)
        Me.Controls.Add(Me.pnlEQUIPAMENTOS)
        Me.Controls.Add(Me.pnlEMPRESAS)
        Me.Controls.Add(Me.mc)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.lblTITULO)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.pnlSENHAS)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmUSUARIOS_DADOS"
        Me.Text = "Cadastro de"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlUSUARIOS.ResumeLayout(False)
        Me.pnlUSUARIOS.PerformLayout()
        Me.pnlSENHAS.ResumeLayout(False)
        Me.pnlSENHAS.PerformLayout()
        Me.pnlEMPRESAS.ResumeLayout(False)
        Me.pnlEMPRESAS.PerformLayout()
        Me.pnlCLASSIFICACOES.ResumeLayout(False)
        Me.pnlCLASSIFICACOES.PerformLayout()
        Me.pnlEQUIPAMENTOS.ResumeLayout(False)
        Me.pnlEQUIPAMENTOS.PerformLayout()
        Me.pnlRESTRI_CONTAS.ResumeLayout(False)
        Me.pnlRESTRI_CONTAS.PerformLayout()
        Me.pnlADMIN.ResumeLayout(False)
        Me.pnlALTERAR_SENHA.ResumeLayout(False)
        Me.pnlALTERAR_SENHA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
