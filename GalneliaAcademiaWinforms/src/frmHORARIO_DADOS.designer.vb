Partial Class frmHORARIO_DADOS
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHORARIO_DADOS))
        Me.lblSTATUS = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL
        Me.btnVALIDADE_INICIO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.mskDATA = New Galnelia.ControlsNet.secMASKED
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboTIPO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.pnlUSUARIOS = New System.Windows.Forms.Panel
        Me.txtALTERADO = New Galnelia.ControlsNet.secTEXT
        Me.txtINCLUIDO = New Galnelia.ControlsNet.secTEXT
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.btnEXCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.btnALTERAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnADICIONAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtNOME = New Galnelia.ControlsNet.secTEXT
        Me.dgvGRADE = New System.Windows.Forms.DataGridView
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlHORARIOS = New Galnelia.ControlsNet.secPANEL
        Me.lnkTempo_Minimo = New System.Windows.Forms.LinkLabel
        Me.cboLIBERAR = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblCICLO = New System.Windows.Forms.Label
        Me.txtCICLO = New Galnelia.ControlsNet.secTEXT
        Me.lnkITENS_EQUIPAMENTOS = New System.Windows.Forms.LinkLabel
        Me.lblDIAS_REPETICAO = New System.Windows.Forms.Label
        Me.txtDIAS_REPETICAO = New Galnelia.ControlsNet.secTEXT
        Me.btnDESMARCAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnMARCAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.cboLIMITE = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtN_ACESSOS = New Galnelia.ControlsNet.secTEXT
        Me.lblNAcessos = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.mskINICIO = New Galnelia.ControlsNet.secMASKED
        Me.mskFIM = New Galnelia.ControlsNet.secMASKED
        Me.lstSEMANA = New System.Windows.Forms.CheckedListBox
        Me.btnOK = New Galnelia.ControlsNet.secBOTAO
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnlITENS_EQUIPAMENTOS = New Galnelia.ControlsNet.secPANEL
        Me.chkITENS_INFORMAR_EQUIPAMENTOS = New System.Windows.Forms.CheckBox
        Me.btnITENS_EQUIPAMENTOS_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnITENS_EQUIPAMENTOS_DESMARCAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnITENS_EQUIPAMENTOS_MARCAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.lstITENS_EQUIPAMENTOS = New System.Windows.Forms.CheckedListBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.mc = New System.Windows.Forms.MonthCalendar
        Me.pnlTEMPO_MINIMO = New Galnelia.ControlsNet.secPANEL
        Me.Label15 = New System.Windows.Forms.Label
        Me.cboT_MINIMO_SENTIDO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.chkT_MINIMO_FORA_FAIXA = New System.Windows.Forms.CheckBox
        Me.mskT_MINIMO = New Galnelia.ControlsNet.secMASKED
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkATIVAR_T_MINIMO = New System.Windows.Forms.CheckBox
        Me.cmdFECHAR_T_MINIMO = New Galnelia.ControlsNet.secBOTAO
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlUSUARIOS.SuspendLayout()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHORARIOS.SuspendLayout()
        Me.pnlITENS_EQUIPAMENTOS.SuspendLayout()
        Me.pnlTEMPO_MINIMO.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblSTATUS.Location = New System.Drawing.Point(146, 31)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(89, 13)
        Me.lblSTATUS.TabIndex = 2
        Me.lblSTATUS.Text = "Incluir - Editar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Horários |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iHORARIOS
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCANCELAR.Location = New System.Drawing.Point(110, 492)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 3
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(20, 492)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 2
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.btnVALIDADE_INICIO)
        Me.Panel1.Controls.Add(Me.mskDATA)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cboTIPO)
        Me.Panel1.Controls.Add(Me.pnlUSUARIOS)
        Me.Panel1.Controls.Add(Me.btnEXCLUIR)
        Me.Panel1.Controls.Add(Me.btnALTERAR)
        Me.Panel1.Controls.Add(Me.btnADICIONAR)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtNOME)
        Me.Panel1.Controls.Add(Me.dgvGRADE)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(761, 422)
        Me.Panel1.TabIndex = 0
        '
        'btnVALIDADE_INICIO
        '
        Me.btnVALIDADE_INICIO.BackColor = System.Drawing.Color.Transparent
        Me.btnVALIDADE_INICIO.BackgroundImage = My.Resources.Resources.btCAL
        Me.btnVALIDADE_INICIO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVALIDADE_INICIO.Enabled = False
        Me.btnVALIDADE_INICIO.FlatAppearance.BorderSize = 0
        Me.btnVALIDADE_INICIO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnVALIDADE_INICIO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnVALIDADE_INICIO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVALIDADE_INICIO.Location = New System.Drawing.Point(195, 98)
        Me.btnVALIDADE_INICIO.Name = "btnVALIDADE_INICIO"
        Me.btnVALIDADE_INICIO.Size = New System.Drawing.Size(21, 21)
        Me.btnVALIDADE_INICIO.TabIndex = 122
        Me.btnVALIDADE_INICIO.TabStop = False
        Me.btnVALIDADE_INICIO.UseVisualStyleBackColor = False
        '
        'mskDATA
        '
        Me.mskDATA.Enabled = False
        Me.mskDATA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDATA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA.Location = New System.Drawing.Point(115, 98)
        Me.mskDATA.Mask = "##/##/####"
        Me.mskDATA.Name = "mskDATA"
        Me.mskDATA.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA.TabIndex = 71
        Me.mskDATA.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA.ValidatingType = GetType(Date)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(13, 106)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 13)
        Me.Label11.TabIndex = 72
        Me.Label11.Text = "Data Base"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(13, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "Tipo"
        '
        'cboTIPO
        '
        Me.cboTIPO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO.FormattingEnabled = True
        Me.cboTIPO.Location = New System.Drawing.Point(115, 71)
        Me.cboTIPO.Name = "cboTIPO"
        Me.cboTIPO.Size = New System.Drawing.Size(121, 21)
        Me.cboTIPO.TabIndex = 69
        '
        'pnlUSUARIOS
        '
        Me.pnlUSUARIOS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlUSUARIOS.Controls.Add(Me.txtALTERADO)
        Me.pnlUSUARIOS.Controls.Add(Me.txtINCLUIDO)
        Me.pnlUSUARIOS.Controls.Add(Me.Label17)
        Me.pnlUSUARIOS.Controls.Add(Me.Label18)
        Me.pnlUSUARIOS.Location = New System.Drawing.Point(450, 44)
        Me.pnlUSUARIOS.Name = "pnlUSUARIOS"
        Me.pnlUSUARIOS.Size = New System.Drawing.Size(310, 55)
        Me.pnlUSUARIOS.TabIndex = 68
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
        Me.txtALTERADO.Size = New System.Drawing.Size(192, 21)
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
        Me.txtINCLUIDO.Size = New System.Drawing.Size(192, 21)
        Me.txtINCLUIDO.TabIndex = 29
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
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "Incluído por"
        '
        'btnEXCLUIR
        '
        Me.btnEXCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEXCLUIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnEXCLUIR.Location = New System.Drawing.Point(16, 216)
        Me.btnEXCLUIR.Name = "btnEXCLUIR"
        Me.btnEXCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnEXCLUIR.TabIndex = 3
        Me.btnEXCLUIR.Text = "Excluir"
        Me.btnEXCLUIR.UseVisualStyleBackColor = True
        '
        'btnALTERAR
        '
        Me.btnALTERAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnALTERAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnALTERAR.Location = New System.Drawing.Point(16, 190)
        Me.btnALTERAR.Name = "btnALTERAR"
        Me.btnALTERAR.Size = New System.Drawing.Size(84, 20)
        Me.btnALTERAR.TabIndex = 2
        Me.btnALTERAR.Text = "Alterar"
        Me.btnALTERAR.UseVisualStyleBackColor = True
        '
        'btnADICIONAR
        '
        Me.btnADICIONAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnADICIONAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnADICIONAR.Location = New System.Drawing.Point(16, 164)
        Me.btnADICIONAR.Name = "btnADICIONAR"
        Me.btnADICIONAR.Size = New System.Drawing.Size(84, 20)
        Me.btnADICIONAR.TabIndex = 1
        Me.btnADICIONAR.Text = "Adicionar"
        Me.btnADICIONAR.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 138)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 18)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "Configurações "
        '
        'txtNOME
        '
        Me.txtNOME.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNOME.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNOME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME.Location = New System.Drawing.Point(115, 44)
        Me.txtNOME.MaxLength = 50
        Me.txtNOME.Name = "txtNOME"
        Me.txtNOME.Size = New System.Drawing.Size(310, 21)
        Me.txtNOME.TabIndex = 0
        '
        'dgvGRADE
        '
        Me.dgvGRADE.AllowUserToAddRows = False
        Me.dgvGRADE.AllowUserToDeleteRows = False
        Me.dgvGRADE.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGRADE.BackgroundColor = System.Drawing.Color.White
        Me.dgvGRADE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGRADE.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGRADE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGRADE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGRADE.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGRADE.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvGRADE.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvGRADE.Location = New System.Drawing.Point(115, 164)
        Me.dgvGRADE.MultiSelect = False
        Me.dgvGRADE.Name = "dgvGRADE"
        Me.dgvGRADE.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGRADE.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvGRADE.RowHeadersVisible = False
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADE.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvGRADE.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvGRADE.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRADE.Size = New System.Drawing.Size(632, 240)
        Me.dgvGRADE.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(13, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 61
        Me.Label7.Text = "Nome"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Dados de Identificação"
        '
        'pnlHORARIOS
        '
        Me.pnlHORARIOS.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlHORARIOS.Controls.Add(Me.lnkTempo_Minimo)
        Me.pnlHORARIOS.Controls.Add(Me.cboLIBERAR)
        Me.pnlHORARIOS.Controls.Add(Me.Label12)
        Me.pnlHORARIOS.Controls.Add(Me.lblCICLO)
        Me.pnlHORARIOS.Controls.Add(Me.txtCICLO)
        Me.pnlHORARIOS.Controls.Add(Me.lnkITENS_EQUIPAMENTOS)
        Me.pnlHORARIOS.Controls.Add(Me.lblDIAS_REPETICAO)
        Me.pnlHORARIOS.Controls.Add(Me.txtDIAS_REPETICAO)
        Me.pnlHORARIOS.Controls.Add(Me.btnDESMARCAR)
        Me.pnlHORARIOS.Controls.Add(Me.btnMARCAR)
        Me.pnlHORARIOS.Controls.Add(Me.cboLIMITE)
        Me.pnlHORARIOS.Controls.Add(Me.Label10)
        Me.pnlHORARIOS.Controls.Add(Me.txtN_ACESSOS)
        Me.pnlHORARIOS.Controls.Add(Me.lblNAcessos)
        Me.pnlHORARIOS.Controls.Add(Me.Label8)
        Me.pnlHORARIOS.Controls.Add(Me.Label5)
        Me.pnlHORARIOS.Controls.Add(Me.mskINICIO)
        Me.pnlHORARIOS.Controls.Add(Me.mskFIM)
        Me.pnlHORARIOS.Controls.Add(Me.lstSEMANA)
        Me.pnlHORARIOS.Controls.Add(Me.btnOK)
        Me.pnlHORARIOS.Controls.Add(Me.btnFECHAR)
        Me.pnlHORARIOS.Controls.Add(Me.Label3)
        Me.pnlHORARIOS.Location = New System.Drawing.Point(277, 26)
        Me.pnlHORARIOS.Name = "pnlHORARIOS"
        Me.pnlHORARIOS.Size = New System.Drawing.Size(391, 289)
        Me.pnlHORARIOS.TabIndex = 1
        Me.pnlHORARIOS.Visible = False
        '
        'lnkTempo_Minimo
        '
        Me.lnkTempo_Minimo.AutoSize = True
        Me.lnkTempo_Minimo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkTempo_Minimo.Location = New System.Drawing.Point(161, 225)
        Me.lnkTempo_Minimo.Name = "lnkTempo_Minimo"
        Me.lnkTempo_Minimo.Size = New System.Drawing.Size(175, 13)
        Me.lnkTempo_Minimo.TabIndex = 10
        Me.lnkTempo_Minimo.TabStop = True
        Me.lnkTempo_Minimo.Text = "Tempo mínimo entre acessos"
        '
        'cboLIBERAR
        '
        Me.cboLIBERAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLIBERAR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLIBERAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLIBERAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboLIBERAR.FormattingEnabled = True
        Me.cboLIBERAR.Location = New System.Drawing.Point(231, 163)
        Me.cboLIBERAR.Name = "cboLIBERAR"
        Me.cboLIBERAR.Size = New System.Drawing.Size(147, 21)
        Me.cboLIBERAR.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(161, 171)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 13)
        Me.Label12.TabIndex = 124
        Me.Label12.Text = "Permitir"
        '
        'lblCICLO
        '
        Me.lblCICLO.AutoSize = True
        Me.lblCICLO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCICLO.Location = New System.Drawing.Point(20, 45)
        Me.lblCICLO.Name = "lblCICLO"
        Me.lblCICLO.Size = New System.Drawing.Size(35, 13)
        Me.lblCICLO.TabIndex = 123
        Me.lblCICLO.Text = "Ciclo"
        Me.lblCICLO.Visible = False
        '
        'txtCICLO
        '
        Me.txtCICLO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCICLO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCICLO.Location = New System.Drawing.Point(23, 59)
        Me.txtCICLO.MaxLength = 4
        Me.txtCICLO.Name = "txtCICLO"
        Me.txtCICLO.Size = New System.Drawing.Size(107, 21)
        Me.txtCICLO.TabIndex = 2
        Me.txtCICLO.Visible = False
        '
        'lnkITENS_EQUIPAMENTOS
        '
        Me.lnkITENS_EQUIPAMENTOS.AutoSize = True
        Me.lnkITENS_EQUIPAMENTOS.Enabled = False
        Me.lnkITENS_EQUIPAMENTOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkITENS_EQUIPAMENTOS.Location = New System.Drawing.Point(161, 203)
        Me.lnkITENS_EQUIPAMENTOS.Name = "lnkITENS_EQUIPAMENTOS"
        Me.lnkITENS_EQUIPAMENTOS.Size = New System.Drawing.Size(131, 13)
        Me.lnkITENS_EQUIPAMENTOS.TabIndex = 9
        Me.lnkITENS_EQUIPAMENTOS.TabStop = True
        Me.lnkITENS_EQUIPAMENTOS.Text = "Indicar Equipamentos"
        '
        'lblDIAS_REPETICAO
        '
        Me.lblDIAS_REPETICAO.AutoSize = True
        Me.lblDIAS_REPETICAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDIAS_REPETICAO.Location = New System.Drawing.Point(20, 83)
        Me.lblDIAS_REPETICAO.Name = "lblDIAS_REPETICAO"
        Me.lblDIAS_REPETICAO.Size = New System.Drawing.Size(110, 13)
        Me.lblDIAS_REPETICAO.TabIndex = 18
        Me.lblDIAS_REPETICAO.Text = "Dias de Repetição"
        Me.lblDIAS_REPETICAO.Visible = False
        '
        'txtDIAS_REPETICAO
        '
        Me.txtDIAS_REPETICAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIAS_REPETICAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIAS_REPETICAO.Location = New System.Drawing.Point(23, 99)
        Me.txtDIAS_REPETICAO.MaxLength = 4
        Me.txtDIAS_REPETICAO.Name = "txtDIAS_REPETICAO"
        Me.txtDIAS_REPETICAO.Size = New System.Drawing.Size(107, 21)
        Me.txtDIAS_REPETICAO.TabIndex = 3
        Me.txtDIAS_REPETICAO.Visible = False
        '
        'btnDESMARCAR
        '
        Me.btnDESMARCAR.BackgroundImage = My.Resources.Resources.desmarcar
        Me.btnDESMARCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDESMARCAR.FlatAppearance.BorderSize = 0
        Me.btnDESMARCAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDESMARCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDESMARCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDESMARCAR.Location = New System.Drawing.Point(9, 69)
        Me.btnDESMARCAR.Name = "btnDESMARCAR"
        Me.btnDESMARCAR.Size = New System.Drawing.Size(18, 18)
        Me.btnDESMARCAR.TabIndex = 17
        Me.btnDESMARCAR.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnDESMARCAR, "Desmarcar todos")
        Me.btnDESMARCAR.UseVisualStyleBackColor = True
        '
        'btnMARCAR
        '
        Me.btnMARCAR.BackgroundImage = My.Resources.Resources.marcar
        Me.btnMARCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMARCAR.FlatAppearance.BorderSize = 0
        Me.btnMARCAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnMARCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnMARCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMARCAR.Location = New System.Drawing.Point(9, 45)
        Me.btnMARCAR.Name = "btnMARCAR"
        Me.btnMARCAR.Size = New System.Drawing.Size(18, 18)
        Me.btnMARCAR.TabIndex = 16
        Me.btnMARCAR.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnMARCAR, "Marcar todos")
        Me.btnMARCAR.UseVisualStyleBackColor = True
        '
        'cboLIMITE
        '
        Me.cboLIMITE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLIMITE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLIMITE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLIMITE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboLIMITE.FormattingEnabled = True
        Me.cboLIMITE.Location = New System.Drawing.Point(231, 136)
        Me.cboLIMITE.Name = "cboLIMITE"
        Me.cboLIMITE.Size = New System.Drawing.Size(147, 21)
        Me.cboLIMITE.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(319, 118)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 12)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "#(0= livre)"
        '
        'txtN_ACESSOS
        '
        Me.txtN_ACESSOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtN_ACESSOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtN_ACESSOS.Location = New System.Drawing.Point(163, 136)
        Me.txtN_ACESSOS.MaxLength = 4
        Me.txtN_ACESSOS.Name = "txtN_ACESSOS"
        Me.txtN_ACESSOS.Size = New System.Drawing.Size(50, 21)
        Me.txtN_ACESSOS.TabIndex = 6
        '
        'lblNAcessos
        '
        Me.lblNAcessos.AutoSize = True
        Me.lblNAcessos.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNAcessos.Location = New System.Drawing.Point(160, 117)
        Me.lblNAcessos.Name = "lblNAcessos"
        Me.lblNAcessos.Size = New System.Drawing.Size(89, 13)
        Me.lblNAcessos.TabIndex = 14
        Me.lblNAcessos.Text = "N° de Acessos"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(160, 91)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Fim"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(160, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Início"
        '
        'mskINICIO
        '
        Me.mskINICIO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskINICIO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskINICIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskINICIO.Location = New System.Drawing.Point(263, 58)
        Me.mskINICIO.Mask = "00:00"
        Me.mskINICIO.Name = "mskINICIO"
        Me.mskINICIO.Size = New System.Drawing.Size(51, 21)
        Me.mskINICIO.TabIndex = 4
        Me.mskINICIO.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskINICIO.ValidatingType = GetType(Date)
        '
        'mskFIM
        '
        Me.mskFIM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskFIM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskFIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskFIM.Location = New System.Drawing.Point(264, 85)
        Me.mskFIM.Mask = "00:00"
        Me.mskFIM.Name = "mskFIM"
        Me.mskFIM.Size = New System.Drawing.Size(50, 21)
        Me.mskFIM.TabIndex = 5
        Me.mskFIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskFIM.ValidatingType = GetType(Date)
        '
        'lstSEMANA
        '
        Me.lstSEMANA.CheckOnClick = True
        Me.lstSEMANA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSEMANA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstSEMANA.FormattingEnabled = True
        Me.lstSEMANA.Items.AddRange(New Object() {"Segunda", "Terça", "Quarta", "Quinta", "Sexta", "Sábado", "Domingo", "Feriado"})
        Me.lstSEMANA.Location = New System.Drawing.Point(33, 45)
        Me.lstSEMANA.Name = "lstSEMANA"
        Me.lstSEMANA.Size = New System.Drawing.Size(102, 148)
        Me.lstSEMANA.TabIndex = 1
        Me.lstSEMANA.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnOK.Location = New System.Drawing.Point(222, 256)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 20)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnFECHAR.Location = New System.Drawing.Point(303, 256)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnFECHAR.TabIndex = 12
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(7, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 14)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Faixa de horário"
        '
        'pnlITENS_EQUIPAMENTOS
        '
        Me.pnlITENS_EQUIPAMENTOS.Controls.Add(Me.chkITENS_INFORMAR_EQUIPAMENTOS)
        Me.pnlITENS_EQUIPAMENTOS.Controls.Add(Me.btnITENS_EQUIPAMENTOS_FECHAR)
        Me.pnlITENS_EQUIPAMENTOS.Controls.Add(Me.btnITENS_EQUIPAMENTOS_DESMARCAR)
        Me.pnlITENS_EQUIPAMENTOS.Controls.Add(Me.btnITENS_EQUIPAMENTOS_MARCAR)
        Me.pnlITENS_EQUIPAMENTOS.Controls.Add(Me.lstITENS_EQUIPAMENTOS)
        Me.pnlITENS_EQUIPAMENTOS.Location = New System.Drawing.Point(690, 3)
        Me.pnlITENS_EQUIPAMENTOS.Name = "pnlITENS_EQUIPAMENTOS"
        Me.pnlITENS_EQUIPAMENTOS.Size = New System.Drawing.Size(332, 358)
        Me.pnlITENS_EQUIPAMENTOS.TabIndex = 121
        Me.pnlITENS_EQUIPAMENTOS.Visible = False
        '
        'chkITENS_INFORMAR_EQUIPAMENTOS
        '
        Me.chkITENS_INFORMAR_EQUIPAMENTOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkITENS_INFORMAR_EQUIPAMENTOS.Location = New System.Drawing.Point(8, 15)
        Me.chkITENS_INFORMAR_EQUIPAMENTOS.Name = "chkITENS_INFORMAR_EQUIPAMENTOS"
        Me.chkITENS_INFORMAR_EQUIPAMENTOS.Size = New System.Drawing.Size(313, 22)
        Me.chkITENS_INFORMAR_EQUIPAMENTOS.TabIndex = 79
        Me.chkITENS_INFORMAR_EQUIPAMENTOS.TabStop = False
        Me.chkITENS_INFORMAR_EQUIPAMENTOS.Text = "Indicar equipamentos para limite de acessos"
        Me.chkITENS_INFORMAR_EQUIPAMENTOS.UseVisualStyleBackColor = True
        '
        'btnITENS_EQUIPAMENTOS_FECHAR
        '
        Me.btnITENS_EQUIPAMENTOS_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnITENS_EQUIPAMENTOS_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnITENS_EQUIPAMENTOS_FECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnITENS_EQUIPAMENTOS_FECHAR.Location = New System.Drawing.Point(247, 328)
        Me.btnITENS_EQUIPAMENTOS_FECHAR.Name = "btnITENS_EQUIPAMENTOS_FECHAR"
        Me.btnITENS_EQUIPAMENTOS_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnITENS_EQUIPAMENTOS_FECHAR.TabIndex = 78
        Me.btnITENS_EQUIPAMENTOS_FECHAR.Text = "Fechar"
        Me.btnITENS_EQUIPAMENTOS_FECHAR.UseVisualStyleBackColor = True
        '
        'btnITENS_EQUIPAMENTOS_DESMARCAR
        '
        Me.btnITENS_EQUIPAMENTOS_DESMARCAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnITENS_EQUIPAMENTOS_DESMARCAR.BackgroundImage = My.Resources.Resources.desmarcar
        Me.btnITENS_EQUIPAMENTOS_DESMARCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnITENS_EQUIPAMENTOS_DESMARCAR.FlatAppearance.BorderSize = 0
        Me.btnITENS_EQUIPAMENTOS_DESMARCAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnITENS_EQUIPAMENTOS_DESMARCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnITENS_EQUIPAMENTOS_DESMARCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnITENS_EQUIPAMENTOS_DESMARCAR.Location = New System.Drawing.Point(303, 63)
        Me.btnITENS_EQUIPAMENTOS_DESMARCAR.Name = "btnITENS_EQUIPAMENTOS_DESMARCAR"
        Me.btnITENS_EQUIPAMENTOS_DESMARCAR.Size = New System.Drawing.Size(18, 18)
        Me.btnITENS_EQUIPAMENTOS_DESMARCAR.TabIndex = 76
        Me.btnITENS_EQUIPAMENTOS_DESMARCAR.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnITENS_EQUIPAMENTOS_DESMARCAR, "Desmarcar todos")
        Me.btnITENS_EQUIPAMENTOS_DESMARCAR.UseVisualStyleBackColor = True
        '
        'btnITENS_EQUIPAMENTOS_MARCAR
        '
        Me.btnITENS_EQUIPAMENTOS_MARCAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnITENS_EQUIPAMENTOS_MARCAR.BackgroundImage = My.Resources.Resources.marcar
        Me.btnITENS_EQUIPAMENTOS_MARCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnITENS_EQUIPAMENTOS_MARCAR.FlatAppearance.BorderSize = 0
        Me.btnITENS_EQUIPAMENTOS_MARCAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnITENS_EQUIPAMENTOS_MARCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnITENS_EQUIPAMENTOS_MARCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnITENS_EQUIPAMENTOS_MARCAR.Location = New System.Drawing.Point(303, 42)
        Me.btnITENS_EQUIPAMENTOS_MARCAR.Name = "btnITENS_EQUIPAMENTOS_MARCAR"
        Me.btnITENS_EQUIPAMENTOS_MARCAR.Size = New System.Drawing.Size(18, 18)
        Me.btnITENS_EQUIPAMENTOS_MARCAR.TabIndex = 75
        Me.btnITENS_EQUIPAMENTOS_MARCAR.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnITENS_EQUIPAMENTOS_MARCAR, "Marcar todos")
        Me.btnITENS_EQUIPAMENTOS_MARCAR.UseVisualStyleBackColor = True
        '
        'lstITENS_EQUIPAMENTOS
        '
        Me.lstITENS_EQUIPAMENTOS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstITENS_EQUIPAMENTOS.CheckOnClick = True
        Me.lstITENS_EQUIPAMENTOS.Enabled = False
        Me.lstITENS_EQUIPAMENTOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstITENS_EQUIPAMENTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstITENS_EQUIPAMENTOS.FormattingEnabled = True
        Me.lstITENS_EQUIPAMENTOS.Location = New System.Drawing.Point(8, 40)
        Me.lstITENS_EQUIPAMENTOS.Name = "lstITENS_EQUIPAMENTOS"
        Me.lstITENS_EQUIPAMENTOS.Size = New System.Drawing.Size(289, 276)
        Me.lstITENS_EQUIPAMENTOS.TabIndex = 3
        Me.lstITENS_EQUIPAMENTOS.TabStop = False
        '
        'mc
        '
        Me.mc.Location = New System.Drawing.Point(551, 492)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 120
        Me.mc.Visible = False
        '
        'pnlTEMPO_MINIMO
        '
        Me.pnlTEMPO_MINIMO.Controls.Add(Me.Label15)
        Me.pnlTEMPO_MINIMO.Controls.Add(Me.cboT_MINIMO_SENTIDO)
        Me.pnlTEMPO_MINIMO.Controls.Add(Me.chkT_MINIMO_FORA_FAIXA)
        Me.pnlTEMPO_MINIMO.Controls.Add(Me.mskT_MINIMO)
        Me.pnlTEMPO_MINIMO.Controls.Add(Me.Label14)
        Me.pnlTEMPO_MINIMO.Controls.Add(Me.Label13)
        Me.pnlTEMPO_MINIMO.Controls.Add(Me.chkATIVAR_T_MINIMO)
        Me.pnlTEMPO_MINIMO.Controls.Add(Me.cmdFECHAR_T_MINIMO)
        Me.pnlTEMPO_MINIMO.Location = New System.Drawing.Point(674, 20)
        Me.pnlTEMPO_MINIMO.Name = "pnlTEMPO_MINIMO"
        Me.pnlTEMPO_MINIMO.Size = New System.Drawing.Size(386, 203)
        Me.pnlTEMPO_MINIMO.TabIndex = 122
        Me.pnlTEMPO_MINIMO.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(13, 9)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(198, 14)
        Me.Label15.TabIndex = 86
        Me.Label15.Text = "Tempo mínimo entre acessos"
        '
        'cboT_MINIMO_SENTIDO
        '
        Me.cboT_MINIMO_SENTIDO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboT_MINIMO_SENTIDO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboT_MINIMO_SENTIDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboT_MINIMO_SENTIDO.FormattingEnabled = True
        Me.cboT_MINIMO_SENTIDO.Location = New System.Drawing.Point(222, 67)
        Me.cboT_MINIMO_SENTIDO.Name = "cboT_MINIMO_SENTIDO"
        Me.cboT_MINIMO_SENTIDO.Size = New System.Drawing.Size(139, 21)
        Me.cboT_MINIMO_SENTIDO.TabIndex = 85
        '
        'chkT_MINIMO_FORA_FAIXA
        '
        Me.chkT_MINIMO_FORA_FAIXA.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkT_MINIMO_FORA_FAIXA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkT_MINIMO_FORA_FAIXA.Location = New System.Drawing.Point(35, 127)
        Me.chkT_MINIMO_FORA_FAIXA.Name = "chkT_MINIMO_FORA_FAIXA"
        Me.chkT_MINIMO_FORA_FAIXA.Size = New System.Drawing.Size(313, 35)
        Me.chkT_MINIMO_FORA_FAIXA.TabIndex = 83
        Me.chkT_MINIMO_FORA_FAIXA.TabStop = False
        Me.chkT_MINIMO_FORA_FAIXA.Text = "Controlar diferença entre acessos  mesmo se " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a batida seguinte estiver fora desta fa" & _
            "ixa"
        Me.chkT_MINIMO_FORA_FAIXA.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkT_MINIMO_FORA_FAIXA.UseVisualStyleBackColor = True
        '
        'mskT_MINIMO
        '
        Me.mskT_MINIMO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskT_MINIMO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskT_MINIMO.Location = New System.Drawing.Point(89, 94)
        Me.mskT_MINIMO.Mask = "00:00"
        Me.mskT_MINIMO.Name = "mskT_MINIMO"
        Me.mskT_MINIMO.Size = New System.Drawing.Size(51, 21)
        Me.mskT_MINIMO.TabIndex = 82
        Me.mskT_MINIMO.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskT_MINIMO.ValidatingType = GetType(Date)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(32, 102)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 13)
        Me.Label14.TabIndex = 81
        Me.Label14.Text = "Tempo"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(32, 75)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(181, 13)
        Me.Label13.TabIndex = 80
        Me.Label13.Text = "Controlar tempo mínimo entre"
        '
        'chkATIVAR_T_MINIMO
        '
        Me.chkATIVAR_T_MINIMO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkATIVAR_T_MINIMO.Location = New System.Drawing.Point(16, 32)
        Me.chkATIVAR_T_MINIMO.Name = "chkATIVAR_T_MINIMO"
        Me.chkATIVAR_T_MINIMO.Size = New System.Drawing.Size(313, 22)
        Me.chkATIVAR_T_MINIMO.TabIndex = 79
        Me.chkATIVAR_T_MINIMO.TabStop = False
        Me.chkATIVAR_T_MINIMO.Text = "Ativar tempo mínimo entre acessos"
        Me.chkATIVAR_T_MINIMO.UseVisualStyleBackColor = True
        '
        'cmdFECHAR_T_MINIMO
        '
        Me.cmdFECHAR_T_MINIMO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFECHAR_T_MINIMO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFECHAR_T_MINIMO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmdFECHAR_T_MINIMO.Location = New System.Drawing.Point(298, 175)
        Me.cmdFECHAR_T_MINIMO.Name = "cmdFECHAR_T_MINIMO"
        Me.cmdFECHAR_T_MINIMO.Size = New System.Drawing.Size(75, 20)
        Me.cmdFECHAR_T_MINIMO.TabIndex = 78
        Me.cmdFECHAR_T_MINIMO.Text = "Fechar"
        Me.cmdFECHAR_T_MINIMO.UseVisualStyleBackColor = True
        '
        'frmHORARIO_DADOS
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(785, 526)
        Me.Controls.Add(Me.pnlTEMPO_MINIMO)
        Me.Controls.Add(Me.pnlITENS_EQUIPAMENTOS)
        Me.Controls.Add(Me.pnlHORARIOS)
        Me.Controls.Add(Me.mc)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(775, 469)
        Me.Name = "frmHORARIO_DADOS"
        Me.Text = "Cadastro de"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlUSUARIOS.ResumeLayout(False)
        Me.pnlUSUARIOS.PerformLayout()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHORARIOS.ResumeLayout(False)
        Me.pnlHORARIOS.PerformLayout()
        Me.pnlITENS_EQUIPAMENTOS.ResumeLayout(False)
        Me.pnlTEMPO_MINIMO.ResumeLayout(False)
        Me.pnlTEMPO_MINIMO.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
