Partial Class frmCONFIG_ESPECIAIS
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento abaixo é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lstOPCOES = New System.Windows.Forms.ListBox()
        Me.pnlHUMAM_SMS = New Galnelia.ControlsNet.secPANEL()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSMS_SENHA = New Galnelia.ControlsNet.secTEXT()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSMS_CONTA = New Galnelia.ControlsNet.secTEXT()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.pnlGERAIS = New Galnelia.ControlsNet.secPANEL()
        Me.chkGRAVAR_AVISO_PESSOAS_BLOQ_EXTRAS = New System.Windows.Forms.CheckBox()
        Me.chkSUGESTAO_COPIAR_N_FOLHA = New System.Windows.Forms.CheckBox()
        Me.txtSUGESTAO_N_DIGITOS = New Galnelia.ControlsNet.secTEXT()
        Me.chkSUGESTAO_N_DIGITOS = New System.Windows.Forms.CheckBox()
        Me.chkATIVAR_ESTACIONAMENTO = New System.Windows.Forms.CheckBox()
        Me.chkUsarMascaraNIdentificador = New System.Windows.Forms.CheckBox()
        Me.chkSALVAR_IMAGEM_BD = New System.Windows.Forms.CheckBox()
        Me.chkHABILITAR_SUGESTAO = New System.Windows.Forms.CheckBox()
        Me.chkDESATIVAR_PROVISORIO = New System.Windows.Forms.CheckBox()
        Me.chkOCULTAR_MASTER = New System.Windows.Forms.CheckBox()
        Me.txtESPECIAL = New Galnelia.ControlsNet.secTEXT()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkIDENT_AUTO = New System.Windows.Forms.CheckBox()
        Me.pnlCOM_ONLINE = New Galnelia.ControlsNet.secPANEL()
        Me.chkEXIBIR_FELIZ_ANIVER = New System.Windows.Forms.CheckBox()
        Me.chkEXIBIR_NFOLHA_DISPLAY = New System.Windows.Forms.CheckBox()
        Me.lnkCONFIGURAR_AVISOS_VENCIMENTO = New System.Windows.Forms.LinkLabel()
        Me.pnlDICA = New Galnelia.ControlsNet.secPANEL()
        Me.lblDICA = New System.Windows.Forms.Label()
        Me.lnkLIB_EQUIP = New System.Windows.Forms.LinkLabel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtIP_SERVIDOR_ONLINE = New Galnelia.ControlsNet.secTEXT()
        Me.chkIP_SERVIDOR_ONLINE = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnSALVAR_MSG = New Galnelia.ControlsNet.secBOTAO()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMENSAGEM = New Galnelia.ControlsNet.secTEXT()
        Me.cboTIPO_MSG = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.pnlHENRY7X = New Galnelia.ControlsNet.secPANEL()
        Me.chkMIFARE_MESA = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtMINIMO_CAPTURA = New Galnelia.ControlsNet.secTEXT()
        Me.chkDETECTAR_CENTRO = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtQUALIDADE_MIN = New Galnelia.ControlsNet.secTEXT()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtTEMPO_PESQUISA = New Galnelia.ControlsNet.secTEXT()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtNIVEL_SEGURANCA = New Galnelia.ControlsNet.secTEXT()
        Me.lnkH7X_REGISTRAR = New System.Windows.Forms.LinkLabel()
        Me.txtH7X_VERSAO = New Galnelia.ControlsNet.secTEXT()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCAM_KERNEL = New Galnelia.ControlsNet.secTEXT()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnlFILTROS_PESSOAS = New Galnelia.ControlsNet.secPANEL()
        Me.txtFILTRO5_PLURAL = New Galnelia.ControlsNet.secTEXT()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtFILTRO5_SINGULAR = New Galnelia.ControlsNet.secTEXT()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtFILTRO4_PLURAL = New Galnelia.ControlsNet.secTEXT()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtFILTRO4_SINGULAR = New Galnelia.ControlsNet.secTEXT()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtFILTRO3_PLURAL = New Galnelia.ControlsNet.secTEXT()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtFILTRO3_SINGULAR = New Galnelia.ControlsNet.secTEXT()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtFILTRO2_PLURAL = New Galnelia.ControlsNet.secTEXT()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtFILTRO2_SINGULAR = New Galnelia.ControlsNet.secTEXT()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtFILTRO1_PLURAL = New Galnelia.ControlsNet.secTEXT()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtFILTRO1_SINGULAR = New Galnelia.ControlsNet.secTEXT()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pnlDVR = New Galnelia.ControlsNet.secPANEL()
        Me.chkDVR_CAPTURA_FOTOS = New System.Windows.Forms.CheckBox()
        Me.chkUSAR_DVR = New System.Windows.Forms.CheckBox()
        Me.pnlEMAIL = New Galnelia.ControlsNet.secPANEL()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtPORTA_SMTP = New Galnelia.ControlsNet.secTEXT()
        Me.chkSSL = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtEMAIL_SENHA = New Galnelia.ControlsNet.secTEXT()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtEMAIL_USUARIO = New Galnelia.ControlsNet.secTEXT()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtEMAIL_SMTP = New Galnelia.ControlsNet.secTEXT()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtEMAIL_ORIGEM = New Galnelia.ControlsNet.secTEXT()
        Me.pnlPADROES_CADASTROS = New Galnelia.ControlsNet.secPANEL()
        Me.mc = New System.Windows.Forms.MonthCalendar()
        Me.chkMASTER = New System.Windows.Forms.CheckBox()
        Me.chkN_DIGITAL = New System.Windows.Forms.CheckBox()
        Me.mskHORA_INI = New Galnelia.ControlsNet.secMASKED()
        Me.mskHORA_FIM = New Galnelia.ControlsNet.secMASKED()
        Me.btnVALIDADE_FIM = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnVALIDADE_INICIO = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnM_NIVEL = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnM_HORA = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtOBS = New Galnelia.ControlsNet.secTEXT()
        Me.cboNIVEL = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cboHORARIO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cboCLASSIF = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cboEMPRESA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboESTADO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.mskDATA_INI = New Galnelia.ControlsNet.secMASKED()
        Me.mskDATA_FIM = New Galnelia.ControlsNet.secMASKED()
        Me.chkPessoas_Padroes = New System.Windows.Forms.CheckBox()
        Me.pnlGER_TAREFAS = New Galnelia.ControlsNet.secPANEL()
        Me.lnkGER_AGENTE = New System.Windows.Forms.LinkLabel()
        Me.lnkREM_GER = New System.Windows.Forms.LinkLabel()
        Me.lnkINST_GER = New System.Windows.Forms.LinkLabel()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.btnMODELOS = New Galnelia.ControlsNet.secBOTAO()
        Me.pnlPASTAS_SISTEMA = New Galnelia.ControlsNet.secPANEL()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtPASTA_DIGITAIS = New Galnelia.ControlsNet.secTEXT()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtPASTA_FOTOS = New Galnelia.ControlsNet.secTEXT()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.pnlTELAS_PESSOAS = New Galnelia.ControlsNet.secPANEL()
        Me.pnlINCLUIR_CLASSIF = New Galnelia.ControlsNet.secPANEL()
        Me.cboCLASSIFICACAO_INCLUIR = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.btnINCLUIR_CLASSIF_FECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.btnINCLUIR_CLASSIF_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.pnlCLASSIF_CONFIGS = New Galnelia.ControlsNet.secPANEL()
        Me.pnlCOR_FUNDO = New Galnelia.ControlsNet.secPANEL()
        Me.btnSEL_COR_FUNDO = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.chkBLOQUEIA_FILTRO5 = New System.Windows.Forms.CheckBox()
        Me.chkBLOQUEIA_FILTRO3 = New System.Windows.Forms.CheckBox()
        Me.chkBLOQUEIA_FILTRO4 = New System.Windows.Forms.CheckBox()
        Me.chkBLOQUEIA_FILTRO2 = New System.Windows.Forms.CheckBox()
        Me.chkBLOQUEIA_FILTRO1 = New System.Windows.Forms.CheckBox()
        Me.btnREMOVER = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnINCLUIR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.lstCLASSIFICACOES = New System.Windows.Forms.ListBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.pnlRENOMEAR_CAMPOS = New Galnelia.ControlsNet.secPANEL()
        Me.txtNOME_PESSOAS_N_PROVISORIO = New Galnelia.ControlsNet.secTEXT()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtNOME_PESSOAS_MATRICULA = New Galnelia.ControlsNet.secTEXT()
        Me.txtNOME_PESSOAS_N_IDENTIFICADOR = New Galnelia.ControlsNet.secTEXT()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.pnlCONFIG_AVISOS_VENCIMENTO = New Galnelia.ControlsNet.secPANEL()
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.btnAVISO_VENCIMENTO_FECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txtAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA = New Galnelia.ControlsNet.secTEXT()
        Me.chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA = New System.Windows.Forms.CheckBox()
        Me.chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA = New System.Windows.Forms.CheckBox()
        Me.txtAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA = New Galnelia.ControlsNet.secTEXT()
        Me.chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA = New System.Windows.Forms.CheckBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtAVISO_VENCIMENTO_ANTES_DIAS = New Galnelia.ControlsNet.secTEXT()
        Me.chkEXIBIR_AVISO_VENCIMENTO_ANTES = New System.Windows.Forms.CheckBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.pnlTECNIBRA = New Galnelia.ControlsNet.secPANEL()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.nudTEC_NIVEL_SEGURANCA = New System.Windows.Forms.NumericUpDown()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.nudTEC_TIMEOUT_IDENTIFICACAO = New System.Windows.Forms.NumericUpDown()
        Me.nudTEC_MINIMO_CAPTURA = New System.Windows.Forms.NumericUpDown()
        Me.nudTEC_QUALIDADE_MINIMA = New System.Windows.Forms.NumericUpDown()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.pnlTRIX = New Galnelia.ControlsNet.secPANEL()
        Me.chkTRIX_DETECTAR_CENTRO_DEDO = New System.Windows.Forms.CheckBox()
        Me.nudTRIX_MINIMO_CAPTURA = New System.Windows.Forms.NumericUpDown()
        Me.nudTRIX_QUALIDADE_MINIMA = New System.Windows.Forms.NumericUpDown()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.pnlVISUALIZADOR_ACESSOS = New Galnelia.ControlsNet.secPANEL()
        Me.cboEQUIPAMENTOS = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.chkPERMITEVISUALIZAR = New System.Windows.Forms.CheckBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.chkFICHA_IMPRIMIRACESSO = New System.Windows.Forms.CheckBox()
        Me.pnlFICHADETREINO = New Galnelia.ControlsNet.secPANEL()
        Me.btnIMP_EQUIP_DESMARCAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnIMP_EQUIP_MARCAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.cboIMPRESSORAS = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.cboFICHA_TIPOIMPRESSAO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.cboFICHA_SENTIDO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.cboFICHA_IMPRESSAOACESSO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.optFICHA_SELECIONAR = New System.Windows.Forms.RadioButton()
        Me.optFICHA_TODOS = New System.Windows.Forms.RadioButton()
        Me.lstFICHA_EQUIPAMENTOS = New System.Windows.Forms.CheckedListBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBIOMETRIA_GALNELIA = New Galnelia.ControlsNet.secPANEL()
        Me.lnkGERENCIADOR_GRIAULE = New System.Windows.Forms.LinkLabel()
        Me.lnkREGISTRAR_BIO_GALNELIA = New System.Windows.Forms.LinkLabel()
        Me.txtSECBIO_CHAVELICENCA = New Galnelia.ControlsNet.secTEXT()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.nudSECBIO_ROTACAO_MAXIMA = New System.Windows.Forms.NumericUpDown()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.nudSECBIO_TOLERANCIA = New System.Windows.Forms.NumericUpDown()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.chkSECBIO_DESATIVAR_CONFERENCIA = New System.Windows.Forms.CheckBox()
        Me.nudSECBIO_MINIMO_CAPTURAS = New System.Windows.Forms.NumericUpDown()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.cboSECBIO_QUALIDADE_MINIMA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.pnlANVIZ = New Galnelia.ControlsNet.secPANEL()
        Me.nudANVIZ_MIN_DIGITAIS = New System.Windows.Forms.NumericUpDown()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.nudANVIZMINDIGITAIS = New System.Windows.Forms.NumericUpDown()
        Me.pnlHUMAM_SMS.SuspendLayout()
        Me.pnlGERAIS.SuspendLayout()
        Me.pnlCOM_ONLINE.SuspendLayout()
        Me.pnlDICA.SuspendLayout()
        Me.pnlHENRY7X.SuspendLayout()
        Me.pnlFILTROS_PESSOAS.SuspendLayout()
        Me.pnlDVR.SuspendLayout()
        Me.pnlEMAIL.SuspendLayout()
        Me.pnlPADROES_CADASTROS.SuspendLayout()
        Me.pnlGER_TAREFAS.SuspendLayout()
        Me.pnlPASTAS_SISTEMA.SuspendLayout()
        Me.pnlTELAS_PESSOAS.SuspendLayout()
        Me.pnlINCLUIR_CLASSIF.SuspendLayout()
        Me.pnlCLASSIF_CONFIGS.SuspendLayout()
        Me.pnlRENOMEAR_CAMPOS.SuspendLayout()
        Me.pnlCONFIG_AVISOS_VENCIMENTO.SuspendLayout()
        Me.SecPANEL1.SuspendLayout()
        Me.pnlTECNIBRA.SuspendLayout()
        CType(Me.nudTEC_NIVEL_SEGURANCA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTEC_TIMEOUT_IDENTIFICACAO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTEC_MINIMO_CAPTURA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTEC_QUALIDADE_MINIMA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTRIX.SuspendLayout()
        CType(Me.nudTRIX_MINIMO_CAPTURA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTRIX_QUALIDADE_MINIMA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVISUALIZADOR_ACESSOS.SuspendLayout()
        Me.pnlFICHADETREINO.SuspendLayout()
        Me.pnlBIOMETRIA_GALNELIA.SuspendLayout()
        CType(Me.nudSECBIO_ROTACAO_MAXIMA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSECBIO_TOLERANCIA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSECBIO_MINIMO_CAPTURAS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlANVIZ.SuspendLayout()
        CType(Me.nudANVIZ_MIN_DIGITAIS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudANVIZMINDIGITAIS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstOPCOES
        '
        Me.lstOPCOES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstOPCOES.FormattingEnabled = True
        Me.lstOPCOES.Location = New System.Drawing.Point(12, 12)
        Me.lstOPCOES.Name = "lstOPCOES"
        Me.lstOPCOES.Size = New System.Drawing.Size(150, 381)
        Me.lstOPCOES.TabIndex = 0
        '
        'pnlHUMAM_SMS
        '
        Me.pnlHUMAM_SMS.BackColor = System.Drawing.Color.White
        Me.pnlHUMAM_SMS.Controls.Add(Me.Label4)
        Me.pnlHUMAM_SMS.Controls.Add(Me.txtSMS_SENHA)
        Me.pnlHUMAM_SMS.Controls.Add(Me.Label3)
        Me.pnlHUMAM_SMS.Controls.Add(Me.txtSMS_CONTA)
        Me.pnlHUMAM_SMS.Controls.Add(Me.Label2)
        Me.pnlHUMAM_SMS.Controls.Add(Me.Label1)
        Me.pnlHUMAM_SMS.Location = New System.Drawing.Point(635, 180)
        Me.pnlHUMAM_SMS.Name = "pnlHUMAM_SMS"
        Me.pnlHUMAM_SMS.Size = New System.Drawing.Size(437, 381)
        Me.pnlHUMAM_SMS.TabIndex = 1
        Me.pnlHUMAM_SMS.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(28, 159)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(322, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "OBS: Este serviço deve ser contratado separadamente"
        '
        'txtSMS_SENHA
        '
        Me.txtSMS_SENHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSMS_SENHA.Location = New System.Drawing.Point(136, 106)
        Me.txtSMS_SENHA.MaxLength = 50
        Me.txtSMS_SENHA.Name = "txtSMS_SENHA"
        Me.txtSMS_SENHA.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSMS_SENHA.Size = New System.Drawing.Size(126, 21)
        Me.txtSMS_SENHA.TabIndex = 4
        Me.txtSMS_SENHA.UseSystemPasswordChar = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(47, 114)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Senha"
        '
        'txtSMS_CONTA
        '
        Me.txtSMS_CONTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSMS_CONTA.Location = New System.Drawing.Point(136, 79)
        Me.txtSMS_CONTA.MaxLength = 50
        Me.txtSMS_CONTA.Name = "txtSMS_CONTA"
        Me.txtSMS_CONTA.Size = New System.Drawing.Size(126, 21)
        Me.txtSMS_CONTA.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(210, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Configurações do Servidor SMS"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(47, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Conta"
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(102, 484)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 63
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(12, 484)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 62
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'pnlGERAIS
        '
        Me.pnlGERAIS.BackColor = System.Drawing.Color.White
        Me.pnlGERAIS.Controls.Add(Me.chkGRAVAR_AVISO_PESSOAS_BLOQ_EXTRAS)
        Me.pnlGERAIS.Controls.Add(Me.chkSUGESTAO_COPIAR_N_FOLHA)
        Me.pnlGERAIS.Controls.Add(Me.txtSUGESTAO_N_DIGITOS)
        Me.pnlGERAIS.Controls.Add(Me.chkSUGESTAO_N_DIGITOS)
        Me.pnlGERAIS.Controls.Add(Me.chkATIVAR_ESTACIONAMENTO)
        Me.pnlGERAIS.Controls.Add(Me.chkUsarMascaraNIdentificador)
        Me.pnlGERAIS.Controls.Add(Me.chkSALVAR_IMAGEM_BD)
        Me.pnlGERAIS.Controls.Add(Me.chkHABILITAR_SUGESTAO)
        Me.pnlGERAIS.Controls.Add(Me.chkDESATIVAR_PROVISORIO)
        Me.pnlGERAIS.Controls.Add(Me.chkOCULTAR_MASTER)
        Me.pnlGERAIS.Controls.Add(Me.txtESPECIAL)
        Me.pnlGERAIS.Controls.Add(Me.Label7)
        Me.pnlGERAIS.Controls.Add(Me.chkIDENT_AUTO)
        Me.pnlGERAIS.Location = New System.Drawing.Point(168, 12)
        Me.pnlGERAIS.Name = "pnlGERAIS"
        Me.pnlGERAIS.Size = New System.Drawing.Size(437, 381)
        Me.pnlGERAIS.TabIndex = 64
        Me.pnlGERAIS.Visible = False
        '
        'chkGRAVAR_AVISO_PESSOAS_BLOQ_EXTRAS
        '
        Me.chkGRAVAR_AVISO_PESSOAS_BLOQ_EXTRAS.AutoSize = True
        Me.chkGRAVAR_AVISO_PESSOAS_BLOQ_EXTRAS.Location = New System.Drawing.Point(18, 271)
        Me.chkGRAVAR_AVISO_PESSOAS_BLOQ_EXTRAS.Name = "chkGRAVAR_AVISO_PESSOAS_BLOQ_EXTRAS"
        Me.chkGRAVAR_AVISO_PESSOAS_BLOQ_EXTRAS.Size = New System.Drawing.Size(362, 17)
        Me.chkGRAVAR_AVISO_PESSOAS_BLOQ_EXTRAS.TabIndex = 16
        Me.chkGRAVAR_AVISO_PESSOAS_BLOQ_EXTRAS.Text = "Gravar aviso do bloqueio extra no campo Obs em pessoas"
        Me.chkGRAVAR_AVISO_PESSOAS_BLOQ_EXTRAS.UseVisualStyleBackColor = True
        '
        'chkSUGESTAO_COPIAR_N_FOLHA
        '
        Me.chkSUGESTAO_COPIAR_N_FOLHA.AutoSize = True
        Me.chkSUGESTAO_COPIAR_N_FOLHA.Enabled = False
        Me.chkSUGESTAO_COPIAR_N_FOLHA.Location = New System.Drawing.Point(41, 106)
        Me.chkSUGESTAO_COPIAR_N_FOLHA.Name = "chkSUGESTAO_COPIAR_N_FOLHA"
        Me.chkSUGESTAO_COPIAR_N_FOLHA.Size = New System.Drawing.Size(349, 17)
        Me.chkSUGESTAO_COPIAR_N_FOLHA.TabIndex = 15
        Me.chkSUGESTAO_COPIAR_N_FOLHA.Text = "Quando usada a sugestão, copiar também para Nº Ficha"
        Me.chkSUGESTAO_COPIAR_N_FOLHA.UseVisualStyleBackColor = True
        '
        'txtSUGESTAO_N_DIGITOS
        '
        Me.txtSUGESTAO_N_DIGITOS.Enabled = False
        Me.txtSUGESTAO_N_DIGITOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSUGESTAO_N_DIGITOS.Location = New System.Drawing.Point(247, 83)
        Me.txtSUGESTAO_N_DIGITOS.MaxLength = 2
        Me.txtSUGESTAO_N_DIGITOS.Name = "txtSUGESTAO_N_DIGITOS"
        Me.txtSUGESTAO_N_DIGITOS.Size = New System.Drawing.Size(46, 21)
        Me.txtSUGESTAO_N_DIGITOS.TabIndex = 14
        '
        'chkSUGESTAO_N_DIGITOS
        '
        Me.chkSUGESTAO_N_DIGITOS.AutoSize = True
        Me.chkSUGESTAO_N_DIGITOS.Enabled = False
        Me.chkSUGESTAO_N_DIGITOS.Location = New System.Drawing.Point(41, 85)
        Me.chkSUGESTAO_N_DIGITOS.Name = "chkSUGESTAO_N_DIGITOS"
        Me.chkSUGESTAO_N_DIGITOS.Size = New System.Drawing.Size(200, 17)
        Me.chkSUGESTAO_N_DIGITOS.TabIndex = 13
        Me.chkSUGESTAO_N_DIGITOS.Text = "Quantidade máxima de dígitos"
        Me.chkSUGESTAO_N_DIGITOS.UseVisualStyleBackColor = True
        '
        'chkATIVAR_ESTACIONAMENTO
        '
        Me.chkATIVAR_ESTACIONAMENTO.AutoSize = True
        Me.chkATIVAR_ESTACIONAMENTO.Location = New System.Drawing.Point(18, 238)
        Me.chkATIVAR_ESTACIONAMENTO.Name = "chkATIVAR_ESTACIONAMENTO"
        Me.chkATIVAR_ESTACIONAMENTO.Size = New System.Drawing.Size(243, 17)
        Me.chkATIVAR_ESTACIONAMENTO.TabIndex = 12
        Me.chkATIVAR_ESTACIONAMENTO.Text = "Ativar opções de Controle de veículos"
        Me.chkATIVAR_ESTACIONAMENTO.UseVisualStyleBackColor = True
        '
        'chkUsarMascaraNIdentificador
        '
        Me.chkUsarMascaraNIdentificador.AutoSize = True
        Me.chkUsarMascaraNIdentificador.Location = New System.Drawing.Point(19, 205)
        Me.chkUsarMascaraNIdentificador.Name = "chkUsarMascaraNIdentificador"
        Me.chkUsarMascaraNIdentificador.Size = New System.Drawing.Size(277, 17)
        Me.chkUsarMascaraNIdentificador.TabIndex = 11
        Me.chkUsarMascaraNIdentificador.Text = "Usar Máscara de Senha em Nº Identificador"
        Me.chkUsarMascaraNIdentificador.UseVisualStyleBackColor = True
        '
        'chkSALVAR_IMAGEM_BD
        '
        Me.chkSALVAR_IMAGEM_BD.AutoSize = True
        Me.chkSALVAR_IMAGEM_BD.Location = New System.Drawing.Point(19, 172)
        Me.chkSALVAR_IMAGEM_BD.Name = "chkSALVAR_IMAGEM_BD"
        Me.chkSALVAR_IMAGEM_BD.Size = New System.Drawing.Size(277, 17)
        Me.chkSALVAR_IMAGEM_BD.TabIndex = 10
        Me.chkSALVAR_IMAGEM_BD.Text = "Salvar imagens de fotos no banco de dados"
        Me.chkSALVAR_IMAGEM_BD.UseVisualStyleBackColor = True
        '
        'chkHABILITAR_SUGESTAO
        '
        Me.chkHABILITAR_SUGESTAO.AutoSize = True
        Me.chkHABILITAR_SUGESTAO.Location = New System.Drawing.Point(19, 65)
        Me.chkHABILITAR_SUGESTAO.Name = "chkHABILITAR_SUGESTAO"
        Me.chkHABILITAR_SUGESTAO.Size = New System.Drawing.Size(240, 17)
        Me.chkHABILITAR_SUGESTAO.TabIndex = 9
        Me.chkHABILITAR_SUGESTAO.Text = "Habilitar sugestão de Nº Identificador"
        Me.chkHABILITAR_SUGESTAO.UseVisualStyleBackColor = True
        '
        'chkDESATIVAR_PROVISORIO
        '
        Me.chkDESATIVAR_PROVISORIO.AutoSize = True
        Me.chkDESATIVAR_PROVISORIO.Location = New System.Drawing.Point(19, 139)
        Me.chkDESATIVAR_PROVISORIO.Name = "chkDESATIVAR_PROVISORIO"
        Me.chkDESATIVAR_PROVISORIO.Size = New System.Drawing.Size(305, 17)
        Me.chkDESATIVAR_PROVISORIO.TabIndex = 7
        Me.chkDESATIVAR_PROVISORIO.Text = "Desativar automaticamente números provisórios"
        Me.chkDESATIVAR_PROVISORIO.UseVisualStyleBackColor = True
        '
        'chkOCULTAR_MASTER
        '
        Me.chkOCULTAR_MASTER.AutoSize = True
        Me.chkOCULTAR_MASTER.Location = New System.Drawing.Point(263, 336)
        Me.chkOCULTAR_MASTER.Name = "chkOCULTAR_MASTER"
        Me.chkOCULTAR_MASTER.Size = New System.Drawing.Size(292, 17)
        Me.chkOCULTAR_MASTER.TabIndex = 6
        Me.chkOCULTAR_MASTER.Text = "Tornar invisível pessoas com a opção MASTER"
        Me.chkOCULTAR_MASTER.UseVisualStyleBackColor = True
        Me.chkOCULTAR_MASTER.Visible = False
        '
        'txtESPECIAL
        '
        Me.txtESPECIAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtESPECIAL.Location = New System.Drawing.Point(19, 339)
        Me.txtESPECIAL.MaxLength = 1000
        Me.txtESPECIAL.Name = "txtESPECIAL"
        Me.txtESPECIAL.Size = New System.Drawing.Size(212, 21)
        Me.txtESPECIAL.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 322)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Especial"
        '
        'chkIDENT_AUTO
        '
        Me.chkIDENT_AUTO.AutoSize = True
        Me.chkIDENT_AUTO.Location = New System.Drawing.Point(19, 32)
        Me.chkIDENT_AUTO.Name = "chkIDENT_AUTO"
        Me.chkIDENT_AUTO.Size = New System.Drawing.Size(293, 17)
        Me.chkIDENT_AUTO.TabIndex = 3
        Me.chkIDENT_AUTO.Text = "Cadastrar Nº Identificadores automaticamente"
        Me.chkIDENT_AUTO.UseVisualStyleBackColor = True
        '
        'pnlCOM_ONLINE
        '
        Me.pnlCOM_ONLINE.BackColor = System.Drawing.Color.White
        Me.pnlCOM_ONLINE.Controls.Add(Me.chkEXIBIR_FELIZ_ANIVER)
        Me.pnlCOM_ONLINE.Controls.Add(Me.chkEXIBIR_NFOLHA_DISPLAY)
        Me.pnlCOM_ONLINE.Controls.Add(Me.lnkCONFIGURAR_AVISOS_VENCIMENTO)
        Me.pnlCOM_ONLINE.Controls.Add(Me.pnlDICA)
        Me.pnlCOM_ONLINE.Controls.Add(Me.lnkLIB_EQUIP)
        Me.pnlCOM_ONLINE.Controls.Add(Me.Label35)
        Me.pnlCOM_ONLINE.Controls.Add(Me.txtIP_SERVIDOR_ONLINE)
        Me.pnlCOM_ONLINE.Controls.Add(Me.chkIP_SERVIDOR_ONLINE)
        Me.pnlCOM_ONLINE.Controls.Add(Me.Label34)
        Me.pnlCOM_ONLINE.Controls.Add(Me.Label33)
        Me.pnlCOM_ONLINE.Controls.Add(Me.Label6)
        Me.pnlCOM_ONLINE.Controls.Add(Me.btnSALVAR_MSG)
        Me.pnlCOM_ONLINE.Controls.Add(Me.Label5)
        Me.pnlCOM_ONLINE.Controls.Add(Me.txtMENSAGEM)
        Me.pnlCOM_ONLINE.Controls.Add(Me.cboTIPO_MSG)
        Me.pnlCOM_ONLINE.Controls.Add(Me.Label13)
        Me.pnlCOM_ONLINE.Location = New System.Drawing.Point(91, 4)
        Me.pnlCOM_ONLINE.Name = "pnlCOM_ONLINE"
        Me.pnlCOM_ONLINE.Size = New System.Drawing.Size(437, 381)
        Me.pnlCOM_ONLINE.TabIndex = 66
        Me.pnlCOM_ONLINE.Visible = False
        '
        'chkEXIBIR_FELIZ_ANIVER
        '
        Me.chkEXIBIR_FELIZ_ANIVER.AutoSize = True
        Me.chkEXIBIR_FELIZ_ANIVER.Location = New System.Drawing.Point(23, 219)
        Me.chkEXIBIR_FELIZ_ANIVER.Name = "chkEXIBIR_FELIZ_ANIVER"
        Me.chkEXIBIR_FELIZ_ANIVER.Size = New System.Drawing.Size(238, 17)
        Me.chkEXIBIR_FELIZ_ANIVER.TabIndex = 132
        Me.chkEXIBIR_FELIZ_ANIVER.Text = "Exibir mensagem de feliz aniversário"
        Me.chkEXIBIR_FELIZ_ANIVER.UseVisualStyleBackColor = True
        '
        'chkEXIBIR_NFOLHA_DISPLAY
        '
        Me.chkEXIBIR_NFOLHA_DISPLAY.AutoSize = True
        Me.chkEXIBIR_NFOLHA_DISPLAY.Location = New System.Drawing.Point(23, 196)
        Me.chkEXIBIR_NFOLHA_DISPLAY.Name = "chkEXIBIR_NFOLHA_DISPLAY"
        Me.chkEXIBIR_NFOLHA_DISPLAY.Size = New System.Drawing.Size(350, 17)
        Me.chkEXIBIR_NFOLHA_DISPLAY.TabIndex = 3
        Me.chkEXIBIR_NFOLHA_DISPLAY.Text = "Exibir no display o Nº Ficha ao invés do nome da pessoa"
        Me.chkEXIBIR_NFOLHA_DISPLAY.UseVisualStyleBackColor = True
        '
        'lnkCONFIGURAR_AVISOS_VENCIMENTO
        '
        Me.lnkCONFIGURAR_AVISOS_VENCIMENTO.AutoSize = True
        Me.lnkCONFIGURAR_AVISOS_VENCIMENTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCONFIGURAR_AVISOS_VENCIMENTO.Location = New System.Drawing.Point(20, 245)
        Me.lnkCONFIGURAR_AVISOS_VENCIMENTO.Name = "lnkCONFIGURAR_AVISOS_VENCIMENTO"
        Me.lnkCONFIGURAR_AVISOS_VENCIMENTO.Size = New System.Drawing.Size(320, 13)
        Me.lnkCONFIGURAR_AVISOS_VENCIMENTO.TabIndex = 4
        Me.lnkCONFIGURAR_AVISOS_VENCIMENTO.TabStop = True
        Me.lnkCONFIGURAR_AVISOS_VENCIMENTO.Text = "Configurar avisos de vencimentos de contas a receber"
        '
        'pnlDICA
        '
        Me.pnlDICA.BackColor = System.Drawing.SystemColors.Info
        Me.pnlDICA.Controls.Add(Me.lblDICA)
        Me.pnlDICA.Location = New System.Drawing.Point(20, 99)
        Me.pnlDICA.Name = "pnlDICA"
        Me.pnlDICA.Size = New System.Drawing.Size(262, 50)
        Me.pnlDICA.TabIndex = 131
        Me.pnlDICA.Visible = False
        '
        'lblDICA
        '
        Me.lblDICA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDICA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblDICA.Location = New System.Drawing.Point(3, 4)
        Me.lblDICA.Name = "lblDICA"
        Me.lblDICA.Size = New System.Drawing.Size(256, 43)
        Me.lblDICA.TabIndex = 83
        Me.lblDICA.Text = "Ao alterar alguma das Mensagens Online, será necessário reiniciar o Serviço Onlin" & _
    "e caso o mesmo esteja sendo executado"
        '
        'lnkLIB_EQUIP
        '
        Me.lnkLIB_EQUIP.AutoSize = True
        Me.lnkLIB_EQUIP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkLIB_EQUIP.Location = New System.Drawing.Point(20, 351)
        Me.lnkLIB_EQUIP.Name = "lnkLIB_EQUIP"
        Me.lnkLIB_EQUIP.Size = New System.Drawing.Size(302, 13)
        Me.lnkLIB_EQUIP.TabIndex = 7
        Me.lnkLIB_EQUIP.TabStop = True
        Me.lnkLIB_EQUIP.Text = "Desbloquear equipamentos em comunicação offline"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(35, 325)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(90, 13)
        Me.Label35.TabIndex = 69
        Me.Label35.Text = "IP do Servidor"
        '
        'txtIP_SERVIDOR_ONLINE
        '
        Me.txtIP_SERVIDOR_ONLINE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtIP_SERVIDOR_ONLINE.Location = New System.Drawing.Point(154, 317)
        Me.txtIP_SERVIDOR_ONLINE.MaxLength = 50
        Me.txtIP_SERVIDOR_ONLINE.Name = "txtIP_SERVIDOR_ONLINE"
        Me.txtIP_SERVIDOR_ONLINE.Size = New System.Drawing.Size(152, 21)
        Me.txtIP_SERVIDOR_ONLINE.TabIndex = 6
        '
        'chkIP_SERVIDOR_ONLINE
        '
        Me.chkIP_SERVIDOR_ONLINE.AutoSize = True
        Me.chkIP_SERVIDOR_ONLINE.Location = New System.Drawing.Point(23, 294)
        Me.chkIP_SERVIDOR_ONLINE.Name = "chkIP_SERVIDOR_ONLINE"
        Me.chkIP_SERVIDOR_ONLINE.Size = New System.Drawing.Size(187, 17)
        Me.chkIP_SERVIDOR_ONLINE.TabIndex = 5
        Me.chkIP_SERVIDOR_ONLINE.Text = "Identificar automaticamente"
        Me.chkIP_SERVIDOR_ONLINE.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(20, 271)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(101, 13)
        Me.Label34.TabIndex = 66
        Me.Label34.Text = "IP do Servidor"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(17, 17)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(124, 13)
        Me.Label33.TabIndex = 65
        Me.Label33.Text = "Mensagens Online"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(20, 159)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(392, 39)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "OBS: Caso a mensagem esteja em branco, será usada a mensagem padrão do sistema."
        '
        'btnSALVAR_MSG
        '
        Me.btnSALVAR_MSG.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSALVAR_MSG.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSALVAR_MSG.Location = New System.Drawing.Point(328, 99)
        Me.btnSALVAR_MSG.Name = "btnSALVAR_MSG"
        Me.btnSALVAR_MSG.Size = New System.Drawing.Size(84, 20)
        Me.btnSALVAR_MSG.TabIndex = 2
        Me.btnSALVAR_MSG.Text = "Salvar"
        Me.btnSALVAR_MSG.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(17, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "Mensagem"
        '
        'txtMENSAGEM
        '
        Me.txtMENSAGEM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMENSAGEM.Location = New System.Drawing.Point(100, 72)
        Me.txtMENSAGEM.MaxLength = 32
        Me.txtMENSAGEM.Name = "txtMENSAGEM"
        Me.txtMENSAGEM.Size = New System.Drawing.Size(312, 21)
        Me.txtMENSAGEM.TabIndex = 1
        '
        'cboTIPO_MSG
        '
        Me.cboTIPO_MSG.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_MSG.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_MSG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_MSG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_MSG.FormattingEnabled = True
        Me.cboTIPO_MSG.Location = New System.Drawing.Point(100, 42)
        Me.cboTIPO_MSG.MaxLength = 50
        Me.cboTIPO_MSG.Name = "cboTIPO_MSG"
        Me.cboTIPO_MSG.Size = New System.Drawing.Size(312, 21)
        Me.cboTIPO_MSG.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(17, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 13)
        Me.Label13.TabIndex = 60
        Me.Label13.Text = "Tipos"
        '
        'pnlHENRY7X
        '
        Me.pnlHENRY7X.BackColor = System.Drawing.Color.White
        Me.pnlHENRY7X.Controls.Add(Me.chkMIFARE_MESA)
        Me.pnlHENRY7X.Controls.Add(Me.Label24)
        Me.pnlHENRY7X.Controls.Add(Me.txtMINIMO_CAPTURA)
        Me.pnlHENRY7X.Controls.Add(Me.chkDETECTAR_CENTRO)
        Me.pnlHENRY7X.Controls.Add(Me.Label22)
        Me.pnlHENRY7X.Controls.Add(Me.Label23)
        Me.pnlHENRY7X.Controls.Add(Me.txtQUALIDADE_MIN)
        Me.pnlHENRY7X.Controls.Add(Me.Label21)
        Me.pnlHENRY7X.Controls.Add(Me.Label20)
        Me.pnlHENRY7X.Controls.Add(Me.txtTEMPO_PESQUISA)
        Me.pnlHENRY7X.Controls.Add(Me.Label46)
        Me.pnlHENRY7X.Controls.Add(Me.Label19)
        Me.pnlHENRY7X.Controls.Add(Me.txtNIVEL_SEGURANCA)
        Me.pnlHENRY7X.Controls.Add(Me.lnkH7X_REGISTRAR)
        Me.pnlHENRY7X.Controls.Add(Me.txtH7X_VERSAO)
        Me.pnlHENRY7X.Controls.Add(Me.Label8)
        Me.pnlHENRY7X.Controls.Add(Me.txtCAM_KERNEL)
        Me.pnlHENRY7X.Controls.Add(Me.Label11)
        Me.pnlHENRY7X.Location = New System.Drawing.Point(808, 12)
        Me.pnlHENRY7X.Name = "pnlHENRY7X"
        Me.pnlHENRY7X.Size = New System.Drawing.Size(437, 381)
        Me.pnlHENRY7X.TabIndex = 67
        Me.pnlHENRY7X.Visible = False
        '
        'chkMIFARE_MESA
        '
        Me.chkMIFARE_MESA.AutoSize = True
        Me.chkMIFARE_MESA.Location = New System.Drawing.Point(22, 317)
        Me.chkMIFARE_MESA.Name = "chkMIFARE_MESA"
        Me.chkMIFARE_MESA.Size = New System.Drawing.Size(222, 17)
        Me.chkMIFARE_MESA.TabIndex = 116
        Me.chkMIFARE_MESA.TabStop = False
        Me.chkMIFARE_MESA.Text = "Usar leitora de mesa Henry Mifare"
        Me.chkMIFARE_MESA.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(18, 274)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(174, 13)
        Me.Label24.TabIndex = 115
        Me.Label24.Text = "Mínimo de captura de digitais"
        '
        'txtMINIMO_CAPTURA
        '
        Me.txtMINIMO_CAPTURA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMINIMO_CAPTURA.Location = New System.Drawing.Point(200, 266)
        Me.txtMINIMO_CAPTURA.MaxLength = 2
        Me.txtMINIMO_CAPTURA.Name = "txtMINIMO_CAPTURA"
        Me.txtMINIMO_CAPTURA.Size = New System.Drawing.Size(34, 21)
        Me.txtMINIMO_CAPTURA.TabIndex = 107
        Me.txtMINIMO_CAPTURA.Text = "2"
        '
        'chkDETECTAR_CENTRO
        '
        Me.chkDETECTAR_CENTRO.AutoSize = True
        Me.chkDETECTAR_CENTRO.Location = New System.Drawing.Point(22, 295)
        Me.chkDETECTAR_CENTRO.Name = "chkDETECTAR_CENTRO"
        Me.chkDETECTAR_CENTRO.Size = New System.Drawing.Size(165, 17)
        Me.chkDETECTAR_CENTRO.TabIndex = 108
        Me.chkDETECTAR_CENTRO.TabStop = False
        Me.chkDETECTAR_CENTRO.Text = "Detectar centro do dedo"
        Me.chkDETECTAR_CENTRO.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(18, 221)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(154, 13)
        Me.Label22.TabIndex = 112
        Me.Label22.Text = "Cadastro com hamster"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(18, 247)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(110, 13)
        Me.Label23.TabIndex = 111
        Me.Label23.Text = "Qualidade mínima"
        '
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
