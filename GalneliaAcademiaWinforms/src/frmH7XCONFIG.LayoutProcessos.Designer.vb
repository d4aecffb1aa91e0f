Imports Galnelia.ControlsNet

Partial Class frmH7XCONFIG
    Inherits System.Windows.Forms.Form

#Region "Código gerado pelo Windows Form Designer"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmH7XCONFIG))
        '
        'nudMENSENTRADA
        '
        Me.nudMENSENTRADA.Name = "nudMENSENTRADA"
        Me.nudMENSENTRADA.Size = New System.Drawing.Size(63, 21)
        Me.nudMENSENTRADA.TabIndex = 48
        '
        'cboMENSENTRADA
        '
        Me.cboMENSENTRADA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMENSENTRADA.ForeColor = System.Drawing.Color.DarkBlue
        Me.cboMENSENTRADA.FormattingEnabled = True
        Me.cboMENSENTRADA.Location = New System.Drawing.Point(58, 32)
        Me.cboMENSENTRADA.Name = "cboMENSENTRADA"
        Me.cboMENSENTRADA.Size = New System.Drawing.Size(268, 21)
        Me.cboMENSENTRADA.TabIndex = 47
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label36.Location = New System.Drawing.Point(55, 16)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(37, 13)
        Me.Label36.TabIndex = 46
        Me.Label36.Text = "Estilo"
        '
        'PictureBox21
        '
        Me.PictureBox21.Image = My.Resources.Resources.iDISPLAY
        Me.PictureBox21.Location = New System.Drawing.Point(58, 76)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(380, 146)
        Me.PictureBox21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox21.TabIndex = 43
        Me.PictureBox21.TabStop = False
        '
        'PictureBox17
        '
        Me.PictureBox17.Image = My.Resources.Resources.iENTRADA
        Me.PictureBox17.Location = New System.Drawing.Point(6, 20)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(45, 33)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 2
        Me.PictureBox17.TabStop = False
        '
        'tbpSAIDA
        '
        Me.tbpSAIDA.Controls.Add(Me.txtSAIDALINHA2)
        Me.tbpSAIDA.Controls.Add(Me.txtSAIDALINHA1)
        Me.tbpSAIDA.Controls.Add(Me.Label38)
        Me.tbpSAIDA.Controls.Add(Me.nudMENSSAIDA)
        Me.tbpSAIDA.Controls.Add(Me.cboMENSSAIDA)
        Me.tbpSAIDA.Controls.Add(Me.Label39)
        Me.tbpSAIDA.Controls.Add(Me.PictureBox18)
        Me.tbpSAIDA.Controls.Add(Me.PictureBox19)
        Me.tbpSAIDA.Location = New System.Drawing.Point(4, 22)
        Me.tbpSAIDA.Name = "tbpSAIDA"
        Me.tbpSAIDA.Size = New System.Drawing.Size(605, 242)
        Me.tbpSAIDA.TabIndex = 2
        Me.tbpSAIDA.Text = "Saída"
        Me.tbpSAIDA.UseVisualStyleBackColor = True
        '
        'txtSAIDALINHA2
        '
        Me.txtSAIDALINHA2.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtSAIDALINHA2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSAIDALINHA2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSAIDALINHA2.Location = New System.Drawing.Point(162, 146)
        Me.txtSAIDALINHA2.MaxLength = 16
        Me.txtSAIDALINHA2.Name = "txtSAIDALINHA2"
        Me.txtSAIDALINHA2.Size = New System.Drawing.Size(166, 19)
        Me.txtSAIDALINHA2.TabIndex = 58
        '
        'txtSAIDALINHA1
        '
        Me.txtSAIDALINHA1.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtSAIDALINHA1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSAIDALINHA1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSAIDALINHA1.Location = New System.Drawing.Point(162, 132)
        Me.txtSAIDALINHA1.MaxLength = 16
        Me.txtSAIDALINHA1.Name = "txtSAIDALINHA1"
        Me.txtSAIDALINHA1.Size = New System.Drawing.Size(166, 19)
        Me.txtSAIDALINHA1.TabIndex = 57
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label38.Location = New System.Drawing.Point(344, 16)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(123, 13)
        Me.Label38.TabIndex = 56
        Me.Label38.Text = "Duração (segundos)"
        '
        'nudMENSSAIDA
        '
        Me.nudMENSSAIDA.ForeColor = System.Drawing.Color.DarkBlue
        Me.nudMENSSAIDA.Location = New System.Drawing.Point(347, 32)
        Me.nudMENSSAIDA.Name = "nudMENSSAIDA"
        Me.nudMENSSAIDA.Size = New System.Drawing.Size(63, 21)
        Me.nudMENSSAIDA.TabIndex = 55
        '
        'cboMENSSAIDA
        '
        Me.cboMENSSAIDA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMENSSAIDA.ForeColor = System.Drawing.Color.DarkBlue
        Me.cboMENSSAIDA.FormattingEnabled = True
        Me.cboMENSSAIDA.Location = New System.Drawing.Point(58, 32)
        Me.cboMENSSAIDA.Name = "cboMENSSAIDA"
        Me.cboMENSSAIDA.Size = New System.Drawing.Size(268, 21)
        Me.cboMENSSAIDA.TabIndex = 54
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label39.Location = New System.Drawing.Point(55, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(37, 13)
        Me.Label39.TabIndex = 53
        Me.Label39.Text = "Estilo"
        '
        'PictureBox18
        '
        Me.PictureBox18.Image = My.Resources.Resources.iDISPLAY
        Me.PictureBox18.Location = New System.Drawing.Point(58, 76)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(380, 146)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox18.TabIndex = 51
        Me.PictureBox18.TabStop = False
        '
        'PictureBox19
        '
        Me.PictureBox19.Image = My.Resources.Resources.iSAIDA
        Me.PictureBox19.Location = New System.Drawing.Point(6, 20)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(45, 33)
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox19.TabIndex = 50
        Me.PictureBox19.TabStop = False
        '
        'tbpPROCESSOS
        '
        Me.tbpPROCESSOS.Controls.Add(Me.cboPROC_PORTA_FORCADA)
        Me.tbpPROCESSOS.Controls.Add(Me.Label49)
        Me.tbpPROCESSOS.Controls.Add(Me.cboPROC_BOTOEIRA)
        Me.tbpPROCESSOS.Controls.Add(Me.Label43)
        Me.tbpPROCESSOS.Controls.Add(Me.cboPROC_PORTA_ARROMBADA)
        Me.tbpPROCESSOS.Controls.Add(Me.Label42)
        Me.tbpPROCESSOS.Controls.Add(Me.cboPROC_PORTA_ABERTA)
        Me.tbpPROCESSOS.Controls.Add(Me.Label6)
        Me.tbpPROCESSOS.Controls.Add(Me.PictureBox6)
        Me.tbpPROCESSOS.Controls.Add(Me.Label37)
        Me.tbpPROCESSOS.Location = New System.Drawing.Point(4, 22)
        Me.tbpPROCESSOS.Name = "tbpPROCESSOS"
        Me.tbpPROCESSOS.Size = New System.Drawing.Size(675, 447)
        Me.tbpPROCESSOS.TabIndex = 7
        Me.tbpPROCESSOS.Text = "Processos"
        Me.tbpPROCESSOS.UseVisualStyleBackColor = True
        '
        'cboPROC_PORTA_FORCADA
        '
        Me.cboPROC_PORTA_FORCADA.ForeColor = System.Drawing.Color.DarkRed
        Me.cboPROC_PORTA_FORCADA.FormattingEnabled = True
        Me.cboPROC_PORTA_FORCADA.Location = New System.Drawing.Point(47, 217)
        Me.cboPROC_PORTA_FORCADA.Name = "cboPROC_PORTA_FORCADA"
        Me.cboPROC_PORTA_FORCADA.Size = New System.Drawing.Size(278, 21)
        Me.cboPROC_PORTA_FORCADA.TabIndex = 47
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.DarkRed
        Me.Label49.Location = New System.Drawing.Point(44, 201)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(156, 13)
        Me.Label49.TabIndex = 48
        Me.Label49.Text = "Em caso de Porta Forçada"
        '
        'cboPROC_BOTOEIRA
        '
        Me.cboPROC_BOTOEIRA.ForeColor = System.Drawing.Color.DarkRed
        Me.cboPROC_BOTOEIRA.FormattingEnabled = True
        Me.cboPROC_BOTOEIRA.Location = New System.Drawing.Point(47, 286)
        Me.cboPROC_BOTOEIRA.Name = "cboPROC_BOTOEIRA"
        Me.cboPROC_BOTOEIRA.Size = New System.Drawing.Size(278, 21)
        Me.cboPROC_BOTOEIRA.TabIndex = 45
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.DarkRed
        Me.Label43.Location = New System.Drawing.Point(44, 270)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(198, 13)
        Me.Label43.TabIndex = 46
        Me.Label43.Text = "Em caso de Botoeira Pressionada"
        '
        'cboPROC_PORTA_ARROMBADA
        '
        Me.cboPROC_PORTA_ARROMBADA.ForeColor = System.Drawing.Color.DarkRed
        Me.cboPROC_PORTA_ARROMBADA.FormattingEnabled = True
        Me.cboPROC_PORTA_ARROMBADA.Location = New System.Drawing.Point(47, 148)
        Me.cboPROC_PORTA_ARROMBADA.Name = "cboPROC_PORTA_ARROMBADA"
        Me.cboPROC_PORTA_ARROMBADA.Size = New System.Drawing.Size(278, 21)
        Me.cboPROC_PORTA_ARROMBADA.TabIndex = 43
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.DarkRed
        Me.Label42.Location = New System.Drawing.Point(44, 132)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(175, 13)
        Me.Label42.TabIndex = 44
        Me.Label42.Text = "Em caso de Porta Arrombada"
        '
        'cboPROC_PORTA_ABERTA
        '
        Me.cboPROC_PORTA_ABERTA.ForeColor = System.Drawing.Color.DarkRed
        Me.cboPROC_PORTA_ABERTA.FormattingEnabled = True
        Me.cboPROC_PORTA_ABERTA.Location = New System.Drawing.Point(47, 79)
        Me.cboPROC_PORTA_ABERTA.Name = "cboPROC_PORTA_ABERTA"
        Me.cboPROC_PORTA_ABERTA.Size = New System.Drawing.Size(278, 21)
        Me.cboPROC_PORTA_ABERTA.TabIndex = 39
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.DarkRed
        Me.Label6.Location = New System.Drawing.Point(44, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(149, 13)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "Em caso de Porta Aberta"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.iPROCESSO
        Me.PictureBox6.Location = New System.Drawing.Point(6, 16)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 41
        Me.PictureBox6.TabStop = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DarkRed
        Me.Label37.Location = New System.Drawing.Point(44, 30)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(91, 18)
        Me.Label37.TabIndex = 40
        Me.Label37.Text = "Processos"
        '
        'tbpCONTROLADORAS
        '
        Me.tbpCONTROLADORAS.Controls.Add(Me.pnlRECEBER_CONTROLADORAS)
        Me.tbpCONTROLADORAS.Controls.Add(Me.dgvGRADE_CONTROLADORAS)
        Me.tbpCONTROLADORAS.Controls.Add(Me.PictureBox22)
        Me.tbpCONTROLADORAS.Controls.Add(Me.Label44)
        Me.tbpCONTROLADORAS.Location = New System.Drawing.Point(4, 22)
        Me.tbpCONTROLADORAS.Name = "tbpCONTROLADORAS"
        Me.tbpCONTROLADORAS.Size = New System.Drawing.Size(675, 447)
        Me.tbpCONTROLADORAS.TabIndex = 8
        Me.tbpCONTROLADORAS.Text = "Controladoras"
        Me.tbpCONTROLADORAS.UseVisualStyleBackColor = True
        '
        'pnlRECEBER_CONTROLADORAS
        '
        Me.pnlRECEBER_CONTROLADORAS.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlRECEBER_CONTROLADORAS.Controls.Add(Me.PictureBox23)
        Me.pnlRECEBER_CONTROLADORAS.Controls.Add(Me.Label50)
        Me.pnlRECEBER_CONTROLADORAS.Location = New System.Drawing.Point(135, 169)
        Me.pnlRECEBER_CONTROLADORAS.Name = "pnlRECEBER_CONTROLADORAS"
        Me.pnlRECEBER_CONTROLADORAS.Size = New System.Drawing.Size(413, 53)
        Me.pnlRECEBER_CONTROLADORAS.TabIndex = 77
        '
        'PictureBox23
        '
        Me.PictureBox23.Image = My.Resources.Resources.receber
        Me.PictureBox23.Location = New System.Drawing.Point(7, 9)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox23.TabIndex = 14
        Me.PictureBox23.TabStop = False
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(45, 12)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(348, 29)
        Me.Label50.TabIndex = 12
        Me.Label50.Text = "Para visualizar as controladoras conectadas, clique em 'Receber'"
        '
        'dgvGRADE_CONTROLADORAS
        '
        Me.dgvGRADE_CONTROLADORAS.AllowUserToAddRows = False
        Me.dgvGRADE_CONTROLADORAS.AllowUserToDeleteRows = False
        Me.dgvGRADE_CONTROLADORAS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGRADE_CONTROLADORAS.BackgroundColor = System.Drawing.Color.White
        Me.dgvGRADE_CONTROLADORAS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGRADE_CONTROLADORAS.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle60.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle60.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle60.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle60.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle60.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle60.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGRADE_CONTROLADORAS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle60
        Me.dgvGRADE_CONTROLADORAS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGRADE_CONTROLADORAS.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle61.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle61.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle61.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle61.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle61.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle61.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGRADE_CONTROLADORAS.DefaultCellStyle = DataGridViewCellStyle61
        Me.dgvGRADE_CONTROLADORAS.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvGRADE_CONTROLADORAS.Location = New System.Drawing.Point(47, 66)
        Me.dgvGRADE_CONTROLADORAS.Name = "dgvGRADE_CONTROLADORAS"
        Me.dgvGRADE_CONTROLADORAS.ReadOnly = True
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle62.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle62.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle62.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle62.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle62.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle62.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGRADE_CONTROLADORAS.RowHeadersDefaultCellStyle = DataGridViewCellStyle62
        Me.dgvGRADE_CONTROLADORAS.RowHeadersVisible = False
        DataGridViewCellStyle63.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADE_CONTROLADORAS.RowsDefaultCellStyle = DataGridViewCellStyle63
        Me.dgvGRADE_CONTROLADORAS.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvGRADE_CONTROLADORAS.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADE_CONTROLADORAS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRADE_CONTROLADORAS.Size = New System.Drawing.Size(587, 364)
        Me.dgvGRADE_CONTROLADORAS.TabIndex = 44
        '
        'PictureBox22
        '
        Me.PictureBox22.Image = My.Resources.Resources.iCONTROLADORA
        Me.PictureBox22.Location = New System.Drawing.Point(6, 16)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox22.TabIndex = 43
        Me.PictureBox22.TabStop = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(44, 30)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(293, 18)
        Me.Label44.TabIndex = 42
        Me.Label44.Text = "Lista de Controladoras Conectadas"
        '
        'btnRECEBER
        '
        Me.btnRECEBER.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRECEBER.FlatAppearance.BorderSize = 0
        Me.btnRECEBER.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnRECEBER.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnRECEBER.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRECEBER.Image = My.Resources.Resources.receber
        Me.btnRECEBER.Location = New System.Drawing.Point(587, 11)
        Me.btnRECEBER.Name = "btnRECEBER"
        Me.btnRECEBER.Size = New System.Drawing.Size(104, 32)
        Me.btnRECEBER.TabIndex = 1
        Me.btnRECEBER.TabStop = False
        Me.btnRECEBER.Text = "Receber"
        Me.btnRECEBER.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRECEBER.UseVisualStyleBackColor = True
        '
        'btnENVIAR
        '
        Me.btnENVIAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnENVIAR.FlatAppearance.BorderSize = 0
        Me.btnENVIAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnENVIAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnENVIAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnENVIAR.Image = My.Resources.Resources.enviar
        Me.btnENVIAR.Location = New System.Drawing.Point(477, 11)
        Me.btnENVIAR.Name = "btnENVIAR"
        Me.btnENVIAR.Size = New System.Drawing.Size(104, 32)
        Me.btnENVIAR.TabIndex = 2
        Me.btnENVIAR.TabStop = False
        Me.btnENVIAR.Text = "Enviar"
        Me.btnENVIAR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnENVIAR.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(50, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(260, 18)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Configurações do Equipamento"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.iEQUIPS
        Me.PictureBox2.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(110, 554)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 5
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(20, 554)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 3
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label2.Location = New System.Drawing.Point(75, 526)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(258, 13)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "Itens em azul, funcionam apenas em offline"
        '
        'pnlPROCESSANDO
        '
        Me.pnlPROCESSANDO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlPROCESSANDO.Controls.Add(Me.cmdCANCELAR)
        Me.pnlPROCESSANDO.Controls.Add(Me.prbPROC)
        Me.pnlPROCESSANDO.Controls.Add(Me.lblPROC_AVISO)
        Me.pnlPROCESSANDO.Location = New System.Drawing.Point(367, 575)
        Me.pnlPROCESSANDO.Name = "pnlPROCESSANDO"
        Me.pnlPROCESSANDO.Size = New System.Drawing.Size(305, 112)
        Me.pnlPROCESSANDO.TabIndex = 77
        Me.pnlPROCESSANDO.Visible = False
        '
        'cmdCANCELAR
        '
        Me.cmdCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCANCELAR.Location = New System.Drawing.Point(110, 78)
        Me.cmdCANCELAR.Name = "cmdCANCELAR"
        Me.cmdCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.cmdCANCELAR.TabIndex = 14
        Me.cmdCANCELAR.Text = "Cancelar"
        Me.cmdCANCELAR.UseVisualStyleBackColor = True
        '
        'prbPROC
        '
        Me.prbPROC.Location = New System.Drawing.Point(30, 48)
        Me.prbPROC.MarqueeAnimationSpeed = 50
        Me.prbPROC.Name = "prbPROC"
        Me.prbPROC.Size = New System.Drawing.Size(245, 16)
        Me.prbPROC.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.prbPROC.TabIndex = 13
        '
        'lblPROC_AVISO
        '
        Me.lblPROC_AVISO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPROC_AVISO.Location = New System.Drawing.Point(3, 15)
        Me.lblPROC_AVISO.Name = "lblPROC_AVISO"
        Me.lblPROC_AVISO.Size = New System.Drawing.Size(299, 22)
        Me.lblPROC_AVISO.TabIndex = 12
        Me.lblPROC_AVISO.Text = "Enviando dados"
        Me.lblPROC_AVISO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdABRIR
        '
        Me.cmdABRIR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdABRIR.FlatAppearance.BorderSize = 0
        Me.cmdABRIR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cmdABRIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cmdABRIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdABRIR.Image = My.Resources.Resources.abrir
        Me.cmdABRIR.Location = New System.Drawing.Point(367, 11)
        Me.cmdABRIR.Name = "cmdABRIR"
        Me.cmdABRIR.Size = New System.Drawing.Size(104, 32)
        Me.cmdABRIR.TabIndex = 78
        Me.cmdABRIR.TabStop = False
        Me.cmdABRIR.Text = "Abrir"
        Me.cmdABRIR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdABRIR.UseVisualStyleBackColor = True
        '
        'pnlCOPIAR_ABRIR
        '
        Me.pnlCOPIAR_ABRIR.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.btnCOPIAR_OK)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.btnCOPIAR_CANC)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.Label10)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.cboEQUIPAMENTO)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.Label5)
        Me.pnlCOPIAR_ABRIR.Location = New System.Drawing.Point(697, 35)
        Me.pnlCOPIAR_ABRIR.Name = "pnlCOPIAR_ABRIR"
        Me.pnlCOPIAR_ABRIR.Size = New System.Drawing.Size(325, 127)
        Me.pnlCOPIAR_ABRIR.TabIndex = 79
        Me.pnlCOPIAR_ABRIR.Visible = False
        '
        'btnCOPIAR_OK
        '
        Me.btnCOPIAR_OK.Location = New System.Drawing.Point(136, 93)
        Me.btnCOPIAR_OK.Name = "btnCOPIAR_OK"
        Me.btnCOPIAR_OK.Size = New System.Drawing.Size(84, 20)
        Me.btnCOPIAR_OK.TabIndex = 16
        Me.btnCOPIAR_OK.Text = "OK"
        Me.btnCOPIAR_OK.UseVisualStyleBackColor = True
        '
        'btnCOPIAR_CANC
        '
        Me.btnCOPIAR_CANC.Location = New System.Drawing.Point(226, 93)
        Me.btnCOPIAR_CANC.Name = "btnCOPIAR_CANC"
        Me.btnCOPIAR_CANC.Size = New System.Drawing.Size(84, 20)
        Me.btnCOPIAR_CANC.TabIndex = 15
        Me.btnCOPIAR_CANC.Text = "Cancelar"
        Me.btnCOPIAR_CANC.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(22, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Equipamento"
        '
        'cboEQUIPAMENTO
        '
        Me.cboEQUIPAMENTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEQUIPAMENTO.FormattingEnabled = True
        Me.cboEQUIPAMENTO.Location = New System.Drawing.Point(23, 56)
        Me.cboEQUIPAMENTO.Name = "cboEQUIPAMENTO"
        Me.cboEQUIPAMENTO.Size = New System.Drawing.Size(266, 21)
        Me.cboEQUIPAMENTO.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(299, 22)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Abrir configurações de outro equipamento"
        '
        'pnlFORMAT_MSG
        '
        Me.pnlFORMAT_MSG.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlFORMAT_MSG.Controls.Add(Me.Label41)
        Me.pnlFORMAT_MSG.Controls.Add(Me.txtFORMAT_MSG)
        Me.pnlFORMAT_MSG.Controls.Add(Me.cmdFORMAT_OK)
        Me.pnlFORMAT_MSG.Location = New System.Drawing.Point(20, 568)
        Me.pnlFORMAT_MSG.Name = "pnlFORMAT_MSG"
        Me.pnlFORMAT_MSG.Size = New System.Drawing.Size(305, 213)
        Me.pnlFORMAT_MSG.TabIndex = 80
        Me.pnlFORMAT_MSG.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(10, 7)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(170, 13)
        Me.Label41.TabIndex = 13
        Me.Label41.Text = "Formatação do equipamento"
        '
        'txtFORMAT_MSG
        '
        Me.txtFORMAT_MSG.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFORMAT_MSG.BackColor = System.Drawing.Color.White
        Me.txtFORMAT_MSG.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtFORMAT_MSG.Location = New System.Drawing.Point(13, 24)
        Me.txtFORMAT_MSG.Multiline = True
        Me.txtFORMAT_MSG.Name = "txtFORMAT_MSG"
        Me.txtFORMAT_MSG.ReadOnly = True
        Me.txtFORMAT_MSG.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFORMAT_MSG.Size = New System.Drawing.Size(277, 153)
        Me.txtFORMAT_MSG.TabIndex = 9
        '
        'cmdFORMAT_OK
        '
        Me.cmdFORMAT_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdFORMAT_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFORMAT_OK.Location = New System.Drawing.Point(206, 183)
        Me.cmdFORMAT_OK.Name = "cmdFORMAT_OK"
        Me.cmdFORMAT_OK.Size = New System.Drawing.Size(84, 20)
        Me.cmdFORMAT_OK.TabIndex = 8
        Me.cmdFORMAT_OK.Text = "OK"
        Me.cmdFORMAT_OK.UseVisualStyleBackColor = True
        '
        'lblVERSAO
        '
        Me.lblVERSAO.Location = New System.Drawing.Point(371, 554)
        Me.lblVERSAO.Name = "lblVERSAO"
        Me.lblVERSAO.Size = New System.Drawing.Size(324, 21)
        Me.lblVERSAO.TabIndex = 81
        Me.lblVERSAO.Text = "_"
        Me.lblVERSAO.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.ForeColor = System.Drawing.Color.DarkRed
        Me.Label68.Location = New System.Drawing.Point(346, 526)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(288, 13)
        Me.Label68.TabIndex = 82
        Me.Label68.Text = "Itens em vermelho, funcionam apenas em online"
        '
        'frmH7XCONFIG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(702, 589)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.lblVERSAO)
        Me.Controls.Add(Me.pnlCOPIAR_ABRIR)
        Me.Controls.Add(Me.pnlPROCESSANDO)
        Me.Controls.Add(Me.pnlFORMAT_MSG)
        Me.Controls.Add(Me.cmdABRIR)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnENVIAR)
        Me.Controls.Add(Me.btnRECEBER)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.tbcGERAL)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmH7XCONFIG"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurações do Equipamento"
        Me.tbcGERAL.ResumeLayout(False)
        Me.tbpPERIFERICOS.ResumeLayout(False)
        Me.tbpPERIFERICOS.PerformLayout()
        Me.pnlSINCRO_GPRS.ResumeLayout(False)
        Me.pnlSINCRO_GPRS.PerformLayout()
        CType(Me.imgSINCRO_GPRS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHIBERNACAO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcSENSORES.ResumeLayout(False)
        Me.tbpSENSOR1.ResumeLayout(False)
        Me.tbpSENSOR1.PerformLayout()
        Me.tbpSENSOR2.ResumeLayout(False)
        Me.tbpSENSOR2.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcRELE.ResumeLayout(False)
        Me.tbpRELE1.ResumeLayout(False)
        Me.tbpRELE1.PerformLayout()
        CType(Me.nudTEMPOR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpRELE2.ResumeLayout(False)
        Me.tbpRELE2.PerformLayout()
        CType(Me.nudTEMPOR2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpRELE3.ResumeLayout(False)
        Me.tbpRELE3.PerformLayout()
        CType(Me.nudTEMPOR3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpRELE4.ResumeLayout(False)
        Me.tbpRELE4.PerformLayout()
        CType(Me.nudTEMPOR4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpRELE5.ResumeLayout(False)
        Me.tbpRELE5.PerformLayout()
        CType(Me.nudTEMPOR5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpACESSO.ResumeLayout(False)
        Me.tbpACESSO.PerformLayout()
        CType(Me.nudREVISTA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudANTIPASS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpAVANCADO.ResumeLayout(False)
        Me.tbpAVANCADO.PerformLayout()
        Me.tbcDIVERSAS.ResumeLayout(False)
        Me.tbpDIV_DIVERSAS.ResumeLayout(False)
        Me.tbpDIV_DIVERSAS.PerformLayout()
        Me.tbpDIV_BIOMETRIA.ResumeLayout(False)
        Me.tbpDIV_BIOMETRIA.PerformLayout()
        Me.tbpDIV_ONLINE.ResumeLayout(False)
        Me.tbpDIV_ONLINE.PerformLayout()
        CType(Me.nudLATENCIA_OFFLINE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTIMEOUT_PROCESSAMENTO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpDIV_GPRS.ResumeLayout(False)
        Me.tbpDIV_GPRS.PerformLayout()
        CType(Me.nudGPRS_TIMEOUT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlREGISTROSOFF.ResumeLayout(False)
        Me.pnlREGISTROSOFF.PerformLayout()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDIGITOS.ResumeLayout(False)
        Me.pnlDIGITOS.PerformLayout()
        Me.tbpBIOMETRIA.ResumeLayout(False)
        Me.tbpBIOMETRIA.PerformLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkSENSIBILIDADE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkQUALIDADE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkRAPIDO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkSEGURANCA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpFORMATACAO.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcFORMATACAO.ResumeLayout(False)
        Me.tbpFUNCOES.ResumeLayout(False)
        Me.tbpFUNCOES.PerformLayout()
        CType(Me.nudFUNCOES, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpFERIADOS.ResumeLayout(False)
        Me.tbpFERIADOS.PerformLayout()
        CType(Me.nudFERIADOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpACIONAMENTOS.ResumeLayout(False)
        Me.tbpACIONAMENTOS.PerformLayout()
        CType(Me.nudACIONAMENTOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpLISTA.ResumeLayout(False)
        Me.tbpLISTA.PerformLayout()
        CType(Me.nudCOLABORADORES, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpHORARIOS.ResumeLayout(False)
        Me.tbpHORARIOS.PerformLayout()
        CType(Me.nudESCALAS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDURACAO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPERHOR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHORARIOS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPERIODOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpMSGESPECIFICA.ResumeLayout(False)
        Me.tbpMSGESPECIFICA.PerformLayout()
        CType(Me.nudUSUMENS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMENSAGENS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpMENSAGENS.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tbpPADRAO.ResumeLayout(False)
        Me.tbpPADRAO.PerformLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpENTRADA.ResumeLayout(False)
        Me.tbpENTRADA.PerformLayout()
        CType(Me.nudMENSENTRADA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpSAIDA.ResumeLayout(False)
        Me.tbpSAIDA.PerformLayout()
        CType(Me.nudMENSSAIDA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpPROCESSOS.ResumeLayout(False)
        Me.tbpPROCESSOS.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpCONTROLADORAS.ResumeLayout(False)
        Me.tbpCONTROLADORAS.PerformLayout()
        Me.pnlRECEBER_CONTROLADORAS.ResumeLayout(False)
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGRADE_CONTROLADORAS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPROCESSANDO.ResumeLayout(False)
        Me.pnlCOPIAR_ABRIR.ResumeLayout(False)
        Me.pnlCOPIAR_ABRIR.PerformLayout()
        Me.pnlFORMAT_MSG.ResumeLayout(False)
        Me.pnlFORMAT_MSG.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
