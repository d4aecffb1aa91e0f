Partial Class frmCONFIG_COMMBOX
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCONFIG_COMMBOX))
        Label45.Size = New System.Drawing.Size(263, 13)
        Label45.TabIndex = 144
        Label45.Text = "Processo quando estado mudar para ativado"
        cboESTADO15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboESTADO15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboESTADO15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cboESTADO15.FormattingEnabled = True
        cboESTADO15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cboESTADO15.Location = New System.Drawing.Point(20, 40)
        cboESTADO15.Name = "cboESTADO15"
        cboESTADO15.Size = New System.Drawing.Size(126, 21)
        cboESTADO15.TabIndex = 143
        Label46.AutoSize = True
        Label46.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label46.Location = New System.Drawing.Point(17, 24)
        Label46.Name = "Label46"
        Label46.Size = New System.Drawing.Size(89, 13)
        Label46.TabIndex = 142
        Label46.Text = "Estado normal"
        TabPage17.Controls.Add(Me.btn32)
        TabPage17.Controls.Add(Me.btn31)
        TabPage17.Controls.Add(Me.cmb32)
        TabPage17.Controls.Add(Me.Label47)
        TabPage17.Controls.Add(Me.cmb31)
        TabPage17.Controls.Add(Me.Label48)
        TabPage17.Controls.Add(Me.cboESTADO16)
        TabPage17.Controls.Add(Me.Label49)
        TabPage17.Location = New System.Drawing.Point(4, 22)
        TabPage17.Name = "TabPage17"
        TabPage17.Size = New System.Drawing.Size(390, 203)
        TabPage17.TabIndex = 16
        TabPage17.Text = "Sensor 16"
        TabPage17.UseVisualStyleBackColor = True
        cmb32.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb32.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cmb32.FormattingEnabled = True
        cmb32.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cmb32.Location = New System.Drawing.Point(20, 144)
        cmb32.Name = "cmb32"
        cmb32.Size = New System.Drawing.Size(255, 21)
        cmb32.TabIndex = 147
        Label47.AutoSize = True
        Label47.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label47.Location = New System.Drawing.Point(17, 128)
        Label47.Name = "Label47"
        Label47.Size = New System.Drawing.Size(283, 13)
        Label47.TabIndex = 146
        Label47.Text = "Processo quando estado mudar para desativado"
        cmb31.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cmb31.FormattingEnabled = True
        cmb31.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cmb31.Location = New System.Drawing.Point(20, 92)
        cmb31.Name = "cmb31"
        cmb31.Size = New System.Drawing.Size(255, 21)
        cmb31.TabIndex = 145
        Label48.AutoSize = True
        Label48.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label48.Location = New System.Drawing.Point(17, 76)
        Label48.Name = "Label48"
        Label48.Size = New System.Drawing.Size(263, 13)
        Label48.TabIndex = 144
        Label48.Text = "Processo quando estado mudar para ativado"
        cboESTADO16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboESTADO16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboESTADO16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cboESTADO16.FormattingEnabled = True
        cboESTADO16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cboESTADO16.Location = New System.Drawing.Point(20, 40)
        cboESTADO16.Name = "cboESTADO16"
        cboESTADO16.Size = New System.Drawing.Size(126, 21)
        cboESTADO16.TabIndex = 143
        Label49.AutoSize = True
        Label49.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label49.Location = New System.Drawing.Point(17, 24)
        Label49.Name = "Label49"
        Label49.Size = New System.Drawing.Size(89, 13)
        Label49.TabIndex = 142
        Label49.Text = "Estado normal"
        TabPage18.Controls.Add(Me.btn34)
        TabPage18.Controls.Add(Me.btn33)
        TabPage18.Controls.Add(Me.cmb34)
        TabPage18.Controls.Add(Me.Label50)
        TabPage18.Controls.Add(Me.cmb33)
        TabPage18.Controls.Add(Me.Label51)
        TabPage18.Controls.Add(Me.cboESTADO17)
        TabPage18.Controls.Add(Me.Label52)
        TabPage18.Location = New System.Drawing.Point(4, 22)
        TabPage18.Name = "TabPage18"
        TabPage18.Size = New System.Drawing.Size(390, 203)
        TabPage18.TabIndex = 17
        TabPage18.Text = "Sensor 17"
        TabPage18.UseVisualStyleBackColor = True
        cmb34.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cmb34.FormattingEnabled = True
        cmb34.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cmb34.Location = New System.Drawing.Point(20, 144)
        cmb34.Name = "cmb34"
        cmb34.Size = New System.Drawing.Size(255, 21)
        cmb34.TabIndex = 147
        Label50.AutoSize = True
        Label50.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label50.Location = New System.Drawing.Point(17, 128)
        Label50.Name = "Label50"
        Label50.Size = New System.Drawing.Size(283, 13)
        Label50.TabIndex = 146
        Label50.Text = "Processo quando estado mudar para desativado"
        cmb33.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cmb33.FormattingEnabled = True
        cmb33.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cmb33.Location = New System.Drawing.Point(20, 92)
        cmb33.Name = "cmb33"
        cmb33.Size = New System.Drawing.Size(255, 21)
        cmb33.TabIndex = 145
        Label51.AutoSize = True
        Label51.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label51.Location = New System.Drawing.Point(17, 76)
        Label51.Name = "Label51"
        Label51.Size = New System.Drawing.Size(263, 13)
        Label51.TabIndex = 144
        Label51.Text = "Processo quando estado mudar para ativado"
        cboESTADO17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboESTADO17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboESTADO17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cboESTADO17.FormattingEnabled = True
        cboESTADO17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cboESTADO17.Location = New System.Drawing.Point(20, 40)
        cboESTADO17.Name = "cboESTADO17"
        cboESTADO17.Size = New System.Drawing.Size(126, 21)
        cboESTADO17.TabIndex = 143
        Label52.AutoSize = True
        Label52.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label52.Location = New System.Drawing.Point(17, 24)
        Label52.Name = "Label52"
        Label52.Size = New System.Drawing.Size(89, 13)
        Label52.TabIndex = 142
        Label52.Text = "Estado normal"
        TabPage19.Controls.Add(Me.btn36)
        TabPage19.Controls.Add(Me.btn35)
        TabPage19.Controls.Add(Me.cmb36)
        TabPage19.Controls.Add(Me.Label53)
        TabPage19.Controls.Add(Me.cmb35)
        TabPage19.Controls.Add(Me.Label54)
        TabPage19.Controls.Add(Me.cboESTADO18)
        TabPage19.Controls.Add(Me.Label55)
        TabPage19.Location = New System.Drawing.Point(4, 22)
        TabPage19.Name = "TabPage19"
        TabPage19.Size = New System.Drawing.Size(390, 203)
        TabPage19.TabIndex = 18
        TabPage19.Text = "Sensor 18"
        TabPage19.UseVisualStyleBackColor = True
        cmb36.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb36.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cmb36.FormattingEnabled = True
        cmb36.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cmb36.Location = New System.Drawing.Point(20, 144)
        cmb36.Name = "cmb36"
        cmb36.Size = New System.Drawing.Size(255, 21)
        cmb36.TabIndex = 147
        Label53.AutoSize = True
        Label53.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label53.Location = New System.Drawing.Point(17, 128)
        Label53.Name = "Label53"
        Label53.Size = New System.Drawing.Size(283, 13)
        Label53.TabIndex = 146
        Label53.Text = "Processo quando estado mudar para desativado"
        cmb35.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb35.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cmb35.FormattingEnabled = True
        cmb35.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cmb35.Location = New System.Drawing.Point(20, 92)
        cmb35.Name = "cmb35"
        cmb35.Size = New System.Drawing.Size(255, 21)
        cmb35.TabIndex = 145
        Label54.AutoSize = True
        Label54.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label54.Location = New System.Drawing.Point(17, 76)
        Label54.Name = "Label54"
        Label54.Size = New System.Drawing.Size(263, 13)
        Label54.TabIndex = 144
        Label54.Text = "Processo quando estado mudar para ativado"
        cboESTADO18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboESTADO18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboESTADO18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cboESTADO18.FormattingEnabled = True
        cboESTADO18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cboESTADO18.Location = New System.Drawing.Point(20, 40)
        cboESTADO18.Name = "cboESTADO18"
        cboESTADO18.Size = New System.Drawing.Size(126, 21)
        cboESTADO18.TabIndex = 143
        Label55.AutoSize = True
        Label55.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label55.Location = New System.Drawing.Point(17, 24)
        Label55.Name = "Label55"
        Label55.Size = New System.Drawing.Size(89, 13)
        Label55.TabIndex = 142
        Label55.Text = "Estado normal"
        TabPage20.Controls.Add(Me.btn38)
        TabPage20.Controls.Add(Me.btn37)
        TabPage20.Controls.Add(Me.cmb38)
        TabPage20.Controls.Add(Me.Label56)
        TabPage20.Controls.Add(Me.cmb37)
        TabPage20.Controls.Add(Me.Label57)
        TabPage20.Controls.Add(Me.cboESTADO19)
        TabPage20.Controls.Add(Me.Label58)
        TabPage20.Location = New System.Drawing.Point(4, 22)
        TabPage20.Name = "TabPage20"
        TabPage20.Size = New System.Drawing.Size(390, 203)
        TabPage20.TabIndex = 19
        TabPage20.Text = "Sensor 19"
        TabPage20.UseVisualStyleBackColor = True
        cmb38.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb38.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cmb38.FormattingEnabled = True
        cmb38.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cmb38.Location = New System.Drawing.Point(20, 144)
        cmb38.Name = "cmb38"
        cmb38.Size = New System.Drawing.Size(255, 21)
        cmb38.TabIndex = 147
        Label56.AutoSize = True
        Label56.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label56.Location = New System.Drawing.Point(17, 128)
        Label56.Name = "Label56"
        Label56.Size = New System.Drawing.Size(283, 13)
        Label56.TabIndex = 146
        Label56.Text = "Processo quando estado mudar para desativado"
        cmb37.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cmb37.FormattingEnabled = True
        cmb37.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cmb37.Location = New System.Drawing.Point(20, 92)
        cmb37.Name = "cmb37"
        cmb37.Size = New System.Drawing.Size(255, 21)
        cmb37.TabIndex = 145
        Label57.AutoSize = True
        Label57.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label57.Location = New System.Drawing.Point(17, 76)
        Label57.Name = "Label57"
        Label57.Size = New System.Drawing.Size(263, 13)
        Label57.TabIndex = 144
        Label57.Text = "Processo quando estado mudar para ativado"
        cboESTADO19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboESTADO19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboESTADO19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cboESTADO19.FormattingEnabled = True
        cboESTADO19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cboESTADO19.Location = New System.Drawing.Point(20, 40)
        cboESTADO19.Name = "cboESTADO19"
        cboESTADO19.Size = New System.Drawing.Size(126, 21)
        cboESTADO19.TabIndex = 143
        Label58.AutoSize = True
        Label58.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label58.Location = New System.Drawing.Point(17, 24)
        Label58.Name = "Label58"
        Label58.Size = New System.Drawing.Size(89, 13)
        Label58.TabIndex = 142
        Label58.Text = "Estado normal"
        TabPage21.Controls.Add(Me.btn40)
        TabPage21.Controls.Add(Me.btn39)
        TabPage21.Controls.Add(Me.cmb40)
        TabPage21.Controls.Add(Me.Label59)
        TabPage21.Controls.Add(Me.cmb39)
        TabPage21.Controls.Add(Me.Label60)
        TabPage21.Controls.Add(Me.cboESTADO20)
        TabPage21.Controls.Add(Me.Label61)
        TabPage21.Location = New System.Drawing.Point(4, 22)
        TabPage21.Name = "TabPage21"
        TabPage21.Size = New System.Drawing.Size(390, 203)
        TabPage21.TabIndex = 20
        TabPage21.Text = "Sensor 20"
        TabPage21.UseVisualStyleBackColor = True
        cmb40.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb40.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cmb40.FormattingEnabled = True
        cmb40.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cmb40.Location = New System.Drawing.Point(20, 144)
        cmb40.Name = "cmb40"
        cmb40.Size = New System.Drawing.Size(255, 21)
        cmb40.TabIndex = 147
        Label59.AutoSize = True
        Label59.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label59.Location = New System.Drawing.Point(17, 128)
        Label59.Name = "Label59"
        Label59.Size = New System.Drawing.Size(283, 13)
        Label59.TabIndex = 146
        Label59.Text = "Processo quando estado mudar para desativado"
        cmb39.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb39.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cmb39.FormattingEnabled = True
        cmb39.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cmb39.Location = New System.Drawing.Point(20, 92)
        cmb39.Name = "cmb39"
        cmb39.Size = New System.Drawing.Size(255, 21)
        cmb39.TabIndex = 145
        Label60.AutoSize = True
        Label60.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label60.Location = New System.Drawing.Point(17, 76)
        Label60.Name = "Label60"
        Label60.Size = New System.Drawing.Size(263, 13)
        Label60.TabIndex = 144
        Label60.Text = "Processo quando estado mudar para ativado"
        cboESTADO20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboESTADO20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboESTADO20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cboESTADO20.FormattingEnabled = True
        cboESTADO20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cboESTADO20.Location = New System.Drawing.Point(20, 40)
        cboESTADO20.Name = "cboESTADO20"
        cboESTADO20.Size = New System.Drawing.Size(126, 21)
        cboESTADO20.TabIndex = 143
        Label61.AutoSize = True
        Label61.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label61.Location = New System.Drawing.Point(17, 24)
        Label61.Name = "Label61"
        Label61.Size = New System.Drawing.Size(89, 13)
        Label61.TabIndex = 142
        Label61.Text = "Estado normal"
        TabPage22.Controls.Add(Me.btn42)
        TabPage22.Controls.Add(Me.btn41)
        TabPage22.Controls.Add(Me.cmb42)
        TabPage22.Controls.Add(Me.Label62)
        TabPage22.Controls.Add(Me.cmb41)
        TabPage22.Controls.Add(Me.Label63)
        TabPage22.Controls.Add(Me.cboESTADO21)
        TabPage22.Controls.Add(Me.Label64)
        TabPage22.Location = New System.Drawing.Point(4, 22)
        TabPage22.Name = "TabPage22"
        TabPage22.Size = New System.Drawing.Size(390, 203)
        TabPage22.TabIndex = 21
        TabPage22.Text = "Sensor 21"
        TabPage22.UseVisualStyleBackColor = True
        cmb42.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb42.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cmb42.FormattingEnabled = True
        cmb42.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cmb42.Location = New System.Drawing.Point(20, 144)
        cmb42.Name = "cmb42"
        cmb42.Size = New System.Drawing.Size(255, 21)
        cmb42.TabIndex = 147
        Label62.AutoSize = True
        Label62.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label62.Location = New System.Drawing.Point(17, 128)
        Label62.Name = "Label62"
        Label62.Size = New System.Drawing.Size(283, 13)
        Label62.TabIndex = 146
        Label62.Text = "Processo quando estado mudar para desativado"
        cmb41.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb41.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cmb41.FormattingEnabled = True
        cmb41.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cmb41.Location = New System.Drawing.Point(20, 92)
        cmb41.Name = "cmb41"
        cmb41.Size = New System.Drawing.Size(255, 21)
        cmb41.TabIndex = 145
        Label63.AutoSize = True
        Label63.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label63.Location = New System.Drawing.Point(17, 76)
        Label63.Name = "Label63"
        Label63.Size = New System.Drawing.Size(263, 13)
        Label63.TabIndex = 144
        Label63.Text = "Processo quando estado mudar para ativado"
        cboESTADO21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboESTADO21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboESTADO21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cboESTADO21.FormattingEnabled = True
        cboESTADO21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cboESTADO21.Location = New System.Drawing.Point(20, 40)
        cboESTADO21.Name = "cboESTADO21"
        cboESTADO21.Size = New System.Drawing.Size(126, 21)
        cboESTADO21.TabIndex = 143
        Label64.AutoSize = True
        Label64.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label64.Location = New System.Drawing.Point(17, 24)
        Label64.Name = "Label64"
        Label64.Size = New System.Drawing.Size(89, 13)
        Label64.TabIndex = 142
        Label64.Text = "Estado normal"
        TabPage23.Controls.Add(Me.btn44)
        TabPage23.Controls.Add(Me.btn43)
        TabPage23.Controls.Add(Me.cmb44)
        TabPage23.Controls.Add(Me.Label65)
        TabPage23.Controls.Add(Me.cmb43)
        TabPage23.Controls.Add(Me.Label66)
        TabPage23.Controls.Add(Me.cboESTADO22)
        TabPage23.Controls.Add(Me.Label67)
        TabPage23.Location = New System.Drawing.Point(4, 22)
        TabPage23.Name = "TabPage23"
        TabPage23.Size = New System.Drawing.Size(390, 203)
        TabPage23.TabIndex = 22
        TabPage23.Text = "Sensor 22"
        TabPage23.UseVisualStyleBackColor = True
        cmb44.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb44.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cmb44.FormattingEnabled = True
        cmb44.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cmb44.Location = New System.Drawing.Point(20, 144)
        cmb44.Name = "cmb44"
        cmb44.Size = New System.Drawing.Size(255, 21)
        cmb44.TabIndex = 147
        Label65.AutoSize = True
        Label65.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label65.Location = New System.Drawing.Point(17, 128)
        Label65.Name = "Label65"
        Label65.Size = New System.Drawing.Size(283, 13)
        Label65.TabIndex = 146
        Label65.Text = "Processo quando estado mudar para desativado"
        cmb43.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb43.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cmb43.FormattingEnabled = True
        cmb43.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cmb43.Location = New System.Drawing.Point(20, 92)
        cmb43.Name = "cmb43"
        cmb43.Size = New System.Drawing.Size(255, 21)
        cmb43.TabIndex = 145
        Label66.AutoSize = True
        Label66.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label66.Location = New System.Drawing.Point(17, 76)
        Label66.Name = "Label66"
        Label66.Size = New System.Drawing.Size(263, 13)
        Label66.TabIndex = 144
        Label66.Text = "Processo quando estado mudar para ativado"
        cboESTADO22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboESTADO22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboESTADO22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cboESTADO22.FormattingEnabled = True
        cboESTADO22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cboESTADO22.Location = New System.Drawing.Point(20, 40)
        cboESTADO22.Name = "cboESTADO22"
        cboESTADO22.Size = New System.Drawing.Size(126, 21)
        cboESTADO22.TabIndex = 143
        Label67.AutoSize = True
        Label67.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label67.Location = New System.Drawing.Point(17, 24)
        Label67.Name = "Label67"
        Label67.Size = New System.Drawing.Size(89, 13)
        Label67.TabIndex = 142
        Label67.Text = "Estado normal"
        TabPage24.Controls.Add(Me.btn46)
        TabPage24.Controls.Add(Me.btn45)
        TabPage24.Controls.Add(Me.cmb46)
        TabPage24.Controls.Add(Me.Label68)
        TabPage24.Controls.Add(Me.cmb45)
        TabPage24.Controls.Add(Me.Label69)
        TabPage24.Controls.Add(Me.cboESTADO23)
        TabPage24.Controls.Add(Me.Label70)
        TabPage24.Location = New System.Drawing.Point(4, 22)
        TabPage24.Name = "TabPage24"
        TabPage24.Size = New System.Drawing.Size(390, 203)
        TabPage24.TabIndex = 23
        TabPage24.Text = "Sensor 23"
        TabPage24.UseVisualStyleBackColor = True
        cmb46.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb46.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cmb46.FormattingEnabled = True
        cmb46.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cmb46.Location = New System.Drawing.Point(20, 144)
        cmb46.Name = "cmb46"
        cmb46.Size = New System.Drawing.Size(255, 21)
        cmb46.TabIndex = 147
        Label68.AutoSize = True
        Label68.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label68.Location = New System.Drawing.Point(17, 128)
        Label68.Name = "Label68"
        Label68.Size = New System.Drawing.Size(283, 13)
        Label68.TabIndex = 146
        Label68.Text = "Processo quando estado mudar para desativado"
        cmb45.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb45.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cmb45.FormattingEnabled = True
        cmb45.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cmb45.Location = New System.Drawing.Point(20, 92)
        cmb45.Name = "cmb45"
        cmb45.Size = New System.Drawing.Size(255, 21)
        cmb45.TabIndex = 145
        Label69.AutoSize = True
        Label69.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label69.Location = New System.Drawing.Point(17, 76)
        Label69.Name = "Label69"
        Label69.Size = New System.Drawing.Size(263, 13)
        Label69.TabIndex = 144
        Label69.Text = "Processo quando estado mudar para ativado"
        cboESTADO23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboESTADO23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboESTADO23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cboESTADO23.FormattingEnabled = True
        cboESTADO23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cboESTADO23.Location = New System.Drawing.Point(20, 40)
        cboESTADO23.Name = "cboESTADO23"
        cboESTADO23.Size = New System.Drawing.Size(126, 21)
        cboESTADO23.TabIndex = 143
        Label70.AutoSize = True
        Label70.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label70.Location = New System.Drawing.Point(17, 24)
        Label70.Name = "Label70"
        Label70.Size = New System.Drawing.Size(89, 13)
        Label70.TabIndex = 142
        Label70.Text = "Estado normal"
        TabPage25.Controls.Add(Me.btn48)
        TabPage25.Controls.Add(Me.btn47)
        TabPage25.Controls.Add(Me.cmb48)
        TabPage25.Controls.Add(Me.Label71)
        TabPage25.Controls.Add(Me.cmb47)
        TabPage25.Controls.Add(Me.Label72)
        TabPage25.Controls.Add(Me.cboESTADO24)
        TabPage25.Controls.Add(Me.Label73)
        TabPage25.Location = New System.Drawing.Point(4, 22)
        TabPage25.Name = "TabPage25"
        TabPage25.Size = New System.Drawing.Size(390, 203)
        TabPage25.TabIndex = 24
        TabPage25.Text = "Sensor 24"
        TabPage25.UseVisualStyleBackColor = True
        cmb48.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb48.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cmb48.FormattingEnabled = True
        cmb48.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cmb48.Location = New System.Drawing.Point(20, 144)
        cmb48.Name = "cmb48"
        cmb48.Size = New System.Drawing.Size(255, 21)
        cmb48.TabIndex = 147
        Label71.AutoSize = True
        Label71.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label71.Location = New System.Drawing.Point(17, 128)
        Label71.Name = "Label71"
        Label71.Size = New System.Drawing.Size(283, 13)
        Label71.TabIndex = 146
        Label71.Text = "Processo quando estado mudar para desativado"
        cmb47.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmb47.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmb47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cmb47.FormattingEnabled = True
        cmb47.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cmb47.Location = New System.Drawing.Point(20, 92)
        cmb47.Name = "cmb47"
        cmb47.Size = New System.Drawing.Size(255, 21)
        cmb47.TabIndex = 145
        Label72.AutoSize = True
        Label72.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label72.Location = New System.Drawing.Point(17, 76)
        Label72.Name = "Label72"
        Label72.Size = New System.Drawing.Size(263, 13)
        Label72.TabIndex = 144
        Label72.Text = "Processo quando estado mudar para ativado"
        cboESTADO24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboESTADO24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboESTADO24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        cboESTADO24.FormattingEnabled = True
        cboESTADO24.ImeMode = System.Windows.Forms.ImeMode.NoControl
        cboESTADO24.Location = New System.Drawing.Point(20, 40)
        cboESTADO24.Name = "cboESTADO24"
        cboESTADO24.Size = New System.Drawing.Size(126, 21)
        cboESTADO24.TabIndex = 143
        Label73.AutoSize = True
        Label73.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label73.Location = New System.Drawing.Point(17, 24)
        Label73.Name = "Label73"
        Label73.Size = New System.Drawing.Size(89, 13)
        Label73.TabIndex = 142
        Label73.Text = "Estado normal"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(420, 288)
        Me.Controls.Add(Me.cmdCONCLUIR)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdCANCELAR)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCOMMBOX"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Commbox - MIO 100"
        TabPage2.ResumeLayout(False)
        TabPage2.PerformLayout()
        TabControl1.ResumeLayout(False)
        tabmodelo.ResumeLayout(False)
        tabmodelo.PerformLayout()
        TabPage3.ResumeLayout(False)
        TabPage3.PerformLayout()
        TabPage4.ResumeLayout(False)
        TabPage4.PerformLayout()
        TabPage5.ResumeLayout(False)
        TabPage5.PerformLayout()
        TabPage6.ResumeLayout(False)
        TabPage6.PerformLayout()
        TabPage7.ResumeLayout(False)
        TabPage7.PerformLayout()
        TabPage8.ResumeLayout(False)
        TabPage8.PerformLayout()
        TabPage9.ResumeLayout(False)
        TabPage9.PerformLayout()
        TabPage10.ResumeLayout(False)
        TabPage10.PerformLayout()
        TabPage11.ResumeLayout(False)
        TabPage11.PerformLayout()
        TabPage12.ResumeLayout(False)
        TabPage12.PerformLayout()
        TabPage13.ResumeLayout(False)
        TabPage13.PerformLayout()
        TabPage14.ResumeLayout(False)
        TabPage14.PerformLayout()
        TabPage15.ResumeLayout(False)
        TabPage15.PerformLayout()
        TabPage16.ResumeLayout(False)
        TabPage16.PerformLayout()
        TabPage17.ResumeLayout(False)
        TabPage17.PerformLayout()
        TabPage18.ResumeLayout(False)
        TabPage18.PerformLayout()
        TabPage19.ResumeLayout(False)
        TabPage19.PerformLayout()
        TabPage20.ResumeLayout(False)
        TabPage20.PerformLayout()
        TabPage21.ResumeLayout(False)
        TabPage21.PerformLayout()
        TabPage22.ResumeLayout(False)
        TabPage22.PerformLayout()
        TabPage23.ResumeLayout(False)
        TabPage23.PerformLayout()
        TabPage24.ResumeLayout(False)
        TabPage24.PerformLayout()
        TabPage25.ResumeLayout(False)
        TabPage25.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
