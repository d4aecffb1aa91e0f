Partial Class frmPROCESSOS_DADOS
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPROCESSOS_DADOS))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdCONCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.lblSTATUS = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL()
        Me.pnlDICA = New Galnelia.ControlsNet.secPANEL()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblDICA = New System.Windows.Forms.Label()
        Me.SecPANEL2 = New Galnelia.ControlsNet.secPANEL()
        Me.dgmFLUXOGRAMA = New Dalssoft.DiagramNet.Designer()
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL()
        Me.tvwACOES = New System.Windows.Forms.TreeView()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlUSUARIOS = New System.Windows.Forms.Panel()
        Me.txtALTERADO = New Galnelia.ControlsNet.secTEXT()
        Me.txtINCLUIDO = New Galnelia.ControlsNet.secTEXT()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtDESCRICAO = New Galnelia.ControlsNet.secTEXT()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.pnlCONFIG_ACIONAR_RELE = New Galnelia.ControlsNet.secPANEL()
        Me.pnl3 = New System.Windows.Forms.Panel()
        Me.txtCFG_RELE_TEMPO24 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl24 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO23 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl23 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO22 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl22 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO21 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl21 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO20 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl20 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO19 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl19 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO18 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl18 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO17 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl17 = New System.Windows.Forms.Label()
        Me.pnl2 = New System.Windows.Forms.Panel()
        Me.txtCFG_RELE_TEMPO16 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl16 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO15 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl15 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO14 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl14 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO13 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl13 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO12 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO11 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO10 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO9 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl9 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO8 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl8 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO7 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO6 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO5 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO4 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO3 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.txtCFG_RELE_TEMPO2 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.cboCFG_RELE_EQUIPAMENTO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.txtCFG_RELE_TEMPO1 = New Galnelia.ControlsNet.secTEXT()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnCFG_RELE_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCFG_RELE_FECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlCONFIG_AGUARDAR_SEGUNDOS = New Galnelia.ControlsNet.secPANEL()
        Me.txtCFG_AGUARDAR_SEG_TEMPO = New Galnelia.ControlsNet.secTEXT()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnCFG_AGUARDAR_SEG_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCFG_AGUARDAR_SEG_FECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.pnlCONFIG_ENVIAR_EMAIL = New Galnelia.ControlsNet.secPANEL()
        Me.txtCFG_ENV_EMAIL_TEXTO = New Galnelia.ControlsNet.secTEXT()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtCFG_ENV_EMAIL_DESTINATARIO = New Galnelia.ControlsNet.secTEXT()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCFG_ENV_EMAIL_ASSUNTO = New Galnelia.ControlsNet.secTEXT()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnCFG_ENVIAR_EMAIL_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCFG_ENVIAR_EMAIL_FECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnlCONFIG_ENVIAR_SMS = New Galnelia.ControlsNet.secPANEL()
        Me.txtCFG_ENV_SMS_MENSAGEM = New Galnelia.ControlsNet.secTEXT()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtCFG_ENV_SMS_NUMERO = New Galnelia.ControlsNet.secTEXT()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnCFG_ENVIAR_SMS_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCFG_ENVIAR_SMS_FECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.pnlCONFIG_GRAVAR_AVISO = New Galnelia.ControlsNet.secPANEL()
        Me.cboCFG_GRAVAR_AVISO_TIPO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.txtCFG_GRAVAR_AVISO_MENSAGEM = New Galnelia.ControlsNet.secTEXT()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.btnCFG_GRAVAR_AVISO_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCFG_GRAVAR_AVISO_FECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.pnlCONFIG_GRAVAR_IMAGEM = New Galnelia.ControlsNet.secPANEL()
        Me.chkIMAGEM_EMAIL = New System.Windows.Forms.CheckBox()
        Me.txtCFG_GRAVAR_IMAGEM_DESTINATARIO = New Galnelia.ControlsNet.secTEXT()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtCFG_GRAVAR_IMAGEM_ASSUNTO = New Galnelia.ControlsNet.secTEXT()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cboCFG_GRAVAR_IMAGEM_CAMERA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.txtCFG_GRAVAR_IMAGEM_TEXTO = New Galnelia.ControlsNet.secTEXT()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btnCFG_GRAVAR_IMAGEM_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCFG_GRAVAR_IMAGEM_FECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.pnlCONFIG_EXECUTAR_PRG = New Galnelia.ControlsNet.secPANEL()
        Me.btnABRIR_PRG_CONFIG = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.txtPRG_PARAMETROS = New Galnelia.ControlsNet.secTEXT()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtPRG_CAMINHO = New Galnelia.ControlsNet.secTEXT()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cmdPRG_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.cmdPRG_FECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label32 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlDICA.SuspendLayout()
        Me.SecPANEL2.SuspendLayout()
        Me.SecPANEL1.SuspendLayout()
        Me.pnlUSUARIOS.SuspendLayout()
        Me.pnlCONFIG_ACIONAR_RELE.SuspendLayout()
        Me.pnl3.SuspendLayout()
        Me.pnl2.SuspendLayout()
        Me.pnlCONFIG_AGUARDAR_SEGUNDOS.SuspendLayout()
        Me.pnlCONFIG_ENVIAR_EMAIL.SuspendLayout()
        Me.pnlCONFIG_ENVIAR_SMS.SuspendLayout()
        Me.pnlCONFIG_GRAVAR_AVISO.SuspendLayout()
        Me.pnlCONFIG_GRAVAR_IMAGEM.SuspendLayout()
        Me.pnlCONFIG_EXECUTAR_PRG.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "acao.gif")
        '
        'cmdCONCLUIR
        '
        Me.cmdCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCONCLUIR.Location = New System.Drawing.Point(12, 489)
        Me.cmdCONCLUIR.Name = "cmdCONCLUIR"
        Me.cmdCONCLUIR.Size = New System.Drawing.Size(80, 20)
        Me.cmdCONCLUIR.TabIndex = 3
        Me.cmdCONCLUIR.Text = "Concluir"
        Me.cmdCONCLUIR.UseVisualStyleBackColor = True
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblSTATUS.Location = New System.Drawing.Point(160, 31)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(89, 13)
        Me.lblSTATUS.TabIndex = 6
        Me.lblSTATUS.Text = "Incluir - Editar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 18)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Processos |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iPROCESSO
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.pnlDICA)
        Me.Panel1.Controls.Add(Me.SecPANEL2)
        Me.Panel1.Controls.Add(Me.SecPANEL1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.pnlUSUARIOS)
        Me.Panel1.Controls.Add(Me.txtDESCRICAO)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 60)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(977, 423)
        Me.Panel1.TabIndex = 0
        '
        'pnlDICA
        '
        Me.pnlDICA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDICA.BackColor = System.Drawing.SystemColors.Info
        Me.pnlDICA.Controls.Add(Me.Label29)
        Me.pnlDICA.Controls.Add(Me.lblDICA)
        Me.pnlDICA.Location = New System.Drawing.Point(224, 102)
        Me.pnlDICA.Name = "pnlDICA"
        Me.pnlDICA.Size = New System.Drawing.Size(738, 25)
        Me.pnlDICA.TabIndex = 130
        Me.pnlDICA.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(6, 6)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(39, 13)
        Me.Label29.TabIndex = 84
        Me.Label29.Text = "Dica:"
        '
        'lblDICA
        '
        Me.lblDICA.AutoSize = True
        Me.lblDICA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDICA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblDICA.Location = New System.Drawing.Point(51, 6)
        Me.lblDICA.Name = "lblDICA"
        Me.lblDICA.Size = New System.Drawing.Size(14, 13)
        Me.lblDICA.TabIndex = 83
        Me.lblDICA.Text = "_"
        '
        'SecPANEL2
        '
        Me.SecPANEL2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL2.Controls.Add(Me.dgmFLUXOGRAMA)
        Me.SecPANEL2.Location = New System.Drawing.Point(224, 133)
        Me.SecPANEL2.Name = "SecPANEL2"
        Me.SecPANEL2.Size = New System.Drawing.Size(738, 272)
        Me.SecPANEL2.TabIndex = 72
        '
        'dgmFLUXOGRAMA
        '
        Me.dgmFLUXOGRAMA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgmFLUXOGRAMA.AutoScroll = True
        Me.dgmFLUXOGRAMA.BackColor = System.Drawing.SystemColors.Window
        Me.dgmFLUXOGRAMA.Location = New System.Drawing.Point(1, 1)
        Me.dgmFLUXOGRAMA.Name = "dgmFLUXOGRAMA"
        Me.dgmFLUXOGRAMA.Size = New System.Drawing.Size(736, 270)
        Me.dgmFLUXOGRAMA.TabIndex = 1
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.Controls.Add(Me.tvwACOES)
        Me.SecPANEL1.Location = New System.Drawing.Point(19, 133)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(199, 272)
        Me.SecPANEL1.TabIndex = 71
        '
        'tvwACOES
        '
        Me.tvwACOES.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tvwACOES.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvwACOES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.tvwACOES.ImageIndex = 0
        Me.tvwACOES.ImageList = Me.ImageList1
        Me.tvwACOES.Location = New System.Drawing.Point(1, 1)
        Me.tvwACOES.Name = "tvwACOES"
        Me.tvwACOES.SelectedImageIndex = 0
        Me.tvwACOES.Size = New System.Drawing.Size(197, 270)
        Me.tvwACOES.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 18)
        Me.Label6.TabIndex = 70
        Me.Label6.Text = "Configurações "
        '
        'pnlUSUARIOS
        '
        Me.pnlUSUARIOS.Controls.Add(Me.txtALTERADO)
        Me.pnlUSUARIOS.Controls.Add(Me.txtINCLUIDO)
        Me.pnlUSUARIOS.Controls.Add(Me.Label17)
        Me.pnlUSUARIOS.Controls.Add(Me.Label18)
        Me.pnlUSUARIOS.Location = New System.Drawing.Point(486, 17)
        Me.pnlUSUARIOS.Name = "pnlUSUARIOS"
        Me.pnlUSUARIOS.Size = New System.Drawing.Size(345, 55)
        Me.pnlUSUARIOS.TabIndex = 69
        Me.pnlUSUARIOS.Visible = False
        '
        'txtALTERADO
        '
        Me.txtALTERADO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtALTERADO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtALTERADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtALTERADO.Location = New System.Drawing.Point(107, 27)
        Me.txtALTERADO.Name = "txtALTERADO"
        Me.txtALTERADO.ReadOnly = True
        Me.txtALTERADO.Size = New System.Drawing.Size(225, 21)
        Me.txtALTERADO.TabIndex = 30
        Me.txtALTERADO.TabStop = False
        '
        'txtINCLUIDO
        '
        Me.txtINCLUIDO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtINCLUIDO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtINCLUIDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtINCLUIDO.Location = New System.Drawing.Point(107, 0)
        Me.txtINCLUIDO.Name = "txtINCLUIDO"
        Me.txtINCLUIDO.ReadOnly = True
        Me.txtINCLUIDO.Size = New System.Drawing.Size(225, 21)
        Me.txtINCLUIDO.TabIndex = 0
        Me.txtINCLUIDO.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(3, 30)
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
        Me.Label18.Location = New System.Drawing.Point(3, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Incluído por"
        '
        'txtDESCRICAO
        '
        Me.txtDESCRICAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDESCRICAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDESCRICAO.Location = New System.Drawing.Point(118, 45)
        Me.txtDESCRICAO.MaxLength = 50
        Me.txtDESCRICAO.Name = "txtDESCRICAO"
        Me.txtDESCRICAO.Size = New System.Drawing.Size(292, 21)
        Me.txtDESCRICAO.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(16, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 13)
        Me.Label7.TabIndex = 63
        Me.Label7.Text = "Descrição"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 18)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Dados de Identificação"
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCANCELAR.Location = New System.Drawing.Point(98, 489)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 8
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'pnlCONFIG_ACIONAR_RELE
        '
        Me.pnlCONFIG_ACIONAR_RELE.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.btnCFG_RELE_OK)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.btnCFG_RELE_FECHAR)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.pnl3)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.pnl2)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.txtCFG_RELE_TEMPO8)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.lbl8)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.txtCFG_RELE_TEMPO7)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.lbl7)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.txtCFG_RELE_TEMPO6)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.lbl6)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.txtCFG_RELE_TEMPO5)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.lbl5)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.txtCFG_RELE_TEMPO4)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.lbl4)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.txtCFG_RELE_TEMPO3)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.lbl3)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.txtCFG_RELE_TEMPO2)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.lbl2)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.cboCFG_RELE_EQUIPAMENTO)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.txtCFG_RELE_TEMPO1)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.lbl1)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.Label5)
        Me.pnlCONFIG_ACIONAR_RELE.Controls.Add(Me.Label3)
        Me.pnlCONFIG_ACIONAR_RELE.Location = New System.Drawing.Point(204, 4)
        Me.pnlCONFIG_ACIONAR_RELE.Name = "pnlCONFIG_ACIONAR_RELE"
        Me.pnlCONFIG_ACIONAR_RELE.Size = New System.Drawing.Size(230, 161)
        Me.pnlCONFIG_ACIONAR_RELE.TabIndex = 35
        Me.pnlCONFIG_ACIONAR_RELE.Visible = False
        '
        'pnl3
        '
        Me.pnl3.Controls.Add(Me.txtCFG_RELE_TEMPO24)
        Me.pnl3.Controls.Add(Me.lbl24)
        Me.pnl3.Controls.Add(Me.txtCFG_RELE_TEMPO23)
        Me.pnl3.Controls.Add(Me.lbl23)
        Me.pnl3.Controls.Add(Me.txtCFG_RELE_TEMPO22)
        Me.pnl3.Controls.Add(Me.lbl22)
        Me.pnl3.Controls.Add(Me.txtCFG_RELE_TEMPO21)
        Me.pnl3.Controls.Add(Me.lbl21)
        Me.pnl3.Controls.Add(Me.txtCFG_RELE_TEMPO20)
        Me.pnl3.Controls.Add(Me.lbl20)
        Me.pnl3.Controls.Add(Me.txtCFG_RELE_TEMPO19)
        Me.pnl3.Controls.Add(Me.lbl19)
        Me.pnl3.Controls.Add(Me.txtCFG_RELE_TEMPO18)
        Me.pnl3.Controls.Add(Me.lbl18)
        Me.pnl3.Controls.Add(Me.txtCFG_RELE_TEMPO17)
        Me.pnl3.Controls.Add(Me.lbl17)
        Me.pnl3.Location = New System.Drawing.Point(8, 306)
        Me.pnl3.Name = "pnl3"
        Me.pnl3.Size = New System.Drawing.Size(356, 114)
        Me.pnl3.TabIndex = 120
        '
        'txtCFG_RELE_TEMPO24
        '
        Me.txtCFG_RELE_TEMPO24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO24.Location = New System.Drawing.Point(290, 90)
        Me.txtCFG_RELE_TEMPO24.MaxLength = 3
        Me.txtCFG_RELE_TEMPO24.Name = "txtCFG_RELE_TEMPO24"
        Me.txtCFG_RELE_TEMPO24.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO24.TabIndex = 24
        '
        'lbl24
        '
        Me.lbl24.AutoSize = True
        Me.lbl24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl24.Location = New System.Drawing.Point(191, 98)
        Me.lbl24.Name = "lbl24"
        Me.lbl24.Size = New System.Drawing.Size(93, 13)
        Me.lbl24.TabIndex = 119
        Me.lbl24.Text = "Tempo Rele 24"
        '
        'txtCFG_RELE_TEMPO23
        '
        Me.txtCFG_RELE_TEMPO23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO23.Location = New System.Drawing.Point(289, 63)
        Me.txtCFG_RELE_TEMPO23.MaxLength = 3
        Me.txtCFG_RELE_TEMPO23.Name = "txtCFG_RELE_TEMPO23"
        Me.txtCFG_RELE_TEMPO23.Size = New System.Drawing.Size(55, 21)
        Me.txtCFG_RELE_TEMPO23.TabIndex = 23
        '
        'lbl23
        '
        Me.lbl23.AutoSize = True
        Me.lbl23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl23.Location = New System.Drawing.Point(191, 71)
        Me.lbl23.Name = "lbl23"
        Me.lbl23.Size = New System.Drawing.Size(93, 13)
        Me.lbl23.TabIndex = 117
        Me.lbl23.Text = "Tempo Rele 23"
        '
        'txtCFG_RELE_TEMPO22
        '
        Me.txtCFG_RELE_TEMPO22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO22.Location = New System.Drawing.Point(290, 36)
        Me.txtCFG_RELE_TEMPO22.MaxLength = 3
        Me.txtCFG_RELE_TEMPO22.Name = "txtCFG_RELE_TEMPO22"
        Me.txtCFG_RELE_TEMPO22.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO22.TabIndex = 22
        '
        'lbl22
        '
        Me.lbl22.AutoSize = True
        Me.lbl22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl22.Location = New System.Drawing.Point(192, 44)
        Me.lbl22.Name = "lbl22"
        Me.lbl22.Size = New System.Drawing.Size(93, 13)
        Me.lbl22.TabIndex = 115
        Me.lbl22.Text = "Tempo Rele 22"
        '
        'txtCFG_RELE_TEMPO21
        '
        Me.txtCFG_RELE_TEMPO21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO21.Location = New System.Drawing.Point(290, 9)
        Me.txtCFG_RELE_TEMPO21.MaxLength = 3
        Me.txtCFG_RELE_TEMPO21.Name = "txtCFG_RELE_TEMPO21"
        Me.txtCFG_RELE_TEMPO21.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO21.TabIndex = 21
        '
        'lbl21
        '
        Me.lbl21.AutoSize = True
        Me.lbl21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl21.Location = New System.Drawing.Point(192, 17)
        Me.lbl21.Name = "lbl21"
        Me.lbl21.Size = New System.Drawing.Size(93, 13)
        Me.lbl21.TabIndex = 113
        Me.lbl21.Text = "Tempo Rele 21"
        '
        'txtCFG_RELE_TEMPO20
        '
        Me.txtCFG_RELE_TEMPO20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO20.Location = New System.Drawing.Point(108, 90)
        Me.txtCFG_RELE_TEMPO20.MaxLength = 3
        Me.txtCFG_RELE_TEMPO20.Name = "txtCFG_RELE_TEMPO20"
        Me.txtCFG_RELE_TEMPO20.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO20.TabIndex = 20
        '
        'lbl20
        '
        Me.lbl20.AutoSize = True
        Me.lbl20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl20.Location = New System.Drawing.Point(12, 98)
        Me.lbl20.Name = "lbl20"
        Me.lbl20.Size = New System.Drawing.Size(93, 13)
        Me.lbl20.TabIndex = 111
        Me.lbl20.Text = "Tempo Rele 20"
        '
        'txtCFG_RELE_TEMPO19
        '
        Me.txtCFG_RELE_TEMPO19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO19.Location = New System.Drawing.Point(108, 63)
        Me.txtCFG_RELE_TEMPO19.MaxLength = 3
        Me.txtCFG_RELE_TEMPO19.Name = "txtCFG_RELE_TEMPO19"
        Me.txtCFG_RELE_TEMPO19.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO19.TabIndex = 19
        '
        'lbl19
        '
        Me.lbl19.AutoSize = True
        Me.lbl19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl19.Location = New System.Drawing.Point(12, 71)
        Me.lbl19.Name = "lbl19"
        Me.lbl19.Size = New System.Drawing.Size(93, 13)
        Me.lbl19.TabIndex = 109
        Me.lbl19.Text = "Tempo Rele 19"
        '
        'txtCFG_RELE_TEMPO18
        '
        Me.txtCFG_RELE_TEMPO18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO18.Location = New System.Drawing.Point(108, 36)
        Me.txtCFG_RELE_TEMPO18.MaxLength = 3
        Me.txtCFG_RELE_TEMPO18.Name = "txtCFG_RELE_TEMPO18"
        Me.txtCFG_RELE_TEMPO18.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO18.TabIndex = 18
        '
        'lbl18
        '
        Me.lbl18.AutoSize = True
        Me.lbl18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl18.Location = New System.Drawing.Point(12, 44)
        Me.lbl18.Name = "lbl18"
        Me.lbl18.Size = New System.Drawing.Size(93, 13)
        Me.lbl18.TabIndex = 108
        Me.lbl18.Text = "Tempo Rele 18"
        '
        'txtCFG_RELE_TEMPO17
        '
        Me.txtCFG_RELE_TEMPO17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO17.Location = New System.Drawing.Point(108, 9)
        Me.txtCFG_RELE_TEMPO17.MaxLength = 3
        Me.txtCFG_RELE_TEMPO17.Name = "txtCFG_RELE_TEMPO17"
        Me.txtCFG_RELE_TEMPO17.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO17.TabIndex = 17
        '
        'lbl17
        '
        Me.lbl17.AutoSize = True
        Me.lbl17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl17.Location = New System.Drawing.Point(12, 17)
        Me.lbl17.Name = "lbl17"
        Me.lbl17.Size = New System.Drawing.Size(93, 13)
        Me.lbl17.TabIndex = 107
        Me.lbl17.Text = "Tempo Rele 17"
        '
        'pnl2
        '
        Me.pnl2.Controls.Add(Me.txtCFG_RELE_TEMPO16)
        Me.pnl2.Controls.Add(Me.lbl16)
        Me.pnl2.Controls.Add(Me.txtCFG_RELE_TEMPO15)
        Me.pnl2.Controls.Add(Me.lbl15)
        Me.pnl2.Controls.Add(Me.txtCFG_RELE_TEMPO14)
        Me.pnl2.Controls.Add(Me.lbl14)
        Me.pnl2.Controls.Add(Me.txtCFG_RELE_TEMPO13)
        Me.pnl2.Controls.Add(Me.lbl13)
        Me.pnl2.Controls.Add(Me.txtCFG_RELE_TEMPO12)
        Me.pnl2.Controls.Add(Me.lbl12)
        Me.pnl2.Controls.Add(Me.txtCFG_RELE_TEMPO11)
        Me.pnl2.Controls.Add(Me.lbl11)
        Me.pnl2.Controls.Add(Me.txtCFG_RELE_TEMPO10)
        Me.pnl2.Controls.Add(Me.lbl10)
        Me.pnl2.Controls.Add(Me.txtCFG_RELE_TEMPO9)
        Me.pnl2.Controls.Add(Me.lbl9)
        Me.pnl2.Location = New System.Drawing.Point(8, 177)
        Me.pnl2.Name = "pnl2"
        Me.pnl2.Size = New System.Drawing.Size(356, 126)
        Me.pnl2.TabIndex = 104
        '
        'txtCFG_RELE_TEMPO16
        '
        Me.txtCFG_RELE_TEMPO16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO16.Location = New System.Drawing.Point(290, 90)
        Me.txtCFG_RELE_TEMPO16.MaxLength = 3
        Me.txtCFG_RELE_TEMPO16.Name = "txtCFG_RELE_TEMPO16"
        Me.txtCFG_RELE_TEMPO16.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO16.TabIndex = 16
        '
        'lbl16
        '
        Me.lbl16.AutoSize = True
        Me.lbl16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl16.Location = New System.Drawing.Point(191, 98)
        Me.lbl16.Name = "lbl16"
        Me.lbl16.Size = New System.Drawing.Size(93, 13)
        Me.lbl16.TabIndex = 119
        Me.lbl16.Text = "Tempo Rele 16"
        '
        'txtCFG_RELE_TEMPO15
        '
        Me.txtCFG_RELE_TEMPO15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO15.Location = New System.Drawing.Point(289, 63)
        Me.txtCFG_RELE_TEMPO15.MaxLength = 3
        Me.txtCFG_RELE_TEMPO15.Name = "txtCFG_RELE_TEMPO15"
        Me.txtCFG_RELE_TEMPO15.Size = New System.Drawing.Size(55, 21)
        Me.txtCFG_RELE_TEMPO15.TabIndex = 15
        '
        'lbl15
        '
        Me.lbl15.AutoSize = True
        Me.lbl15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl15.Location = New System.Drawing.Point(191, 71)
        Me.lbl15.Name = "lbl15"
        Me.lbl15.Size = New System.Drawing.Size(93, 13)
        Me.lbl15.TabIndex = 117
        Me.lbl15.Text = "Tempo Rele 15"
        '
        'txtCFG_RELE_TEMPO14
        '
        Me.txtCFG_RELE_TEMPO14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO14.Location = New System.Drawing.Point(290, 36)
        Me.txtCFG_RELE_TEMPO14.MaxLength = 3
        Me.txtCFG_RELE_TEMPO14.Name = "txtCFG_RELE_TEMPO14"
        Me.txtCFG_RELE_TEMPO14.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO14.TabIndex = 14
        '
        'lbl14
        '
        Me.lbl14.AutoSize = True
        Me.lbl14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl14.Location = New System.Drawing.Point(192, 44)
        Me.lbl14.Name = "lbl14"
        Me.lbl14.Size = New System.Drawing.Size(93, 13)
        Me.lbl14.TabIndex = 115
        Me.lbl14.Text = "Tempo Rele 14"
        '
        'txtCFG_RELE_TEMPO13
        '
        Me.txtCFG_RELE_TEMPO13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO13.Location = New System.Drawing.Point(290, 9)
        Me.txtCFG_RELE_TEMPO13.MaxLength = 3
        Me.txtCFG_RELE_TEMPO13.Name = "txtCFG_RELE_TEMPO13"
        Me.txtCFG_RELE_TEMPO13.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO13.TabIndex = 13
        '
        'lbl13
        '
        Me.lbl13.AutoSize = True
        Me.lbl13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl13.Location = New System.Drawing.Point(192, 17)
        Me.lbl13.Name = "lbl13"
        Me.lbl13.Size = New System.Drawing.Size(93, 13)
        Me.lbl13.TabIndex = 7
        Me.lbl13.Text = "Tempo Rele 13"
        '
        'txtCFG_RELE_TEMPO12
        '
        Me.txtCFG_RELE_TEMPO12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO12.Location = New System.Drawing.Point(108, 90)
        Me.txtCFG_RELE_TEMPO12.MaxLength = 3
        Me.txtCFG_RELE_TEMPO12.Name = "txtCFG_RELE_TEMPO12"
        Me.txtCFG_RELE_TEMPO12.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO12.TabIndex = 12
        '
        'lbl12
        '
        Me.lbl12.AutoSize = True
        Me.lbl12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl12.Location = New System.Drawing.Point(12, 98)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(93, 13)
        Me.lbl12.TabIndex = 111
        Me.lbl12.Text = "Tempo Rele 12"
        '
        'txtCFG_RELE_TEMPO11
        '
        Me.txtCFG_RELE_TEMPO11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO11.Location = New System.Drawing.Point(108, 63)
        Me.txtCFG_RELE_TEMPO11.MaxLength = 3
        Me.txtCFG_RELE_TEMPO11.Name = "txtCFG_RELE_TEMPO11"
        Me.txtCFG_RELE_TEMPO11.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO11.TabIndex = 11
        '
        'lbl11
        '
        Me.lbl11.AutoSize = True
        Me.lbl11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl11.Location = New System.Drawing.Point(12, 71)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(93, 13)
        Me.lbl11.TabIndex = 109
        Me.lbl11.Text = "Tempo Rele 11"
        '
        'txtCFG_RELE_TEMPO10
        '
        Me.txtCFG_RELE_TEMPO10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO10.Location = New System.Drawing.Point(108, 36)
        Me.txtCFG_RELE_TEMPO10.MaxLength = 3
        Me.txtCFG_RELE_TEMPO10.Name = "txtCFG_RELE_TEMPO10"
        Me.txtCFG_RELE_TEMPO10.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO10.TabIndex = 10
        '
        'lbl10
        '
        Me.lbl10.AutoSize = True
        Me.lbl10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl10.Location = New System.Drawing.Point(12, 44)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(93, 13)
        Me.lbl10.TabIndex = 108
        Me.lbl10.Text = "Tempo Rele 10"
        '
        'txtCFG_RELE_TEMPO9
        '
        Me.txtCFG_RELE_TEMPO9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO9.Location = New System.Drawing.Point(108, 9)
        Me.txtCFG_RELE_TEMPO9.MaxLength = 3
        Me.txtCFG_RELE_TEMPO9.Name = "txtCFG_RELE_TEMPO9"
        Me.txtCFG_RELE_TEMPO9.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO9.TabIndex = 9
        '
        'lbl9
        '
        Me.lbl9.AutoSize = True
        Me.lbl9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl9.Location = New System.Drawing.Point(12, 17)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(86, 13)
        Me.lbl9.TabIndex = 107
        Me.lbl9.Text = "Tempo Rele 9"
        '
        'txtCFG_RELE_TEMPO8
        '
        Me.txtCFG_RELE_TEMPO8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO8.Location = New System.Drawing.Point(298, 142)
        Me.txtCFG_RELE_TEMPO8.MaxLength = 3
        Me.txtCFG_RELE_TEMPO8.Name = "txtCFG_RELE_TEMPO8"
        Me.txtCFG_RELE_TEMPO8.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO8.TabIndex = 8
        '
        'lbl8
        '
        Me.lbl8.AutoSize = True
        Me.lbl8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl8.Location = New System.Drawing.Point(199, 150)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(86, 13)
        Me.lbl8.TabIndex = 87
        Me.lbl8.Text = "Tempo Rele 8"
        Me.lbl8.Visible = False
        '
        'txtCFG_RELE_TEMPO7
        '
        Me.txtCFG_RELE_TEMPO7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO7.Location = New System.Drawing.Point(297, 115)
        Me.txtCFG_RELE_TEMPO7.MaxLength = 3
        Me.txtCFG_RELE_TEMPO7.Name = "txtCFG_RELE_TEMPO7"
        Me.txtCFG_RELE_TEMPO7.Size = New System.Drawing.Size(55, 21)
        Me.txtCFG_RELE_TEMPO7.TabIndex = 7
        '
        'lbl7
        '
        Me.lbl7.AutoSize = True
        Me.lbl7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl7.Location = New System.Drawing.Point(199, 123)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(86, 13)
        Me.lbl7.TabIndex = 85
        Me.lbl7.Text = "Tempo Rele 7"
        Me.lbl7.Visible = False
        '
        'txtCFG_RELE_TEMPO6
        '
        Me.txtCFG_RELE_TEMPO6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO6.Location = New System.Drawing.Point(298, 88)
        Me.txtCFG_RELE_TEMPO6.MaxLength = 3
        Me.txtCFG_RELE_TEMPO6.Name = "txtCFG_RELE_TEMPO6"
        Me.txtCFG_RELE_TEMPO6.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO6.TabIndex = 6
        '
        'lbl6
        '
        Me.lbl6.AutoSize = True
        Me.lbl6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl6.Location = New System.Drawing.Point(200, 96)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(86, 13)
        Me.lbl6.TabIndex = 83
        Me.lbl6.Text = "Tempo Rele 6"
        Me.lbl6.Visible = False
        '
        'txtCFG_RELE_TEMPO5
        '
        Me.txtCFG_RELE_TEMPO5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO5.Location = New System.Drawing.Point(298, 61)
        Me.txtCFG_RELE_TEMPO5.MaxLength = 3
        Me.txtCFG_RELE_TEMPO5.Name = "txtCFG_RELE_TEMPO5"
        Me.txtCFG_RELE_TEMPO5.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO5.TabIndex = 5
        '
        'lbl5
        '
        Me.lbl5.AutoSize = True
        Me.lbl5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl5.Location = New System.Drawing.Point(200, 69)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(86, 13)
        Me.lbl5.TabIndex = 81
        Me.lbl5.Text = "Tempo Rele 5"
        Me.lbl5.Visible = False
        '
        'txtCFG_RELE_TEMPO4
        '
        Me.txtCFG_RELE_TEMPO4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO4.Location = New System.Drawing.Point(116, 142)
        Me.txtCFG_RELE_TEMPO4.MaxLength = 3
        Me.txtCFG_RELE_TEMPO4.Name = "txtCFG_RELE_TEMPO4"
        Me.txtCFG_RELE_TEMPO4.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO4.TabIndex = 4
        Me.txtCFG_RELE_TEMPO4.Visible = False
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4.Location = New System.Drawing.Point(20, 150)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(86, 13)
        Me.lbl4.TabIndex = 75
        Me.lbl4.Text = "Tempo Rele 4"
        Me.lbl4.Visible = False
        '
        'txtCFG_RELE_TEMPO3
        '
        Me.txtCFG_RELE_TEMPO3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO3.Location = New System.Drawing.Point(116, 115)
        Me.txtCFG_RELE_TEMPO3.MaxLength = 3
        Me.txtCFG_RELE_TEMPO3.Name = "txtCFG_RELE_TEMPO3"
        Me.txtCFG_RELE_TEMPO3.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO3.TabIndex = 3
        Me.txtCFG_RELE_TEMPO3.Visible = False
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3.Location = New System.Drawing.Point(20, 123)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(86, 13)
        Me.lbl3.TabIndex = 73
        Me.lbl3.Text = "Tempo Rele 3"
        Me.lbl3.Visible = False
        '
        'txtCFG_RELE_TEMPO2
        '
        Me.txtCFG_RELE_TEMPO2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO2.Location = New System.Drawing.Point(116, 88)
        Me.txtCFG_RELE_TEMPO2.MaxLength = 3
        Me.txtCFG_RELE_TEMPO2.Name = "txtCFG_RELE_TEMPO2"
        Me.txtCFG_RELE_TEMPO2.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO2.TabIndex = 2
        Me.txtCFG_RELE_TEMPO2.Visible = False
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2.Location = New System.Drawing.Point(20, 96)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(86, 13)
        Me.lbl2.TabIndex = 71
        Me.lbl2.Text = "Tempo Rele 2"
        Me.lbl2.Visible = False
        '
        'cboCFG_RELE_EQUIPAMENTO
        '
        Me.cboCFG_RELE_EQUIPAMENTO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCFG_RELE_EQUIPAMENTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCFG_RELE_EQUIPAMENTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCFG_RELE_EQUIPAMENTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCFG_RELE_EQUIPAMENTO.FormattingEnabled = True
        Me.cboCFG_RELE_EQUIPAMENTO.Items.AddRange(New Object() {"Parar Processo", "Aguardar Segundos", "Gravar Aviso", "Enviar Email", "Enviar SMS", "Gravar Foto"})
        Me.cboCFG_RELE_EQUIPAMENTO.Location = New System.Drawing.Point(116, 34)
        Me.cboCFG_RELE_EQUIPAMENTO.Name = "cboCFG_RELE_EQUIPAMENTO"
        Me.cboCFG_RELE_EQUIPAMENTO.Size = New System.Drawing.Size(99, 21)
        Me.cboCFG_RELE_EQUIPAMENTO.TabIndex = 0
        '
        'txtCFG_RELE_TEMPO1
        '
        Me.txtCFG_RELE_TEMPO1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_RELE_TEMPO1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_RELE_TEMPO1.Location = New System.Drawing.Point(116, 61)
        Me.txtCFG_RELE_TEMPO1.MaxLength = 3
        Me.txtCFG_RELE_TEMPO1.Name = "txtCFG_RELE_TEMPO1"
        Me.txtCFG_RELE_TEMPO1.Size = New System.Drawing.Size(54, 21)
        Me.txtCFG_RELE_TEMPO1.TabIndex = 1
        Me.txtCFG_RELE_TEMPO1.Visible = False
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.Location = New System.Drawing.Point(20, 69)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(86, 13)
        Me.lbl1.TabIndex = 69
        Me.lbl1.Text = "Tempo Rele 1"
        Me.lbl1.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 13)
        Me.Label5.TabIndex = 66
        Me.Label5.Text = "Equip. Especial"
        '
        'btnCFG_RELE_OK
        '
        Me.btnCFG_RELE_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCFG_RELE_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCFG_RELE_OK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCFG_RELE_OK.Location = New System.Drawing.Point(57, 125)
        Me.btnCFG_RELE_OK.Name = "btnCFG_RELE_OK"
        Me.btnCFG_RELE_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnCFG_RELE_OK.TabIndex = 25
        Me.btnCFG_RELE_OK.Text = "OK"
        Me.btnCFG_RELE_OK.UseVisualStyleBackColor = True
        '
        'btnCFG_RELE_FECHAR
        '
        Me.btnCFG_RELE_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCFG_RELE_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCFG_RELE_FECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCFG_RELE_FECHAR.Location = New System.Drawing.Point(140, 125)
        Me.btnCFG_RELE_FECHAR.Name = "btnCFG_RELE_FECHAR"
        Me.btnCFG_RELE_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnCFG_RELE_FECHAR.TabIndex = 26
        Me.btnCFG_RELE_FECHAR.Text = "Fechar"
        Me.btnCFG_RELE_FECHAR.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(7, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 14)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Acionar Relé"
        '
        'pnlCONFIG_AGUARDAR_SEGUNDOS
        '
        Me.pnlCONFIG_AGUARDAR_SEGUNDOS.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCONFIG_AGUARDAR_SEGUNDOS.Controls.Add(Me.txtCFG_AGUARDAR_SEG_TEMPO)
        Me.pnlCONFIG_AGUARDAR_SEGUNDOS.Controls.Add(Me.Label12)
        Me.pnlCONFIG_AGUARDAR_SEGUNDOS.Controls.Add(Me.btnCFG_AGUARDAR_SEG_OK)
        Me.pnlCONFIG_AGUARDAR_SEGUNDOS.Controls.Add(Me.btnCFG_AGUARDAR_SEG_FECHAR)
        Me.pnlCONFIG_AGUARDAR_SEGUNDOS.Controls.Add(Me.Label14)
        Me.pnlCONFIG_AGUARDAR_SEGUNDOS.Location = New System.Drawing.Point(549, 17)
        Me.pnlCONFIG_AGUARDAR_SEGUNDOS.Name = "pnlCONFIG_AGUARDAR_SEGUNDOS"
        Me.pnlCONFIG_AGUARDAR_SEGUNDOS.Size = New System.Drawing.Size(209, 112)
        Me.pnlCONFIG_AGUARDAR_SEGUNDOS.TabIndex = 36
        Me.pnlCONFIG_AGUARDAR_SEGUNDOS.Visible = False
        '
        'txtCFG_AGUARDAR_SEG_TEMPO
        '
        Me.txtCFG_AGUARDAR_SEG_TEMPO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_AGUARDAR_SEG_TEMPO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_AGUARDAR_SEG_TEMPO.Location = New System.Drawing.Point(111, 38)
        Me.txtCFG_AGUARDAR_SEG_TEMPO.MaxLength = 5
        Me.txtCFG_AGUARDAR_SEG_TEMPO.Name = "txtCFG_AGUARDAR_SEG_TEMPO"
        Me.txtCFG_AGUARDAR_SEG_TEMPO.Size = New System.Drawing.Size(80, 21)
        Me.txtCFG_AGUARDAR_SEG_TEMPO.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(21, 46)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 13)
        Me.Label12.TabIndex = 69
        Me.Label12.Text = "Tempo"
        '
        'btnCFG_AGUARDAR_SEG_OK
        '
        Me.btnCFG_AGUARDAR_SEG_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCFG_AGUARDAR_SEG_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCFG_AGUARDAR_SEG_OK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCFG_AGUARDAR_SEG_OK.Location = New System.Drawing.Point(35, 80)
        Me.btnCFG_AGUARDAR_SEG_OK.Name = "btnCFG_AGUARDAR_SEG_OK"
        Me.btnCFG_AGUARDAR_SEG_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnCFG_AGUARDAR_SEG_OK.TabIndex = 1
        Me.btnCFG_AGUARDAR_SEG_OK.Text = "OK"
        Me.btnCFG_AGUARDAR_SEG_OK.UseVisualStyleBackColor = True
        '
        'btnCFG_AGUARDAR_SEG_FECHAR
        '
        Me.btnCFG_AGUARDAR_SEG_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCFG_AGUARDAR_SEG_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCFG_AGUARDAR_SEG_FECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCFG_AGUARDAR_SEG_FECHAR.Location = New System.Drawing.Point(116, 80)
        Me.btnCFG_AGUARDAR_SEG_FECHAR.Name = "btnCFG_AGUARDAR_SEG_FECHAR"
        Me.btnCFG_AGUARDAR_SEG_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnCFG_AGUARDAR_SEG_FECHAR.TabIndex = 2
        Me.btnCFG_AGUARDAR_SEG_FECHAR.Text = "Fechar"
        Me.btnCFG_AGUARDAR_SEG_FECHAR.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(7, 9)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(128, 14)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Aguarda segundos"
        '
        'pnlCONFIG_ENVIAR_EMAIL
        '
        Me.pnlCONFIG_ENVIAR_EMAIL.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCONFIG_ENVIAR_EMAIL.Controls.Add(Me.txtCFG_ENV_EMAIL_TEXTO)
        Me.pnlCONFIG_ENVIAR_EMAIL.Controls.Add(Me.Label15)
        Me.pnlCONFIG_ENVIAR_EMAIL.Controls.Add(Me.txtCFG_ENV_EMAIL_DESTINATARIO)
        Me.pnlCONFIG_ENVIAR_EMAIL.Controls.Add(Me.Label13)
        Me.pnlCONFIG_ENVIAR_EMAIL.Controls.Add(Me.txtCFG_ENV_EMAIL_ASSUNTO)
        Me.pnlCONFIG_ENVIAR_EMAIL.Controls.Add(Me.Label10)
        Me.pnlCONFIG_ENVIAR_EMAIL.Controls.Add(Me.btnCFG_ENVIAR_EMAIL_OK)
        Me.pnlCONFIG_ENVIAR_EMAIL.Controls.Add(Me.btnCFG_ENVIAR_EMAIL_FECHAR)
        Me.pnlCONFIG_ENVIAR_EMAIL.Controls.Add(Me.Label11)
        Me.pnlCONFIG_ENVIAR_EMAIL.Location = New System.Drawing.Point(561, 41)
        Me.pnlCONFIG_ENVIAR_EMAIL.Name = "pnlCONFIG_ENVIAR_EMAIL"
        Me.pnlCONFIG_ENVIAR_EMAIL.Size = New System.Drawing.Size(329, 229)
        Me.pnlCONFIG_ENVIAR_EMAIL.TabIndex = 37
        Me.pnlCONFIG_ENVIAR_EMAIL.Visible = False
        '
        'txtCFG_ENV_EMAIL_TEXTO
        '
        Me.txtCFG_ENV_EMAIL_TEXTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_ENV_EMAIL_TEXTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_ENV_EMAIL_TEXTO.Location = New System.Drawing.Point(106, 92)
        Me.txtCFG_ENV_EMAIL_TEXTO.MaxLength = 3500
        Me.txtCFG_ENV_EMAIL_TEXTO.Multiline = True
        Me.txtCFG_ENV_EMAIL_TEXTO.Name = "txtCFG_ENV_EMAIL_TEXTO"
        Me.txtCFG_ENV_EMAIL_TEXTO.Size = New System.Drawing.Size(205, 99)
        Me.txtCFG_ENV_EMAIL_TEXTO.TabIndex = 2
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(21, 101)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(39, 13)
        Me.Label15.TabIndex = 72
        Me.Label15.Text = "Texto"
        '
        'txtCFG_ENV_EMAIL_DESTINATARIO
        '
        Me.txtCFG_ENV_EMAIL_DESTINATARIO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_ENV_EMAIL_DESTINATARIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_ENV_EMAIL_DESTINATARIO.Location = New System.Drawing.Point(106, 65)
        Me.txtCFG_ENV_EMAIL_DESTINATARIO.MaxLength = 450
        Me.txtCFG_ENV_EMAIL_DESTINATARIO.Name = "txtCFG_ENV_EMAIL_DESTINATARIO"
        Me.txtCFG_ENV_EMAIL_DESTINATARIO.Size = New System.Drawing.Size(205, 21)
        Me.txtCFG_ENV_EMAIL_DESTINATARIO.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(21, 73)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(76, 13)
        Me.Label13.TabIndex = 71
        Me.Label13.Text = "Destinatário"
        '
        'txtCFG_ENV_EMAIL_ASSUNTO
        '
        Me.txtCFG_ENV_EMAIL_ASSUNTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_ENV_EMAIL_ASSUNTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_ENV_EMAIL_ASSUNTO.Location = New System.Drawing.Point(106, 38)
        Me.txtCFG_ENV_EMAIL_ASSUNTO.MaxLength = 100
        Me.txtCFG_ENV_EMAIL_ASSUNTO.Name = "txtCFG_ENV_EMAIL_ASSUNTO"
        Me.txtCFG_ENV_EMAIL_ASSUNTO.Size = New System.Drawing.Size(205, 21)
        Me.txtCFG_ENV_EMAIL_ASSUNTO.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(21, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 13)
        Me.Label10.TabIndex = 69
        Me.Label10.Text = "Assunto"
        '
        'btnCFG_ENVIAR_EMAIL_OK
        '
        Me.btnCFG_ENVIAR_EMAIL_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCFG_ENVIAR_EMAIL_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCFG_ENVIAR_EMAIL_OK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCFG_ENVIAR_EMAIL_OK.Location = New System.Drawing.Point(155, 197)
        Me.btnCFG_ENVIAR_EMAIL_OK.Name = "btnCFG_ENVIAR_EMAIL_OK"
        Me.btnCFG_ENVIAR_EMAIL_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnCFG_ENVIAR_EMAIL_OK.TabIndex = 3
        Me.btnCFG_ENVIAR_EMAIL_OK.Text = "OK"
        Me.btnCFG_ENVIAR_EMAIL_OK.UseVisualStyleBackColor = True
        '
        'btnCFG_ENVIAR_EMAIL_FECHAR
        '
        Me.btnCFG_ENVIAR_EMAIL_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCFG_ENVIAR_EMAIL_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCFG_ENVIAR_EMAIL_FECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCFG_ENVIAR_EMAIL_FECHAR.Location = New System.Drawing.Point(236, 197)
        Me.btnCFG_ENVIAR_EMAIL_FECHAR.Name = "btnCFG_ENVIAR_EMAIL_FECHAR"
        Me.btnCFG_ENVIAR_EMAIL_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnCFG_ENVIAR_EMAIL_FECHAR.TabIndex = 4
        Me.btnCFG_ENVIAR_EMAIL_FECHAR.Text = "Fechar"
        Me.btnCFG_ENVIAR_EMAIL_FECHAR.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(7, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 14)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Envia email"
        '
        'pnlCONFIG_ENVIAR_SMS
        '
        Me.pnlCONFIG_ENVIAR_SMS.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCONFIG_ENVIAR_SMS.Controls.Add(Me.txtCFG_ENV_SMS_MENSAGEM)
        Me.pnlCONFIG_ENVIAR_SMS.Controls.Add(Me.Label16)
        Me.pnlCONFIG_ENVIAR_SMS.Controls.Add(Me.txtCFG_ENV_SMS_NUMERO)
        Me.pnlCONFIG_ENVIAR_SMS.Controls.Add(Me.Label20)
        Me.pnlCONFIG_ENVIAR_SMS.Controls.Add(Me.btnCFG_ENVIAR_SMS_OK)
        Me.pnlCONFIG_ENVIAR_SMS.Controls.Add(Me.btnCFG_ENVIAR_SMS_FECHAR)
        Me.pnlCONFIG_ENVIAR_SMS.Controls.Add(Me.Label21)
        Me.pnlCONFIG_ENVIAR_SMS.Location = New System.Drawing.Point(580, 64)
        Me.pnlCONFIG_ENVIAR_SMS.Name = "pnlCONFIG_ENVIAR_SMS"
        Me.pnlCONFIG_ENVIAR_SMS.Size = New System.Drawing.Size(329, 208)
        Me.pnlCONFIG_ENVIAR_SMS.TabIndex = 38
        Me.pnlCONFIG_ENVIAR_SMS.Visible = False
        '
        'txtCFG_ENV_SMS_MENSAGEM
        '
        Me.txtCFG_ENV_SMS_MENSAGEM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_ENV_SMS_MENSAGEM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_ENV_SMS_MENSAGEM.Location = New System.Drawing.Point(106, 65)
        Me.txtCFG_ENV_SMS_MENSAGEM.MaxLength = 200
        Me.txtCFG_ENV_SMS_MENSAGEM.Multiline = True
        Me.txtCFG_ENV_SMS_MENSAGEM.Name = "txtCFG_ENV_SMS_MENSAGEM"
        Me.txtCFG_ENV_SMS_MENSAGEM.Size = New System.Drawing.Size(205, 99)
        Me.txtCFG_ENV_SMS_MENSAGEM.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(21, 77)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(68, 13)
        Me.Label16.TabIndex = 72
        Me.Label16.Text = "Mensagem"
        '
        'txtCFG_ENV_SMS_NUMERO
        '
        Me.txtCFG_ENV_SMS_NUMERO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_ENV_SMS_NUMERO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_ENV_SMS_NUMERO.Location = New System.Drawing.Point(106, 38)
        Me.txtCFG_ENV_SMS_NUMERO.MaxLength = 20
        Me.txtCFG_ENV_SMS_NUMERO.Name = "txtCFG_ENV_SMS_NUMERO"
        Me.txtCFG_ENV_SMS_NUMERO.Size = New System.Drawing.Size(205, 21)
        Me.txtCFG_ENV_SMS_NUMERO.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(21, 46)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(52, 13)
        Me.Label20.TabIndex = 69
        Me.Label20.Text = "Número"
        '
        'btnCFG_ENVIAR_SMS_OK
        '
        Me.btnCFG_ENVIAR_SMS_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCFG_ENVIAR_SMS_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCFG_ENVIAR_SMS_OK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCFG_ENVIAR_SMS_OK.Location = New System.Drawing.Point(155, 176)
        Me.btnCFG_ENVIAR_SMS_OK.Name = "btnCFG_ENVIAR_SMS_OK"
        Me.btnCFG_ENVIAR_SMS_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnCFG_ENVIAR_SMS_OK.TabIndex = 2
        Me.btnCFG_ENVIAR_SMS_OK.Text = "OK"
        Me.btnCFG_ENVIAR_SMS_OK.UseVisualStyleBackColor = True
        '
        'btnCFG_ENVIAR_SMS_FECHAR
        '
        Me.btnCFG_ENVIAR_SMS_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCFG_ENVIAR_SMS_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCFG_ENVIAR_SMS_FECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCFG_ENVIAR_SMS_FECHAR.Location = New System.Drawing.Point(236, 176)
        Me.btnCFG_ENVIAR_SMS_FECHAR.Name = "btnCFG_ENVIAR_SMS_FECHAR"
        Me.btnCFG_ENVIAR_SMS_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnCFG_ENVIAR_SMS_FECHAR.TabIndex = 3
        Me.btnCFG_ENVIAR_SMS_FECHAR.Text = "Fechar"
        Me.btnCFG_ENVIAR_SMS_FECHAR.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(7, 9)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(76, 14)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Envia SMS"
        '
        'pnlCONFIG_GRAVAR_AVISO
        '
        Me.pnlCONFIG_GRAVAR_AVISO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCONFIG_GRAVAR_AVISO.Controls.Add(Me.cboCFG_GRAVAR_AVISO_TIPO)
        Me.pnlCONFIG_GRAVAR_AVISO.Controls.Add(Me.txtCFG_GRAVAR_AVISO_MENSAGEM)
        Me.pnlCONFIG_GRAVAR_AVISO.Controls.Add(Me.Label19)
        Me.pnlCONFIG_GRAVAR_AVISO.Controls.Add(Me.Label22)
        Me.pnlCONFIG_GRAVAR_AVISO.Controls.Add(Me.btnCFG_GRAVAR_AVISO_OK)
        Me.pnlCONFIG_GRAVAR_AVISO.Controls.Add(Me.btnCFG_GRAVAR_AVISO_FECHAR)
        Me.pnlCONFIG_GRAVAR_AVISO.Controls.Add(Me.Label23)
        Me.pnlCONFIG_GRAVAR_AVISO.Location = New System.Drawing.Point(593, 92)
        Me.pnlCONFIG_GRAVAR_AVISO.Name = "pnlCONFIG_GRAVAR_AVISO"
        Me.pnlCONFIG_GRAVAR_AVISO.Size = New System.Drawing.Size(329, 208)
        Me.pnlCONFIG_GRAVAR_AVISO.TabIndex = 39
        Me.pnlCONFIG_GRAVAR_AVISO.Visible = False
        '
        'cboCFG_GRAVAR_AVISO_TIPO
        '
        Me.cboCFG_GRAVAR_AVISO_TIPO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCFG_GRAVAR_AVISO_TIPO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCFG_GRAVAR_AVISO_TIPO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCFG_GRAVAR_AVISO_TIPO.FormattingEnabled = True
        Me.cboCFG_GRAVAR_AVISO_TIPO.Items.AddRange(New Object() {"Parar Processo", "Aguardar Segundos", "Gravar Aviso", "Enviar Email", "Enviar SMS", "Gravar Foto"})
        Me.cboCFG_GRAVAR_AVISO_TIPO.Location = New System.Drawing.Point(106, 37)
        Me.cboCFG_GRAVAR_AVISO_TIPO.Name = "cboCFG_GRAVAR_AVISO_TIPO"
        Me.cboCFG_GRAVAR_AVISO_TIPO.Size = New System.Drawing.Size(205, 21)
        Me.cboCFG_GRAVAR_AVISO_TIPO.TabIndex = 0
        '
        'txtCFG_GRAVAR_AVISO_MENSAGEM
        '
        Me.txtCFG_GRAVAR_AVISO_MENSAGEM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_GRAVAR_AVISO_MENSAGEM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_GRAVAR_AVISO_MENSAGEM.Location = New System.Drawing.Point(106, 65)
        Me.txtCFG_GRAVAR_AVISO_MENSAGEM.MaxLength = 200
        Me.txtCFG_GRAVAR_AVISO_MENSAGEM.Multiline = True
        Me.txtCFG_GRAVAR_AVISO_MENSAGEM.Name = "txtCFG_GRAVAR_AVISO_MENSAGEM"
        Me.txtCFG_GRAVAR_AVISO_MENSAGEM.Size = New System.Drawing.Size(205, 99)
        Me.txtCFG_GRAVAR_AVISO_MENSAGEM.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(21, 77)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(68, 13)
        Me.Label19.TabIndex = 72
        Me.Label19.Text = "Mensagem"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(21, 45)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(31, 13)
        Me.Label22.TabIndex = 69
        Me.Label22.Text = "Tipo"
        '
        'btnCFG_GRAVAR_AVISO_OK
        '
        Me.btnCFG_GRAVAR_AVISO_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCFG_GRAVAR_AVISO_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCFG_GRAVAR_AVISO_OK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCFG_GRAVAR_AVISO_OK.Location = New System.Drawing.Point(155, 176)
        Me.btnCFG_GRAVAR_AVISO_OK.Name = "btnCFG_GRAVAR_AVISO_OK"
        Me.btnCFG_GRAVAR_AVISO_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnCFG_GRAVAR_AVISO_OK.TabIndex = 2
        Me.btnCFG_GRAVAR_AVISO_OK.Text = "OK"
        Me.btnCFG_GRAVAR_AVISO_OK.UseVisualStyleBackColor = True
        '
        'btnCFG_GRAVAR_AVISO_FECHAR
        '
        Me.btnCFG_GRAVAR_AVISO_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCFG_GRAVAR_AVISO_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCFG_GRAVAR_AVISO_FECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCFG_GRAVAR_AVISO_FECHAR.Location = New System.Drawing.Point(236, 176)
        Me.btnCFG_GRAVAR_AVISO_FECHAR.Name = "btnCFG_GRAVAR_AVISO_FECHAR"
        Me.btnCFG_GRAVAR_AVISO_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnCFG_GRAVAR_AVISO_FECHAR.TabIndex = 3
        Me.btnCFG_GRAVAR_AVISO_FECHAR.Text = "Fechar"
        Me.btnCFG_GRAVAR_AVISO_FECHAR.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(7, 9)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(92, 14)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Gravar aviso"
        '
        'pnlCONFIG_GRAVAR_IMAGEM
        '
        Me.pnlCONFIG_GRAVAR_IMAGEM.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCONFIG_GRAVAR_IMAGEM.Controls.Add(Me.chkIMAGEM_EMAIL)
        Me.pnlCONFIG_GRAVAR_IMAGEM.Controls.Add(Me.txtCFG_GRAVAR_IMAGEM_DESTINATARIO)
        Me.pnlCONFIG_GRAVAR_IMAGEM.Controls.Add(Me.Label27)
        Me.pnlCONFIG_GRAVAR_IMAGEM.Controls.Add(Me.txtCFG_GRAVAR_IMAGEM_ASSUNTO)
        Me.pnlCONFIG_GRAVAR_IMAGEM.Controls.Add(Me.Label28)
        Me.pnlCONFIG_GRAVAR_IMAGEM.Controls.Add(Me.cboCFG_GRAVAR_IMAGEM_CAMERA)
        Me.pnlCONFIG_GRAVAR_IMAGEM.Controls.Add(Me.txtCFG_GRAVAR_IMAGEM_TEXTO)
        Me.pnlCONFIG_GRAVAR_IMAGEM.Controls.Add(Me.Label24)
        Me.pnlCONFIG_GRAVAR_IMAGEM.Controls.Add(Me.Label25)
        Me.pnlCONFIG_GRAVAR_IMAGEM.Controls.Add(Me.btnCFG_GRAVAR_IMAGEM_OK)
        Me.pnlCONFIG_GRAVAR_IMAGEM.Controls.Add(Me.btnCFG_GRAVAR_IMAGEM_FECHAR)
        Me.pnlCONFIG_GRAVAR_IMAGEM.Controls.Add(Me.Label26)
        Me.pnlCONFIG_GRAVAR_IMAGEM.Location = New System.Drawing.Point(615, 115)
        Me.pnlCONFIG_GRAVAR_IMAGEM.Name = "pnlCONFIG_GRAVAR_IMAGEM"
        Me.pnlCONFIG_GRAVAR_IMAGEM.Size = New System.Drawing.Size(329, 293)
        Me.pnlCONFIG_GRAVAR_IMAGEM.TabIndex = 40
        Me.pnlCONFIG_GRAVAR_IMAGEM.Visible = False
        '
        'chkIMAGEM_EMAIL
        '
        Me.chkIMAGEM_EMAIL.AutoSize = True
        Me.chkIMAGEM_EMAIL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIMAGEM_EMAIL.Location = New System.Drawing.Point(24, 72)
        Me.chkIMAGEM_EMAIL.Name = "chkIMAGEM_EMAIL"
        Me.chkIMAGEM_EMAIL.Size = New System.Drawing.Size(170, 17)
        Me.chkIMAGEM_EMAIL.TabIndex = 79
        Me.chkIMAGEM_EMAIL.TabStop = False
        Me.chkIMAGEM_EMAIL.Text = "Enviar imagem por email"
        Me.chkIMAGEM_EMAIL.UseVisualStyleBackColor = True
        '
        'txtCFG_GRAVAR_IMAGEM_DESTINATARIO
        '
        Me.txtCFG_GRAVAR_IMAGEM_DESTINATARIO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_GRAVAR_IMAGEM_DESTINATARIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_GRAVAR_IMAGEM_DESTINATARIO.Location = New System.Drawing.Point(106, 123)
        Me.txtCFG_GRAVAR_IMAGEM_DESTINATARIO.MaxLength = 450
        Me.txtCFG_GRAVAR_IMAGEM_DESTINATARIO.Name = "txtCFG_GRAVAR_IMAGEM_DESTINATARIO"
        Me.txtCFG_GRAVAR_IMAGEM_DESTINATARIO.Size = New System.Drawing.Size(205, 21)
        Me.txtCFG_GRAVAR_IMAGEM_DESTINATARIO.TabIndex = 2
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(21, 131)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(76, 13)
        Me.Label27.TabIndex = 78
        Me.Label27.Text = "Destinatário"
        '
        'txtCFG_GRAVAR_IMAGEM_ASSUNTO
        '
        Me.txtCFG_GRAVAR_IMAGEM_ASSUNTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_GRAVAR_IMAGEM_ASSUNTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_GRAVAR_IMAGEM_ASSUNTO.Location = New System.Drawing.Point(106, 96)
        Me.txtCFG_GRAVAR_IMAGEM_ASSUNTO.MaxLength = 100
        Me.txtCFG_GRAVAR_IMAGEM_ASSUNTO.Name = "txtCFG_GRAVAR_IMAGEM_ASSUNTO"
        Me.txtCFG_GRAVAR_IMAGEM_ASSUNTO.Size = New System.Drawing.Size(205, 21)
        Me.txtCFG_GRAVAR_IMAGEM_ASSUNTO.TabIndex = 1
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(21, 104)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 13)
        Me.Label28.TabIndex = 76
        Me.Label28.Text = "Assunto"
        '
        'cboCFG_GRAVAR_IMAGEM_CAMERA
        '
        Me.cboCFG_GRAVAR_IMAGEM_CAMERA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCFG_GRAVAR_IMAGEM_CAMERA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCFG_GRAVAR_IMAGEM_CAMERA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCFG_GRAVAR_IMAGEM_CAMERA.FormattingEnabled = True
        Me.cboCFG_GRAVAR_IMAGEM_CAMERA.Items.AddRange(New Object() {"Parar Processo", "Aguardar Segundos", "Gravar Aviso", "Enviar Email", "Enviar SMS", "Gravar Foto"})
        Me.cboCFG_GRAVAR_IMAGEM_CAMERA.Location = New System.Drawing.Point(106, 37)
        Me.cboCFG_GRAVAR_IMAGEM_CAMERA.Name = "cboCFG_GRAVAR_IMAGEM_CAMERA"
        Me.cboCFG_GRAVAR_IMAGEM_CAMERA.Size = New System.Drawing.Size(205, 21)
        Me.cboCFG_GRAVAR_IMAGEM_CAMERA.TabIndex = 0
        '
        'txtCFG_GRAVAR_IMAGEM_TEXTO
        '
        Me.txtCFG_GRAVAR_IMAGEM_TEXTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFG_GRAVAR_IMAGEM_TEXTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCFG_GRAVAR_IMAGEM_TEXTO.Location = New System.Drawing.Point(106, 150)
        Me.txtCFG_GRAVAR_IMAGEM_TEXTO.MaxLength = 3500
        Me.txtCFG_GRAVAR_IMAGEM_TEXTO.Multiline = True
        Me.txtCFG_GRAVAR_IMAGEM_TEXTO.Name = "txtCFG_GRAVAR_IMAGEM_TEXTO"
        Me.txtCFG_GRAVAR_IMAGEM_TEXTO.Size = New System.Drawing.Size(205, 99)
        Me.txtCFG_GRAVAR_IMAGEM_TEXTO.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(21, 160)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(39, 13)
        Me.Label24.TabIndex = 72
        Me.Label24.Text = "Texto"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(21, 45)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(53, 13)
        Me.Label25.TabIndex = 69
        Me.Label25.Text = "Câmera"
        '
        'btnCFG_GRAVAR_IMAGEM_OK
        '
        Me.btnCFG_GRAVAR_IMAGEM_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCFG_GRAVAR_IMAGEM_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCFG_GRAVAR_IMAGEM_OK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCFG_GRAVAR_IMAGEM_OK.Location = New System.Drawing.Point(155, 261)
        Me.btnCFG_GRAVAR_IMAGEM_OK.Name = "btnCFG_GRAVAR_IMAGEM_OK"
        Me.btnCFG_GRAVAR_IMAGEM_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnCFG_GRAVAR_IMAGEM_OK.TabIndex = 4
        Me.btnCFG_GRAVAR_IMAGEM_OK.Text = "OK"
        Me.btnCFG_GRAVAR_IMAGEM_OK.UseVisualStyleBackColor = True
        '
        'btnCFG_GRAVAR_IMAGEM_FECHAR
        '
        Me.btnCFG_GRAVAR_IMAGEM_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCFG_GRAVAR_IMAGEM_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCFG_GRAVAR_IMAGEM_FECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCFG_GRAVAR_IMAGEM_FECHAR.Location = New System.Drawing.Point(236, 261)
        Me.btnCFG_GRAVAR_IMAGEM_FECHAR.Name = "btnCFG_GRAVAR_IMAGEM_FECHAR"
        Me.btnCFG_GRAVAR_IMAGEM_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnCFG_GRAVAR_IMAGEM_FECHAR.TabIndex = 5
        Me.btnCFG_GRAVAR_IMAGEM_FECHAR.Text = "Fechar"
        Me.btnCFG_GRAVAR_IMAGEM_FECHAR.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(7, 9)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(109, 14)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "Gravar imagem"
        '
        'pnlCONFIG_EXECUTAR_PRG
        '
        Me.pnlCONFIG_EXECUTAR_PRG.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCONFIG_EXECUTAR_PRG.Controls.Add(Me.btnABRIR_PRG_CONFIG)
        Me.pnlCONFIG_EXECUTAR_PRG.Controls.Add(Me.txtPRG_PARAMETROS)
        Me.pnlCONFIG_EXECUTAR_PRG.Controls.Add(Me.Label30)
        Me.pnlCONFIG_EXECUTAR_PRG.Controls.Add(Me.txtPRG_CAMINHO)
        Me.pnlCONFIG_EXECUTAR_PRG.Controls.Add(Me.Label31)
        Me.pnlCONFIG_EXECUTAR_PRG.Controls.Add(Me.cmdPRG_OK)
        Me.pnlCONFIG_EXECUTAR_PRG.Controls.Add(Me.cmdPRG_FECHAR)
        Me.pnlCONFIG_EXECUTAR_PRG.Controls.Add(Me.Label32)
        Me.pnlCONFIG_EXECUTAR_PRG.Location = New System.Drawing.Point(519, 147)
        Me.pnlCONFIG_EXECUTAR_PRG.Name = "pnlCONFIG_EXECUTAR_PRG"
        Me.pnlCONFIG_EXECUTAR_PRG.Size = New System.Drawing.Size(474, 142)
        Me.pnlCONFIG_EXECUTAR_PRG.TabIndex = 41
        Me.pnlCONFIG_EXECUTAR_PRG.Visible = False
        '
        'btnABRIR_PRG_CONFIG
        '
        Me.btnABRIR_PRG_CONFIG.BackColor = System.Drawing.Color.Transparent
        Me.btnABRIR_PRG_CONFIG.FlatAppearance.BorderSize = 0
        Me.btnABRIR_PRG_CONFIG.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnABRIR_PRG_CONFIG.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnABRIR_PRG_CONFIG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABRIR_PRG_CONFIG.Image = My.Resources.Resources.btABRIR
        Me.btnABRIR_PRG_CONFIG.Location = New System.Drawing.Point(435, 38)
        Me.btnABRIR_PRG_CONFIG.Name = "btnABRIR_PRG_CONFIG"
        Me.btnABRIR_PRG_CONFIG.Size = New System.Drawing.Size(21, 21)
        Me.btnABRIR_PRG_CONFIG.TabIndex = 133
        Me.btnABRIR_PRG_CONFIG.TabStop = False
        Me.btnABRIR_PRG_CONFIG.UseVisualStyleBackColor = False
        '
        'txtPRG_PARAMETROS
        '
        Me.txtPRG_PARAMETROS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRG_PARAMETROS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPRG_PARAMETROS.Location = New System.Drawing.Point(106, 65)
        Me.txtPRG_PARAMETROS.MaxLength = 200
        Me.txtPRG_PARAMETROS.Name = "txtPRG_PARAMETROS"
        Me.txtPRG_PARAMETROS.Size = New System.Drawing.Size(326, 21)
        Me.txtPRG_PARAMETROS.TabIndex = 1
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(21, 72)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(73, 13)
        Me.Label30.TabIndex = 72
        Me.Label30.Text = "Parâmetros"
        '
        'txtPRG_CAMINHO
        '
        Me.txtPRG_CAMINHO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRG_CAMINHO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPRG_CAMINHO.Location = New System.Drawing.Point(106, 38)
        Me.txtPRG_CAMINHO.MaxLength = 300
        Me.txtPRG_CAMINHO.Name = "txtPRG_CAMINHO"
        Me.txtPRG_CAMINHO.Size = New System.Drawing.Size(326, 21)
        Me.txtPRG_CAMINHO.TabIndex = 0
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(21, 46)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(58, 13)
        Me.Label31.TabIndex = 69
        Me.Label31.Text = "Caminho"
        '
        'cmdPRG_OK
        '
        Me.cmdPRG_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPRG_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPRG_OK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmdPRG_OK.Location = New System.Drawing.Point(300, 110)
        Me.cmdPRG_OK.Name = "cmdPRG_OK"
        Me.cmdPRG_OK.Size = New System.Drawing.Size(75, 20)
        Me.cmdPRG_OK.TabIndex = 2
        Me.cmdPRG_OK.Text = "OK"
        Me.cmdPRG_OK.UseVisualStyleBackColor = True
        '
        'cmdPRG_FECHAR
        '
        Me.cmdPRG_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPRG_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPRG_FECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmdPRG_FECHAR.Location = New System.Drawing.Point(381, 110)
        Me.cmdPRG_FECHAR.Name = "cmdPRG_FECHAR"
        Me.cmdPRG_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.cmdPRG_FECHAR.TabIndex = 3
        Me.cmdPRG_FECHAR.Text = "Fechar"
        Me.cmdPRG_FECHAR.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(7, 9)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(133, 14)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Executar programa"
        '
        'frmPROCESSOS_DADOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1001, 521)
        Me.Controls.Add(Me.pnlCONFIG_EXECUTAR_PRG)
        Me.Controls.Add(Me.pnlCONFIG_GRAVAR_IMAGEM)
        Me.Controls.Add(Me.pnlCONFIG_GRAVAR_AVISO)
        Me.Controls.Add(Me.pnlCONFIG_ENVIAR_SMS)
        Me.Controls.Add(Me.pnlCONFIG_ENVIAR_EMAIL)
        Me.Controls.Add(Me.pnlCONFIG_AGUARDAR_SEGUNDOS)
        Me.Controls.Add(Me.pnlCONFIG_ACIONAR_RELE)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cmdCONCLUIR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmPROCESSOS_DADOS"
        Me.Text = "Cadastro de"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlDICA.ResumeLayout(False)
        Me.pnlDICA.PerformLayout()
        Me.SecPANEL2.ResumeLayout(False)
        Me.SecPANEL1.ResumeLayout(False)
        Me.pnlUSUARIOS.ResumeLayout(False)
        Me.pnlUSUARIOS.PerformLayout()
        Me.pnlCONFIG_ACIONAR_RELE.ResumeLayout(False)
        Me.pnlCONFIG_ACIONAR_RELE.PerformLayout()
        Me.pnl3.ResumeLayout(False)
        Me.pnl3.PerformLayout()
        Me.pnl2.ResumeLayout(False)
        Me.pnl2.PerformLayout()
        Me.pnlCONFIG_AGUARDAR_SEGUNDOS.ResumeLayout(False)
        Me.pnlCONFIG_AGUARDAR_SEGUNDOS.PerformLayout()
        Me.pnlCONFIG_ENVIAR_EMAIL.ResumeLayout(False)
        Me.pnlCONFIG_ENVIAR_EMAIL.PerformLayout()
        Me.pnlCONFIG_ENVIAR_SMS.ResumeLayout(False)
        Me.pnlCONFIG_ENVIAR_SMS.PerformLayout()
        Me.pnlCONFIG_GRAVAR_AVISO.ResumeLayout(False)
        Me.pnlCONFIG_GRAVAR_AVISO.PerformLayout()
        Me.pnlCONFIG_GRAVAR_IMAGEM.ResumeLayout(False)
        Me.pnlCONFIG_GRAVAR_IMAGEM.PerformLayout()
        Me.pnlCONFIG_EXECUTAR_PRG.ResumeLayout(False)
        Me.pnlCONFIG_EXECUTAR_PRG.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
