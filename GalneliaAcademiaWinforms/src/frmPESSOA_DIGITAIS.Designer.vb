Partial Class frmPESSOA_DIGITAIS
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPESSOA_DIGITAIS))
        Me.dgvGRADE = New System.Windows.Forms.DataGridView
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnINCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.btnALTERAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnEXCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCOM_ABRIR = New Galnelia.ControlsNet.secBOTAO
        Me.lblNOME = New System.Windows.Forms.Label
        Me.pnlDIGITAL = New Galnelia.ControlsNet.secPANEL
        Me.cboTIPO_BIOMETRIA = New System.Windows.Forms.ComboBox
        Me.lblTIPO_BIOMETRIA = New System.Windows.Forms.Label
        Me.lnkVER_DATAS_ENVIOS = New System.Windows.Forms.LinkLabel
        Me.txtQUALIDADE = New Galnelia.ControlsNet.secTEXT
        Me.Label10 = New System.Windows.Forms.Label
        Me.lnkCAPTURAR = New System.Windows.Forms.LinkLabel
        Me.cmdABRIR_IMAGEM = New Galnelia.ControlsNet.secBOTAO
        Me.cmbIMAGENS = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkPANICO = New System.Windows.Forms.CheckBox
        Me.chkMASTER = New System.Windows.Forms.CheckBox
        Me.txtCODIGO = New Galnelia.ControlsNet.secTEXT
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDEDO = New Galnelia.ControlsNet.secTEXT
        Me.Label31 = New System.Windows.Forms.Label
        Me.btnDIG_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnDIG_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.pnlUSUARIOS = New System.Windows.Forms.Panel
        Me.txtALTERADO = New Galnelia.ControlsNet.secTEXT
        Me.txtINCLUIDO = New Galnelia.ControlsNet.secTEXT
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.pnlCAPTURA = New Galnelia.ControlsNet.secPANEL
        Me.btnCAP_CANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.pnlAVISO = New Galnelia.ControlsNet.secPANEL
        Me.lblAVISO = New System.Windows.Forms.Label
        Me.btnAPAGAR_ULTIMA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnAPAGAR_TODAS = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label7 = New System.Windows.Forms.Label
        Me.pnlDIG_CAPS = New Galnelia.ControlsNet.secPANEL
        Me.lblQUALIDADE = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.imgDIG_PRINC = New System.Windows.Forms.PictureBox
        Me.cmdCAPTURAR = New Galnelia.ControlsNet.secBOTAO
        Me.cmdCAP_OK = New Galnelia.ControlsNet.secBOTAO
        Me.cmdCAP_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.pnlSELECIONAR_EQUIP = New Galnelia.ControlsNet.secPANEL
        Me.cmbCAP_EQUIP = New System.Windows.Forms.ComboBox
        Me.lblCAP_EQUIP = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmbSEL_EQUIP = New System.Windows.Forms.ComboBox
        Me.cmdOK_SEL_EQUIP = New Galnelia.ControlsNet.secBOTAO
        Me.cmdFECHAR_SEL_EQUIP = New Galnelia.ControlsNet.secBOTAO
        Me.Label14 = New System.Windows.Forms.Label
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlEXCLUIR = New Galnelia.ControlsNet.secPANEL
        Me.btnEXC_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnEXC_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.optEXC_ULTIMO = New System.Windows.Forms.RadioButton
        Me.optEXC_TODAS = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.pnlVER_DIGITAL = New Galnelia.ControlsNet.secPANEL
        Me.cmdPIC_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.picVER_DIGITAL = New System.Windows.Forms.PictureBox
        Me.pnlCOMUNICAR = New Galnelia.ControlsNet.secPANEL
        Me.cmbEQUIPAMENTO = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnCOM_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnCOM_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.optCOM_ATUALIZAR = New System.Windows.Forms.RadioButton
        Me.optCOM_EXCLUIR = New System.Windows.Forms.RadioButton
        Me.Label8 = New System.Windows.Forms.Label
        Me.pnlPROCESSANDO = New Galnelia.ControlsNet.secPANEL
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.prbPROC = New System.Windows.Forms.ProgressBar
        Me.lblPROC_AVISO = New System.Windows.Forms.Label
        Me.SecBOTAO1 = New Galnelia.ControlsNet.secBOTAO
        Me.pnlDATAS_ENVIOS = New Galnelia.ControlsNet.secPANEL
        Me.dgvDATAS_ENVIOS = New System.Windows.Forms.DataGridView
        Me.btnDATAS_ENVIOS_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label15 = New System.Windows.Forms.Label
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDIGITAL.SuspendLayout()
        Me.pnlUSUARIOS.SuspendLayout()
        Me.pnlCAPTURA.SuspendLayout()
        Me.pnlAVISO.SuspendLayout()
        CType(Me.imgDIG_PRINC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSELECIONAR_EQUIP.SuspendLayout()
        Me.pnlEXCLUIR.SuspendLayout()
        Me.pnlVER_DIGITAL.SuspendLayout()
        CType(Me.picVER_DIGITAL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCOMUNICAR.SuspendLayout()
        Me.pnlPROCESSANDO.SuspendLayout()
        Me.pnlDATAS_ENVIOS.SuspendLayout()
        CType(Me.dgvDATAS_ENVIOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvGRADE
        '
        Me.dgvGRADE.AllowUserToAddRows = False
        Me.dgvGRADE.AllowUserToDeleteRows = False
        Me.dgvGRADE.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvGRADE.BackgroundColor = System.Drawing.Color.White
        Me.dgvGRADE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGRADE.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle1.BackColor = System.Drawing.Color.Navy
        dataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGRADE.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle1
        Me.dgvGRADE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGRADE.Cursor = System.Windows.Forms.Cursors.Default
        dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        dataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        dataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        dataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGRADE.DefaultCellStyle = dataGridViewCellStyle2
        Me.dgvGRADE.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvGRADE.Location = New System.Drawing.Point(100, 60)
        Me.dgvGRADE.MultiSelect = False
        Me.dgvGRADE.Name = "dgvGRADE"
        Me.dgvGRADE.ReadOnly = True
        dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        dataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        dataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGRADE.RowHeadersDefaultCellStyle = dataGridViewCellStyle3
        Me.dgvGRADE.RowHeadersVisible = False
        dataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADE.RowsDefaultCellStyle = dataGridViewCellStyle4
        Me.dgvGRADE.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvGRADE.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRADE.Size = New System.Drawing.Size(559, 419)
        Me.dgvGRADE.TabIndex = 5
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iDIGITAL
        Me.PictureBox1.Location = New System.Drawing.Point(13, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'btnINCLUIR
        '
        Me.btnINCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINCLUIR.Location = New System.Drawing.Point(13, 60)
        Me.btnINCLUIR.Name = "btnINCLUIR"
        Me.btnINCLUIR.Size = New System.Drawing.Size(81, 20)
        Me.btnINCLUIR.TabIndex = 4
        Me.btnINCLUIR.Text = "Incluir"
        Me.btnINCLUIR.UseVisualStyleBackColor = True
        '
        'btnALTERAR
        '
        Me.btnALTERAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnALTERAR.Location = New System.Drawing.Point(13, 86)
        Me.btnALTERAR.Name = "btnALTERAR"
        Me.btnALTERAR.Size = New System.Drawing.Size(81, 20)
        Me.btnALTERAR.TabIndex = 6
        Me.btnALTERAR.Text = "Alterar"
        Me.btnALTERAR.UseVisualStyleBackColor = True
        '
        'btnEXCLUIR
        '
        Me.btnEXCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEXCLUIR.Location = New System.Drawing.Point(13, 112)
        Me.btnEXCLUIR.Name = "btnEXCLUIR"
        Me.btnEXCLUIR.Size = New System.Drawing.Size(81, 20)
        Me.btnEXCLUIR.TabIndex = 8
        Me.btnEXCLUIR.Text = "Excluir"
        Me.btnEXCLUIR.UseVisualStyleBackColor = True
        '
        'btnCOM_ABRIR
        '
        Me.btnCOM_ABRIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCOM_ABRIR.Location = New System.Drawing.Point(13, 138)
        Me.btnCOM_ABRIR.Name = "btnCOM_ABRIR"
        Me.btnCOM_ABRIR.Size = New System.Drawing.Size(81, 20)
        Me.btnCOM_ABRIR.TabIndex = 9
        Me.btnCOM_ABRIR.Text = "Comunicar"
        Me.btnCOM_ABRIR.UseVisualStyleBackColor = True
        '
        'lblNOME
        '
        Me.lblNOME.AutoSize = True
        Me.lblNOME.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNOME.Location = New System.Drawing.Point(164, 32)
        Me.lblNOME.Name = "lblNOME"
        Me.lblNOME.Size = New System.Drawing.Size(14, 13)
        Me.lblNOME.TabIndex = 10
        Me.lblNOME.Text = "_"
        '
        'pnlDIGITAL
        '
        Me.pnlDIGITAL.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlDIGITAL.Controls.Add(Me.cboTIPO_BIOMETRIA)
        Me.pnlDIGITAL.Controls.Add(Me.lblTIPO_BIOMETRIA)
        Me.pnlDIGITAL.Controls.Add(Me.lnkVER_DATAS_ENVIOS)
        Me.pnlDIGITAL.Controls.Add(Me.txtQUALIDADE)
        Me.pnlDIGITAL.Controls.Add(Me.Label10)
        Me.pnlDIGITAL.Controls.Add(Me.lnkCAPTURAR)
        Me.pnlDIGITAL.Controls.Add(Me.cmdABRIR_IMAGEM)
        Me.pnlDIGITAL.Controls.Add(Me.cmbIMAGENS)
        Me.pnlDIGITAL.Controls.Add(Me.Label3)
        Me.pnlDIGITAL.Controls.Add(Me.chkPANICO)
        Me.pnlDIGITAL.Controls.Add(Me.chkMASTER)
        Me.pnlDIGITAL.Controls.Add(Me.txtCODIGO)
        Me.pnlDIGITAL.Controls.Add(Me.Label2)
        Me.pnlDIGITAL.Controls.Add(Me.txtDEDO)
        Me.pnlDIGITAL.Controls.Add(Me.Label31)
        Me.pnlDIGITAL.Controls.Add(Me.btnDIG_OK)
        Me.pnlDIGITAL.Controls.Add(Me.btnDIG_FECHAR)
        Me.pnlDIGITAL.Controls.Add(Me.pnlUSUARIOS)
        Me.pnlDIGITAL.Location = New System.Drawing.Point(253, 7)
        Me.pnlDIGITAL.Name = "pnlDIGITAL"
        Me.pnlDIGITAL.Size = New System.Drawing.Size(352, 345)
        Me.pnlDIGITAL.TabIndex = 90
        Me.pnlDIGITAL.Visible = False
        '
        'cboTIPO_BIOMETRIA
        '
        Me.cboTIPO_BIOMETRIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_BIOMETRIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_BIOMETRIA.FormattingEnabled = True
        Me.cboTIPO_BIOMETRIA.Location = New System.Drawing.Point(129, 175)
        Me.cboTIPO_BIOMETRIA.Name = "cboTIPO_BIOMETRIA"
        Me.cboTIPO_BIOMETRIA.Size = New System.Drawing.Size(199, 21)
        Me.cboTIPO_BIOMETRIA.TabIndex = 104
        '
        'lblTIPO_BIOMETRIA
        '
        Me.lblTIPO_BIOMETRIA.AutoSize = True
        Me.lblTIPO_BIOMETRIA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTIPO_BIOMETRIA.Location = New System.Drawing.Point(9, 183)
        Me.lblTIPO_BIOMETRIA.Name = "lblTIPO_BIOMETRIA"
        Me.lblTIPO_BIOMETRIA.Size = New System.Drawing.Size(107, 13)
        Me.lblTIPO_BIOMETRIA.TabIndex = 103
        Me.lblTIPO_BIOMETRIA.Text = "Tipo de biometria"
        '
        'lnkVER_DATAS_ENVIOS
        '
        Me.lnkVER_DATAS_ENVIOS.AutoSize = True
        Me.lnkVER_DATAS_ENVIOS.Location = New System.Drawing.Point(127, 227)
        Me.lnkVER_DATAS_ENVIOS.Name = "lnkVER_DATAS_ENVIOS"
        Me.lnkVER_DATAS_ENVIOS.Size = New System.Drawing.Size(207, 13)
        Me.lnkVER_DATAS_ENVIOS.TabIndex = 102
        Me.lnkVER_DATAS_ENVIOS.TabStop = True
        Me.lnkVER_DATAS_ENVIOS.Text = "Datas de envio para equipamentos"
        '
        'txtQUALIDADE
        '
        Me.txtQUALIDADE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtQUALIDADE.Location = New System.Drawing.Point(129, 72)
        Me.txtQUALIDADE.MaxLength = 20
        Me.txtQUALIDADE.Name = "txtQUALIDADE"
        Me.txtQUALIDADE.ReadOnly = True
        Me.txtQUALIDADE.Size = New System.Drawing.Size(100, 21)
        Me.txtQUALIDADE.TabIndex = 100
        Me.txtQUALIDADE.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(9, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 13)
        Me.Label10.TabIndex = 101
        Me.Label10.Text = "Qualidade"
        '
        'lnkCAPTURAR
        '
        Me.lnkCAPTURAR.AutoSize = True
        Me.lnkCAPTURAR.Location = New System.Drawing.Point(127, 206)
        Me.lnkCAPTURAR.Name = "lnkCAPTURAR"
        Me.lnkCAPTURAR.Size = New System.Drawing.Size(116, 13)
        Me.lnkCAPTURAR.TabIndex = 98
        Me.lnkCAPTURAR.TabStop = True
        Me.lnkCAPTURAR.Text = "Capturar biometria"
        '
        'cmdABRIR_IMAGEM
        '
        Me.cmdABRIR_IMAGEM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdABRIR_IMAGEM.Location = New System.Drawing.Point(253, 148)
        Me.cmdABRIR_IMAGEM.Name = "cmdABRIR_IMAGEM"
        Me.cmdABRIR_IMAGEM.Size = New System.Drawing.Size(75, 20)
        Me.cmdABRIR_IMAGEM.TabIndex = 97
        Me.cmdABRIR_IMAGEM.Text = "Abrir"
        Me.cmdABRIR_IMAGEM.UseVisualStyleBackColor = True
        '
        'cmbIMAGENS
        '
        Me.cmbIMAGENS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIMAGENS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbIMAGENS.FormattingEnabled = True
        Me.cmbIMAGENS.Location = New System.Drawing.Point(129, 148)
        Me.cmbIMAGENS.Name = "cmbIMAGENS"
        Me.cmbIMAGENS.Size = New System.Drawing.Size(121, 21)
        Me.cmbIMAGENS.TabIndex = 96
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 156)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 95
        Me.Label3.Text = "Imagens"
        '
        'chkPANICO
        '
        Me.chkPANICO.AutoSize = True
        Me.chkPANICO.Enabled = False
        Me.chkPANICO.Location = New System.Drawing.Point(129, 125)
        Me.chkPANICO.Name = "chkPANICO"
        Me.chkPANICO.Size = New System.Drawing.Size(63, 17)
        Me.chkPANICO.TabIndex = 94
        Me.chkPANICO.Text = "Pânico"
        Me.chkPANICO.UseVisualStyleBackColor = True
        '
        'chkMASTER
        '
        Me.chkMASTER.AutoSize = True
        Me.chkMASTER.Location = New System.Drawing.Point(129, 102)
        Me.chkMASTER.Name = "chkMASTER"
        Me.chkMASTER.Size = New System.Drawing.Size(64, 17)
        Me.chkMASTER.TabIndex = 93
        Me.chkMASTER.Text = "Master"
        Me.chkMASTER.UseVisualStyleBackColor = True
        '
        'txtCODIGO
        '
        Me.txtCODIGO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCODIGO.Location = New System.Drawing.Point(129, 45)
        Me.txtCODIGO.MaxLength = 20
        Me.txtCODIGO.Name = "txtCODIGO"
        Me.txtCODIGO.ReadOnly = True
        Me.txtCODIGO.Size = New System.Drawing.Size(199, 21)
        Me.txtCODIGO.TabIndex = 91
        Me.txtCODIGO.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 92
        Me.Label2.Text = "Código Template"
        '
        'txtDEDO
        '
        Me.txtDEDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDEDO.Location = New System.Drawing.Point(129, 18)
        Me.txtDEDO.MaxLength = 20
        Me.txtDEDO.Name = "txtDEDO"
        Me.txtDEDO.ReadOnly = True
        Me.txtDEDO.Size = New System.Drawing.Size(100, 21)
        Me.txtDEDO.TabIndex = 0
        Me.txtDEDO.TabStop = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(9, 26)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(37, 13)
        Me.Label31.TabIndex = 90
        Me.Label31.Text = "Dedo"
        '
        'btnDIG_OK
        '
        Me.btnDIG_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDIG_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDIG_OK.Location = New System.Drawing.Point(186, 312)
        Me.btnDIG_OK.Name = "btnDIG_OK"
        Me.btnDIG_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnDIG_OK.TabIndex = 3
        Me.btnDIG_OK.Text = "OK"
        Me.btnDIG_OK.UseVisualStyleBackColor = True
        '
        'btnDIG_FECHAR
        '
        Me.btnDIG_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDIG_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDIG_FECHAR.Location = New System.Drawing.Point(264, 312)
        Me.btnDIG_FECHAR.Name = "btnDIG_FECHAR"
        Me.btnDIG_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnDIG_FECHAR.TabIndex = 4
        Me.btnDIG_FECHAR.Text = "Fechar"
        Me.btnDIG_FECHAR.UseVisualStyleBackColor = True
        '
        'pnlUSUARIOS
        '
        Me.pnlUSUARIOS.Controls.Add(Me.txtALTERADO)
        Me.pnlUSUARIOS.Controls.Add(Me.txtINCLUIDO)
        Me.pnlUSUARIOS.Controls.Add(Me.Label12)
        Me.pnlUSUARIOS.Controls.Add(Me.Label11)
        Me.pnlUSUARIOS.Location = New System.Drawing.Point(3, 250)
        Me.pnlUSUARIOS.Name = "pnlUSUARIOS"
        Me.pnlUSUARIOS.Size = New System.Drawing.Size(344, 60)
        Me.pnlUSUARIOS.TabIndex = 99
        Me.pnlUSUARIOS.Visible = False
        '
        'txtALTERADO
        '
        Me.txtALTERADO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtALTERADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtALTERADO.Location = New System.Drawing.Point(126, 30)
        Me.txtALTERADO.Name = "txtALTERADO"
        Me.txtALTERADO.ReadOnly = True
        Me.txtALTERADO.Size = New System.Drawing.Size(211, 21)
        Me.txtALTERADO.TabIndex = 1
        Me.txtALTERADO.TabStop = False
        '
        'txtINCLUIDO
        '
        Me.txtINCLUIDO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtINCLUIDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtINCLUIDO.Location = New System.Drawing.Point(126, 3)
        Me.txtINCLUIDO.Name = "txtINCLUIDO"
        Me.txtINCLUIDO.ReadOnly = True
        Me.txtINCLUIDO.Size = New System.Drawing.Size(211, 21)
        Me.txtINCLUIDO.TabIndex = 0
        Me.txtINCLUIDO.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 38)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 13)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Última alteração"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 13)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Incluído por"
        '
        'pnlCAPTURA
        '
        Me.pnlCAPTURA.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCAPTURA.Controls.Add(Me.btnCAP_CANCELAR)
        Me.pnlCAPTURA.Controls.Add(Me.pnlAVISO)
        Me.pnlCAPTURA.Controls.Add(Me.btnAPAGAR_ULTIMA)
        Me.pnlCAPTURA.Controls.Add(Me.btnAPAGAR_TODAS)
        Me.pnlCAPTURA.Controls.Add(Me.Label7)
        Me.pnlCAPTURA.Controls.Add(Me.pnlDIG_CAPS)
        Me.pnlCAPTURA.Controls.Add(Me.lblQUALIDADE)
        Me.pnlCAPTURA.Controls.Add(Me.Label4)
        Me.pnlCAPTURA.Controls.Add(Me.imgDIG_PRINC)
        Me.pnlCAPTURA.Controls.Add(Me.cmdCAPTURAR)
        Me.pnlCAPTURA.Controls.Add(Me.cmdCAP_OK)
        Me.pnlCAPTURA.Controls.Add(Me.cmdCAP_FECHAR)
        Me.pnlCAPTURA.Location = New System.Drawing.Point(167, 27)
        Me.pnlCAPTURA.Name = "pnlCAPTURA"
        Me.pnlCAPTURA.Size = New System.Drawing.Size(519, 435)
        Me.pnlCAPTURA.TabIndex = 91
        Me.pnlCAPTURA.Visible = False
        '
        'btnCAP_CANCELAR
        '
        Me.btnCAP_CANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCAP_CANCELAR.Enabled = False
        Me.btnCAP_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCAP_CANCELAR.Location = New System.Drawing.Point(191, 402)
        Me.btnCAP_CANCELAR.Name = "btnCAP_CANCELAR"
        Me.btnCAP_CANCELAR.Size = New System.Drawing.Size(75, 20)
        Me.btnCAP_CANCELAR.TabIndex = 104
        Me.btnCAP_CANCELAR.Text = "Cancelar"
        Me.btnCAP_CANCELAR.UseVisualStyleBackColor = True
        '
        'pnlAVISO
        '
        Me.pnlAVISO.Controls.Add(Me.lblAVISO)
        Me.pnlAVISO.Location = New System.Drawing.Point(495, 293)
        Me.pnlAVISO.Name = "pnlAVISO"
        Me.pnlAVISO.Size = New System.Drawing.Size(268, 89)
        Me.pnlAVISO.TabIndex = 103
        Me.pnlAVISO.Visible = False
        '
        'lblAVISO
        '
        Me.lblAVISO.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAVISO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAVISO.Location = New System.Drawing.Point(3, 3)
        Me.lblAVISO.Name = "lblAVISO"
        Me.lblAVISO.Size = New System.Drawing.Size(262, 83)
        Me.lblAVISO.TabIndex = 96
        Me.lblAVISO.Text = "Coloque o dedo no sensor"
        Me.lblAVISO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAPAGAR_ULTIMA
        '
        Me.btnAPAGAR_ULTIMA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAPAGAR_ULTIMA.BackgroundImage = My.Resources.Resources.apagar_ultima
        Me.btnAPAGAR_ULTIMA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAPAGAR_ULTIMA.FlatAppearance.BorderSize = 0
        Me.btnAPAGAR_ULTIMA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnAPAGAR_ULTIMA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnAPAGAR_ULTIMA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAPAGAR_ULTIMA.Location = New System.Drawing.Point(488, 60)
        Me.btnAPAGAR_ULTIMA.Name = "btnAPAGAR_ULTIMA"
        Me.btnAPAGAR_ULTIMA.Size = New System.Drawing.Size(18, 18)
        Me.btnAPAGAR_ULTIMA.TabIndex = 102
        Me.btnAPAGAR_ULTIMA.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnAPAGAR_ULTIMA, "Limpar somente a última")
        Me.btnAPAGAR_ULTIMA.UseVisualStyleBackColor = True
        '
        'btnAPAGAR_TODAS
        '
        Me.btnAPAGAR_TODAS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAPAGAR_TODAS.BackgroundImage = My.Resources.Resources.limpar_tudo
        Me.btnAPAGAR_TODAS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAPAGAR_TODAS.FlatAppearance.BorderSize = 0
        Me.btnAPAGAR_TODAS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnAPAGAR_TODAS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnAPAGAR_TODAS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAPAGAR_TODAS.Location = New System.Drawing.Point(488, 36)
        Me.btnAPAGAR_TODAS.Name = "btnAPAGAR_TODAS"
        Me.btnAPAGAR_TODAS.Size = New System.Drawing.Size(18, 18)
        Me.btnAPAGAR_TODAS.TabIndex = 101
        Me.btnAPAGAR_TODAS.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnAPAGAR_TODAS, "Limpar todas")
        Me.btnAPAGAR_TODAS.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 359)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 100
        Me.Label7.Text = "Qualidade"
        '
        'pnlDIG_CAPS
        '
        Me.pnlDIG_CAPS.AutoScroll = True
        Me.pnlDIG_CAPS.BackColor = System.Drawing.Color.White
        Me.pnlDIG_CAPS.Location = New System.Drawing.Point(355, 36)
        Me.pnlDIG_CAPS.Margin = New System.Windows.Forms.Padding(10)
        Me.pnlDIG_CAPS.Name = "pnlDIG_CAPS"
        Me.pnlDIG_CAPS.Size = New System.Drawing.Size(126, 320)
        Me.pnlDIG_CAPS.TabIndex = 99
        '
        'lblQUALIDADE
        '
        Me.lblQUALIDADE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQUALIDADE.Location = New System.Drawing.Point(129, 359)
        Me.lblQUALIDADE.Name = "lblQUALIDADE"
        Me.lblQUALIDADE.Size = New System.Drawing.Size(173, 13)
        Me.lblQUALIDADE.TabIndex = 95
        Me.lblQUALIDADE.Text = "0"
        Me.lblQUALIDADE.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(253, 13)
        Me.Label4.TabIndex = 93
        Me.Label4.Text = "Clique em 'Capturar' para ativar o scanner"
        '
        'imgDIG_PRINC
        '
        Me.imgDIG_PRINC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgDIG_PRINC.Location = New System.Drawing.Point(22, 36)
        Me.imgDIG_PRINC.Name = "imgDIG_PRINC"
        Me.imgDIG_PRINC.Size = New System.Drawing.Size(280, 320)
        Me.imgDIG_PRINC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgDIG_PRINC.TabIndex = 92
        Me.imgDIG_PRINC.TabStop = False
        '
        'cmdCAPTURAR
        '
        Me.cmdCAPTURAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCAPTURAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCAPTURAR.Location = New System.Drawing.Point(272, 402)
        Me.cmdCAPTURAR.Name = "cmdCAPTURAR"
        Me.cmdCAPTURAR.Size = New System.Drawing.Size(75, 20)
        Me.cmdCAPTURAR.TabIndex = 91
        Me.cmdCAPTURAR.Text = "Capturar"
        Me.cmdCAPTURAR.UseVisualStyleBackColor = True
        '
        'cmdCAP_OK
        '
        Me.cmdCAP_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCAP_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCAP_OK.Location = New System.Drawing.Point(353, 402)
        Me.cmdCAP_OK.Name = "cmdCAP_OK"
        Me.cmdCAP_OK.Size = New System.Drawing.Size(75, 20)
        Me.cmdCAP_OK.TabIndex = 3
        Me.cmdCAP_OK.Text = "OK"
        Me.cmdCAP_OK.UseVisualStyleBackColor = True
        '
        'cmdCAP_FECHAR
        '
        Me.cmdCAP_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCAP_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCAP_FECHAR.Location = New System.Drawing.Point(431, 402)
        Me.cmdCAP_FECHAR.Name = "cmdCAP_FECHAR"
        Me.cmdCAP_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.cmdCAP_FECHAR.TabIndex = 4
        Me.cmdCAP_FECHAR.Text = "Fechar"
        Me.cmdCAP_FECHAR.UseVisualStyleBackColor = True
        '
        'pnlSELECIONAR_EQUIP
        '
        Me.pnlSELECIONAR_EQUIP.Controls.Add(Me.cmbCAP_EQUIP)
        Me.pnlSELECIONAR_EQUIP.Controls.Add(Me.lblCAP_EQUIP)
        Me.pnlSELECIONAR_EQUIP.Controls.Add(Me.Label13)
        Me.pnlSELECIONAR_EQUIP.Controls.Add(Me.cmbSEL_EQUIP)
        Me.pnlSELECIONAR_EQUIP.Controls.Add(Me.cmdOK_SEL_EQUIP)
        Me.pnlSELECIONAR_EQUIP.Controls.Add(Me.cmdFECHAR_SEL_EQUIP)
        Me.pnlSELECIONAR_EQUIP.Controls.Add(Me.Label14)
        Me.pnlSELECIONAR_EQUIP.Location = New System.Drawing.Point(219, 16)
        Me.pnlSELECIONAR_EQUIP.Name = "pnlSELECIONAR_EQUIP"
        Me.pnlSELECIONAR_EQUIP.Size = New System.Drawing.Size(242, 176)
        Me.pnlSELECIONAR_EQUIP.TabIndex = 98
        Me.pnlSELECIONAR_EQUIP.Visible = False
        '
        'cmbCAP_EQUIP
        '
        Me.cmbCAP_EQUIP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCAP_EQUIP.Enabled = False
        Me.cmbCAP_EQUIP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbCAP_EQUIP.FormattingEnabled = True
        Me.cmbCAP_EQUIP.Location = New System.Drawing.Point(15, 101)
        Me.cmbCAP_EQUIP.Name = "cmbCAP_EQUIP"
        Me.cmbCAP_EQUIP.Size = New System.Drawing.Size(216, 21)
        Me.cmbCAP_EQUIP.TabIndex = 104
        '
        'lblCAP_EQUIP
        '
        Me.lblCAP_EQUIP.AutoSize = True
        Me.lblCAP_EQUIP.Enabled = False
        Me.lblCAP_EQUIP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCAP_EQUIP.Location = New System.Drawing.Point(12, 85)
        Me.lblCAP_EQUIP.Name = "lblCAP_EQUIP"
        Me.lblCAP_EQUIP.Size = New System.Drawing.Size(81, 13)
        Me.lblCAP_EQUIP.TabIndex = 103
        Me.lblCAP_EQUIP.Text = "Equipamento"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 38)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 13)
        Me.Label13.TabIndex = 102
        Me.Label13.Text = "Tipo"
        '
        'cmbSEL_EQUIP
        '
        Me.cmbSEL_EQUIP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSEL_EQUIP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbSEL_EQUIP.FormattingEnabled = True
        Me.cmbSEL_EQUIP.Location = New System.Drawing.Point(15, 54)
        Me.cmbSEL_EQUIP.Name = "cmbSEL_EQUIP"
        Me.cmbSEL_EQUIP.Size = New System.Drawing.Size(216, 21)
        Me.cmbSEL_EQUIP.TabIndex = 98
        '
        'cmdOK_SEL_EQUIP
        '
        Me.cmdOK_SEL_EQUIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK_SEL_EQUIP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK_SEL_EQUIP.Location = New System.Drawing.Point(75, 144)
        Me.cmdOK_SEL_EQUIP.Name = "cmdOK_SEL_EQUIP"
        Me.cmdOK_SEL_EQUIP.Size = New System.Drawing.Size(75, 20)
        Me.cmdOK_SEL_EQUIP.TabIndex = 94
        Me.cmdOK_SEL_EQUIP.Text = "OK"
        Me.cmdOK_SEL_EQUIP.UseVisualStyleBackColor = True
        '
        'cmdFECHAR_SEL_EQUIP
        '
        Me.cmdFECHAR_SEL_EQUIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFECHAR_SEL_EQUIP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFECHAR_SEL_EQUIP.Location = New System.Drawing.Point(156, 144)
        Me.cmdFECHAR_SEL_EQUIP.Name = "cmdFECHAR_SEL_EQUIP"
        Me.cmdFECHAR_SEL_EQUIP.Size = New System.Drawing.Size(75, 20)
        Me.cmdFECHAR_SEL_EQUIP.TabIndex = 95
        Me.cmdFECHAR_SEL_EQUIP.Text = "Fechar"
        Me.cmdFECHAR_SEL_EQUIP.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(192, 13)
        Me.Label14.TabIndex = 91
        Me.Label14.Text = "Selecionar tipo de biometria"
        '
        'pnlEXCLUIR
        '
        Me.pnlEXCLUIR.Controls.Add(Me.btnEXC_OK)
        Me.pnlEXCLUIR.Controls.Add(Me.btnEXC_FECHAR)
        Me.pnlEXCLUIR.Controls.Add(Me.optEXC_ULTIMO)
        Me.pnlEXCLUIR.Controls.Add(Me.optEXC_TODAS)
        Me.pnlEXCLUIR.Controls.Add(Me.Label6)
        Me.pnlEXCLUIR.Location = New System.Drawing.Point(348, 501)
        Me.pnlEXCLUIR.Name = "pnlEXCLUIR"
        Me.pnlEXCLUIR.Size = New System.Drawing.Size(238, 149)
        Me.pnlEXCLUIR.TabIndex = 92
        Me.pnlEXCLUIR.Visible = False
        '
        'btnEXC_OK
        '
        Me.btnEXC_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEXC_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEXC_OK.Location = New System.Drawing.Point(75, 118)
        Me.btnEXC_OK.Name = "btnEXC_OK"
        Me.btnEXC_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnEXC_OK.TabIndex = 94
        Me.btnEXC_OK.Text = "OK"
        Me.btnEXC_OK.UseVisualStyleBackColor = True
        '
        'btnEXC_FECHAR
        '
        Me.btnEXC_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEXC_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEXC_FECHAR.Location = New System.Drawing.Point(153, 118)
        Me.btnEXC_FECHAR.Name = "btnEXC_FECHAR"
        Me.btnEXC_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnEXC_FECHAR.TabIndex = 95
        Me.btnEXC_FECHAR.Text = "Fechar"
        Me.btnEXC_FECHAR.UseVisualStyleBackColor = True
        '
        'optEXC_ULTIMO
        '
        Me.optEXC_ULTIMO.AutoSize = True
        Me.optEXC_ULTIMO.Location = New System.Drawing.Point(38, 41)
        Me.optEXC_ULTIMO.Name = "optEXC_ULTIMO"
        Me.optEXC_ULTIMO.Size = New System.Drawing.Size(171, 17)
        Me.optEXC_ULTIMO.TabIndex = 93
        Me.optEXC_ULTIMO.TabStop = True
        Me.optEXC_ULTIMO.Text = "Excluir a última biometria"
        Me.optEXC_ULTIMO.UseVisualStyleBackColor = True
        '
        'optEXC_TODAS
        '
        Me.optEXC_TODAS.AutoSize = True
        Me.optEXC_TODAS.Location = New System.Drawing.Point(38, 68)
        Me.optEXC_TODAS.Name = "optEXC_TODAS"
        Me.optEXC_TODAS.Size = New System.Drawing.Size(179, 17)
        Me.optEXC_TODAS.TabIndex = 92
        Me.optEXC_TODAS.TabStop = True
        Me.optEXC_TODAS.Text = "Excluir todas as biometrias"
        Me.optEXC_TODAS.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 91
        Me.Label6.Text = "Exclusão"
        '
        'pnlVER_DIGITAL
        '
        Me.pnlVER_DIGITAL.Controls.Add(Me.cmdPIC_FECHAR)
        Me.pnlVER_DIGITAL.Controls.Add(Me.picVER_DIGITAL)
        Me.pnlVER_DIGITAL.Location = New System.Drawing.Point(3, 501)
        Me.pnlVER_DIGITAL.Name = "pnlVER_DIGITAL"
        Me.pnlVER_DIGITAL.Size = New System.Drawing.Size(300, 369)
        Me.pnlVER_DIGITAL.TabIndex = 93
        Me.pnlVER_DIGITAL.Visible = False
        '
        'cmdPIC_FECHAR
        '
        Me.cmdPIC_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPIC_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPIC_FECHAR.Location = New System.Drawing.Point(216, 341)
        Me.cmdPIC_FECHAR.Name = "cmdPIC_FECHAR"
        Me.cmdPIC_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.cmdPIC_FECHAR.TabIndex = 94
        Me.cmdPIC_FECHAR.Text = "Fechar"
        Me.cmdPIC_FECHAR.UseVisualStyleBackColor = True
        '
        'picVER_DIGITAL
        '
        Me.picVER_DIGITAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picVER_DIGITAL.Location = New System.Drawing.Point(11, 11)
        Me.picVER_DIGITAL.Name = "picVER_DIGITAL"
        Me.picVER_DIGITAL.Size = New System.Drawing.Size(280, 320)
        Me.picVER_DIGITAL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVER_DIGITAL.TabIndex = 93
        Me.picVER_DIGITAL.TabStop = False
        '
        'pnlCOMUNICAR
        '
        Me.pnlCOMUNICAR.Controls.Add(Me.cmbEQUIPAMENTO)
        Me.pnlCOMUNICAR.Controls.Add(Me.Label9)
        Me.pnlCOMUNICAR.Controls.Add(Me.btnCOM_OK)
        Me.pnlCOMUNICAR.Controls.Add(Me.btnCOM_FECHAR)
        Me.pnlCOMUNICAR.Controls.Add(Me.optCOM_ATUALIZAR)
        Me.pnlCOMUNICAR.Controls.Add(Me.optCOM_EXCLUIR)
        Me.pnlCOMUNICAR.Controls.Add(Me.Label8)
        Me.pnlCOMUNICAR.Location = New System.Drawing.Point(12, 270)
        Me.pnlCOMUNICAR.Name = "pnlCOMUNICAR"
        Me.pnlCOMUNICAR.Size = New System.Drawing.Size(347, 186)
        Me.pnlCOMUNICAR.TabIndex = 94
        Me.pnlCOMUNICAR.Visible = False
        '
        'cmbEQUIPAMENTO
        '
        Me.cmbEQUIPAMENTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEQUIPAMENTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbEQUIPAMENTO.FormattingEnabled = True
        Me.cmbEQUIPAMENTO.Location = New System.Drawing.Point(38, 118)
        Me.cmbEQUIPAMENTO.Name = "cmbEQUIPAMENTO"
        Me.cmbEQUIPAMENTO.Size = New System.Drawing.Size(190, 21)
        Me.cmbEQUIPAMENTO.TabIndex = 98
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(35, 102)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(81, 13)
        Me.Label9.TabIndex = 97
        Me.Label9.Text = "Equipamento"
        '
        'btnCOM_OK
        '
        Me.btnCOM_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCOM_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCOM_OK.Location = New System.Drawing.Point(184, 155)
        Me.btnCOM_OK.Name = "btnCOM_OK"
        Me.btnCOM_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnCOM_OK.TabIndex = 94
        Me.btnCOM_OK.Text = "OK"
        Me.btnCOM_OK.UseVisualStyleBackColor = True
        '
        'btnCOM_FECHAR
        '
        Me.btnCOM_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCOM_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCOM_FECHAR.Location = New System.Drawing.Point(262, 155)
        Me.btnCOM_FECHAR.Name = "btnCOM_FECHAR"
        Me.btnCOM_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnCOM_FECHAR.TabIndex = 95
        Me.btnCOM_FECHAR.Text = "Fechar"
        Me.btnCOM_FECHAR.UseVisualStyleBackColor = True
        '
        'optCOM_ATUALIZAR
        '
        Me.optCOM_ATUALIZAR.AutoSize = True
        Me.optCOM_ATUALIZAR.Location = New System.Drawing.Point(38, 41)
        Me.optCOM_ATUALIZAR.Name = "optCOM_ATUALIZAR"
        Me.optCOM_ATUALIZAR.Size = New System.Drawing.Size(308, 17)
        Me.optCOM_ATUALIZAR.TabIndex = 93
        Me.optCOM_ATUALIZAR.TabStop = True
        Me.optCOM_ATUALIZAR.Text = "Atualizar biometria desta pessoa no equipamento"
        Me.optCOM_ATUALIZAR.UseVisualStyleBackColor = True
        '
        'optCOM_EXCLUIR
        '
        Me.optCOM_EXCLUIR.AutoSize = True
        Me.optCOM_EXCLUIR.Location = New System.Drawing.Point(38, 68)
        Me.optCOM_EXCLUIR.Name = "optCOM_EXCLUIR"
        Me.optCOM_EXCLUIR.Size = New System.Drawing.Size(296, 17)
        Me.optCOM_EXCLUIR.TabIndex = 92
        Me.optCOM_EXCLUIR.TabStop = True
        Me.optCOM_EXCLUIR.Text = "Excluir biometria desta pessoa no equipamento"
        Me.optCOM_EXCLUIR.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 13)
        Me.Label8.TabIndex = 91
        Me.Label8.Text = "Comunicação"
        '
        'pnlPROCESSANDO
        '
        Me.pnlPROCESSANDO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlPROCESSANDO.Controls.Add(Me.btnCANCELAR)
        Me.pnlPROCESSANDO.Controls.Add(Me.prbPROC)
        Me.pnlPROCESSANDO.Controls.Add(Me.lblPROC_AVISO)
        Me.pnlPROCESSANDO.Location = New System.Drawing.Point(639, 7)
        Me.pnlPROCESSANDO.Name = "pnlPROCESSANDO"
        Me.pnlPROCESSANDO.Size = New System.Drawing.Size(305, 107)
        Me.pnlPROCESSANDO.TabIndex = 95
        Me.pnlPROCESSANDO.Visible = False
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(109, 76)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 14
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        Me.btnCANCELAR.Visible = False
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
        'SecBOTAO1
        '
        Me.SecBOTAO1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecBOTAO1.Location = New System.Drawing.Point(13, 164)
        Me.SecBOTAO1.Name = "SecBOTAO1"
        Me.SecBOTAO1.Size = New System.Drawing.Size(81, 20)
        Me.SecBOTAO1.TabIndex = 96
        Me.SecBOTAO1.Text = "Fechar"
        Me.SecBOTAO1.UseVisualStyleBackColor = True
        '
        'pnlDATAS_ENVIOS
        '
        Me.pnlDATAS_ENVIOS.Controls.Add(Me.dgvDATAS_ENVIOS)
        Me.pnlDATAS_ENVIOS.Controls.Add(Me.btnDATAS_ENVIOS_FECHAR)
        Me.pnlDATAS_ENVIOS.Location = New System.Drawing.Point(662, 403)
        Me.pnlDATAS_ENVIOS.Name = "pnlDATAS_ENVIOS"
        Me.pnlDATAS_ENVIOS.Size = New System.Drawing.Size(382, 366)
        Me.pnlDATAS_ENVIOS.TabIndex = 97
        Me.pnlDATAS_ENVIOS.Visible = False
        '
        'dgvDATAS_ENVIOS
        '
        Me.dgvDATAS_ENVIOS.AllowUserToAddRows = False
        Me.dgvDATAS_ENVIOS.AllowUserToDeleteRows = False
        Me.dgvDATAS_ENVIOS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDATAS_ENVIOS.BackgroundColor = System.Drawing.Color.White
        Me.dgvDATAS_ENVIOS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvDATAS_ENVIOS.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        dataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle7.BackColor = System.Drawing.Color.Navy
        dataGridViewCellStyle7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        dataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDATAS_ENVIOS.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle7
        Me.dgvDATAS_ENVIOS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDATAS_ENVIOS.Cursor = System.Windows.Forms.Cursors.Default
        dataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        dataGridViewCellStyle8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        dataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        dataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        dataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDATAS_ENVIOS.DefaultCellStyle = dataGridViewCellStyle8
        Me.dgvDATAS_ENVIOS.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvDATAS_ENVIOS.Location = New System.Drawing.Point(9, 10)
        Me.dgvDATAS_ENVIOS.MultiSelect = False
        Me.dgvDATAS_ENVIOS.Name = "dgvDATAS_ENVIOS"
        Me.dgvDATAS_ENVIOS.ReadOnly = True
        dataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        dataGridViewCellStyle5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        dataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDATAS_ENVIOS.RowHeadersDefaultCellStyle = dataGridViewCellStyle5
        Me.dgvDATAS_ENVIOS.RowHeadersVisible = False
        dataGridViewCellStyle6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvDATAS_ENVIOS.RowsDefaultCellStyle = dataGridViewCellStyle6
        Me.dgvDATAS_ENVIOS.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvDATAS_ENVIOS.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvDATAS_ENVIOS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDATAS_ENVIOS.Size = New System.Drawing.Size(364, 316)
        Me.dgvDATAS_ENVIOS.TabIndex = 96
        '
        'btnDATAS_ENVIOS_FECHAR
        '
        Me.btnDATAS_ENVIOS_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDATAS_ENVIOS_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDATAS_ENVIOS_FECHAR.Location = New System.Drawing.Point(297, 332)
        Me.btnDATAS_ENVIOS_FECHAR.Name = "btnDATAS_ENVIOS_FECHAR"
        Me.btnDATAS_ENVIOS_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnDATAS_ENVIOS_FECHAR.TabIndex = 95
        Me.btnDATAS_ENVIOS_FECHAR.Text = "Fechar"
        Me.btnDATAS_ENVIOS_FECHAR.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(51, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(109, 18)
        Me.Label15.TabIndex = 99
        Me.Label15.Text = "Biometrias |"
        '
        'frmPESSOA_DIGITAIS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(671, 491)
        Me.Controls.Add(Me.pnlCOMUNICAR)
        Me.Controls.Add(Me.pnlDIGITAL)
        Me.Controls.Add(Me.pnlSELECIONAR_EQUIP)
        Me.Controls.Add(Me.pnlCAPTURA)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.pnlDATAS_ENVIOS)
        Me.Controls.Add(Me.pnlPROCESSANDO)
        Me.Controls.Add(Me.pnlVER_DIGITAL)
        Me.Controls.Add(Me.pnlEXCLUIR)
        Me.Controls.Add(Me.lblNOME)
        Me.Controls.Add(Me.btnCOM_ABRIR)
        Me.Controls.Add(Me.dgvGRADE)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnINCLUIR)
        Me.Controls.Add(Me.btnALTERAR)
        Me.Controls.Add(Me.btnEXCLUIR)
        Me.Controls.Add(Me.SecBOTAO1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPESSOA_DIGITAIS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Biometrias"
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDIGITAL.ResumeLayout(False)
        Me.pnlDIGITAL.PerformLayout()
        Me.pnlUSUARIOS.ResumeLayout(False)
        Me.pnlUSUARIOS.PerformLayout()
        Me.pnlCAPTURA.ResumeLayout(False)
        Me.pnlCAPTURA.PerformLayout()
        Me.pnlAVISO.ResumeLayout(False)
        CType(Me.imgDIG_PRINC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSELECIONAR_EQUIP.ResumeLayout(False)
        Me.pnlSELECIONAR_EQUIP.PerformLayout()
        Me.pnlEXCLUIR.ResumeLayout(False)
        Me.pnlEXCLUIR.PerformLayout()
        Me.pnlVER_DIGITAL.ResumeLayout(False)
        CType(Me.picVER_DIGITAL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCOMUNICAR.ResumeLayout(False)
        Me.pnlCOMUNICAR.PerformLayout()
        Me.pnlPROCESSANDO.ResumeLayout(False)
        Me.pnlDATAS_ENVIOS.ResumeLayout(False)
        CType(Me.dgvDATAS_ENVIOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
