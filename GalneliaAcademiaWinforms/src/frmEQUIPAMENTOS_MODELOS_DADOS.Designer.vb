<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEQUIPAMENTOS_MODELOS_DADOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEQUIPAMENTOS_MODELOS_DADOS))
        Me.lblSTATUS = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL()
        Me.lnkCONFIG_COLETA = New System.Windows.Forms.LinkLabel()
        Me.btnABRIR_PRG_COLETA = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnABRIR_PRG_ENVIO = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnABRIR_PRG_DIGITAIS = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnABRIR_PRG_CONFIG = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.txtJANELA_COLETA = New Galnelia.ControlsNet.secTEXT()
        Me.txtPRG_COLETA = New Galnelia.ControlsNet.secTEXT()
        Me.txtPRG_ENVIO = New Galnelia.ControlsNet.secTEXT()
        Me.txtPRG_DIGITAIS = New Galnelia.ControlsNet.secTEXT()
        Me.txtPRG_CONFIG = New Galnelia.ControlsNet.secTEXT()
        Me.lblVERSAO = New System.Windows.Forms.Label()
        Me.lnkDIGITAIS = New System.Windows.Forms.LinkLabel()
        Me.lblVELOCIDADE = New System.Windows.Forms.Label()
        Me.chkUSA_DIGITAIS = New System.Windows.Forms.CheckBox()
        Me.txtMODELO = New Galnelia.ControlsNet.secTEXT()
        Me.txtMARCA = New Galnelia.ControlsNet.secTEXT()
        Me.chkBUSCAR_DIRETORIO = New System.Windows.Forms.CheckBox()
        Me.lblPORTA = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlCOLETA = New Galnelia.ControlsNet.secPANEL()
        Me.chkCONFIGURAR_FORMATO_DATA = New System.Windows.Forms.CheckBox()
        Me.btnABRIR_ARQUIVO_COLETA = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.txtARQUIVO_COLETA = New Galnelia.ControlsNet.secTEXT()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.txtFUNCAO_TAM = New Galnelia.ControlsNet.secTEXT()
        Me.txtFUNCAO_INI = New Galnelia.ControlsNet.secTEXT()
        Me.chkFUNCAO = New System.Windows.Forms.CheckBox()
        Me.chkSENTIDO = New System.Windows.Forms.CheckBox()
        Me.chkEQUIPAMENTO = New System.Windows.Forms.CheckBox()
        Me.txtPALAVRA_SAIDA = New Galnelia.ControlsNet.secTEXT()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtFORMATO_DATA = New Galnelia.ControlsNet.secTEXT()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSENTIDO_TAM = New Galnelia.ControlsNet.secTEXT()
        Me.txtSENTIDO_INI = New Galnelia.ControlsNet.secTEXT()
        Me.txtEQUIP_TAM = New Galnelia.ControlsNet.secTEXT()
        Me.txtEQUIP_INI = New Galnelia.ControlsNet.secTEXT()
        Me.txtHORA_TAM = New Galnelia.ControlsNet.secTEXT()
        Me.txtHORA_INI = New Galnelia.ControlsNet.secTEXT()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtDATA_TAM = New Galnelia.ControlsNet.secTEXT()
        Me.txtDATA_INI = New Galnelia.ControlsNet.secTEXT()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtMAT_TAM = New Galnelia.ControlsNet.secTEXT()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtMAT_INI = New Galnelia.ControlsNet.secTEXT()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlCOLETA.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.Location = New System.Drawing.Point(289, 31)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(89, 13)
        Me.lblSTATUS.TabIndex = 40
        Me.lblSTATUS.Text = "Incluir - Editar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(49, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 18)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Modelos de Equipamentos |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iMODELO2
        Me.PictureBox1.Location = New System.Drawing.Point(11, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 36
        Me.PictureBox1.TabStop = False
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(109, 428)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 39
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(19, 428)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 10
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lnkCONFIG_COLETA)
        Me.Panel1.Controls.Add(Me.btnABRIR_PRG_COLETA)
        Me.Panel1.Controls.Add(Me.btnABRIR_PRG_ENVIO)
        Me.Panel1.Controls.Add(Me.btnABRIR_PRG_DIGITAIS)
        Me.Panel1.Controls.Add(Me.btnABRIR_PRG_CONFIG)
        Me.Panel1.Controls.Add(Me.txtJANELA_COLETA)
        Me.Panel1.Controls.Add(Me.txtPRG_COLETA)
        Me.Panel1.Controls.Add(Me.txtPRG_ENVIO)
        Me.Panel1.Controls.Add(Me.txtPRG_DIGITAIS)
        Me.Panel1.Controls.Add(Me.txtPRG_CONFIG)
        Me.Panel1.Controls.Add(Me.lblVERSAO)
        Me.Panel1.Controls.Add(Me.lnkDIGITAIS)
        Me.Panel1.Controls.Add(Me.lblVELOCIDADE)
        Me.Panel1.Controls.Add(Me.chkUSA_DIGITAIS)
        Me.Panel1.Controls.Add(Me.txtMODELO)
        Me.Panel1.Controls.Add(Me.txtMARCA)
        Me.Panel1.Controls.Add(Me.chkBUSCAR_DIRETORIO)
        Me.Panel1.Controls.Add(Me.lblPORTA)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Location = New System.Drawing.Point(11, 50)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(614, 365)
        Me.Panel1.TabIndex = 0
        '
        'lnkCONFIG_COLETA
        '
        Me.lnkCONFIG_COLETA.AutoSize = True
        Me.lnkCONFIG_COLETA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCONFIG_COLETA.Location = New System.Drawing.Point(114, 340)
        Me.lnkCONFIG_COLETA.Name = "lnkCONFIG_COLETA"
        Me.lnkCONFIG_COLETA.Size = New System.Drawing.Size(210, 13)
        Me.lnkCONFIG_COLETA.TabIndex = 9
        Me.lnkCONFIG_COLETA.TabStop = True
        Me.lnkCONFIG_COLETA.Text = "Configurações do arquivo de coleta"
        '
        'btnABRIR_PRG_COLETA
        '
        Me.btnABRIR_PRG_COLETA.BackColor = System.Drawing.Color.Transparent
        Me.btnABRIR_PRG_COLETA.FlatAppearance.BorderSize = 0
        Me.btnABRIR_PRG_COLETA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnABRIR_PRG_COLETA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnABRIR_PRG_COLETA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABRIR_PRG_COLETA.Image = My.Resources.Resources.btABRIR
        Me.btnABRIR_PRG_COLETA.Location = New System.Drawing.Point(577, 237)
        Me.btnABRIR_PRG_COLETA.Name = "btnABRIR_PRG_COLETA"
        Me.btnABRIR_PRG_COLETA.Size = New System.Drawing.Size(21, 21)
        Me.btnABRIR_PRG_COLETA.TabIndex = 135
        Me.btnABRIR_PRG_COLETA.TabStop = False
        Me.btnABRIR_PRG_COLETA.UseVisualStyleBackColor = False
        '
        'btnABRIR_PRG_ENVIO
        '
        Me.btnABRIR_PRG_ENVIO.BackColor = System.Drawing.Color.Transparent
        Me.btnABRIR_PRG_ENVIO.FlatAppearance.BorderSize = 0
        Me.btnABRIR_PRG_ENVIO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnABRIR_PRG_ENVIO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnABRIR_PRG_ENVIO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABRIR_PRG_ENVIO.Image = My.Resources.Resources.btABRIR
        Me.btnABRIR_PRG_ENVIO.Location = New System.Drawing.Point(577, 210)
        Me.btnABRIR_PRG_ENVIO.Name = "btnABRIR_PRG_ENVIO"
        Me.btnABRIR_PRG_ENVIO.Size = New System.Drawing.Size(21, 21)
        Me.btnABRIR_PRG_ENVIO.TabIndex = 134
        Me.btnABRIR_PRG_ENVIO.TabStop = False
        Me.btnABRIR_PRG_ENVIO.UseVisualStyleBackColor = False
        '
        'btnABRIR_PRG_DIGITAIS
        '
        Me.btnABRIR_PRG_DIGITAIS.BackColor = System.Drawing.Color.Transparent
        Me.btnABRIR_PRG_DIGITAIS.FlatAppearance.BorderSize = 0
        Me.btnABRIR_PRG_DIGITAIS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnABRIR_PRG_DIGITAIS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnABRIR_PRG_DIGITAIS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABRIR_PRG_DIGITAIS.Image = My.Resources.Resources.btABRIR
        Me.btnABRIR_PRG_DIGITAIS.Location = New System.Drawing.Point(577, 183)
        Me.btnABRIR_PRG_DIGITAIS.Name = "btnABRIR_PRG_DIGITAIS"
        Me.btnABRIR_PRG_DIGITAIS.Size = New System.Drawing.Size(21, 21)
        Me.btnABRIR_PRG_DIGITAIS.TabIndex = 133
        Me.btnABRIR_PRG_DIGITAIS.TabStop = False
        Me.btnABRIR_PRG_DIGITAIS.UseVisualStyleBackColor = False
        '
        'btnABRIR_PRG_CONFIG
        '
        Me.btnABRIR_PRG_CONFIG.BackColor = System.Drawing.Color.Transparent
        Me.btnABRIR_PRG_CONFIG.FlatAppearance.BorderSize = 0
        Me.btnABRIR_PRG_CONFIG.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnABRIR_PRG_CONFIG.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnABRIR_PRG_CONFIG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABRIR_PRG_CONFIG.Image = My.Resources.Resources.btABRIR
        Me.btnABRIR_PRG_CONFIG.Location = New System.Drawing.Point(577, 156)
        Me.btnABRIR_PRG_CONFIG.Name = "btnABRIR_PRG_CONFIG"
        Me.btnABRIR_PRG_CONFIG.Size = New System.Drawing.Size(21, 21)
        Me.btnABRIR_PRG_CONFIG.TabIndex = 132
        Me.btnABRIR_PRG_CONFIG.TabStop = False
        Me.btnABRIR_PRG_CONFIG.UseVisualStyleBackColor = False
        '
        'txtJANELA_COLETA
        '
        Me.txtJANELA_COLETA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJANELA_COLETA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtJANELA_COLETA.Location = New System.Drawing.Point(114, 264)
        Me.txtJANELA_COLETA.MaxLength = 50
        Me.txtJANELA_COLETA.Name = "txtJANELA_COLETA"
        Me.txtJANELA_COLETA.Size = New System.Drawing.Size(323, 21)
        Me.txtJANELA_COLETA.TabIndex = 6
        '
        'txtPRG_COLETA
        '
        Me.txtPRG_COLETA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRG_COLETA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPRG_COLETA.Location = New System.Drawing.Point(114, 237)
        Me.txtPRG_COLETA.MaxLength = 50
        Me.txtPRG_COLETA.Name = "txtPRG_COLETA"
        Me.txtPRG_COLETA.Size = New System.Drawing.Size(457, 21)
        Me.txtPRG_COLETA.TabIndex = 5
        '
        'txtPRG_ENVIO
        '
        Me.txtPRG_ENVIO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRG_ENVIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPRG_ENVIO.Location = New System.Drawing.Point(114, 210)
        Me.txtPRG_ENVIO.MaxLength = 50
        Me.txtPRG_ENVIO.Name = "txtPRG_ENVIO"
        Me.txtPRG_ENVIO.Size = New System.Drawing.Size(457, 21)
        Me.txtPRG_ENVIO.TabIndex = 4
        '
        'txtPRG_DIGITAIS
        '
        Me.txtPRG_DIGITAIS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRG_DIGITAIS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPRG_DIGITAIS.Location = New System.Drawing.Point(114, 183)
        Me.txtPRG_DIGITAIS.MaxLength = 50
        Me.txtPRG_DIGITAIS.Name = "txtPRG_DIGITAIS"
        Me.txtPRG_DIGITAIS.Size = New System.Drawing.Size(457, 21)
        Me.txtPRG_DIGITAIS.TabIndex = 3
        '
        'txtPRG_CONFIG
        '
        Me.txtPRG_CONFIG.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRG_CONFIG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPRG_CONFIG.Location = New System.Drawing.Point(114, 156)
        Me.txtPRG_CONFIG.MaxLength = 50
        Me.txtPRG_CONFIG.Name = "txtPRG_CONFIG"
        Me.txtPRG_CONFIG.Size = New System.Drawing.Size(457, 21)
        Me.txtPRG_CONFIG.TabIndex = 2
        '
        'lblVERSAO
        '
        Me.lblVERSAO.AutoSize = True
        Me.lblVERSAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVERSAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblVERSAO.Location = New System.Drawing.Point(13, 191)
        Me.lblVERSAO.Name = "lblVERSAO"
        Me.lblVERSAO.Size = New System.Drawing.Size(49, 13)
        Me.lblVERSAO.TabIndex = 67
        Me.lblVERSAO.Text = "Biometrias"
        '
        'lnkDIGITAIS
        '
        Me.lnkDIGITAIS.AutoSize = True
        Me.lnkDIGITAIS.Enabled = False
        Me.lnkDIGITAIS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDIGITAIS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lnkDIGITAIS.Location = New System.Drawing.Point(361, 270)
        Me.lnkDIGITAIS.Name = "lnkDIGITAIS"
        Me.lnkDIGITAIS.Size = New System.Drawing.Size(49, 13)
        Me.lnkDIGITAIS.TabIndex = 66
        Me.lnkDIGITAIS.TabStop = True
        Me.lnkDIGITAIS.Text = "Biometria"
        '
        'lblVELOCIDADE
        '
        Me.lblVELOCIDADE.AutoSize = True
        Me.lblVELOCIDADE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVELOCIDADE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblVELOCIDADE.Location = New System.Drawing.Point(13, 245)
        Me.lblVELOCIDADE.Name = "lblVELOCIDADE"
        Me.lblVELOCIDADE.Size = New System.Drawing.Size(44, 13)
        Me.lblVELOCIDADE.TabIndex = 65
        Me.lblVELOCIDADE.Text = "Coleta"
        '
        'chkUSA_DIGITAIS
        '
        Me.chkUSA_DIGITAIS.AutoSize = True
        Me.chkUSA_DIGITAIS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUSA_DIGITAIS.Location = New System.Drawing.Point(114, 318)
        Me.chkUSA_DIGITAIS.Name = "chkUSA_DIGITAIS"
        Me.chkUSA_DIGITAIS.Size = New System.Drawing.Size(168, 17)
        Me.chkUSA_DIGITAIS.TabIndex = 8
        Me.chkUSA_DIGITAIS.TabStop = False
        Me.chkUSA_DIGITAIS.Text = "Equipamento usa biometria"
        Me.chkUSA_DIGITAIS.UseVisualStyleBackColor = True
        '
        'txtMODELO
        '
        Me.txtMODELO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMODELO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMODELO.Location = New System.Drawing.Point(114, 71)
        Me.txtMODELO.MaxLength = 50
        Me.txtMODELO.Name = "txtMODELO"
        Me.txtMODELO.Size = New System.Drawing.Size(323, 21)
        Me.txtMODELO.TabIndex = 1
        '
        'txtMARCA
        '
        Me.txtMARCA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMARCA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMARCA.Location = New System.Drawing.Point(115, 44)
        Me.txtMARCA.MaxLength = 10
        Me.txtMARCA.Name = "txtMARCA"
        Me.txtMARCA.Size = New System.Drawing.Size(322, 21)
        Me.txtMARCA.TabIndex = 0
        '
        'chkBUSCAR_DIRETORIO
        '
        Me.chkBUSCAR_DIRETORIO.AutoSize = True
        Me.chkBUSCAR_DIRETORIO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBUSCAR_DIRETORIO.Location = New System.Drawing.Point(114, 299)
        Me.chkBUSCAR_DIRETORIO.Name = "chkBUSCAR_DIRETORIO"
        Me.chkBUSCAR_DIRETORIO.Size = New System.Drawing.Size(482, 17)
        Me.chkBUSCAR_DIRETORIO.TabIndex = 7
        Me.chkBUSCAR_DIRETORIO.TabStop = False
        Me.chkBUSCAR_DIRETORIO.Text = "Incluir o caminho do sistema antes do caminho dos programas de comunicação"
        Me.chkBUSCAR_DIRETORIO.UseVisualStyleBackColor = True
        '
        'lblPORTA
        '
        Me.lblPORTA.AutoSize = True
        Me.lblPORTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPORTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblPORTA.Location = New System.Drawing.Point(13, 272)
        Me.lblPORTA.Name = "lblPORTA"
        Me.lblPORTA.Size = New System.Drawing.Size(81, 13)
        Me.lblPORTA.TabIndex = 23
        Me.lblPORTA.Text = "Janela coleta"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(13, 218)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Envio"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(13, 164)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Configurações"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(252, 18)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Programas para Comunicação"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(13, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Modelo"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(13, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Marca"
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
        'pnlCOLETA
        '
        Me.pnlCOLETA.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pnlCOLETA.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCOLETA.Controls.Add(Me.chkCONFIGURAR_FORMATO_DATA)
        Me.pnlCOLETA.Controls.Add(Me.btnABRIR_ARQUIVO_COLETA)
        Me.pnlCOLETA.Controls.Add(Me.txtARQUIVO_COLETA)
        Me.pnlCOLETA.Controls.Add(Me.Label3)
        Me.pnlCOLETA.Controls.Add(Me.btnFECHAR)
        Me.pnlCOLETA.Controls.Add(Me.txtFUNCAO_TAM)
        Me.pnlCOLETA.Controls.Add(Me.txtFUNCAO_INI)
        Me.pnlCOLETA.Controls.Add(Me.chkFUNCAO)
        Me.pnlCOLETA.Controls.Add(Me.chkSENTIDO)
        Me.pnlCOLETA.Controls.Add(Me.chkEQUIPAMENTO)
        Me.pnlCOLETA.Controls.Add(Me.txtPALAVRA_SAIDA)
        Me.pnlCOLETA.Controls.Add(Me.Label11)
        Me.pnlCOLETA.Controls.Add(Me.txtFORMATO_DATA)
        Me.pnlCOLETA.Controls.Add(Me.Label7)
        Me.pnlCOLETA.Controls.Add(Me.txtSENTIDO_TAM)
        Me.pnlCOLETA.Controls.Add(Me.txtSENTIDO_INI)
        Me.pnlCOLETA.Controls.Add(Me.txtEQUIP_TAM)
        Me.pnlCOLETA.Controls.Add(Me.txtEQUIP_INI)
        Me.pnlCOLETA.Controls.Add(Me.txtHORA_TAM)
        Me.pnlCOLETA.Controls.Add(Me.txtHORA_INI)
        Me.pnlCOLETA.Controls.Add(Me.Label15)
        Me.pnlCOLETA.Controls.Add(Me.txtDATA_TAM)
        Me.pnlCOLETA.Controls.Add(Me.txtDATA_INI)
        Me.pnlCOLETA.Controls.Add(Me.Label16)
        Me.pnlCOLETA.Controls.Add(Me.Label17)
        Me.pnlCOLETA.Controls.Add(Me.txtMAT_TAM)
        Me.pnlCOLETA.Controls.Add(Me.Label18)
        Me.pnlCOLETA.Controls.Add(Me.txtMAT_INI)
        Me.pnlCOLETA.Controls.Add(Me.Label19)
        Me.pnlCOLETA.Controls.Add(Me.Label20)
        Me.pnlCOLETA.Location = New System.Drawing.Point(513, 428)
        Me.pnlCOLETA.Name = "pnlCOLETA"
        Me.pnlCOLETA.Size = New System.Drawing.Size(614, 365)
        Me.pnlCOLETA.TabIndex = 41
        Me.pnlCOLETA.Visible = False
        '
        'chkCONFIGURAR_FORMATO_DATA
        '
        Me.chkCONFIGURAR_FORMATO_DATA.AutoSize = True
        Me.chkCONFIGURAR_FORMATO_DATA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCONFIGURAR_FORMATO_DATA.Location = New System.Drawing.Point(308, 127)
        Me.chkCONFIGURAR_FORMATO_DATA.Name = "chkCONFIGURAR_FORMATO_DATA"
        Me.chkCONFIGURAR_FORMATO_DATA.Size = New System.Drawing.Size(183, 17)
        Me.chkCONFIGURAR_FORMATO_DATA.TabIndex = 26
        Me.chkCONFIGURAR_FORMATO_DATA.TabStop = False
        Me.chkCONFIGURAR_FORMATO_DATA.Text = "Configurar formato da data"
        Me.chkCONFIGURAR_FORMATO_DATA.UseVisualStyleBackColor = True
        '
        'btnABRIR_ARQUIVO_COLETA
        '
        Me.btnABRIR_ARQUIVO_COLETA.BackColor = System.Drawing.Color.Transparent
        Me.btnABRIR_ARQUIVO_COLETA.FlatAppearance.BorderSize = 0
        Me.btnABRIR_ARQUIVO_COLETA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnABRIR_ARQUIVO_COLETA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnABRIR_ARQUIVO_COLETA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABRIR_ARQUIVO_COLETA.Image = My.Resources.Resources.btABRIR
        Me.btnABRIR_ARQUIVO_COLETA.Location = New System.Drawing.Point(579, 61)
        Me.btnABRIR_ARQUIVO_COLETA.Name = "btnABRIR_ARQUIVO_COLETA"
        Me.btnABRIR_ARQUIVO_COLETA.Size = New System.Drawing.Size(21, 21)
        Me.btnABRIR_ARQUIVO_COLETA.TabIndex = 136
        Me.btnABRIR_ARQUIVO_COLETA.TabStop = False
        Me.btnABRIR_ARQUIVO_COLETA.UseVisualStyleBackColor = False
        '
        'txtARQUIVO_COLETA
        '
        Me.txtARQUIVO_COLETA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtARQUIVO_COLETA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtARQUIVO_COLETA.Location = New System.Drawing.Point(139, 61)
        Me.txtARQUIVO_COLETA.MaxLength = 50
        Me.txtARQUIVO_COLETA.Name = "txtARQUIVO_COLETA"
        Me.txtARQUIVO_COLETA.Size = New System.Drawing.Size(434, 21)
        Me.txtARQUIVO_COLETA.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(15, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 13)
        Me.Label3.TabIndex = 134
        Me.Label3.Text = "Nome do arquivo"
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.Location = New System.Drawing.Point(489, 320)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnFECHAR.TabIndex = 29
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'txtFUNCAO_TAM
        '
        Me.txtFUNCAO_TAM.Enabled = False
        Me.txtFUNCAO_TAM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFUNCAO_TAM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFUNCAO_TAM.Location = New System.Drawing.Point(195, 256)
        Me.txtFUNCAO_TAM.MaxLength = 3
        Me.txtFUNCAO_TAM.Name = "txtFUNCAO_TAM"
        Me.txtFUNCAO_TAM.Size = New System.Drawing.Size(50, 21)
        Me.txtFUNCAO_TAM.TabIndex = 25
        '
        'txtFUNCAO_INI
        '
        Me.txtFUNCAO_INI.Enabled = False
        Me.txtFUNCAO_INI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFUNCAO_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFUNCAO_INI.Location = New System.Drawing.Point(139, 256)
        Me.txtFUNCAO_INI.MaxLength = 3
        Me.txtFUNCAO_INI.Name = "txtFUNCAO_INI"
        Me.txtFUNCAO_INI.Size = New System.Drawing.Size(50, 21)
        Me.txtFUNCAO_INI.TabIndex = 24
        '
        'chkFUNCAO
        '
        Me.chkFUNCAO.AutoSize = True
        Me.chkFUNCAO.Location = New System.Drawing.Point(21, 260)
        Me.chkFUNCAO.Name = "chkFUNCAO"
        Me.chkFUNCAO.Size = New System.Drawing.Size(66, 17)
        Me.chkFUNCAO.TabIndex = 23
        Me.chkFUNCAO.Text = "Função"
        Me.chkFUNCAO.UseVisualStyleBackColor = True
        '
        'chkSENTIDO
        '
        Me.chkSENTIDO.AutoSize = True
        Me.chkSENTIDO.Location = New System.Drawing.Point(21, 235)
        Me.chkSENTIDO.Name = "chkSENTIDO"
        Me.chkSENTIDO.Size = New System.Drawing.Size(69, 17)
        Me.chkSENTIDO.TabIndex = 20
        Me.chkSENTIDO.Text = "Sentido"
        Me.chkSENTIDO.UseVisualStyleBackColor = True
        '
        'chkEQUIPAMENTO
        '
        Me.chkEQUIPAMENTO.AutoSize = True
        Me.chkEQUIPAMENTO.Location = New System.Drawing.Point(21, 208)
        Me.chkEQUIPAMENTO.Name = "chkEQUIPAMENTO"
        Me.chkEQUIPAMENTO.Size = New System.Drawing.Size(100, 17)
        Me.chkEQUIPAMENTO.TabIndex = 17
        Me.chkEQUIPAMENTO.Text = "Equipamento"
        Me.chkEQUIPAMENTO.UseVisualStyleBackColor = True
        '
        'txtPALAVRA_SAIDA
        '
        Me.txtPALAVRA_SAIDA.Enabled = False
        Me.txtPALAVRA_SAIDA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPALAVRA_SAIDA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPALAVRA_SAIDA.Location = New System.Drawing.Point(396, 231)
        Me.txtPALAVRA_SAIDA.MaxLength = 50
        Me.txtPALAVRA_SAIDA.Name = "txtPALAVRA_SAIDA"
        Me.txtPALAVRA_SAIDA.Size = New System.Drawing.Size(177, 21)
        Me.txtPALAVRA_SAIDA.TabIndex = 28
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Enabled = False
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(305, 239)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 13)
        Me.Label11.TabIndex = 82
        Me.Label11.Text = "Palavra Saída"
        '
        'txtFORMATO_DATA
        '
        Me.txtFORMATO_DATA.Enabled = False
        Me.txtFORMATO_DATA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFORMATO_DATA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFORMATO_DATA.Location = New System.Drawing.Point(396, 150)
        Me.txtFORMATO_DATA.MaxLength = 50
        Me.txtFORMATO_DATA.Name = "txtFORMATO_DATA"
        Me.txtFORMATO_DATA.Size = New System.Drawing.Size(177, 21)
        Me.txtFORMATO_DATA.TabIndex = 27
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Enabled = False
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(305, 158)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 13)
        Me.Label7.TabIndex = 80
        Me.Label7.Text = "Formato Data"
        '
        'txtSENTIDO_TAM
        '
        Me.txtSENTIDO_TAM.Enabled = False
        Me.txtSENTIDO_TAM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSENTIDO_TAM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSENTIDO_TAM.Location = New System.Drawing.Point(195, 231)
        Me.txtSENTIDO_TAM.MaxLength = 3
        Me.txtSENTIDO_TAM.Name = "txtSENTIDO_TAM"
        Me.txtSENTIDO_TAM.Size = New System.Drawing.Size(50, 21)
        Me.txtSENTIDO_TAM.TabIndex = 22
        '
        'txtSENTIDO_INI
        '
        Me.txtSENTIDO_INI.Enabled = False
        Me.txtSENTIDO_INI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSENTIDO_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSENTIDO_INI.Location = New System.Drawing.Point(139, 231)
        Me.txtSENTIDO_INI.MaxLength = 3
        Me.txtSENTIDO_INI.Name = "txtSENTIDO_INI"
        Me.txtSENTIDO_INI.Size = New System.Drawing.Size(50, 21)
        Me.txtSENTIDO_INI.TabIndex = 21
        '
        'txtEQUIP_TAM
        '
        Me.txtEQUIP_TAM.Enabled = False
        Me.txtEQUIP_TAM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEQUIP_TAM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtEQUIP_TAM.Location = New System.Drawing.Point(195, 204)
        Me.txtEQUIP_TAM.MaxLength = 3
        Me.txtEQUIP_TAM.Name = "txtEQUIP_TAM"
        Me.txtEQUIP_TAM.Size = New System.Drawing.Size(50, 21)
        Me.txtEQUIP_TAM.TabIndex = 19
        '
        'txtEQUIP_INI
        '
        Me.txtEQUIP_INI.Enabled = False
        Me.txtEQUIP_INI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEQUIP_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtEQUIP_INI.Location = New System.Drawing.Point(139, 204)
        Me.txtEQUIP_INI.MaxLength = 3
        Me.txtEQUIP_INI.Name = "txtEQUIP_INI"
        Me.txtEQUIP_INI.Size = New System.Drawing.Size(50, 21)
        Me.txtEQUIP_INI.TabIndex = 18
        '
        'txtHORA_TAM
        '
        Me.txtHORA_TAM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHORA_TAM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtHORA_TAM.Location = New System.Drawing.Point(195, 177)
        Me.txtHORA_TAM.MaxLength = 3
        Me.txtHORA_TAM.Name = "txtHORA_TAM"
        Me.txtHORA_TAM.Size = New System.Drawing.Size(50, 21)
        Me.txtHORA_TAM.TabIndex = 16
        '
        'txtHORA_INI
        '
        Me.txtHORA_INI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHORA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtHORA_INI.Location = New System.Drawing.Point(139, 177)
        Me.txtHORA_INI.MaxLength = 3
        Me.txtHORA_INI.Name = "txtHORA_INI"
        Me.txtHORA_INI.Size = New System.Drawing.Size(50, 21)
        Me.txtHORA_INI.TabIndex = 15
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(18, 185)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(34, 13)
        Me.Label15.TabIndex = 69
        Me.Label15.Text = "Hora"
        '
        'txtDATA_TAM
        '
        Me.txtDATA_TAM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDATA_TAM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDATA_TAM.Location = New System.Drawing.Point(195, 150)
        Me.txtDATA_TAM.MaxLength = 3
        Me.txtDATA_TAM.Name = "txtDATA_TAM"
        Me.txtDATA_TAM.Size = New System.Drawing.Size(50, 21)
        Me.txtDATA_TAM.TabIndex = 14
        '
        'txtDATA_INI
        '
        Me.txtDATA_INI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDATA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDATA_INI.Location = New System.Drawing.Point(139, 150)
        Me.txtDATA_INI.MaxLength = 3
        Me.txtDATA_INI.Name = "txtDATA_INI"
        Me.txtDATA_INI.Size = New System.Drawing.Size(50, 21)
        Me.txtDATA_INI.TabIndex = 13
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(18, 158)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 13)
        Me.Label16.TabIndex = 66
        Me.Label16.Text = "Data"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(192, 107)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 13)
        Me.Label17.TabIndex = 65
        Me.Label17.Text = "Tamanho"
        '
        'txtMAT_TAM
        '
        Me.txtMAT_TAM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMAT_TAM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMAT_TAM.Location = New System.Drawing.Point(195, 123)
        Me.txtMAT_TAM.MaxLength = 3
        Me.txtMAT_TAM.Name = "txtMAT_TAM"
        Me.txtMAT_TAM.Size = New System.Drawing.Size(50, 21)
        Me.txtMAT_TAM.TabIndex = 12
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(136, 107)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 13)
        Me.Label18.TabIndex = 63
        Me.Label18.Text = "Inicio"
        '
        'txtMAT_INI
        '
        Me.txtMAT_INI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMAT_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMAT_INI.Location = New System.Drawing.Point(139, 123)
        Me.txtMAT_INI.MaxLength = 3
        Me.txtMAT_INI.Name = "txtMAT_INI"
        Me.txtMAT_INI.Size = New System.Drawing.Size(50, 21)
        Me.txtMAT_INI.TabIndex = 11
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(18, 131)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(97, 13)
        Me.Label19.TabIndex = 61
        Me.Label19.Text = "Nº Identificador"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(13, 13)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(244, 18)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "Arquivo de Coleta de Batidas"
        '
        'frmEQUIPAMENTOS_MODELOS_DADOS
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(636, 460)
        Me.Controls.Add(Me.pnlCOLETA)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEQUIPAMENTOS_MODELOS_DADOS"
        Me.Text = "Modelos de Equipamentos"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlCOLETA.ResumeLayout(False)
        Me.pnlCOLETA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Panel1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents txtJANELA_COLETA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtPRG_COLETA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtPRG_ENVIO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtPRG_DIGITAIS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtPRG_CONFIG As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lblVERSAO As System.Windows.Forms.Label
    Friend WithEvents lnkDIGITAIS As System.Windows.Forms.LinkLabel
    Friend WithEvents lblVELOCIDADE As System.Windows.Forms.Label
    Friend WithEvents chkUSA_DIGITAIS As System.Windows.Forms.CheckBox
    Friend WithEvents txtMODELO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtMARCA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkBUSCAR_DIRETORIO As System.Windows.Forms.CheckBox
    Friend WithEvents lblPORTA As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnABRIR_PRG_COLETA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnABRIR_PRG_ENVIO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnABRIR_PRG_DIGITAIS As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnABRIR_PRG_CONFIG As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents lnkCONFIG_COLETA As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlCOLETA As Galnelia.ControlsNet.secPANEL
    Friend WithEvents txtFUNCAO_TAM As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtFUNCAO_INI As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkFUNCAO As System.Windows.Forms.CheckBox
    Friend WithEvents chkSENTIDO As System.Windows.Forms.CheckBox
    Friend WithEvents chkEQUIPAMENTO As System.Windows.Forms.CheckBox
    Friend WithEvents txtPALAVRA_SAIDA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtFORMATO_DATA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSENTIDO_TAM As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtSENTIDO_INI As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtEQUIP_TAM As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtEQUIP_INI As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtHORA_TAM As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtHORA_INI As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtDATA_TAM As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtDATA_INI As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtMAT_TAM As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtMAT_INI As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnABRIR_ARQUIVO_COLETA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents txtARQUIVO_COLETA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkCONFIGURAR_FORMATO_DATA As System.Windows.Forms.CheckBox
End Class
