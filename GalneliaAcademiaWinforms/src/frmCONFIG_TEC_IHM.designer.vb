<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCONFIG_TEC_IHM
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCONFIG_TEC_IHM))
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnEnviarConfig = New Galnelia.ControlsNet.secBOTAO()
        Me.btnFechar = New Galnelia.ControlsNet.secBOTAO()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnENVIAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.pnlCOPIAR_ABRIR = New Galnelia.ControlsNet.secPANEL()
        Me.btnCOPIAR_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCOPIAR_CANC = New Galnelia.ControlsNet.secBOTAO()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboEQUIPAMENTO = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.btnABRIR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cboSENTIDO_LEITOR_PROX_2 = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.chkHAB_SENSOR_COFRE = New System.Windows.Forms.CheckBox()
        Me.chkHAB_LEITOR_PROXI_2 = New System.Windows.Forms.CheckBox()
        Me.cboBRACO_LIBERADO = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.numTEMPO_AGUARDO_RESPOSTA = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkHAB_COFRE_BURRO = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboBIO_ON_MODO = New System.Windows.Forms.ComboBox()
        Me.chkBIO_ONLINE = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.nudTEMPO_FECHADURA_ABERTA = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboMODELO_FECHADURA = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboPortaSecundaria = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboPortaPrincipal = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboPLACA = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudURNA = New System.Windows.Forms.NumericUpDown()
        Me.chkUrna = New System.Windows.Forms.CheckBox()
        Me.chkSemSenha = New System.Windows.Forms.CheckBox()
        Me.cboSentidoBiometria = New System.Windows.Forms.ComboBox()
        Me.chkInvertida = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.numTempoAcessoOff = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboSentidoTeclado = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboSentidoProximidade = New System.Windows.Forms.ComboBox()
        Me.cboPadraoBarras = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboMemoriaCheia = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboSentidoBarras = New System.Windows.Forms.ComboBox()
        Me.lblMEMORIA_CHEIA = New System.Windows.Forms.Label()
        Me.cboSemConexao = New System.Windows.Forms.ComboBox()
        Me.numNumeroDigitos = New System.Windows.Forms.NumericUpDown()
        Me.lblCAIR_CONEXAO = New System.Windows.Forms.Label()
        Me.txtMSG2 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtMSG1 = New System.Windows.Forms.TextBox()
        Me.txtSenha = New System.Windows.Forms.MaskedTextBox()
        Me.pnlPROCESSANDO = New Galnelia.ControlsNet.secPANEL()
        Me.prbPROC = New System.Windows.Forms.ProgressBar()
        Me.lblPROC_AVISO = New System.Windows.Forms.Label()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCOPIAR_ABRIR.SuspendLayout()
        Me.SecPANEL1.SuspendLayout()
        CType(Me.numTEMPO_AGUARDO_RESPOSTA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTEMPO_FECHADURA_ABERTA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudURNA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTempoAcessoOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNumeroDigitos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPROCESSANDO.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.iEQUIPS
        Me.PictureBox2.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 162
        Me.PictureBox2.TabStop = False
        '
        'btnEnviarConfig
        '
        Me.btnEnviarConfig.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEnviarConfig.Location = New System.Drawing.Point(12, 555)
        Me.btnEnviarConfig.Name = "btnEnviarConfig"
        Me.btnEnviarConfig.Size = New System.Drawing.Size(84, 20)
        Me.btnEnviarConfig.TabIndex = 4
        Me.btnEnviarConfig.Text = "Concluir"
        Me.btnEnviarConfig.UseVisualStyleBackColor = True
        '
        'btnFechar
        '
        Me.btnFechar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFechar.Location = New System.Drawing.Point(102, 555)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(84, 20)
        Me.btnFechar.TabIndex = 5
        Me.btnFechar.Text = "Cancelar"
        Me.btnFechar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(50, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(260, 18)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Configurações do Equipamento"
        '
        'btnENVIAR
        '
        Me.btnENVIAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnENVIAR.FlatAppearance.BorderSize = 0
        Me.btnENVIAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnENVIAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnENVIAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnENVIAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnENVIAR.Image = My.Resources.Resources.enviar
        Me.btnENVIAR.Location = New System.Drawing.Point(639, 12)
        Me.btnENVIAR.Name = "btnENVIAR"
        Me.btnENVIAR.Size = New System.Drawing.Size(104, 32)
        Me.btnENVIAR.TabIndex = 2
        Me.btnENVIAR.TabStop = False
        Me.btnENVIAR.Text = "Enviar"
        Me.btnENVIAR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnENVIAR.UseVisualStyleBackColor = True
        '
        'pnlCOPIAR_ABRIR
        '
        Me.pnlCOPIAR_ABRIR.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.btnCOPIAR_OK)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.btnCOPIAR_CANC)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.Label21)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.cboEQUIPAMENTO)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.Label22)
        Me.pnlCOPIAR_ABRIR.Location = New System.Drawing.Point(739, 555)
        Me.pnlCOPIAR_ABRIR.Name = "pnlCOPIAR_ABRIR"
        Me.pnlCOPIAR_ABRIR.Size = New System.Drawing.Size(343, 127)
        Me.pnlCOPIAR_ABRIR.TabIndex = 168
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
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(22, 40)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(81, 13)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "Equipamento"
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
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(3, 12)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(299, 22)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "Abrir configurações de outro equipamento"
        '
        'btnABRIR
        '
        Me.btnABRIR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnABRIR.FlatAppearance.BorderSize = 0
        Me.btnABRIR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnABRIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnABRIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABRIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnABRIR.Image = My.Resources.Resources.abrir
        Me.btnABRIR.Location = New System.Drawing.Point(529, 12)
        Me.btnABRIR.Name = "btnABRIR"
        Me.btnABRIR.Size = New System.Drawing.Size(104, 32)
        Me.btnABRIR.TabIndex = 1
        Me.btnABRIR.TabStop = False
        Me.btnABRIR.Text = "Abrir"
        Me.btnABRIR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnABRIR.UseVisualStyleBackColor = True
        '
        'SecPANEL1
        '
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.Label25)
        Me.SecPANEL1.Controls.Add(Me.cboSENTIDO_LEITOR_PROX_2)
        Me.SecPANEL1.Controls.Add(Me.Label24)
        Me.SecPANEL1.Controls.Add(Me.chkHAB_SENSOR_COFRE)
        Me.SecPANEL1.Controls.Add(Me.chkHAB_LEITOR_PROXI_2)
        Me.SecPANEL1.Controls.Add(Me.cboBRACO_LIBERADO)
        Me.SecPANEL1.Controls.Add(Me.Label23)
        Me.SecPANEL1.Controls.Add(Me.numTEMPO_AGUARDO_RESPOSTA)
        Me.SecPANEL1.Controls.Add(Me.Label17)
        Me.SecPANEL1.Controls.Add(Me.chkHAB_COFRE_BURRO)
        Me.SecPANEL1.Controls.Add(Me.Label13)
        Me.SecPANEL1.Controls.Add(Me.cboBIO_ON_MODO)
        Me.SecPANEL1.Controls.Add(Me.chkBIO_ONLINE)
        Me.SecPANEL1.Controls.Add(Me.Label20)
        Me.SecPANEL1.Controls.Add(Me.nudTEMPO_FECHADURA_ABERTA)
        Me.SecPANEL1.Controls.Add(Me.Label19)
        Me.SecPANEL1.Controls.Add(Me.Label14)
        Me.SecPANEL1.Controls.Add(Me.cboMODELO_FECHADURA)
        Me.SecPANEL1.Controls.Add(Me.Label28)
        Me.SecPANEL1.Controls.Add(Me.Label9)
        Me.SecPANEL1.Controls.Add(Me.cboPortaSecundaria)
        Me.SecPANEL1.Controls.Add(Me.Label8)
        Me.SecPANEL1.Controls.Add(Me.cboPortaPrincipal)
        Me.SecPANEL1.Controls.Add(Me.Label6)
        Me.SecPANEL1.Controls.Add(Me.cboPLACA)
        Me.SecPANEL1.Controls.Add(Me.Label3)
        Me.SecPANEL1.Controls.Add(Me.nudURNA)
        Me.SecPANEL1.Controls.Add(Me.chkUrna)
        Me.SecPANEL1.Controls.Add(Me.chkSemSenha)
        Me.SecPANEL1.Controls.Add(Me.cboSentidoBiometria)
        Me.SecPANEL1.Controls.Add(Me.chkInvertida)
        Me.SecPANEL1.Controls.Add(Me.Label4)
        Me.SecPANEL1.Controls.Add(Me.numTempoAcessoOff)
        Me.SecPANEL1.Controls.Add(Me.Label7)
        Me.SecPANEL1.Controls.Add(Me.Label10)
        Me.SecPANEL1.Controls.Add(Me.cboSentidoTeclado)
        Me.SecPANEL1.Controls.Add(Me.Label18)
        Me.SecPANEL1.Controls.Add(Me.cboSentidoProximidade)
        Me.SecPANEL1.Controls.Add(Me.cboPadraoBarras)
        Me.SecPANEL1.Controls.Add(Me.Label1)
        Me.SecPANEL1.Controls.Add(Me.cboMemoriaCheia)
        Me.SecPANEL1.Controls.Add(Me.Label5)
        Me.SecPANEL1.Controls.Add(Me.Label11)
        Me.SecPANEL1.Controls.Add(Me.cboSentidoBarras)
        Me.SecPANEL1.Controls.Add(Me.lblMEMORIA_CHEIA)
        Me.SecPANEL1.Controls.Add(Me.cboSemConexao)
        Me.SecPANEL1.Controls.Add(Me.numNumeroDigitos)
        Me.SecPANEL1.Controls.Add(Me.lblCAIR_CONEXAO)
        Me.SecPANEL1.Controls.Add(Me.txtMSG2)
        Me.SecPANEL1.Controls.Add(Me.Label15)
        Me.SecPANEL1.Controls.Add(Me.Label12)
        Me.SecPANEL1.Controls.Add(Me.Label16)
        Me.SecPANEL1.Controls.Add(Me.txtMSG1)
        Me.SecPANEL1.Controls.Add(Me.txtSenha)
        Me.SecPANEL1.Location = New System.Drawing.Point(12, 52)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(731, 495)
        Me.SecPANEL1.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(411, 263)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(50, 13)
        Me.Label25.TabIndex = 47
        Me.Label25.Text = "Sentido"
        '
        'cboSENTIDO_LEITOR_PROX_2
        '
        Me.cboSENTIDO_LEITOR_PROX_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSENTIDO_LEITOR_PROX_2.Enabled = False
        Me.cboSENTIDO_LEITOR_PROX_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSENTIDO_LEITOR_PROX_2.FormattingEnabled = True
        Me.cboSENTIDO_LEITOR_PROX_2.Location = New System.Drawing.Point(467, 255)
        Me.cboSENTIDO_LEITOR_PROX_2.Name = "cboSENTIDO_LEITOR_PROX_2"
        Me.cboSENTIDO_LEITOR_PROX_2.Size = New System.Drawing.Size(121, 21)
        Me.cboSENTIDO_LEITOR_PROX_2.TabIndex = 48
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(387, 207)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(143, 13)
        Me.Label24.TabIndex = 44
        Me.Label24.Text = "Manter o braço liberado"
        '
        'chkHAB_SENSOR_COFRE
        '
        Me.chkHAB_SENSOR_COFRE.AutoSize = True
        Me.chkHAB_SENSOR_COFRE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkHAB_SENSOR_COFRE.Location = New System.Drawing.Point(414, 315)
        Me.chkHAB_SENSOR_COFRE.Name = "chkHAB_SENSOR_COFRE"
        Me.chkHAB_SENSOR_COFRE.Size = New System.Drawing.Size(166, 17)
        Me.chkHAB_SENSOR_COFRE.TabIndex = 52
        Me.chkHAB_SENSOR_COFRE.Text = "Habilitar sensor do cofre"
        Me.chkHAB_SENSOR_COFRE.UseVisualStyleBackColor = True
        '
        'chkHAB_LEITOR_PROXI_2
        '
        Me.chkHAB_LEITOR_PROXI_2.AutoSize = True
        Me.chkHAB_LEITOR_PROXI_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkHAB_LEITOR_PROXI_2.Location = New System.Drawing.Point(390, 230)
        Me.chkHAB_LEITOR_PROXI_2.Name = "chkHAB_LEITOR_PROXI_2"
        Me.chkHAB_LEITOR_PROXI_2.Size = New System.Drawing.Size(210, 17)
        Me.chkHAB_LEITOR_PROXI_2.TabIndex = 46
        Me.chkHAB_LEITOR_PROXI_2.Text = "Habilitar leitor de proximidade 2"
        Me.chkHAB_LEITOR_PROXI_2.UseVisualStyleBackColor = True
        '
        'cboBRACO_LIBERADO
        '
        Me.cboBRACO_LIBERADO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBRACO_LIBERADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboBRACO_LIBERADO.FormattingEnabled = True
        Me.cboBRACO_LIBERADO.Location = New System.Drawing.Point(573, 201)
        Me.cboBRACO_LIBERADO.Name = "cboBRACO_LIBERADO"
        Me.cboBRACO_LIBERADO.Size = New System.Drawing.Size(135, 21)
        Me.cboBRACO_LIBERADO.TabIndex = 45
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(624, 181)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(61, 13)
        Me.Label23.TabIndex = 43
        Me.Label23.Text = "segundos"
        '
        'numTEMPO_AGUARDO_RESPOSTA
        '
        Me.numTEMPO_AGUARDO_RESPOSTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.numTEMPO_AGUARDO_RESPOSTA.Location = New System.Drawing.Point(574, 173)
        Me.numTEMPO_AGUARDO_RESPOSTA.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numTEMPO_AGUARDO_RESPOSTA.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTEMPO_AGUARDO_RESPOSTA.Name = "numTEMPO_AGUARDO_RESPOSTA"
        Me.numTEMPO_AGUARDO_RESPOSTA.Size = New System.Drawing.Size(44, 21)
        Me.numTEMPO_AGUARDO_RESPOSTA.TabIndex = 42
        Me.numTEMPO_AGUARDO_RESPOSTA.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(387, 181)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(186, 13)
        Me.Label17.TabIndex = 41
        Me.Label17.Text = "Tempo de aguardo de resposta"
        '
        'chkHAB_COFRE_BURRO
        '
        Me.chkHAB_COFRE_BURRO.AutoSize = True
        Me.chkHAB_COFRE_BURRO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkHAB_COFRE_BURRO.Location = New System.Drawing.Point(390, 338)
        Me.chkHAB_COFRE_BURRO.Name = "chkHAB_COFRE_BURRO"
        Me.chkHAB_COFRE_BURRO.Size = New System.Drawing.Size(141, 17)
        Me.chkHAB_COFRE_BURRO.TabIndex = 53
        Me.chkHAB_COFRE_BURRO.Text = "Habilitar cofre burro"
        Me.chkHAB_COFRE_BURRO.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(411, 152)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 13)
        Me.Label13.TabIndex = 39
        Me.Label13.Text = "Modo"
        '
        'cboBIO_ON_MODO
        '
        Me.cboBIO_ON_MODO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBIO_ON_MODO.Enabled = False
        Me.cboBIO_ON_MODO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboBIO_ON_MODO.FormattingEnabled = True
        Me.cboBIO_ON_MODO.Items.AddRange(New Object() {"1:N", "1:1"})
        Me.cboBIO_ON_MODO.Location = New System.Drawing.Point(453, 144)
        Me.cboBIO_ON_MODO.Name = "cboBIO_ON_MODO"
        Me.cboBIO_ON_MODO.Size = New System.Drawing.Size(77, 21)
        Me.cboBIO_ON_MODO.TabIndex = 40
        '
        'chkBIO_ONLINE
        '
        Me.chkBIO_ONLINE.AutoSize = True
        Me.chkBIO_ONLINE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkBIO_ONLINE.Location = New System.Drawing.Point(390, 119)
        Me.chkBIO_ONLINE.Name = "chkBIO_ONLINE"
        Me.chkBIO_ONLINE.Size = New System.Drawing.Size(216, 17)
        Me.chkBIO_ONLINE.TabIndex = 38
        Me.chkBIO_ONLINE.Text = "Verificar digitais usando software"
        Me.chkBIO_ONLINE.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(251, 465)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(61, 13)
        Me.Label20.TabIndex = 32
        Me.Label20.Text = "segundos"
        '
        'nudTEMPO_FECHADURA_ABERTA
        '
        Me.nudTEMPO_FECHADURA_ABERTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEMPO_FECHADURA_ABERTA.Location = New System.Drawing.Point(201, 457)
        Me.nudTEMPO_FECHADURA_ABERTA.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudTEMPO_FECHADURA_ABERTA.Name = "nudTEMPO_FECHADURA_ABERTA"
        Me.nudTEMPO_FECHADURA_ABERTA.Size = New System.Drawing.Size(44, 21)
        Me.nudTEMPO_FECHADURA_ABERTA.TabIndex = 31
        Me.nudTEMPO_FECHADURA_ABERTA.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(18, 464)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(122, 13)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "Tempo Porta Aberta"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(18, 436)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(128, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Modelo de Fechadura"
        '
        'cboMODELO_FECHADURA
        '
        Me.cboMODELO_FECHADURA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMODELO_FECHADURA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboMODELO_FECHADURA.FormattingEnabled = True
        Me.cboMODELO_FECHADURA.Items.AddRange(New Object() {"Eletromagnética", "Eletromecânica"})
        Me.cboMODELO_FECHADURA.Location = New System.Drawing.Point(201, 428)
        Me.cboMODELO_FECHADURA.Name = "cboMODELO_FECHADURA"
        Me.cboMODELO_FECHADURA.Size = New System.Drawing.Size(136, 21)
        Me.cboMODELO_FECHADURA.TabIndex = 29
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(16, 350)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(158, 13)
        Me.Label28.TabIndex = 23
        Me.Label28.Text = "Opções para fechadura"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(18, 409)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(149, 13)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Sensor Porta Secundária"
        '
        'cboPortaSecundaria
        '
        Me.cboPortaSecundaria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPortaSecundaria.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPortaSecundaria.FormattingEnabled = True
        Me.cboPortaSecundaria.Items.AddRange(New Object() {"Desativado", "Ativado"})
        Me.cboPortaSecundaria.Location = New System.Drawing.Point(201, 401)
        Me.cboPortaSecundaria.Name = "cboPortaSecundaria"
        Me.cboPortaSecundaria.Size = New System.Drawing.Size(136, 21)
        Me.cboPortaSecundaria.TabIndex = 27
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(18, 382)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(133, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Sensor Porta Principal"
        '
        'cboPortaPrincipal
        '
        Me.cboPortaPrincipal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPortaPrincipal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPortaPrincipal.FormattingEnabled = True
        Me.cboPortaPrincipal.Items.AddRange(New Object() {"Desativado", "Ativado"})
        Me.cboPortaPrincipal.Location = New System.Drawing.Point(201, 374)
        Me.cboPortaPrincipal.Name = "cboPortaPrincipal"
        Me.cboPortaPrincipal.Size = New System.Drawing.Size(136, 21)
        Me.cboPortaPrincipal.TabIndex = 25
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(18, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(127, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Tipo de equipamento"
        '
        'cboPLACA
        '
        Me.cboPLACA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPLACA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPLACA.FormattingEnabled = True
        Me.cboPLACA.Items.AddRange(New Object() {"Catraca IHM", "Fechadura IHM"})
        Me.cboPLACA.Location = New System.Drawing.Point(153, 27)
        Me.cboPLACA.Name = "cboPLACA"
        Me.cboPLACA.Size = New System.Drawing.Size(186, 21)
        Me.cboPLACA.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(624, 294)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "segundos"
        '
        'nudURNA
        '
        Me.nudURNA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudURNA.Location = New System.Drawing.Point(573, 288)
        Me.nudURNA.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudURNA.Name = "nudURNA"
        Me.nudURNA.Size = New System.Drawing.Size(44, 21)
        Me.nudURNA.TabIndex = 50
        Me.nudURNA.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'chkUrna
        '
        Me.chkUrna.AutoSize = True
        Me.chkUrna.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkUrna.Location = New System.Drawing.Point(390, 292)
        Me.chkUrna.Name = "chkUrna"
        Me.chkUrna.Size = New System.Drawing.Size(149, 17)
        Me.chkUrna.TabIndex = 49
        Me.chkUrna.Text = "Habilitar cofre coletor"
        Me.chkUrna.UseVisualStyleBackColor = True
        '
        'chkSemSenha
        '
        Me.chkSemSenha.AutoSize = True
        Me.chkSemSenha.Checked = True
        Me.chkSemSenha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSemSenha.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkSemSenha.Location = New System.Drawing.Point(271, 260)
        Me.chkSemSenha.Name = "chkSemSenha"
        Me.chkSemSenha.Size = New System.Drawing.Size(90, 17)
        Me.chkSemSenha.TabIndex = 18
        Me.chkSemSenha.Text = "Sem senha"
        Me.chkSemSenha.UseVisualStyleBackColor = True
        '
        'cboSentidoBiometria
        '
        Me.cboSentidoBiometria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSentidoBiometria.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSentidoBiometria.FormattingEnabled = True
        Me.cboSentidoBiometria.Location = New System.Drawing.Point(153, 115)
        Me.cboSentidoBiometria.Name = "cboSentidoBiometria"
        Me.cboSentidoBiometria.Size = New System.Drawing.Size(186, 21)
        Me.cboSentidoBiometria.TabIndex = 7
        '
        'chkInvertida
        '
        Me.chkInvertida.AutoSize = True
        Me.chkInvertida.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkInvertida.Location = New System.Drawing.Point(390, 90)
        Me.chkInvertida.Name = "chkInvertida"
        Me.chkInvertida.Size = New System.Drawing.Size(198, 17)
        Me.chkInvertida.TabIndex = 37
        Me.chkInvertida.Text = "Catraca com sentido invertido"
        Me.chkInvertida.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(18, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Teclado"
        '
        'numTempoAcessoOff
        '
        Me.numTempoAcessoOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.numTempoAcessoOff.Location = New System.Drawing.Point(222, 227)
        Me.numTempoAcessoOff.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numTempoAcessoOff.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTempoAcessoOff.Name = "numTempoAcessoOff"
        Me.numTempoAcessoOff.Size = New System.Drawing.Size(44, 21)
        Me.numTempoAcessoOff.TabIndex = 15
        Me.numTempoAcessoOff.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(18, 123)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Biometria"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(387, 35)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(169, 13)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Padrão do Código de Barras"
        '
        'cboSentidoTeclado
        '
        Me.cboSentidoTeclado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSentidoTeclado.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSentidoTeclado.FormattingEnabled = True
        Me.cboSentidoTeclado.Location = New System.Drawing.Point(153, 57)
        Me.cboSentidoTeclado.Name = "cboSentidoTeclado"
        Me.cboSentidoTeclado.Size = New System.Drawing.Size(186, 21)
        Me.cboSentidoTeclado.TabIndex = 3
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(18, 235)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(170, 13)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "Tempo de acesso em Offline"
        '
        'cboSentidoProximidade
        '
        Me.cboSentidoProximidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSentidoProximidade.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSentidoProximidade.FormattingEnabled = True
        Me.cboSentidoProximidade.Location = New System.Drawing.Point(153, 142)
        Me.cboSentidoProximidade.Name = "cboSentidoProximidade"
        Me.cboSentidoProximidade.Size = New System.Drawing.Size(186, 21)
        Me.cboSentidoProximidade.TabIndex = 9
        '
        'cboPadraoBarras
        '
        Me.cboPadraoBarras.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPadraoBarras.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPadraoBarras.FormattingEnabled = True
        Me.cboPadraoBarras.Items.AddRange(New Object() {"3 de 10", "2 de 5"})
        Me.cboPadraoBarras.Location = New System.Drawing.Point(574, 27)
        Me.cboPadraoBarras.Name = "cboPadraoBarras"
        Me.cboPadraoBarras.Size = New System.Drawing.Size(134, 21)
        Me.cboPadraoBarras.TabIndex = 34
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(18, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Barras"
        '
        'cboMemoriaCheia
        '
        Me.cboMemoriaCheia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMemoriaCheia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboMemoriaCheia.FormattingEnabled = True
        Me.cboMemoriaCheia.Items.AddRange(New Object() {"Equipamento destravado", "Equipamento travado"})
        Me.cboMemoriaCheia.Location = New System.Drawing.Point(153, 171)
        Me.cboMemoriaCheia.Name = "cboMemoriaCheia"
        Me.cboMemoriaCheia.Size = New System.Drawing.Size(186, 21)
        Me.cboMemoriaCheia.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(18, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Proximidade"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(387, 62)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(131, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Quantidade de dígitos"
        '
        'cboSentidoBarras
        '
        Me.cboSentidoBarras.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSentidoBarras.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSentidoBarras.FormattingEnabled = True
        Me.cboSentidoBarras.Location = New System.Drawing.Point(153, 86)
        Me.cboSentidoBarras.Name = "cboSentidoBarras"
        Me.cboSentidoBarras.Size = New System.Drawing.Size(186, 21)
        Me.cboSentidoBarras.TabIndex = 5
        '
        'lblMEMORIA_CHEIA
        '
        Me.lblMEMORIA_CHEIA.AutoSize = True
        Me.lblMEMORIA_CHEIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblMEMORIA_CHEIA.Location = New System.Drawing.Point(18, 179)
        Me.lblMEMORIA_CHEIA.Name = "lblMEMORIA_CHEIA"
        Me.lblMEMORIA_CHEIA.Size = New System.Drawing.Size(90, 13)
        Me.lblMEMORIA_CHEIA.TabIndex = 10
        Me.lblMEMORIA_CHEIA.Text = "Memória cheia"
        '
        'cboSemConexao
        '
        Me.cboSemConexao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSemConexao.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSemConexao.FormattingEnabled = True
        Me.cboSemConexao.Items.AddRange(New Object() {"Equipamento destravado", "Equipamento travado"})
        Me.cboSemConexao.Location = New System.Drawing.Point(153, 200)
        Me.cboSemConexao.Name = "cboSemConexao"
        Me.cboSemConexao.Size = New System.Drawing.Size(186, 21)
        Me.cboSemConexao.TabIndex = 13
        '
        'numNumeroDigitos
        '
        Me.numNumeroDigitos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.numNumeroDigitos.Location = New System.Drawing.Point(574, 54)
        Me.numNumeroDigitos.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.numNumeroDigitos.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numNumeroDigitos.Name = "numNumeroDigitos"
        Me.numNumeroDigitos.Size = New System.Drawing.Size(43, 21)
        Me.numNumeroDigitos.TabIndex = 36
        Me.numNumeroDigitos.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'lblCAIR_CONEXAO
        '
        Me.lblCAIR_CONEXAO.AutoSize = True
        Me.lblCAIR_CONEXAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblCAIR_CONEXAO.Location = New System.Drawing.Point(18, 208)
        Me.lblCAIR_CONEXAO.Name = "lblCAIR_CONEXAO"
        Me.lblCAIR_CONEXAO.Size = New System.Drawing.Size(99, 13)
        Me.lblCAIR_CONEXAO.TabIndex = 12
        Me.lblCAIR_CONEXAO.Text = "Ao cair conexão"
        '
        'txtMSG2
        '
        Me.txtMSG2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMSG2.Location = New System.Drawing.Point(222, 309)
        Me.txtMSG2.MaxLength = 16
        Me.txtMSG2.Name = "txtMSG2"
        Me.txtMSG2.Size = New System.Drawing.Size(117, 21)
        Me.txtMSG2.TabIndex = 22
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(18, 288)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(163, 13)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "Mensagem virada (Linha 1)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(18, 261)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(139, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Senha do equipamento"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(18, 317)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(163, 13)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "Mensagem virada (Linha 2)"
        '
        'txtMSG1
        '
        Me.txtMSG1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMSG1.Location = New System.Drawing.Point(222, 280)
        Me.txtMSG1.MaxLength = 16
        Me.txtMSG1.Name = "txtMSG1"
        Me.txtMSG1.Size = New System.Drawing.Size(117, 21)
        Me.txtMSG1.TabIndex = 20
        '
        'txtSenha
        '
        Me.txtSenha.Enabled = False
        Me.txtSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSenha.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSenha.Location = New System.Drawing.Point(222, 254)
        Me.txtSenha.Mask = "######"
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenha.Size = New System.Drawing.Size(43, 20)
        Me.txtSenha.TabIndex = 17
        Me.txtSenha.Text = "000000"
        '
        'pnlPROCESSANDO
        '
        Me.pnlPROCESSANDO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlPROCESSANDO.Controls.Add(Me.prbPROC)
        Me.pnlPROCESSANDO.Controls.Add(Me.lblPROC_AVISO)
        Me.pnlPROCESSANDO.Location = New System.Drawing.Point(723, 567)
        Me.pnlPROCESSANDO.Name = "pnlPROCESSANDO"
        Me.pnlPROCESSANDO.Size = New System.Drawing.Size(305, 92)
        Me.pnlPROCESSANDO.TabIndex = 171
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
        'frmCONFIG_TEC_IHM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(759, 587)
        Me.Controls.Add(Me.pnlCOPIAR_ABRIR)
        Me.Controls.Add(Me.pnlPROCESSANDO)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Controls.Add(Me.btnABRIR)
        Me.Controls.Add(Me.btnENVIAR)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.btnEnviarConfig)
        Me.Controls.Add(Me.PictureBox2)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmCONFIG_TEC_IHM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurações"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCOPIAR_ABRIR.ResumeLayout(False)
        Me.pnlCOPIAR_ABRIR.PerformLayout()
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        CType(Me.numTEMPO_AGUARDO_RESPOSTA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTEMPO_FECHADURA_ABERTA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudURNA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTempoAcessoOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNumeroDigitos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPROCESSANDO.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnEnviarConfig As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnFechar As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnENVIAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents pnlCOPIAR_ABRIR As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnCOPIAR_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCOPIAR_CANC As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cboEQUIPAMENTO As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnABRIR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents chkSemSenha As System.Windows.Forms.CheckBox
    Friend WithEvents cboSentidoBiometria As System.Windows.Forms.ComboBox
    Friend WithEvents chkInvertida As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents numTempoAcessoOff As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboSentidoTeclado As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboSentidoProximidade As System.Windows.Forms.ComboBox
    Friend WithEvents cboPadraoBarras As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMemoriaCheia As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboSentidoBarras As System.Windows.Forms.ComboBox
    Friend WithEvents lblMEMORIA_CHEIA As System.Windows.Forms.Label
    Friend WithEvents cboSemConexao As System.Windows.Forms.ComboBox
    Friend WithEvents numNumeroDigitos As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCAIR_CONEXAO As System.Windows.Forms.Label
    Friend WithEvents txtMSG2 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtMSG1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSenha As System.Windows.Forms.MaskedTextBox
    Friend WithEvents pnlPROCESSANDO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents prbPROC As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPROC_AVISO As System.Windows.Forms.Label
    Friend WithEvents chkUrna As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudURNA As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboPLACA As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboPortaSecundaria As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboPortaPrincipal As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboMODELO_FECHADURA As System.Windows.Forms.ComboBox
    Friend WithEvents nudTEMPO_FECHADURA_ABERTA As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents chkBIO_ONLINE As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboBIO_ON_MODO As System.Windows.Forms.ComboBox
    Friend WithEvents chkHAB_COFRE_BURRO As System.Windows.Forms.CheckBox
    Friend WithEvents numTEMPO_AGUARDO_RESPOSTA As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chkHAB_LEITOR_PROXI_2 As System.Windows.Forms.CheckBox
    Friend WithEvents cboBRACO_LIBERADO As System.Windows.Forms.ComboBox
    Friend WithEvents chkHAB_SENSOR_COFRE As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cboSENTIDO_LEITOR_PROX_2 As System.Windows.Forms.ComboBox
End Class
