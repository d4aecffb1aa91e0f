Partial Class frmCONFIG_COMMBOX
    Inherits System.Windows.Forms.Form

    'NOTA: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.btn30.UseVisualStyleBackColor = False
        Me.btn29.BackColor = System.Drawing.Color.Transparent
        Me.btn29.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn29.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn29.FlatAppearance.BorderSize = 0
        Me.btn29.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn29.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn29.Location = New System.Drawing.Point(281, 92)
        Me.btn29.Name = "btn29"
        Me.btn29.Size = New System.Drawing.Size(21, 21)
        Me.btn29.TabIndex = 148
        Me.btn29.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn29, "Atalho para inclusão de um novo processo")
        Me.btn29.UseVisualStyleBackColor = False
        Me.btn32.BackColor = System.Drawing.Color.Transparent
        Me.btn32.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn32.FlatAppearance.BorderSize = 0
        Me.btn32.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn32.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn32.Location = New System.Drawing.Point(281, 144)
        Me.btn32.Name = "btn32"
        Me.btn32.Size = New System.Drawing.Size(21, 21)
        Me.btn32.TabIndex = 149
        Me.btn32.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn32, "Atalho para inclusão de um novo processo")
        Me.btn32.UseVisualStyleBackColor = False
        Me.btn31.BackColor = System.Drawing.Color.Transparent
        Me.btn31.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn31.FlatAppearance.BorderSize = 0
        Me.btn31.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn31.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn31.Location = New System.Drawing.Point(281, 92)
        Me.btn31.Name = "btn31"
        Me.btn31.Size = New System.Drawing.Size(21, 21)
        Me.btn31.TabIndex = 148
        Me.btn31.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn31, "Atalho para inclusão de um novo processo")
        Me.btn31.UseVisualStyleBackColor = False
        Me.btn34.BackColor = System.Drawing.Color.Transparent
        Me.btn34.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn34.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn34.FlatAppearance.BorderSize = 0
        Me.btn34.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn34.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn34.Location = New System.Drawing.Point(281, 144)
        Me.btn34.Name = "btn34"
        Me.btn34.Size = New System.Drawing.Size(21, 21)
        Me.btn34.TabIndex = 149
        Me.btn34.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn34, "Atalho para inclusão de um novo processo")
        Me.btn34.UseVisualStyleBackColor = False
        Me.btn33.BackColor = System.Drawing.Color.Transparent
        Me.btn33.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn33.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn33.FlatAppearance.BorderSize = 0
        Me.btn33.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn33.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn33.Location = New System.Drawing.Point(281, 92)
        Me.btn33.Name = "btn33"
        Me.btn33.Size = New System.Drawing.Size(21, 21)
        Me.btn33.TabIndex = 148
        Me.btn33.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn33, "Atalho para inclusão de um novo processo")
        Me.btn33.UseVisualStyleBackColor = False
        Me.btn36.BackColor = System.Drawing.Color.Transparent
        Me.btn36.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn36.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn36.FlatAppearance.BorderSize = 0
        Me.btn36.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn36.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn36.Location = New System.Drawing.Point(281, 144)
        Me.btn36.Name = "btn36"
        Me.btn36.Size = New System.Drawing.Size(21, 21)
        Me.btn36.TabIndex = 149
        Me.btn36.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn36, "Atalho para inclusão de um novo processo")
        Me.btn36.UseVisualStyleBackColor = False
        Me.btn35.BackColor = System.Drawing.Color.Transparent
        Me.btn35.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn35.FlatAppearance.BorderSize = 0
        Me.btn35.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn35.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn35.Location = New System.Drawing.Point(281, 92)
        Me.btn35.Name = "btn35"
        Me.btn35.Size = New System.Drawing.Size(21, 21)
        Me.btn35.TabIndex = 148
        Me.btn35.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn35, "Atalho para inclusão de um novo processo")
        Me.btn35.UseVisualStyleBackColor = False
        Me.btn38.BackColor = System.Drawing.Color.Transparent
        Me.btn38.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn38.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn38.FlatAppearance.BorderSize = 0
        Me.btn38.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn38.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn38.Location = New System.Drawing.Point(281, 144)
        Me.btn38.Name = "btn38"
        Me.btn38.Size = New System.Drawing.Size(21, 21)
        Me.btn38.TabIndex = 149
        Me.btn38.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn38, "Atalho para inclusão de um novo processo")
        Me.btn38.UseVisualStyleBackColor = False
        Me.btn37.BackColor = System.Drawing.Color.Transparent
        Me.btn37.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn37.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn37.FlatAppearance.BorderSize = 0
        Me.btn37.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn37.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn37.Location = New System.Drawing.Point(281, 92)
        Me.btn37.Name = "btn37"
        Me.btn37.Size = New System.Drawing.Size(21, 21)
        Me.btn37.TabIndex = 148
        Me.btn37.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn37, "Atalho para inclusão de um novo processo")
        Me.btn37.UseVisualStyleBackColor = False
        Me.btn40.BackColor = System.Drawing.Color.Transparent
        Me.btn40.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn40.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn40.FlatAppearance.BorderSize = 0
        Me.btn40.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn40.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn40.Location = New System.Drawing.Point(281, 144)
        Me.btn40.Name = "btn40"
        Me.btn40.Size = New System.Drawing.Size(21, 21)
        Me.btn40.TabIndex = 149
        Me.btn40.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn40, "Atalho para inclusão de um novo processo")
        Me.btn40.UseVisualStyleBackColor = False
        Me.btn39.BackColor = System.Drawing.Color.Transparent
        Me.btn39.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn39.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn39.FlatAppearance.BorderSize = 0
        Me.btn39.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn39.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn39.Location = New System.Drawing.Point(281, 92)
        Me.btn39.Name = "btn39"
        Me.btn39.Size = New System.Drawing.Size(21, 21)
        Me.btn39.TabIndex = 148
        Me.btn39.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn39, "Atalho para inclusão de um novo processo")
        Me.btn39.UseVisualStyleBackColor = False
        Me.btn42.BackColor = System.Drawing.Color.Transparent
        Me.btn42.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn42.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn42.FlatAppearance.BorderSize = 0
        Me.btn42.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn42.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn42.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn42.Location = New System.Drawing.Point(281, 144)
        Me.btn42.Name = "btn42"
        Me.btn42.Size = New System.Drawing.Size(21, 21)
        Me.btn42.TabIndex = 149
        Me.btn42.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn42, "Atalho para inclusão de um novo processo")
        Me.btn42.UseVisualStyleBackColor = False
        Me.btn41.BackColor = System.Drawing.Color.Transparent
        Me.btn41.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn41.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn41.FlatAppearance.BorderSize = 0
        Me.btn41.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn41.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn41.Location = New System.Drawing.Point(281, 92)
        Me.btn41.Name = "btn41"
        Me.btn41.Size = New System.Drawing.Size(21, 21)
        Me.btn41.TabIndex = 148
        Me.btn41.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn41, "Atalho para inclusão de um novo processo")
        Me.btn41.UseVisualStyleBackColor = False
        Me.btn44.BackColor = System.Drawing.Color.Transparent
        Me.btn44.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn44.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn44.FlatAppearance.BorderSize = 0
        Me.btn44.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn44.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn44.Location = New System.Drawing.Point(281, 144)
        Me.btn44.Name = "btn44"
        Me.btn44.Size = New System.Drawing.Size(21, 21)
        Me.btn44.TabIndex = 149
        Me.btn44.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn44, "Atalho para inclusão de um novo processo")
        Me.btn44.UseVisualStyleBackColor = False
        Me.btn43.BackColor = System.Drawing.Color.Transparent
        Me.btn43.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn43.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn43.FlatAppearance.BorderSize = 0
        Me.btn43.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn43.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn43.Location = New System.Drawing.Point(281, 92)
        Me.btn43.Name = "btn43"
        Me.btn43.Size = New System.Drawing.Size(21, 21)
        Me.btn43.TabIndex = 148
        Me.btn43.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn43, "Atalho para inclusão de um novo processo")
        Me.btn43.UseVisualStyleBackColor = False
        Me.btn46.BackColor = System.Drawing.Color.Transparent
        Me.btn46.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn46.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn46.FlatAppearance.BorderSize = 0
        Me.btn46.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn46.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn46.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn46.Location = New System.Drawing.Point(281, 144)
        Me.btn46.Name = "btn46"
        Me.btn46.Size = New System.Drawing.Size(21, 21)
        Me.btn46.TabIndex = 149
        Me.btn46.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn46, "Atalho para inclusão de um novo processo")
        Me.btn46.UseVisualStyleBackColor = False
        Me.btn45.BackColor = System.Drawing.Color.Transparent
        Me.btn45.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn45.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn45.FlatAppearance.BorderSize = 0
        Me.btn45.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn45.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn45.Location = New System.Drawing.Point(281, 92)
        Me.btn45.Name = "btn45"
        Me.btn45.Size = New System.Drawing.Size(21, 21)
        Me.btn45.TabIndex = 148
        Me.btn45.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn45, "Atalho para inclusão de um novo processo")
        Me.btn45.UseVisualStyleBackColor = False
        Me.btn48.BackColor = System.Drawing.Color.Transparent
        Me.btn48.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn48.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn48.FlatAppearance.BorderSize = 0
        Me.btn48.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn48.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn48.Location = New System.Drawing.Point(281, 144)
        Me.btn48.Name = "btn48"
        Me.btn48.Size = New System.Drawing.Size(21, 21)
        Me.btn48.TabIndex = 149
        Me.btn48.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn48, "Atalho para inclusão de um novo processo")
        Me.btn48.UseVisualStyleBackColor = False
        Me.btn47.BackColor = System.Drawing.Color.Transparent
        Me.btn47.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn47.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn47.FlatAppearance.BorderSize = 0
        Me.btn47.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn47.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn47.Location = New System.Drawing.Point(281, 92)
        Me.btn47.Name = "btn47"
        Me.btn47.Size = New System.Drawing.Size(21, 21)
        Me.btn47.TabIndex = 148
        Me.btn47.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn47, "Atalho para inclusão de um novo processo")
        Me.btn47.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btn02)
        Me.TabPage2.Controls.Add(Me.btn01)
        Me.TabPage2.Controls.Add(Me.cmb02)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.cmb01)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.cboESTADO01)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(390, 203)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "Sensor 1"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cmb02
        '
        Me.cmb02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb02.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb02.FormattingEnabled = True
        Me.cmb02.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb02.Location = New System.Drawing.Point(20, 144)
        Me.cmb02.Name = "cmb02"
        Me.cmb02.Size = New System.Drawing.Size(255, 21)
        Me.cmb02.TabIndex = 22
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(17, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(283, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Processo quando estado mudar para desativado"
        '
        'cmb01
        '
        Me.cmb01.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb01.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb01.FormattingEnabled = True
        Me.cmb01.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb01.Location = New System.Drawing.Point(20, 92)
        Me.cmb01.Name = "cmb01"
        Me.cmb01.Size = New System.Drawing.Size(255, 21)
        Me.cmb01.TabIndex = 20
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(17, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(263, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Processo quando estado mudar para ativado"
        '
        'cboESTADO01
        '
        Me.cboESTADO01.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO01.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboESTADO01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO01.FormattingEnabled = True
        Me.cboESTADO01.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboESTADO01.Location = New System.Drawing.Point(20, 40)
        Me.cboESTADO01.Name = "cboESTADO01"
        Me.cboESTADO01.Size = New System.Drawing.Size(126, 21)
        Me.cboESTADO01.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Estado normal"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabmodelo)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Controls.Add(Me.TabPage13)
        Me.TabControl1.Controls.Add(Me.TabPage14)
        Me.TabControl1.Controls.Add(Me.TabPage15)
        Me.TabControl1.Controls.Add(Me.TabPage16)
        Me.TabControl1.Controls.Add(Me.TabPage17)
        Me.TabControl1.Controls.Add(Me.TabPage18)
        Me.TabControl1.Controls.Add(Me.TabPage19)
        Me.TabControl1.Controls.Add(Me.TabPage20)
        Me.TabControl1.Controls.Add(Me.TabPage21)
        Me.TabControl1.Controls.Add(Me.TabPage22)
        Me.TabControl1.Controls.Add(Me.TabPage23)
        Me.TabControl1.Controls.Add(Me.TabPage24)
        Me.TabControl1.Controls.Add(Me.TabPage25)
        Me.TabControl1.Location = New System.Drawing.Point(11, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(398, 229)
        Me.TabControl1.TabIndex = 8
        '
        'tabmodelo
        '
        Me.tabmodelo.Controls.Add(Me.cboModelo)
        Me.tabmodelo.Controls.Add(Me.Label2)
        Me.tabmodelo.Location = New System.Drawing.Point(4, 22)
        Me.tabmodelo.Name = "tabmodelo"
        Me.tabmodelo.Padding = New System.Windows.Forms.Padding(3)
        Me.tabmodelo.Size = New System.Drawing.Size(390, 203)
        Me.tabmodelo.TabIndex = 1
        Me.tabmodelo.Text = "Modelo"
        Me.tabmodelo.UseVisualStyleBackColor = True
        '
        'cboModelo
        '
        Me.cboModelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboModelo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboModelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboModelo.FormattingEnabled = True
        Me.cboModelo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboModelo.Items.AddRange(New Object() {"MIO100", "MIO400", "MIO800", "MIO401", "MIO801", "MIO0824", "MIO2408"})
        Me.cboModelo.Location = New System.Drawing.Point(20, 40)
        Me.cboModelo.Name = "cboModelo"
        Me.cboModelo.Size = New System.Drawing.Size(126, 21)
        Me.cboModelo.TabIndex = 20
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Modelo"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btn04)
        Me.TabPage3.Controls.Add(Me.btn03)
        Me.TabPage3.Controls.Add(Me.cmb04)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.cmb03)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.cboESTADO02)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(390, 203)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Sensor 2"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'cmb04
        '
        Me.cmb04.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb04.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb04.FormattingEnabled = True
        Me.cmb04.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb04.Location = New System.Drawing.Point(20, 144)
        Me.cmb04.Name = "cmb04"
        Me.cmb04.Size = New System.Drawing.Size(255, 21)
        Me.cmb04.TabIndex = 131
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(17, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(283, 13)
        Me.Label4.TabIndex = 130
        Me.Label4.Text = "Processo quando estado mudar para desativado"
        '
        'cmb03
        '
        Me.cmb03.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb03.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb03.FormattingEnabled = True
        Me.cmb03.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb03.Location = New System.Drawing.Point(20, 92)
        Me.cmb03.Name = "cmb03"
        Me.cmb03.Size = New System.Drawing.Size(255, 21)
        Me.cmb03.TabIndex = 129
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(17, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(263, 13)
        Me.Label6.TabIndex = 128
        Me.Label6.Text = "Processo quando estado mudar para ativado"
        '
        'cboESTADO02
        '
        Me.cboESTADO02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO02.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboESTADO02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO02.FormattingEnabled = True
        Me.cboESTADO02.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboESTADO02.Location = New System.Drawing.Point(20, 40)
        Me.cboESTADO02.Name = "cboESTADO02"
        Me.cboESTADO02.Size = New System.Drawing.Size(126, 21)
        Me.cboESTADO02.TabIndex = 127
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(17, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 13)
        Me.Label7.TabIndex = 126
        Me.Label7.Text = "Estado normal"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btn06)
        Me.TabPage4.Controls.Add(Me.btn05)
        Me.TabPage4.Controls.Add(Me.cmb06)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Controls.Add(Me.cmb05)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.cboESTADO03)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(390, 203)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Sensor 3"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'cmb06
        '
        Me.cmb06.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb06.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb06.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb06.FormattingEnabled = True
        Me.cmb06.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb06.Location = New System.Drawing.Point(20, 144)
        Me.cmb06.Name = "cmb06"
        Me.cmb06.Size = New System.Drawing.Size(255, 21)
        Me.cmb06.TabIndex = 139
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(17, 128)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(283, 13)
        Me.Label8.TabIndex = 138
        Me.Label8.Text = "Processo quando estado mudar para desativado"
        '
        'cmb05
        '
        Me.cmb05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb05.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb05.FormattingEnabled = True
        Me.cmb05.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb05.Location = New System.Drawing.Point(20, 92)
        Me.cmb05.Name = "cmb05"
        Me.cmb05.Size = New System.Drawing.Size(255, 21)
        Me.cmb05.TabIndex = 137
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(17, 76)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(263, 13)
        Me.Label9.TabIndex = 136
        Me.Label9.Text = "Processo quando estado mudar para ativado"
        '
        'cboESTADO03
        '
        Me.cboESTADO03.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO03.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboESTADO03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO03.FormattingEnabled = True
        Me.cboESTADO03.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboESTADO03.Location = New System.Drawing.Point(20, 40)
        Me.cboESTADO03.Name = "cboESTADO03"
        Me.cboESTADO03.Size = New System.Drawing.Size(126, 21)
        Me.cboESTADO03.TabIndex = 135
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(17, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 13)
        Me.Label10.TabIndex = 134
        Me.Label10.Text = "Estado normal"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.btn08)
        Me.TabPage5.Controls.Add(Me.btn07)
        Me.TabPage5.Controls.Add(Me.cmb08)
        Me.TabPage5.Controls.Add(Me.Label11)
        Me.TabPage5.Controls.Add(Me.cmb07)
        Me.TabPage5.Controls.Add(Me.Label12)
        Me.TabPage5.Controls.Add(Me.cboESTADO04)
        Me.TabPage5.Controls.Add(Me.Label13)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(390, 203)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Sensor 4"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'cmb08
        '
        Me.cmb08.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb08.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb08.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb08.FormattingEnabled = True
        Me.cmb08.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb08.Location = New System.Drawing.Point(20, 144)
        Me.cmb08.Name = "cmb08"
        Me.cmb08.Size = New System.Drawing.Size(255, 21)
        Me.cmb08.TabIndex = 147
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(17, 128)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(283, 13)
        Me.Label11.TabIndex = 146
        Me.Label11.Text = "Processo quando estado mudar para desativado"
        '
        'cmb07
        '
        Me.cmb07.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb07.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb07.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb07.FormattingEnabled = True
        Me.cmb07.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb07.Location = New System.Drawing.Point(20, 92)
        Me.cmb07.Name = "cmb07"
        Me.cmb07.Size = New System.Drawing.Size(255, 21)
        Me.cmb07.TabIndex = 145
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(17, 76)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(263, 13)
        Me.Label12.TabIndex = 144
        Me.Label12.Text = "Processo quando estado mudar para ativado"
        '
        'cboESTADO04
        '
        Me.cboESTADO04.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO04.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboESTADO04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO04.FormattingEnabled = True
        Me.cboESTADO04.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboESTADO04.Location = New System.Drawing.Point(20, 40)
        Me.cboESTADO04.Name = "cboESTADO04"
        Me.cboESTADO04.Size = New System.Drawing.Size(126, 21)
        Me.cboESTADO04.TabIndex = 143
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(17, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 13)
        Me.Label13.TabIndex = 142
        Me.Label13.Text = "Estado normal"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.btn10)
        Me.TabPage6.Controls.Add(Me.btn09)
        Me.TabPage6.Controls.Add(Me.cmb10)
        Me.TabPage6.Controls.Add(Me.Label14)
        Me.TabPage6.Controls.Add(Me.cmb09)
        Me.TabPage6.Controls.Add(Me.Label15)
        Me.TabPage6.Controls.Add(Me.cboESTADO05)
        Me.TabPage6.Controls.Add(Me.Label16)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(390, 203)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Sensor 5"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'cmb10
        '
        Me.cmb10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb10.FormattingEnabled = True
        Me.cmb10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb10.Location = New System.Drawing.Point(20, 144)
        Me.cmb10.Name = "cmb10"
        Me.cmb10.Size = New System.Drawing.Size(255, 21)
        Me.cmb10.TabIndex = 147
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(17, 128)
        Me.Label14.Name = "Label14"
    End Sub
End Class
