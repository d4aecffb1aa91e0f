Partial Class frmCONFIG_ESPECIAIS
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCONFIG_ESPECIAIS))
        Me.Label69.Location = New System.Drawing.Point(19, 189)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(146, 13)
        Me.Label69.TabIndex = 121
        Me.Label69.Text = "Timeout de identificação"
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label67.Location = New System.Drawing.Point(19, 91)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(174, 13)
        Me.Label67.TabIndex = 120
        Me.Label67.Text = "Mínimo de captura de digitais"
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(14, 126)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(115, 13)
        Me.Label68.TabIndex = 119
        Me.Label68.Text = "Biometria Online"
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label70.Location = New System.Drawing.Point(19, 65)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(110, 13)
        Me.Label70.TabIndex = 118
        Me.Label70.Text = "Qualidade mínima"
        Me.pnlTRIX.BackColor = System.Drawing.Color.White
        Me.pnlTRIX.Controls.Add(Me.chkTRIX_DETECTAR_CENTRO_DEDO)
        Me.pnlTRIX.Controls.Add(Me.nudTRIX_MINIMO_CAPTURA)
        Me.pnlTRIX.Controls.Add(Me.nudTRIX_QUALIDADE_MINIMA)
        Me.pnlTRIX.Controls.Add(Me.Label75)
        Me.pnlTRIX.Controls.Add(Me.Label76)
        Me.pnlTRIX.Controls.Add(Me.Label77)
        Me.pnlTRIX.Location = New System.Drawing.Point(5, 79)
        Me.pnlTRIX.Name = "pnlTRIX"
        Me.pnlTRIX.Size = New System.Drawing.Size(437, 381)
        Me.pnlTRIX.TabIndex = 136
        Me.pnlTRIX.Visible = False
        '
        'chkTRIX_DETECTAR_CENTRO_DEDO
        '
        Me.chkTRIX_DETECTAR_CENTRO_DEDO.AutoSize = True
        Me.chkTRIX_DETECTAR_CENTRO_DEDO.Location = New System.Drawing.Point(22, 117)
        Me.chkTRIX_DETECTAR_CENTRO_DEDO.Name = "chkTRIX_DETECTAR_CENTRO_DEDO"
        Me.chkTRIX_DETECTAR_CENTRO_DEDO.Size = New System.Drawing.Size(165, 17)
        Me.chkTRIX_DETECTAR_CENTRO_DEDO.TabIndex = 127
        Me.chkTRIX_DETECTAR_CENTRO_DEDO.TabStop = False
        Me.chkTRIX_DETECTAR_CENTRO_DEDO.Text = "Detectar centro do dedo"
        Me.chkTRIX_DETECTAR_CENTRO_DEDO.UseVisualStyleBackColor = True
        '
        'nudTRIX_MINIMO_CAPTURA
        '
        Me.nudTRIX_MINIMO_CAPTURA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTRIX_MINIMO_CAPTURA.Location = New System.Drawing.Point(259, 80)
        Me.nudTRIX_MINIMO_CAPTURA.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudTRIX_MINIMO_CAPTURA.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTRIX_MINIMO_CAPTURA.Name = "nudTRIX_MINIMO_CAPTURA"
        Me.nudTRIX_MINIMO_CAPTURA.Size = New System.Drawing.Size(55, 21)
        Me.nudTRIX_MINIMO_CAPTURA.TabIndex = 123
        Me.nudTRIX_MINIMO_CAPTURA.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'nudTRIX_QUALIDADE_MINIMA
        '
        Me.nudTRIX_QUALIDADE_MINIMA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTRIX_QUALIDADE_MINIMA.Location = New System.Drawing.Point(259, 53)
        Me.nudTRIX_QUALIDADE_MINIMA.Name = "nudTRIX_QUALIDADE_MINIMA"
        Me.nudTRIX_QUALIDADE_MINIMA.Size = New System.Drawing.Size(55, 21)
        Me.nudTRIX_QUALIDADE_MINIMA.TabIndex = 122
        Me.nudTRIX_QUALIDADE_MINIMA.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label75.Location = New System.Drawing.Point(19, 87)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(174, 13)
        Me.Label75.TabIndex = 120
        Me.Label75.Text = "Mínimo de captura de digitais"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(19, 24)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(154, 13)
        Me.Label76.TabIndex = 119
        Me.Label76.Text = "Cadastro com hamster"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label77.Location = New System.Drawing.Point(19, 61)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(110, 13)
        Me.Label77.TabIndex = 118
        Me.Label77.Text = "Qualidade mínima"
        '
        'pnlVISUALIZADOR_ACESSOS
        '
        Me.pnlVISUALIZADOR_ACESSOS.BackColor = System.Drawing.Color.White
        Me.pnlVISUALIZADOR_ACESSOS.Controls.Add(Me.cboEQUIPAMENTOS)
        Me.pnlVISUALIZADOR_ACESSOS.Controls.Add(Me.Label73)
        Me.pnlVISUALIZADOR_ACESSOS.Controls.Add(Me.chkPERMITEVISUALIZAR)
        Me.pnlVISUALIZADOR_ACESSOS.Controls.Add(Me.Label74)
        Me.pnlVISUALIZADOR_ACESSOS.Location = New System.Drawing.Point(1128, 490)
        Me.pnlVISUALIZADOR_ACESSOS.Name = "pnlVISUALIZADOR_ACESSOS"
        Me.pnlVISUALIZADOR_ACESSOS.Size = New System.Drawing.Size(437, 381)
        Me.pnlVISUALIZADOR_ACESSOS.TabIndex = 137
        Me.pnlVISUALIZADOR_ACESSOS.Visible = False
        '
        'cboEQUIPAMENTOS
        '
        Me.cboEQUIPAMENTOS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboEQUIPAMENTOS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboEQUIPAMENTOS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEQUIPAMENTOS.Enabled = False
        Me.cboEQUIPAMENTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboEQUIPAMENTOS.FormattingEnabled = True
        Me.cboEQUIPAMENTOS.Location = New System.Drawing.Point(169, 80)
        Me.cboEQUIPAMENTOS.Name = "cboEQUIPAMENTOS"
        Me.cboEQUIPAMENTOS.Size = New System.Drawing.Size(182, 21)
        Me.cboEQUIPAMENTOS.TabIndex = 136
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(17, 89)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(81, 13)
        Me.Label73.TabIndex = 137
        Me.Label73.Text = "Equipamento"
        '
        'chkPERMITEVISUALIZAR
        '
        Me.chkPERMITEVISUALIZAR.AutoSize = True
        Me.chkPERMITEVISUALIZAR.Location = New System.Drawing.Point(22, 60)
        Me.chkPERMITEVISUALIZAR.Name = "chkPERMITEVISUALIZAR"
        Me.chkPERMITEVISUALIZAR.Size = New System.Drawing.Size(336, 17)
        Me.chkPERMITEVISUALIZAR.TabIndex = 127
        Me.chkPERMITEVISUALIZAR.TabStop = False
        Me.chkPERMITEVISUALIZAR.Text = "Permitir registrar acessos em Visualizador de Acessos"
        Me.chkPERMITEVISUALIZAR.UseVisualStyleBackColor = True
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(19, 24)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(274, 13)
        Me.Label74.TabIndex = 119
        Me.Label74.Text = "Configuração do Visualizador de Acessos"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(19, 15)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(279, 13)
        Me.Label79.TabIndex = 119
        Me.Label79.Text = "Impressão automática da Ficha de Treino"
        '
        'chkFICHA_IMPRIMIRACESSO
        '
        Me.chkFICHA_IMPRIMIRACESSO.AutoSize = True
        Me.chkFICHA_IMPRIMIRACESSO.Location = New System.Drawing.Point(24, 44)
        Me.chkFICHA_IMPRIMIRACESSO.Name = "chkFICHA_IMPRIMIRACESSO"
        Me.chkFICHA_IMPRIMIRACESSO.Size = New System.Drawing.Size(337, 17)
        Me.chkFICHA_IMPRIMIRACESSO.TabIndex = 0
        Me.chkFICHA_IMPRIMIRACESSO.TabStop = False
        Me.chkFICHA_IMPRIMIRACESSO.Text = "Imprimir Ficha de Treino da pessoa ao realizar acesso"
        Me.chkFICHA_IMPRIMIRACESSO.UseVisualStyleBackColor = True
        '
        'pnlFICHADETREINO
        '
        Me.pnlFICHADETREINO.BackColor = System.Drawing.Color.White
        Me.pnlFICHADETREINO.Controls.Add(Me.btnIMP_EQUIP_DESMARCAR)
        Me.pnlFICHADETREINO.Controls.Add(Me.btnIMP_EQUIP_MARCAR)
        Me.pnlFICHADETREINO.Controls.Add(Me.cboIMPRESSORAS)
        Me.pnlFICHADETREINO.Controls.Add(Me.Label78)
        Me.pnlFICHADETREINO.Controls.Add(Me.cboFICHA_TIPOIMPRESSAO)
        Me.pnlFICHADETREINO.Controls.Add(Me.cboFICHA_SENTIDO)
        Me.pnlFICHADETREINO.Controls.Add(Me.cboFICHA_IMPRESSAOACESSO)
        Me.pnlFICHADETREINO.Controls.Add(Me.Label82)
        Me.pnlFICHADETREINO.Controls.Add(Me.Label81)
        Me.pnlFICHADETREINO.Controls.Add(Me.Label80)
        Me.pnlFICHADETREINO.Controls.Add(Me.optFICHA_SELECIONAR)
        Me.pnlFICHADETREINO.Controls.Add(Me.optFICHA_TODOS)
        Me.pnlFICHADETREINO.Controls.Add(Me.lstFICHA_EQUIPAMENTOS)
        Me.pnlFICHADETREINO.Controls.Add(Me.chkFICHA_IMPRIMIRACESSO)
        Me.pnlFICHADETREINO.Controls.Add(Me.Label79)
        Me.pnlFICHADETREINO.Location = New System.Drawing.Point(57, 7)
        Me.pnlFICHADETREINO.Name = "pnlFICHADETREINO"
        Me.pnlFICHADETREINO.Size = New System.Drawing.Size(437, 381)
        Me.pnlFICHADETREINO.TabIndex = 138
        Me.pnlFICHADETREINO.Visible = False
        '
        'btnIMP_EQUIP_DESMARCAR
        '
        Me.btnIMP_EQUIP_DESMARCAR.BackgroundImage = My.Resources.Resources.desmarcar
        Me.btnIMP_EQUIP_DESMARCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnIMP_EQUIP_DESMARCAR.Enabled = False
        Me.btnIMP_EQUIP_DESMARCAR.FlatAppearance.BorderSize = 0
        Me.btnIMP_EQUIP_DESMARCAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnIMP_EQUIP_DESMARCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnIMP_EQUIP_DESMARCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIMP_EQUIP_DESMARCAR.Location = New System.Drawing.Point(376, 135)
        Me.btnIMP_EQUIP_DESMARCAR.Name = "btnIMP_EQUIP_DESMARCAR"
        Me.btnIMP_EQUIP_DESMARCAR.Size = New System.Drawing.Size(18, 18)
        Me.btnIMP_EQUIP_DESMARCAR.TabIndex = 141
        Me.btnIMP_EQUIP_DESMARCAR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnIMP_EQUIP_DESMARCAR, "Desmarcar todos")
        Me.btnIMP_EQUIP_DESMARCAR.UseVisualStyleBackColor = True
        '
        'btnIMP_EQUIP_MARCAR
        '
        Me.btnIMP_EQUIP_MARCAR.BackgroundImage = My.Resources.Resources.marcar
        Me.btnIMP_EQUIP_MARCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnIMP_EQUIP_MARCAR.Enabled = False
        Me.btnIMP_EQUIP_MARCAR.FlatAppearance.BorderSize = 0
        Me.btnIMP_EQUIP_MARCAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnIMP_EQUIP_MARCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnIMP_EQUIP_MARCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIMP_EQUIP_MARCAR.Location = New System.Drawing.Point(376, 111)
        Me.btnIMP_EQUIP_MARCAR.Name = "btnIMP_EQUIP_MARCAR"
        Me.btnIMP_EQUIP_MARCAR.Size = New System.Drawing.Size(18, 18)
        Me.btnIMP_EQUIP_MARCAR.TabIndex = 140
        Me.btnIMP_EQUIP_MARCAR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnIMP_EQUIP_MARCAR, "Marcar todos")
        Me.btnIMP_EQUIP_MARCAR.UseVisualStyleBackColor = True
        '
        'cboIMPRESSORAS
        '
        Me.cboIMPRESSORAS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboIMPRESSORAS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboIMPRESSORAS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIMPRESSORAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboIMPRESSORAS.FormattingEnabled = True
        Me.cboIMPRESSORAS.Location = New System.Drawing.Point(194, 268)
        Me.cboIMPRESSORAS.MaxLength = 50
        Me.cboIMPRESSORAS.Name = "cboIMPRESSORAS"
        Me.cboIMPRESSORAS.Size = New System.Drawing.Size(176, 21)
        Me.cboIMPRESSORAS.TabIndex = 4
        '
        'Label78
        '
        Me.Label78.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label78.Location = New System.Drawing.Point(43, 274)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(108, 21)
        Me.Label78.TabIndex = 138
        Me.Label78.Text = "Impressora"
        '
        'cboFICHA_TIPOIMPRESSAO
        '
        Me.cboFICHA_TIPOIMPRESSAO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFICHA_TIPOIMPRESSAO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFICHA_TIPOIMPRESSAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFICHA_TIPOIMPRESSAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFICHA_TIPOIMPRESSAO.FormattingEnabled = True
        Me.cboFICHA_TIPOIMPRESSAO.Location = New System.Drawing.Point(194, 348)
        Me.cboFICHA_TIPOIMPRESSAO.MaxLength = 50
        Me.cboFICHA_TIPOIMPRESSAO.Name = "cboFICHA_TIPOIMPRESSAO"
        Me.cboFICHA_TIPOIMPRESSAO.Size = New System.Drawing.Size(176, 21)
        Me.cboFICHA_TIPOIMPRESSAO.TabIndex = 7
        '
        'cboFICHA_SENTIDO
        '
        Me.cboFICHA_SENTIDO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFICHA_SENTIDO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFICHA_SENTIDO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFICHA_SENTIDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFICHA_SENTIDO.FormattingEnabled = True
        Me.cboFICHA_SENTIDO.Location = New System.Drawing.Point(194, 322)
        Me.cboFICHA_SENTIDO.MaxLength = 50
        Me.cboFICHA_SENTIDO.Name = "cboFICHA_SENTIDO"
        Me.cboFICHA_SENTIDO.Size = New System.Drawing.Size(176, 21)
        Me.cboFICHA_SENTIDO.TabIndex = 6
        '
        'cboFICHA_IMPRESSAOACESSO
        '
        Me.cboFICHA_IMPRESSAOACESSO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFICHA_IMPRESSAOACESSO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFICHA_IMPRESSAOACESSO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFICHA_IMPRESSAOACESSO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFICHA_IMPRESSAOACESSO.FormattingEnabled = True
        Me.cboFICHA_IMPRESSAOACESSO.Location = New System.Drawing.Point(194, 295)
        Me.cboFICHA_IMPRESSAOACESSO.MaxLength = 50
        Me.cboFICHA_IMPRESSAOACESSO.Name = "cboFICHA_IMPRESSAOACESSO"
        Me.cboFICHA_IMPRESSAOACESSO.Size = New System.Drawing.Size(176, 21)
        Me.cboFICHA_IMPRESSAOACESSO.TabIndex = 5
        '
        'Label82
        '
        Me.Label82.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label82.Location = New System.Drawing.Point(43, 354)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(139, 21)
        Me.Label82.TabIndex = 134
        Me.Label82.Text = "Tipo de Impressão"
        '
        'Label81
        '
        Me.Label81.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label81.Location = New System.Drawing.Point(43, 301)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(108, 21)
        Me.Label81.TabIndex = 133
        Me.Label81.Text = "Imprimir Ficha"
        '
        'Label80
        '
        Me.Label80.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label80.Location = New System.Drawing.Point(43, 328)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(124, 21)
        Me.Label80.TabIndex = 132
        Me.Label80.Text = "Sentido"
        '
        'optFICHA_SELECIONAR
        '
        Me.optFICHA_SELECIONAR.AutoSize = True
        Me.optFICHA_SELECIONAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFICHA_SELECIONAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.optFICHA_SELECIONAR.Location = New System.Drawing.Point(46, 93)
        Me.optFICHA_SELECIONAR.Name = "optFICHA_SELECIONAR"
        Me.optFICHA_SELECIONAR.Size = New System.Drawing.Size(169, 17)
        Me.optFICHA_SELECIONAR.TabIndex = 2
        Me.optFICHA_SELECIONAR.Text = "Selecionar equipamentos"
        Me.optFICHA_SELECIONAR.UseVisualStyleBackColor = True
        '
        'optFICHA_TODOS
        '
        Me.optFICHA_TODOS.AutoSize = True
        Me.optFICHA_TODOS.Checked = True
        Me.optFICHA_TODOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFICHA_TODOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.optFICHA_TODOS.Location = New System.Drawing.Point(46, 70)
        Me.optFICHA_TODOS.Name = "optFICHA_TODOS"
        Me.optFICHA_TODOS.Size = New System.Drawing.Size(59, 17)
        Me.optFICHA_TODOS.TabIndex = 1
        Me.optFICHA_TODOS.TabStop = True
        Me.optFICHA_TODOS.Text = "Todos"
        Me.optFICHA_TODOS.UseVisualStyleBackColor = True
        '
        'lstFICHA_EQUIPAMENTOS
        '
        Me.lstFICHA_EQUIPAMENTOS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstFICHA_EQUIPAMENTOS.Enabled = False
        Me.lstFICHA_EQUIPAMENTOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFICHA_EQUIPAMENTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstFICHA_EQUIPAMENTOS.FormattingEnabled = True
        Me.lstFICHA_EQUIPAMENTOS.Location = New System.Drawing.Point(65, 112)
        Me.lstFICHA_EQUIPAMENTOS.Name = "lstFICHA_EQUIPAMENTOS"
        Me.lstFICHA_EQUIPAMENTOS.Size = New System.Drawing.Size(305, 148)
        Me.lstFICHA_EQUIPAMENTOS.TabIndex = 3
        '
        'pnlBIOMETRIA_GALNELIA
        '
        Me.pnlBIOMETRIA_GALNELIA.BackColor = System.Drawing.Color.White
        Me.pnlBIOMETRIA_GALNELIA.Controls.Add(Me.lnkGERENCIADOR_GRIAULE)
        Me.pnlBIOMETRIA_GALNELIA.Controls.Add(Me.lnkREGISTRAR_BIO_GALNELIA)
        Me.pnlBIOMETRIA_GALNELIA.Controls.Add(Me.txtSECBIO_CHAVELICENCA)
        Me.pnlBIOMETRIA_GALNELIA.Controls.Add(Me.Label84)
        Me.pnlBIOMETRIA_GALNELIA.Controls.Add(Me.Label83)
        Me.pnlBIOMETRIA_GALNELIA.Controls.Add(Me.nudSECBIO_ROTACAO_MAXIMA)
        Me.pnlBIOMETRIA_GALNELIA.Controls.Add(Me.Label85)
        Me.pnlBIOMETRIA_GALNELIA.Controls.Add(Me.nudSECBIO_TOLERANCIA)
        Me.pnlBIOMETRIA_GALNELIA.Controls.Add(Me.Label86)
        Me.pnlBIOMETRIA_GALNELIA.Controls.Add(Me.Label87)
        Me.pnlBIOMETRIA_GALNELIA.Controls.Add(Me.chkSECBIO_DESATIVAR_CONFERENCIA)
        Me.pnlBIOMETRIA_GALNELIA.Controls.Add(Me.nudSECBIO_MINIMO_CAPTURAS)
        Me.pnlBIOMETRIA_GALNELIA.Controls.Add(Me.Label88)
        Me.pnlBIOMETRIA_GALNELIA.Controls.Add(Me.cboSECBIO_QUALIDADE_MINIMA)
        Me.pnlBIOMETRIA_GALNELIA.Controls.Add(Me.Label89)
        Me.pnlBIOMETRIA_GALNELIA.Controls.Add(Me.Label90)
        Me.pnlBIOMETRIA_GALNELIA.Location = New System.Drawing.Point(653, 15)
        Me.pnlBIOMETRIA_GALNELIA.Name = "pnlBIOMETRIA_GALNELIA"
        Me.pnlBIOMETRIA_GALNELIA.Size = New System.Drawing.Size(437, 381)
        Me.pnlBIOMETRIA_GALNELIA.TabIndex = 139
        Me.pnlBIOMETRIA_GALNELIA.Visible = False
        '
        'lnkGERENCIADOR_GRIAULE
        '
        Me.lnkGERENCIADOR_GRIAULE.AutoSize = True
        Me.lnkGERENCIADOR_GRIAULE.Location = New System.Drawing.Point(19, 350)
        Me.lnkGERENCIADOR_GRIAULE.Name = "lnkGERENCIADOR_GRIAULE"
        Me.lnkGERENCIADOR_GRIAULE.Size = New System.Drawing.Size(203, 13)
        Me.lnkGERENCIADOR_GRIAULE.TabIndex = 139
        Me.lnkGERENCIADOR_GRIAULE.TabStop = True
        Me.lnkGERENCIADOR_GRIAULE.Text = "Gerenciador avançado de licenças"
        '
        'lnkREGISTRAR_BIO_GALNELIA
        '
        Me.lnkREGISTRAR_BIO_GALNELIA.AutoSize = True
        Me.lnkREGISTRAR_BIO_GALNELIA.Location = New System.Drawing.Point(19, 319)
        Me.lnkREGISTRAR_BIO_GALNELIA.Name = "lnkREGISTRAR_BIO_GALNELIA"
        Me.lnkREGISTRAR_BIO_GALNELIA.Size = New System.Drawing.Size(94, 13)
        Me.lnkREGISTRAR_BIO_GALNELIA.TabIndex = 138
        Me.lnkREGISTRAR_BIO_GALNELIA.TabStop = True
        Me.lnkREGISTRAR_BIO_GALNELIA.Text = "Instalar licença"
        '
        'txtSECBIO_CHAVELICENCA
        '
        Me.txtSECBIO_CHAVELICENCA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSECBIO_CHAVELICENCA.Location = New System.Drawing.Point(22, 295)
        Me.txtSECBIO_CHAVELICENCA.MaxLength = 300
        Me.txtSECBIO_CHAVELICENCA.Name = "txtSECBIO_CHAVELICENCA"
        Me.txtSECBIO_CHAVELICENCA.Size = New System.Drawing.Size(377, 21)
        Me.txtSECBIO_CHAVELICENCA.TabIndex = 136
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label84.Location = New System.Drawing.Point(19, 276)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(105, 13)
        Me.Label84.TabIndex = 135
        Me.Label84.Text = "Chave de licença"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(19, 254)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(56, 13)
        Me.Label83.TabIndex = 134
        Me.Label83.Text = "Licença"
        '
        'nudSECBIO_ROTACAO_MAXIMA
        '
        Me.nudSECBIO_ROTACAO_MAXIMA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudSECBIO_ROTACAO_MAXIMA.Location = New System.Drawing.Point(238, 200)
        Me.nudSECBIO_ROTACAO_MAXIMA.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.nudSECBIO_ROTACAO_MAXIMA.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSECBIO_ROTACAO_MAXIMA.Name = "nudSECBIO_ROTACAO_MAXIMA"
        Me.nudSECBIO_ROTACAO_MAXIMA.Size = New System.Drawing.Size(55, 21)
        Me.nudSECBIO_ROTACAO_MAXIMA.TabIndex = 133
        Me.nudSECBIO_ROTACAO_MAXIMA.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label85.Location = New System.Drawing.Point(19, 208)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(103, 13)
        Me.Label85.TabIndex = 132
        Me.Label85.Text = "Rotação máxima"
        '
        'nudSECBIO_TOLERANCIA
        '
        Me.nudSECBIO_TOLERANCIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudSECBIO_TOLERANCIA.Location = New System.Drawing.Point(238, 173)
        Me.nudSECBIO_TOLERANCIA.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSECBIO_TOLERANCIA.Name = "nudSECBIO_TOLERANCIA"
        Me.nudSECBIO_TOLERANCIA.Size = New System.Drawing.Size(55, 21)
        Me.nudSECBIO_TOLERANCIA.TabIndex = 131
        Me.nudSECBIO_TOLERANCIA.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label86.Location = New System.Drawing.Point(19, 181)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(66, 13)
        Me.Label86.TabIndex = 130
        Me.Label86.Text = "Tolerância"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(19, 154)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(80, 13)
        Me.Label87.TabIndex = 129
        Me.Label87.Text = "Verificação"
        '
        'chkSECBIO_DESATIVAR_CONFERENCIA
        '
        Me.chkSECBIO_DESATIVAR_CONFERENCIA.AutoSize = True
        Me.chkSECBIO_DESATIVAR_CONFERENCIA.Location = New System.Drawing.Point(22, 106)
        Me.chkSECBIO_DESATIVAR_CONFERENCIA.Name = "chkSECBIO_DESATIVAR_CONFERENCIA"
        Me.chkSECBIO_DESATIVAR_CONFERENCIA.Size = New System.Drawing.Size(289, 17)
        Me.chkSECBIO_DESATIVAR_CONFERENCIA.TabIndex = 128
        Me.chkSECBIO_DESATIVAR_CONFERENCIA.TabStop = False
        Me.chkSECBIO_DESATIVAR_CONFERENCIA.Text = "Desativar conferência de digitais ao cadastrar"
        Me.chkSECBIO_DESATIVAR_CONFERENCIA.UseVisualStyleBackColor = True
        '
        'nudSECBIO_MINIMO_CAPTURAS
        '
        Me.nudSECBIO_MINIMO_CAPTURAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudSECBIO_MINIMO_CAPTURAS.Location = New System.Drawing.Point(238, 70)
        Me.nudSECBIO_MINIMO_CAPTURAS.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudSECBIO_MINIMO_CAPTURAS.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSECBIO_MINIMO_CAPTURAS.Name = "nudSECBIO_MINIMO_CAPTURAS"
        Me.nudSECBIO_MINIMO_CAPTURAS.Size = New System.Drawing.Size(55, 21)
        Me.nudSECBIO_MINIMO_CAPTURAS.TabIndex = 125
        Me.nudSECBIO_MINIMO_CAPTURAS.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label88.Location = New System.Drawing.Point(19, 78)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(174, 13)
        Me.Label88.TabIndex = 124
        Me.Label88.Text = "Mínimo de captura de digitais"
        '
        'cboSECBIO_QUALIDADE_MINIMA
        '
        Me.cboSECBIO_QUALIDADE_MINIMA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSECBIO_QUALIDADE_MINIMA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSECBIO_QUALIDADE_MINIMA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSECBIO_QUALIDADE_MINIMA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSECBIO_QUALIDADE_MINIMA.FormattingEnabled = True
        Me.cboSECBIO_QUALIDADE_MINIMA.Location = New System.Drawing.Point(238, 43)
        Me.cboSECBIO_QUALIDADE_MINIMA.MaxLength = 50
        Me.cboSECBIO_QUALIDADE_MINIMA.Name = "cboSECBIO_QUALIDADE_MINIMA"
        Me.cboSECBIO_QUALIDADE_MINIMA.Size = New System.Drawing.Size(119, 21)
        Me.cboSECBIO_QUALIDADE_MINIMA.TabIndex = 122
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label89.Location = New System.Drawing.Point(19, 51)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(110, 13)
        Me.Label89.TabIndex = 121
        Me.Label89.Text = "Qualidade mínima"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(19, 24)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(65, 13)
        Me.Label90.TabIndex = 120
        Me.Label90.Text = "Cadastro"
        '
        'pnlANVIZ
        '
        Me.pnlANVIZ.BackColor = System.Drawing.Color.White
        Me.pnlANVIZ.Controls.Add(Me.nudANVIZ_MIN_DIGITAIS)
        Me.pnlANVIZ.Controls.Add(Me.Label91)
        Me.pnlANVIZ.Controls.Add(Me.Label92)
        Me.pnlANVIZ.Location = New System.Drawing.Point(373, 68)
        Me.pnlANVIZ.Name = "pnlANVIZ"
        Me.pnlANVIZ.Size = New System.Drawing.Size(437, 381)
        Me.pnlANVIZ.TabIndex = 140
        Me.pnlANVIZ.Visible = False
        '
        'nudANVIZ_MIN_DIGITAIS
        '
        Me.nudANVIZ_MIN_DIGITAIS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudANVIZ_MIN_DIGITAIS.Location = New System.Drawing.Point(259, 53)
        Me.nudANVIZ_MIN_DIGITAIS.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudANVIZ_MIN_DIGITAIS.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudANVIZ_MIN_DIGITAIS.Name = "nudANVIZ_MIN_DIGITAIS"
        Me.nudANVIZ_MIN_DIGITAIS.Size = New System.Drawing.Size(55, 21)
        Me.nudANVIZ_MIN_DIGITAIS.TabIndex = 122
        Me.nudANVIZ_MIN_DIGITAIS.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label91.Location = New System.Drawing.Point(19, 61)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(174, 13)
        Me.Label91.TabIndex = 120
        Me.Label91.Text = "Mínimo de captura de digitais"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(19, 24)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(154, 13)
        Me.Label92.TabIndex = 119
        Me.Label92.Text = "Cadastro com hamster"
        '
        'nudANVIZMINDIGITAIS
        '
        Me.nudANVIZMINDIGITAIS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudANVIZMINDIGITAIS.Location = New System.Drawing.Point(259, 53)
        Me.nudANVIZMINDIGITAIS.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudANVIZMINDIGITAIS.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudANVIZMINDIGITAIS.Name = "nudANVIZMINDIGITAIS"
        Me.nudANVIZMINDIGITAIS.Size = New System.Drawing.Size(55, 20)
        Me.nudANVIZMINDIGITAIS.TabIndex = 122
        Me.nudANVIZMINDIGITAIS.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'frmCONFIG_ESPECIAIS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1182, 516)
        Me.Controls.Add(Me.pnlANVIZ)
        Me.Controls.Add(Me.pnlBIOMETRIA_GALNELIA)
        Me.Controls.Add(Me.pnlFICHADETREINO)
        Me.Controls.Add(Me.pnlVISUALIZADOR_ACESSOS)
        Me.Controls.Add(Me.pnlTRIX)
        Me.Controls.Add(Me.pnlTECNIBRA)
        Me.Controls.Add(Me.pnlCONFIG_AVISOS_VENCIMENTO)
        Me.Controls.Add(Me.pnlCOM_ONLINE)
        Me.Controls.Add(Me.pnlDVR)
        Me.Controls.Add(Me.pnlPASTAS_SISTEMA)
        Me.Controls.Add(Me.pnlHUMAM_SMS)
        Me.Controls.Add(Me.pnlFILTROS_PESSOAS)
        Me.Controls.Add(Me.pnlEMAIL)
        Me.Controls.Add(Me.pnlPADROES_CADASTROS)
        Me.Controls.Add(Me.pnlTELAS_PESSOAS)
        Me.Controls.Add(Me.pnlRENOMEAR_CAMPOS)
        Me.Controls.Add(Me.btnMODELOS)
        Me.Controls.Add(Me.pnlGER_TAREFAS)
        Me.Controls.Add(Me.pnlHENRY7X)
        Me.Controls.Add(Me.pnlGERAIS)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.lstOPCOES)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmCONFIG_ESPECIAIS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurações especiais"
        Me.pnlHUMAM_SMS.ResumeLayout(False)
        Me.pnlHUMAM_SMS.PerformLayout()
        Me.pnlGERAIS.ResumeLayout(False)
        Me.pnlGERAIS.PerformLayout()
        Me.pnlCOM_ONLINE.ResumeLayout(False)
        Me.pnlCOM_ONLINE.PerformLayout()
        Me.pnlDICA.ResumeLayout(False)
        Me.pnlHENRY7X.ResumeLayout(False)
        Me.pnlHENRY7X.PerformLayout()
        Me.pnlFILTROS_PESSOAS.ResumeLayout(False)
        Me.pnlFILTROS_PESSOAS.PerformLayout()
        Me.pnlDVR.ResumeLayout(False)
        Me.pnlDVR.PerformLayout()
        Me.pnlEMAIL.ResumeLayout(False)
        Me.pnlEMAIL.PerformLayout()
        Me.pnlPADROES_CADASTROS.ResumeLayout(False)
        Me.pnlPADROES_CADASTROS.PerformLayout()
        Me.pnlGER_TAREFAS.ResumeLayout(False)
        Me.pnlGER_TAREFAS.PerformLayout()
        Me.pnlPASTAS_SISTEMA.ResumeLayout(False)
        Me.pnlPASTAS_SISTEMA.PerformLayout()
        Me.pnlTELAS_PESSOAS.ResumeLayout(False)
        Me.pnlINCLUIR_CLASSIF.ResumeLayout(False)
        Me.pnlINCLUIR_CLASSIF.PerformLayout()
        Me.pnlCLASSIF_CONFIGS.ResumeLayout(False)
        Me.pnlCLASSIF_CONFIGS.PerformLayout()
        Me.pnlRENOMEAR_CAMPOS.ResumeLayout(False)
        Me.pnlRENOMEAR_CAMPOS.PerformLayout()
        Me.pnlCONFIG_AVISOS_VENCIMENTO.ResumeLayout(False)
        Me.pnlCONFIG_AVISOS_VENCIMENTO.PerformLayout()
        Me.SecPANEL1.ResumeLayout(False)
        Me.pnlTECNIBRA.ResumeLayout(False)
        Me.pnlTECNIBRA.PerformLayout()
        CType(Me.nudTEC_NIVEL_SEGURANCA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTEC_TIMEOUT_IDENTIFICACAO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTEC_MINIMO_CAPTURA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTEC_QUALIDADE_MINIMA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTRIX.ResumeLayout(False)
        Me.pnlTRIX.PerformLayout()
        CType(Me.nudTRIX_MINIMO_CAPTURA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTRIX_QUALIDADE_MINIMA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVISUALIZADOR_ACESSOS.ResumeLayout(False)
        Me.pnlVISUALIZADOR_ACESSOS.PerformLayout()
        Me.pnlFICHADETREINO.ResumeLayout(False)
        Me.pnlFICHADETREINO.PerformLayout()
        Me.pnlBIOMETRIA_GALNELIA.ResumeLayout(False)
        Me.pnlBIOMETRIA_GALNELIA.PerformLayout()
        CType(Me.nudSECBIO_ROTACAO_MAXIMA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSECBIO_TOLERANCIA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSECBIO_MINIMO_CAPTURAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlANVIZ.ResumeLayout(False)
        Me.pnlANVIZ.PerformLayout()
        CType(Me.nudANVIZ_MIN_DIGITAIS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudANVIZMINDIGITAIS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
