Partial Class frmCONTAS_RECEBER
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCONTAS_RECEBER))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL()
        Me.lblN_IDENTIFICADOR = New System.Windows.Forms.Label()
        Me.txtN_IDENTIFICADOR = New Galnelia.ControlsNet.secTEXT()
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
        Me.btnFILTRAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.dgvGRADE = New System.Windows.Forms.DataGridView()
        Me.pnlVAZIO = New Galnelia.ControlsNet.secPANEL()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlFILTROS = New Galnelia.ControlsNet.secPANEL()
        Me.btnDESMARCAR_PRODUTOS = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnMARCAR_PRODUTO = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.lstPRODUTOS = New System.Windows.Forms.CheckedListBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboSTATUS_CONTA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboFILTRO5 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.lblFILTRO5 = New System.Windows.Forms.Label()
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
        Me.lstSERVICOS = New System.Windows.Forms.CheckedListBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnOK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.cboCLASSIF = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboEMPRESA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlCONTA = New Galnelia.ControlsNet.secPANEL()
        Me.txtPRODUTO_QUANTIDADE = New Galnelia.ControlsNet.secTEXT()
        Me.lblPRODUTO_QUANTIDADE = New System.Windows.Forms.Label()
        Me.txtPRODUTO_VALOR_UNITARIO = New Galnelia.ControlsNet.secTEXT()
        Me.lblPRODUTO_VALOR_UNITARIO = New System.Windows.Forms.Label()
        Me.cboPRODUTO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.cboTIPO_CONTA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.lnkDESQUITAR = New System.Windows.Forms.LinkLabel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtBOLETO = New Galnelia.ControlsNet.secTEXT()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblPAGAMENTOS_TOTAL = New System.Windows.Forms.Label()
        Me.txtALTERACAO = New Galnelia.ControlsNet.secTEXT()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.btnREMOVER = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnINCLUIR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.dgvPAGAMENTOS = New System.Windows.Forms.DataGridView()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtQUITADO = New Galnelia.ControlsNet.secTEXT()
        Me.txtVALOR = New Galnelia.ControlsNet.secTEXT()
        Me.btnDATA = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtOBS = New Galnelia.ControlsNet.secTEXT()
        Me.cboSERVICO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.mskDATA = New Galnelia.ControlsNet.secMASKED()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnREG_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnREG_CANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.pnlIMPRIMIR = New Galnelia.ControlsNet.secPANEL()
        Me.nudSALTORECIBO = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.cboVIAS = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.cboTIPO_IMPRESSAO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lstCONTAS = New System.Windows.Forms.ListBox()
        Me.rdbESCOLHER_CONTA = New System.Windows.Forms.RadioButton()
        Me.rdbTODAS_CONTAS = New System.Windows.Forms.RadioButton()
        Me.btnOK_IMPRIMIR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCANCELAR_IMPRIMIR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lnkCONSULTA_CADASTRO = New System.Windows.Forms.LinkLabel()
        Me.imgFOTO = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblTOTAL_NUM = New System.Windows.Forms.Label()
        Me.lblATRASO_NUM = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.mc = New System.Windows.Forms.MonthCalendar()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnLIMPA_CHEQUE = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.lblSTATUS_ACESSO = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblATRASO_VALOR = New System.Windows.Forms.Label()
        Me.lblTOTAL_VALOR = New System.Windows.Forms.Label()
        Me.lnkEXCLUIR = New System.Windows.Forms.LinkLabel()
        Me.lnkALTERAR = New System.Windows.Forms.LinkLabel()
        Me.lnkINCLUIR = New System.Windows.Forms.LinkLabel()
        Me.lnkINC_PARCELA = New System.Windows.Forms.LinkLabel()
        Me.pnlPAGAMENTO = New Galnelia.ControlsNet.secPANEL()
        Me.pnlCHEQUE = New System.Windows.Forms.FlowLayoutPanel()
        Me.txtCHEQUE = New Galnelia.ControlsNet.secTEXT()
        Me.btnINCLUI_ALTERA_CHEQUE = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.lblCHEQUE = New System.Windows.Forms.Label()
        Me.txtALTERADO = New Galnelia.ControlsNet.secTEXT()
        Me.lblULTIMA_ALTERACAO = New System.Windows.Forms.Label()
        Me.btnDATA_PAGO = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.cboCONTA_CORRENTE = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.txtVALOR_PAGO = New Galnelia.ControlsNet.secTEXT()
        Me.lblCONTA_CORRENTE = New System.Windows.Forms.Label()
        Me.cboTIPO_PAGTO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.mskDATA_PAGO = New Galnelia.ControlsNet.secMASKED()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.btnPAGAMENTO_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnPAGAMENTO_CANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblVALOR_UNITARIO = New Galnelia.ControlsNet.secPANEL()
        Me.pnlTEXT = New System.Windows.Forms.Panel()
        Me.txtSERVICO_DATA_VALOR = New Galnelia.ControlsNet.secTEXT()
        Me.pnlCOMBO = New System.Windows.Forms.Panel()
        Me.lblVALOR_SERVICO = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.cboPARCELA_SERVICO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.chkPARCELAS_ARREDONDAR = New System.Windows.Forms.CheckBox()
        Me.cboJUROS_TIPO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtJUROS_TAXA = New Galnelia.ControlsNet.secTEXT()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.chkCALC_JUROS = New System.Windows.Forms.CheckBox()
        Me.pnlPARCELAMENTO_INCLUIR = New Galnelia.ControlsNet.secPANEL()
        Me.txtVALOR_PARCELA = New Galnelia.ControlsNet.secTEXT()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.btnDATA_PARCELA = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.mskDATA_PARCELA = New Galnelia.ControlsNet.secMASKED()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnINCLUIR_PARCELA_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnINCLUIR_PARCELA_CANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblPARCELA_TOTAL = New System.Windows.Forms.Label()
        Me.btnPARCELA_EXCLUIR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnPARCELA_INCLUIR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.dgvPARCELAS = New System.Windows.Forms.DataGridView()
        Me.lnkPREVER_PARCELAS = New System.Windows.Forms.LinkLabel()
        Me.txtPARCELA_NUMERO = New Galnelia.ControlsNet.secTEXT()
        Me.txtPARCELA_DIA_VENCTO = New Galnelia.ControlsNet.secTEXT()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.btnPARCELA_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnPARCELA_CANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.pnlVISITANTE = New Galnelia.ControlsNet.secPANEL()
        Me.lblVISITANTE = New System.Windows.Forms.Label()
        Me.lnkGERAR_BOLETOS = New System.Windows.Forms.LinkLabel()
        Me.pnlCONTA_GERACAO = New Galnelia.ControlsNet.secPANEL()
        Me.cboCONTA_GERACAO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.btnOK_GERACAO = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCANCELAR_GERACAO = New Galnelia.ControlsNet.secBOTAO()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.btnIMPRIMIR_RELATORIO = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.lnkPARCELAR_CONTA = New System.Windows.Forms.LinkLabel()
        Me.lblLINK_PROPAGANDA = New System.Windows.Forms.Label()
        Me.SecPANEL1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVAZIO.SuspendLayout()
        Me.pnlFILTROS.SuspendLayout()
        Me.pnlCONTA.SuspendLayout()
        CType(Me.dgvPAGAMENTOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlIMPRIMIR.SuspendLayout()
        CType(Me.nudSALTORECIBO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFOTO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPAGAMENTO.SuspendLayout()
        Me.pnlCHEQUE.SuspendLayout()
        Me.lblVALOR_UNITARIO.SuspendLayout()
        Me.pnlTEXT.SuspendLayout()
        Me.pnlCOMBO.SuspendLayout()
        Me.pnlPARCELAMENTO_INCLUIR.SuspendLayout()
        CType(Me.dgvPARCELAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVISITANTE.SuspendLayout()
        Me.pnlCONTA_GERACAO.SuspendLayout()
        Me.SuspendLayout()
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.lblN_IDENTIFICADOR)
        Me.SecPANEL1.Controls.Add(Me.txtN_IDENTIFICADOR)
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
        Me.SecPANEL1.Size = New System.Drawing.Size(863, 55)
        Me.SecPANEL1.TabIndex = 0
        '
        'lblN_IDENTIFICADOR
        '
        Me.lblN_IDENTIFICADOR.AutoSize = True
        Me.lblN_IDENTIFICADOR.BackColor = System.Drawing.Color.Transparent
        Me.lblN_IDENTIFICADOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblN_IDENTIFICADOR.Location = New System.Drawing.Point(267, 9)
        Me.lblN_IDENTIFICADOR.Name = "lblN_IDENTIFICADOR"
        Me.lblN_IDENTIFICADOR.Size = New System.Drawing.Size(97, 13)
        Me.lblN_IDENTIFICADOR.TabIndex = 131
        Me.lblN_IDENTIFICADOR.Text = "Nº Identificador"
        '
        'txtN_IDENTIFICADOR
        '
        Me.txtN_IDENTIFICADOR.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtN_IDENTIFICADOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtN_IDENTIFICADOR.Location = New System.Drawing.Point(270, 25)
        Me.txtN_IDENTIFICADOR.Name = "txtN_IDENTIFICADOR"
        Me.txtN_IDENTIFICADOR.ReadOnly = True
        Me.txtN_IDENTIFICADOR.Size = New System.Drawing.Size(143, 21)
        Me.txtN_IDENTIFICADOR.TabIndex = 130
        Me.txtN_IDENTIFICADOR.TabStop = False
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
        Me.btnPROCURAR.Location = New System.Drawing.Point(726, 25)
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
        Me.btnATUALIZAR.Location = New System.Drawing.Point(770, 25)
        Me.btnATUALIZAR.Name = "btnATUALIZAR"
        Me.btnATUALIZAR.Size = New System.Drawing.Size(81, 20)
        Me.btnATUALIZAR.TabIndex = 3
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
        Me.cboNOME.Location = New System.Drawing.Point(419, 25)
        Me.cboNOME.MaxLength = 50
        Me.cboNOME.Name = "cboNOME"
        Me.cboNOME.Size = New System.Drawing.Size(301, 21)
        Me.cboNOME.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(416, 9)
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
        Me.Label1.Size = New System.Drawing.Size(152, 18)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Contas a Receber"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iCONTA_RECEBER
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
        Me.btnIMPRIMIR.Location = New System.Drawing.Point(661, 12)
        Me.btnIMPRIMIR.Name = "btnIMPRIMIR"
        Me.btnIMPRIMIR.Size = New System.Drawing.Size(104, 32)
        Me.btnIMPRIMIR.TabIndex = 6
        Me.btnIMPRIMIR.TabStop = False
        Me.btnIMPRIMIR.Text = "Recibo"
        Me.btnIMPRIMIR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnIMPRIMIR.UseVisualStyleBackColor = True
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
        Me.btnFILTRAR.Location = New System.Drawing.Point(551, 12)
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
        Me.dgvGRADE.Name = "dgvGRADE"
        Me.dgvGRADE.ReadOnly = True
        Me.dgvGRADE.RowHeadersVisible = False
        Me.dgvGRADE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRADE.Size = New System.Drawing.Size(665, 420)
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
        'pnlFILTROS
        '
        Me.pnlFILTROS.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlFILTROS.Controls.Add(Me.btnDESMARCAR_PRODUTOS)
        Me.pnlFILTROS.Controls.Add(Me.btnMARCAR_PRODUTO)
        Me.pnlFILTROS.Controls.Add(Me.lstPRODUTOS)
        Me.pnlFILTROS.Controls.Add(Me.Label17)
        Me.pnlFILTROS.Controls.Add(Me.Label6)
        Me.pnlFILTROS.Controls.Add(Me.cboSTATUS_CONTA)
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
        Me.pnlFILTROS.Controls.Add(Me.btnDESMARCAR)
        Me.pnlFILTROS.Controls.Add(Me.btnMARCAR)
        Me.pnlFILTROS.Controls.Add(Me.btnLIMPAR)
        Me.pnlFILTROS.Controls.Add(Me.lstSERVICOS)
        Me.pnlFILTROS.Controls.Add(Me.Label14)
        Me.pnlFILTROS.Controls.Add(Me.btnOK)
        Me.pnlFILTROS.Controls.Add(Me.btnCANCELAR)
        Me.pnlFILTROS.Controls.Add(Me.cboCLASSIF)
        Me.pnlFILTROS.Controls.Add(Me.Label8)
        Me.pnlFILTROS.Controls.Add(Me.cboEMPRESA)
        Me.pnlFILTROS.Controls.Add(Me.Label7)
        Me.pnlFILTROS.Location = New System.Drawing.Point(1248, 110)
        Me.pnlFILTROS.Name = "pnlFILTROS"
        Me.pnlFILTROS.Size = New System.Drawing.Size(604, 429)
        Me.pnlFILTROS.TabIndex = 9
        Me.pnlFILTROS.Visible = False
        '
        'btnDESMARCAR_PRODUTOS
        '
        Me.btnDESMARCAR_PRODUTOS.BackgroundImage = My.Resources.Resources.desmarcar
        Me.btnDESMARCAR_PRODUTOS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDESMARCAR_PRODUTOS.FlatAppearance.BorderSize = 0
        Me.btnDESMARCAR_PRODUTOS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDESMARCAR_PRODUTOS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDESMARCAR_PRODUTOS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDESMARCAR_PRODUTOS.Location = New System.Drawing.Point(574, 85)
        Me.btnDESMARCAR_PRODUTOS.Name = "btnDESMARCAR_PRODUTOS"
        Me.btnDESMARCAR_PRODUTOS.Size = New System.Drawing.Size(18, 18)
        Me.btnDESMARCAR_PRODUTOS.TabIndex = 149
        Me.btnDESMARCAR_PRODUTOS.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnDESMARCAR_PRODUTOS, "Desmarcar todos")
        Me.btnDESMARCAR_PRODUTOS.UseVisualStyleBackColor = True
        '
        'btnMARCAR_PRODUTO
        '
        Me.btnMARCAR_PRODUTO.BackgroundImage = My.Resources.Resources.marcar
        Me.btnMARCAR_PRODUTO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMARCAR_PRODUTO.FlatAppearance.BorderSize = 0
        Me.btnMARCAR_PRODUTO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnMARCAR_PRODUTO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnMARCAR_PRODUTO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMARCAR_PRODUTO.Location = New System.Drawing.Point(550, 85)
        Me.btnMARCAR_PRODUTO.Name = "btnMARCAR_PRODUTO"
        Me.btnMARCAR_PRODUTO.Size = New System.Drawing.Size(18, 18)
        Me.btnMARCAR_PRODUTO.TabIndex = 148
        Me.btnMARCAR_PRODUTO.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnMARCAR_PRODUTO, "Marcar todos")
        Me.btnMARCAR_PRODUTO.UseVisualStyleBackColor = True
        '
        'lstPRODUTOS
        '
        Me.lstPRODUTOS.CheckOnClick = True
        Me.lstPRODUTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstPRODUTOS.FormattingEnabled = True
        Me.lstPRODUTOS.Location = New System.Drawing.Point(309, 107)
        Me.lstPRODUTOS.Name = "lstPRODUTOS"
        Me.lstPRODUTOS.Size = New System.Drawing.Size(283, 84)
        Me.lstPRODUTOS.TabIndex = 146
        Me.lstPRODUTOS.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(306, 91)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(103, 13)
        Me.Label17.TabIndex = 147
        Me.Label17.Text = "Tipos de Produto"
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
        'cboSTATUS_CONTA
        '
        Me.cboSTATUS_CONTA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSTATUS_CONTA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSTATUS_CONTA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSTATUS_CONTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSTATUS_CONTA.FormattingEnabled = True
        Me.cboSTATUS_CONTA.Items.AddRange(New Object() {"Todos", "A vencer", "Em atraso", "Quitado"})
        Me.cboSTATUS_CONTA.Location = New System.Drawing.Point(10, 219)
        Me.cboSTATUS_CONTA.MaxLength = 50
        Me.cboSTATUS_CONTA.Name = "cboSTATUS_CONTA"
        Me.cboSTATUS_CONTA.Size = New System.Drawing.Size(283, 21)
        Me.cboSTATUS_CONTA.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(7, 200)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 13)
        Me.Label13.TabIndex = 145
        Me.Label13.Text = "Status da conta"
        '
        'cboFILTRO5
        '
        Me.cboFILTRO5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO5.FormattingEnabled = True
        Me.cboFILTRO5.Location = New System.Drawing.Point(10, 366)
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
        Me.lblFILTRO5.Location = New System.Drawing.Point(7, 350)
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
        Me.cboFILTRO4.Location = New System.Drawing.Point(309, 316)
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
        Me.lblFILTRO4.Location = New System.Drawing.Point(306, 300)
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
        Me.cboFILTRO3.Location = New System.Drawing.Point(10, 316)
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
        Me.lblFILTRO3.Location = New System.Drawing.Point(7, 300)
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
        Me.cboFILTRO2.Location = New System.Drawing.Point(309, 266)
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
        Me.lblFILTRO2.Location = New System.Drawing.Point(306, 250)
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
        Me.cboFILTRO1.Location = New System.Drawing.Point(10, 266)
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
        Me.lblFILTRO1.Location = New System.Drawing.Point(7, 250)
        Me.lblFILTRO1.Name = "lblFILTRO1"
        Me.lblFILTRO1.Size = New System.Drawing.Size(55, 13)
        Me.lblFILTRO1.TabIndex = 131
        Me.lblFILTRO1.Text = "#Filtro 1"
        '
        'btnDESMARCAR
        '
        Me.btnDESMARCAR.BackgroundImage = My.Resources.Resources.desmarcar
        Me.btnDESMARCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDESMARCAR.FlatAppearance.BorderSize = 0
        Me.btnDESMARCAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDESMARCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDESMARCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDESMARCAR.Location = New System.Drawing.Point(275, 87)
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
        Me.btnMARCAR.Location = New System.Drawing.Point(251, 87)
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
        Me.btnLIMPAR.Location = New System.Drawing.Point(10, 399)
        Me.btnLIMPAR.Name = "btnLIMPAR"
        Me.btnLIMPAR.Size = New System.Drawing.Size(81, 20)
        Me.btnLIMPAR.TabIndex = 11
        Me.btnLIMPAR.Text = "Limpar"
        Me.btnLIMPAR.UseVisualStyleBackColor = True
        '
        'lstSERVICOS
        '
        Me.lstSERVICOS.CheckOnClick = True
        Me.lstSERVICOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstSERVICOS.FormattingEnabled = True
        Me.lstSERVICOS.Location = New System.Drawing.Point(10, 107)
        Me.lstSERVICOS.Name = "lstSERVICOS"
        Me.lstSERVICOS.Size = New System.Drawing.Size(283, 84)
        Me.lstSERVICOS.TabIndex = 2
        Me.lstSERVICOS.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(7, 93)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(102, 13)
        Me.Label14.TabIndex = 72
        Me.Label14.Text = "Tipos de Serviço"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(420, 399)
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
        Me.btnCANCELAR.Location = New System.Drawing.Point(507, 399)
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
        'pnlCONTA
        '
        Me.pnlCONTA.Controls.Add(Me.txtPRODUTO_QUANTIDADE)
        Me.pnlCONTA.Controls.Add(Me.lblPRODUTO_QUANTIDADE)
        Me.pnlCONTA.Controls.Add(Me.txtPRODUTO_VALOR_UNITARIO)
        Me.pnlCONTA.Controls.Add(Me.lblPRODUTO_VALOR_UNITARIO)
        Me.pnlCONTA.Controls.Add(Me.cboPRODUTO)
        Me.pnlCONTA.Controls.Add(Me.cboTIPO_CONTA)
        Me.pnlCONTA.Controls.Add(Me.lnkDESQUITAR)
        Me.pnlCONTA.Controls.Add(Me.Label28)
        Me.pnlCONTA.Controls.Add(Me.txtBOLETO)
        Me.pnlCONTA.Controls.Add(Me.Label35)
        Me.pnlCONTA.Controls.Add(Me.lblPAGAMENTOS_TOTAL)
        Me.pnlCONTA.Controls.Add(Me.txtALTERACAO)
        Me.pnlCONTA.Controls.Add(Me.Label33)
        Me.pnlCONTA.Controls.Add(Me.btnREMOVER)
        Me.pnlCONTA.Controls.Add(Me.btnINCLUIR)
        Me.pnlCONTA.Controls.Add(Me.Label19)
        Me.pnlCONTA.Controls.Add(Me.dgvPAGAMENTOS)
        Me.pnlCONTA.Controls.Add(Me.Label18)
        Me.pnlCONTA.Controls.Add(Me.txtQUITADO)
        Me.pnlCONTA.Controls.Add(Me.txtVALOR)
        Me.pnlCONTA.Controls.Add(Me.btnDATA)
        Me.pnlCONTA.Controls.Add(Me.Label23)
        Me.pnlCONTA.Controls.Add(Me.txtOBS)
        Me.pnlCONTA.Controls.Add(Me.cboSERVICO)
        Me.pnlCONTA.Controls.Add(Me.mskDATA)
        Me.pnlCONTA.Controls.Add(Me.Label10)
        Me.pnlCONTA.Controls.Add(Me.Label11)
        Me.pnlCONTA.Controls.Add(Me.btnREG_OK)
        Me.pnlCONTA.Controls.Add(Me.btnREG_CANCELAR)
        Me.pnlCONTA.Controls.Add(Me.Label21)
        Me.pnlCONTA.Location = New System.Drawing.Point(249, 36)
        Me.pnlCONTA.Name = "pnlCONTA"
        Me.pnlCONTA.Size = New System.Drawing.Size(360, 472)
        Me.pnlCONTA.TabIndex = 72
        Me.pnlCONTA.Visible = False
        '
        'txtPRODUTO_QUANTIDADE
        '
        Me.txtPRODUTO_QUANTIDADE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPRODUTO_QUANTIDADE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRODUTO_QUANTIDADE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPRODUTO_QUANTIDADE.Location = New System.Drawing.Point(278, 96)
        Me.txtPRODUTO_QUANTIDADE.MaxLength = 10
        Me.txtPRODUTO_QUANTIDADE.Name = "txtPRODUTO_QUANTIDADE"
        Me.txtPRODUTO_QUANTIDADE.Size = New System.Drawing.Size(65, 21)
        Me.txtPRODUTO_QUANTIDADE.TabIndex = 4
        '
        'lblPRODUTO_QUANTIDADE
        '
        Me.lblPRODUTO_QUANTIDADE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPRODUTO_QUANTIDADE.AutoSize = True
        Me.lblPRODUTO_QUANTIDADE.BackColor = System.Drawing.Color.Transparent
        Me.lblPRODUTO_QUANTIDADE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRODUTO_QUANTIDADE.Location = New System.Drawing.Point(204, 100)
        Me.lblPRODUTO_QUANTIDADE.Name = "lblPRODUTO_QUANTIDADE"
        Me.lblPRODUTO_QUANTIDADE.Size = New System.Drawing.Size(72, 13)
        Me.lblPRODUTO_QUANTIDADE.TabIndex = 162
        Me.lblPRODUTO_QUANTIDADE.Text = "Quantidade"
        '
        'txtPRODUTO_VALOR_UNITARIO
        '
        Me.txtPRODUTO_VALOR_UNITARIO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPRODUTO_VALOR_UNITARIO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRODUTO_VALOR_UNITARIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPRODUTO_VALOR_UNITARIO.Location = New System.Drawing.Point(127, 95)
        Me.txtPRODUTO_VALOR_UNITARIO.MaxLength = 10
        Me.txtPRODUTO_VALOR_UNITARIO.Name = "txtPRODUTO_VALOR_UNITARIO"
        Me.txtPRODUTO_VALOR_UNITARIO.Size = New System.Drawing.Size(74, 21)
        Me.txtPRODUTO_VALOR_UNITARIO.TabIndex = 3
        '
        'lblPRODUTO_VALOR_UNITARIO
        '
        Me.lblPRODUTO_VALOR_UNITARIO.AutoSize = True
        Me.lblPRODUTO_VALOR_UNITARIO.BackColor = System.Drawing.Color.Transparent
        Me.lblPRODUTO_VALOR_UNITARIO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRODUTO_VALOR_UNITARIO.Location = New System.Drawing.Point(8, 104)
        Me.lblPRODUTO_VALOR_UNITARIO.Name = "lblPRODUTO_VALOR_UNITARIO"
        Me.lblPRODUTO_VALOR_UNITARIO.Size = New System.Drawing.Size(85, 13)
        Me.lblPRODUTO_VALOR_UNITARIO.TabIndex = 160
        Me.lblPRODUTO_VALOR_UNITARIO.Text = "Valor Unitário"
        '
        'cboPRODUTO
        '
        Me.cboPRODUTO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPRODUTO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPRODUTO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPRODUTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPRODUTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPRODUTO.FormattingEnabled = True
        Me.cboPRODUTO.Location = New System.Drawing.Point(127, 9)
        Me.cboPRODUTO.MaxLength = 50
        Me.cboPRODUTO.Name = "cboPRODUTO"
        Me.cboPRODUTO.Size = New System.Drawing.Size(217, 21)
        Me.cboPRODUTO.TabIndex = 0
        Me.cboPRODUTO.Visible = False
        '
        'cboTIPO_CONTA
        '
        Me.cboTIPO_CONTA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTIPO_CONTA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_CONTA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_CONTA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_CONTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_CONTA.FormattingEnabled = True
        Me.cboTIPO_CONTA.Location = New System.Drawing.Point(12, 37)
        Me.cboTIPO_CONTA.MaxLength = 50
        Me.cboTIPO_CONTA.Name = "cboTIPO_CONTA"
        Me.cboTIPO_CONTA.Size = New System.Drawing.Size(107, 21)
        Me.cboTIPO_CONTA.TabIndex = 157
        '
        'lnkDESQUITAR
        '
        Me.lnkDESQUITAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkDESQUITAR.AutoSize = True
        Me.lnkDESQUITAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDESQUITAR.Location = New System.Drawing.Point(235, 182)
        Me.lnkDESQUITAR.Name = "lnkDESQUITAR"
        Me.lnkDESQUITAR.Size = New System.Drawing.Size(111, 13)
        Me.lnkDESQUITAR.TabIndex = 140
        Me.lnkDESQUITAR.TabStop = True
        Me.lnkDESQUITAR.Text = "Remover quitação"
        Me.lnkDESQUITAR.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(8, 207)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(43, 13)
        Me.Label28.TabIndex = 139
        Me.Label28.Text = "Boleto"
        '
        'txtBOLETO
        '
        Me.txtBOLETO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBOLETO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBOLETO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtBOLETO.Location = New System.Drawing.Point(128, 203)
        Me.txtBOLETO.MaxLength = 100
        Me.txtBOLETO.Name = "txtBOLETO"
        Me.txtBOLETO.ReadOnly = True
        Me.txtBOLETO.Size = New System.Drawing.Size(215, 21)
        Me.txtBOLETO.TabIndex = 13
        Me.txtBOLETO.Text = "<Nenhum boleto emitido>"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(7, 419)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(109, 13)
        Me.Label35.TabIndex = 137
        Me.Label35.Text = "Total pagamentos"
        '
        'lblPAGAMENTOS_TOTAL
        '
        Me.lblPAGAMENTOS_TOTAL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPAGAMENTOS_TOTAL.BackColor = System.Drawing.Color.Transparent
        Me.lblPAGAMENTOS_TOTAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPAGAMENTOS_TOTAL.Location = New System.Drawing.Point(275, 419)
        Me.lblPAGAMENTOS_TOTAL.Name = "lblPAGAMENTOS_TOTAL"
        Me.lblPAGAMENTOS_TOTAL.Size = New System.Drawing.Size(71, 13)
        Me.lblPAGAMENTOS_TOTAL.TabIndex = 136
        Me.lblPAGAMENTOS_TOTAL.Text = "0,00"
        Me.lblPAGAMENTOS_TOTAL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtALTERACAO
        '
        Me.txtALTERACAO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtALTERACAO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtALTERACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtALTERACAO.Location = New System.Drawing.Point(128, 230)
        Me.txtALTERACAO.Name = "txtALTERACAO"
        Me.txtALTERACAO.ReadOnly = True
        Me.txtALTERACAO.Size = New System.Drawing.Size(216, 21)
        Me.txtALTERACAO.TabIndex = 9
        Me.txtALTERACAO.TabStop = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(8, 234)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(100, 13)
        Me.Label33.TabIndex = 135
        Me.Label33.Text = "Última alteração"
        '
        'btnREMOVER
        '
        Me.btnREMOVER.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnREMOVER.BackgroundImage = My.Resources.Resources.btREMOVER
        Me.btnREMOVER.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnREMOVER.FlatAppearance.BorderSize = 0
        Me.btnREMOVER.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnREMOVER.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnREMOVER.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnREMOVER.Location = New System.Drawing.Point(328, 258)
        Me.btnREMOVER.Name = "btnREMOVER"
        Me.btnREMOVER.Size = New System.Drawing.Size(18, 18)
        Me.btnREMOVER.TabIndex = 133
        Me.btnREMOVER.TabStop = False
        Me.btnREMOVER.UseVisualStyleBackColor = True
        '
        'btnINCLUIR
        '
        Me.btnINCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnINCLUIR.BackgroundImage = My.Resources.Resources.btADICIONAR
        Me.btnINCLUIR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnINCLUIR.FlatAppearance.BorderSize = 0
        Me.btnINCLUIR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnINCLUIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnINCLUIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnINCLUIR.Location = New System.Drawing.Point(304, 258)
        Me.btnINCLUIR.Name = "btnINCLUIR"
        Me.btnINCLUIR.Size = New System.Drawing.Size(18, 18)
        Me.btnINCLUIR.TabIndex = 132
        Me.btnINCLUIR.TabStop = False
        Me.btnINCLUIR.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(7, 266)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(77, 13)
        Me.Label19.TabIndex = 131
        Me.Label19.Text = "Pagamentos"
        '
        'dgvPAGAMENTOS
        '
        Me.dgvPAGAMENTOS.AllowUserToAddRows = False
        Me.dgvPAGAMENTOS.AllowUserToDeleteRows = False
        Me.dgvPAGAMENTOS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPAGAMENTOS.BackgroundColor = System.Drawing.Color.White
        Me.dgvPAGAMENTOS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvPAGAMENTOS.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPAGAMENTOS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvPAGAMENTOS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPAGAMENTOS.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPAGAMENTOS.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvPAGAMENTOS.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvPAGAMENTOS.Location = New System.Drawing.Point(10, 282)
        Me.dgvPAGAMENTOS.MultiSelect = False
        Me.dgvPAGAMENTOS.Name = "dgvPAGAMENTOS"
        Me.dgvPAGAMENTOS.ReadOnly = True
        Me.dgvPAGAMENTOS.RowHeadersVisible = False
        Me.dgvPAGAMENTOS.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvPAGAMENTOS.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvPAGAMENTOS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPAGAMENTOS.Size = New System.Drawing.Size(336, 137)
        Me.dgvPAGAMENTOS.TabIndex = 130
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(9, 182)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 13)
        Me.Label18.TabIndex = 129
        Me.Label18.Text = "Status"
        '
        'txtQUITADO
        '
        Me.txtQUITADO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQUITADO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQUITADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtQUITADO.Location = New System.Drawing.Point(128, 176)
        Me.txtQUITADO.MaxLength = 100
        Me.txtQUITADO.Name = "txtQUITADO"
        Me.txtQUITADO.ReadOnly = True
        Me.txtQUITADO.Size = New System.Drawing.Size(101, 21)
        Me.txtQUITADO.TabIndex = 12
        Me.txtQUITADO.Text = "A vencer/Em atraso/Quitado"
        '
        'txtVALOR
        '
        Me.txtVALOR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVALOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVALOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtVALOR.Location = New System.Drawing.Point(128, 122)
        Me.txtVALOR.MaxLength = 10
        Me.txtVALOR.Name = "txtVALOR"
        Me.txtVALOR.Size = New System.Drawing.Size(74, 21)
        Me.txtVALOR.TabIndex = 5
        '
        'btnDATA
        '
        Me.btnDATA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDATA.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA.BackgroundImage = CType(resources.GetObject("btnDATA.BackgroundImage"), System.Drawing.Image)
        Me.btnDATA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA.FlatAppearance.BorderSize = 0
        Me.btnDATA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA.Location = New System.Drawing.Point(207, 65)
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
        Me.Label23.Location = New System.Drawing.Point(9, 157)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 13)
        Me.Label23.TabIndex = 83
        Me.Label23.Text = "Obs"
        '
        'txtOBS
        '
        Me.txtOBS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOBS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOBS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtOBS.Location = New System.Drawing.Point(128, 149)
        Me.txtOBS.MaxLength = 100
        Me.txtOBS.Name = "txtOBS"
        Me.txtOBS.Size = New System.Drawing.Size(217, 21)
        Me.txtOBS.TabIndex = 6
        '
        'cboSERVICO
        '
        Me.cboSERVICO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSERVICO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSERVICO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSERVICO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSERVICO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSERVICO.FormattingEnabled = True
        Me.cboSERVICO.Location = New System.Drawing.Point(127, 37)
        Me.cboSERVICO.MaxLength = 50
        Me.cboSERVICO.Name = "cboSERVICO"
        Me.cboSERVICO.Size = New System.Drawing.Size(217, 21)
        Me.cboSERVICO.TabIndex = 1
        '
        'mskDATA
        '
        Me.mskDATA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskDATA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA.Location = New System.Drawing.Point(127, 65)
        Me.mskDATA.Mask = "##/##/####"
        Me.mskDATA.Name = "mskDATA"
        Me.mskDATA.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA.TabIndex = 2
        Me.mskDATA.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA.ValidatingType = GetType(Date)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(9, 73)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 75
        Me.Label10.Text = "Data"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(9, 131)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 13)
        Me.Label11.TabIndex = 74
        Me.Label11.Text = "Valor"
        '
        'btnREG_OK
        '
        Me.btnREG_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnREG_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnREG_OK.Location = New System.Drawing.Point(178, 442)
        Me.btnREG_OK.Name = "btnREG_OK"
        Me.btnREG_OK.Size = New System.Drawing.Size(81, 20)
        Me.btnREG_OK.TabIndex = 10
        Me.btnREG_OK.Text = "OK"
        Me.btnREG_OK.UseVisualStyleBackColor = True
        '
        'btnREG_CANCELAR
        '
        Me.btnREG_CANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnREG_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnREG_CANCELAR.Location = New System.Drawing.Point(265, 442)
        Me.btnREG_CANCELAR.Name = "btnREG_CANCELAR"
        Me.btnREG_CANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnREG_CANCELAR.TabIndex = 11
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
        'pnlIMPRIMIR
        '
        Me.pnlIMPRIMIR.Controls.Add(Me.nudSALTORECIBO)
        Me.pnlIMPRIMIR.Controls.Add(Me.Label26)
        Me.pnlIMPRIMIR.Controls.Add(Me.Label48)
        Me.pnlIMPRIMIR.Controls.Add(Me.cboVIAS)
        Me.pnlIMPRIMIR.Controls.Add(Me.cboTIPO_IMPRESSAO)
        Me.pnlIMPRIMIR.Controls.Add(Me.Label27)
        Me.pnlIMPRIMIR.Controls.Add(Me.lstCONTAS)
        Me.pnlIMPRIMIR.Controls.Add(Me.rdbESCOLHER_CONTA)
        Me.pnlIMPRIMIR.Controls.Add(Me.rdbTODAS_CONTAS)
        Me.pnlIMPRIMIR.Controls.Add(Me.btnOK_IMPRIMIR)
        Me.pnlIMPRIMIR.Controls.Add(Me.btnCANCELAR_IMPRIMIR)
        Me.pnlIMPRIMIR.Controls.Add(Me.Label44)
        Me.pnlIMPRIMIR.Location = New System.Drawing.Point(487, 739)
        Me.pnlIMPRIMIR.Name = "pnlIMPRIMIR"
        Me.pnlIMPRIMIR.Size = New System.Drawing.Size(341, 284)
        Me.pnlIMPRIMIR.TabIndex = 0
        Me.pnlIMPRIMIR.Visible = False
        '
        'nudSALTORECIBO
        '
        Me.nudSALTORECIBO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudSALTORECIBO.Location = New System.Drawing.Point(142, 225)
        Me.nudSALTORECIBO.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudSALTORECIBO.Name = "nudSALTORECIBO"
        Me.nudSALTORECIBO.Size = New System.Drawing.Size(54, 21)
        Me.nudSALTORECIBO.TabIndex = 9
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(15, 233)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(115, 13)
        Me.Label26.TabIndex = 8
        Me.Label26.Text = "Salto entre recibos"
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(15, 206)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(115, 13)
        Me.Label48.TabIndex = 6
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
        Me.cboVIAS.Location = New System.Drawing.Point(142, 198)
        Me.cboVIAS.MaxLength = 50
        Me.cboVIAS.Name = "cboVIAS"
        Me.cboVIAS.Size = New System.Drawing.Size(98, 21)
        Me.cboVIAS.TabIndex = 7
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
        Me.cboTIPO_IMPRESSAO.Location = New System.Drawing.Point(142, 171)
        Me.cboTIPO_IMPRESSAO.MaxLength = 50
        Me.cboTIPO_IMPRESSAO.Name = "cboTIPO_IMPRESSAO"
        Me.cboTIPO_IMPRESSAO.Size = New System.Drawing.Size(185, 21)
        Me.cboTIPO_IMPRESSAO.TabIndex = 5
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(15, 179)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(121, 13)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Tipo de impressão"
        '
        'lstCONTAS
        '
        Me.lstCONTAS.Enabled = False
        Me.lstCONTAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstCONTAS.FormattingEnabled = True
        Me.lstCONTAS.Location = New System.Drawing.Point(10, 83)
        Me.lstCONTAS.Name = "lstCONTAS"
        Me.lstCONTAS.Size = New System.Drawing.Size(317, 82)
        Me.lstCONTAS.TabIndex = 3
        '
        'rdbESCOLHER_CONTA
        '
        Me.rdbESCOLHER_CONTA.AutoSize = True
        Me.rdbESCOLHER_CONTA.Location = New System.Drawing.Point(10, 59)
        Me.rdbESCOLHER_CONTA.Name = "rdbESCOLHER_CONTA"
        Me.rdbESCOLHER_CONTA.Size = New System.Drawing.Size(137, 17)
        Me.rdbESCOLHER_CONTA.TabIndex = 2
        Me.rdbESCOLHER_CONTA.Text = "Escolher uma conta"
        Me.rdbESCOLHER_CONTA.UseVisualStyleBackColor = True
        '
        'rdbTODAS_CONTAS
        '
        Me.rdbTODAS_CONTAS.AutoSize = True
        Me.rdbTODAS_CONTAS.Checked = True
        Me.rdbTODAS_CONTAS.Location = New System.Drawing.Point(10, 36)
        Me.rdbTODAS_CONTAS.Name = "rdbTODAS_CONTAS"
        Me.rdbTODAS_CONTAS.Size = New System.Drawing.Size(251, 17)
        Me.rdbTODAS_CONTAS.TabIndex = 1
        Me.rdbTODAS_CONTAS.TabStop = True
        Me.rdbTODAS_CONTAS.Text = "Recibo de todas as contas selecionadas"
        Me.rdbTODAS_CONTAS.UseVisualStyleBackColor = True
        '
        'btnOK_IMPRIMIR
        '
        Me.btnOK_IMPRIMIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK_IMPRIMIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK_IMPRIMIR.Location = New System.Drawing.Point(159, 254)
        Me.btnOK_IMPRIMIR.Name = "btnOK_IMPRIMIR"
        Me.btnOK_IMPRIMIR.Size = New System.Drawing.Size(81, 20)
        Me.btnOK_IMPRIMIR.TabIndex = 10
        Me.btnOK_IMPRIMIR.Text = "OK"
        Me.btnOK_IMPRIMIR.UseVisualStyleBackColor = True
        '
        'btnCANCELAR_IMPRIMIR
        '
        Me.btnCANCELAR_IMPRIMIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR_IMPRIMIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR_IMPRIMIR.Location = New System.Drawing.Point(246, 254)
        Me.btnCANCELAR_IMPRIMIR.Name = "btnCANCELAR_IMPRIMIR"
        Me.btnCANCELAR_IMPRIMIR.Size = New System.Drawing.Size(81, 20)
        Me.btnCANCELAR_IMPRIMIR.TabIndex = 11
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
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "Imprimir Recibo"
        '
        'lnkCONSULTA_CADASTRO
        '
        Me.lnkCONSULTA_CADASTRO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkCONSULTA_CADASTRO.AutoSize = True
        Me.lnkCONSULTA_CADASTRO.Enabled = False
        Me.lnkCONSULTA_CADASTRO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCONSULTA_CADASTRO.Location = New System.Drawing.Point(683, 352)
        Me.lnkCONSULTA_CADASTRO.Name = "lnkCONSULTA_CADASTRO"
        Me.lnkCONSULTA_CADASTRO.Size = New System.Drawing.Size(118, 13)
        Me.lnkCONSULTA_CADASTRO.TabIndex = 2
        Me.lnkCONSULTA_CADASTRO.TabStop = True
        Me.lnkCONSULTA_CADASTRO.Text = "Consultar Cadastro"
        '
        'imgFOTO
        '
        Me.imgFOTO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgFOTO.BackColor = System.Drawing.Color.White
        Me.imgFOTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgFOTO.Location = New System.Drawing.Point(686, 114)
        Me.imgFOTO.Name = "imgFOTO"
        Me.imgFOTO.Size = New System.Drawing.Size(189, 150)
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
        Me.Label9.Location = New System.Drawing.Point(683, 273)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 64
        Me.Label9.Text = "Total"
        '
        'lblTOTAL_NUM
        '
        Me.lblTOTAL_NUM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTOTAL_NUM.BackColor = System.Drawing.Color.Transparent
        Me.lblTOTAL_NUM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTOTAL_NUM.Location = New System.Drawing.Point(764, 273)
        Me.lblTOTAL_NUM.Name = "lblTOTAL_NUM"
        Me.lblTOTAL_NUM.Size = New System.Drawing.Size(34, 13)
        Me.lblTOTAL_NUM.TabIndex = 65
        Me.lblTOTAL_NUM.Text = "0"
        Me.lblTOTAL_NUM.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblATRASO_NUM
        '
        Me.lblATRASO_NUM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblATRASO_NUM.BackColor = System.Drawing.Color.Transparent
        Me.lblATRASO_NUM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblATRASO_NUM.Location = New System.Drawing.Point(761, 297)
        Me.lblATRASO_NUM.Name = "lblATRASO_NUM"
        Me.lblATRASO_NUM.Size = New System.Drawing.Size(37, 13)
        Me.lblATRASO_NUM.TabIndex = 67
        Me.lblATRASO_NUM.Text = "0"
        Me.lblATRASO_NUM.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(683, 297)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 13)
        Me.Label12.TabIndex = 66
        Me.Label12.Text = "Em atraso"
        '
        'mc
        '
        Me.mc.Location = New System.Drawing.Point(18, 554)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 71
        Me.mc.Visible = False
        '
        'btnLIMPA_CHEQUE
        '
        Me.btnLIMPA_CHEQUE.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnLIMPA_CHEQUE.BackColor = System.Drawing.Color.Transparent
        Me.btnLIMPA_CHEQUE.BackgroundImage = My.Resources.Resources.btLIIMPAR
        Me.btnLIMPA_CHEQUE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnLIMPA_CHEQUE.FlatAppearance.BorderSize = 0
        Me.btnLIMPA_CHEQUE.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnLIMPA_CHEQUE.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnLIMPA_CHEQUE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLIMPA_CHEQUE.Location = New System.Drawing.Point(236, 3)
        Me.btnLIMPA_CHEQUE.Margin = New System.Windows.Forms.Padding(0)
        Me.btnLIMPA_CHEQUE.Name = "btnLIMPA_CHEQUE"
        Me.btnLIMPA_CHEQUE.Size = New System.Drawing.Size(21, 21)
        Me.btnLIMPA_CHEQUE.TabIndex = 2
        Me.btnLIMPA_CHEQUE.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnLIMPA_CHEQUE, "Limpar o campo cheque")
        Me.btnLIMPA_CHEQUE.UseVisualStyleBackColor = False
        '
        'lblSTATUS_ACESSO
        '
        Me.lblSTATUS_ACESSO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSTATUS_ACESSO.BackColor = System.Drawing.Color.Transparent
        Me.lblSTATUS_ACESSO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS_ACESSO.ForeColor = System.Drawing.Color.Red
        Me.lblSTATUS_ACESSO.Location = New System.Drawing.Point(789, 321)
        Me.lblSTATUS_ACESSO.Name = "lblSTATUS_ACESSO"
        Me.lblSTATUS_ACESSO.Size = New System.Drawing.Size(86, 13)
        Me.lblSTATUS_ACESSO.TabIndex = 80
        Me.lblSTATUS_ACESSO.Text = "Bloqueado"
        Me.lblSTATUS_ACESSO.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label30
        '
        Me.Label30.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(683, 321)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(87, 13)
        Me.Label30.TabIndex = 79
        Me.Label30.Text = "Status Acesso"
        '
        'lblATRASO_VALOR
        '
        Me.lblATRASO_VALOR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblATRASO_VALOR.BackColor = System.Drawing.Color.Transparent
        Me.lblATRASO_VALOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblATRASO_VALOR.Location = New System.Drawing.Point(804, 297)
        Me.lblATRASO_VALOR.Name = "lblATRASO_VALOR"
        Me.lblATRASO_VALOR.Size = New System.Drawing.Size(71, 13)
        Me.lblATRASO_VALOR.TabIndex = 82
        Me.lblATRASO_VALOR.Text = "0,00"
        Me.lblATRASO_VALOR.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTOTAL_VALOR
        '
        Me.lblTOTAL_VALOR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTOTAL_VALOR.BackColor = System.Drawing.Color.Transparent
        Me.lblTOTAL_VALOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTOTAL_VALOR.Location = New System.Drawing.Point(804, 273)
        Me.lblTOTAL_VALOR.Name = "lblTOTAL_VALOR"
        Me.lblTOTAL_VALOR.Size = New System.Drawing.Size(71, 13)
        Me.lblTOTAL_VALOR.TabIndex = 81
        Me.lblTOTAL_VALOR.Text = "0,00"
        Me.lblTOTAL_VALOR.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lnkEXCLUIR
        '
        Me.lnkEXCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkEXCLUIR.AutoSize = True
        Me.lnkEXCLUIR.Enabled = False
        Me.lnkEXCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkEXCLUIR.Location = New System.Drawing.Point(683, 434)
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
        Me.lnkALTERAR.Location = New System.Drawing.Point(683, 410)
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
        Me.lnkINCLUIR.Location = New System.Drawing.Point(683, 386)
        Me.lnkINCLUIR.Name = "lnkINCLUIR"
        Me.lnkINCLUIR.Size = New System.Drawing.Size(81, 13)
        Me.lnkINCLUIR.TabIndex = 3
        Me.lnkINCLUIR.TabStop = True
        Me.lnkINCLUIR.Text = "Incluir Conta"
        '
        'lnkINC_PARCELA
        '
        Me.lnkINC_PARCELA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkINC_PARCELA.AutoSize = True
        Me.lnkINC_PARCELA.Enabled = False
        Me.lnkINC_PARCELA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkINC_PARCELA.Location = New System.Drawing.Point(682, 520)
        Me.lnkINC_PARCELA.Name = "lnkINC_PARCELA"
        Me.lnkINC_PARCELA.Size = New System.Drawing.Size(141, 13)
        Me.lnkINC_PARCELA.TabIndex = 7
        Me.lnkINC_PARCELA.TabStop = True
        Me.lnkINC_PARCELA.Text = "Incluir Conta Parcelada"
        '
        'pnlPAGAMENTO
        '
        Me.pnlPAGAMENTO.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pnlPAGAMENTO.Controls.Add(Me.pnlCHEQUE)
        Me.pnlPAGAMENTO.Controls.Add(Me.lblCHEQUE)
        Me.pnlPAGAMENTO.Controls.Add(Me.txtALTERADO)
        Me.pnlPAGAMENTO.Controls.Add(Me.lblULTIMA_ALTERACAO)
        Me.pnlPAGAMENTO.Controls.Add(Me.btnDATA_PAGO)
        Me.pnlPAGAMENTO.Controls.Add(Me.cboCONTA_CORRENTE)
        Me.pnlPAGAMENTO.Controls.Add(Me.txtVALOR_PAGO)
        Me.pnlPAGAMENTO.Controls.Add(Me.lblCONTA_CORRENTE)
        Me.pnlPAGAMENTO.Controls.Add(Me.cboTIPO_PAGTO)
        Me.pnlPAGAMENTO.Controls.Add(Me.Label25)
        Me.pnlPAGAMENTO.Controls.Add(Me.mskDATA_PAGO)
        Me.pnlPAGAMENTO.Controls.Add(Me.Label29)
        Me.pnlPAGAMENTO.Controls.Add(Me.Label31)
        Me.pnlPAGAMENTO.Controls.Add(Me.btnPAGAMENTO_OK)
        Me.pnlPAGAMENTO.Controls.Add(Me.btnPAGAMENTO_CANCELAR)
        Me.pnlPAGAMENTO.Controls.Add(Me.Label32)
        Me.pnlPAGAMENTO.Location = New System.Drawing.Point(459, -88)
        Me.pnlPAGAMENTO.Name = "pnlPAGAMENTO"
        Me.pnlPAGAMENTO.Size = New System.Drawing.Size(400, 241)
        Me.pnlPAGAMENTO.TabIndex = 0
        Me.pnlPAGAMENTO.Visible = False
        '
        'pnlCHEQUE
        '
        Me.pnlCHEQUE.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCHEQUE.Controls.Add(Me.txtCHEQUE)
        Me.pnlCHEQUE.Controls.Add(Me.btnINCLUI_ALTERA_CHEQUE)
        Me.pnlCHEQUE.Controls.Add(Me.btnLIMPA_CHEQUE)
        Me.pnlCHEQUE.Location = New System.Drawing.Point(127, 115)
        Me.pnlCHEQUE.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlCHEQUE.Name = "pnlCHEQUE"
        Me.pnlCHEQUE.Size = New System.Drawing.Size(258, 26)
        Me.pnlCHEQUE.TabIndex = 9
        Me.pnlCHEQUE.Visible = False
        '
        'txtCHEQUE
        '
        Me.txtCHEQUE.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCHEQUE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCHEQUE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCHEQUE.Location = New System.Drawing.Point(0, 3)
        Me.txtCHEQUE.Margin = New System.Windows.Forms.Padding(0)
        Me.txtCHEQUE.MaxLength = 50
        Me.txtCHEQUE.Name = "txtCHEQUE"
        Me.txtCHEQUE.ReadOnly = True
        Me.txtCHEQUE.Size = New System.Drawing.Size(209, 21)
        Me.txtCHEQUE.TabIndex = 0
        '
        'btnINCLUI_ALTERA_CHEQUE
        '
        Me.btnINCLUI_ALTERA_CHEQUE.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnINCLUI_ALTERA_CHEQUE.BackColor = System.Drawing.Color.Transparent
        Me.btnINCLUI_ALTERA_CHEQUE.BackgroundImage = My.Resources.Resources.btEDITAR
        Me.btnINCLUI_ALTERA_CHEQUE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnINCLUI_ALTERA_CHEQUE.FlatAppearance.BorderSize = 0
        Me.btnINCLUI_ALTERA_CHEQUE.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnINCLUI_ALTERA_CHEQUE.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnINCLUI_ALTERA_CHEQUE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnINCLUI_ALTERA_CHEQUE.Location = New System.Drawing.Point(212, 3)
        Me.btnINCLUI_ALTERA_CHEQUE.Name = "btnINCLUI_ALTERA_CHEQUE"
        Me.btnINCLUI_ALTERA_CHEQUE.Size = New System.Drawing.Size(21, 21)
        Me.btnINCLUI_ALTERA_CHEQUE.TabIndex = 1
        Me.btnINCLUI_ALTERA_CHEQUE.TabStop = False
        Me.btnINCLUI_ALTERA_CHEQUE.UseVisualStyleBackColor = False
        '
        'lblCHEQUE
        '
        Me.lblCHEQUE.AutoSize = True
        Me.lblCHEQUE.BackColor = System.Drawing.Color.Transparent
        Me.lblCHEQUE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCHEQUE.Location = New System.Drawing.Point(7, 126)
        Me.lblCHEQUE.Name = "lblCHEQUE"
        Me.lblCHEQUE.Size = New System.Drawing.Size(51, 13)
        Me.lblCHEQUE.TabIndex = 8
        Me.lblCHEQUE.Text = "Cheque"
        Me.lblCHEQUE.Visible = False
        '
        'txtALTERADO
        '
        Me.txtALTERADO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtALTERADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtALTERADO.Location = New System.Drawing.Point(127, 171)
        Me.txtALTERADO.Name = "txtALTERADO"
        Me.txtALTERADO.ReadOnly = True
        Me.txtALTERADO.Size = New System.Drawing.Size(258, 21)
        Me.txtALTERADO.TabIndex = 13
        Me.txtALTERADO.TabStop = False
        '
        'lblULTIMA_ALTERACAO
        '
        Me.lblULTIMA_ALTERACAO.AutoSize = True
        Me.lblULTIMA_ALTERACAO.Location = New System.Drawing.Point(7, 179)
        Me.lblULTIMA_ALTERACAO.Name = "lblULTIMA_ALTERACAO"
        Me.lblULTIMA_ALTERACAO.Size = New System.Drawing.Size(100, 13)
        Me.lblULTIMA_ALTERACAO.TabIndex = 12
        Me.lblULTIMA_ALTERACAO.Text = "Última alteração"
        '
        'btnDATA_PAGO
        '
        Me.btnDATA_PAGO.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_PAGO.BackgroundImage = CType(resources.GetObject("btnDATA_PAGO.BackgroundImage"), System.Drawing.Image)
        Me.btnDATA_PAGO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_PAGO.FlatAppearance.BorderSize = 0
        Me.btnDATA_PAGO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_PAGO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_PAGO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_PAGO.Location = New System.Drawing.Point(208, 37)
        Me.btnDATA_PAGO.Name = "btnDATA_PAGO"
        Me.btnDATA_PAGO.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_PAGO.TabIndex = 3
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
        Me.cboCONTA_CORRENTE.Location = New System.Drawing.Point(127, 144)
        Me.cboCONTA_CORRENTE.MaxLength = 50
        Me.cboCONTA_CORRENTE.Name = "cboCONTA_CORRENTE"
        Me.cboCONTA_CORRENTE.Size = New System.Drawing.Size(258, 21)
        Me.cboCONTA_CORRENTE.TabIndex = 11
        '
        'txtVALOR_PAGO
        '
        Me.txtVALOR_PAGO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVALOR_PAGO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtVALOR_PAGO.Location = New System.Drawing.Point(127, 64)
        Me.txtVALOR_PAGO.MaxLength = 10
        Me.txtVALOR_PAGO.Name = "txtVALOR_PAGO"
        Me.txtVALOR_PAGO.Size = New System.Drawing.Size(102, 21)
        Me.txtVALOR_PAGO.TabIndex = 5
        '
        'lblCONTA_CORRENTE
        '
        Me.lblCONTA_CORRENTE.AutoSize = True
        Me.lblCONTA_CORRENTE.BackColor = System.Drawing.Color.Transparent
        Me.lblCONTA_CORRENTE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCONTA_CORRENTE.Location = New System.Drawing.Point(7, 152)
        Me.lblCONTA_CORRENTE.Name = "lblCONTA_CORRENTE"
        Me.lblCONTA_CORRENTE.Size = New System.Drawing.Size(93, 13)
        Me.lblCONTA_CORRENTE.TabIndex = 10
        Me.lblCONTA_CORRENTE.Text = "Conta corrente"
        '
        'cboTIPO_PAGTO
        '
        Me.cboTIPO_PAGTO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_PAGTO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_PAGTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_PAGTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_PAGTO.FormattingEnabled = True
        Me.cboTIPO_PAGTO.Location = New System.Drawing.Point(127, 91)
        Me.cboTIPO_PAGTO.MaxLength = 50
        Me.cboTIPO_PAGTO.Name = "cboTIPO_PAGTO"
        Me.cboTIPO_PAGTO.Size = New System.Drawing.Size(258, 21)
        Me.cboTIPO_PAGTO.TabIndex = 7
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(7, 99)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(31, 13)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "Tipo"
        '
        'mskDATA_PAGO
        '
        Me.mskDATA_PAGO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_PAGO.Location = New System.Drawing.Point(127, 37)
        Me.mskDATA_PAGO.Mask = "##/##/####"
        Me.mskDATA_PAGO.Name = "mskDATA_PAGO"
        Me.mskDATA_PAGO.Size = New System.Drawing.Size(75, 21)
        Me.mskDATA_PAGO.TabIndex = 2
        Me.mskDATA_PAGO.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_PAGO.ValidatingType = GetType(Date)
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(7, 45)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(34, 13)
        Me.Label29.TabIndex = 1
        Me.Label29.Text = "Data"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(7, 72)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(37, 13)
        Me.Label31.TabIndex = 4
        Me.Label31.Text = "Valor"
        '
        'btnPAGAMENTO_OK
        '
        Me.btnPAGAMENTO_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPAGAMENTO_OK.Location = New System.Drawing.Point(217, 211)
        Me.btnPAGAMENTO_OK.Name = "btnPAGAMENTO_OK"
        Me.btnPAGAMENTO_OK.Size = New System.Drawing.Size(81, 20)
        Me.btnPAGAMENTO_OK.TabIndex = 14
        Me.btnPAGAMENTO_OK.Text = "OK"
        Me.btnPAGAMENTO_OK.UseVisualStyleBackColor = True
        '
        'btnPAGAMENTO_CANCELAR
        '
        Me.btnPAGAMENTO_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPAGAMENTO_CANCELAR.Location = New System.Drawing.Point(304, 211)
        Me.btnPAGAMENTO_CANCELAR.Name = "btnPAGAMENTO_CANCELAR"
        Me.btnPAGAMENTO_CANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnPAGAMENTO_CANCELAR.TabIndex = 15
        Me.btnPAGAMENTO_CANCELAR.Text = "Cancelar"
        Me.btnPAGAMENTO_CANCELAR.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(7, 10)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(91, 16)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "Pagamento"
        '
        'lblVALOR_UNITARIO
        '
        Me.lblVALOR_UNITARIO.Controls.Add(Me.pnlTEXT)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.pnlCOMBO)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.chkPARCELAS_ARREDONDAR)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.cboJUROS_TIPO)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.Label45)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.Label43)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.txtJUROS_TAXA)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.Label34)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.chkCALC_JUROS)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.pnlPARCELAMENTO_INCLUIR)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.Label40)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.lblPARCELA_TOTAL)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.btnPARCELA_EXCLUIR)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.btnPARCELA_INCLUIR)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.Label42)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.dgvPARCELAS)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.lnkPREVER_PARCELAS)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.txtPARCELA_NUMERO)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.txtPARCELA_DIA_VENCTO)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.Label36)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.Label37)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.Label38)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.btnPARCELA_OK)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.btnPARCELA_CANCELAR)
        Me.lblVALOR_UNITARIO.Controls.Add(Me.Label39)
        Me.lblVALOR_UNITARIO.Location = New System.Drawing.Point(0, 463)
        Me.lblVALOR_UNITARIO.Name = "lblVALOR_UNITARIO"
        Me.lblVALOR_UNITARIO.Size = New System.Drawing.Size(344, 521)
        Me.lblVALOR_UNITARIO.TabIndex = 85
        Me.lblVALOR_UNITARIO.Visible = False
        '
        'pnlTEXT
        '
        Me.pnlTEXT.Controls.Add(Me.txtSERVICO_DATA_VALOR)
        Me.pnlTEXT.Location = New System.Drawing.Point(196, 97)
        Me.pnlTEXT.Name = "pnlTEXT"
        Me.pnlTEXT.Size = New System.Drawing.Size(230, 43)
        Me.pnlTEXT.TabIndex = 155
        Me.pnlTEXT.Visible = False
        '
        'txtSERVICO_DATA_VALOR
        '
        Me.txtSERVICO_DATA_VALOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSERVICO_DATA_VALOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSERVICO_DATA_VALOR.Location = New System.Drawing.Point(2, 3)
        Me.txtSERVICO_DATA_VALOR.MaxLength = 2
        Me.txtSERVICO_DATA_VALOR.Name = "txtSERVICO_DATA_VALOR"
        Me.txtSERVICO_DATA_VALOR.ReadOnly = True
        Me.txtSERVICO_DATA_VALOR.Size = New System.Drawing.Size(220, 21)
        Me.txtSERVICO_DATA_VALOR.TabIndex = 0
        '
        'pnlCOMBO
        '
        Me.pnlCOMBO.Controls.Add(Me.lblVALOR_SERVICO)
        Me.pnlCOMBO.Controls.Add(Me.Label46)
        Me.pnlCOMBO.Controls.Add(Me.cboPARCELA_SERVICO)
        Me.pnlCOMBO.Location = New System.Drawing.Point(111, 33)
        Me.pnlCOMBO.Name = "pnlCOMBO"
        Me.pnlCOMBO.Size = New System.Drawing.Size(230, 43)
        Me.pnlCOMBO.TabIndex = 154
        '
        'lblVALOR_SERVICO
        '
        Me.lblVALOR_SERVICO.BackColor = System.Drawing.Color.Transparent
        Me.lblVALOR_SERVICO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVALOR_SERVICO.Location = New System.Drawing.Point(119, 27)
        Me.lblVALOR_SERVICO.Name = "lblVALOR_SERVICO"
        Me.lblVALOR_SERVICO.Size = New System.Drawing.Size(100, 13)
        Me.lblVALOR_SERVICO.TabIndex = 154
        Me.lblVALOR_SERVICO.Text = "0,00"
        Me.lblVALOR_SERVICO.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(3, 27)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(100, 13)
        Me.Label46.TabIndex = 153
        Me.Label46.Text = "Valor do serviço"
        '
        'cboPARCELA_SERVICO
        '
        Me.cboPARCELA_SERVICO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPARCELA_SERVICO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPARCELA_SERVICO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPARCELA_SERVICO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPARCELA_SERVICO.FormattingEnabled = True
        Me.cboPARCELA_SERVICO.Location = New System.Drawing.Point(2, 3)
        Me.cboPARCELA_SERVICO.MaxLength = 50
        Me.cboPARCELA_SERVICO.Name = "cboPARCELA_SERVICO"
        Me.cboPARCELA_SERVICO.Size = New System.Drawing.Size(217, 21)
        Me.cboPARCELA_SERVICO.TabIndex = 0
        '
        'chkPARCELAS_ARREDONDAR
        '
        Me.chkPARCELAS_ARREDONDAR.AutoSize = True
        Me.chkPARCELAS_ARREDONDAR.Location = New System.Drawing.Point(10, 230)
        Me.chkPARCELAS_ARREDONDAR.Name = "chkPARCELAS_ARREDONDAR"
        Me.chkPARCELAS_ARREDONDAR.Size = New System.Drawing.Size(200, 17)
        Me.chkPARCELAS_ARREDONDAR.TabIndex = 6
        Me.chkPARCELAS_ARREDONDAR.Text = "Arredondar valor das parcelas"
        Me.chkPARCELAS_ARREDONDAR.UseVisualStyleBackColor = True
        '
        'cboJUROS_TIPO
        '
        Me.cboJUROS_TIPO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboJUROS_TIPO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboJUROS_TIPO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboJUROS_TIPO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJUROS_TIPO.Enabled = False
        Me.cboJUROS_TIPO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboJUROS_TIPO.FormattingEnabled = True
        Me.cboJUROS_TIPO.Location = New System.Drawing.Point(133, 194)
        Me.cboJUROS_TIPO.MaxLength = 50
        Me.cboJUROS_TIPO.Name = "cboJUROS_TIPO"
        Me.cboJUROS_TIPO.Size = New System.Drawing.Size(110, 21)
        Me.cboJUROS_TIPO.TabIndex = 5
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(28, 202)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(100, 13)
        Me.Label45.TabIndex = 148
        Me.Label45.Text = "Cálculo de juros"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(134, 175)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(65, 13)
        Me.Label43.TabIndex = 147
        Me.Label43.Text = "% ao mês"
        '
        'txtJUROS_TAXA
        '
        Me.txtJUROS_TAXA.Enabled = False
        Me.txtJUROS_TAXA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJUROS_TAXA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtJUROS_TAXA.Location = New System.Drawing.Point(74, 167)
        Me.txtJUROS_TAXA.MaxLength = 5
        Me.txtJUROS_TAXA.Name = "txtJUROS_TAXA"
        Me.txtJUROS_TAXA.Size = New System.Drawing.Size(57, 21)
        Me.txtJUROS_TAXA.TabIndex = 4
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(28, 175)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(35, 13)
        Me.Label34.TabIndex = 146
        Me.Label34.Text = "Taxa"
        '
        'chkCALC_JUROS
        '
        Me.chkCALC_JUROS.AutoSize = True
        Me.chkCALC_JUROS.Location = New System.Drawing.Point(10, 147)
        Me.chkCALC_JUROS.Name = "chkCALC_JUROS"
        Me.chkCALC_JUROS.Size = New System.Drawing.Size(106, 17)
        Me.chkCALC_JUROS.TabIndex = 3
        Me.chkCALC_JUROS.Text = "Calcular juros"
        Me.chkCALC_JUROS.UseVisualStyleBackColor = True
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
        Me.pnlPARCELAMENTO_INCLUIR.Location = New System.Drawing.Point(336, 19)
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
        Me.Label40.Location = New System.Drawing.Point(7, 464)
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
        Me.lblPARCELA_TOTAL.Location = New System.Drawing.Point(259, 464)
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
        Me.btnPARCELA_EXCLUIR.Location = New System.Drawing.Point(312, 303)
        Me.btnPARCELA_EXCLUIR.Name = "btnPARCELA_EXCLUIR"
        Me.btnPARCELA_EXCLUIR.Size = New System.Drawing.Size(18, 18)
        Me.btnPARCELA_EXCLUIR.TabIndex = 11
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
        Me.btnPARCELA_INCLUIR.Location = New System.Drawing.Point(288, 303)
        Me.btnPARCELA_INCLUIR.Name = "btnPARCELA_INCLUIR"
        Me.btnPARCELA_INCLUIR.Size = New System.Drawing.Size(18, 18)
        Me.btnPARCELA_INCLUIR.TabIndex = 10
        Me.btnPARCELA_INCLUIR.TabStop = False
        Me.btnPARCELA_INCLUIR.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(6, 308)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(55, 13)
        Me.Label42.TabIndex = 139
        Me.Label42.Text = "Parcelas"
        '
        'dgvPARCELAS
        '
        Me.dgvPARCELAS.AllowUserToAddRows = False
        Me.dgvPARCELAS.AllowUserToDeleteRows = False
        Me.dgvPARCELAS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPARCELAS.BackgroundColor = System.Drawing.Color.White
        Me.dgvPARCELAS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvPARCELAS.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPARCELAS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvPARCELAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPARCELAS.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPARCELAS.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvPARCELAS.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvPARCELAS.Location = New System.Drawing.Point(10, 327)
        Me.dgvPARCELAS.MultiSelect = False
        Me.dgvPARCELAS.Name = "dgvPARCELAS"
        Me.dgvPARCELAS.ReadOnly = True
        Me.dgvPARCELAS.RowHeadersVisible = False
        Me.dgvPARCELAS.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvPARCELAS.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvPARCELAS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPARCELAS.Size = New System.Drawing.Size(320, 134)
        Me.dgvPARCELAS.TabIndex = 9
        Me.dgvPARCELAS.TabStop = False
        '
        'lnkPREVER_PARCELAS
        '
        Me.lnkPREVER_PARCELAS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkPREVER_PARCELAS.AutoSize = True
        Me.lnkPREVER_PARCELAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPREVER_PARCELAS.Location = New System.Drawing.Point(28, 267)
        Me.lnkPREVER_PARCELAS.Name = "lnkPREVER_PARCELAS"
        Me.lnkPREVER_PARCELAS.Size = New System.Drawing.Size(133, 13)
        Me.lnkPREVER_PARCELAS.TabIndex = 7
        Me.lnkPREVER_PARCELAS.TabStop = True
        Me.lnkPREVER_PARCELAS.Text = "Prever parcelamentos"
        '
        'txtPARCELA_NUMERO
        '
        Me.txtPARCELA_NUMERO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPARCELA_NUMERO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPARCELA_NUMERO.Location = New System.Drawing.Point(113, 82)
        Me.txtPARCELA_NUMERO.MaxLength = 2
        Me.txtPARCELA_NUMERO.Name = "txtPARCELA_NUMERO"
        Me.txtPARCELA_NUMERO.Size = New System.Drawing.Size(51, 21)
        Me.txtPARCELA_NUMERO.TabIndex = 1
        '
        'txtPARCELA_DIA_VENCTO
        '
        Me.txtPARCELA_DIA_VENCTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPARCELA_DIA_VENCTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPARCELA_DIA_VENCTO.Location = New System.Drawing.Point(114, 109)
        Me.txtPARCELA_DIA_VENCTO.MaxLength = 2
        Me.txtPARCELA_DIA_VENCTO.Name = "txtPARCELA_DIA_VENCTO"
        Me.txtPARCELA_DIA_VENCTO.Size = New System.Drawing.Size(50, 21)
        Me.txtPARCELA_DIA_VENCTO.TabIndex = 2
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
        Me.Label37.Location = New System.Drawing.Point(7, 90)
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
        Me.Label38.Location = New System.Drawing.Point(7, 117)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(97, 13)
        Me.Label38.TabIndex = 74
        Me.Label38.Text = "Dia Vencimento"
        '
        'btnPARCELA_OK
        '
        Me.btnPARCELA_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPARCELA_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPARCELA_OK.Location = New System.Drawing.Point(162, 491)
        Me.btnPARCELA_OK.Name = "btnPARCELA_OK"
        Me.btnPARCELA_OK.Size = New System.Drawing.Size(81, 20)
        Me.btnPARCELA_OK.TabIndex = 8
        Me.btnPARCELA_OK.Text = "OK"
        Me.btnPARCELA_OK.UseVisualStyleBackColor = True
        '
        'btnPARCELA_CANCELAR
        '
        Me.btnPARCELA_CANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPARCELA_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPARCELA_CANCELAR.Location = New System.Drawing.Point(249, 491)
        Me.btnPARCELA_CANCELAR.Name = "btnPARCELA_CANCELAR"
        Me.btnPARCELA_CANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnPARCELA_CANCELAR.TabIndex = 9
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
        'pnlVISITANTE
        '
        Me.pnlVISITANTE.BackColor = System.Drawing.Color.White
        Me.pnlVISITANTE.Controls.Add(Me.lblVISITANTE)
        Me.pnlVISITANTE.Location = New System.Drawing.Point(154, 332)
        Me.pnlVISITANTE.Name = "pnlVISITANTE"
        Me.pnlVISITANTE.Size = New System.Drawing.Size(346, 125)
        Me.pnlVISITANTE.TabIndex = 86
        Me.pnlVISITANTE.Visible = False
        '
        'lblVISITANTE
        '
        Me.lblVISITANTE.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVISITANTE.Location = New System.Drawing.Point(1, 43)
        Me.lblVISITANTE.Name = "lblVISITANTE"
        Me.lblVISITANTE.Size = New System.Drawing.Size(344, 39)
        Me.lblVISITANTE.TabIndex = 4
        Me.lblVISITANTE.Text = "Não é possível alterar as contas desta pessoa pois ela é Visitante"
        Me.lblVISITANTE.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lnkGERAR_BOLETOS
        '
        Me.lnkGERAR_BOLETOS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkGERAR_BOLETOS.AutoSize = True
        Me.lnkGERAR_BOLETOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkGERAR_BOLETOS.Location = New System.Drawing.Point(682, 459)
        Me.lnkGERAR_BOLETOS.Name = "lnkGERAR_BOLETOS"
        Me.lnkGERAR_BOLETOS.Size = New System.Drawing.Size(86, 13)
        Me.lnkGERAR_BOLETOS.TabIndex = 6
        Me.lnkGERAR_BOLETOS.TabStop = True
        Me.lnkGERAR_BOLETOS.Text = "Gerar Boletos"
        '
        'pnlCONTA_GERACAO
        '
        Me.pnlCONTA_GERACAO.Controls.Add(Me.cboCONTA_GERACAO)
        Me.pnlCONTA_GERACAO.Controls.Add(Me.Label41)
        Me.pnlCONTA_GERACAO.Controls.Add(Me.btnOK_GERACAO)
        Me.pnlCONTA_GERACAO.Controls.Add(Me.btnCANCELAR_GERACAO)
        Me.pnlCONTA_GERACAO.Controls.Add(Me.Label47)
        Me.pnlCONTA_GERACAO.Location = New System.Drawing.Point(841, 560)
        Me.pnlCONTA_GERACAO.Name = "pnlCONTA_GERACAO"
        Me.pnlCONTA_GERACAO.Size = New System.Drawing.Size(344, 123)
        Me.pnlCONTA_GERACAO.TabIndex = 89
        Me.pnlCONTA_GERACAO.Visible = False
        '
        'cboCONTA_GERACAO
        '
        Me.cboCONTA_GERACAO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCONTA_GERACAO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCONTA_GERACAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCONTA_GERACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCONTA_GERACAO.FormattingEnabled = True
        Me.cboCONTA_GERACAO.Location = New System.Drawing.Point(113, 49)
        Me.cboCONTA_GERACAO.MaxLength = 50
        Me.cboCONTA_GERACAO.Name = "cboCONTA_GERACAO"
        Me.cboCONTA_GERACAO.Size = New System.Drawing.Size(217, 21)
        Me.cboCONTA_GERACAO.TabIndex = 3
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(5, 57)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(93, 13)
        Me.Label41.TabIndex = 81
        Me.Label41.Text = "Conta corrente"
        '
        'btnOK_GERACAO
        '
        Me.btnOK_GERACAO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK_GERACAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK_GERACAO.Location = New System.Drawing.Point(162, 93)
        Me.btnOK_GERACAO.Name = "btnOK_GERACAO"
        Me.btnOK_GERACAO.Size = New System.Drawing.Size(81, 20)
        Me.btnOK_GERACAO.TabIndex = 5
        Me.btnOK_GERACAO.Text = "OK"
        Me.btnOK_GERACAO.UseVisualStyleBackColor = True
        '
        'btnCANCELAR_GERACAO
        '
        Me.btnCANCELAR_GERACAO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR_GERACAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR_GERACAO.Location = New System.Drawing.Point(249, 93)
        Me.btnCANCELAR_GERACAO.Name = "btnCANCELAR_GERACAO"
        Me.btnCANCELAR_GERACAO.Size = New System.Drawing.Size(81, 20)
        Me.btnCANCELAR_GERACAO.TabIndex = 6
        Me.btnCANCELAR_GERACAO.Text = "Cancelar"
        Me.btnCANCELAR_GERACAO.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(7, 10)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(202, 16)
        Me.Label47.TabIndex = 4
        Me.Label47.Text = "Selecione a conta corrente"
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
        Me.btnIMPRIMIR_RELATORIO.Location = New System.Drawing.Point(771, 12)
        Me.btnIMPRIMIR_RELATORIO.Name = "btnIMPRIMIR_RELATORIO"
        Me.btnIMPRIMIR_RELATORIO.Size = New System.Drawing.Size(104, 32)
        Me.btnIMPRIMIR_RELATORIO.TabIndex = 90
        Me.btnIMPRIMIR_RELATORIO.TabStop = False
        Me.btnIMPRIMIR_RELATORIO.Text = " Imprimir"
        Me.btnIMPRIMIR_RELATORIO.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnIMPRIMIR_RELATORIO.UseVisualStyleBackColor = True
        '
        'lnkPARCELAR_CONTA
        '
        Me.lnkPARCELAR_CONTA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkPARCELAR_CONTA.AutoSize = True
        Me.lnkPARCELAR_CONTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPARCELAR_CONTA.Location = New System.Drawing.Point(681, 495)
        Me.lnkPARCELAR_CONTA.Name = "lnkPARCELAR_CONTA"
        Me.lnkPARCELAR_CONTA.Size = New System.Drawing.Size(92, 13)
        Me.lnkPARCELAR_CONTA.TabIndex = 91
        Me.lnkPARCELAR_CONTA.TabStop = True
        Me.lnkPARCELAR_CONTA.Text = "Parcelar Conta"
        '
        'lblLINK_PROPAGANDA
        '
        Me.lblLINK_PROPAGANDA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblLINK_PROPAGANDA.AutoSize = True
        Me.lblLINK_PROPAGANDA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLINK_PROPAGANDA.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLINK_PROPAGANDA.Location = New System.Drawing.Point(9, 526)
        Me.lblLINK_PROPAGANDA.Name = "lblLINK_PROPAGANDA"
        Me.lblLINK_PROPAGANDA.Size = New System.Drawing.Size(31, 13)
        Me.lblLINK_PROPAGANDA.TabIndex = 92
        Me.lblLINK_PROPAGANDA.Text = "XXX"
        Me.lblLINK_PROPAGANDA.Visible = False
        '
        'frmCONTAS_RECEBER
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(887, 543)
        Me.Controls.Add(Me.pnlCONTA)
        Me.Controls.Add(Me.pnlIMPRIMIR)
        Me.Controls.Add(Me.pnlFILTROS)
        Me.Controls.Add(Me.lblLINK_PROPAGANDA)
        Me.Controls.Add(Me.lblVALOR_UNITARIO)
        Me.Controls.Add(Me.btnIMPRIMIR_RELATORIO)
        Me.Controls.Add(Me.pnlCONTA_GERACAO)
        Me.Controls.Add(Me.pnlVISITANTE)
        Me.Controls.Add(Me.pnlPAGAMENTO)
        Me.Controls.Add(Me.lblATRASO_VALOR)
        Me.Controls.Add(Me.lblTOTAL_VALOR)
        Me.Controls.Add(Me.lblSTATUS_ACESSO)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.mc)
        Me.Controls.Add(Me.lblATRASO_NUM)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblTOTAL_NUM)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.imgFOTO)
        Me.Controls.Add(Me.pnlVAZIO)
        Me.Controls.Add(Me.dgvGRADE)
        Me.Controls.Add(Me.btnFILTRAR)
        Me.Controls.Add(Me.btnIMPRIMIR)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Controls.Add(Me.lnkPARCELAR_CONTA)
        Me.Controls.Add(Me.lnkGERAR_BOLETOS)
        Me.Controls.Add(Me.lnkINC_PARCELA)
        Me.Controls.Add(Me.lnkEXCLUIR)
        Me.Controls.Add(Me.lnkALTERAR)
        Me.Controls.Add(Me.lnkINCLUIR)
        Me.Controls.Add(Me.lnkCONSULTA_CADASTRO)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(903, 581)
        Me.Name = "frmCONTAS_RECEBER"
        Me.Text = "Contas a Receber"
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVAZIO.ResumeLayout(False)
        Me.pnlFILTROS.ResumeLayout(False)
        Me.pnlFILTROS.PerformLayout()
        Me.pnlCONTA.ResumeLayout(False)
        Me.pnlCONTA.PerformLayout()
        CType(Me.dgvPAGAMENTOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlIMPRIMIR.ResumeLayout(False)
        Me.pnlIMPRIMIR.PerformLayout()
        CType(Me.nudSALTORECIBO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFOTO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPAGAMENTO.ResumeLayout(False)
        Me.pnlPAGAMENTO.PerformLayout()
        Me.pnlCHEQUE.ResumeLayout(False)
        Me.pnlCHEQUE.PerformLayout()
        Me.lblVALOR_UNITARIO.ResumeLayout(False)
        Me.lblVALOR_UNITARIO.PerformLayout()
        Me.pnlTEXT.ResumeLayout(False)
        Me.pnlTEXT.PerformLayout()
        Me.pnlCOMBO.ResumeLayout(False)
        Me.pnlCOMBO.PerformLayout()
        Me.pnlPARCELAMENTO_INCLUIR.ResumeLayout(False)
        Me.pnlPARCELAMENTO_INCLUIR.PerformLayout()
        CType(Me.dgvPARCELAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVISITANTE.ResumeLayout(False)
        Me.pnlCONTA_GERACAO.ResumeLayout(False)
        Me.pnlCONTA_GERACAO.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
