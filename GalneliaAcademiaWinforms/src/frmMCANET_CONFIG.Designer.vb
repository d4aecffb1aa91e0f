Partial Class frmMCANET_CONFIG
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMCANET_CONFIG))
        Me.tbcGERAL = New System.Windows.Forms.TabControl
        Me.tbpPERIFERICOS = New System.Windows.Forms.TabPage
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtSENHA = New Galnelia.ControlsNet.secTEXT
        Me.chkUSA_LISTA = New System.Windows.Forms.CheckBox
        Me.chkSENHA = New System.Windows.Forms.CheckBox
        Me.cboBIOMETRIA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPORTA = New Galnelia.ControlsNet.secTEXT
        Me.lblPORTA = New System.Windows.Forms.Label
        Me.cboMODO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbcSENSORES = New System.Windows.Forms.TabControl
        Me.tbpSENSOR1 = New System.Windows.Forms.TabPage
        Me.Label26 = New System.Windows.Forms.Label
        Me.cboESTADO_SENSOR1 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboSENSOR1 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.tbpSENSOR2 = New System.Windows.Forms.TabPage
        Me.Label27 = New System.Windows.Forms.Label
        Me.cboESTADO_SENSOR2 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboSENSOR2 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.tbcRELE = New System.Windows.Forms.TabControl
        Me.tbpRELE1 = New System.Windows.Forms.TabPage
        Me.Label23 = New System.Windows.Forms.Label
        Me.cboESTADO_ACI1 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label40 = New System.Windows.Forms.Label
        Me.nudTEMPOR1 = New System.Windows.Forms.NumericUpDown
        Me.cboACIO1 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.tbpRELE2 = New System.Windows.Forms.TabPage
        Me.Label24 = New System.Windows.Forms.Label
        Me.cboESTADO_ACI2 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label7 = New System.Windows.Forms.Label
        Me.nudTEMPOR2 = New System.Windows.Forms.NumericUpDown
        Me.cboACIO2 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.tbpRELE3 = New System.Windows.Forms.TabPage
        Me.Label25 = New System.Windows.Forms.Label
        Me.cboESTADO_RELE = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label9 = New System.Windows.Forms.Label
        Me.nudTEMPOR3 = New System.Windows.Forms.NumericUpDown
        Me.cboRELE = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboMIFARE = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboBARRAS = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboPROXIMIDADE = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboTECLADO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblBIOMETRICO = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.tbpMENSAGENS = New System.Windows.Forms.TabPage
        Me.btnMSG_ENVIAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnMSG_RECEBER = New Galnelia.ControlsNet.secBOTAO
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tbpPADRAO = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtPADRAOLINHA2 = New System.Windows.Forms.TextBox
        Me.txtPADRAOLINHA1 = New System.Windows.Forms.TextBox
        Me.cboMENSPADRAO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label4 = New System.Windows.Forms.Label
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.tbpENTRADA = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtENTRADALINHA2 = New System.Windows.Forms.TextBox
        Me.txtENTRADALINHA1 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.nudMENSENTRADA = New System.Windows.Forms.NumericUpDown
        Me.cboMENSENTRADA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label36 = New System.Windows.Forms.Label
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.tbpSAIDA = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txtSAIDALINHA2 = New System.Windows.Forms.TextBox
        Me.txtSAIDALINHA1 = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.nudMENSSAIDA = New System.Windows.Forms.NumericUpDown
        Me.cboMENSSAIDA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label39 = New System.Windows.Forms.Label
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.tbpRECUPERAR_REGISTROS = New System.Windows.Forms.TabPage
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.btnRECUPERAR_REGISTROS = New Galnelia.ControlsNet.secBOTAO
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbpFIRMWARE = New System.Windows.Forms.TabPage
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.lnkVERIFICAR_VERSAO = New System.Windows.Forms.LinkLabel
        Me.txtVERSAO_FIRM = New Galnelia.ControlsNet.secTEXT
        Me.Label16 = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.btnENVIAR_FIRMWARE = New Galnelia.ControlsNet.secBOTAO
        Me.Label14 = New System.Windows.Forms.Label
        Me.tbpBIOMETRIA = New System.Windows.Forms.TabPage
        Me.txtBIO_QTD_USERS = New Galnelia.ControlsNet.secTEXT
        Me.Label22 = New System.Windows.Forms.Label
        Me.lnkBIO_INFO_VERIFICAR = New System.Windows.Forms.LinkLabel
        Me.txtBIO_TIPO = New Galnelia.ControlsNet.secTEXT
        Me.Label21 = New System.Windows.Forms.Label
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.btnRECEBER = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnENVIAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label11 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.pnlPROCESSANDO = New Galnelia.ControlsNet.secPANEL
        Me.prbPROC = New System.Windows.Forms.ProgressBar
        Me.lblPROC_AVISO = New System.Windows.Forms.Label
        Me.cmdABRIR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.pnlCOPIAR_ABRIR = New Galnelia.ControlsNet.secPANEL
        Me.btnCOPIAR_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnCOPIAR_CANC = New Galnelia.ControlsNet.secBOTAO
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboEQUIPAMENTO = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.tbcGERAL.SuspendLayout()
        Me.tbpPERIFERICOS.SuspendLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpMENSAGENS.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tbpPADRAO.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpENTRADA.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.nudMENSENTRADA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpSAIDA.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.nudMENSSAIDA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpRECUPERAR_REGISTROS.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpFIRMWARE.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpBIOMETRIA.SuspendLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPROCESSANDO.SuspendLayout()
        Me.pnlCOPIAR_ABRIR.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbcGERAL
        '
        Me.tbcGERAL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tbcGERAL.Controls.Add(Me.tbpPERIFERICOS)
        Me.tbcGERAL.Controls.Add(Me.tbpMENSAGENS)
        Me.tbcGERAL.Controls.Add(Me.tbpRECUPERAR_REGISTROS)
        Me.tbcGERAL.Controls.Add(Me.tbpFIRMWARE)
        Me.tbcGERAL.Controls.Add(Me.tbpBIOMETRIA)
        Me.tbcGERAL.Location = New System.Drawing.Point(12, 50)
        Me.tbcGERAL.Name = "tbcGERAL"
        Me.tbcGERAL.SelectedIndex = 0
        Me.tbcGERAL.Size = New System.Drawing.Size(683, 470)
        Me.tbcGERAL.TabIndex = 0
        '
        'tbpPERIFERICOS
        '
        Me.tbpPERIFERICOS.Controls.Add(Me.PictureBox14)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label46)
        Me.tbpPERIFERICOS.Controls.Add(Me.txtSENHA)
        Me.tbpPERIFERICOS.Controls.Add(Me.chkUSA_LISTA)
        Me.tbpPERIFERICOS.Controls.Add(Me.chkSENHA)
        Me.tbpPERIFERICOS.Controls.Add(Me.cboBIOMETRIA)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label6)
        Me.tbpPERIFERICOS.Controls.Add(Me.txtPORTA)
        Me.tbpPERIFERICOS.Controls.Add(Me.lblPORTA)
        Me.tbpPERIFERICOS.Controls.Add(Me.cboMODO)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label1)
        Me.tbpPERIFERICOS.Controls.Add(Me.PictureBox1)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label3)
        Me.tbpPERIFERICOS.Controls.Add(Me.tbcSENSORES)
        Me.tbpPERIFERICOS.Controls.Add(Me.PictureBox5)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label15)
        Me.tbpPERIFERICOS.Controls.Add(Me.tbcRELE)
        Me.tbpPERIFERICOS.Controls.Add(Me.cboMIFARE)
        Me.tbpPERIFERICOS.Controls.Add(Me.cboBARRAS)
        Me.tbpPERIFERICOS.Controls.Add(Me.cboPROXIMIDADE)
        Me.tbpPERIFERICOS.Controls.Add(Me.cboTECLADO)
        Me.tbpPERIFERICOS.Controls.Add(Me.lblBIOMETRICO)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label12)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label13)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label18)
        Me.tbpPERIFERICOS.Controls.Add(Me.PictureBox3)
        Me.tbpPERIFERICOS.Controls.Add(Me.Label8)
        Me.tbpPERIFERICOS.Location = New System.Drawing.Point(4, 22)
        Me.tbpPERIFERICOS.Name = "tbpPERIFERICOS"
        Me.tbpPERIFERICOS.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpPERIFERICOS.Size = New System.Drawing.Size(675, 444)
        Me.tbpPERIFERICOS.TabIndex = 1
        Me.tbpPERIFERICOS.Text = "Principal"
        Me.tbpPERIFERICOS.UseVisualStyleBackColor = True
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = My.Resources.Resources.iDIVERSOS
        Me.PictureBox14.Location = New System.Drawing.Point(9, 365)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox14.TabIndex = 82
        Me.PictureBox14.TabStop = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(44, 379)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(79, 18)
        Me.Label46.TabIndex = 81
        Me.Label46.Text = "Diversas"
        '
        'txtSENHA
        '
        Me.txtSENHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSENHA.Location = New System.Drawing.Point(249, 406)
        Me.txtSENHA.MaxLength = 5
        Me.txtSENHA.Name = "txtSENHA"
        Me.txtSENHA.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSENHA.Size = New System.Drawing.Size(100, 21)
        Me.txtSENHA.TabIndex = 10
        Me.txtSENHA.UseSystemPasswordChar = True
        Me.txtSENHA.Visible = False
        '
        'chkUSA_LISTA
        '
        Me.chkUSA_LISTA.AutoSize = True
        Me.chkUSA_LISTA.Location = New System.Drawing.Point(439, 408)
        Me.chkUSA_LISTA.Name = "chkUSA_LISTA"
        Me.chkUSA_LISTA.Size = New System.Drawing.Size(148, 17)
        Me.chkUSA_LISTA.TabIndex = 11
        Me.chkUSA_LISTA.Text = "Utiliza lista de acesso"
        Me.chkUSA_LISTA.UseVisualStyleBackColor = True
        '
        'chkSENHA
        '
        Me.chkSENHA.AutoSize = True
        Me.chkSENHA.Location = New System.Drawing.Point(47, 410)
        Me.chkSENHA.Name = "chkSENHA"
        Me.chkSENHA.Size = New System.Drawing.Size(185, 17)
        Me.chkSENHA.TabIndex = 9
        Me.chkSENHA.Text = "Solicitar senha para ajustes"
        Me.chkSENHA.UseVisualStyleBackColor = True
        '
        'cboBIOMETRIA
        '
        Me.cboBIOMETRIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBIOMETRIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboBIOMETRIA.FormattingEnabled = True
        Me.cboBIOMETRIA.Location = New System.Drawing.Point(456, 145)
        Me.cboBIOMETRIA.Name = "cboBIOMETRIA"
        Me.cboBIOMETRIA.Size = New System.Drawing.Size(140, 21)
        Me.cboBIOMETRIA.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(328, 153)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 65
        Me.Label6.Text = "Biometria"
        '
        'txtPORTA
        '
        Me.txtPORTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPORTA.Location = New System.Drawing.Point(456, 52)
        Me.txtPORTA.MaxLength = 5
        Me.txtPORTA.Name = "txtPORTA"
        Me.txtPORTA.Size = New System.Drawing.Size(100, 21)
        Me.txtPORTA.TabIndex = 1
        '
        'lblPORTA
        '
        Me.lblPORTA.AutoSize = True
        Me.lblPORTA.Location = New System.Drawing.Point(326, 60)
        Me.lblPORTA.Name = "lblPORTA"
        Me.lblPORTA.Size = New System.Drawing.Size(37, 13)
        Me.lblPORTA.TabIndex = 63
        Me.lblPORTA.Text = "Porta"
        '
        'cboMODO
        '
        Me.cboMODO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMODO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboMODO.FormattingEnabled = True
        Me.cboMODO.Location = New System.Drawing.Point(131, 52)
        Me.cboMODO.Name = "cboMODO"
        Me.cboMODO.Size = New System.Drawing.Size(140, 21)
        Me.cboMODO.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(44, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Modo"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.iMODELO
        Me.PictureBox1.Location = New System.Drawing.Point(6, 10)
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
        Me.Label3.Location = New System.Drawing.Point(44, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 18)
        Me.Label3.TabIndex = 58
        Me.Label3.Text = "Comunicação"
        '
        'tbcSENSORES
        '
        Me.tbcSENSORES.Controls.Add(Me.tbpSENSOR1)
        Me.tbcSENSORES.Controls.Add(Me.tbpSENSOR2)
        Me.tbcSENSORES.Location = New System.Drawing.Point(327, 237)
        Me.tbcSENSORES.Name = "tbcSENSORES"
        Me.tbcSENSORES.SelectedIndex = 0
        Me.tbcSENSORES.Size = New System.Drawing.Size(333, 127)
        Me.tbcSENSORES.TabIndex = 8
        '
        'tbpSENSOR1
        '
        Me.tbpSENSOR1.Controls.Add(Me.Label26)
        Me.tbpSENSOR1.Controls.Add(Me.cboESTADO_SENSOR1)
        Me.tbpSENSOR1.Controls.Add(Me.cboSENSOR1)
        Me.tbpSENSOR1.Location = New System.Drawing.Point(4, 22)
        Me.tbpSENSOR1.Name = "tbpSENSOR1"
        Me.tbpSENSOR1.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpSENSOR1.Size = New System.Drawing.Size(325, 101)
        Me.tbpSENSOR1.TabIndex = 0
        Me.tbpSENSOR1.Text = "Sensor 1"
        Me.tbpSENSOR1.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 49)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(129, 13)
        Me.Label26.TabIndex = 48
        Me.Label26.Text = "Gerar evento quando"
        '
        'cboESTADO_SENSOR1
        '
        Me.cboESTADO_SENSOR1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO_SENSOR1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO_SENSOR1.FormattingEnabled = True
        Me.cboESTADO_SENSOR1.Location = New System.Drawing.Point(143, 41)
        Me.cboESTADO_SENSOR1.Name = "cboESTADO_SENSOR1"
        Me.cboESTADO_SENSOR1.Size = New System.Drawing.Size(153, 21)
        Me.cboESTADO_SENSOR1.TabIndex = 47
        '
        'cboSENSOR1
        '
        Me.cboSENSOR1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSENSOR1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSENSOR1.FormattingEnabled = True
        Me.cboSENSOR1.Location = New System.Drawing.Point(11, 14)
        Me.cboSENSOR1.Name = "cboSENSOR1"
        Me.cboSENSOR1.Size = New System.Drawing.Size(285, 21)
        Me.cboSENSOR1.TabIndex = 1
        '
        'tbpSENSOR2
        '
        Me.tbpSENSOR2.Controls.Add(Me.Label27)
        Me.tbpSENSOR2.Controls.Add(Me.cboESTADO_SENSOR2)
        Me.tbpSENSOR2.Controls.Add(Me.cboSENSOR2)
        Me.tbpSENSOR2.Location = New System.Drawing.Point(4, 22)
        Me.tbpSENSOR2.Name = "tbpSENSOR2"
        Me.tbpSENSOR2.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpSENSOR2.Size = New System.Drawing.Size(325, 101)
        Me.tbpSENSOR2.TabIndex = 1
        Me.tbpSENSOR2.Text = "Sensor 2"
        Me.tbpSENSOR2.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(8, 49)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(129, 13)
        Me.Label27.TabIndex = 50
        Me.Label27.Text = "Gerar evento quando"
        '
        'cboESTADO_SENSOR2
        '
        Me.cboESTADO_SENSOR2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO_SENSOR2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO_SENSOR2.FormattingEnabled = True
        Me.cboESTADO_SENSOR2.Location = New System.Drawing.Point(143, 41)
        Me.cboESTADO_SENSOR2.Name = "cboESTADO_SENSOR2"
        Me.cboESTADO_SENSOR2.Size = New System.Drawing.Size(153, 21)
        Me.cboESTADO_SENSOR2.TabIndex = 49
        '
        'cboSENSOR2
        '
        Me.cboSENSOR2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSENSOR2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSENSOR2.FormattingEnabled = True
        Me.cboSENSOR2.Location = New System.Drawing.Point(11, 14)
        Me.cboSENSOR2.Name = "cboSENSOR2"
        Me.cboSENSOR2.Size = New System.Drawing.Size(285, 21)
        Me.cboSENSOR2.TabIndex = 1
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.btACIONAMENTO
        Me.PictureBox5.Location = New System.Drawing.Point(6, 197)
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
        Me.Label15.Location = New System.Drawing.Point(44, 211)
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
        Me.tbcRELE.Location = New System.Drawing.Point(47, 237)
        Me.tbcRELE.Name = "tbcRELE"
        Me.tbcRELE.SelectedIndex = 0
        Me.tbcRELE.Size = New System.Drawing.Size(257, 127)
        Me.tbcRELE.TabIndex = 7
        '
        'tbpRELE1
        '
        Me.tbpRELE1.Controls.Add(Me.Label23)
        Me.tbpRELE1.Controls.Add(Me.cboESTADO_ACI1)
        Me.tbpRELE1.Controls.Add(Me.Label40)
        Me.tbpRELE1.Controls.Add(Me.nudTEMPOR1)
        Me.tbpRELE1.Controls.Add(Me.cboACIO1)
        Me.tbpRELE1.Location = New System.Drawing.Point(4, 22)
        Me.tbpRELE1.Name = "tbpRELE1"
        Me.tbpRELE1.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRELE1.Size = New System.Drawing.Size(249, 101)
        Me.tbpRELE1.TabIndex = 0
        Me.tbpRELE1.Text = "Acionamento 1"
        Me.tbpRELE1.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(17, 73)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(45, 13)
        Me.Label23.TabIndex = 46
        Me.Label23.Text = "Estado"
        '
        'cboESTADO_ACI1
        '
        Me.cboESTADO_ACI1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO_ACI1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO_ACI1.FormattingEnabled = True
        Me.cboESTADO_ACI1.Location = New System.Drawing.Point(80, 65)
        Me.cboESTADO_ACI1.Name = "cboESTADO_ACI1"
        Me.cboESTADO_ACI1.Size = New System.Drawing.Size(153, 21)
        Me.cboESTADO_ACI1.TabIndex = 45
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(17, 46)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(46, 13)
        Me.Label40.TabIndex = 44
        Me.Label40.Text = "Tempo"
        '
        'nudTEMPOR1
        '
        Me.nudTEMPOR1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEMPOR1.Location = New System.Drawing.Point(81, 38)
        Me.nudTEMPOR1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTEMPOR1.Name = "nudTEMPOR1"
        Me.nudTEMPOR1.Size = New System.Drawing.Size(65, 21)
        Me.nudTEMPOR1.TabIndex = 3
        '
        'cboACIO1
        '
        Me.cboACIO1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboACIO1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboACIO1.FormattingEnabled = True
        Me.cboACIO1.Location = New System.Drawing.Point(20, 11)
        Me.cboACIO1.Name = "cboACIO1"
        Me.cboACIO1.Size = New System.Drawing.Size(213, 21)
        Me.cboACIO1.TabIndex = 0
        '
        'tbpRELE2
        '
        Me.tbpRELE2.Controls.Add(Me.Label24)
        Me.tbpRELE2.Controls.Add(Me.cboESTADO_ACI2)
        Me.tbpRELE2.Controls.Add(Me.Label7)
        Me.tbpRELE2.Controls.Add(Me.nudTEMPOR2)
        Me.tbpRELE2.Controls.Add(Me.cboACIO2)
        Me.tbpRELE2.Location = New System.Drawing.Point(4, 22)
        Me.tbpRELE2.Name = "tbpRELE2"
        Me.tbpRELE2.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRELE2.Size = New System.Drawing.Size(249, 101)
        Me.tbpRELE2.TabIndex = 1
        Me.tbpRELE2.Text = "Acionamento 2"
        Me.tbpRELE2.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(17, 73)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(45, 13)
        Me.Label24.TabIndex = 48
        Me.Label24.Text = "Estado"
        '
        'cboESTADO_ACI2
        '
        Me.cboESTADO_ACI2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO_ACI2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO_ACI2.FormattingEnabled = True
        Me.cboESTADO_ACI2.Location = New System.Drawing.Point(80, 65)
        Me.cboESTADO_ACI2.Name = "cboESTADO_ACI2"
        Me.cboESTADO_ACI2.Size = New System.Drawing.Size(153, 21)
        Me.cboESTADO_ACI2.TabIndex = 47
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "Tempo"
        '
        'nudTEMPOR2
        '
        Me.nudTEMPOR2.Enabled = False
        Me.nudTEMPOR2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEMPOR2.Location = New System.Drawing.Point(81, 38)
        Me.nudTEMPOR2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTEMPOR2.Name = "nudTEMPOR2"
        Me.nudTEMPOR2.Size = New System.Drawing.Size(65, 21)
        Me.nudTEMPOR2.TabIndex = 4
        '
        'cboACIO2
        '
        Me.cboACIO2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboACIO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboACIO2.FormattingEnabled = True
        Me.cboACIO2.Location = New System.Drawing.Point(20, 11)
        Me.cboACIO2.Name = "cboACIO2"
        Me.cboACIO2.Size = New System.Drawing.Size(213, 21)
        Me.cboACIO2.TabIndex = 0
        '
        'tbpRELE3
        '
        Me.tbpRELE3.Controls.Add(Me.Label25)
        Me.tbpRELE3.Controls.Add(Me.cboESTADO_RELE)
        Me.tbpRELE3.Controls.Add(Me.Label9)
        Me.tbpRELE3.Controls.Add(Me.nudTEMPOR3)
        Me.tbpRELE3.Controls.Add(Me.cboRELE)
        Me.tbpRELE3.Location = New System.Drawing.Point(4, 22)
        Me.tbpRELE3.Name = "tbpRELE3"
        Me.tbpRELE3.Size = New System.Drawing.Size(249, 101)
        Me.tbpRELE3.TabIndex = 2
        Me.tbpRELE3.Text = "Rele"
        Me.tbpRELE3.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(17, 73)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(45, 13)
        Me.Label25.TabIndex = 53
        Me.Label25.Text = "Estado"
        '
        'cboESTADO_RELE
        '
        Me.cboESTADO_RELE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO_RELE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO_RELE.FormattingEnabled = True
        Me.cboESTADO_RELE.Location = New System.Drawing.Point(80, 65)
        Me.cboESTADO_RELE.Name = "cboESTADO_RELE"
        Me.cboESTADO_RELE.Size = New System.Drawing.Size(153, 21)
        Me.cboESTADO_RELE.TabIndex = 52
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(17, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "Tempo"
        '
        'nudTEMPOR3
        '
        Me.nudTEMPOR3.Enabled = False
        Me.nudTEMPOR3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEMPOR3.Location = New System.Drawing.Point(81, 38)
        Me.nudTEMPOR3.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTEMPOR3.Name = "nudTEMPOR3"
        Me.nudTEMPOR3.Size = New System.Drawing.Size(65, 21)
        Me.nudTEMPOR3.TabIndex = 3
        '
        'cboRELE
        '
        Me.cboRELE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRELE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboRELE.FormattingEnabled = True
        Me.cboRELE.Location = New System.Drawing.Point(20, 11)
        Me.cboRELE.Name = "cboRELE"
        Me.cboRELE.Size = New System.Drawing.Size(213, 21)
        Me.cboRELE.TabIndex = 0
        '
        'cboMIFARE
        '
        Me.cboMIFARE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMIFARE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboMIFARE.FormattingEnabled = True
        Me.cboMIFARE.Location = New System.Drawing.Point(456, 118)
        Me.cboMIFARE.Name = "cboMIFARE"
        Me.cboMIFARE.Size = New System.Drawing.Size(140, 21)
        Me.cboMIFARE.TabIndex = 5
        '
        'cboBARRAS
        '
        Me.cboBARRAS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBARRAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboBARRAS.FormattingEnabled = True
        Me.cboBARRAS.Location = New System.Drawing.Point(131, 145)
        Me.cboBARRAS.Name = "cboBARRAS"
        Me.cboBARRAS.Size = New System.Drawing.Size(140, 21)
        Me.cboBARRAS.TabIndex = 3
        '
        'cboPROXIMIDADE
        '
        Me.cboPROXIMIDADE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPROXIMIDADE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPROXIMIDADE.FormattingEnabled = True
        Me.cboPROXIMIDADE.Location = New System.Drawing.Point(131, 172)
        Me.cboPROXIMIDADE.Name = "cboPROXIMIDADE"
        Me.cboPROXIMIDADE.Size = New System.Drawing.Size(140, 21)
        Me.cboPROXIMIDADE.TabIndex = 4
        '
        'cboTECLADO
        '
        Me.cboTECLADO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTECLADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTECLADO.FormattingEnabled = True
        Me.cboTECLADO.Location = New System.Drawing.Point(131, 118)
        Me.cboTECLADO.Name = "cboTECLADO"
        Me.cboTECLADO.Size = New System.Drawing.Size(140, 21)
        Me.cboTECLADO.TabIndex = 2
        '
        'lblBIOMETRICO
        '
        Me.lblBIOMETRICO.AutoSize = True
        Me.lblBIOMETRICO.Location = New System.Drawing.Point(328, 126)
        Me.lblBIOMETRICO.Name = "lblBIOMETRICO"
        Me.lblBIOMETRICO.Size = New System.Drawing.Size(42, 13)
        Me.lblBIOMETRICO.TabIndex = 34
        Me.lblBIOMETRICO.Text = "Mifare"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(44, 153)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 13)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Cód. Barras"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(44, 180)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(78, 13)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Proximidade"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(44, 126)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 13)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "Teclado"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.iENTRADADADOS
        Me.PictureBox3.Location = New System.Drawing.Point(6, 76)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 23
        Me.PictureBox3.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(44, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(153, 18)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Entrada de Dados"
        '
        'tbpMENSAGENS
        '
        Me.tbpMENSAGENS.Controls.Add(Me.btnMSG_ENVIAR)
        Me.tbpMENSAGENS.Controls.Add(Me.btnMSG_RECEBER)
        Me.tbpMENSAGENS.Controls.Add(Me.TabControl1)
        Me.tbpMENSAGENS.Location = New System.Drawing.Point(4, 22)
        Me.tbpMENSAGENS.Name = "tbpMENSAGENS"
        Me.tbpMENSAGENS.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpMENSAGENS.Size = New System.Drawing.Size(675, 444)
        Me.tbpMENSAGENS.TabIndex = 6
        Me.tbpMENSAGENS.Text = "Mensagens Padrão"
        Me.tbpMENSAGENS.UseVisualStyleBackColor = True
        '
        'btnMSG_ENVIAR
        '
        Me.btnMSG_ENVIAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMSG_ENVIAR.Enabled = True
        Me.btnMSG_ENVIAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMSG_ENVIAR.Location = New System.Drawing.Point(461, 302)
        Me.btnMSG_ENVIAR.Name = "btnMSG_ENVIAR"
        Me.btnMSG_ENVIAR.Size = New System.Drawing.Size(84, 20)
        Me.btnMSG_ENVIAR.TabIndex = 6
        Me.btnMSG_ENVIAR.Text = "Enviar"
        Me.btnMSG_ENVIAR.UseVisualStyleBackColor = True
        '
        'btnMSG_RECEBER
        '
        Me.btnMSG_RECEBER.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMSG_RECEBER.Enabled = True
        Me.btnMSG_RECEBER.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMSG_RECEBER.Location = New System.Drawing.Point(551, 302)
        Me.btnMSG_RECEBER.Name = "btnMSG_RECEBER"
        Me.btnMSG_RECEBER.Size = New System.Drawing.Size(84, 20)
        Me.btnMSG_RECEBER.TabIndex = 7
        Me.btnMSG_RECEBER.Text = "Receber"
        Me.btnMSG_RECEBER.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tbpPADRAO)
        Me.TabControl1.Controls.Add(Me.tbpENTRADA)
        Me.TabControl1.Controls.Add(Me.tbpSAIDA)
        Me.TabControl1.Location = New System.Drawing.Point(28, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(611, 268)
        Me.TabControl1.TabIndex = 0
        '
        'tbpPADRAO
        '
        Me.tbpPADRAO.Controls.Add(Me.Panel1)
        Me.tbpPADRAO.Controls.Add(Me.cboMENSPADRAO)
        Me.tbpPADRAO.Controls.Add(Me.Label4)
        Me.tbpPADRAO.Controls.Add(Me.PictureBox16)
        Me.tbpPADRAO.Location = New System.Drawing.Point(4, 22)
        Me.tbpPADRAO.Name = "tbpPADRAO"
        Me.tbpPADRAO.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpPADRAO.Size = New System.Drawing.Size(603, 242)
        Me.tbpPADRAO.TabIndex = 0
        Me.tbpPADRAO.Text = "Padrão"
        Me.tbpPADRAO.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Controls.Add(Me.txtPADRAOLINHA2)
        Me.Panel1.Controls.Add(Me.txtPADRAOLINHA1)
        Me.Panel1.Location = New System.Drawing.Point(58, 69)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(172, 39)
        Me.Panel1.TabIndex = 45
        '
        'txtPADRAOLINHA2
        '
        Me.txtPADRAOLINHA2.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPADRAOLINHA2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPADRAOLINHA2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPADRAOLINHA2.Location = New System.Drawing.Point(3, 17)
        Me.txtPADRAOLINHA2.MaxLength = 16
        Me.txtPADRAOLINHA2.Name = "txtPADRAOLINHA2"
        Me.txtPADRAOLINHA2.Size = New System.Drawing.Size(166, 19)
        Me.txtPADRAOLINHA2.TabIndex = 46
        '
        'txtPADRAOLINHA1
        '
        Me.txtPADRAOLINHA1.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPADRAOLINHA1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPADRAOLINHA1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPADRAOLINHA1.Location = New System.Drawing.Point(3, 3)
        Me.txtPADRAOLINHA1.MaxLength = 16
        Me.txtPADRAOLINHA1.Name = "txtPADRAOLINHA1"
        Me.txtPADRAOLINHA1.Size = New System.Drawing.Size(166, 19)
        Me.txtPADRAOLINHA1.TabIndex = 45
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
        'tbpENTRADA
        '
        Me.tbpENTRADA.Controls.Add(Me.Panel2)
        Me.tbpENTRADA.Controls.Add(Me.Label30)
        Me.tbpENTRADA.Controls.Add(Me.nudMENSENTRADA)
        Me.tbpENTRADA.Controls.Add(Me.cboMENSENTRADA)
        Me.tbpENTRADA.Controls.Add(Me.Label36)
        Me.tbpENTRADA.Controls.Add(Me.PictureBox17)
        Me.tbpENTRADA.Location = New System.Drawing.Point(4, 22)
        Me.tbpENTRADA.Name = "tbpENTRADA"
        Me.tbpENTRADA.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpENTRADA.Size = New System.Drawing.Size(603, 242)
        Me.tbpENTRADA.TabIndex = 1
        Me.tbpENTRADA.Text = "Entrada"
        Me.tbpENTRADA.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Controls.Add(Me.txtENTRADALINHA2)
        Me.Panel2.Controls.Add(Me.txtENTRADALINHA1)
        Me.Panel2.Location = New System.Drawing.Point(58, 69)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(172, 39)
        Me.Panel2.TabIndex = 52
        '
        'txtENTRADALINHA2
        '
        Me.txtENTRADALINHA2.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtENTRADALINHA2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtENTRADALINHA2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtENTRADALINHA2.Location = New System.Drawing.Point(3, 17)
        Me.txtENTRADALINHA2.MaxLength = 16
        Me.txtENTRADALINHA2.Name = "txtENTRADALINHA2"
        Me.txtENTRADALINHA2.Size = New System.Drawing.Size(166, 19)
        Me.txtENTRADALINHA2.TabIndex = 53
        '
        'txtENTRADALINHA1
        '
        Me.txtENTRADALINHA1.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtENTRADALINHA1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtENTRADALINHA1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtENTRADALINHA1.Location = New System.Drawing.Point(3, 3)
        Me.txtENTRADALINHA1.MaxLength = 16
        Me.txtENTRADALINHA1.Name = "txtENTRADALINHA1"
        Me.txtENTRADALINHA1.Size = New System.Drawing.Size(166, 19)
        Me.txtENTRADALINHA1.TabIndex = 52
        '
        'Label30
        '
        Me.Label30.AutoSize = True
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
        Me.Label36.Location = New System.Drawing.Point(55, 16)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(37, 13)
        Me.Label36.TabIndex = 46
        Me.Label36.Text = "Estilo"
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
        Me.tbpSAIDA.Controls.Add(Me.Panel3)
        Me.tbpSAIDA.Controls.Add(Me.Label38)
        Me.tbpSAIDA.Controls.Add(Me.nudMENSSAIDA)
        Me.tbpSAIDA.Controls.Add(Me.cboMENSSAIDA)
        Me.tbpSAIDA.Controls.Add(Me.Label39)
        Me.tbpSAIDA.Controls.Add(Me.PictureBox19)
        Me.tbpSAIDA.Location = New System.Drawing.Point(4, 22)
        Me.tbpSAIDA.Name = "tbpSAIDA"
        Me.tbpSAIDA.Size = New System.Drawing.Size(603, 242)
        Me.tbpSAIDA.TabIndex = 2
        Me.tbpSAIDA.Text = "Saída"
        Me.tbpSAIDA.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Black
        Me.Panel3.Controls.Add(Me.txtSAIDALINHA2)
        Me.Panel3.Controls.Add(Me.txtSAIDALINHA1)
        Me.Panel3.Location = New System.Drawing.Point(58, 69)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(172, 39)
        Me.Panel3.TabIndex = 59
        '
        'txtSAIDALINHA2
        '
        Me.txtSAIDALINHA2.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtSAIDALINHA2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSAIDALINHA2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSAIDALINHA2.Location = New System.Drawing.Point(3, 17)
        Me.txtSAIDALINHA2.MaxLength = 16
        Me.txtSAIDALINHA2.Name = "txtSAIDALINHA2"
        Me.txtSAIDALINHA2.Size = New System.Drawing.Size(166, 19)
        Me.txtSAIDALINHA2.TabIndex = 60
        '
        'txtSAIDALINHA1
        '
        Me.txtSAIDALINHA1.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtSAIDALINHA1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSAIDALINHA1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSAIDALINHA1.Location = New System.Drawing.Point(3, 3)
        Me.txtSAIDALINHA1.MaxLength = 16
        Me.txtSAIDALINHA1.Name = "txtSAIDALINHA1"
        Me.txtSAIDALINHA1.Size = New System.Drawing.Size(166, 19)
        Me.txtSAIDALINHA1.TabIndex = 59
        '
        'Label38
        '
        Me.Label38.AutoSize = True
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
        Me.Label39.Location = New System.Drawing.Point(55, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(37, 13)
        Me.Label39.TabIndex = 53
        Me.Label39.Text = "Estilo"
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
        'tbpRECUPERAR_REGISTROS
        '
        Me.tbpRECUPERAR_REGISTROS.Controls.Add(Me.PictureBox4)
        Me.tbpRECUPERAR_REGISTROS.Controls.Add(Me.btnRECUPERAR_REGISTROS)
        Me.tbpRECUPERAR_REGISTROS.Controls.Add(Me.Label2)
        Me.tbpRECUPERAR_REGISTROS.Location = New System.Drawing.Point(4, 22)
        Me.tbpRECUPERAR_REGISTROS.Name = "tbpRECUPERAR_REGISTROS"
        Me.tbpRECUPERAR_REGISTROS.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRECUPERAR_REGISTROS.Size = New System.Drawing.Size(675, 444)
        Me.tbpRECUPERAR_REGISTROS.TabIndex = 7
        Me.tbpRECUPERAR_REGISTROS.Text = "Recuperar Registros"
        Me.tbpRECUPERAR_REGISTROS.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(19, 78)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(42, 46)
        Me.PictureBox4.TabIndex = 24
        Me.PictureBox4.TabStop = False
        '
        'btnRECUPERAR_REGISTROS
        '
        Me.btnRECUPERAR_REGISTROS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRECUPERAR_REGISTROS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRECUPERAR_REGISTROS.Location = New System.Drawing.Point(70, 168)
        Me.btnRECUPERAR_REGISTROS.Name = "btnRECUPERAR_REGISTROS"
        Me.btnRECUPERAR_REGISTROS.Size = New System.Drawing.Size(143, 20)
        Me.btnRECUPERAR_REGISTROS.TabIndex = 4
        Me.btnRECUPERAR_REGISTROS.Text = "Recuperar Registros"
        Me.btnRECUPERAR_REGISTROS.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(67, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(583, 49)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Este procedimento recupera os registros já coletados e os disponibiliza para cole" & _
            "ta novamente. Com isto a memória do equipamento ficará lotada e a coleta dos dado" & _
            "s precisa ser feita em seguida."
        '
        'tbpFIRMWARE
        '
        Me.tbpFIRMWARE.Controls.Add(Me.Label20)
        Me.tbpFIRMWARE.Controls.Add(Me.Label19)
        Me.tbpFIRMWARE.Controls.Add(Me.PictureBox7)
        Me.tbpFIRMWARE.Controls.Add(Me.Label17)
        Me.tbpFIRMWARE.Controls.Add(Me.lnkVERIFICAR_VERSAO)
        Me.tbpFIRMWARE.Controls.Add(Me.txtVERSAO_FIRM)
        Me.tbpFIRMWARE.Controls.Add(Me.Label16)
        Me.tbpFIRMWARE.Controls.Add(Me.PictureBox6)
        Me.tbpFIRMWARE.Controls.Add(Me.btnENVIAR_FIRMWARE)
        Me.tbpFIRMWARE.Controls.Add(Me.Label14)
        Me.tbpFIRMWARE.Location = New System.Drawing.Point(4, 22)
        Me.tbpFIRMWARE.Name = "tbpFIRMWARE"
        Me.tbpFIRMWARE.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpFIRMWARE.Size = New System.Drawing.Size(675, 444)
        Me.tbpFIRMWARE.TabIndex = 8
        Me.tbpFIRMWARE.Text = "Firmware"
        Me.tbpFIRMWARE.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(17, 105)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(245, 18)
        Me.Label20.TabIndex = 86
        Me.Label20.Text = "Verificar Versão de Firmware"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(17, 246)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(142, 18)
        Me.Label19.TabIndex = 85
        Me.Label19.Text = "Enviar Firmware"
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.iDIVERSOS
        Me.PictureBox7.Location = New System.Drawing.Point(20, 23)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 84
        Me.PictureBox7.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(55, 37)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(86, 18)
        Me.Label17.TabIndex = 83
        Me.Label17.Text = "Firmware"
        '
        'lnkVERIFICAR_VERSAO
        '
        Me.lnkVERIFICAR_VERSAO.AutoSize = True
        Me.lnkVERIFICAR_VERSAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkVERIFICAR_VERSAO.Location = New System.Drawing.Point(126, 181)
        Me.lnkVERIFICAR_VERSAO.Name = "lnkVERIFICAR_VERSAO"
        Me.lnkVERIFICAR_VERSAO.Size = New System.Drawing.Size(98, 13)
        Me.lnkVERIFICAR_VERSAO.TabIndex = 66
        Me.lnkVERIFICAR_VERSAO.TabStop = True
        Me.lnkVERIFICAR_VERSAO.Text = "Verificar versão"
        '
        'txtVERSAO_FIRM
        '
        Me.txtVERSAO_FIRM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtVERSAO_FIRM.Location = New System.Drawing.Point(124, 145)
        Me.txtVERSAO_FIRM.MaxLength = 5
        Me.txtVERSAO_FIRM.Name = "txtVERSAO_FIRM"
        Me.txtVERSAO_FIRM.ReadOnly = True
        Me.txtVERSAO_FIRM.Size = New System.Drawing.Size(132, 21)
        Me.txtVERSAO_FIRM.TabIndex = 64
        Me.txtVERSAO_FIRM.Text = "verificar versão"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(17, 153)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 13)
        Me.Label16.TabIndex = 65
        Me.Label16.Text = "Versão"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.iDIVERSOS
        Me.PictureBox6.Location = New System.Drawing.Point(20, 278)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(42, 46)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 27
        Me.PictureBox6.TabStop = False
        '
        'btnENVIAR_FIRMWARE
        '
        Me.btnENVIAR_FIRMWARE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnENVIAR_FIRMWARE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnENVIAR_FIRMWARE.Location = New System.Drawing.Point(71, 347)
        Me.btnENVIAR_FIRMWARE.Name = "btnENVIAR_FIRMWARE"
        Me.btnENVIAR_FIRMWARE.Size = New System.Drawing.Size(132, 20)
        Me.btnENVIAR_FIRMWARE.TabIndex = 26
        Me.btnENVIAR_FIRMWARE.Text = "Enviar firmware"
        Me.btnENVIAR_FIRMWARE.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(68, 286)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(558, 38)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Este procedimento atualiza a versão de firmware do equipamento. Com isto, todos os" & _
            " dados e configurações presentes na memória do mesmo serão perdidos."
        '
        'tbpBIOMETRIA
        '
        Me.tbpBIOMETRIA.Controls.Add(Me.txtBIO_QTD_USERS)
        Me.tbpBIOMETRIA.Controls.Add(Me.Label22)
        Me.tbpBIOMETRIA.Controls.Add(Me.lnkBIO_INFO_VERIFICAR)
        Me.tbpBIOMETRIA.Controls.Add(Me.txtBIO_TIPO)
        Me.tbpBIOMETRIA.Controls.Add(Me.Label21)
        Me.tbpBIOMETRIA.Controls.Add(Me.PictureBox12)
        Me.tbpBIOMETRIA.Controls.Add(Me.Label31)
        Me.tbpBIOMETRIA.Location = New System.Drawing.Point(4, 22)
        Me.tbpBIOMETRIA.Name = "tbpBIOMETRIA"
        Me.tbpBIOMETRIA.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpBIOMETRIA.Size = New System.Drawing.Size(675, 444)
        Me.tbpBIOMETRIA.TabIndex = 9
        Me.tbpBIOMETRIA.Text = "Biometria"
        Me.tbpBIOMETRIA.UseVisualStyleBackColor = True
        '
        'txtBIO_QTD_USERS
        '
        Me.txtBIO_QTD_USERS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtBIO_QTD_USERS.Location = New System.Drawing.Point(263, 141)
        Me.txtBIO_QTD_USERS.MaxLength = 5
        Me.txtBIO_QTD_USERS.Name = "txtBIO_QTD_USERS"
        Me.txtBIO_QTD_USERS.ReadOnly = True
        Me.txtBIO_QTD_USERS.Size = New System.Drawing.Size(148, 21)
        Me.txtBIO_QTD_USERS.TabIndex = 70
        Me.txtBIO_QTD_USERS.Text = "verificar informações"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(21, 149)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(215, 13)
        Me.Label22.TabIndex = 71
        Me.Label22.Text = "Quantidade de usuários cadastrados"
        '
        'lnkBIO_INFO_VERIFICAR
        '
        Me.lnkBIO_INFO_VERIFICAR.AutoSize = True
        Me.lnkBIO_INFO_VERIFICAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkBIO_INFO_VERIFICAR.Location = New System.Drawing.Point(260, 190)
        Me.lnkBIO_INFO_VERIFICAR.Name = "lnkBIO_INFO_VERIFICAR"
        Me.lnkBIO_INFO_VERIFICAR.Size = New System.Drawing.Size(205, 13)
        Me.lnkBIO_INFO_VERIFICAR.TabIndex = 69
        Me.lnkBIO_INFO_VERIFICAR.TabStop = True
        Me.lnkBIO_INFO_VERIFICAR.Text = "Verificar informações de biometria"
        '
        'txtBIO_TIPO
        '
        Me.txtBIO_TIPO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtBIO_TIPO.Location = New System.Drawing.Point(263, 114)
        Me.txtBIO_TIPO.MaxLength = 5
        Me.txtBIO_TIPO.Name = "txtBIO_TIPO"
        Me.txtBIO_TIPO.ReadOnly = True
        Me.txtBIO_TIPO.Size = New System.Drawing.Size(148, 21)
        Me.txtBIO_TIPO.TabIndex = 67
        Me.txtBIO_TIPO.Text = "verificar informações"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(21, 122)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(108, 13)
        Me.Label21.TabIndex = 68
        Me.Label21.Text = "Tipo de Biometria"
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = My.Resources.Resources.iDIGITAL
        Me.PictureBox12.Location = New System.Drawing.Point(24, 31)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox12.TabIndex = 39
        Me.PictureBox12.TabStop = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(62, 41)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(221, 18)
        Me.Label31.TabIndex = 38
        Me.Label31.Text = "Informações de Biometria"
        '
        'btnRECEBER
        '
        Me.btnRECEBER.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRECEBER.FlatAppearance.BorderSize = 0
        Me.btnRECEBER.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnRECEBER.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnRECEBER.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRECEBER.Image = My.Resources.Resources.receber
        Me.btnRECEBER.Location = New System.Drawing.Point(587, 11)
        Me.btnRECEBER.Name = "btnRECEBER"
        Me.btnRECEBER.Size = New System.Drawing.Size(104, 32)
        Me.btnRECEBER.TabIndex = 1
        Me.btnRECEBER.TabStop = False
        Me.btnRECEBER.Text = "Receber"
        Me.btnRECEBER.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRECEBER.UseVisualStyleBackColor = True
        '
        'btnENVIAR
        '
        Me.btnENVIAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnENVIAR.FlatAppearance.BorderSize = 0
        Me.btnENVIAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnENVIAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnENVIAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnENVIAR.Image = My.Resources.Resources.enviar
        Me.btnENVIAR.Location = New System.Drawing.Point(477, 11)
        Me.btnENVIAR.Name = "btnENVIAR"
        Me.btnENVIAR.Size = New System.Drawing.Size(104, 32)
        Me.btnENVIAR.TabIndex = 2
        Me.btnENVIAR.TabStop = False
        Me.btnENVIAR.Text = "Enviar"
        Me.btnENVIAR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnENVIAR.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(50, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(260, 18)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Configurações do Equipamento"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.iEQUIPS
        Me.PictureBox2.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(110, 529)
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
        Me.btnCONCLUIR.Location = New System.Drawing.Point(20, 529)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 3
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'pnlPROCESSANDO
        '
        Me.pnlPROCESSANDO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlPROCESSANDO.Controls.Add(Me.prbPROC)
        Me.pnlPROCESSANDO.Controls.Add(Me.lblPROC_AVISO)
        Me.pnlPROCESSANDO.Location = New System.Drawing.Point(327, 536)
        Me.pnlPROCESSANDO.Name = "pnlPROCESSANDO"
        Me.pnlPROCESSANDO.Size = New System.Drawing.Size(305, 92)
        Me.pnlPROCESSANDO.TabIndex = 77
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
        'cmdABRIR
        '
        Me.cmdABRIR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdABRIR.FlatAppearance.BorderSize = 0
        Me.cmdABRIR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cmdABRIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cmdABRIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdABRIR.Image = My.Resources.Resources.abrir
        Me.cmdABRIR.Location = New System.Drawing.Point(367, 11)
        Me.cmdABRIR.Name = "cmdABRIR"
        Me.cmdABRIR.Size = New System.Drawing.Size(104, 32)
        Me.cmdABRIR.TabIndex = 78
        Me.cmdABRIR.TabStop = False
        Me.cmdABRIR.Text = "Abrir"
        Me.cmdABRIR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdABRIR.UseVisualStyleBackColor = True
        '
        'pnlCOPIAR_ABRIR
        '
        Me.pnlCOPIAR_ABRIR.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.btnCOPIAR_OK)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.btnCOPIAR_CANC)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.Label10)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.cboEQUIPAMENTO)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.Label5)
        Me.pnlCOPIAR_ABRIR.Location = New System.Drawing.Point(647, 536)
        Me.pnlCOPIAR_ABRIR.Name = "pnlCOPIAR_ABRIR"
        Me.pnlCOPIAR_ABRIR.Size = New System.Drawing.Size(325, 127)
        Me.pnlCOPIAR_ABRIR.TabIndex = 79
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
        'frmMCANET_CONFIG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(702, 561)
        Me.Controls.Add(Me.pnlCOPIAR_ABRIR)
        Me.Controls.Add(Me.pnlPROCESSANDO)
        Me.Controls.Add(Me.cmdABRIR)
        Me.Controls.Add(Me.btnENVIAR)
        Me.Controls.Add(Me.btnRECEBER)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.tbcGERAL)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMCANET_CONFIG"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurações do Equipamento"
        Me.tbcGERAL.ResumeLayout(False)
        Me.tbpPERIFERICOS.ResumeLayout(False)
        Me.tbpPERIFERICOS.PerformLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcSENSORES.ResumeLayout(False)
        Me.tbpSENSOR1.ResumeLayout(False)
        Me.tbpSENSOR1.PerformLayout()
        Me.tbpSENSOR2.ResumeLayout(False)
        Me.tbpSENSOR2.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcRELE.ResumeLayout(False)
        Me.tbpRELE1.ResumeLayout(False)
        Me.tbpRELE1.PerformLayout()
        CType(Me.nudTEMPOR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpRELE2.ResumeLayout(False)
        Me.tbpRELE2.PerformLayout()
        CType(Me.nudTEMPOR2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpRELE3.ResumeLayout(False)
        Me.tbpRELE3.PerformLayout()
        CType(Me.nudTEMPOR3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpMENSAGENS.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tbpPADRAO.ResumeLayout(False)
        Me.tbpPADRAO.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpENTRADA.ResumeLayout(False)
        Me.tbpENTRADA.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.nudMENSENTRADA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpSAIDA.ResumeLayout(False)
        Me.tbpSAIDA.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.nudMENSSAIDA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpRECUPERAR_REGISTROS.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpFIRMWARE.ResumeLayout(False)
        Me.tbpFIRMWARE.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpBIOMETRIA.ResumeLayout(False)
        Me.tbpBIOMETRIA.PerformLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPROCESSANDO.ResumeLayout(False)
        Me.pnlCOPIAR_ABRIR.ResumeLayout(False)
        Me.pnlCOPIAR_ABRIR.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
