Partial Class frmPESSOA_DADOS
    Inherits System.Windows.Forms.Form

    'OBS.: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPESSOA_DADOS))
        Me.lblSTATUS = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblN_IDENTIFICADOR = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtMATRICULA = New Galnelia.ControlsNet.secTEXT
        Me.txtNOME = New Galnelia.ControlsNet.secTEXT
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboESTADO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.mskDATA_INI = New Galnelia.ControlsNet.secMASKED
        Me.mskDATA_FIM = New Galnelia.ControlsNet.secMASKED
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.mc = New System.Windows.Forms.MonthCalendar
        Me.cboCLASSIF = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtINCLUIDO = New Galnelia.ControlsNet.secTEXT
        Me.txtALTERADO = New Galnelia.ControlsNet.secTEXT
        Me.pnlUSUARIOS = New System.Windows.Forms.Panel
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL
        Me.lnkFichas = New System.Windows.Forms.LinkLabel
        Me.lnkVER_CONTAS = New System.Windows.Forms.LinkLabel
        Me.lnkTURMAS = New System.Windows.Forms.LinkLabel
        Me.pnlEXTRAS = New Galnelia.ControlsNet.secPANEL
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.lnkBLOQUEIOS_EXTRAS = New System.Windows.Forms.LinkLabel
        Me.lnkLIB_EXTRAS = New System.Windows.Forms.LinkLabel
        Me.btnFECHAREXTRAS = New Galnelia.ControlsNet.secBOTAO
        Me.Label74 = New System.Windows.Forms.Label
        Me.chkNAO_UTILIZAR_TECLADO = New System.Windows.Forms.CheckBox
        Me.lnkSERVICOS = New System.Windows.Forms.LinkLabel
        Me.lblN_FOLHA = New System.Windows.Forms.Label
        Me.txtFOLHA = New Galnelia.ControlsNet.secTEXT
        Me.btnOUTROS_NIVEIS = New Galnelia.ControlsNet.secFLATBOTAO
        Me.pnlMIFARE = New Galnelia.ControlsNet.secPANEL
        Me.lnkGRAVAR_MIFARE = New System.Windows.Forms.LinkLabel
        Me.lnkLER_MIFARE = New System.Windows.Forms.LinkLabel
        Me.Label68 = New System.Windows.Forms.Label
        Me.lnkUSAR_SUGESTAO = New System.Windows.Forms.LinkLabel
        Me.lnkFUNCOES_HORARIOS = New System.Windows.Forms.LinkLabel
        Me.mskHORA_INI = New Galnelia.ControlsNet.secMASKED
        Me.mskHORA_FIM = New Galnelia.ControlsNet.secMASKED
        Me.btnVALIDADE_FIM = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnVALIDADE_INICIO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnM_NIVEL = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnM_HORA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label54 = New System.Windows.Forms.Label
        Me.cboFOTOS = New Galnelia.ControlsNet.secCOMBOBOX
        Me.chkMASTER = New System.Windows.Forms.CheckBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtOBS = New Galnelia.ControlsNet.secTEXT
        Me.lnkVEICULOS = New System.Windows.Forms.LinkLabel
        Me.lnkDIGITAIS = New System.Windows.Forms.LinkLabel
        Me.lnkPROVISORIO = New System.Windows.Forms.LinkLabel
        Me.cboNIVEL = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label43 = New System.Windows.Forms.Label
        Me.cboHORARIO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label42 = New System.Windows.Forms.Label
        Me.chkN_DIGITAL = New System.Windows.Forms.CheckBox
        Me.lnkADICIONAIS = New System.Windows.Forms.LinkLabel
        Me.imgFOTO = New System.Windows.Forms.PictureBox
        Me.btnLIMPAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnALTERAR = New Galnelia.ControlsNet.secBOTAO
        Me.lnkPROCESSOS = New System.Windows.Forms.LinkLabel
        Me.lnkExtras = New System.Windows.Forms.LinkLabel
        Me.pnlFICHAS = New Galnelia.ControlsNet.secPANEL
        Me.pcbFICHASAVALIACAO = New System.Windows.Forms.PictureBox
        Me.lnkFICHASAVALIACAO = New System.Windows.Forms.LinkLabel
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.lnkFICHATREINO = New System.Windows.Forms.LinkLabel
        Me.pcbFICHASTREINO = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.lnkFICHA_ANAMNESE = New System.Windows.Forms.LinkLabel
        Me.lnkREL_FICHA_INSCRICAO = New System.Windows.Forms.LinkLabel
        Me.btnFECHARFICHAS = New Galnelia.ControlsNet.secBOTAO
        Me.Label69 = New System.Windows.Forms.Label
        Me.pnlTURMA = New Galnelia.ControlsNet.secPANEL
        Me.pnlTURMA_ADD = New Galnelia.ControlsNet.secPANEL
        Me.lblTURMA_QTD_MAXIMA = New System.Windows.Forms.Label
        Me.lblTURMA_QTD_ATUAL = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.btnADD_TURMA_OK = New Galnelia.ControlsNet.secBOTAO
        Me.cboTURMA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.btnADD_TURMA_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label58 = New System.Windows.Forms.Label
        Me.btnTURMA_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnREM_TURMA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnADD_TURMA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.lstTURMA = New System.Windows.Forms.ListBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.pnlCOBRANCA = New Galnelia.ControlsNet.secPANEL
        Me.txtCOBRANCA_CEP = New Galnelia.ControlsNet.secMASKED
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtCOBRANCA_ESTADO = New Galnelia.ControlsNet.secTEXT
        Me.txtCOBRANCA_CIDADE = New Galnelia.ControlsNet.secTEXT
        Me.txtCOBRANCA_BAIRRO = New Galnelia.ControlsNet.secTEXT
        Me.txtCOBRANCA_ENDERECO = New Galnelia.ControlsNet.secTEXT
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.chkUSAR_ENDERECO_COBRANCA = New System.Windows.Forms.CheckBox
        Me.cboCONTA_BOLETO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnFECHAR_COBRANCA = New Galnelia.ControlsNet.secBOTAO
        Me.chkGERAR_AUTO_COBRANCA = New System.Windows.Forms.CheckBox
        Me.pnlOUTROS_NIVEIS = New Galnelia.ControlsNet.secPANEL
        Me.pnlADD_OUTRO_NIVEL = New Galnelia.ControlsNet.secPANEL
        Me.btnADD_OUTRO_NIVEL_OK = New Galnelia.ControlsNet.secBOTAO
        Me.cboADD_OUTRO_NIVEL = New Galnelia.ControlsNet.secCOMBOBOX
        Me.btnADD_OUTRO_NIVEL_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label76 = New System.Windows.Forms.Label
        Me.btnOUTROS_NIVEIS_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnREMOVER_NIVEL = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnADICIONAR_NIVEL = New Galnelia.ControlsNet.secFLATBOTAO
        Me.lstOUTROS_NIVEIS = New System.Windows.Forms.ListBox
        Me.chkOUTROS_NIVEIS = New System.Windows.Forms.CheckBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.pnlPROCESSO = New Galnelia.ControlsNet.secPANEL
        Me.cboPROC_LIBERADO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label66 = New System.Windows.Forms.Label
        Me.cboPROC_NEGADO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label67 = New System.Windows.Forms.Label
        Me.cmdPROC_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label65 = New System.Windows.Forms.Label
        Me.pnlFUNCOES_HORARIOS = New Galnelia.ControlsNet.secPANEL
        Me.btnFUNCOES_HORARIOS_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label53 = New System.Windows.Forms.Label
        Me.dgvFUNCOES_HORARIOS = New System.Windows.Forms.DataGridView
        Me.pnlPROVISORIO = New Galnelia.ControlsNet.secPANEL
        Me.btnPROVISORIO_FIM = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnPROVISORIO_INICIO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.txtPROVISORIO = New Galnelia.ControlsNet.secTEXT
        Me.lblPROVISORIO = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.mskPROVISORIO_INICIO = New Galnelia.ControlsNet.secMASKED
        Me.mskPROVISORIO_FIM = New Galnelia.ControlsNet.secMASKED
        Me.btnPROV_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.lblPROVISORIO_TITULO = New System.Windows.Forms.Label
        Me.pnlADICIONAIS = New Galnelia.ControlsNet.secPANEL
        Me.lblIDADE = New System.Windows.Forms.Label
        Me.pnlCONSUMO = New Galnelia.ControlsNet.secPANEL
        Me.txtSENHA_CONSUMO = New Galnelia.ControlsNet.secTEXT
        Me.txtREPETIR_SENHA_CONSUMO = New Galnelia.ControlsNet.secTEXT
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.chkEXIGIR_SENHA_CONSUMO = New System.Windows.Forms.CheckBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.cmdCC_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.lnkCOBRANCA = New System.Windows.Forms.LinkLabel
        Me.cboEMPRESA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboFILTRO5 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblFILTRO5 = New System.Windows.Forms.Label
        Me.pnlHENRY7X = New System.Windows.Forms.Panel
        Me.Label63 = New System.Windows.Forms.Label
        Me.chk7XRELE3 = New System.Windows.Forms.CheckBox
        Me.chk7XRELE2 = New System.Windows.Forms.CheckBox
        Me.chk7XRELE1 = New System.Windows.Forms.CheckBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.cboFILTRO4 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboFILTRO3 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboFILTRO2 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboFILTRO1 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblFILTRO4 = New System.Windows.Forms.Label
        Me.lblFILTRO3 = New System.Windows.Forms.Label
        Me.lblFILTRO2 = New System.Windows.Forms.Label
        Me.lblFILTRO1 = New System.Windows.Forms.Label
        Me.btnNASCIMENTO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnEXPEDICAO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnPERGUNTAS = New Galnelia.ControlsNet.secBOTAO
        Me.Label52 = New System.Windows.Forms.Label
        Me.cboSEXO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtEMPRESA_RAMAL = New Galnelia.ControlsNet.secTEXT
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtNOME_EMPRESA = New Galnelia.ControlsNet.secTEXT
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtEMPRESA_FONE = New Galnelia.ControlsNet.secTEXT
        Me.txtCARGO = New Galnelia.ControlsNet.secTEXT
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtCPF = New Galnelia.ControlsNet.secTEXT
        Me.cboESTADO_CIVIL = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtNACIONALIDADE = New Galnelia.ControlsNet.secTEXT
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtNATURALIDADE = New Galnelia.ControlsNet.secTEXT
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.mskNASCIMENTO = New Galnelia.ControlsNet.secMASKED
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtCELULAR = New Galnelia.ControlsNet.secTEXT
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtMAE = New Galnelia.ControlsNet.secTEXT
        Me.txtSSP = New Galnelia.ControlsNet.secTEXT
        Me.mskEXPEDICAO = New Galnelia.ControlsNet.secMASKED
        Me.mskCEP = New Galnelia.ControlsNet.secMASKED
        Me.Label22 = New System.Windows.Forms.Label
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtRG = New Galnelia.ControlsNet.secTEXT
        Me.txtPAI = New Galnelia.ControlsNet.secTEXT
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtESTADO = New Galnelia.ControlsNet.secTEXT
        Me.txtEMAIL = New Galnelia.ControlsNet.secTEXT
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtCIDADE = New Galnelia.ControlsNet.secTEXT
        Me.txtTELEFONE = New Galnelia.ControlsNet.secTEXT
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtBAIRRO = New Galnelia.ControlsNet.secTEXT
        Me.txtENDERECO = New Galnelia.ControlsNet.secTEXT
        Me.lnkCONSUMO = New System.Windows.Forms.LinkLabel
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.ToolTipPessoas = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlOPT_FOTO = New Galnelia.ControlsNet.secPANEL
        Me.cmdFOTO_CANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label55 = New System.Windows.Forms.Label
        Me.cmdFOTO_OK = New Galnelia.ControlsNet.secBOTAO
        Me.optFOTO_ARQUIVO = New System.Windows.Forms.RadioButton
        Me.optFOTO_WEBCAM = New System.Windows.Forms.RadioButton
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUSUARIOS.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlEXTRAS.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMIFARE.SuspendLayout()
        CType(Me.imgFOTO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFICHAS.SuspendLayout()
        CType(Me.pcbFICHASAVALIACAO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcbFICHASTREINO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTURMA.SuspendLayout()
        Me.pnlTURMA_ADD.SuspendLayout()
        Me.pnlCOBRANCA.SuspendLayout()
        Me.pnlOUTROS_NIVEIS.SuspendLayout()
        Me.pnlADD_OUTRO_NIVEL.SuspendLayout()
        Me.pnlPROCESSO.SuspendLayout()
        Me.pnlFUNCOES_HORARIOS.SuspendLayout()
        CType(Me.dgvFUNCOES_HORARIOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPROVISORIO.SuspendLayout()
        Me.pnlADICIONAIS.SuspendLayout()
        Me.pnlCONSUMO.SuspendLayout()
        Me.pnlHENRY7X.SuspendLayout()
        Me.pnlOPT_FOTO.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.Location = New System.Drawing.Point(145, 31)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(43, 13)
        Me.lblSTATUS.TabIndex = 2
        Me.lblSTATUS.Text = "Incluir"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Pessoas |"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Dados de Identificação"
        '
        'lblN_IDENTIFICADOR
        '
        Me.lblN_IDENTIFICADOR.AutoSize = True
        Me.lblN_IDENTIFICADOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblN_IDENTIFICADOR.Location = New System.Drawing.Point(13, 62)
        Me.lblN_IDENTIFICADOR.Name = "lblN_IDENTIFICADOR"
        Me.lblN_IDENTIFICADOR.Size = New System.Drawing.Size(97, 13)
        Me.lblN_IDENTIFICADOR.TabIndex = 4
        Me.lblN_IDENTIFICADOR.Text = "N° Identificador"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Nome"
        '
        'txtMATRICULA
        '
        Me.txtMATRICULA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMATRICULA.Location = New System.Drawing.Point(116, 54)
        Me.txtMATRICULA.MaxLength = 20
        Me.txtMATRICULA.Name = "txtMATRICULA"
        Me.txtMATRICULA.Size = New System.Drawing.Size(127, 21)
        Me.txtMATRICULA.TabIndex = 0
        '
        'txtNOME
        '
        Me.txtNOME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME.Location = New System.Drawing.Point(116, 108)
        Me.txtNOME.MaxLength = 100
        Me.txtNOME.Name = "txtNOME"
        Me.txtNOME.Size = New System.Drawing.Size(294, 21)
        Me.txtNOME.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 176)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 18)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Dados Genéricos"
        '
        'cboESTADO
        '
        Me.cboESTADO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboESTADO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboESTADO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO.FormattingEnabled = True
        Me.cboESTADO.Location = New System.Drawing.Point(116, 236)
        Me.cboESTADO.Name = "cboESTADO"
        Me.cboESTADO.Size = New System.Drawing.Size(127, 21)
        Me.cboESTADO.TabIndex = 4
        '
        'mskDATA_INI
        '
        Me.mskDATA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_INI.Location = New System.Drawing.Point(116, 317)
        Me.mskDATA_INI.Mask = "##/##/####"
        Me.mskDATA_INI.Name = "mskDATA_INI"
        Me.mskDATA_INI.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_INI.TabIndex = 7
        Me.mskDATA_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_INI.ValidatingType = GetType(Date)
        '
        'mskDATA_FIM
        '
        Me.mskDATA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_FIM.Location = New System.Drawing.Point(116, 344)
        Me.mskDATA_FIM.Mask = "##/##/####"
        Me.mskDATA_FIM.Name = "mskDATA_FIM"
        Me.mskDATA_FIM.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_FIM.TabIndex = 9
        Me.mskDATA_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(510, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 18)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Fotografia"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 245)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Estado"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 325)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Validade Início"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(13, 352)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Validade Fim"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iPESSOAS
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'mc
        '
        Me.mc.Location = New System.Drawing.Point(208, -117)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 54
        Me.mc.Visible = False
        '
        'cboCLASSIF
        '
        Me.cboCLASSIF.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCLASSIF.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCLASSIF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCLASSIF.FormattingEnabled = True
        Me.cboCLASSIF.Location = New System.Drawing.Point(116, 207)
        Me.cboCLASSIF.MaxLength = 50
        Me.cboCLASSIF.Name = "cboCLASSIF"
        Me.cboCLASSIF.Size = New System.Drawing.Size(294, 21)
        Me.cboCLASSIF.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(13, 215)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(81, 13)
        Me.Label13.TabIndex = 58
        Me.Label13.Text = "Classificação"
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
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 38)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 13)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Última alteração"
        '
        'txtINCLUIDO
        '
        Me.txtINCLUIDO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtINCLUIDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtINCLUIDO.Location = New System.Drawing.Point(122, 3)
        Me.txtINCLUIDO.Name = "txtINCLUIDO"
        Me.txtINCLUIDO.ReadOnly = True
        Me.txtINCLUIDO.Size = New System.Drawing.Size(201, 21)
        Me.txtINCLUIDO.TabIndex = 0
        Me.txtINCLUIDO.TabStop = False
        '
        'txtALTERADO
        '
        Me.txtALTERADO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtALTERADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtALTERADO.Location = New System.Drawing.Point(122, 30)
        Me.txtALTERADO.Name = "txtALTERADO"
        Me.txtALTERADO.ReadOnly = True
        Me.txtALTERADO.Size = New System.Drawing.Size(201, 21)
        Me.txtALTERADO.TabIndex = 1
        Me.txtALTERADO.TabStop = False
        '
        'pnlUSUARIOS
        '
        Me.pnlUSUARIOS.Controls.Add(Me.txtALTERADO)
        Me.pnlUSUARIOS.Controls.Add(Me.txtINCLUIDO)
        Me.pnlUSUARIOS.Controls.Add(Me.Label12)
        Me.pnlUSUARIOS.Controls.Add(Me.Label11)
        Me.pnlUSUARIOS.Location = New System.Drawing.Point(510, 413)
        Me.pnlUSUARIOS.Name = "pnlUSUARIOS"
        Me.pnlUSUARIOS.Size = New System.Drawing.Size(330, 60)
        Me.pnlUSUARIOS.TabIndex = 27
        Me.pnlUSUARIOS.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lnkFichas)
        Me.Panel1.Controls.Add(Me.lnkVER_CONTAS)
        Me.Panel1.Controls.Add(Me.lnkTURMAS)
        Me.Panel1.Controls.Add(Me.pnlEXTRAS)
        Me.Panel1.Controls.Add(Me.chkNAO_UTILIZAR_TECLADO)
        Me.Panel1.Controls.Add(Me.lnkSERVICOS)
        Me.Panel1.Controls.Add(Me.lblN_FOLHA)
        Me.Panel1.Controls.Add(Me.txtFOLHA)
        Me.Panel1.Controls.Add(Me.btnOUTROS_NIVEIS)
        Me.Panel1.Controls.Add(Me.pnlMIFARE)
        Me.Panel1.Controls.Add(Me.lnkUSAR_SUGESTAO)
        Me.Panel1.Controls.Add(Me.lnkFUNCOES_HORARIOS)
        Me.Panel1.Controls.Add(Me.mskHORA_INI)
        Me.Panel1.Controls.Add(Me.mskHORA_FIM)
        Me.Panel1.Controls.Add(Me.btnVALIDADE_FIM)
        Me.Panel1.Controls.Add(Me.btnVALIDADE_INICIO)
        Me.Panel1.Controls.Add(Me.btnM_NIVEL)
        Me.Panel1.Controls.Add(Me.btnM_HORA)
        Me.Panel1.Controls.Add(Me.Label54)
        Me.Panel1.Controls.Add(Me.cboFOTOS)
        Me.Panel1.Controls.Add(Me.chkMASTER)
        Me.Panel1.Controls.Add(Me.Label44)
        Me.Panel1.Controls.Add(Me.txtOBS)
        Me.Panel1.Controls.Add(Me.lnkVEICULOS)
        Me.Panel1.Controls.Add(Me.lnkDIGITAIS)
        Me.Panel1.Controls.Add(Me.lnkPROVISORIO)
        Me.Panel1.Controls.Add(Me.cboNIVEL)
        Me.Panel1.Controls.Add(Me.Label43)
        Me.Panel1.Controls.Add(Me.cboHORARIO)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.chkN_DIGITAL)
        Me.Panel1.Controls.Add(Me.lnkADICIONAIS)
        Me.Panel1.Controls.Add(Me.imgFOTO)
        Me.Panel1.Controls.Add(Me.btnLIMPAR)
        Me.Panel1.Controls.Add(Me.cboCLASSIF)
        Me.Panel1.Controls.Add(Me.btnALTERAR)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.pnlUSUARIOS)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblN_IDENTIFICADOR)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtMATRICULA)
        Me.Panel1.Controls.Add(Me.txtNOME)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.cboESTADO)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.mskDATA_INI)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.mskDATA_FIM)
        Me.Panel1.Controls.Add(Me.lnkPROCESSOS)
        Me.Panel1.Controls.Add(Me.lnkExtras)
        Me.Panel1.Location = New System.Drawing.Point(12, 50)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(861, 492)
        Me.Panel1.TabIndex = 0
        '
        'lnkFichas
        '
        Me.lnkFichas.AutoSize = True
        Me.lnkFichas.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkFichas.Location = New System.Drawing.Point(668, 324)
        Me.lnkFichas.Name = "lnkFichas"
        Me.lnkFichas.Size = New System.Drawing.Size(42, 13)
        Me.lnkFichas.TabIndex = 168
        Me.lnkFichas.TabStop = True
        Me.lnkFichas.Text = "Fichas"
        '
        'lnkVER_CONTAS
        '
        Me.lnkVER_CONTAS.AutoSize = True
        Me.lnkVER_CONTAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkVER_CONTAS.Location = New System.Drawing.Point(519, 345)
        Me.lnkVER_CONTAS.Name = "lnkVER_CONTAS"
        Me.lnkVER_CONTAS.Size = New System.Drawing.Size(71, 13)
        Me.lnkVER_CONTAS.TabIndex = 24
        Me.lnkVER_CONTAS.TabStop = True
        Me.lnkVER_CONTAS.Text = "Ver Contas"
        '
        'lnkTURMAS
        '
        Me.lnkTURMAS.AutoSize = True
        Me.lnkTURMAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkTURMAS.Location = New System.Drawing.Point(668, 303)
        Me.lnkTURMAS.Name = "lnkTURMAS"
        Me.lnkTURMAS.Size = New System.Drawing.Size(50, 13)
        Me.lnkTURMAS.TabIndex = 25
        Me.lnkTURMAS.TabStop = True
        Me.lnkTURMAS.Text = "Turmas"
        '
        'pnlEXTRAS
        '
        Me.pnlEXTRAS.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlEXTRAS.Controls.Add(Me.PictureBox3)
        Me.pnlEXTRAS.Controls.Add(Me.PictureBox2)
        Me.pnlEXTRAS.Controls.Add(Me.lnkBLOQUEIOS_EXTRAS)
        Me.pnlEXTRAS.Controls.Add(Me.lnkLIB_EXTRAS)
        Me.pnlEXTRAS.Controls.Add(Me.btnFECHAREXTRAS)
        Me.pnlEXTRAS.Controls.Add(Me.Label74)
        Me.pnlEXTRAS.Location = New System.Drawing.Point(267, 479)
        Me.pnlEXTRAS.Name = "pnlEXTRAS"
        Me.pnlEXTRAS.Size = New System.Drawing.Size(216, 181)
        Me.pnlEXTRAS.TabIndex = 162
        Me.pnlEXTRAS.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = My.Resources.Resources.iBLOQEXTRAS
        Me.PictureBox3.Location = New System.Drawing.Point(16, 99)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 26
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.iLIBEXTRAS
        Me.PictureBox2.Location = New System.Drawing.Point(16, 39)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 25
        Me.PictureBox2.TabStop = False
        '
        'lnkBLOQUEIOS_EXTRAS
        '
        Me.lnkBLOQUEIOS_EXTRAS.AutoSize = True
        Me.lnkBLOQUEIOS_EXTRAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkBLOQUEIOS_EXTRAS.Location = New System.Drawing.Point(57, 112)
        Me.lnkBLOQUEIOS_EXTRAS.Name = "lnkBLOQUEIOS_EXTRAS"
        Me.lnkBLOQUEIOS_EXTRAS.Size = New System.Drawing.Size(102, 13)
        Me.lnkBLOQUEIOS_EXTRAS.TabIndex = 24
        Me.lnkBLOQUEIOS_EXTRAS.TabStop = True
        Me.lnkBLOQUEIOS_EXTRAS.Text = "Bloqueios Extras"
        '
        'lnkLIB_EXTRAS
        '
        Me.lnkLIB_EXTRAS.AutoSize = True
        Me.lnkLIB_EXTRAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkLIB_EXTRAS.Location = New System.Drawing.Point(57, 53)
        Me.lnkLIB_EXTRAS.Name = "lnkLIB_EXTRAS"
        Me.lnkLIB_EXTRAS.Size = New System.Drawing.Size(108, 13)
        Me.lnkLIB_EXTRAS.TabIndex = 23
        Me.lnkLIB_EXTRAS.TabStop = True
        Me.lnkLIB_EXTRAS.Text = "Liberações Extras"
        '
        'btnFECHAREXTRAS
        '
        Me.btnFECHAREXTRAS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAREXTRAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAREXTRAS.Location = New System.Drawing.Point(130, 146)
        Me.btnFECHAREXTRAS.Name = "btnFECHAREXTRAS"
        Me.btnFECHAREXTRAS.Size = New System.Drawing.Size(75, 20)
        Me.btnFECHAREXTRAS.TabIndex = 4
        Me.btnFECHAREXTRAS.Text = "Fechar"
        Me.btnFECHAREXTRAS.UseVisualStyleBackColor = True
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(5, 5)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(55, 16)
        Me.Label74.TabIndex = 2
        Me.Label74.Text = "Extras"
        '
        'chkNAO_UTILIZAR_TECLADO
        '
        Me.chkNAO_UTILIZAR_TECLADO.AutoSize = True
        Me.chkNAO_UTILIZAR_TECLADO.Location = New System.Drawing.Point(513, 238)
        Me.chkNAO_UTILIZAR_TECLADO.Name = "chkNAO_UTILIZAR_TECLADO"
        Me.chkNAO_UTILIZAR_TECLADO.Size = New System.Drawing.Size(135, 17)
        Me.chkNAO_UTILIZAR_TECLADO.TabIndex = 17
        Me.chkNAO_UTILIZAR_TECLADO.TabStop = False
        Me.chkNAO_UTILIZAR_TECLADO.Text = "Não utilizar teclado"
        Me.chkNAO_UTILIZAR_TECLADO.UseVisualStyleBackColor = True
        Me.chkNAO_UTILIZAR_TECLADO.Visible = False
        '
        'lnkSERVICOS
        '
        Me.lnkSERVICOS.AutoSize = True
        Me.lnkSERVICOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSERVICOS.Location = New System.Drawing.Point(519, 303)
        Me.lnkSERVICOS.Name = "lnkSERVICOS"
        Me.lnkSERVICOS.Size = New System.Drawing.Size(56, 13)
        Me.lnkSERVICOS.TabIndex = 20
        Me.lnkSERVICOS.TabStop = True
        Me.lnkSERVICOS.Text = "Serviços"
        '
        'lblN_FOLHA
        '
        Me.lblN_FOLHA.AutoSize = True
        Me.lblN_FOLHA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblN_FOLHA.Location = New System.Drawing.Point(14, 89)
        Me.lblN_FOLHA.Name = "lblN_FOLHA"
        Me.lblN_FOLHA.Size = New System.Drawing.Size(56, 13)
        Me.lblN_FOLHA.TabIndex = 164
        Me.lblN_FOLHA.Text = "Nº Título"
        '
        'txtFOLHA
        '
        Me.txtFOLHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFOLHA.Location = New System.Drawing.Point(116, 81)
        Me.txtFOLHA.MaxLength = 20
        Me.txtFOLHA.Name = "txtFOLHA"
        Me.txtFOLHA.Size = New System.Drawing.Size(127, 21)
        Me.txtFOLHA.TabIndex = 1
        '
        'btnOUTROS_NIVEIS
        '
        Me.btnOUTROS_NIVEIS.BackColor = System.Drawing.Color.Transparent
        Me.btnOUTROS_NIVEIS.FlatAppearance.BorderSize = 0
        Me.btnOUTROS_NIVEIS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnOUTROS_NIVEIS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnOUTROS_NIVEIS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOUTROS_NIVEIS.Image = My.Resources.Resources.adicionar
        Me.btnOUTROS_NIVEIS.Location = New System.Drawing.Point(443, 290)
        Me.btnOUTROS_NIVEIS.Name = "btnOUTROS_NIVEIS"
        Me.btnOUTROS_NIVEIS.Size = New System.Drawing.Size(21, 21)
        Me.btnOUTROS_NIVEIS.TabIndex = 161
        Me.btnOUTROS_NIVEIS.TabStop = False
        Me.ToolTipPessoas.SetToolTip(Me.btnOUTROS_NIVEIS, "Vários Níveis de Acesso")
        Me.btnOUTROS_NIVEIS.UseVisualStyleBackColor = False
        '
        'pnlMIFARE
        '
        Me.pnlMIFARE.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlMIFARE.Controls.Add(Me.lnkGRAVAR_MIFARE)
        Me.pnlMIFARE.Controls.Add(Me.lnkLER_MIFARE)
        Me.pnlMIFARE.Controls.Add(Me.Label68)
        Me.pnlMIFARE.Location = New System.Drawing.Point(227, 7)
        Me.pnlMIFARE.Name = "pnlMIFARE"
        Me.pnlMIFARE.Size = New System.Drawing.Size(217, 36)
        Me.pnlMIFARE.TabIndex = 157
        '
        'lnkGRAVAR_MIFARE
        '
        Me.lnkGRAVAR_MIFARE.AutoSize = True
        Me.lnkGRAVAR_MIFARE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkGRAVAR_MIFARE.Location = New System.Drawing.Point(155, 13)
        Me.lnkGRAVAR_MIFARE.Name = "lnkGRAVAR_MIFARE"
        Me.lnkGRAVAR_MIFARE.Size = New System.Drawing.Size(47, 13)
        Me.lnkGRAVAR_MIFARE.TabIndex = 29
        Me.lnkGRAVAR_MIFARE.TabStop = True
        Me.lnkGRAVAR_MIFARE.Text = "Gravar"
        '
        'lnkLER_MIFARE
        '
        Me.lnkLER_MIFARE.AutoSize = True
        Me.lnkLER_MIFARE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkLER_MIFARE.Location = New System.Drawing.Point(121, 13)
        Me.lnkLER_MIFARE.Name = "lnkLER_MIFARE"
        Me.lnkLER_MIFARE.Size = New System.Drawing.Size(25, 13)
        Me.lnkLER_MIFARE.TabIndex = 28
        Me.lnkLER_MIFARE.TabStop = True
        Me.lnkLER_MIFARE.Text = "Ler"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(12, 13)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(103, 13)
        Me.Label68.TabIndex = 27
        Me.Label68.Text = "Cartão Mifare: "
        '
        'lnkUSAR_SUGESTAO
        '
        Me.lnkUSAR_SUGESTAO.AutoSize = True
        Me.lnkUSAR_SUGESTAO.Location = New System.Drawing.Point(249, 58)
        Me.lnkUSAR_SUGESTAO.Name = "lnkUSAR_SUGESTAO"
        Me.lnkUSAR_SUGESTAO.Size = New System.Drawing.Size(49, 13)
        Me.lnkUSAR_SUGESTAO.TabIndex = 125
        Me.lnkUSAR_SUGESTAO.TabStop = True
        Me.lnkUSAR_SUGESTAO.Text = "#Novo "
        '
        'lnkFUNCOES_HORARIOS
        '
        Me.lnkFUNCOES_HORARIOS.AutoSize = True
        Me.lnkFUNCOES_HORARIOS.Enabled = False
        Me.lnkFUNCOES_HORARIOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkFUNCOES_HORARIOS.Location = New System.Drawing.Point(443, 266)
        Me.lnkFUNCOES_HORARIOS.Name = "lnkFUNCOES_HORARIOS"
        Me.lnkFUNCOES_HORARIOS.Size = New System.Drawing.Size(53, 13)
        Me.lnkFUNCOES_HORARIOS.TabIndex = 123
        Me.lnkFUNCOES_HORARIOS.TabStop = True
        Me.lnkFUNCOES_HORARIOS.Text = "Funções"
        '
        'mskHORA_INI
        '
        Me.mskHORA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskHORA_INI.Location = New System.Drawing.Point(239, 317)
        Me.mskHORA_INI.Mask = "##:##"
        Me.mskHORA_INI.Name = "mskHORA_INI"
        Me.mskHORA_INI.Size = New System.Drawing.Size(52, 21)
        Me.mskHORA_INI.TabIndex = 8
        Me.mskHORA_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskHORA_INI.ValidatingType = GetType(Date)
        '
        'mskHORA_FIM
        '
        Me.mskHORA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskHORA_FIM.Location = New System.Drawing.Point(239, 344)
        Me.mskHORA_FIM.Mask = "##:##"
        Me.mskHORA_FIM.Name = "mskHORA_FIM"
        Me.mskHORA_FIM.Size = New System.Drawing.Size(52, 21)
        Me.mskHORA_FIM.TabIndex = 10
        Me.mskHORA_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'btnVALIDADE_FIM
        '
        Me.btnVALIDADE_FIM.BackColor = System.Drawing.Color.Transparent
        Me.btnVALIDADE_FIM.BackgroundImage = CType(resources.GetObject("btnVALIDADE_FIM.BackgroundImage"), System.Drawing.Image)
        Me.btnVALIDADE_FIM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVALIDADE_FIM.FlatAppearance.BorderSize = 0
        Me.btnVALIDADE_FIM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnVALIDADE_FIM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnVALIDADE_FIM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVALIDADE_FIM.Location = New System.Drawing.Point(196, 344)
        Me.btnVALIDADE_FIM.Name = "btnVALIDADE_FIM"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
