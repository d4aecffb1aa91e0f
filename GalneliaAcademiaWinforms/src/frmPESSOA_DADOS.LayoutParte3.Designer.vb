Partial Class frmPESSOA_DADOS
    Inherits System.Windows.Forms.Form

    'Inserido manualmente (o inicializacompontes foi muito grande)
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPESSOA_DADOS))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        pnlOUTROS_NIVEIS.Visible = False
        Me.pnlADD_OUTRO_NIVEL.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlADD_OUTRO_NIVEL.Controls.Add(Me.btnADD_OUTRO_NIVEL_OK)
        Me.pnlADD_OUTRO_NIVEL.Controls.Add(Me.cboADD_OUTRO_NIVEL)
        Me.pnlADD_OUTRO_NIVEL.Controls.Add(Me.btnADD_OUTRO_NIVEL_FECHAR)
        Me.pnlADD_OUTRO_NIVEL.Controls.Add(Me.Label76)
        Me.pnlADD_OUTRO_NIVEL.Location = New System.Drawing.Point(293, 78)
        Me.pnlADD_OUTRO_NIVEL.Name = "pnlADD_OUTRO_NIVEL"
        Me.pnlADD_OUTRO_NIVEL.Size = New System.Drawing.Size(246, 94)
        Me.pnlADD_OUTRO_NIVEL.TabIndex = 160
        Me.pnlADD_OUTRO_NIVEL.Visible = False
        '
        'btnADD_OUTRO_NIVEL_OK
        '
        Me.btnADD_OUTRO_NIVEL_OK.Location = New System.Drawing.Point(9, 62)
        Me.btnADD_OUTRO_NIVEL_OK.Name = "btnADD_OUTRO_NIVEL_OK"
        Me.btnADD_OUTRO_NIVEL_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnADD_OUTRO_NIVEL_OK.TabIndex = 30
        Me.btnADD_OUTRO_NIVEL_OK.Text = "OK"
        Me.btnADD_OUTRO_NIVEL_OK.UseVisualStyleBackColor = True
        '
        'cboADD_OUTRO_NIVEL
        '
        Me.cboADD_OUTRO_NIVEL.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboADD_OUTRO_NIVEL.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboADD_OUTRO_NIVEL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboADD_OUTRO_NIVEL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboADD_OUTRO_NIVEL.FormattingEnabled = True
        Me.cboADD_OUTRO_NIVEL.Location = New System.Drawing.Point(9, 34)
        Me.cboADD_OUTRO_NIVEL.Name = "cboADD_OUTRO_NIVEL"
        Me.cboADD_OUTRO_NIVEL.Size = New System.Drawing.Size(222, 21)
        Me.cboADD_OUTRO_NIVEL.TabIndex = 29
        '
        'btnADD_OUTRO_NIVEL_FECHAR
        '
        Me.btnADD_OUTRO_NIVEL_FECHAR.Location = New System.Drawing.Point(90, 62)
        Me.btnADD_OUTRO_NIVEL_FECHAR.Name = "btnADD_OUTRO_NIVEL_FECHAR"
        Me.btnADD_OUTRO_NIVEL_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnADD_OUTRO_NIVEL_FECHAR.TabIndex = 28
        Me.btnADD_OUTRO_NIVEL_FECHAR.Text = "Fechar"
        Me.btnADD_OUTRO_NIVEL_FECHAR.UseVisualStyleBackColor = True
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(7, 8)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(176, 13)
        Me.Label76.TabIndex = 27
        Me.Label76.Text = "Adicionar Nível de Acesso"
        '
        'btnOUTROS_NIVEIS_FECHAR
        '
        Me.btnOUTROS_NIVEIS_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOUTROS_NIVEIS_FECHAR.Location = New System.Drawing.Point(243, 221)
        Me.btnOUTROS_NIVEIS_FECHAR.Name = "btnOUTROS_NIVEIS_FECHAR"
        Me.btnOUTROS_NIVEIS_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnOUTROS_NIVEIS_FECHAR.TabIndex = 129
        Me.btnOUTROS_NIVEIS_FECHAR.Text = "Fechar"
        Me.btnOUTROS_NIVEIS_FECHAR.UseVisualStyleBackColor = True
        '
        'btnREMOVER_NIVEL
        '
        Me.btnREMOVER_NIVEL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnREMOVER_NIVEL.BackColor = System.Drawing.Color.Transparent
        Me.btnREMOVER_NIVEL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnREMOVER_NIVEL.Enabled = False
        Me.btnREMOVER_NIVEL.FlatAppearance.BorderSize = 0
        Me.btnREMOVER_NIVEL.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnREMOVER_NIVEL.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnREMOVER_NIVEL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnREMOVER_NIVEL.Image = My.Resources.Resources.remover
        Me.btnREMOVER_NIVEL.Location = New System.Drawing.Point(297, 77)
        Me.btnREMOVER_NIVEL.Name = "btnREMOVER_NIVEL"
        Me.btnREMOVER_NIVEL.Size = New System.Drawing.Size(21, 21)
        Me.btnREMOVER_NIVEL.TabIndex = 128
        Me.btnREMOVER_NIVEL.TabStop = False
        Me.ToolTipPessoas.SetToolTip(Me.btnREMOVER_NIVEL, "Remover um nível de acesso na lista")
        Me.btnREMOVER_NIVEL.UseVisualStyleBackColor = False
        '
        'btnADICIONAR_NIVEL
        '
        Me.btnADICIONAR_NIVEL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnADICIONAR_NIVEL.BackColor = System.Drawing.Color.Transparent
        Me.btnADICIONAR_NIVEL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnADICIONAR_NIVEL.Enabled = False
        Me.btnADICIONAR_NIVEL.FlatAppearance.BorderSize = 0
        Me.btnADICIONAR_NIVEL.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnADICIONAR_NIVEL.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnADICIONAR_NIVEL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnADICIONAR_NIVEL.Image = My.Resources.Resources.adicionar
        Me.btnADICIONAR_NIVEL.Location = New System.Drawing.Point(297, 54)
        Me.btnADICIONAR_NIVEL.Name = "btnADICIONAR_NIVEL"
        Me.btnADICIONAR_NIVEL.Size = New System.Drawing.Size(21, 21)
        Me.btnADICIONAR_NIVEL.TabIndex = 127
        Me.btnADICIONAR_NIVEL.TabStop = False
        Me.ToolTipPessoas.SetToolTip(Me.btnADICIONAR_NIVEL, "Adicionar um nível de acesso na lista")
        Me.btnADICIONAR_NIVEL.UseVisualStyleBackColor = False
        '
        'lstOUTROS_NIVEIS
        '
        Me.lstOUTROS_NIVEIS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstOUTROS_NIVEIS.Enabled = False
        Me.lstOUTROS_NIVEIS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstOUTROS_NIVEIS.FormattingEnabled = True
        Me.lstOUTROS_NIVEIS.Location = New System.Drawing.Point(10, 55)
        Me.lstOUTROS_NIVEIS.Name = "lstOUTROS_NIVEIS"
        Me.lstOUTROS_NIVEIS.Size = New System.Drawing.Size(282, 160)
        Me.lstOUTROS_NIVEIS.TabIndex = 35
        '
        'chkOUTROS_NIVEIS
        '
        Me.chkOUTROS_NIVEIS.AutoSize = True
        Me.chkOUTROS_NIVEIS.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkOUTROS_NIVEIS.Location = New System.Drawing.Point(10, 34)
        Me.chkOUTROS_NIVEIS.Name = "chkOUTROS_NIVEIS"
        Me.chkOUTROS_NIVEIS.Size = New System.Drawing.Size(223, 17)
        Me.chkOUTROS_NIVEIS.TabIndex = 34
        Me.chkOUTROS_NIVEIS.TabStop = False
        Me.chkOUTROS_NIVEIS.Text = "Selecionar vários níveis de acesso"
        Me.chkOUTROS_NIVEIS.UseVisualStyleBackColor = True
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(7, 7)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(162, 13)
        Me.Label73.TabIndex = 28
        Me.Label73.Text = "Vários Níveis de Acesso"
        '
        'pnlPROCESSO
        '
        Me.pnlPROCESSO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlPROCESSO.Controls.Add(Me.cboPROC_LIBERADO)
        Me.pnlPROCESSO.Controls.Add(Me.Label66)
        Me.pnlPROCESSO.Controls.Add(Me.cboPROC_NEGADO)
        Me.pnlPROCESSO.Controls.Add(Me.Label67)
        Me.pnlPROCESSO.Controls.Add(Me.cmdPROC_FECHAR)
        Me.pnlPROCESSO.Controls.Add(Me.Label65)
        Me.pnlPROCESSO.Location = New System.Drawing.Point(861, 12)
        Me.pnlPROCESSO.Name = "pnlPROCESSO"
        Me.pnlPROCESSO.Size = New System.Drawing.Size(273, 195)
        Me.pnlPROCESSO.TabIndex = 157
        Me.pnlPROCESSO.Visible = False
        '
        'cboPROC_LIBERADO
        '
        Me.cboPROC_LIBERADO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPROC_LIBERADO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPROC_LIBERADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPROC_LIBERADO.FormattingEnabled = True
        Me.cboPROC_LIBERADO.Location = New System.Drawing.Point(10, 66)
        Me.cboPROC_LIBERADO.MaxLength = 50
        Me.cboPROC_LIBERADO.Name = "cboPROC_LIBERADO"
        Me.cboPROC_LIBERADO.Size = New System.Drawing.Size(248, 21)
        Me.cboPROC_LIBERADO.TabIndex = 59
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(7, 50)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(100, 13)
        Me.Label66.TabIndex = 62
        Me.Label66.Text = "Acesso Liberado"
        '
        'cboPROC_NEGADO
        '
        Me.cboPROC_NEGADO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPROC_NEGADO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPROC_NEGADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPROC_NEGADO.FormattingEnabled = True
        Me.cboPROC_NEGADO.Location = New System.Drawing.Point(10, 119)
        Me.cboPROC_NEGADO.MaxLength = 50
        Me.cboPROC_NEGADO.Name = "cboPROC_NEGADO"
        Me.cboPROC_NEGADO.Size = New System.Drawing.Size(248, 21)
        Me.cboPROC_NEGADO.TabIndex = 60
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(7, 102)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(94, 13)
        Me.Label67.TabIndex = 61
        Me.Label67.Text = "Acesso Negado"
        '
        'cmdPROC_FECHAR
        '
        Me.cmdPROC_FECHAR.Location = New System.Drawing.Point(187, 167)
        Me.cmdPROC_FECHAR.Name = "cmdPROC_FECHAR"
        Me.cmdPROC_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.cmdPROC_FECHAR.TabIndex = 28
        Me.cmdPROC_FECHAR.Text = "Fechar"
        Me.cmdPROC_FECHAR.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(7, 8)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(271, 31)
        Me.Label65.TabIndex = 27
        Me.Label65.Text = "Selecione o processo que deve ser executado para cada evento"
        '
        'pnlFUNCOES_HORARIOS
        '
        Me.pnlFUNCOES_HORARIOS.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlFUNCOES_HORARIOS.Controls.Add(Me.btnFUNCOES_HORARIOS_FECHAR)
        Me.pnlFUNCOES_HORARIOS.Controls.Add(Me.Label53)
        Me.pnlFUNCOES_HORARIOS.Controls.Add(Me.dgvFUNCOES_HORARIOS)
        Me.pnlFUNCOES_HORARIOS.Location = New System.Drawing.Point(494, 566)
        Me.pnlFUNCOES_HORARIOS.Name = "pnlFUNCOES_HORARIOS"
        Me.pnlFUNCOES_HORARIOS.Size = New System.Drawing.Size(444, 343)
        Me.pnlFUNCOES_HORARIOS.TabIndex = 155
        Me.pnlFUNCOES_HORARIOS.Visible = False
        '
        'btnFUNCOES_HORARIOS_FECHAR
        '
        Me.btnFUNCOES_HORARIOS_FECHAR.Location = New System.Drawing.Point(357, 311)
        Me.btnFUNCOES_HORARIOS_FECHAR.Name = "btnFUNCOES_HORARIOS_FECHAR"
        Me.btnFUNCOES_HORARIOS_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnFUNCOES_HORARIOS_FECHAR.TabIndex = 47
        Me.btnFUNCOES_HORARIOS_FECHAR.Text = "Fechar"
        Me.btnFUNCOES_HORARIOS_FECHAR.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(7, 13)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(425, 36)
        Me.Label53.TabIndex = 46
        Me.Label53.Text = "Indique qual horário será vinculado a cada função do equipamento. "
        '
        'dgvFUNCOES_HORARIOS
        '
        Me.dgvFUNCOES_HORARIOS.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgvFUNCOES_HORARIOS.AllowUserToAddRows = False
        Me.dgvFUNCOES_HORARIOS.AllowUserToDeleteRows = False
        Me.dgvFUNCOES_HORARIOS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFUNCOES_HORARIOS.BackgroundColor = System.Drawing.Color.White
        Me.dgvFUNCOES_HORARIOS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvFUNCOES_HORARIOS.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFUNCOES_HORARIOS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvFUNCOES_HORARIOS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFUNCOES_HORARIOS.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFUNCOES_HORARIOS.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvFUNCOES_HORARIOS.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvFUNCOES_HORARIOS.Location = New System.Drawing.Point(10, 52)
        Me.dgvFUNCOES_HORARIOS.MultiSelect = False
        Me.dgvFUNCOES_HORARIOS.Name = "dgvFUNCOES_HORARIOS"
        Me.dgvFUNCOES_HORARIOS.RowHeadersVisible = False
        Me.dgvFUNCOES_HORARIOS.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvFUNCOES_HORARIOS.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvFUNCOES_HORARIOS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvFUNCOES_HORARIOS.ShowCellErrors = False
        Me.dgvFUNCOES_HORARIOS.ShowCellToolTips = False
        Me.dgvFUNCOES_HORARIOS.ShowEditingIcon = False
        Me.dgvFUNCOES_HORARIOS.ShowRowErrors = False
        Me.dgvFUNCOES_HORARIOS.Size = New System.Drawing.Size(422, 251)
        Me.dgvFUNCOES_HORARIOS.TabIndex = 44
        '
        'pnlPROVISORIO
        '
        Me.pnlPROVISORIO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlPROVISORIO.Controls.Add(Me.btnPROVISORIO_FIM)
        Me.pnlPROVISORIO.Controls.Add(Me.btnPROVISORIO_INICIO)
        Me.pnlPROVISORIO.Controls.Add(Me.txtPROVISORIO)
        Me.pnlPROVISORIO.Controls.Add(Me.lblPROVISORIO)
        Me.pnlPROVISORIO.Controls.Add(Me.Label45)
        Me.pnlPROVISORIO.Controls.Add(Me.Label48)
        Me.pnlPROVISORIO.Controls.Add(Me.mskPROVISORIO_INICIO)
        Me.pnlPROVISORIO.Controls.Add(Me.mskPROVISORIO_FIM)
        Me.pnlPROVISORIO.Controls.Add(Me.btnPROV_FECHAR)
        Me.pnlPROVISORIO.Controls.Add(Me.lblPROVISORIO_TITULO)
        Me.pnlPROVISORIO.Location = New System.Drawing.Point(522, 22)
        Me.pnlPROVISORIO.Name = "pnlPROVISORIO"
        Me.pnlPROVISORIO.Size = New System.Drawing.Size(269, 167)
        Me.pnlPROVISORIO.TabIndex = 89
        Me.pnlPROVISORIO.Visible = False
        '
        'btnPROVISORIO_FIM
        '
        Me.btnPROVISORIO_FIM.BackColor = System.Drawing.Color.Transparent
        Me.btnPROVISORIO_FIM.BackgroundImage = CType(resources.GetObject("btnPROVISORIO_FIM.BackgroundImage"), System.Drawing.Image)
        Me.btnPROVISORIO_FIM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPROVISORIO_FIM.FlatAppearance.BorderSize = 0
        Me.btnPROVISORIO_FIM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnPROVISORIO_FIM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPROVISORIO_FIM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPROVISORIO_FIM.Location = New System.Drawing.Point(201, 92)
        Me.btnPROVISORIO_FIM.Name = "btnPROVISORIO_FIM"
        Me.btnPROVISORIO_FIM.Size = New System.Drawing.Size(21, 21)
        Me.btnPROVISORIO_FIM.TabIndex = 123
        Me.btnPROVISORIO_FIM.TabStop = False
        Me.btnPROVISORIO_FIM.UseVisualStyleBackColor = False
        '
        'btnPROVISORIO_INICIO
        '
        Me.btnPROVISORIO_INICIO.BackColor = System.Drawing.Color.Transparent
        Me.btnPROVISORIO_INICIO.BackgroundImage = CType(resources.GetObject("btnPROVISORIO_INICIO.BackgroundImage"), System.Drawing.Image)
        Me.btnPROVISORIO_INICIO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPROVISORIO_INICIO.FlatAppearance.BorderSize = 0
        Me.btnPROVISORIO_INICIO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnPROVISORIO_INICIO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPROVISORIO_INICIO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPROVISORIO_INICIO.Location = New System.Drawing.Point(201, 65)
        Me.btnPROVISORIO_INICIO.Name = "btnPROVISORIO_INICIO"
        Me.btnPROVISORIO_INICIO.Size = New System.Drawing.Size(21, 21)
        Me.btnPROVISORIO_INICIO.TabIndex = 122
        Me.btnPROVISORIO_INICIO.TabStop = False
        Me.btnPROVISORIO_INICIO.UseVisualStyleBackColor = False
        '
        'txtPROVISORIO
        '
        Me.txtPROVISORIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPROVISORIO.Location = New System.Drawing.Point(121, 38)
        Me.txtPROVISORIO.MaxLength = 20
        Me.txtPROVISORIO.Name = "txtPROVISORIO"
        Me.txtPROVISORIO.Size = New System.Drawing.Size(129, 21)
        Me.txtPROVISORIO.TabIndex = 0
        Me.txtPROVISORIO.TabStop = False
        '
        'lblPROVISORIO
        '
        Me.lblPROVISORIO.AutoSize = True
        Me.lblPROVISORIO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPROVISORIO.Location = New System.Drawing.Point(19, 46)
        Me.lblPROVISORIO.Name = "lblPROVISORIO"
        Me.lblPROVISORIO.Size = New System.Drawing.Size(82, 13)
        Me.lblPROVISORIO.TabIndex = 90
        Me.lblPROVISORIO.Text = "Nº Provisório"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(19, 100)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(80, 13)
        Me.Label45.TabIndex = 60
        Me.Label45.Text = "Validade Fim"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(19, 73)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(91, 13)
        Me.Label48.TabIndex = 59
        Me.Label48.Text = "Validade Início"
        '
        'mskPROVISORIO_INICIO
        '
        Me.mskPROVISORIO_INICIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskPROVISORIO_INICIO.Location = New System.Drawing.Point(121, 65)
        Me.mskPROVISORIO_INICIO.Mask = "##/##/####"
        Me.mskPROVISORIO_INICIO.Name = "mskPROVISORIO_INICIO"
        Me.mskPROVISORIO_INICIO.Size = New System.Drawing.Size(74, 21)
        Me.mskPROVISORIO_INICIO.TabIndex = 1
        Me.mskPROVISORIO_INICIO.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskPROVISORIO_INICIO.ValidatingType = GetType(Date)
        '
        'mskPROVISORIO_FIM
        '
        Me.mskPROVISORIO_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskPROVISORIO_FIM.Location = New System.Drawing.Point(121, 92)
        Me.mskPROVISORIO_FIM.Mask = "##/##/####"
        Me.mskPROVISORIO_FIM.Name = "mskPROVISORIO_FIM"
        Me.mskPROVISORIO_FIM.Size = New System.Drawing.Size(74, 21)
        Me.mskPROVISORIO_FIM.TabIndex = 2
        Me.mskPROVISORIO_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'btnPROV_FECHAR
        '
        Me.btnPROV_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPROV_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPROV_FECHAR.Location = New System.Drawing.Point(186, 134)
        Me.btnPROV_FECHAR.Name = "btnPROV_FECHAR"
        Me.btnPROV_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnPROV_FECHAR.TabIndex = 4
        Me.btnPROV_FECHAR.Text = "Fechar"
        Me.btnPROV_FECHAR.UseVisualStyleBackColor = True
        '
        'lblPROVISORIO_TITULO
        '
        Me.lblPROVISORIO_TITULO.AutoSize = True
        Me.lblPROVISORIO_TITULO.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPROVISORIO_TITULO.Location = New System.Drawing.Point(5, 5)
        Me.lblPROVISORIO_TITULO.Name = "lblPROVISORIO_TITULO"
        Me.lblPROVISORIO_TITULO.Size = New System.Drawing.Size(81, 16)
        Me.lblPROVISORIO_TITULO.TabIndex = 2
        Me.lblPROVISORIO_TITULO.Text = "Provisório"
        '
        'pnlADICIONAIS
        '
        Me.pnlADICIONAIS.Controls.Add(Me.lblIDADE)
        Me.pnlADICIONAIS.Controls.Add(Me.pnlCONSUMO)
        Me.pnlADICIONAIS.Controls.Add(Me.pnlCOBRANCA)
        Me.pnlADICIONAIS.Controls.Add(Me.lnkCOBRANCA)
        Me.pnlADICIONAIS.Controls.Add(Me.cboEMPRESA)
        Me.pnlADICIONAIS.Controls.Add(Me.Label6)
        Me.pnlADICIONAIS.Controls.Add(Me.cboFILTRO5)
        Me.pnlADICIONAIS.Controls.Add(Me.lblFILTRO5)
        Me.pnlADICIONAIS.Controls.Add(Me.pnlHENRY7X)
        Me.pnlADICIONAIS.Controls.Add(Me.cboFILTRO4)
        Me.pnlADICIONAIS.Controls.Add(Me.cboFILTRO3)
        Me.pnlADICIONAIS.Controls.Add(Me.cboFILTRO2)
        Me.pnlADICIONAIS.Controls.Add(Me.cboFILTRO1)
        Me.pnlADICIONAIS.Controls.Add(Me.lblFILTRO4)
        Me.pnlADICIONAIS.Controls.Add(Me.lblFILTRO3)
        Me.pnlADICIONAIS.Controls.Add(Me.lblFILTRO2)
        Me.pnlADICIONAIS.Controls.Add(Me.lblFILTRO1)
        Me.pnlADICIONAIS.Controls.Add(Me.btnNASCIMENTO)
        Me.pnlADICIONAIS.Controls.Add(Me.btnEXPEDICAO)
        Me.pnlADICIONAIS.Controls.Add(Me.btnPERGUNTAS)
        Me.pnlADICIONAIS.Controls.Add(Me.Label52)
        Me.pnlADICIONAIS.Controls.Add(Me.cboSEXO)
        Me.pnlADICIONAIS.Controls.Add(Me.Label51)
        Me.pnlADICIONAIS.Controls.Add(Me.Label50)
        Me.pnlADICIONAIS.Controls.Add(Me.Label49)
        Me.pnlADICIONAIS.Controls.Add(Me.Label46)
        Me.pnlADICIONAIS.Controls.Add(Me.Label38)
        Me.pnlADICIONAIS.Controls.Add(Me.txtEMPRESA_RAMAL)
        Me.pnlADICIONAIS.Controls.Add(Me.Label35)
        Me.pnlADICIONAIS.Controls.Add(Me.txtNOME_EMPRESA)
        Me.pnlADICIONAIS.Controls.Add(Me.Label36)
        Me.pnlADICIONAIS.Controls.Add(Me.Label37)
        Me.pnlADICIONAIS.Controls.Add(Me.txtEMPRESA_FONE)
        Me.pnlADICIONAIS.Controls.Add(Me.txtCARGO)
        Me.pnlADICIONAIS.Controls.Add(Me.Label34)
        Me.pnlADICIONAIS.Controls.Add(Me.txtCPF)
        Me.pnlADICIONAIS.Controls.Add(Me.cboESTADO_CIVIL)
        Me.pnlADICIONAIS.Controls.Add(Me.Label30)
        Me.pnlADICIONAIS.Controls.Add(Me.txtNACIONALIDADE)
        Me.pnlADICIONAIS.Controls.Add(Me.Label32)
        Me.pnlADICIONAIS.Controls.Add(Me.txtNATURALIDADE)
        Me.pnlADICIONAIS.Controls.Add(Me.Label33)
        Me.pnlADICIONAIS.Controls.Add(Me.Label29)
        Me.pnlADICIONAIS.Controls.Add(Me.mskNASCIMENTO)
        Me.pnlADICIONAIS.Controls.Add(Me.Label28)
        Me.pnlADICIONAIS.Controls.Add(Me.Label27)
        Me.pnlADICIONAIS.Controls.Add(Me.Label26)
        Me.pnlADICIONAIS.Controls.Add(Me.Label25)
        Me.pnlADICIONAIS.Controls.Add(Me.Label24)
        Me.pnlADICIONAIS.Controls.Add(Me.txtCELULAR)
        Me.pnlADICIONAIS.Controls.Add(Me.Label23)
        Me.pnlADICIONAIS.Controls.Add(Me.txtMAE)
        Me.pnlADICIONAIS.Controls.Add(Me.txtSSP)
        Me.pnlADICIONAIS.Controls.Add(Me.mskEXPEDICAO)
        Me.pnlADICIONAIS.Controls.Add(Me.mskCEP)
        Me.pnlADICIONAIS.Controls.Add(Me.Label22)
        Me.pnlADICIONAIS.Controls.Add(Me.btnFECHAR)
        Me.pnlADICIONAIS.Controls.Add(Me.Label18)
        Me.pnlADICIONAIS.Controls.Add(Me.Label19)
        Me.pnlADICIONAIS.Controls.Add(Me.txtRG)
        Me.pnlADICIONAIS.Controls.Add(Me.txtPAI)
        Me.pnlADICIONAIS.Controls.Add(Me.Label20)
        Me.pnlADICIONAIS.Controls.Add(Me.Label21)
        Me.pnlADICIONAIS.Controls.Add(Me.txtESTADO)
        Me.pnlADICIONAIS.Controls.Add(Me.txtEMAIL)
        Me.pnlADICIONAIS.Controls.Add(Me.Label16)
        Me.pnlADICIONAIS.Controls.Add(Me.Label17)
        Me.pnlADICIONAIS.Controls.Add(Me.txtCIDADE)
        Me.pnlADICIONAIS.Controls.Add(Me.txtTELEFONE)
        Me.pnlADICIONAIS.Controls.Add(Me.Label14)
        Me.pnlADICIONAIS.Controls.Add(Me.Label15)
        Me.pnlADICIONAIS.Controls.Add(Me.txtBAIRRO)
        Me.pnlADICIONAIS.Controls.Add(Me.txtENDERECO)
        Me.pnlADICIONAIS.Controls.Add(Me.lnkCONSUMO)
        Me.pnlADICIONAIS.Location = New System.Drawing.Point(851, 33)
        Me.pnlADICIONAIS.Name = "pnlADICIONAIS"
        Me.pnlADICIONAIS.Size = New System.Drawing.Size(713, 527)
        Me.pnlADICIONAIS.TabIndex = 62
        Me.pnlADICIONAIS.Visible = False
        '
        'lblIDADE
        '
        Me.lblIDADE.AutoSize = True
        Me.lblIDADE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIDADE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblIDADE.Location = New System.Drawing.Point(648, 51)
        Me.lblIDADE.Name = "lblIDADE"
        Me.lblIDADE.Size = New System.Drawing.Size(56, 13)
        Me.lblIDADE.TabIndex = 159
        Me.lblIDADE.Text = "<idade>"
        '
        'pnlCONSUMO
        '
        Me.pnlCONSUMO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCONSUMO.Controls.Add(Me.txtSENHA_CONSUMO)
        Me.pnlCONSUMO.Controls.Add(Me.txtREPETIR_SENHA_CONSUMO)
        Me.pnlCONSUMO.Controls.Add(Me.Label56)
        Me.pnlCONSUMO.Controls.Add(Me.Label60)
        Me.pnlCONSUMO.Controls.Add(Me.chkEXIGIR_SENHA_CONSUMO)
        Me.pnlCONSUMO.Controls.Add(Me.Label72)
        Me.pnlCONSUMO.Controls.Add(Me.cmdCC_FECHAR)
        Me.pnlCONSUMO.Location = New System.Drawing.Point(210, 175)
        Me.pnlCONSUMO.Name = "pnlCONSUMO"
        Me.pnlCONSUMO.Size = New System.Drawing.Size(293, 176)
        Me.pnlCONSUMO.TabIndex = 164
        Me.pnlCONSUMO.Visible = False
        '
        'txtSENHA_CONSUMO
        '
        Me.txtSENHA_CONSUMO.Enabled = False
        Me.txtSENHA_CONSUMO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSENHA_CONSUMO.Location = New System.Drawing.Point(106, 76)
        Me.txtSENHA_CONSUMO.MaxLength = 20
        Me.txtSENHA_CONSUMO.Name = "txtSENHA_CONSUMO"
        Me.txtSENHA_CONSUMO.Size = New System.Drawing.Size(155, 21)
        Me.txtSENHA_CONSUMO.TabIndex = 3
        Me.txtSENHA_CONSUMO.UseSystemPasswordChar = True
        '
        'txtREPETIR_SENHA_CONSUMO
        '
        Me.txtREPETIR_SENHA_CONSUMO.Enabled = False
        Me.txtREPETIR_SENHA_CONSUMO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtREPETIR_SENHA_CONSUMO.Location = New System.Drawing.Point(106, 103)
        Me.txtREPETIR_SENHA_CONSUMO.MaxLength = 20
        Me.txtREPETIR_SENHA_CONSUMO.Name = "txtREPETIR_SENHA_CONSUMO"
        Me.txtREPETIR_SENHA_CONSUMO.Size = New System.Drawing.Size(155, 21)
        Me.txtREPETIR_SENHA_CONSUMO.TabIndex = 4
        Me.txtREPETIR_SENHA_CONSUMO.UseSystemPasswordChar = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(14, 109)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(86, 13)
        Me.Label56.TabIndex = 129
        Me.Label56.Text = "Repetir senha"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(14, 84)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(43, 13)
        Me.Label60.TabIndex = 128
        Me.Label60.Text = "Senha"
        '
        'chkEXIGIR_SENHA_CONSUMO
        '
        Me.chkEXIGIR_SENHA_CONSUMO.AutoSize = True
        Me.chkEXIGIR_SENHA_CONSUMO.Location = New System.Drawing.Point(15, 48)
        Me.chkEXIGIR_SENHA_CONSUMO.Name = "chkEXIGIR_SENHA_CONSUMO"
        Me.chkEXIGIR_SENHA_CONSUMO.Size = New System.Drawing.Size(181, 17)
        Me.chkEXIGIR_SENHA_CONSUMO.TabIndex = 2
        Me.chkEXIGIR_SENHA_CONSUMO.TabStop = False
        Me.chkEXIGIR_SENHA_CONSUMO.Text = "Exigir senha para consumo"
        Me.chkEXIGIR_SENHA_CONSUMO.UseVisualStyleBackColor = True
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(12, 13)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(66, 13)
        Me.Label72.TabIndex = 27
        Me.Label72.Text = "Consumo"
        '
        'cmdCC_FECHAR
        '
        Me.cmdCC_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCC_FECHAR.Location = New System.Drawing.Point(194, 141)
        Me.cmdCC_FECHAR.Name = "cmdCC_FECHAR"
        Me.cmdCC_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.cmdCC_FECHAR.TabIndex = 5
        Me.cmdCC_FECHAR.Text = "Fechar"
        Me.cmdCC_FECHAR.UseVisualStyleBackColor = True
        '
        'lnkCOBRANCA
        '
        Me.lnkCOBRANCA.AutoSize = True
        Me.lnkCOBRANCA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCOBRANCA.Location = New System.Drawing.Point(537, 213)
        Me.lnkCOBRANCA.Name = "lnkCOBRANCA"
        Me.lnkCOBRANCA.Size = New System.Drawing.Size(62, 13)
        Me.lnkCOBRANCA.TabIndex = 161
        Me.lnkCOBRANCA.TabStop = True
        Me.lnkCOBRANCA.Text = "Cobrança"
        '
        'cboEMPRESA
        '
        Me.cboEMPRESA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboEMPRESA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboEMPRESA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboEMPRESA.FormattingEnabled = True
        Me.cboEMPRESA.Location = New System.Drawing.Point(540, 181)
        Me.cboEMPRESA.MaxLength = 50
        Me.cboEMPRESA.Name = "cboEMPRESA"
        Me.cboEMPRESA.Size = New System.Drawing.Size(134, 21)
        Me.cboEMPRESA.TabIndex = 23
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(437, 189)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 160
        Me.Label6.Text = "Empresa"
        '
        'cboFILTRO5
        '
        Me.cboFILTRO5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO5.FormattingEnabled = True
        Me.cboFILTRO5.Location = New System.Drawing.Point(539, 366)
        Me.cboFILTRO5.MaxLength = 50
        Me.cboFILTRO5.Name = "cboFILTRO5"
        Me.cboFILTRO5.Size = New System.Drawing.Size(135, 21)
        Me.cboFILTRO5.TabIndex = 156
        '
        'lblFILTRO5
        '
        Me.lblFILTRO5.AutoSize = True
        Me.lblFILTRO5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblFILTRO5.Location = New System.Drawing.Point(438, 375)
        Me.lblFILTRO5.Name = "lblFILTRO5"
        Me.lblFILTRO5.Size = New System.Drawing.Size(35, 13)
        Me.lblFILTRO5.TabIndex = 155
        Me.lblFILTRO5.Text = "Filtro"
        '
        'pnlHENRY7X
        '
        Me.pnlHENRY7X.Controls.Add(Me.Label63)
        Me.pnlHENRY7X.Controls.Add(Me.chk7XRELE3)
        Me.pnlHENRY7X.Controls.Add(Me.chk7XRELE2)
        Me.pnlHENRY7X.Controls.Add(Me.chk7XRELE1)
        Me.pnlHENRY7X.Controls.Add(Me.Label62)
        Me.pnlHENRY7X.Location = New System.Drawing.Point(435, 420)
        Me.pnlHENRY7X.Name = "pnlHENRY7X"
        Me.pnlHENRY7X.Size = New System.Drawing.Size(275, 69)
        Me.pnlHENRY7X.TabIndex = 154
        Me.pnlHENRY7X.Visible = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label63.Location = New System.Drawing.Point(14, 21)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(87, 13)
        Me.Label63.TabIndex = 103
        Me.Label63.Text = "Acionamentos"
        '
        'chk7XRELE3
        '
        Me.chk7XRELE3.AutoSize = True
        Me.chk7XRELE3.Location = New System.Drawing.Point(157, 40)
        Me.chk7XRELE3.Name = "chk7XRELE3"
        Me.chk7XRELE3.Size = New System.Drawing.Size(35, 17)
        Me.chk7XRELE3.TabIndex = 31
        Me.chk7XRELE3.TabStop = False
        Me.chk7XRELE3.Text = "#"
        Me.chk7XRELE3.UseVisualStyleBackColor = True
        '
        'chk7XRELE2
        '
        Me.chk7XRELE2.AutoSize = True
        Me.chk7XRELE2.Location = New System.Drawing.Point(87, 40)
        Me.chk7XRELE2.Name = "chk7XRELE2"
        Me.chk7XRELE2.Size = New System.Drawing.Size(35, 17)
        Me.chk7XRELE2.TabIndex = 30
        Me.chk7XRELE2.TabStop = False
        Me.chk7XRELE2.Text = "#"
        Me.chk7XRELE2.UseVisualStyleBackColor = True
        '
        'chk7XRELE1
        '
        Me.chk7XRELE1.AutoSize = True
        Me.chk7XRELE1.Location = New System.Drawing.Point(17, 40)
        Me.chk7XRELE1.Name = "chk7XRELE1"
        Me.chk7XRELE1.Size = New System.Drawing.Size(35, 17)
        Me.chk7XRELE1.TabIndex = 29
        Me.chk7XRELE1.TabStop = False
        Me.chk7XRELE1.Text = "#"
        Me.chk7XRELE1.UseVisualStyleBackColor = True
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(0, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(163, 13)
        Me.Label62.TabIndex = 28
        Me.Label62.Text = "Configurações Henry 7x"
        '
        'cboFILTRO4
        '
        Me.cboFILTRO4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    End Sub
End Class
