<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCONFIG_BIOMETRIA_GALNELIA
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCONFIG_BIOMETRIA_GALNELIA))
        Me.Label11 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL
        Me.lnkLISTA = New System.Windows.Forms.LinkLabel
        Me.pnlCATRACA = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboTIPO_COMUNICACAO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtSENSOR_SAI = New Galnelia.ControlsNet.secTEXT
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtSENSOR_ENT = New Galnelia.ControlsNet.secTEXT
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtACI_SAI = New Galnelia.ControlsNet.secTEXT
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtACI_ENT = New Galnelia.ControlsNet.secTEXT
        Me.cboTIPO_ACIONAMENTO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.cboSENTIDO2 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboSENTIDO1 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboLEITOR2 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.cboLEITOR1 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblLEITOR2 = New System.Windows.Forms.Label
        Me.lblLEITOR1 = New System.Windows.Forms.Label
        Me.pnlPROCESSANDO = New Galnelia.ControlsNet.secPANEL
        Me.prbPROC = New System.Windows.Forms.ProgressBar
        Me.lblPROC_AVISO = New System.Windows.Forms.Label
        Me.pnlAVISO = New Galnelia.ControlsNet.secPANEL
        Me.btnAVISO_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL
        Me.lblLEITORES_COMPATIVEIS = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.nudPORTA = New System.Windows.Forms.NumericUpDown
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlCATRACA.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPROCESSANDO.SuspendLayout()
        Me.pnlAVISO.SuspendLayout()
        Me.SecPANEL1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPORTA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(50, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(260, 18)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Configurações do Equipamento"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.iEQUIPS
        Me.PictureBox2.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Enabled = False
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(12, 468)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 9
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Enabled = False
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(102, 468)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 10
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lnkLISTA)
        Me.Panel1.Controls.Add(Me.pnlCATRACA)
        Me.Panel1.Controls.Add(Me.cboSENTIDO2)
        Me.Panel1.Controls.Add(Me.cboSENTIDO1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cboLEITOR2)
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Controls.Add(Me.cboLEITOR1)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.lblLEITOR2)
        Me.Panel1.Controls.Add(Me.lblLEITOR1)
        Me.Panel1.Location = New System.Drawing.Point(12, 60)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(538, 402)
        Me.Panel1.TabIndex = 11
        '
        'lnkLISTA
        '
        Me.lnkLISTA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkLISTA.AutoSize = True
        Me.lnkLISTA.Location = New System.Drawing.Point(12, 362)
        Me.lnkLISTA.Name = "lnkLISTA"
        Me.lnkLISTA.Size = New System.Drawing.Size(169, 13)
        Me.lnkLISTA.TabIndex = 92
        Me.lnkLISTA.TabStop = True
        Me.lnkLISTA.Text = "Lista de leitores compatíveis"
        '
        'pnlCATRACA
        '
        Me.pnlCATRACA.Controls.Add(Me.nudPORTA)
        Me.pnlCATRACA.Controls.Add(Me.Label9)
        Me.pnlCATRACA.Controls.Add(Me.cboTIPO_COMUNICACAO)
        Me.pnlCATRACA.Controls.Add(Me.Label10)
        Me.pnlCATRACA.Controls.Add(Me.Label6)
        Me.pnlCATRACA.Controls.Add(Me.txtSENSOR_SAI)
        Me.pnlCATRACA.Controls.Add(Me.Label7)
        Me.pnlCATRACA.Controls.Add(Me.txtSENSOR_ENT)
        Me.pnlCATRACA.Controls.Add(Me.Label5)
        Me.pnlCATRACA.Controls.Add(Me.txtACI_SAI)
        Me.pnlCATRACA.Controls.Add(Me.Label4)
        Me.pnlCATRACA.Controls.Add(Me.txtACI_ENT)
        Me.pnlCATRACA.Controls.Add(Me.cboTIPO_ACIONAMENTO)
        Me.pnlCATRACA.Controls.Add(Me.Label3)
        Me.pnlCATRACA.Controls.Add(Me.PictureBox5)
        Me.pnlCATRACA.Controls.Add(Me.Label15)
        Me.pnlCATRACA.Location = New System.Drawing.Point(14, 133)
        Me.pnlCATRACA.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlCATRACA.Name = "pnlCATRACA"
        Me.pnlCATRACA.Size = New System.Drawing.Size(506, 197)
        Me.pnlCATRACA.TabIndex = 90
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(38, 166)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 13)
        Me.Label9.TabIndex = 105
        Me.Label9.Text = "Porta"
        '
        'cboTIPO_COMUNICACAO
        '
        Me.cboTIPO_COMUNICACAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_COMUNICACAO.Enabled = False
        Me.cboTIPO_COMUNICACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_COMUNICACAO.FormattingEnabled = True
        Me.cboTIPO_COMUNICACAO.Location = New System.Drawing.Point(177, 131)
        Me.cboTIPO_COMUNICACAO.Name = "cboTIPO_COMUNICACAO"
        Me.cboTIPO_COMUNICACAO.Size = New System.Drawing.Size(279, 21)
        Me.cboTIPO_COMUNICACAO.TabIndex = 95
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(38, 139)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(130, 13)
        Me.Label10.TabIndex = 104
        Me.Label10.Text = "Tipo de Comunicação"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(258, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(111, 13)
        Me.Label6.TabIndex = 103
        Me.Label6.Text = "Pino Sensor Saída"
        '
        'txtSENSOR_SAI
        '
        Me.txtSENSOR_SAI.Enabled = False
        Me.txtSENSOR_SAI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSENSOR_SAI.Location = New System.Drawing.Point(397, 104)
        Me.txtSENSOR_SAI.MaxLength = 2
        Me.txtSENSOR_SAI.Name = "txtSENSOR_SAI"
        Me.txtSENSOR_SAI.Size = New System.Drawing.Size(59, 21)
        Me.txtSENSOR_SAI.TabIndex = 94
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(38, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 13)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Pino Sensor Entrada"
        '
        'txtSENSOR_ENT
        '
        Me.txtSENSOR_ENT.Enabled = False
        Me.txtSENSOR_ENT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSENSOR_ENT.Location = New System.Drawing.Point(177, 104)
        Me.txtSENSOR_ENT.MaxLength = 2
        Me.txtSENSOR_ENT.Name = "txtSENSOR_ENT"
        Me.txtSENSOR_ENT.Size = New System.Drawing.Size(59, 21)
        Me.txtSENSOR_ENT.TabIndex = 93
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(258, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 13)
        Me.Label5.TabIndex = 101
        Me.Label5.Text = "Pino Aciona Saída"
        '
        'txtACI_SAI
        '
        Me.txtACI_SAI.Enabled = False
        Me.txtACI_SAI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtACI_SAI.Location = New System.Drawing.Point(397, 77)
        Me.txtACI_SAI.MaxLength = 2
        Me.txtACI_SAI.Name = "txtACI_SAI"
        Me.txtACI_SAI.Size = New System.Drawing.Size(59, 21)
        Me.txtACI_SAI.TabIndex = 92
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(38, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 13)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Pino Aciona Entrada"
        '
        'txtACI_ENT
        '
        Me.txtACI_ENT.Enabled = False
        Me.txtACI_ENT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtACI_ENT.Location = New System.Drawing.Point(177, 77)
        Me.txtACI_ENT.MaxLength = 2
        Me.txtACI_ENT.Name = "txtACI_ENT"
        Me.txtACI_ENT.Size = New System.Drawing.Size(59, 21)
        Me.txtACI_ENT.TabIndex = 91
        '
        'cboTIPO_ACIONAMENTO
        '
        Me.cboTIPO_ACIONAMENTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_ACIONAMENTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_ACIONAMENTO.FormattingEnabled = True
        Me.cboTIPO_ACIONAMENTO.Location = New System.Drawing.Point(177, 50)
        Me.cboTIPO_ACIONAMENTO.Name = "cboTIPO_ACIONAMENTO"
        Me.cboTIPO_ACIONAMENTO.Size = New System.Drawing.Size(279, 21)
        Me.cboTIPO_ACIONAMENTO.TabIndex = 90
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(38, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 99
        Me.Label3.Text = "Catraca"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.btACIONAMENTO
        Me.PictureBox5.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 98
        Me.PictureBox5.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(38, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(124, 18)
        Me.Label15.TabIndex = 97
        Me.Label15.Text = "Acionamentos"
        '
        'cboSENTIDO2
        '
        Me.cboSENTIDO2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSENTIDO2.Enabled = False
        Me.cboSENTIDO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSENTIDO2.FormattingEnabled = True
        Me.cboSENTIDO2.Location = New System.Drawing.Point(380, 88)
        Me.cboSENTIDO2.Name = "cboSENTIDO2"
        Me.cboSENTIDO2.Size = New System.Drawing.Size(140, 21)
        Me.cboSENTIDO2.TabIndex = 3
        '
        'cboSENTIDO1
        '
        Me.cboSENTIDO1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSENTIDO1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSENTIDO1.FormattingEnabled = True
        Me.cboSENTIDO1.Location = New System.Drawing.Point(380, 61)
        Me.cboSENTIDO1.Name = "cboSENTIDO1"
        Me.cboSENTIDO1.Size = New System.Drawing.Size(140, 21)
        Me.cboSENTIDO1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(296, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "Sentido"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(296, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "Sentido"
        '
        'cboLEITOR2
        '
        Me.cboLEITOR2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLEITOR2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboLEITOR2.FormattingEnabled = True
        Me.cboLEITOR2.Location = New System.Drawing.Point(136, 88)
        Me.cboLEITOR2.Name = "cboLEITOR2"
        Me.cboLEITOR2.Size = New System.Drawing.Size(140, 21)
        Me.cboLEITOR2.TabIndex = 2
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.iENTRADADADOS
        Me.PictureBox3.Location = New System.Drawing.Point(14, 15)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 43
        Me.PictureBox3.TabStop = False
        '
        'cboLEITOR1
        '
        Me.cboLEITOR1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLEITOR1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboLEITOR1.FormattingEnabled = True
        Me.cboLEITOR1.Location = New System.Drawing.Point(136, 61)
        Me.cboLEITOR1.Name = "cboLEITOR1"
        Me.cboLEITOR1.Size = New System.Drawing.Size(140, 21)
        Me.cboLEITOR1.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(52, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(153, 18)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Entrada de Dados"
        '
        'lblLEITOR2
        '
        Me.lblLEITOR2.AutoSize = True
        Me.lblLEITOR2.Location = New System.Drawing.Point(52, 96)
        Me.lblLEITOR2.Name = "lblLEITOR2"
        Me.lblLEITOR2.Size = New System.Drawing.Size(39, 13)
        Me.lblLEITOR2.TabIndex = 45
        Me.lblLEITOR2.Text = "Leitor"
        '
        'lblLEITOR1
        '
        Me.lblLEITOR1.AutoSize = True
        Me.lblLEITOR1.Location = New System.Drawing.Point(52, 69)
        Me.lblLEITOR1.Name = "lblLEITOR1"
        Me.lblLEITOR1.Size = New System.Drawing.Size(39, 13)
        Me.lblLEITOR1.TabIndex = 44
        Me.lblLEITOR1.Text = "Leitor"
        '
        'pnlPROCESSANDO
        '
        Me.pnlPROCESSANDO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlPROCESSANDO.Controls.Add(Me.prbPROC)
        Me.pnlPROCESSANDO.Controls.Add(Me.lblPROC_AVISO)
        Me.pnlPROCESSANDO.Location = New System.Drawing.Point(556, 319)
        Me.pnlPROCESSANDO.Name = "pnlPROCESSANDO"
        Me.pnlPROCESSANDO.Size = New System.Drawing.Size(305, 85)
        Me.pnlPROCESSANDO.TabIndex = 78
        '
        'prbPROC
        '
        Me.prbPROC.Location = New System.Drawing.Point(30, 48)
        Me.prbPROC.MarqueeAnimationSpeed = 50
        Me.prbPROC.Name = "prbPROC"
        Me.prbPROC.Size = New System.Drawing.Size(245, 16)
        Me.prbPROC.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.prbPROC.TabIndex = 13
        '
        'lblPROC_AVISO
        '
        Me.lblPROC_AVISO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPROC_AVISO.Location = New System.Drawing.Point(3, 15)
        Me.lblPROC_AVISO.Name = "lblPROC_AVISO"
        Me.lblPROC_AVISO.Size = New System.Drawing.Size(299, 22)
        Me.lblPROC_AVISO.TabIndex = 12
        Me.lblPROC_AVISO.Text = "Carregando lista de scanners"
        Me.lblPROC_AVISO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlAVISO
        '
        Me.pnlAVISO.Controls.Add(Me.btnAVISO_FECHAR)
        Me.pnlAVISO.Controls.Add(Me.SecPANEL1)
        Me.pnlAVISO.Location = New System.Drawing.Point(556, 12)
        Me.pnlAVISO.Name = "pnlAVISO"
        Me.pnlAVISO.Size = New System.Drawing.Size(306, 293)
        Me.pnlAVISO.TabIndex = 81
        Me.pnlAVISO.Visible = False
        '
        'btnAVISO_FECHAR
        '
        Me.btnAVISO_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAVISO_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAVISO_FECHAR.Location = New System.Drawing.Point(211, 264)
        Me.btnAVISO_FECHAR.Name = "btnAVISO_FECHAR"
        Me.btnAVISO_FECHAR.Size = New System.Drawing.Size(81, 20)
        Me.btnAVISO_FECHAR.TabIndex = 14
        Me.btnAVISO_FECHAR.Text = "Fechar"
        Me.btnAVISO_FECHAR.UseVisualStyleBackColor = True
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.lblLEITORES_COMPATIVEIS)
        Me.SecPANEL1.Controls.Add(Me.Label16)
        Me.SecPANEL1.Controls.Add(Me.PictureBox1)
        Me.SecPANEL1.Location = New System.Drawing.Point(12, 12)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(280, 246)
        Me.SecPANEL1.TabIndex = 7
        '
        'lblLEITORES_COMPATIVEIS
        '
        Me.lblLEITORES_COMPATIVEIS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLEITORES_COMPATIVEIS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLEITORES_COMPATIVEIS.Location = New System.Drawing.Point(13, 40)
        Me.lblLEITORES_COMPATIVEIS.Name = "lblLEITORES_COMPATIVEIS"
        Me.lblLEITORES_COMPATIVEIS.Size = New System.Drawing.Size(254, 201)
        Me.lblLEITORES_COMPATIVEIS.TabIndex = 5
        Me.lblLEITORES_COMPATIVEIS.Text = "#"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(41, 13)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(144, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Leitores Compatíveis"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.iDICA
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'nudPORTA
        '
        Me.nudPORTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudPORTA.Location = New System.Drawing.Point(177, 158)
        Me.nudPORTA.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.nudPORTA.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPORTA.Name = "nudPORTA"
        Me.nudPORTA.Size = New System.Drawing.Size(59, 21)
        Me.nudPORTA.TabIndex = 132
        Me.nudPORTA.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'frmCONFIG_BIOMETRIA_GALNELIA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(562, 500)
        Me.Controls.Add(Me.pnlAVISO)
        Me.Controls.Add(Me.pnlPROCESSANDO)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.PictureBox2)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCONFIG_BIOMETRIA_GALNELIA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurações do Equipamento"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlCATRACA.ResumeLayout(False)
        Me.pnlCATRACA.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPROCESSANDO.ResumeLayout(False)
        Me.pnlAVISO.ResumeLayout(False)
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPORTA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Panel1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents cboLEITOR2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents cboLEITOR1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblLEITOR2 As System.Windows.Forms.Label
    Friend WithEvents lblLEITOR1 As System.Windows.Forms.Label
    Friend WithEvents cboSENTIDO2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboSENTIDO1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlPROCESSANDO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents prbPROC As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPROC_AVISO As System.Windows.Forms.Label
    Friend WithEvents pnlCATRACA As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_COMUNICACAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSENSOR_SAI As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSENSOR_ENT As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtACI_SAI As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtACI_ENT As Galnelia.ControlsNet.secTEXT
    Friend WithEvents cboTIPO_ACIONAMENTO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lnkLISTA As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlAVISO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnAVISO_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents lblLEITORES_COMPATIVEIS As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents nudPORTA As System.Windows.Forms.NumericUpDown
End Class
