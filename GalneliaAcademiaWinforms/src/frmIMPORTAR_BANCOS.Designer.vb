<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIMPORTAR_BANCOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIMPORTAR_BANCOS))
        Me.cmdIMPORTAR = New Galnelia.ControlsNet.secBOTAO()
        Me.pnlPROCESSANDO = New Galnelia.ControlsNet.secPANEL()
        Me.cmdCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.prbPROC = New System.Windows.Forms.ProgressBar()
        Me.lblPROC_AVISO = New System.Windows.Forms.Label()
        Me.lblNOME_BANCO = New System.Windows.Forms.Label()
        Me.txtBANCO = New Galnelia.ControlsNet.secTEXT()
        Me.txtUSUARIO = New Galnelia.ControlsNet.secTEXT()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSENHA = New Galnelia.ControlsNet.secTEXT()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSERVIDOR = New Galnelia.ControlsNet.secTEXT()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL()
        Me.lnkREINICIO = New System.Windows.Forms.LinkLabel()
        Me.chkIMPORTAR_ACESSOS = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCAMINHO_FOTO = New Galnelia.ControlsNet.secTEXT()
        Me.btnABRIR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboTIPO_BANCO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboPROGRAMA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.pnlREINICIO = New Galnelia.ControlsNet.secPANEL()
        Me.SecBOTAO2 = New Galnelia.ControlsNet.secBOTAO()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtRE_LINHA = New Galnelia.ControlsNet.secTEXT()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkREINICIO = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbRE_PASSO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.pnlPROCESSANDO.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecPANEL1.SuspendLayout()
        Me.pnlREINICIO.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdIMPORTAR
        '
        Me.cmdIMPORTAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdIMPORTAR.Location = New System.Drawing.Point(21, 343)
        Me.cmdIMPORTAR.Name = "cmdIMPORTAR"
        Me.cmdIMPORTAR.Size = New System.Drawing.Size(84, 20)
        Me.cmdIMPORTAR.TabIndex = 0
        Me.cmdIMPORTAR.Text = "Importar"
        Me.cmdIMPORTAR.UseVisualStyleBackColor = True
        '
        'pnlPROCESSANDO
        '
        Me.pnlPROCESSANDO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlPROCESSANDO.Controls.Add(Me.cmdCANCELAR)
        Me.pnlPROCESSANDO.Controls.Add(Me.prbPROC)
        Me.pnlPROCESSANDO.Controls.Add(Me.lblPROC_AVISO)
        Me.pnlPROCESSANDO.Location = New System.Drawing.Point(385, 369)
        Me.pnlPROCESSANDO.Name = "pnlPROCESSANDO"
        Me.pnlPROCESSANDO.Size = New System.Drawing.Size(305, 108)
        Me.pnlPROCESSANDO.TabIndex = 78
        Me.pnlPROCESSANDO.Visible = False
        '
        'cmdCANCELAR
        '
        Me.cmdCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmdCANCELAR.Location = New System.Drawing.Point(109, 77)
        Me.cmdCANCELAR.Name = "cmdCANCELAR"
        Me.cmdCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.cmdCANCELAR.TabIndex = 117
        Me.cmdCANCELAR.Text = "Cancelar"
        Me.cmdCANCELAR.UseVisualStyleBackColor = True
        '
        'prbPROC
        '
        Me.prbPROC.Location = New System.Drawing.Point(31, 54)
        Me.prbPROC.MarqueeAnimationSpeed = 50
        Me.prbPROC.Name = "prbPROC"
        Me.prbPROC.Size = New System.Drawing.Size(245, 16)
        Me.prbPROC.TabIndex = 13
        '
        'lblPROC_AVISO
        '
        Me.lblPROC_AVISO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPROC_AVISO.Location = New System.Drawing.Point(3, 10)
        Me.lblPROC_AVISO.Name = "lblPROC_AVISO"
        Me.lblPROC_AVISO.Size = New System.Drawing.Size(299, 40)
        Me.lblPROC_AVISO.TabIndex = 12
        Me.lblPROC_AVISO.Text = "Enviando dados"
        Me.lblPROC_AVISO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNOME_BANCO
        '
        Me.lblNOME_BANCO.AutoSize = True
        Me.lblNOME_BANCO.Location = New System.Drawing.Point(18, 113)
        Me.lblNOME_BANCO.Name = "lblNOME_BANCO"
        Me.lblNOME_BANCO.Size = New System.Drawing.Size(96, 13)
        Me.lblNOME_BANCO.TabIndex = 79
        Me.lblNOME_BANCO.Text = "Nome do banco"
        '
        'txtBANCO
        '
        Me.txtBANCO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtBANCO.Location = New System.Drawing.Point(138, 105)
        Me.txtBANCO.Name = "txtBANCO"
        Me.txtBANCO.Size = New System.Drawing.Size(229, 21)
        Me.txtBANCO.TabIndex = 3
        '
        'txtUSUARIO
        '
        Me.txtUSUARIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtUSUARIO.Location = New System.Drawing.Point(138, 132)
        Me.txtUSUARIO.Name = "txtUSUARIO"
        Me.txtUSUARIO.Size = New System.Drawing.Size(100, 21)
        Me.txtUSUARIO.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 140)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 81
        Me.Label2.Text = "Usuário"
        '
        'txtSENHA
        '
        Me.txtSENHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSENHA.Location = New System.Drawing.Point(138, 159)
        Me.txtSENHA.Name = "txtSENHA"
        Me.txtSENHA.Size = New System.Drawing.Size(100, 21)
        Me.txtSENHA.TabIndex = 5
        Me.txtSENHA.UseSystemPasswordChar = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 167)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "Senha"
        '
        'txtSERVIDOR
        '
        Me.txtSERVIDOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSERVIDOR.Location = New System.Drawing.Point(138, 78)
        Me.txtSERVIDOR.Name = "txtSERVIDOR"
        Me.txtSERVIDOR.Size = New System.Drawing.Size(229, 21)
        Me.txtSERVIDOR.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 85
        Me.Label4.Text = "Servidor"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(50, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(261, 18)
        Me.Label5.TabIndex = 113
        Me.Label5.Text = "Importação de banco de dados"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.Galnelia.AcademiaWinforms.My.Resources.Resources.iRECEBER
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 112
        Me.PictureBox1.TabStop = False
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.lnkREINICIO)
        Me.SecPANEL1.Controls.Add(Me.chkIMPORTAR_ACESSOS)
        Me.SecPANEL1.Controls.Add(Me.Label8)
        Me.SecPANEL1.Controls.Add(Me.txtCAMINHO_FOTO)
        Me.SecPANEL1.Controls.Add(Me.btnABRIR)
        Me.SecPANEL1.Controls.Add(Me.Label7)
        Me.SecPANEL1.Controls.Add(Me.cboTIPO_BANCO)
        Me.SecPANEL1.Controls.Add(Me.Label6)
        Me.SecPANEL1.Controls.Add(Me.Label3)
        Me.SecPANEL1.Controls.Add(Me.txtSENHA)
        Me.SecPANEL1.Controls.Add(Me.Label2)
        Me.SecPANEL1.Controls.Add(Me.txtSERVIDOR)
        Me.SecPANEL1.Controls.Add(Me.lblNOME_BANCO)
        Me.SecPANEL1.Controls.Add(Me.Label4)
        Me.SecPANEL1.Controls.Add(Me.txtUSUARIO)
        Me.SecPANEL1.Controls.Add(Me.cboPROGRAMA)
        Me.SecPANEL1.Controls.Add(Me.txtBANCO)
        Me.SecPANEL1.Location = New System.Drawing.Point(12, 57)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(407, 274)
        Me.SecPANEL1.TabIndex = 115
        '
        'lnkREINICIO
        '
        Me.lnkREINICIO.AutoSize = True
        Me.lnkREINICIO.Location = New System.Drawing.Point(135, 244)
        Me.lnkREINICIO.Name = "lnkREINICIO"
        Me.lnkREINICIO.Size = New System.Drawing.Size(210, 13)
        Me.lnkREINICIO.TabIndex = 133
        Me.lnkREINICIO.TabStop = True
        Me.lnkREINICIO.Text = "Opções para reinício de importação"
        '
        'chkIMPORTAR_ACESSOS
        '
        Me.chkIMPORTAR_ACESSOS.AutoSize = True
        Me.chkIMPORTAR_ACESSOS.Location = New System.Drawing.Point(138, 218)
        Me.chkIMPORTAR_ACESSOS.Name = "chkIMPORTAR_ACESSOS"
        Me.chkIMPORTAR_ACESSOS.Size = New System.Drawing.Size(198, 17)
        Me.chkIMPORTAR_ACESSOS.TabIndex = 132
        Me.chkIMPORTAR_ACESSOS.Text = "Importar registros de acessos"
        Me.chkIMPORTAR_ACESSOS.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 194)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 13)
        Me.Label8.TabIndex = 131
        Me.Label8.Text = "Caminho das fotos"
        '
        'txtCAMINHO_FOTO
        '
        Me.txtCAMINHO_FOTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCAMINHO_FOTO.Location = New System.Drawing.Point(138, 186)
        Me.txtCAMINHO_FOTO.Name = "txtCAMINHO_FOTO"
        Me.txtCAMINHO_FOTO.Size = New System.Drawing.Size(229, 21)
        Me.txtCAMINHO_FOTO.TabIndex = 130
        '
        'btnABRIR
        '
        Me.btnABRIR.BackColor = System.Drawing.Color.Transparent
        Me.btnABRIR.FlatAppearance.BorderSize = 0
        Me.btnABRIR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnABRIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnABRIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABRIR.Image = Global.Galnelia.AcademiaWinforms.My.Resources.Resources.btABRIR
        Me.btnABRIR.Location = New System.Drawing.Point(373, 78)
        Me.btnABRIR.Name = "btnABRIR"
        Me.btnABRIR.Size = New System.Drawing.Size(21, 21)
        Me.btnABRIR.TabIndex = 129
        Me.btnABRIR.TabStop = False
        Me.btnABRIR.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 13)
        Me.Label7.TabIndex = 88
        Me.Label7.Text = "Tipo de banco"
        '
        'cboTIPO_BANCO
        '
        Me.cboTIPO_BANCO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_BANCO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_BANCO.FormattingEnabled = True
        Me.cboTIPO_BANCO.Location = New System.Drawing.Point(138, 51)
        Me.cboTIPO_BANCO.Name = "cboTIPO_BANCO"
        Me.cboTIPO_BANCO.Size = New System.Drawing.Size(229, 21)
        Me.cboTIPO_BANCO.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 86
        Me.Label6.Text = "Programa"
        '
        'cboPROGRAMA
        '
        Me.cboPROGRAMA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPROGRAMA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPROGRAMA.FormattingEnabled = True
        Me.cboPROGRAMA.Location = New System.Drawing.Point(138, 24)
        Me.cboPROGRAMA.Name = "cboPROGRAMA"
        Me.cboPROGRAMA.Size = New System.Drawing.Size(229, 21)
        Me.cboPROGRAMA.TabIndex = 0
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCANCELAR.Location = New System.Drawing.Point(111, 343)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 116
        Me.btnCANCELAR.Text = "Fechar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'pnlREINICIO
        '
        Me.pnlREINICIO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlREINICIO.Controls.Add(Me.SecBOTAO2)
        Me.pnlREINICIO.Controls.Add(Me.Label11)
        Me.pnlREINICIO.Controls.Add(Me.txtRE_LINHA)
        Me.pnlREINICIO.Controls.Add(Me.Label10)
        Me.pnlREINICIO.Controls.Add(Me.chkREINICIO)
        Me.pnlREINICIO.Controls.Add(Me.Label9)
        Me.pnlREINICIO.Controls.Add(Me.cmbRE_PASSO)
        Me.pnlREINICIO.Location = New System.Drawing.Point(132, 47)
        Me.pnlREINICIO.Name = "pnlREINICIO"
        Me.pnlREINICIO.Size = New System.Drawing.Size(305, 170)
        Me.pnlREINICIO.TabIndex = 117
        Me.pnlREINICIO.Visible = False
        '
        'SecBOTAO2
        '
        Me.SecBOTAO2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SecBOTAO2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecBOTAO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.SecBOTAO2.Location = New System.Drawing.Point(210, 141)
        Me.SecBOTAO2.Name = "SecBOTAO2"
        Me.SecBOTAO2.Size = New System.Drawing.Size(84, 20)
        Me.SecBOTAO2.TabIndex = 137
        Me.SecBOTAO2.Text = "Fechar"
        Me.SecBOTAO2.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(22, 105)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 13)
        Me.Label11.TabIndex = 136
        Me.Label11.Text = "Linha"
        '
        'txtRE_LINHA
        '
        Me.txtRE_LINHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtRE_LINHA.Location = New System.Drawing.Point(86, 97)
        Me.txtRE_LINHA.Name = "txtRE_LINHA"
        Me.txtRE_LINHA.Size = New System.Drawing.Size(100, 21)
        Me.txtRE_LINHA.TabIndex = 135
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(225, 13)
        Me.Label10.TabIndex = 134
        Me.Label10.Text = "Opções de reinício de importação"
        '
        'chkREINICIO
        '
        Me.chkREINICIO.AutoSize = True
        Me.chkREINICIO.Location = New System.Drawing.Point(14, 40)
        Me.chkREINICIO.Name = "chkREINICIO"
        Me.chkREINICIO.Size = New System.Drawing.Size(240, 17)
        Me.chkREINICIO.TabIndex = 133
        Me.chkREINICIO.Text = "Iniciar apartir de um ponto específico"
        Me.chkREINICIO.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(22, 78)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 119
        Me.Label9.Text = "Passo"
        '
        'cmbRE_PASSO
        '
        Me.cmbRE_PASSO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRE_PASSO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbRE_PASSO.FormattingEnabled = True
        Me.cmbRE_PASSO.Location = New System.Drawing.Point(86, 70)
        Me.cmbRE_PASSO.Name = "cmbRE_PASSO"
        Me.cmbRE_PASSO.Size = New System.Drawing.Size(168, 21)
        Me.cmbRE_PASSO.TabIndex = 118
        '
        'frmIMPORTAR_BANCOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(429, 379)
        Me.Controls.Add(Me.pnlREINICIO)
        Me.Controls.Add(Me.pnlPROCESSANDO)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cmdIMPORTAR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmIMPORTAR_BANCOS"
        Me.Text = "Importação de banco de dados"
        Me.pnlPROCESSANDO.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        Me.pnlREINICIO.ResumeLayout(False)
        Me.pnlREINICIO.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdIMPORTAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlPROCESSANDO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents prbPROC As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPROC_AVISO As System.Windows.Forms.Label
    Friend WithEvents lblNOME_BANCO As System.Windows.Forms.Label
    Friend WithEvents txtBANCO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtUSUARIO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSENHA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSERVIDOR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboPROGRAMA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_BANCO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnABRIR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents cmdCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCAMINHO_FOTO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkIMPORTAR_ACESSOS As System.Windows.Forms.CheckBox
    Friend WithEvents lnkREINICIO As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlREINICIO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents SecBOTAO2 As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtRE_LINHA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkREINICIO As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbRE_PASSO As Galnelia.ControlsNet.secCOMBOBOX
End Class
