Partial Class frmH7XCONFIG
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tbcGERAL = New System.Windows.Forms.TabControl()
        Me.tbpPERIFERICOS = New System.Windows.Forms.TabPage()
        Me.pnlSINCRO_GPRS = New Galnelia.ControlsNet.secPANEL()
        Me.imgSINCRO_GPRS = New System.Windows.Forms.PictureBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.lblSINCRO_GPRS = New System.Windows.Forms.Label()
        Me.chkDESATIVAR_ICMP = New System.Windows.Forms.CheckBox()
        Me.chk485 = New System.Windows.Forms.CheckBox()
        Me.txtPORTA = New Galnelia.ControlsNet.secTEXT()
        Me.lblPORTA = New System.Windows.Forms.Label()
        Me.cboMODO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblHIBERNACAO = New System.Windows.Forms.Label()
        Me.nudHIBERNACAO = New System.Windows.Forms.NumericUpDown()
        Me.tbcSENSORES = New System.Windows.Forms.TabControl()
        Me.tbpSENSOR1 = New System.Windows.Forms.TabPage()
        Me.optBOTAO1 = New System.Windows.Forms.RadioButton()
        Me.optPORTA1 = New System.Windows.Forms.RadioButton()
        Me.clstSENSOR1 = New System.Windows.Forms.CheckedListBox()
        Me.chkSENSOR1 = New System.Windows.Forms.CheckBox()
        Me.tbpSENSOR2 = New System.Windows.Forms.TabPage()
        Me.optBOTAO2 = New System.Windows.Forms.RadioButton()
        Me.optPORTA2 = New System.Windows.Forms.RadioButton()
        Me.clstSENSOR2 = New System.Windows.Forms.CheckedListBox()
        Me.chkSENSOR2 = New System.Windows.Forms.CheckBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tbcRELE = New System.Windows.Forms.TabControl()
        Me.tbpRELE1 = New System.Windows.Forms.TabPage()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.nudTEMPOR1 = New System.Windows.Forms.NumericUpDown()
        Me.optNF1 = New System.Windows.Forms.RadioButton()
        Me.optNA1 = New System.Windows.Forms.RadioButton()
        Me.cboRELE1 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.tbpRELE2 = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudTEMPOR2 = New System.Windows.Forms.NumericUpDown()
        Me.optNF2 = New System.Windows.Forms.RadioButton()
        Me.optNA2 = New System.Windows.Forms.RadioButton()
        Me.cboRELE2 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.tbpRELE3 = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudTEMPOR3 = New System.Windows.Forms.NumericUpDown()
        Me.optNF3 = New System.Windows.Forms.RadioButton()
        Me.optNA3 = New System.Windows.Forms.RadioButton()
        Me.cboRELE3 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.tbpRELE4 = New System.Windows.Forms.TabPage()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.nudTEMPOR4 = New System.Windows.Forms.NumericUpDown()
        Me.optNF4 = New System.Windows.Forms.RadioButton()
        Me.optNA4 = New System.Windows.Forms.RadioButton()
        Me.cboRELE4 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.tbpRELE5 = New System.Windows.Forms.TabPage()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.nudTEMPOR5 = New System.Windows.Forms.NumericUpDown()
        Me.optNF5 = New System.Windows.Forms.RadioButton()
        Me.optNA5 = New System.Windows.Forms.RadioButton()
        Me.cboRELE5 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.cboBIOMETRICO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.cboLEITOR2 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.cboLEITOR1 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.cboTECLADO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.lblBIOMETRICO = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkHIBERNACAO = New System.Windows.Forms.CheckBox()
        Me.btnDESC_USB = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.tbpACESSO = New System.Windows.Forms.TabPage()
        Me.lblPERCENTUAL = New System.Windows.Forms.Label()
        Me.nudREVISTA = New System.Windows.Forms.NumericUpDown()
        Me.lblANTIPASSTEMPO = New System.Windows.Forms.Label()
        Me.nudANTIPASS = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cboREVISTA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chkTEMPOBLOQ = New System.Windows.Forms.CheckBox()
        Me.chkMODOES = New System.Windows.Forms.CheckBox()
        Me.chkANTIPASS = New System.Windows.Forms.CheckBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboGRAVACAO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboLIBERACAO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbpAVANCADO = New System.Windows.Forms.TabPage()
        Me.tbcDIVERSAS = New System.Windows.Forms.TabControl()
        Me.tbpDIV_DIVERSAS = New System.Windows.Forms.TabPage()
        Me.chkAMBOSLADOS = New System.Windows.Forms.CheckBox()
        Me.chkAMBOSLADOS_LEITORAS = New System.Windows.Forms.CheckBox()
        Me.chkAMBOSLADOS_NAO_VISITANTES = New System.Windows.Forms.CheckBox()
        Me.chkSOM_DIGITAR = New System.Windows.Forms.CheckBox()
        Me.chkINVERTIDA = New System.Windows.Forms.CheckBox()
        Me.chkSINALIZAR = New System.Windows.Forms.CheckBox()
        Me.chkDUPLO = New System.Windows.Forms.CheckBox()
        Me.chkHABILITARFUNCOES = New System.Windows.Forms.CheckBox()
        Me.chkVISITANTES = New System.Windows.Forms.CheckBox()
        Me.chkPERIODO = New System.Windows.Forms.CheckBox()
        Me.tbpDIV_BIOMETRIA = New System.Windows.Forms.TabPage()
        Me.lblAUTOON = New System.Windows.Forms.Label()
        Me.chkBIOMETRIAONLINE = New System.Windows.Forms.CheckBox()
        Me.chkBLOQUEAR1N = New System.Windows.Forms.CheckBox()
        Me.chkLEITORAS = New System.Windows.Forms.CheckBox()
        Me.cboAUTOON = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.tbpDIV_ONLINE = New System.Windows.Forms.TabPage()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.nudLATENCIA_OFFLINE = New System.Windows.Forms.NumericUpDown()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.nudTIMEOUT_PROCESSAMENTO = New System.Windows.Forms.NumericUpDown()
        Me.tbpDIV_GPRS = New System.Windows.Forms.TabPage()
        Me.cboGPRS_RECONEXAO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.nudGPRS_TIMEOUT = New System.Windows.Forms.NumericUpDown()
        Me.txtSENHA = New Galnelia.ControlsNet.secTEXT()
        Me.pnlREGISTROSOFF = New Galnelia.ControlsNet.secPANEL()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.optDIGMANUAL = New System.Windows.Forms.RadioButton()
        Me.optDIGAUTOMATIC = New System.Windows.Forms.RadioButton()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.chkOCULTAR_DIG = New System.Windows.Forms.CheckBox()
        Me.chkMASTER = New System.Windows.Forms.CheckBox()
        Me.chkSENHA = New System.Windows.Forms.CheckBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.chkPADRAOD = New System.Windows.Forms.CheckBox()
        Me.chkPADRAOT = New System.Windows.Forms.CheckBox()
        Me.chkLETRAS = New System.Windows.Forms.CheckBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.pnlDIGITOS = New System.Windows.Forms.Panel()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.lstDIGITOS = New System.Windows.Forms.ListBox()
        Me.cboDIGITOS = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.tbpBIOMETRIA = New System.Windows.Forms.TabPage()
        Me.btnREC_DIG = New Galnelia.ControlsNet.secBOTAO()
        Me.btnENVIAR_DIG = New Galnelia.ControlsNet.secBOTAO()
        Me.lblSENSIBILIDADE = New System.Windows.Forms.Label()
        Me.lblQUALIDADE = New System.Windows.Forms.Label()
        Me.lblRAPIDO = New System.Windows.Forms.Label()
        Me.lblSEGURANCA = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.btnBIOPADRAO = New Galnelia.ControlsNet.secBOTAO()
        Me.optINTERNO = New System.Windows.Forms.RadioButton()
        Me.optEXTERNO = New System.Windows.Forms.RadioButton()
        Me.trkSENSIBILIDADE = New System.Windows.Forms.TrackBar()
        Me.trkQUALIDADE = New System.Windows.Forms.TrackBar()
        Me.trkRAPIDO = New System.Windows.Forms.TrackBar()
        Me.trkSEGURANCA = New System.Windows.Forms.TrackBar()
        Me.tbpFORMATACAO = New System.Windows.Forms.TabPage()
        Me.cmdVERIFICA_FORM = New Galnelia.ControlsNet.secBOTAO()
        Me.btnFORMATACAO = New Galnelia.ControlsNet.secBOTAO()
        Me.chkMENSAGENS = New System.Windows.Forms.CheckBox()
        Me.chkHORARIOS = New System.Windows.Forms.CheckBox()
        Me.chkLISTA = New System.Windows.Forms.CheckBox()
        Me.chkACIONAMENTOS = New System.Windows.Forms.CheckBox()
        Me.chkFERIADOS = New System.Windows.Forms.CheckBox()
        Me.chkFUNCOES = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.tbcFORMATACAO = New System.Windows.Forms.TabControl()
        Me.tbpFUNCOES = New System.Windows.Forms.TabPage()
        Me.nudFUNCOES = New System.Windows.Forms.NumericUpDown()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.tbpFERIADOS = New System.Windows.Forms.TabPage()
        Me.nudFERIADOS = New System.Windows.Forms.NumericUpDown()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.tbpACIONAMENTOS = New System.Windows.Forms.TabPage()
        Me.nudACIONAMENTOS = New System.Windows.Forms.NumericUpDown()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.tbpLISTA = New System.Windows.Forms.TabPage()
        Me.nudCOLABORADORES = New System.Windows.Forms.NumericUpDown()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.tbpHORARIOS = New System.Windows.Forms.TabPage()
        Me.nudESCALAS = New System.Windows.Forms.NumericUpDown()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.nudDURACAO = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.nudPERHOR = New System.Windows.Forms.NumericUpDown()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.nudHORARIOS = New System.Windows.Forms.NumericUpDown()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.nudPERIODOS = New System.Windows.Forms.NumericUpDown()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.tbpMSGESPECIFICA = New System.Windows.Forms.TabPage()
        Me.nudUSUMENS = New System.Windows.Forms.NumericUpDown()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.nudMENSAGENS = New System.Windows.Forms.NumericUpDown()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.tbpMENSAGENS = New System.Windows.Forms.TabPage()
        Me.lblORION_CR = New System.Windows.Forms.Label()
        Me.btnMSG_ENVIAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnMSG_RECEBER = New Galnelia.ControlsNet.secBOTAO()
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
        Me.tbpPROCESSOS = New System.Windows.Forms.TabPage()
        Me.cboPROC_PORTA_FORCADA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cboPROC_BOTOEIRA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cboPROC_PORTA_ARROMBADA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cboPROC_PORTA_ABERTA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.tbpCONTROLADORAS = New System.Windows.Forms.TabPage()
        Me.pnlRECEBER_CONTROLADORAS = New Galnelia.ControlsNet.secPANEL()
        Me.PictureBox23 = New System.Windows.Forms.PictureBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.dgvGRADE_CONTROLADORAS = New System.Windows.Forms.DataGridView()
        Me.PictureBox22 = New System.Windows.Forms.PictureBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.btnRECEBER = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnENVIAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlPROCESSANDO = New Galnelia.ControlsNet.secPANEL()
        Me.cmdCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.prbPROC = New System.Windows.Forms.ProgressBar()
        Me.lblPROC_AVISO = New System.Windows.Forms.Label()
        Me.cmdABRIR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.pnlCOPIAR_ABRIR = New Galnelia.ControlsNet.secPANEL()
        Me.btnCOPIAR_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCOPIAR_CANC = New Galnelia.ControlsNet.secBOTAO()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboEQUIPAMENTO = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlFORMAT_MSG = New Galnelia.ControlsNet.secPANEL()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtFORMAT_MSG = New System.Windows.Forms.TextBox()
        Me.cmdFORMAT_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.lblVERSAO = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.tbcGERAL.SuspendLayout()
        Me.tbpPERIFERICOS.SuspendLayout()
        Me.pnlSINCRO_GPRS.SuspendLayout()
        CType(Me.imgSINCRO_GPRS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHIBERNACAO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcSENSORES.SuspendLayout()
        Me.tbpSENSOR1.SuspendLayout()
        Me.tbpSENSOR2.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcRELE.SuspendLayout()
        Me.tbpRELE1.SuspendLayout()
        CType(Me.nudTEMPOR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpRELE2.SuspendLayout()
        CType(Me.nudTEMPOR2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpRELE3.SuspendLayout()
        CType(Me.nudTEMPOR3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpRELE4.SuspendLayout()
        CType(Me.nudTEMPOR4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpRELE5.SuspendLayout()
        CType(Me.nudTEMPOR5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpACESSO.SuspendLayout()
        CType(Me.nudREVISTA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudANTIPASS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpAVANCADO.SuspendLayout()
        Me.tbcDIVERSAS.SuspendLayout()
        Me.tbpDIV_DIVERSAS.SuspendLayout()
        Me.tbpDIV_BIOMETRIA.SuspendLayout()
        Me.tbpDIV_ONLINE.SuspendLayout()
        CType(Me.nudLATENCIA_OFFLINE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTIMEOUT_PROCESSAMENTO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpDIV_GPRS.SuspendLayout()
        CType(Me.nudGPRS_TIMEOUT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlREGISTROSOFF.SuspendLayout()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDIGITOS.SuspendLayout()
        Me.tbpBIOMETRIA.SuspendLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkSENSIBILIDADE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkQUALIDADE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkRAPIDO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkSEGURANCA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpFORMATACAO.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcFORMATACAO.SuspendLayout()
        Me.tbpFUNCOES.SuspendLayout()
        CType(Me.nudFUNCOES, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpFERIADOS.SuspendLayout()
        CType(Me.nudFERIADOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpACIONAMENTOS.SuspendLayout()
        CType(Me.nudACIONAMENTOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpLISTA.SuspendLayout()
        CType(Me.nudCOLABORADORES, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpHORARIOS.SuspendLayout()
        CType(Me.nudESCALAS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDURACAO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPERHOR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHORARIOS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPERIODOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpMSGESPECIFICA.SuspendLayout()
        CType(Me.nudUSUMENS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMENSAGENS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpMENSAGENS.SuspendLayout()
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
        Me.tbpPROCESSOS.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpCONTROLADORAS.SuspendLayout()
        Me.pnlRECEBER_CONTROLADORAS.SuspendLayout()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGRADE_CONTROLADORAS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPROCESSANDO.SuspendLayout()
        Me.pnlCOPIAR_ABRIR.SuspendLayout()
        Me.pnlFORMAT_MSG.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbcGERAL
        '
        Me.tbcGERAL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcGERAL.Controls.Add(Me.tbpPERIFERICOS)
        Me.tbcGERAL.Controls.Add(Me.tbpACESSO)
        Me.tbcGERAL.Controls.Add(Me.tbpAVANCADO)
        Me.tbcGERAL.Controls.Add(Me.tbpBIOMETRIA)
        Me.tbcGERAL.Controls.Add(Me.tbpFORMATACAO)
        Me.tbcGERAL.Controls.Add(Me.tbpMENSAGENS)
        Me.tbcGERAL.Controls.Add(Me.tbpPROCESSOS)
        Me.tbcGERAL.Controls.Add(Me.tbpCONTROLADORAS)
        Me.tbcGERAL.Location = New System.Drawing.Point(12, 50)
        Me.tbcGERAL.Name = "tbcGERAL"
        Me.tbcGERAL.SelectedIndex = 0
        Me.tbcGERAL.Size = New System.Drawing.Size(683, 473)
        Me.tbcGERAL.TabIndex = 0
        '
        'tbpPERIFERICOS
        '
        Me.tbpPERIFERICOS.Controls.Add(Me.pnlSINCRO_GPRS)
        Me.tbpPERIFERICOS.Controls.Add(Me.chkDESATIVAR_ICMP)
        Me.tbpPERIFERICOS.Controls.Add(Me.chk485)
        Me.tbpPERIFERICOS.Controls.Add(Me.txtPORTA)
        Me.tbpPERIFERICOS.Controls.Add(Me.lblPORTA)
        Me.tbpPERIFERICOS.Controls.Add(Me.cboMODO)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label1)
        Me.tbpPERIFERICOS.Controls.Add(Me.PictureBox1)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label3)
        Me.tbpPERIFERICOS.Controls.Add(Me.lblHIBERNACAO)
        Me.tbpPERIFERICOS.Controls.Add(Me.nudHIBERNACAO)
        Me.tbpPERIFERICOS.Controls.Add(Me.tbcSENSORES)
        Me.tbpPERIFERICOS.Controls.Add(Me.PictureBox5)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label15)
        Me.tbpPERIFERICOS.Controls.Add(Me.tbcRELE)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label17)
        Me.tbpPERIFERICOS.Controls.Add(Me.PictureBox4)
        Me.tbpPERIFERICOS.Controls.Add(Me.cboBIOMETRICO)
        Me.tbpPERIFERICOS.Controls.Add(Me.cboLEITOR2)
        Me.tbpPERIFERICOS.Controls.Add(Me.cboLEITOR1)
        Me.tbpPERIFERICOS.Controls.Add(Me.cboTECLADO)
        Me.tbpPERIFERICOS.Controls.Add(Me.lblBIOMETRICO)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label12)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label13)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label18)
        Me.tbpPERIFERICOS.Controls.Add(Me.PictureBox3)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label8)
        Me.tbpPERIFERICOS.Controls.Add(Me.chkHIBERNACAO)
        Me.tbpPERIFERICOS.Controls.Add(Me.btnDESC_USB)
        Me.tbpPERIFERICOS.Location = New System.Drawing.Point(4, 22)
        Me.tbpPERIFERICOS.Name = "tbpPERIFERICOS"
        Me.tbpPERIFERICOS.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpPERIFERICOS.Size = New System.Drawing.Size(675, 447)
        Me.tbpPERIFERICOS.TabIndex = 1
        Me.tbpPERIFERICOS.Text = "Periféricos"
        Me.tbpPERIFERICOS.UseVisualStyleBackColor = True
        '
        'pnlSINCRO_GPRS
        '
        Me.pnlSINCRO_GPRS.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlSINCRO_GPRS.Controls.Add(Me.imgSINCRO_GPRS)
        Me.pnlSINCRO_GPRS.Controls.Add(Me.Label69)
        Me.pnlSINCRO_GPRS.Controls.Add(Me.lblSINCRO_GPRS)
        Me.pnlSINCRO_GPRS.Location = New System.Drawing.Point(351, 366)
        Me.pnlSINCRO_GPRS.Name = "pnlSINCRO_GPRS"
        Me.pnlSINCRO_GPRS.Size = New System.Drawing.Size(305, 71)
        Me.pnlSINCRO_GPRS.TabIndex = 80
        Me.pnlSINCRO_GPRS.Visible = False
        '
        'imgSINCRO_GPRS
        '
        Me.imgSINCRO_GPRS.Image = My.Resources.Resources.servico_parado
        Me.imgSINCRO_GPRS.Location = New System.Drawing.Point(6, 6)
        Me.imgSINCRO_GPRS.Name = "imgSINCRO_GPRS"
        Me.imgSINCRO_GPRS.Size = New System.Drawing.Size(50, 60)
        Me.imgSINCRO_GPRS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgSINCRO_GPRS.TabIndex = 14
        Me.imgSINCRO_GPRS.TabStop = False
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(63, 9)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(166, 18)
        Me.Label69.TabIndex = 13
        Me.Label69.Text = "Equipamento GPRS"
        '
        'lblSINCRO_GPRS
        '
        Me.lblSINCRO_GPRS.Location = New System.Drawing.Point(63, 32)
        Me.lblSINCRO_GPRS.Name = "lblSINCRO_GPRS"
        Me.lblSINCRO_GPRS.Size = New System.Drawing.Size(235, 30)
        Me.lblSINCRO_GPRS.TabIndex = 12
        Me.lblSINCRO_GPRS.Text = "#"
        '
        'chkDESATIVAR_ICMP
        '
        Me.chkDESATIVAR_ICMP.AutoSize = True
        Me.chkDESATIVAR_ICMP.Location = New System.Drawing.Point(329, 85)
        Me.chkDESATIVAR_ICMP.Name = "chkDESATIVAR_ICMP"
        Me.chkDESATIVAR_ICMP.Size = New System.Drawing.Size(294, 17)
        Me.chkDESATIVAR_ICMP.TabIndex = 64
        Me.chkDESATIVAR_ICMP.Text = "Desativar verificação ICMP neste equipamento"
        Me.chkDESATIVAR_ICMP.UseVisualStyleBackColor = True
        Me.chkDESATIVAR_ICMP.Visible = False
        '
        'chk485
        '
        Me.chk485.AutoSize = True
        Me.chk485.Location = New System.Drawing.Point(456, 60)
        Me.chk485.Name = "chk485"
        Me.chk485.Size = New System.Drawing.Size(163, 17)
        Me.chk485.TabIndex = 62
        Me.chk485.Text = "Comunicação serial 485"
        Me.chk485.UseVisualStyleBackColor = True
        Me.chk485.Visible = False
        '
        'txtPORTA
        '
        Me.txtPORTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPORTA.Location = New System.Drawing.Point(456, 58)
        Me.txtPORTA.Name = "txtPORTA"
        Me.txtPORTA.Size = New System.Drawing.Size(100, 21)
        Me.txtPORTA.TabIndex = 2
        Me.txtPORTA.Visible = False
        '
        'lblPORTA
        '
        Me.lblPORTA.AutoSize = True
        Me.lblPORTA.Location = New System.Drawing.Point(326, 66)
        Me.lblPORTA.Name = "lblPORTA"
        Me.lblPORTA.Size = New System.Drawing.Size(37, 13)
        Me.lblPORTA.TabIndex = 63
        Me.lblPORTA.Text = "Porta"
        Me.lblPORTA.Visible = False
        '
        'cboMODO
        '
        Me.cboMODO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMODO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboMODO.FormattingEnabled = True
        Me.cboMODO.Location = New System.Drawing.Point(128, 58)
        Me.cboMODO.Name = "cboMODO"
        Me.cboMODO.Size = New System.Drawing.Size(140, 21)
        Me.cboMODO.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(44, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Modo"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.iMODELO
        Me.PictureBox1.Location = New System.Drawing.Point(6, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 59
        Me.PictureBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(44, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 18)
        Me.Label3.TabIndex = 58
        Me.Label3.Text = "Comunicação"
        '
        'lblHIBERNACAO
        '
        Me.lblHIBERNACAO.AutoSize = True
        Me.lblHIBERNACAO.Enabled = False
        Me.lblHIBERNACAO.Location = New System.Drawing.Point(210, 412)
        Me.lblHIBERNACAO.Name = "lblHIBERNACAO"
        Me.lblHIBERNACAO.Size = New System.Drawing.Size(226, 13)
        Me.lblHIBERNACAO.TabIndex = 55
        Me.lblHIBERNACAO.Text = "Segundos de inatividade para desligar"
        '
        'nudHIBERNACAO
        '
        Me.nudHIBERNACAO.Enabled = False
        Me.nudHIBERNACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudHIBERNACAO.Location = New System.Drawing.Point(139, 407)
        Me.nudHIBERNACAO.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudHIBERNACAO.Name = "nudHIBERNACAO"
        Me.nudHIBERNACAO.Size = New System.Drawing.Size(65, 21)
        Me.nudHIBERNACAO.TabIndex = 8
        '
        'tbcSENSORES
        '
        Me.tbcSENSORES.Controls.Add(Me.tbpSENSOR1)
        Me.tbcSENSORES.Controls.Add(Me.tbpSENSOR2)
        Me.tbcSENSORES.Location = New System.Drawing.Point(327, 240)
        Me.tbcSENSORES.Name = "tbcSENSORES"
        Me.tbcSENSORES.SelectedIndex = 0
        Me.tbcSENSORES.Size = New System.Drawing.Size(333, 112)
        Me.tbcSENSORES.TabIndex = 5
        '
        'tbpSENSOR1
        '
        Me.tbpSENSOR1.Controls.Add(Me.optBOTAO1)
        Me.tbpSENSOR1.Controls.Add(Me.optPORTA1)
        Me.tbpSENSOR1.Controls.Add(Me.clstSENSOR1)
        Me.tbpSENSOR1.Controls.Add(Me.chkSENSOR1)
        Me.tbpSENSOR1.Location = New System.Drawing.Point(4, 22)
        Me.tbpSENSOR1.Name = "tbpSENSOR1"
        Me.tbpSENSOR1.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpSENSOR1.Size = New System.Drawing.Size(325, 86)
        Me.tbpSENSOR1.TabIndex = 0
        Me.tbpSENSOR1.Text = "Sensor 1"
        Me.tbpSENSOR1.UseVisualStyleBackColor = True
        '
        'optBOTAO1
        '
        Me.optBOTAO1.AutoSize = True
        Me.optBOTAO1.Enabled = False
        Me.optBOTAO1.Location = New System.Drawing.Point(115, 29)
        Me.optBOTAO1.Name = "optBOTAO1"
        Me.optBOTAO1.Size = New System.Drawing.Size(58, 17)
        Me.optBOTAO1.TabIndex = 2
        Me.optBOTAO1.TabStop = True
        Me.optBOTAO1.Text = "Botão"
        Me.optBOTAO1.UseVisualStyleBackColor = True
        '
        'optPORTA1
        '
        Me.optPORTA1.AutoSize = True
        Me.optPORTA1.Checked = True
        Me.optPORTA1.Enabled = False
        Me.optPORTA1.Location = New System.Drawing.Point(14, 29)
        Me.optPORTA1.Name = "optPORTA1"
        Me.optPORTA1.Size = New System.Drawing.Size(55, 17)
        Me.optPORTA1.TabIndex = 1
        Me.optPORTA1.TabStop = True
        Me.optPORTA1.Text = "Porta"
        Me.optPORTA1.UseVisualStyleBackColor = True
        '
        'clstSENSOR1
        '
        Me.clstSENSOR1.CheckOnClick = True
        Me.clstSENSOR1.ColumnWidth = 58
        Me.clstSENSOR1.Enabled = False
        Me.clstSENSOR1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.clstSENSOR1.FormattingEnabled = True
        Me.clstSENSOR1.Items.AddRange(New Object() {"Relé 1", "Relé 2", "Relé 3", "Relé 4", "Relé 5"})
        Me.clstSENSOR1.Location = New System.Drawing.Point(14, 52)
        Me.clstSENSOR1.MultiColumn = True
        Me.clstSENSOR1.Name = "clstSENSOR1"
        Me.clstSENSOR1.Size = New System.Drawing.Size(296, 20)
        Me.clstSENSOR1.TabIndex = 3
        '
        'chkSENSOR1
        '
        Me.chkSENSOR1.AutoSize = True
        Me.chkSENSOR1.Location = New System.Drawing.Point(14, 6)
        Me.chkSENSOR1.Name = "chkSENSOR1"
        Me.chkSENSOR1.Size = New System.Drawing.Size(124, 17)
        Me.chkSENSOR1.TabIndex = 0
        Me.chkSENSOR1.Text = "Sensor 1 Ativado"
        Me.chkSENSOR1.UseVisualStyleBackColor = True
        '
        'tbpSENSOR2
        '
        Me.tbpSENSOR2.Controls.Add(Me.optBOTAO2)
        Me.tbpSENSOR2.Controls.Add(Me.optPORTA2)
        Me.tbpSENSOR2.Controls.Add(Me.clstSENSOR2)
        Me.tbpSENSOR2.Controls.Add(Me.chkSENSOR2)
        Me.tbpSENSOR2.Location = New System.Drawing.Point(4, 22)
        Me.tbpSENSOR2.Name = "tbpSENSOR2"
        Me.tbpSENSOR2.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpSENSOR2.Size = New System.Drawing.Size(325, 86)
        Me.tbpSENSOR2.TabIndex = 1
        Me.tbpSENSOR2.Text = "Sensor 2"
        Me.tbpSENSOR2.UseVisualStyleBackColor = True
        '
        'optBOTAO2
        '
        Me.optBOTAO2.AutoSize = True
        Me.optBOTAO2.Enabled = False
        Me.optBOTAO2.Location = New System.Drawing.Point(115, 29)
        Me.optBOTAO2.Name = "optBOTAO2"
        Me.optBOTAO2.Size = New System.Drawing.Size(53, 17)
        Me.optBOTAO2.TabIndex = 2
        Me.optBOTAO2.Text = "Botão"
        Me.optBOTAO2.UseVisualStyleBackColor = True
        '
        'optPORTA2
        '
        Me.optPORTA2.AutoSize = True
        Me.optPORTA2.Checked = True
        Me.optPORTA2.Enabled = False
        Me.optPORTA2.Location = New System.Drawing.Point(14, 29)
        Me.optPORTA2.Name = "optPORTA2"
        Me.optPORTA2.Size = New System.Drawing.Size(50, 17)
        Me.optPORTA2.TabIndex = 1
        Me.optPORTA2.TabStop = True
        Me.optPORTA2.Text = "Porta"
        Me.optPORTA2.UseVisualStyleBackColor = True
        '
        'clstSENSOR2
        '
        Me.clstSENSOR2.CheckOnClick = True
        Me.clstSENSOR2.ColumnWidth = 58
        Me.clstSENSOR2.Enabled = False
        Me.clstSENSOR2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.clstSENSOR2.FormattingEnabled = True
        Me.clstSENSOR2.Items.AddRange(New Object() {"Relé 1", "Relé 2", "Relé 3", "Relé 4", "Relé 5"})
        Me.clstSENSOR2.Location = New System.Drawing.Point(14, 52)
        Me.clstSENSOR2.MultiColumn = True
        Me.clstSENSOR2.Name = "clstSENSOR2"
        Me.clstSENSOR2.Size = New System.Drawing.Size(296, 20)
        Me.clstSENSOR2.TabIndex = 3
        '
        'chkSENSOR2
        '
        Me.chkSENSOR2.AutoSize = True
        Me.chkSENSOR2.Location = New System.Drawing.Point(14, 6)
        Me.chkSENSOR2.Name = "chkSENSOR2"
        Me.chkSENSOR2.Size = New System.Drawing.Size(107, 17)
        Me.chkSENSOR2.TabIndex = 0
        Me.chkSENSOR2.Text = "Sensor 2 Ativado"
        Me.chkSENSOR2.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.btACIONAMENTO
        Me.PictureBox5.Location = New System.Drawing.Point(6, 200)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 51
        Me.PictureBox5.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(44, 214)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(124, 18)
        Me.Label15.TabIndex = 50
        Me.Label15.Text = "Acionamentos"
        '
        'tbcRELE
        '
        Me.tbcRELE.Controls.Add(Me.tbpRELE1)
        Me.tbcRELE.Controls.Add(Me.tbpRELE2)
        Me.tbcRELE.Controls.Add(Me.tbpRELE3)
        Me.tbcRELE.Controls.Add(Me.tbpRELE4)
        Me.tbcRELE.Controls.Add(Me.tbpRELE5)
        Me.tbcRELE.Location = New System.Drawing.Point(47, 240)
        Me.tbcRELE.Name = "tbcRELE"
        Me.tbcRELE.SelectedIndex = 0
        Me.tbcRELE.Size = New System.Drawing.Size(253, 112)
        Me.tbcRELE.TabIndex = 4
        '
        'tbpRELE1
        '
        Me.tbpRELE1.Controls.Add(Me.Label40)
        Me.tbpRELE1.Controls.Add(Me.nudTEMPOR1)
        Me.tbpRELE1.Controls.Add(Me.optNF1)
        Me.tbpRELE1.Controls.Add(Me.optNA1)
        Me.tbpRELE1.Controls.Add(Me.cboRELE1)
        Me.tbpRELE1.Location = New System.Drawing.Point(4, 22)
        Me.tbpRELE1.Name = "tbpRELE1"
        Me.tbpRELE1.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRELE1.Size = New System.Drawing.Size(245, 86)
        Me.tbpRELE1.TabIndex = 0
        Me.tbpRELE1.Text = "Rele 1"
        Me.tbpRELE1.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(6, 64)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(46, 13)
        Me.Label40.TabIndex = 44
        Me.Label40.Text = "Tempo"
        '
        'nudTEMPOR1
        '
        Me.nudTEMPOR1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEMPOR1.Location = New System.Drawing.Point(67, 56)
        Me.nudTEMPOR1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTEMPOR1.Name = "nudTEMPOR1"
        Me.nudTEMPOR1.Size = New System.Drawing.Size(65, 21)
        Me.nudTEMPOR1.TabIndex = 3
        '
        'optNF1
        '
        Me.optNF1.AutoSize = True
        Me.optNF1.Location = New System.Drawing.Point(107, 33)
        Me.optNF1.Name = "optNF1"
        Me.optNF1.Size = New System.Drawing.Size(73, 17)
        Me.optNF1.TabIndex = 2
        Me.optNF1.Text = "Modo NF"
        Me.optNF1.UseVisualStyleBackColor = True
        '
        'optNA1
        '
        Me.optNA1.AutoSize = True
        Me.optNA1.Checked = True
        Me.optNA1.Location = New System.Drawing.Point(7, 33)
        Me.optNA1.Name = "optNA1"
        Me.optNA1.Size = New System.Drawing.Size(75, 17)
        Me.optNA1.TabIndex = 1
        Me.optNA1.TabStop = True
        Me.optNA1.Text = "Modo NA"
        Me.optNA1.UseVisualStyleBackColor = True
        '
        'cboRELE1
        '
        Me.cboRELE1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRELE1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboRELE1.FormattingEnabled = True
        Me.cboRELE1.Location = New System.Drawing.Point(6, 6)
        Me.cboRELE1.Name = "cboRELE1"
        Me.cboRELE1.Size = New System.Drawing.Size(174, 21)
        Me.cboRELE1.TabIndex = 0
        '
        'tbpRELE2
        '
        Me.tbpRELE2.Controls.Add(Me.Label7)
        Me.tbpRELE2.Controls.Add(Me.nudTEMPOR2)
        Me.tbpRELE2.Controls.Add(Me.optNF2)
        Me.tbpRELE2.Controls.Add(Me.optNA2)
        Me.tbpRELE2.Controls.Add(Me.cboRELE2)
        Me.tbpRELE2.Location = New System.Drawing.Point(4, 22)
        Me.tbpRELE2.Name = "tbpRELE2"
        Me.tbpRELE2.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRELE2.Size = New System.Drawing.Size(245, 86)
        Me.tbpRELE2.TabIndex = 1
        Me.tbpRELE2.Text = "Rele 2"
        Me.tbpRELE2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "Tempo"
        '
        'nudTEMPOR2
        '
        Me.nudTEMPOR2.Enabled = False
        Me.nudTEMPOR2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEMPOR2.Location = New System.Drawing.Point(67, 56)
        Me.nudTEMPOR2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTEMPOR2.Name = "nudTEMPOR2"
        Me.nudTEMPOR2.Size = New System.Drawing.Size(65, 21)
        Me.nudTEMPOR2.TabIndex = 4
        '
        'optNF2
        '
        Me.optNF2.AutoSize = True
        Me.optNF2.Enabled = False
        Me.optNF2.Location = New System.Drawing.Point(107, 33)
        Me.optNF2.Name = "optNF2"
        Me.optNF2.Size = New System.Drawing.Size(69, 17)
        Me.optNF2.TabIndex = 2
        Me.optNF2.Text = "Modo NF"
        Me.optNF2.UseVisualStyleBackColor = True
        '
        'optNA2
        '
        Me.optNA2.AutoSize = True
        Me.optNA2.Checked = True
        Me.optNA2.Enabled = False
        Me.optNA2.Location = New System.Drawing.Point(7, 33)
        Me.optNA2.Name = "optNA2"
        Me.optNA2.Size = New System.Drawing.Size(70, 17)
        Me.optNA2.TabIndex = 1
        Me.optNA2.TabStop = True
        Me.optNA2.Text = "Modo NA"
        Me.optNA2.UseVisualStyleBackColor = True
        '
        'cboRELE2
        '
        Me.cboRELE2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRELE2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboRELE2.FormattingEnabled = True
        Me.cboRELE2.Location = New System.Drawing.Point(6, 6)
        Me.cboRELE2.Name = "cboRELE2"
        Me.cboRELE2.Size = New System.Drawing.Size(174, 21)
        Me.cboRELE2.TabIndex = 0
        '
        'tbpRELE3
        '
        Me.tbpRELE3.Controls.Add(Me.Label9)
        Me.tbpRELE3.Controls.Add(Me.nudTEMPOR3)
        Me.tbpRELE3.Controls.Add(Me.optNF3)
        Me.tbpRELE3.Controls.Add(Me.optNA3)
        Me.tbpRELE3.Controls.Add(Me.cboRELE3)
        Me.tbpRELE3.Location = New System.Drawing.Point(4, 22)
        Me.tbpRELE3.Name = "tbpRELE3"
        Me.tbpRELE3.Size = New System.Drawing.Size(245, 86)
        Me.tbpRELE3.TabIndex = 2
        Me.tbpRELE3.Text = "Rele 3"
        Me.tbpRELE3.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "Tempo"
        '
        'nudTEMPOR3
        '
        Me.nudTEMPOR3.Enabled = False
        Me.nudTEMPOR3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEMPOR3.Location = New System.Drawing.Point(67, 56)
        Me.nudTEMPOR3.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTEMPOR3.Name = "nudTEMPOR3"
        Me.nudTEMPOR3.Size = New System.Drawing.Size(65, 21)
        Me.nudTEMPOR3.TabIndex = 3
        '
        'optNF3
        '
        Me.optNF3.AutoSize = True
        Me.optNF3.Enabled = False
        Me.optNF3.Location = New System.Drawing.Point(107, 33)
        Me.optNF3.Name = "optNF3"
        Me.optNF3.Size = New System.Drawing.Size(69, 17)
        Me.optNF3.TabIndex = 2
        Me.optNF3.Text = "Modo NF"
        Me.optNF3.UseVisualStyleBackColor = True
        '
        'optNA3
        '
        Me.optNA3.AutoSize = True
        Me.optNA3.Checked = True
        Me.optNA3.Enabled = False
        Me.optNA3.Location = New System.Drawing.Point(7, 33)
        Me.optNA3.Name = "optNA3"
        Me.optNA3.Size = New System.Drawing.Size(70, 17)
        Me.optNA3.TabIndex = 1
        Me.optNA3.TabStop = True
        Me.optNA3.Text = "Modo NA"
        Me.optNA3.UseVisualStyleBackColor = True
        '
        'cboRELE3
        '
        Me.cboRELE3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRELE3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboRELE3.FormattingEnabled = True
        Me.cboRELE3.Location = New System.Drawing.Point(6, 6)
        Me.cboRELE3.Name = "cboRELE3"
        Me.cboRELE3.Size = New System.Drawing.Size(174, 21)
        Me.cboRELE3.TabIndex = 0
        '
        'tbpRELE4
        '
        Me.tbpRELE4.Controls.Add(Me.Label29)
        Me.tbpRELE4.Controls.Add(Me.nudTEMPOR4)
        Me.tbpRELE4.Controls.Add(Me.optNF4)
        Me.tbpRELE4.Controls.Add(Me.optNA4)
        Me.tbpRELE4.Controls.Add(Me.cboRELE4)
        Me.tbpRELE4.Location = New System.Drawing.Point(4, 22)
        Me.tbpRELE4.Name = "tbpRELE4"
        Me.tbpRELE4.Size = New System.Drawing.Size(245, 86)
        Me.tbpRELE4.TabIndex = 3
        Me.tbpRELE4.Text = "Rele 4"
        Me.tbpRELE4.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 64)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(46, 13)
        Me.Label29.TabIndex = 51
        Me.Label29.Text = "Tempo"
        '
        'nudTEMPOR4
        '
        Me.nudTEMPOR4.Enabled = False
        Me.nudTEMPOR4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEMPOR4.Location = New System.Drawing.Point(67, 56)
        Me.nudTEMPOR4.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTEMPOR4.Name = "nudTEMPOR4"
        Me.nudTEMPOR4.Size = New System.Drawing.Size(65, 21)
        Me.nudTEMPOR4.TabIndex = 3
        '
        'optNF4
        '
        Me.optNF4.AutoSize = True
        Me.optNF4.Enabled = False
        Me.optNF4.Location = New System.Drawing.Point(107, 33)
        Me.optNF4.Name = "optNF4"
        Me.optNF4.Size = New System.Drawing.Size(69, 17)
        Me.optNF4.TabIndex = 2
        Me.optNF4.Text = "Modo NF"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub

End Class
