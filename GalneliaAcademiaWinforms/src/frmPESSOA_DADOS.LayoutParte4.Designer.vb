Partial Class frmPESSOA_DADOS
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.   
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPESSOA_DADOS))
        Me.cboFILTRO4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO4.FormattingEnabled = True
        Me.cboFILTRO4.Location = New System.Drawing.Point(539, 339)
        Me.cboFILTRO4.MaxLength = 50
        Me.cboFILTRO4.Name = "cboFILTRO4"
        Me.cboFILTRO4.Size = New System.Drawing.Size(135, 21)
        Me.cboFILTRO4.TabIndex = 131
        Me.cboFILTRO3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO3.FormattingEnabled = True
        Me.cboFILTRO3.Location = New System.Drawing.Point(539, 312)
        Me.cboFILTRO3.MaxLength = 50
        Me.cboFILTRO3.Name = "cboFILTRO3"
        Me.cboFILTRO3.Size = New System.Drawing.Size(135, 21)
        Me.cboFILTRO3.TabIndex = 130
        Me.cboFILTRO2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO2.FormattingEnabled = True
        Me.cboFILTRO2.Location = New System.Drawing.Point(539, 285)
        Me.cboFILTRO2.MaxLength = 50
        Me.cboFILTRO2.Name = "cboFILTRO2"
        Me.cboFILTRO2.Size = New System.Drawing.Size(135, 21)
        Me.cboFILTRO2.TabIndex = 129
        Me.cboFILTRO1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO1.FormattingEnabled = True
        Me.cboFILTRO1.Location = New System.Drawing.Point(539, 258)
        Me.cboFILTRO1.MaxLength = 50
        Me.cboFILTRO1.Name = "cboFILTRO1"
        Me.cboFILTRO1.Size = New System.Drawing.Size(135, 21)
        Me.cboFILTRO1.TabIndex = 128
        Me.lblFILTRO4.AutoSize = True
        Me.lblFILTRO4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblFILTRO4.Location = New System.Drawing.Point(438, 348)
        Me.lblFILTRO4.Name = "lblFILTRO4"
        Me.lblFILTRO4.Size = New System.Drawing.Size(35, 13)
        Me.lblFILTRO4.TabIndex = 127
        Me.lblFILTRO4.Text = "Filtro"
        Me.lblFILTRO3.AutoSize = True
        Me.lblFILTRO3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblFILTRO3.Location = New System.Drawing.Point(438, 320)
        Me.lblFILTRO3.Name = "lblFILTRO3"
        Me.lblFILTRO3.Size = New System.Drawing.Size(35, 13)
        Me.lblFILTRO3.TabIndex = 126
        Me.lblFILTRO3.Text = "Filtro"
        Me.lblFILTRO2.AutoSize = True
        Me.lblFILTRO2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblFILTRO2.Location = New System.Drawing.Point(438, 293)
        Me.lblFILTRO2.Name = "lblFILTRO2"
        Me.lblFILTRO2.Size = New System.Drawing.Size(35, 13)
        Me.lblFILTRO2.TabIndex = 125
        Me.lblFILTRO2.Text = "Filtro"
        Me.lblFILTRO1.AutoSize = True
        Me.lblFILTRO1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblFILTRO1.Location = New System.Drawing.Point(438, 266)
        Me.lblFILTRO1.Name = "lblFILTRO1"
        Me.lblFILTRO1.Size = New System.Drawing.Size(35, 13)
        Me.lblFILTRO1.TabIndex = 124
        Me.lblFILTRO1.Text = "Filtro"
        Me.btnNASCIMENTO.BackColor = System.Drawing.Color.Transparent
        Me.btnNASCIMENTO.BackgroundImage = CType(resources.GetObject("btnNASCIMENTO.BackgroundImage"), System.Drawing.Image)
        Me.btnNASCIMENTO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnNASCIMENTO.FlatAppearance.BorderSize = 0
        Me.btnNASCIMENTO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnNASCIMENTO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnNASCIMENTO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNASCIMENTO.Location = New System.Drawing.Point(620, 45)
        Me.btnNASCIMENTO.Name = "btnNASCIMENTO"
        Me.btnNASCIMENTO.Size = New System.Drawing.Size(21, 21)
        Me.btnNASCIMENTO.TabIndex = 123
        Me.btnNASCIMENTO.TabStop = False
        Me.btnNASCIMENTO.UseVisualStyleBackColor = False
        Me.btnEXPEDICAO.BackColor = System.Drawing.Color.Transparent
        Me.btnEXPEDICAO.BackgroundImage = CType(resources.GetObject("btnEXPEDICAO.BackgroundImage"), System.Drawing.Image)
        Me.btnEXPEDICAO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEXPEDICAO.FlatAppearance.BorderSize = 0
        Me.btnEXPEDICAO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnEXPEDICAO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnEXPEDICAO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEXPEDICAO.Location = New System.Drawing.Point(208, 259)
        Me.btnEXPEDICAO.Name = "btnEXPEDICAO"
        Me.btnEXPEDICAO.Size = New System.Drawing.Size(21, 21)
        Me.btnEXPEDICAO.TabIndex = 122
        Me.btnEXPEDICAO.TabStop = False
        Me.btnEXPEDICAO.UseVisualStyleBackColor = False
        Me.btnPERGUNTAS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPERGUNTAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPERGUNTAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnPERGUNTAS.Location = New System.Drawing.Point(468, 497)
        Me.btnPERGUNTAS.Name = "btnPERGUNTAS"
        Me.btnPERGUNTAS.Size = New System.Drawing.Size(145, 20)
        Me.btnPERGUNTAS.TabIndex = 109
        Me.btnPERGUNTAS.Text = "Perguntas Adicionais"
        Me.btnPERGUNTAS.UseVisualStyleBackColor = True
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(428, 31)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(64, 13)
        Me.Label52.TabIndex = 108
        Me.Label52.Text = "Diversos"
        Me.cboSEXO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSEXO.FormattingEnabled = True
        Me.cboSEXO.Location = New System.Drawing.Point(540, 73)
        Me.cboSEXO.Name = "cboSEXO"
        Me.cboSEXO.Size = New System.Drawing.Size(135, 21)
        Me.cboSEXO.TabIndex = 19
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(15, 399)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(68, 13)
        Me.Label51.TabIndex = 106
        Me.Label51.Text = "Profissão"
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(15, 321)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(58, 13)
        Me.Label50.TabIndex = 105
        Me.Label50.Text = "Filiação"
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(15, 214)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(87, 13)
        Me.Label49.TabIndex = 104
        Me.Label49.Text = "Documentos"
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(15, 31)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(68, 13)
        Me.Label46.TabIndex = 103
        Me.Label46.Text = "Endereço"
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(286, 475)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(43, 13)
        Me.Label38.TabIndex = 98
        Me.Label38.Text = "Ramal"
        Me.txtEMPRESA_RAMAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtEMPRESA_RAMAL.Location = New System.Drawing.Point(345, 466)
        Me.txtEMPRESA_RAMAL.MaxLength = 20
        Me.txtEMPRESA_RAMAL.Name = "txtEMPRESA_RAMAL"
        Me.txtEMPRESA_RAMAL.Size = New System.Drawing.Size(63, 21)
        Me.txtEMPRESA_RAMAL.TabIndex = 17
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label35.Location = New System.Drawing.Point(32, 420)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(57, 13)
        Me.Label35.TabIndex = 96
        Me.Label35.Text = "Empresa"
        Me.txtNOME_EMPRESA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME_EMPRESA.Location = New System.Drawing.Point(127, 412)
        Me.txtNOME_EMPRESA.MaxLength = 50
        Me.txtNOME_EMPRESA.Name = "txtNOME_EMPRESA"
        Me.txtNOME_EMPRESA.Size = New System.Drawing.Size(281, 21)
        Me.txtNOME_EMPRESA.TabIndex = 14
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(32, 474)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(56, 13)
        Me.Label36.TabIndex = 94
        Me.Label36.Text = "Telefone"
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(32, 448)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(42, 13)
        Me.Label37.TabIndex = 93
        Me.Label37.Text = "Cargo"
        Me.txtEMPRESA_FONE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtEMPRESA_FONE.Location = New System.Drawing.Point(127, 466)
        Me.txtEMPRESA_FONE.MaxLength = 20
        Me.txtEMPRESA_FONE.Name = "txtEMPRESA_FONE"
        Me.txtEMPRESA_FONE.Size = New System.Drawing.Size(97, 21)
        Me.txtEMPRESA_FONE.TabIndex = 16
        Me.txtCARGO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCARGO.Location = New System.Drawing.Point(127, 439)
        Me.txtCARGO.MaxLength = 50
        Me.txtCARGO.Name = "txtCARGO"
        Me.txtCARGO.Size = New System.Drawing.Size(281, 21)
        Me.txtCARGO.TabIndex = 15
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(32, 293)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 13)
        Me.Label34.TabIndex = 90
        Me.Label34.Text = "CPF"
        Me.txtCPF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCPF.Location = New System.Drawing.Point(127, 286)
        Me.txtCPF.MaxLength = 20
        Me.txtCPF.Name = "txtCPF"
        Me.txtCPF.Size = New System.Drawing.Size(168, 21)
        Me.txtCPF.TabIndex = 11
        Me.cboESTADO_CIVIL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO_CIVIL.FormattingEnabled = True
        Me.cboESTADO_CIVIL.Location = New System.Drawing.Point(540, 100)
        Me.cboESTADO_CIVIL.Name = "cboESTADO_CIVIL"
        Me.cboESTADO_CIVIL.Size = New System.Drawing.Size(135, 21)
        Me.cboESTADO_CIVIL.TabIndex = 20
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(438, 135)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(86, 13)
        Me.Label30.TabIndex = 88
        Me.Label30.Text = "Nacionalidade"
        Me.txtNACIONALIDADE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNACIONALIDADE.Location = New System.Drawing.Point(540, 127)
        Me.txtNACIONALIDADE.MaxLength = 50
        Me.txtNACIONALIDADE.Name = "txtNACIONALIDADE"
        Me.txtNACIONALIDADE.Size = New System.Drawing.Size(135, 21)
        Me.txtNACIONALIDADE.TabIndex = 21
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(438, 162)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(79, 13)
        Me.Label32.TabIndex = 84
        Me.Label32.Text = "Naturalidade"
        Me.txtNATURALIDADE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNATURALIDADE.Location = New System.Drawing.Point(540, 154)
        Me.txtNATURALIDADE.MaxLength = 50
        Me.txtNATURALIDADE.Name = "txtNATURALIDADE"
        Me.txtNATURALIDADE.Size = New System.Drawing.Size(135, 21)
        Me.txtNATURALIDADE.TabIndex = 22
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label33.Location = New System.Drawing.Point(438, 108)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(74, 13)
        Me.Label33.TabIndex = 82
        Me.Label33.Text = "Estado Civil"
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(438, 81)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(36, 13)
        Me.Label29.TabIndex = 78
        Me.Label29.Text = "Sexo"
        Me.mskNASCIMENTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskNASCIMENTO.Location = New System.Drawing.Point(540, 45)
        Me.mskNASCIMENTO.Mask = "##/##/####"
        Me.mskNASCIMENTO.Name = "mskNASCIMENTO"
        Me.mskNASCIMENTO.Size = New System.Drawing.Size(74, 21)
        Me.mskNASCIMENTO.TabIndex = 18
        Me.mskNASCIMENTO.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskNASCIMENTO.ValidatingType = GetType(Date)
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(438, 54)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(73, 13)
        Me.Label28.TabIndex = 75
        Me.Label28.Text = "Nascimento"
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(293, 265)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(30, 13)
        Me.Label27.TabIndex = 74
        Me.Label27.Text = "SSP"
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(32, 369)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(30, 13)
        Me.Label26.TabIndex = 73
        Me.Label26.Text = "Mãe"
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(32, 342)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(24, 13)
        Me.Label25.TabIndex = 72
        Me.Label25.Text = "Pai"
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(247, 161)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(48, 13)
        Me.Label24.TabIndex = 71
        Me.Label24.Text = "Celular"
        Me.txtCELULAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCELULAR.Location = New System.Drawing.Point(303, 153)
        Me.txtCELULAR.MaxLength = 20
        Me.txtCELULAR.Name = "txtCELULAR"
        Me.txtCELULAR.Size = New System.Drawing.Size(105, 21)
        Me.txtCELULAR.TabIndex = 6
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(32, 134)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(30, 13)
        Me.Label23.TabIndex = 69
        Me.Label23.Text = "CEP"
        Me.txtMAE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMAE.Location = New System.Drawing.Point(127, 361)
        Me.txtMAE.MaxLength = 100
        Me.txtMAE.Name = "txtMAE"
        Me.txtMAE.Size = New System.Drawing.Size(281, 21)
        Me.txtMAE.TabIndex = 13
        Me.txtSSP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSSP.Location = New System.Drawing.Point(351, 257)
        Me.txtSSP.MaxLength = 2
        Me.txtSSP.Name = "txtSSP"
        Me.txtSSP.Size = New System.Drawing.Size(57, 21)
        Me.txtSSP.TabIndex = 10
        Me.mskEXPEDICAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskEXPEDICAO.Location = New System.Drawing.Point(127, 259)
        Me.mskEXPEDICAO.Mask = "##/##/####"
        Me.mskEXPEDICAO.Name = "mskEXPEDICAO"
        Me.mskEXPEDICAO.Size = New System.Drawing.Size(74, 21)
        Me.mskEXPEDICAO.TabIndex = 9
        Me.mskEXPEDICAO.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskEXPEDICAO.ValidatingType = GetType(Date)
        Me.mskCEP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskCEP.Location = New System.Drawing.Point(127, 126)
        Me.mskCEP.Mask = "#####-###"
        Me.mskCEP.Name = "mskCEP"
        Me.mskCEP.Size = New System.Drawing.Size(74, 21)
        Me.mskCEP.TabIndex = 4
        Me.mskCEP.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskCEP.ValidatingType = GetType(Date)
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(15, 7)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(131, 16)
        Me.Label22.TabIndex = 63
        Me.Label22.Text = "Dados Adicionais"
        Me.btnFECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnFECHAR.Location = New System.Drawing.Point(619, 497)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnFECHAR.TabIndex = 25
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(32, 239)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(24, 13)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "RG"
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(32, 266)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 13)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "Expedição"
        Me.txtRG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtRG.Location = New System.Drawing.Point(127, 231)
        Me.txtRG.MaxLength = 14
        Me.txtRG.Name = "txtRG"
        Me.txtRG.Size = New System.Drawing.Size(168, 21)
        Me.txtRG.TabIndex = 8
        Me.txtPAI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPAI.Location = New System.Drawing.Point(127, 334)
        Me.txtPAI.MaxLength = 100
        Me.txtPAI.Name = "txtPAI"
        Me.txtPAI.Size = New System.Drawing.Size(281, 21)
        Me.txtPAI.TabIndex = 12
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(32, 188)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 13)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "E-mail"
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(301, 107)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 13)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "Estado"
        Me.txtESTADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtESTADO.Location = New System.Drawing.Point(366, 99)
        Me.txtESTADO.MaxLength = 2
        Me.txtESTADO.Name = "txtESTADO"
        Me.txtESTADO.Size = New System.Drawing.Size(42, 21)
        Me.txtESTADO.TabIndex = 3
        Me.txtEMAIL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtEMAIL.Location = New System.Drawing.Point(127, 180)
        Me.txtEMAIL.MaxLength = 100
        Me.txtEMAIL.Name = "txtEMAIL"
        Me.txtEMAIL.Size = New System.Drawing.Size(281, 21)
        Me.txtEMAIL.TabIndex = 7
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(32, 107)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 13)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Cidade"
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(32, 161)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(56, 13)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "Telefone"
        Me.txtCIDADE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCIDADE.Location = New System.Drawing.Point(127, 99)
        Me.txtCIDADE.MaxLength = 50
        Me.txtCIDADE.Name = "txtCIDADE"
        Me.txtCIDADE.Size = New System.Drawing.Size(168, 21)
        Me.txtCIDADE.TabIndex = 2
        Me.txtTELEFONE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtTELEFONE.Location = New System.Drawing.Point(127, 153)
        Me.txtTELEFONE.MaxLength = 20
        Me.txtTELEFONE.Name = "txtTELEFONE"
        Me.txtTELEFONE.Size = New System.Drawing.Size(97, 21)
        Me.txtTELEFONE.TabIndex = 5
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(32, 53)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 13)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Endereço"
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(32, 80)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 13)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Bairro"
        Me.txtBAIRRO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtBAIRRO.Location = New System.Drawing.Point(127, 72)
        Me.txtBAIRRO.MaxLength = 30
        Me.txtBAIRRO.Name = "txtBAIRRO"
        Me.txtBAIRRO.Size = New System.Drawing.Size(168, 21)
        Me.txtBAIRRO.TabIndex = 1
        Me.txtENDERECO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtENDERECO.Location = New System.Drawing.Point(127, 45)
        Me.txtENDERECO.MaxLength = 100
        Me.txtENDERECO.Name = "txtENDERECO"
        Me.txtENDERECO.Size = New System.Drawing.Size(281, 21)
        Me.txtENDERECO.TabIndex = 0
        Me.lnkCONSUMO.AutoSize = True
        Me.lnkCONSUMO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCONSUMO.Location = New System.Drawing.Point(537, 233)
        Me.lnkCONSUMO.Name = "lnkCONSUMO"
        Me.lnkCONSUMO.Size = New System.Drawing.Size(61, 13)
        Me.lnkCONSUMO.TabIndex = 162
        Me.lnkCONSUMO.TabStop = True
        Me.lnkCONSUMO.Text = "Consumo"
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(107, 554)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 2
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(21, 554)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 1
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        Me.pnlOPT_FOTO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlOPT_FOTO.Controls.Add(Me.cmdFOTO_CANCELAR)
        Me.pnlOPT_FOTO.Controls.Add(Me.Label55)
        Me.pnlOPT_FOTO.Controls.Add(Me.cmdFOTO_OK)
        Me.pnlOPT_FOTO.Controls.Add(Me.optFOTO_ARQUIVO)
        Me.pnlOPT_FOTO.Controls.Add(Me.optFOTO_WEBCAM)
        Me.pnlOPT_FOTO.Location = New System.Drawing.Point(504, 559)
        Me.pnlOPT_FOTO.Name = "pnlOPT_FOTO"
        Me.pnlOPT_FOTO.Size = New System.Drawing.Size(239, 127)
        Me.pnlOPT_FOTO.TabIndex = 152
        Me.pnlOPT_FOTO.Visible = False
        Me.cmdFOTO_CANCELAR.Location = New System.Drawing.Point(96, 93)
        Me.cmdFOTO_CANCELAR.Name = "cmdFOTO_CANCELAR"
        Me.cmdFOTO_CANCELAR.Size = New System.Drawing.Size(75, 20)
        Me.cmdFOTO_CANCELAR.TabIndex = 28
        Me.cmdFOTO_CANCELAR.Text = "Cancelar"
        Me.cmdFOTO_CANCELAR.UseVisualStyleBackColor = True
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(12, 13)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(182, 13)
        Me.Label55.TabIndex = 27
        Me.Label55.Text = "Selecione a origem da foto"
        Me.cmdFOTO_OK.Location = New System.Drawing.Point(15, 93)
        Me.cmdFOTO_OK.Name = "cmdFOTO_OK"
        Me.cmdFOTO_OK.Size = New System.Drawing.Size(75, 20)
        Me.cmdFOTO_OK.TabIndex = 2
        Me.cmdFOTO_OK.Text = "OK"
        Me.cmdFOTO_OK.UseVisualStyleBackColor = True
        Me.optFOTO_ARQUIVO.AutoSize = True
        Me.optFOTO_ARQUIVO.Location = New System.Drawing.Point(15, 62)
        Me.optFOTO_ARQUIVO.Name = "optFOTO_ARQUIVO"
        Me.optFOTO_ARQUIVO.Size = New System.Drawing.Size(179, 17)
        Me.optFOTO_ARQUIVO.TabIndex = 1
        Me.optFOTO_ARQUIVO.TabStop = True
        Me.optFOTO_ARQUIVO.Text = "Usar uma imagem já salva"
        Me.optFOTO_ARQUIVO.UseVisualStyleBackColor = True
        Me.optFOTO_WEBCAM.AutoSize = True
        Me.optFOTO_WEBCAM.Checked = True
        Me.optFOTO_WEBCAM.Location = New System.Drawing.Point(15, 40)
        Me.optFOTO_WEBCAM.Name = "optFOTO_WEBCAM"
        Me.optFOTO_WEBCAM.Size = New System.Drawing.Size(196, 17)
        Me.optFOTO_WEBCAM.TabIndex = 0
        Me.optFOTO_WEBCAM.TabStop = True
        Me.optFOTO_WEBCAM.Text = "Capturar foto de uma câmera"
        Me.optFOTO_WEBCAM.UseVisualStyleBackColor = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(875, 586)
        Me.Controls.Add(Me.pnlADICIONAIS)
        Me.Controls.Add(Me.pnlFICHAS)
        Me.Controls.Add(Me.pnlOUTROS_NIVEIS)
        Me.Controls.Add(Me.pnlTURMA)
        Me.Controls.Add(Me.pnlPROCESSO)
        Me.Controls.Add(Me.pnlFUNCOES_HORARIOS)
        Me.Controls.Add(Me.pnlOPT_FOTO)
        Me.Controls.Add(Me.pnlPROVISORIO)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.mc)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmPESSOA_DADOS"
        Me.Text = "Cadastro de"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUSUARIOS.ResumeLayout(False)
        Me.pnlUSUARIOS.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlEXTRAS.ResumeLayout(False)
        Me.pnlEXTRAS.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMIFARE.ResumeLayout(False)
        Me.pnlMIFARE.PerformLayout()
        CType(Me.imgFOTO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFICHAS.ResumeLayout(False)
        Me.pnlFICHAS.PerformLayout()
        CType(Me.pcbFICHASAVALIACAO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcbFICHASTREINO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTURMA.ResumeLayout(False)
        Me.pnlTURMA.PerformLayout()
        Me.pnlTURMA_ADD.ResumeLayout(False)
        Me.pnlTURMA_ADD.PerformLayout()
        Me.pnlCOBRANCA.ResumeLayout(False)
        Me.pnlCOBRANCA.PerformLayout()
        Me.pnlOUTROS_NIVEIS.ResumeLayout(False)
        Me.pnlOUTROS_NIVEIS.PerformLayout()
        Me.pnlADD_OUTRO_NIVEL.ResumeLayout(False)
        Me.pnlADD_OUTRO_NIVEL.PerformLayout()
        Me.pnlPROCESSO.ResumeLayout(False)
        Me.pnlPROCESSO.PerformLayout()
        Me.pnlFUNCOES_HORARIOS.ResumeLayout(False)
        CType(Me.dgvFUNCOES_HORARIOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPROVISORIO.ResumeLayout(False)
        Me.pnlPROVISORIO.PerformLayout()
        Me.pnlADICIONAIS.ResumeLayout(False)
        Me.pnlADICIONAIS.PerformLayout()
        Me.pnlCONSUMO.ResumeLayout(False)
        Me.pnlCONSUMO.PerformLayout()
        Me.pnlHENRY7X.ResumeLayout(False)
        Me.pnlHENRY7X.PerformLayout()
        Me.pnlOPT_FOTO.ResumeLayout(False)
        Me.pnlOPT_FOTO.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
