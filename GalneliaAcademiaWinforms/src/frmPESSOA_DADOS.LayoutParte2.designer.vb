Partial Class frmPESSOA_DADOS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPESSOA_DADOS))
        'btnVALIDADE_FIM
        '
        Me.btnVALIDADE_FIM.Size = New System.Drawing.Size(21, 21)
        Me.btnVALIDADE_FIM.TabIndex = 122
        Me.btnVALIDADE_FIM.TabStop = False
        Me.btnVALIDADE_FIM.UseVisualStyleBackColor = False
        '
        'btnVALIDADE_INICIO
        '
        Me.btnVALIDADE_INICIO.BackColor = System.Drawing.Color.Transparent
        Me.btnVALIDADE_INICIO.BackgroundImage = CType(resources.GetObject("btnVALIDADE_INICIO.BackgroundImage"), System.Drawing.Image)
        Me.btnVALIDADE_INICIO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVALIDADE_INICIO.FlatAppearance.BorderSize = 0
        Me.btnVALIDADE_INICIO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnVALIDADE_INICIO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnVALIDADE_INICIO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVALIDADE_INICIO.Location = New System.Drawing.Point(196, 317)
        Me.btnVALIDADE_INICIO.Name = "btnVALIDADE_INICIO"
        Me.btnVALIDADE_INICIO.Size = New System.Drawing.Size(21, 21)
        Me.btnVALIDADE_INICIO.TabIndex = 121
        Me.btnVALIDADE_INICIO.TabStop = False
        Me.btnVALIDADE_INICIO.UseVisualStyleBackColor = False
        '
        'btnM_NIVEL
        '
        Me.btnM_NIVEL.BackColor = System.Drawing.Color.Transparent
        Me.btnM_NIVEL.FlatAppearance.BorderSize = 0
        Me.btnM_NIVEL.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnM_NIVEL.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnM_NIVEL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnM_NIVEL.Image = My.Resources.Resources.iNIVEIS_P
        Me.btnM_NIVEL.Location = New System.Drawing.Point(416, 290)
        Me.btnM_NIVEL.Name = "btnM_NIVEL"
        Me.btnM_NIVEL.Size = New System.Drawing.Size(21, 21)
        Me.btnM_NIVEL.TabIndex = 120
        Me.btnM_NIVEL.TabStop = False
        Me.ToolTipPessoas.SetToolTip(Me.btnM_NIVEL, "Visualizar miniatura do nível de acesso")
        Me.btnM_NIVEL.UseVisualStyleBackColor = False
        '
        'btnM_HORA
        '
        Me.btnM_HORA.BackColor = System.Drawing.Color.Transparent
        Me.btnM_HORA.FlatAppearance.BorderSize = 0
        Me.btnM_HORA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnM_HORA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnM_HORA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnM_HORA.Image = My.Resources.Resources.iHORARIOS_P2
        Me.btnM_HORA.Location = New System.Drawing.Point(416, 262)
        Me.btnM_HORA.Name = "btnM_HORA"
        Me.btnM_HORA.Size = New System.Drawing.Size(21, 21)
        Me.btnM_HORA.TabIndex = 119
        Me.btnM_HORA.TabStop = False
        Me.ToolTipPessoas.SetToolTip(Me.btnM_HORA, "Visualizar miniatura do horário")
        Me.btnM_HORA.UseVisualStyleBackColor = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(502, 263)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(91, 13)
        Me.Label54.TabIndex = 115
        Me.Label54.Text = "Outras Opções"
        '
        'cboFOTOS
        '
        Me.cboFOTOS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFOTOS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFOTOS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFOTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFOTOS.FormattingEnabled = True
        Me.cboFOTOS.Location = New System.Drawing.Point(513, 54)
        Me.cboFOTOS.MaxLength = 50
        Me.cboFOTOS.Name = "cboFOTOS"
        Me.cboFOTOS.Size = New System.Drawing.Size(161, 21)
        Me.cboFOTOS.TabIndex = 12
        Me.cboFOTOS.TabStop = False
        '
        'chkMASTER
        '
        Me.chkMASTER.AutoSize = True
        Me.chkMASTER.Location = New System.Drawing.Point(695, 217)
        Me.chkMASTER.Name = "chkMASTER"
        Me.chkMASTER.Size = New System.Drawing.Size(64, 17)
        Me.chkMASTER.TabIndex = 15
        Me.chkMASTER.TabStop = False
        Me.chkMASTER.Text = "Master"
        Me.chkMASTER.UseVisualStyleBackColor = True
        Me.chkMASTER.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(13, 381)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(81, 13)
        Me.Label44.TabIndex = 112
        Me.Label44.Text = "Observações"
        '
        'txtOBS
        '
        Me.txtOBS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtOBS.Location = New System.Drawing.Point(116, 372)
        Me.txtOBS.MaxLength = 1024
        Me.txtOBS.Multiline = True
        Me.txtOBS.Name = "txtOBS"
        Me.txtOBS.Size = New System.Drawing.Size(294, 51)
        Me.txtOBS.TabIndex = 11
        '
        'lnkVEICULOS
        '
        Me.lnkVEICULOS.AutoSize = True
        Me.lnkVEICULOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkVEICULOS.Location = New System.Drawing.Point(519, 366)
        Me.lnkVEICULOS.Name = "lnkVEICULOS"
        Me.lnkVEICULOS.Size = New System.Drawing.Size(54, 13)
        Me.lnkVEICULOS.TabIndex = 29
        Me.lnkVEICULOS.TabStop = True
        Me.lnkVEICULOS.Text = "Veículos"
        Me.lnkVEICULOS.Visible = False
        '
        'lnkDIGITAIS
        '
        Me.lnkDIGITAIS.AutoSize = True
        Me.lnkDIGITAIS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDIGITAIS.Location = New System.Drawing.Point(668, 345)
        Me.lnkDIGITAIS.Name = "lnkDIGITAIS"
        Me.lnkDIGITAIS.Size = New System.Drawing.Size(62, 13)
        Me.lnkDIGITAIS.TabIndex = 27
        Me.lnkDIGITAIS.TabStop = True
        Me.lnkDIGITAIS.Text = "Biometria"
        Me.lnkDIGITAIS.Visible = False
        '
        'lnkPROVISORIO
        '
        Me.lnkPROVISORIO.AutoSize = True
        Me.lnkPROVISORIO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPROVISORIO.Location = New System.Drawing.Point(668, 282)
        Me.lnkPROVISORIO.Name = "lnkPROVISORIO"
        Me.lnkPROVISORIO.Size = New System.Drawing.Size(82, 13)
        Me.lnkPROVISORIO.TabIndex = 19
        Me.lnkPROVISORIO.TabStop = True
        Me.lnkPROVISORIO.Text = "Nº Provisório"
        '
        'cboNIVEL
        '
        Me.cboNIVEL.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboNIVEL.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboNIVEL.Enabled = False
        Me.cboNIVEL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboNIVEL.FormattingEnabled = True
        Me.cboNIVEL.Location = New System.Drawing.Point(116, 290)
        Me.cboNIVEL.Name = "cboNIVEL"
        Me.cboNIVEL.Size = New System.Drawing.Size(294, 21)
        Me.cboNIVEL.TabIndex = 6
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(13, 298)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(35, 13)
        Me.Label43.TabIndex = 105
        Me.Label43.Text = "Nível"
        '
        'cboHORARIO
        '
        Me.cboHORARIO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboHORARIO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboHORARIO.Enabled = False
        Me.cboHORARIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboHORARIO.FormattingEnabled = True
        Me.cboHORARIO.Location = New System.Drawing.Point(116, 263)
        Me.cboHORARIO.Name = "cboHORARIO"
        Me.cboHORARIO.Size = New System.Drawing.Size(294, 21)
        Me.cboHORARIO.TabIndex = 5
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(13, 271)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(49, 13)
        Me.Label42.TabIndex = 93
        Me.Label42.Text = "Horário"
        '
        'chkN_DIGITAL
        '
        Me.chkN_DIGITAL.AutoSize = True
        Me.chkN_DIGITAL.Location = New System.Drawing.Point(513, 217)
        Me.chkN_DIGITAL.Name = "chkN_DIGITAL"
        Me.chkN_DIGITAL.Size = New System.Drawing.Size(157, 17)
        Me.chkN_DIGITAL.TabIndex = 16
        Me.chkN_DIGITAL.TabStop = False
        Me.chkN_DIGITAL.Text = "Não verificar biometria"
        Me.chkN_DIGITAL.UseVisualStyleBackColor = True
        Me.chkN_DIGITAL.Visible = False
        '
        'lnkADICIONAIS
        '
        Me.lnkADICIONAIS.AutoSize = True
        Me.lnkADICIONAIS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkADICIONAIS.Location = New System.Drawing.Point(519, 282)
        Me.lnkADICIONAIS.Name = "lnkADICIONAIS"
        Me.lnkADICIONAIS.Size = New System.Drawing.Size(104, 13)
        Me.lnkADICIONAIS.TabIndex = 18
        Me.lnkADICIONAIS.TabStop = True
        Me.lnkADICIONAIS.Text = "Dados Adicionais"
        '
        'imgFOTO
        '
        Me.imgFOTO.BackColor = System.Drawing.Color.White
        Me.imgFOTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgFOTO.Location = New System.Drawing.Point(513, 81)
        Me.imgFOTO.Name = "imgFOTO"
        Me.imgFOTO.Size = New System.Drawing.Size(165, 123)
        Me.imgFOTO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgFOTO.TabIndex = 59
        Me.imgFOTO.TabStop = False
        Me.ToolTipPessoas.SetToolTip(Me.imgFOTO, "Clique duas vezes na imagem para ampliar")
        '
        'btnLIMPAR
        '
        Me.btnLIMPAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLIMPAR.Location = New System.Drawing.Point(691, 184)
        Me.btnLIMPAR.Name = "btnLIMPAR"
        Me.btnLIMPAR.Size = New System.Drawing.Size(75, 20)
        Me.btnLIMPAR.TabIndex = 14
        Me.btnLIMPAR.TabStop = False
        Me.btnLIMPAR.Text = "Limpar"
        Me.btnLIMPAR.UseVisualStyleBackColor = True
        '
        'btnALTERAR
        '
        Me.btnALTERAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnALTERAR.Location = New System.Drawing.Point(691, 158)
        Me.btnALTERAR.Name = "btnALTERAR"
        Me.btnALTERAR.Size = New System.Drawing.Size(75, 20)
        Me.btnALTERAR.TabIndex = 13
        Me.btnALTERAR.TabStop = False
        Me.btnALTERAR.Text = "Alterar"
        Me.btnALTERAR.UseVisualStyleBackColor = True
        '
        'lnkPROCESSOS
        '
        Me.lnkPROCESSOS.AutoSize = True
        Me.lnkPROCESSOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPROCESSOS.Location = New System.Drawing.Point(668, 366)
        Me.lnkPROCESSOS.Name = "lnkPROCESSOS"
        Me.lnkPROCESSOS.Size = New System.Drawing.Size(64, 13)
        Me.lnkPROCESSOS.TabIndex = 28
        Me.lnkPROCESSOS.TabStop = True
        Me.lnkPROCESSOS.Text = "Processos"
        Me.lnkPROCESSOS.Visible = False
        '
        'lnkExtras
        '
        Me.lnkExtras.AutoSize = True
        Me.lnkExtras.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkExtras.Location = New System.Drawing.Point(519, 324)
        Me.lnkExtras.Name = "lnkExtras"
        Me.lnkExtras.Size = New System.Drawing.Size(43, 13)
        Me.lnkExtras.TabIndex = 167
        Me.lnkExtras.TabStop = True
        Me.lnkExtras.Text = "Extras"
        '
        'pnlFICHAS
        '
        Me.pnlFICHAS.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlFICHAS.Controls.Add(Me.pcbFICHASAVALIACAO)
        Me.pnlFICHAS.Controls.Add(Me.lnkFICHASAVALIACAO)
        Me.pnlFICHAS.Controls.Add(Me.PictureBox6)
        Me.pnlFICHAS.Controls.Add(Me.lnkFICHATREINO)
        Me.pnlFICHAS.Controls.Add(Me.pcbFICHASTREINO)
        Me.pnlFICHAS.Controls.Add(Me.PictureBox4)
        Me.pnlFICHAS.Controls.Add(Me.lnkFICHA_ANAMNESE)
        Me.pnlFICHAS.Controls.Add(Me.lnkREL_FICHA_INSCRICAO)
        Me.pnlFICHAS.Controls.Add(Me.btnFECHARFICHAS)
        Me.pnlFICHAS.Controls.Add(Me.Label69)
        Me.pnlFICHAS.Location = New System.Drawing.Point(2, 189)
        Me.pnlFICHAS.Name = "pnlFICHAS"
        Me.pnlFICHAS.Size = New System.Drawing.Size(230, 277)
        Me.pnlFICHAS.TabIndex = 166
        Me.pnlFICHAS.Visible = False
        '
        'pcbFICHASAVALIACAO
        '
        Me.pcbFICHASAVALIACAO.BackColor = System.Drawing.Color.Transparent
        Me.pcbFICHASAVALIACAO.Image = My.Resources.Resources.iFICHA_AVALIACAO
        Me.pcbFICHASAVALIACAO.Location = New System.Drawing.Point(16, 192)
        Me.pcbFICHASAVALIACAO.Name = "pcbFICHASAVALIACAO"
        Me.pcbFICHASAVALIACAO.Size = New System.Drawing.Size(32, 32)
        Me.pcbFICHASAVALIACAO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pcbFICHASAVALIACAO.TabIndex = 173
        Me.pcbFICHASAVALIACAO.TabStop = False
        '
        'lnkFICHASAVALIACAO
        '
        Me.lnkFICHASAVALIACAO.AutoSize = True
        Me.lnkFICHASAVALIACAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkFICHASAVALIACAO.Location = New System.Drawing.Point(56, 211)
        Me.lnkFICHASAVALIACAO.Name = "lnkFICHASAVALIACAO"
        Me.lnkFICHASAVALIACAO.Size = New System.Drawing.Size(119, 13)
        Me.lnkFICHASAVALIACAO.TabIndex = 3
        Me.lnkFICHASAVALIACAO.TabStop = True
        Me.lnkFICHASAVALIACAO.Text = "Fichas de Avaliação"
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.Image = My.Resources.Resources.imgREL
        Me.PictureBox6.Location = New System.Drawing.Point(16, 88)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 171
        Me.PictureBox6.TabStop = False
        '
        'lnkFICHATREINO
        '
        Me.lnkFICHATREINO.AutoSize = True
        Me.lnkFICHATREINO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkFICHATREINO.Location = New System.Drawing.Point(56, 159)
        Me.lnkFICHATREINO.Name = "lnkFICHATREINO"
        Me.lnkFICHATREINO.Size = New System.Drawing.Size(100, 13)
        Me.lnkFICHATREINO.TabIndex = 2
        Me.lnkFICHATREINO.TabStop = True
        Me.lnkFICHATREINO.Text = "Fichas de Treino"
        Me.lnkFICHATREINO.Visible = False
        '
        'pcbFICHASTREINO
        '
        Me.pcbFICHASTREINO.BackColor = System.Drawing.Color.Transparent
        Me.pcbFICHASTREINO.Image = My.Resources.Resources.iFICHA_TREINO
        Me.pcbFICHASTREINO.Location = New System.Drawing.Point(16, 142)
        Me.pcbFICHASTREINO.Name = "pcbFICHASTREINO"
        Me.pcbFICHASTREINO.Size = New System.Drawing.Size(32, 32)
        Me.pcbFICHASTREINO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pcbFICHASTREINO.TabIndex = 169
        Me.pcbFICHASTREINO.TabStop = False
        Me.pcbFICHASTREINO.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Image = My.Resources.Resources.iANAMNESE
        Me.PictureBox4.Location = New System.Drawing.Point(16, 37)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 168
        Me.PictureBox4.TabStop = False
        '
        'lnkFICHA_ANAMNESE
        '
        Me.lnkFICHA_ANAMNESE.AutoSize = True
        Me.lnkFICHA_ANAMNESE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkFICHA_ANAMNESE.Location = New System.Drawing.Point(56, 56)
        Me.lnkFICHA_ANAMNESE.Name = "lnkFICHA_ANAMNESE"
        Me.lnkFICHA_ANAMNESE.Size = New System.Drawing.Size(124, 13)
        Me.lnkFICHA_ANAMNESE.TabIndex = 0
        Me.lnkFICHA_ANAMNESE.TabStop = True
        Me.lnkFICHA_ANAMNESE.Text = "Fichas de Anamnese"
        '
        'lnkREL_FICHA_INSCRICAO
        '
        Me.lnkREL_FICHA_INSCRICAO.AutoSize = True
        Me.lnkREL_FICHA_INSCRICAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkREL_FICHA_INSCRICAO.Location = New System.Drawing.Point(56, 109)
        Me.lnkREL_FICHA_INSCRICAO.Name = "lnkREL_FICHA_INSCRICAO"
        Me.lnkREL_FICHA_INSCRICAO.Size = New System.Drawing.Size(110, 13)
        Me.lnkREL_FICHA_INSCRICAO.TabIndex = 1
        Me.lnkREL_FICHA_INSCRICAO.TabStop = True
        Me.lnkREL_FICHA_INSCRICAO.Text = "Ficha de Inscrição"
        '
        'btnFECHARFICHAS
        '
        Me.btnFECHARFICHAS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFECHARFICHAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHARFICHAS.Location = New System.Drawing.Point(142, 248)
        Me.btnFECHARFICHAS.Name = "btnFECHARFICHAS"
        Me.btnFECHARFICHAS.Size = New System.Drawing.Size(75, 20)
        Me.btnFECHARFICHAS.TabIndex = 4
        Me.btnFECHARFICHAS.Text = "Fechar"
        Me.btnFECHARFICHAS.UseVisualStyleBackColor = True
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(5, 5)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(59, 16)
        Me.Label69.TabIndex = 2
        Me.Label69.Text = "Fichas "
        '
        'pnlTURMA
        '
        Me.pnlTURMA.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTURMA.Controls.Add(Me.pnlTURMA_ADD)
        Me.pnlTURMA.Controls.Add(Me.btnTURMA_FECHAR)
        Me.pnlTURMA.Controls.Add(Me.btnREM_TURMA)
        Me.pnlTURMA.Controls.Add(Me.btnADD_TURMA)
        Me.pnlTURMA.Controls.Add(Me.lstTURMA)
        Me.pnlTURMA.Controls.Add(Me.Label59)
        Me.pnlTURMA.Location = New System.Drawing.Point(128, 12)
        Me.pnlTURMA.Name = "pnlTURMA"
        Me.pnlTURMA.Size = New System.Drawing.Size(326, 251)
        Me.pnlTURMA.TabIndex = 161
        Me.pnlTURMA.Visible = False
        '
        'pnlTURMA_ADD
        '
        Me.pnlTURMA_ADD.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTURMA_ADD.Controls.Add(Me.lblTURMA_QTD_MAXIMA)
        Me.pnlTURMA_ADD.Controls.Add(Me.lblTURMA_QTD_ATUAL)
        Me.pnlTURMA_ADD.Controls.Add(Me.Label64)
        Me.pnlTURMA_ADD.Controls.Add(Me.Label61)
        Me.pnlTURMA_ADD.Controls.Add(Me.btnADD_TURMA_OK)
        Me.pnlTURMA_ADD.Controls.Add(Me.cboTURMA)
        Me.pnlTURMA_ADD.Controls.Add(Me.btnADD_TURMA_FECHAR)
        Me.pnlTURMA_ADD.Controls.Add(Me.Label58)
        Me.pnlTURMA_ADD.Location = New System.Drawing.Point(20, 63)
        Me.pnlTURMA_ADD.Name = "pnlTURMA_ADD"
        Me.pnlTURMA_ADD.Size = New System.Drawing.Size(258, 139)
        Me.pnlTURMA_ADD.TabIndex = 160
        Me.pnlTURMA_ADD.Visible = False
        '
        'lblTURMA_QTD_MAXIMA
        '
        Me.lblTURMA_QTD_MAXIMA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTURMA_QTD_MAXIMA.Location = New System.Drawing.Point(146, 81)
        Me.lblTURMA_QTD_MAXIMA.Name = "lblTURMA_QTD_MAXIMA"
        Me.lblTURMA_QTD_MAXIMA.Size = New System.Drawing.Size(99, 13)
        Me.lblTURMA_QTD_MAXIMA.TabIndex = 38
        Me.lblTURMA_QTD_MAXIMA.Text = "0"
        Me.lblTURMA_QTD_MAXIMA.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTURMA_QTD_ATUAL
        '
        Me.lblTURMA_QTD_ATUAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTURMA_QTD_ATUAL.Location = New System.Drawing.Point(146, 62)
        Me.lblTURMA_QTD_ATUAL.Name = "lblTURMA_QTD_ATUAL"
        Me.lblTURMA_QTD_ATUAL.Size = New System.Drawing.Size(99, 13)
        Me.lblTURMA_QTD_ATUAL.TabIndex = 37
        Me.lblTURMA_QTD_ATUAL.Text = "0"
        Me.lblTURMA_QTD_ATUAL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(9, 80)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(120, 13)
        Me.Label64.TabIndex = 36
        Me.Label64.Text = "Quantidade Máxima"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(9, 62)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(105, 13)
        Me.Label61.TabIndex = 35
        Me.Label61.Text = "Quantidade Atual"
        '
        'btnADD_TURMA_OK
        '
        Me.btnADD_TURMA_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnADD_TURMA_OK.Location = New System.Drawing.Point(9, 107)
        Me.btnADD_TURMA_OK.Name = "btnADD_TURMA_OK"
        Me.btnADD_TURMA_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnADD_TURMA_OK.TabIndex = 30
        Me.btnADD_TURMA_OK.Text = "OK"
        Me.btnADD_TURMA_OK.UseVisualStyleBackColor = True
        '
        'cboTURMA
        '
        Me.cboTURMA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTURMA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTURMA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTURMA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTURMA.FormattingEnabled = True
        Me.cboTURMA.Location = New System.Drawing.Point(9, 34)
        Me.cboTURMA.Name = "cboTURMA"
        Me.cboTURMA.Size = New System.Drawing.Size(236, 21)
        Me.cboTURMA.TabIndex = 29
        '
        'btnADD_TURMA_FECHAR
        '
        Me.btnADD_TURMA_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnADD_TURMA_FECHAR.Location = New System.Drawing.Point(90, 107)
        Me.btnADD_TURMA_FECHAR.Name = "btnADD_TURMA_FECHAR"
        Me.btnADD_TURMA_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnADD_TURMA_FECHAR.TabIndex = 28
        Me.btnADD_TURMA_FECHAR.Text = "Fechar"
        Me.btnADD_TURMA_FECHAR.UseVisualStyleBackColor = True
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(7, 8)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(112, 13)
        Me.Label58.TabIndex = 27
        Me.Label58.Text = "Adicionar turma"
        '
        'btnTURMA_FECHAR
        '
        Me.btnTURMA_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnTURMA_FECHAR.Location = New System.Drawing.Point(241, 219)
        Me.btnTURMA_FECHAR.Name = "btnTURMA_FECHAR"
        Me.btnTURMA_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnTURMA_FECHAR.TabIndex = 129
        Me.btnTURMA_FECHAR.Text = "Fechar"
        Me.btnTURMA_FECHAR.UseVisualStyleBackColor = True
        '
        'btnREM_TURMA
        '
        Me.btnREM_TURMA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnREM_TURMA.BackColor = System.Drawing.Color.Transparent
        Me.btnREM_TURMA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnREM_TURMA.FlatAppearance.BorderSize = 0
        Me.btnREM_TURMA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnREM_TURMA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnREM_TURMA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnREM_TURMA.Image = My.Resources.Resources.remover
        Me.btnREM_TURMA.Location = New System.Drawing.Point(298, 54)
        Me.btnREM_TURMA.Name = "btnREM_TURMA"
        Me.btnREM_TURMA.Size = New System.Drawing.Size(21, 21)
        Me.btnREM_TURMA.TabIndex = 128
        Me.btnREM_TURMA.TabStop = False
        Me.ToolTipPessoas.SetToolTip(Me.btnREM_TURMA, "Remover uma turma")
        Me.btnREM_TURMA.UseVisualStyleBackColor = False
        '
        'btnADD_TURMA
        '
        Me.btnADD_TURMA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnADD_TURMA.BackColor = System.Drawing.Color.Transparent
        Me.btnADD_TURMA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnADD_TURMA.FlatAppearance.BorderSize = 0
        Me.btnADD_TURMA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnADD_TURMA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnADD_TURMA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnADD_TURMA.Image = My.Resources.Resources.adicionar
        Me.btnADD_TURMA.Location = New System.Drawing.Point(298, 27)
        Me.btnADD_TURMA.Name = "btnADD_TURMA"
        Me.btnADD_TURMA.Size = New System.Drawing.Size(21, 21)
        Me.btnADD_TURMA.TabIndex = 127
        Me.btnADD_TURMA.TabStop = False
        Me.ToolTipPessoas.SetToolTip(Me.btnADD_TURMA, "Adicionar uma turma")
        Me.btnADD_TURMA.UseVisualStyleBackColor = False
        '
        'lstTURMA
        '
        Me.lstTURMA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstTURMA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstTURMA.FormattingEnabled = True
        Me.lstTURMA.Location = New System.Drawing.Point(10, 27)
        Me.lstTURMA.Name = "lstTURMA"
        Me.lstTURMA.Size = New System.Drawing.Size(282, 186)
        Me.lstTURMA.TabIndex = 35
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(7, 7)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(56, 13)
        Me.Label59.TabIndex = 28
        Me.Label59.Text = "Turmas"
        '
        'pnlCOBRANCA
        '
        Me.pnlCOBRANCA.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCOBRANCA.Controls.Add(Me.txtCOBRANCA_CEP)
        Me.pnlCOBRANCA.Controls.Add(Me.Label57)
        Me.pnlCOBRANCA.Controls.Add(Me.Label47)
        Me.pnlCOBRANCA.Controls.Add(Me.txtCOBRANCA_ESTADO)
        Me.pnlCOBRANCA.Controls.Add(Me.txtCOBRANCA_CIDADE)
        Me.pnlCOBRANCA.Controls.Add(Me.txtCOBRANCA_BAIRRO)
        Me.pnlCOBRANCA.Controls.Add(Me.txtCOBRANCA_ENDERECO)
        Me.pnlCOBRANCA.Controls.Add(Me.Label41)
        Me.pnlCOBRANCA.Controls.Add(Me.Label40)
        Me.pnlCOBRANCA.Controls.Add(Me.Label39)
        Me.pnlCOBRANCA.Controls.Add(Me.chkUSAR_ENDERECO_COBRANCA)
        Me.pnlCOBRANCA.Controls.Add(Me.cboCONTA_BOLETO)
        Me.pnlCOBRANCA.Controls.Add(Me.Label31)
        Me.pnlCOBRANCA.Controls.Add(Me.Label3)
        Me.pnlCOBRANCA.Controls.Add(Me.btnFECHAR_COBRANCA)
        Me.pnlCOBRANCA.Controls.Add(Me.chkGERAR_AUTO_COBRANCA)
        Me.pnlCOBRANCA.Location = New System.Drawing.Point(35, 42)
        Me.pnlCOBRANCA.Name = "pnlCOBRANCA"
        Me.pnlCOBRANCA.Size = New System.Drawing.Size(400, 308)
        Me.pnlCOBRANCA.TabIndex = 161
        Me.pnlCOBRANCA.Visible = False
        '
        'txtCOBRANCA_CEP
        '
        Me.txtCOBRANCA_CEP.Enabled = False
        Me.txtCOBRANCA_CEP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCOBRANCA_CEP.Location = New System.Drawing.Point(133, 239)
        Me.txtCOBRANCA_CEP.Mask = "#####-###"
        Me.txtCOBRANCA_CEP.Name = "txtCOBRANCA_CEP"
        Me.txtCOBRANCA_CEP.Size = New System.Drawing.Size(74, 21)
        Me.txtCOBRANCA_CEP.TabIndex = 143
        Me.txtCOBRANCA_CEP.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.txtCOBRANCA_CEP.ValidatingType = GetType(Date)
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(36, 247)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(30, 13)
        Me.Label57.TabIndex = 142
        Me.Label57.Text = "CEP"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(36, 220)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(45, 13)
        Me.Label47.TabIndex = 141
        Me.Label47.Text = "Estado"
        '
        'txtCOBRANCA_ESTADO
        '
        Me.txtCOBRANCA_ESTADO.Enabled = False
        Me.txtCOBRANCA_ESTADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCOBRANCA_ESTADO.Location = New System.Drawing.Point(133, 212)
        Me.txtCOBRANCA_ESTADO.MaxLength = 2
        Me.txtCOBRANCA_ESTADO.Name = "txtCOBRANCA_ESTADO"
        Me.txtCOBRANCA_ESTADO.Size = New System.Drawing.Size(34, 21)
        Me.txtCOBRANCA_ESTADO.TabIndex = 140
        '
        'txtCOBRANCA_CIDADE
        '
        Me.txtCOBRANCA_CIDADE.Enabled = False
        Me.txtCOBRANCA_CIDADE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCOBRANCA_CIDADE.Location = New System.Drawing.Point(133, 185)
        Me.txtCOBRANCA_CIDADE.MaxLength = 50
        Me.txtCOBRANCA_CIDADE.Name = "txtCOBRANCA_CIDADE"
        Me.txtCOBRANCA_CIDADE.Size = New System.Drawing.Size(184, 21)
        Me.txtCOBRANCA_CIDADE.TabIndex = 139
        '
        'txtCOBRANCA_BAIRRO
        '
        Me.txtCOBRANCA_BAIRRO.Enabled = False
        Me.txtCOBRANCA_BAIRRO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCOBRANCA_BAIRRO.Location = New System.Drawing.Point(133, 158)
        Me.txtCOBRANCA_BAIRRO.MaxLength = 30
        Me.txtCOBRANCA_BAIRRO.Name = "txtCOBRANCA_BAIRRO"
        Me.txtCOBRANCA_BAIRRO.Size = New System.Drawing.Size(184, 21)
        Me.txtCOBRANCA_BAIRRO.TabIndex = 138
        '
        'txtCOBRANCA_ENDERECO
        '
        Me.txtCOBRANCA_ENDERECO.Enabled = False
        Me.txtCOBRANCA_ENDERECO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCOBRANCA_ENDERECO.Location = New System.Drawing.Point(133, 131)
        Me.txtCOBRANCA_ENDERECO.MaxLength = 100
        Me.txtCOBRANCA_ENDERECO.Name = "txtCOBRANCA_ENDERECO"
        Me.txtCOBRANCA_ENDERECO.Size = New System.Drawing.Size(184, 21)
        Me.txtCOBRANCA_ENDERECO.TabIndex = 137
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(36, 166)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(42, 13)
        Me.Label41.TabIndex = 136
        Me.Label41.Text = "Bairro"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(36, 193)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(47, 13)
        Me.Label40.TabIndex = 135
        Me.Label40.Text = "Cidade"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(34, 139)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(60, 13)
        Me.Label39.TabIndex = 134
        Me.Label39.Text = "Endereço"
        '
        'chkUSAR_ENDERECO_COBRANCA
        '
        Me.chkUSAR_ENDERECO_COBRANCA.AutoSize = True
        Me.chkUSAR_ENDERECO_COBRANCA.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkUSAR_ENDERECO_COBRANCA.Location = New System.Drawing.Point(15, 109)
        Me.chkUSAR_ENDERECO_COBRANCA.Name = "chkUSAR_ENDERECO_COBRANCA"
        Me.chkUSAR_ENDERECO_COBRANCA.Size = New System.Drawing.Size(245, 17)
        Me.chkUSAR_ENDERECO_COBRANCA.TabIndex = 133
        Me.chkUSAR_ENDERECO_COBRANCA.TabStop = False
        Me.chkUSAR_ENDERECO_COBRANCA.Text = "Usar endereço especial para cobrança"
        Me.chkUSAR_ENDERECO_COBRANCA.UseVisualStyleBackColor = True
        '
        'cboCONTA_BOLETO
        '
        Me.cboCONTA_BOLETO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCONTA_BOLETO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCONTA_BOLETO.Enabled = False
        Me.cboCONTA_BOLETO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCONTA_BOLETO.FormattingEnabled = True
        Me.cboCONTA_BOLETO.Location = New System.Drawing.Point(160, 64)
        Me.cboCONTA_BOLETO.MaxLength = 50
        Me.cboCONTA_BOLETO.Name = "cboCONTA_BOLETO"
        Me.cboCONTA_BOLETO.Size = New System.Drawing.Size(217, 21)
        Me.cboCONTA_BOLETO.TabIndex = 132
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(36, 72)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(110, 13)
        Me.Label31.TabIndex = 131
        Me.Label31.Text = "Conta para boleto"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 13)
        Me.Label3.TabIndex = 130
        Me.Label3.Text = "Dados de Cobrança"
        '
        'btnFECHAR_COBRANCA
        '
        Me.btnFECHAR_COBRANCA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR_COBRANCA.Location = New System.Drawing.Point(312, 277)
        Me.btnFECHAR_COBRANCA.Name = "btnFECHAR_COBRANCA"
        Me.btnFECHAR_COBRANCA.Size = New System.Drawing.Size(75, 20)
        Me.btnFECHAR_COBRANCA.TabIndex = 129
        Me.btnFECHAR_COBRANCA.Text = "Fechar"
        Me.btnFECHAR_COBRANCA.UseVisualStyleBackColor = True
        '
        'chkGERAR_AUTO_COBRANCA
        '
        Me.chkGERAR_AUTO_COBRANCA.AutoSize = True
        Me.chkGERAR_AUTO_COBRANCA.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkGERAR_AUTO_COBRANCA.Location = New System.Drawing.Point(15, 41)
        Me.chkGERAR_AUTO_COBRANCA.Name = "chkGERAR_AUTO_COBRANCA"
        Me.chkGERAR_AUTO_COBRANCA.Size = New System.Drawing.Size(372, 17)
        Me.chkGERAR_AUTO_COBRANCA.TabIndex = 34
        Me.chkGERAR_AUTO_COBRANCA.TabStop = False
        Me.chkGERAR_AUTO_COBRANCA.Text = "Gerar boleto automaticamente para cobranças desta pessoa"
        Me.chkGERAR_AUTO_COBRANCA.UseVisualStyleBackColor = True
        '
        'pnlOUTROS_NIVEIS
        '
        Me.pnlOUTROS_NIVEIS.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlOUTROS_NIVEIS.Controls.Add(Me.pnlADD_OUTRO_NIVEL)
        Me.pnlOUTROS_NIVEIS.Controls.Add(Me.btnOUTROS_NIVEIS_FECHAR)
        Me.pnlOUTROS_NIVEIS.Controls.Add(Me.btnREMOVER_NIVEL)
        Me.pnlOUTROS_NIVEIS.Controls.Add(Me.btnADICIONAR_NIVEL)
        Me.pnlOUTROS_NIVEIS.Controls.Add(Me.lstOUTROS_NIVEIS)
        Me.pnlOUTROS_NIVEIS.Controls.Add(Me.chkOUTROS_NIVEIS)
        Me.pnlOUTROS_NIVEIS.Controls.Add(Me.Label73)
        Me.pnlOUTROS_NIVEIS.Location = New System.Drawing.Point(651, 538)
        Me.pnlOUTROS_NIVEIS.Name = "pnlOUTROS_NIVEIS"
        Me.pnlOUTROS_NIVEIS.Size = New System.Drawing.Size(326, 251)
        Me.pnlOUTROS_NIVEIS.TabIndex = 160
    End Sub
End Class
