Partial Class frmCONFIG_ESPECIAIS
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        '
        'mskDATA_FIM
        '
        Me.mskDATA_FIM.Location = New System.Drawing.Point(151, 224)
        Me.mskDATA_FIM.Mask = "##/##/####"
        Me.mskDATA_FIM.Name = "mskDATA_FIM"
        Me.mskDATA_FIM.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_FIM.TabIndex = 132
        Me.mskDATA_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'chkPessoas_Padroes
        '
        Me.chkPessoas_Padroes.AutoSize = True
        Me.chkPessoas_Padroes.Location = New System.Drawing.Point(19, 26)
        Me.chkPessoas_Padroes.Name = "chkPessoas_Padroes"
        Me.chkPessoas_Padroes.Size = New System.Drawing.Size(312, 17)
        Me.chkPessoas_Padroes.TabIndex = 0
        Me.chkPessoas_Padroes.Text = "Utilizar valores padrões para cadastro de pessoas"
        Me.chkPessoas_Padroes.UseVisualStyleBackColor = True
        '
        'pnlGER_TAREFAS
        '
        Me.pnlGER_TAREFAS.BackColor = System.Drawing.Color.White
        Me.pnlGER_TAREFAS.Controls.Add(Me.lnkGER_AGENTE)
        Me.pnlGER_TAREFAS.Controls.Add(Me.lnkREM_GER)
        Me.pnlGER_TAREFAS.Controls.Add(Me.lnkINST_GER)
        Me.pnlGER_TAREFAS.Controls.Add(Me.Label51)
        Me.pnlGER_TAREFAS.Controls.Add(Me.Label50)
        Me.pnlGER_TAREFAS.Controls.Add(Me.Label45)
        Me.pnlGER_TAREFAS.Controls.Add(Me.Label47)
        Me.pnlGER_TAREFAS.Controls.Add(Me.Label48)
        Me.pnlGER_TAREFAS.Controls.Add(Me.Label49)
        Me.pnlGER_TAREFAS.Location = New System.Drawing.Point(792, 20)
        Me.pnlGER_TAREFAS.Name = "pnlGER_TAREFAS"
        Me.pnlGER_TAREFAS.Size = New System.Drawing.Size(437, 381)
        Me.pnlGER_TAREFAS.TabIndex = 72
        Me.pnlGER_TAREFAS.Visible = False
        '
        'lnkGER_AGENTE
        '
        Me.lnkGER_AGENTE.AutoSize = True
        Me.lnkGER_AGENTE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkGER_AGENTE.Location = New System.Drawing.Point(18, 241)
        Me.lnkGER_AGENTE.Name = "lnkGER_AGENTE"
        Me.lnkGER_AGENTE.Size = New System.Drawing.Size(246, 13)
        Me.lnkGER_AGENTE.TabIndex = 9
        Me.lnkGER_AGENTE.TabStop = True
        Me.lnkGER_AGENTE.Text = "Abrir o agente do Gerenciador de Tarefas"
        '
        'lnkREM_GER
        '
        Me.lnkREM_GER.AutoSize = True
        Me.lnkREM_GER.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkREM_GER.Location = New System.Drawing.Point(18, 221)
        Me.lnkREM_GER.Name = "lnkREM_GER"
        Me.lnkREM_GER.Size = New System.Drawing.Size(115, 13)
        Me.lnkREM_GER.TabIndex = 8
        Me.lnkREM_GER.TabStop = True
        Me.lnkREM_GER.Text = "Remover o serviço"
        '
        'lnkINST_GER
        '
        Me.lnkINST_GER.AutoSize = True
        Me.lnkINST_GER.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkINST_GER.Location = New System.Drawing.Point(18, 201)
        Me.lnkINST_GER.Name = "lnkINST_GER"
        Me.lnkINST_GER.Size = New System.Drawing.Size(107, 13)
        Me.lnkINST_GER.TabIndex = 7
        Me.lnkINST_GER.TabStop = True
        Me.lnkINST_GER.Text = "Instalar o serviço"
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(18, 145)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(392, 35)
        Me.Label51.TabIndex = 6
        Me.Label51.Text = "Para isto, é importante que este serviço esteja instalado e 'Em execução'"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(18, 120)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(86, 13)
        Me.Label50.TabIndex = 5
        Me.Label50.Text = "- entre outros"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(18, 98)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(137, 13)
        Me.Label45.TabIndex = 4
        Me.Label45.Text = "- Backups automáticos"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(18, 76)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(197, 13)
        Me.Label47.TabIndex = 3
        Me.Label47.Text = "- Agendamento de comunicações"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(18, 54)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(166, 13)
        Me.Label48.TabIndex = 1
        Me.Label48.Text = "- Integrações com sistemas"
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(18, 19)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(392, 35)
        Me.Label49.TabIndex = 0
        Me.Label49.Text = "O Gerenciador de Tarefas é um serviço responsável por executar tarefas automátic" & _
            "as, tais como:"
        '
        'btnMODELOS
        '
        Me.btnMODELOS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMODELOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMODELOS.Location = New System.Drawing.Point(423, 484)
        Me.btnMODELOS.Name = "btnMODELOS"
        Me.btnMODELOS.Size = New System.Drawing.Size(182, 20)
        Me.btnMODELOS.TabIndex = 73
        Me.btnMODELOS.Text = "Modelos de Equipamentos"
        Me.btnMODELOS.UseVisualStyleBackColor = True
        '
        'pnlPASTAS_SISTEMA
        '
        Me.pnlPASTAS_SISTEMA.BackColor = System.Drawing.Color.White
        Me.pnlPASTAS_SISTEMA.Controls.Add(Me.Label52)
        Me.pnlPASTAS_SISTEMA.Controls.Add(Me.txtPASTA_DIGITAIS)
        Me.pnlPASTAS_SISTEMA.Controls.Add(Me.Label53)
        Me.pnlPASTAS_SISTEMA.Controls.Add(Me.txtPASTA_FOTOS)
        Me.pnlPASTAS_SISTEMA.Controls.Add(Me.Label54)
        Me.pnlPASTAS_SISTEMA.Controls.Add(Me.Label55)
        Me.pnlPASTAS_SISTEMA.Location = New System.Drawing.Point(627, 204)
        Me.pnlPASTAS_SISTEMA.Name = "pnlPASTAS_SISTEMA"
        Me.pnlPASTAS_SISTEMA.Size = New System.Drawing.Size(437, 381)
        Me.pnlPASTAS_SISTEMA.TabIndex = 74
        Me.pnlPASTAS_SISTEMA.Visible = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(18, 171)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(390, 13)
        Me.Label52.TabIndex = 5
        Me.Label52.Text = "Caso em branco, será usada a pasta digitais da origem do sistema"
        '
        'txtPASTA_DIGITAIS
        '
        Me.txtPASTA_DIGITAIS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPASTA_DIGITAIS.Location = New System.Drawing.Point(21, 147)
        Me.txtPASTA_DIGITAIS.MaxLength = 300
        Me.txtPASTA_DIGITAIS.Name = "txtPASTA_DIGITAIS"
        Me.txtPASTA_DIGITAIS.Size = New System.Drawing.Size(375, 21)
        Me.txtPASTA_DIGITAIS.TabIndex = 4
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(18, 133)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(313, 13)
        Me.Label53.TabIndex = 3
        Me.Label53.Text = "Caminho para armazenagem dos arquivos de digitais"
        '
        'txtPASTA_FOTOS
        '
        Me.txtPASTA_FOTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPASTA_FOTOS.Location = New System.Drawing.Point(21, 54)
        Me.txtPASTA_FOTOS.MaxLength = 300
        Me.txtPASTA_FOTOS.Name = "txtPASTA_FOTOS"
        Me.txtPASTA_FOTOS.Size = New System.Drawing.Size(375, 21)
        Me.txtPASTA_FOTOS.TabIndex = 2
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(18, 33)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(301, 13)
        Me.Label54.TabIndex = 1
        Me.Label54.Text = "Caminho para armazenagem dos arquivos de fotos"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(18, 82)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(378, 13)
        Me.Label55.TabIndex = 0
        Me.Label55.Text = "Caso em branco, será usada a pasta fotos da origem do sistema"
        '
        'pnlTELAS_PESSOAS
        '
        Me.pnlTELAS_PESSOAS.BackColor = System.Drawing.Color.White
        Me.pnlTELAS_PESSOAS.Controls.Add(Me.pnlINCLUIR_CLASSIF)
        Me.pnlTELAS_PESSOAS.Controls.Add(Me.pnlCLASSIF_CONFIGS)
        Me.pnlTELAS_PESSOAS.Controls.Add(Me.btnREMOVER)
        Me.pnlTELAS_PESSOAS.Controls.Add(Me.btnINCLUIR)
        Me.pnlTELAS_PESSOAS.Controls.Add(Me.lstCLASSIFICACOES)
        Me.pnlTELAS_PESSOAS.Controls.Add(Me.Label31)
        Me.pnlTELAS_PESSOAS.Location = New System.Drawing.Point(754, 68)
        Me.pnlTELAS_PESSOAS.Name = "pnlTELAS_PESSOAS"
        Me.pnlTELAS_PESSOAS.Size = New System.Drawing.Size(437, 381)
        Me.pnlTELAS_PESSOAS.TabIndex = 75
        Me.pnlTELAS_PESSOAS.Visible = False
        '
        'pnlINCLUIR_CLASSIF
        '
        Me.pnlINCLUIR_CLASSIF.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlINCLUIR_CLASSIF.Controls.Add(Me.cboCLASSIFICACAO_INCLUIR)
        Me.pnlINCLUIR_CLASSIF.Controls.Add(Me.btnINCLUIR_CLASSIF_FECHAR)
        Me.pnlINCLUIR_CLASSIF.Controls.Add(Me.Label57)
        Me.pnlINCLUIR_CLASSIF.Controls.Add(Me.btnINCLUIR_CLASSIF_OK)
        Me.pnlINCLUIR_CLASSIF.Location = New System.Drawing.Point(383, 19)
        Me.pnlINCLUIR_CLASSIF.Name = "pnlINCLUIR_CLASSIF"
        Me.pnlINCLUIR_CLASSIF.Size = New System.Drawing.Size(266, 102)
        Me.pnlINCLUIR_CLASSIF.TabIndex = 153
        Me.pnlINCLUIR_CLASSIF.Visible = False
        '
        'cboCLASSIFICACAO_INCLUIR
        '
        Me.cboCLASSIFICACAO_INCLUIR.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCLASSIFICACAO_INCLUIR.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCLASSIFICACAO_INCLUIR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCLASSIFICACAO_INCLUIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCLASSIFICACAO_INCLUIR.FormattingEnabled = True
        Me.cboCLASSIFICACAO_INCLUIR.Location = New System.Drawing.Point(15, 37)
        Me.cboCLASSIFICACAO_INCLUIR.Name = "cboCLASSIFICACAO_INCLUIR"
        Me.cboCLASSIFICACAO_INCLUIR.Size = New System.Drawing.Size(239, 21)
        Me.cboCLASSIFICACAO_INCLUIR.TabIndex = 29
        '
        'btnINCLUIR_CLASSIF_FECHAR
        '
        Me.btnINCLUIR_CLASSIF_FECHAR.Location = New System.Drawing.Point(95, 67)
        Me.btnINCLUIR_CLASSIF_FECHAR.Name = "btnINCLUIR_CLASSIF_FECHAR"
        Me.btnINCLUIR_CLASSIF_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnINCLUIR_CLASSIF_FECHAR.TabIndex = 28
        Me.btnINCLUIR_CLASSIF_FECHAR.Text = "Cancelar"
        Me.btnINCLUIR_CLASSIF_FECHAR.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(12, 13)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(99, 13)
        Me.Label57.TabIndex = 27
        Me.Label57.Text = "Classificações"
        '
        'btnINCLUIR_CLASSIF_OK
        '
        Me.btnINCLUIR_CLASSIF_OK.Location = New System.Drawing.Point(14, 67)
        Me.btnINCLUIR_CLASSIF_OK.Name = "btnINCLUIR_CLASSIF_OK"
        Me.btnINCLUIR_CLASSIF_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnINCLUIR_CLASSIF_OK.TabIndex = 2
        Me.btnINCLUIR_CLASSIF_OK.Text = "OK"
        Me.btnINCLUIR_CLASSIF_OK.UseVisualStyleBackColor = True
        '
        'pnlCLASSIF_CONFIGS
        '
        Me.pnlCLASSIF_CONFIGS.BackColor = System.Drawing.Color.White
        Me.pnlCLASSIF_CONFIGS.Controls.Add(Me.pnlCOR_FUNDO)
        Me.pnlCLASSIF_CONFIGS.Controls.Add(Me.btnSEL_COR_FUNDO)
        Me.pnlCLASSIF_CONFIGS.Controls.Add(Me.Label56)
        Me.pnlCLASSIF_CONFIGS.Controls.Add(Me.chkBLOQUEIA_FILTRO5)
        Me.pnlCLASSIF_CONFIGS.Controls.Add(Me.chkBLOQUEIA_FILTRO3)
        Me.pnlCLASSIF_CONFIGS.Controls.Add(Me.chkBLOQUEIA_FILTRO4)
        Me.pnlCLASSIF_CONFIGS.Controls.Add(Me.chkBLOQUEIA_FILTRO2)
        Me.pnlCLASSIF_CONFIGS.Controls.Add(Me.chkBLOQUEIA_FILTRO1)
        Me.pnlCLASSIF_CONFIGS.Location = New System.Drawing.Point(222, 74)
        Me.pnlCLASSIF_CONFIGS.Name = "pnlCLASSIF_CONFIGS"
        Me.pnlCLASSIF_CONFIGS.Size = New System.Drawing.Size(205, 199)
        Me.pnlCLASSIF_CONFIGS.TabIndex = 154
        Me.pnlCLASSIF_CONFIGS.Visible = False
        '
        'pnlCOR_FUNDO
        '
        Me.pnlCOR_FUNDO.BackColor = System.Drawing.Color.White
        Me.pnlCOR_FUNDO.Location = New System.Drawing.Point(15, 27)
        Me.pnlCOR_FUNDO.Name = "pnlCOR_FUNDO"
        Me.pnlCOR_FUNDO.Size = New System.Drawing.Size(99, 21)
        Me.pnlCOR_FUNDO.TabIndex = 142
        '
        'btnSEL_COR_FUNDO
        '
        Me.btnSEL_COR_FUNDO.BackColor = System.Drawing.Color.Transparent
        Me.btnSEL_COR_FUNDO.FlatAppearance.BorderSize = 0
        Me.btnSEL_COR_FUNDO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnSEL_COR_FUNDO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnSEL_COR_FUNDO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSEL_COR_FUNDO.Image = My.Resources.Resources.btABRIR
        Me.btnSEL_COR_FUNDO.Location = New System.Drawing.Point(120, 27)
        Me.btnSEL_COR_FUNDO.Name = "btnSEL_COR_FUNDO"
        Me.btnSEL_COR_FUNDO.Size = New System.Drawing.Size(21, 21)
        Me.btnSEL_COR_FUNDO.TabIndex = 144
        Me.btnSEL_COR_FUNDO.TabStop = False
        Me.btnSEL_COR_FUNDO.UseVisualStyleBackColor = False
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(12, 10)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(84, 13)
        Me.Label56.TabIndex = 143
        Me.Label56.Text = "Cor do Fundo"
        '
        'chkBLOQUEIA_FILTRO5
        '
        Me.chkBLOQUEIA_FILTRO5.AutoSize = True
        Me.chkBLOQUEIA_FILTRO5.Location = New System.Drawing.Point(15, 152)
        Me.chkBLOQUEIA_FILTRO5.Name = "chkBLOQUEIA_FILTRO5"
        Me.chkBLOQUEIA_FILTRO5.Size = New System.Drawing.Size(177, 17)
        Me.chkBLOQUEIA_FILTRO5.TabIndex = 141
        Me.chkBLOQUEIA_FILTRO5.Text = "Bloquear edição de filtro 5"
        Me.chkBLOQUEIA_FILTRO5.UseVisualStyleBackColor = True
        '
        'chkBLOQUEIA_FILTRO3
        '
        Me.chkBLOQUEIA_FILTRO3.AutoSize = True
        Me.chkBLOQUEIA_FILTRO3.Location = New System.Drawing.Point(15, 106)
        Me.chkBLOQUEIA_FILTRO3.Name = "chkBLOQUEIA_FILTRO3"
        Me.chkBLOQUEIA_FILTRO3.Size = New System.Drawing.Size(177, 17)
        Me.chkBLOQUEIA_FILTRO3.TabIndex = 140
        Me.chkBLOQUEIA_FILTRO3.Text = "Bloquear edição de filtro 3"
        Me.chkBLOQUEIA_FILTRO3.UseVisualStyleBackColor = True
        '
        'chkBLOQUEIA_FILTRO4
        '
        Me.chkBLOQUEIA_FILTRO4.AutoSize = True
        Me.chkBLOQUEIA_FILTRO4.Location = New System.Drawing.Point(15, 129)
        Me.chkBLOQUEIA_FILTRO4.Name = "chkBLOQUEIA_FILTRO4"
        Me.chkBLOQUEIA_FILTRO4.Size = New System.Drawing.Size(177, 17)
        Me.chkBLOQUEIA_FILTRO4.TabIndex = 139
        Me.chkBLOQUEIA_FILTRO4.Text = "Bloquear edição de filtro 4"
        Me.chkBLOQUEIA_FILTRO4.UseVisualStyleBackColor = True
        '
        'chkBLOQUEIA_FILTRO2
        '
        Me.chkBLOQUEIA_FILTRO2.AutoSize = True
        Me.chkBLOQUEIA_FILTRO2.Location = New System.Drawing.Point(15, 83)
        Me.chkBLOQUEIA_FILTRO2.Name = "chkBLOQUEIA_FILTRO2"
        Me.chkBLOQUEIA_FILTRO2.Size = New System.Drawing.Size(177, 17)
        Me.chkBLOQUEIA_FILTRO2.TabIndex = 138
        Me.chkBLOQUEIA_FILTRO2.Text = "Bloquear edição de filtro 2"
        Me.chkBLOQUEIA_FILTRO2.UseVisualStyleBackColor = True
        '
        'chkBLOQUEIA_FILTRO1
        '
        Me.chkBLOQUEIA_FILTRO1.AutoSize = True
        Me.chkBLOQUEIA_FILTRO1.Location = New System.Drawing.Point(15, 60)
        Me.chkBLOQUEIA_FILTRO1.Name = "chkBLOQUEIA_FILTRO1"
        Me.chkBLOQUEIA_FILTRO1.Size = New System.Drawing.Size(177, 17)
        Me.chkBLOQUEIA_FILTRO1.TabIndex = 137
        Me.chkBLOQUEIA_FILTRO1.Text = "Bloquear edição de filtro 1"
        Me.chkBLOQUEIA_FILTRO1.UseVisualStyleBackColor = True
        '
        'btnREMOVER
        '
        Me.btnREMOVER.BackgroundImage = My.Resources.Resources.btREMOVER
        Me.btnREMOVER.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnREMOVER.FlatAppearance.BorderSize = 0
        Me.btnREMOVER.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnREMOVER.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnREMOVER.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnREMOVER.Location = New System.Drawing.Point(198, 98)
        Me.btnREMOVER.Name = "btnREMOVER"
        Me.btnREMOVER.Size = New System.Drawing.Size(18, 18)
        Me.btnREMOVER.TabIndex = 26
        Me.btnREMOVER.TabStop = False
        Me.btnREMOVER.UseVisualStyleBackColor = True
        '
        'btnINCLUIR
        '
        Me.btnINCLUIR.BackgroundImage = My.Resources.Resources.btADICIONAR
        Me.btnINCLUIR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnINCLUIR.FlatAppearance.BorderSize = 0
        Me.btnINCLUIR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnINCLUIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnINCLUIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnINCLUIR.Location = New System.Drawing.Point(198, 74)
        Me.btnINCLUIR.Name = "btnINCLUIR"
        Me.btnINCLUIR.Size = New System.Drawing.Size(18, 18)
        Me.btnINCLUIR.TabIndex = 24
        Me.btnINCLUIR.TabStop = False
        Me.btnINCLUIR.UseVisualStyleBackColor = True
        '
        'lstCLASSIFICACOES
        '
        Me.lstCLASSIFICACOES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstCLASSIFICACOES.FormattingEnabled = True
        Me.lstCLASSIFICACOES.Location = New System.Drawing.Point(17, 74)
        Me.lstCLASSIFICACOES.Name = "lstCLASSIFICACOES"
        Me.lstCLASSIFICACOES.Size = New System.Drawing.Size(175, 199)
        Me.lstCLASSIFICACOES.TabIndex = 2
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(14, 17)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(392, 35)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Selecione abaixo as classificações que irão ter uma tela de cadastro de pessoas"
        '
        'pnlRENOMEAR_CAMPOS
        '
        Me.pnlRENOMEAR_CAMPOS.BackColor = System.Drawing.Color.White
        Me.pnlRENOMEAR_CAMPOS.Controls.Add(Me.txtNOME_PESSOAS_N_PROVISORIO)
        Me.pnlRENOMEAR_CAMPOS.Controls.Add(Me.Label65)
        Me.pnlRENOMEAR_CAMPOS.Controls.Add(Me.txtNOME_PESSOAS_MATRICULA)
        Me.pnlRENOMEAR_CAMPOS.Controls.Add(Me.txtNOME_PESSOAS_N_IDENTIFICADOR)
        Me.pnlRENOMEAR_CAMPOS.Controls.Add(Me.Label60)
        Me.pnlRENOMEAR_CAMPOS.Controls.Add(Me.Label59)
        Me.pnlRENOMEAR_CAMPOS.Controls.Add(Me.Label58)
        Me.pnlRENOMEAR_CAMPOS.Location = New System.Drawing.Point(111, 7)
        Me.pnlRENOMEAR_CAMPOS.Name = "pnlRENOMEAR_CAMPOS"
        Me.pnlRENOMEAR_CAMPOS.Size = New System.Drawing.Size(437, 381)
        Me.pnlRENOMEAR_CAMPOS.TabIndex = 76
        Me.pnlRENOMEAR_CAMPOS.Visible = False
        '
        'txtNOME_PESSOAS_N_PROVISORIO
        '
        Me.txtNOME_PESSOAS_N_PROVISORIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME_PESSOAS_N_PROVISORIO.Location = New System.Drawing.Point(151, 126)
        Me.txtNOME_PESSOAS_N_PROVISORIO.MaxLength = 20
        Me.txtNOME_PESSOAS_N_PROVISORIO.Name = "txtNOME_PESSOAS_N_PROVISORIO"
        Me.txtNOME_PESSOAS_N_PROVISORIO.Size = New System.Drawing.Size(163, 21)
        Me.txtNOME_PESSOAS_N_PROVISORIO.TabIndex = 13
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(39, 134)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(82, 13)
        Me.Label65.TabIndex = 12
        Me.Label65.Text = "Nº Provisório"
        '
        'txtNOME_PESSOAS_MATRICULA
        '
        Me.txtNOME_PESSOAS_MATRICULA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME_PESSOAS_MATRICULA.Location = New System.Drawing.Point(151, 72)
        Me.txtNOME_PESSOAS_MATRICULA.MaxLength = 20
        Me.txtNOME_PESSOAS_MATRICULA.Name = "txtNOME_PESSOAS_MATRICULA"
        Me.txtNOME_PESSOAS_MATRICULA.Size = New System.Drawing.Size(163, 21)
        Me.txtNOME_PESSOAS_MATRICULA.TabIndex = 11
        '
        'txtNOME_PESSOAS_N_IDENTIFICADOR
        '
        Me.txtNOME_PESSOAS_N_IDENTIFICADOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME_PESSOAS_N_IDENTIFICADOR.Location = New System.Drawing.Point(151, 99)
        Me.txtNOME_PESSOAS_N_IDENTIFICADOR.MaxLength = 20
        Me.txtNOME_PESSOAS_N_IDENTIFICADOR.Name = "txtNOME_PESSOAS_N_IDENTIFICADOR"
        Me.txtNOME_PESSOAS_N_IDENTIFICADOR.Size = New System.Drawing.Size(163, 21)
        Me.txtNOME_PESSOAS_N_IDENTIFICADOR.TabIndex = 10
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(39, 80)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(54, 13)
        Me.Label60.TabIndex = 4
        Me.Label60.Text = "Nº Ficha"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(39, 107)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(97, 13)
        Me.Label59.TabIndex = 3
        Me.Label59.Text = "Nº Identificador"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(21, 43)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(60, 13)
        Me.Label58.TabIndex = 2
        Me.Label58.Text = "Pessoas"
        '
        'pnlCONFIG_AVISOS_VENCIMENTO
        '
        Me.pnlCONFIG_AVISOS_VENCIMENTO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCONFIG_AVISOS_VENCIMENTO.Controls.Add(Me.SecPANEL1)
        Me.pnlCONFIG_AVISOS_VENCIMENTO.Controls.Add(Me.btnAVISO_VENCIMENTO_FECHAR)
        Me.pnlCONFIG_AVISOS_VENCIMENTO.Controls.Add(Me.Label64)
        Me.pnlCONFIG_AVISOS_VENCIMENTO.Controls.Add(Me.txtAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA)
        Me.pnlCONFIG_AVISOS_VENCIMENTO.Controls.Add(Me.chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA)
        Me.pnlCONFIG_AVISOS_VENCIMENTO.Controls.Add(Me.chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA)
        Me.pnlCONFIG_AVISOS_VENCIMENTO.Controls.Add(Me.txtAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA)
        Me.pnlCONFIG_AVISOS_VENCIMENTO.Controls.Add(Me.chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA)
        Me.pnlCONFIG_AVISOS_VENCIMENTO.Controls.Add(Me.Label63)
        Me.pnlCONFIG_AVISOS_VENCIMENTO.Controls.Add(Me.Label62)
        Me.pnlCONFIG_AVISOS_VENCIMENTO.Controls.Add(Me.txtAVISO_VENCIMENTO_ANTES_DIAS)
        Me.pnlCONFIG_AVISOS_VENCIMENTO.Controls.Add(Me.chkEXIBIR_AVISO_VENCIMENTO_ANTES)
        Me.pnlCONFIG_AVISOS_VENCIMENTO.Controls.Add(Me.Label41)
        Me.pnlCONFIG_AVISOS_VENCIMENTO.Location = New System.Drawing.Point(780, 44)
        Me.pnlCONFIG_AVISOS_VENCIMENTO.Name = "pnlCONFIG_AVISOS_VENCIMENTO"
        Me.pnlCONFIG_AVISOS_VENCIMENTO.Size = New System.Drawing.Size(533, 338)
        Me.pnlCONFIG_AVISOS_VENCIMENTO.TabIndex = 134
        Me.pnlCONFIG_AVISOS_VENCIMENTO.Visible = False
        '
        'SecPANEL1
        '
        Me.SecPANEL1.BackColor = System.Drawing.SystemColors.Info
        Me.SecPANEL1.Controls.Add(Me.Label66)
        Me.SecPANEL1.Location = New System.Drawing.Point(14, 243)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Padding = New System.Windows.Forms.Padding(5)
        Me.SecPANEL1.Size = New System.Drawing.Size(501, 51)
        Me.SecPANEL1.TabIndex = 132
        '
        'Label66
        '
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label66.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label66.Location = New System.Drawing.Point(5, 5)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(491, 41)
        Me.Label66.TabIndex = 123
        Me.Label66.Text = "As mensagens específicas podem ser preenchidas com as tags <data:dd/MM/yyyy> (dat" & _
            "a de vencimento com formato) e <dias> (dias de diferença entre a data atual e o " & _
            "vencimento)."
        '
        'btnAVISO_VENCIMENTO_FECHAR
        '
        Me.btnAVISO_VENCIMENTO_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAVISO_VENCIMENTO_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAVISO_VENCIMENTO_FECHAR.Location = New System.Drawing.Point(431, 305)
        Me.btnAVISO_VENCIMENTO_FECHAR.Name = "btnAVISO_VENCIMENTO_FECHAR"
        Me.btnAVISO_VENCIMENTO_FECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnAVISO_VENCIMENTO_FECHAR.TabIndex = 7
        Me.btnAVISO_VENCIMENTO_FECHAR.Text = "Fechar"
        Me.btnAVISO_VENCIMENTO_FECHAR.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(33, 171)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(165, 13)
        Me.Label64.TabIndex = 118
        Me.Label64.Text = "estiver dentro da tolerância"
        '
        'txtAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA
        '
        Me.txtAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Enabled = False
        Me.txtAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Location = New System.Drawing.Point(221, 191)
        Me.txtAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.MaxLength = 100
        Me.txtAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Name = "txtAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA"
        Me.txtAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Size = New System.Drawing.Size(294, 21)
        Me.txtAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.TabIndex = 5
        '
        'chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA
        '
        Me.chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.AutoSize = True
        Me.chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Enabled = False
        Me.chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Location = New System.Drawing.Point(36, 195)
        Me.chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Name = "chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA"
        Me.chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Size = New System.Drawing.Size(179, 17)
        Me.chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.TabIndex = 4
        Me.chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.TabStop = False
        Me.chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.Text = "Usar mensagem específica"
        Me.chkAVISO_VENCIMENTO_TOLERANCIA_MSG_ESPECIFICA.UseVisualStyleBackColor = True
        '
        'chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA
        '
        Me.chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA.AutoSize = True
        Me.chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA.Location = New System.Drawing.Point(16, 151)
        Me.chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA.Name = "chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA"
        Me.chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA.Size = New System.Drawing.Size(489, 17)
        Me.chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA.TabIndex = 3
        Me.chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA.TabStop = False
        Me.chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA.Text = "Exibir mensagem no display dos equipamentos quando vencer uma conta porém"
        Me.chkEXIBIR_AVISO_VENCIMENTO_TOLERANCIA.UseVisualStyleBackColor = True
        '
        'txtAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA
        '
        Me.txtAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Enabled = False
        Me.txtAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Location = New System.Drawing.Point(219, 95)
        Me.txtAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.MaxLength = 100
        Me.txtAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Name = "txtAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA"
        Me.txtAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Size = New System.Drawing.Size(296, 21)
        Me.txtAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.TabIndex = 2
        '
        'chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA
        '
        Me.chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.AutoSize = True
        Me.chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Enabled = False
        Me.chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Location = New System.Drawing.Point(34, 99)
        Me.chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Name = "chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA"
        Me.chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Size = New System.Drawing.Size(179, 17)
        Me.chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.TabIndex = 113
        Me.chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.TabStop = False
        Me.chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.Text = "Usar mensagem específica"
        Me.chkAVISO_VENCIMENTO_ANTES_MSG_ESPECIFICA.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(368, 53)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(83, 13)
        Me.Label63.TabIndex = 112
        Me.Label63.Text = "dias antes do"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(31, 74)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(155, 13)
        Me.Label62.TabIndex = 111
        Me.Label62.Text = "vencimento de uma conta"
        '
        'txtAVISO_VENCIMENTO_ANTES_DIAS
        '
        Me.txtAVISO_VENCIMENTO_ANTES_DIAS.Enabled = False
        Me.txtAVISO_VENCIMENTO_ANTES_DIAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtAVISO_VENCIMENTO_ANTES_DIAS.Location = New System.Drawing.Point(315, 48)
        Me.txtAVISO_VENCIMENTO_ANTES_DIAS.MaxLength = 2
        Me.txtAVISO_VENCIMENTO_ANTES_DIAS.Name = "txtAVISO_VENCIMENTO_ANTES_DIAS"
        Me.txtAVISO_VENCIMENTO_ANTES_DIAS.Size = New System.Drawing.Size(46, 21)
        Me.txtAVISO_VENCIMENTO_ANTES_DIAS.TabIndex = 1
        '
        'chkEXIBIR_AVISO_VENCIMENTO_ANTES
        '
        Me.chkEXIBIR_AVISO_VENCIMENTO_ANTES.AutoSize = True
        Me.chkEXIBIR_AVISO_VENCIMENTO_ANTES.Location = New System.Drawing.Point(14, 52)
        Me.chkEXIBIR_AVISO_VENCIMENTO_ANTES.Name = "chkEXIBIR_AVISO_VENCIMENTO_ANTES"
        Me.chkEXIBIR_AVISO_VENCIMENTO_ANTES.Size = New System.Drawing.Size(295, 17)
        Me.chkEXIBIR_AVISO_VENCIMENTO_ANTES.TabIndex = 0
        Me.chkEXIBIR_AVISO_VENCIMENTO_ANTES.TabStop = False
        Me.chkEXIBIR_AVISO_VENCIMENTO_ANTES.Text = "Exibir mensagem no display dos equipamentos"
        Me.chkEXIBIR_AVISO_VENCIMENTO_ANTES.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(11, 11)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(363, 13)
        Me.Label41.TabIndex = 66
        Me.Label41.Text = "Configurar avisos de vencimentos de contas a receber"
        '
        'pnlTECNIBRA
        '
        Me.pnlTECNIBRA.BackColor = System.Drawing.Color.White
        Me.pnlTECNIBRA.Controls.Add(Me.Label72)
        Me.pnlTECNIBRA.Controls.Add(Me.nudTEC_NIVEL_SEGURANCA)
        Me.pnlTECNIBRA.Controls.Add(Me.Label71)
        Me.pnlTECNIBRA.Controls.Add(Me.nudTEC_TIMEOUT_IDENTIFICACAO)
        Me.pnlTECNIBRA.Controls.Add(Me.nudTEC_MINIMO_CAPTURA)
        Me.pnlTECNIBRA.Controls.Add(Me.nudTEC_QUALIDADE_MINIMA)
        Me.pnlTECNIBRA.Controls.Add(Me.Label69)
        Me.pnlTECNIBRA.Controls.Add(Me.Label67)
        Me.pnlTECNIBRA.Controls.Add(Me.Label68)
        Me.pnlTECNIBRA.Controls.Add(Me.Label70)
        Me.pnlTECNIBRA.Location = New System.Drawing.Point(8, 47)
        Me.pnlTECNIBRA.Name = "pnlTECNIBRA"
        Me.pnlTECNIBRA.Size = New System.Drawing.Size(437, 381)
        Me.pnlTECNIBRA.TabIndex = 135
        Me.pnlTECNIBRA.Visible = False
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(14, 25)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(154, 13)
        Me.Label72.TabIndex = 128
        Me.Label72.Text = "Cadastro com hamster"
        '
        'nudTEC_NIVEL_SEGURANCA
        '
        Me.nudTEC_NIVEL_SEGURANCA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEC_NIVEL_SEGURANCA.Location = New System.Drawing.Point(259, 154)
        Me.nudTEC_NIVEL_SEGURANCA.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudTEC_NIVEL_SEGURANCA.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTEC_NIVEL_SEGURANCA.Name = "nudTEC_NIVEL_SEGURANCA"
        Me.nudTEC_NIVEL_SEGURANCA.Size = New System.Drawing.Size(55, 21)
        Me.nudTEC_NIVEL_SEGURANCA.TabIndex = 124
        Me.nudTEC_NIVEL_SEGURANCA.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label71.Location = New System.Drawing.Point(19, 161)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(116, 13)
        Me.Label71.TabIndex = 127
        Me.Label71.Text = "Nível de segurança"
        '
        'nudTEC_TIMEOUT_IDENTIFICACAO
        '
        Me.nudTEC_TIMEOUT_IDENTIFICACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEC_TIMEOUT_IDENTIFICACAO.Location = New System.Drawing.Point(259, 181)
        Me.nudTEC_TIMEOUT_IDENTIFICACAO.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudTEC_TIMEOUT_IDENTIFICACAO.Name = "nudTEC_TIMEOUT_IDENTIFICACAO"
        Me.nudTEC_TIMEOUT_IDENTIFICACAO.Size = New System.Drawing.Size(55, 21)
        Me.nudTEC_TIMEOUT_IDENTIFICACAO.TabIndex = 125
        '
        'nudTEC_MINIMO_CAPTURA
        '
        Me.nudTEC_MINIMO_CAPTURA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEC_MINIMO_CAPTURA.Location = New System.Drawing.Point(259, 84)
        Me.nudTEC_MINIMO_CAPTURA.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudTEC_MINIMO_CAPTURA.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTEC_MINIMO_CAPTURA.Name = "nudTEC_MINIMO_CAPTURA"
        Me.nudTEC_MINIMO_CAPTURA.Size = New System.Drawing.Size(55, 21)
        Me.nudTEC_MINIMO_CAPTURA.TabIndex = 123
        Me.nudTEC_MINIMO_CAPTURA.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'nudTEC_QUALIDADE_MINIMA
        '
        Me.nudTEC_QUALIDADE_MINIMA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEC_QUALIDADE_MINIMA.Location = New System.Drawing.Point(259, 57)
        Me.nudTEC_QUALIDADE_MINIMA.Name = "nudTEC_QUALIDADE_MINIMA"
        Me.nudTEC_QUALIDADE_MINIMA.Size = New System.Drawing.Size(55, 21)
        Me.nudTEC_QUALIDADE_MINIMA.TabIndex = 122
        Me.nudTEC_QUALIDADE_MINIMA.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    End Sub

End Class
