Partial Class frmCONFIG_COMMBOX
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.Label14.Size = New System.Drawing.Size(283, 13)
        Me.Label14.TabIndex = 146
        Me.Label14.Text = "Processo quando estado mudar para desativado"
        Me.cmb09.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb09.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb09.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb09.FormattingEnabled = True
        Me.cmb09.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb09.Location = New System.Drawing.Point(20, 92)
        Me.cmb09.Name = "cmb09"
        Me.cmb09.Size = New System.Drawing.Size(255, 21)
        Me.cmb09.TabIndex = 145
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(17, 76)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(263, 13)
        Me.Label15.TabIndex = 144
        Me.Label15.Text = "Processo quando estado mudar para ativado"
        '
        'cboESTADO05
        '
        Me.cboESTADO05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO05.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboESTADO05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO05.FormattingEnabled = True
        Me.cboESTADO05.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboESTADO05.Location = New System.Drawing.Point(20, 40)
        Me.cboESTADO05.Name = "cboESTADO05"
        Me.cboESTADO05.Size = New System.Drawing.Size(126, 21)
        Me.cboESTADO05.TabIndex = 143
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(17, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 13)
        Me.Label16.TabIndex = 142
        Me.Label16.Text = "Estado normal"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.btn12)
        Me.TabPage7.Controls.Add(Me.btn11)
        Me.TabPage7.Controls.Add(Me.cmb12)
        Me.TabPage7.Controls.Add(Me.Label17)
        Me.TabPage7.Controls.Add(Me.cmb11)
        Me.TabPage7.Controls.Add(Me.Label18)
        Me.TabPage7.Controls.Add(Me.cboESTADO06)
        Me.TabPage7.Controls.Add(Me.Label19)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(390, 203)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Sensor 6"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'cmb12
        '
        Me.cmb12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb12.FormattingEnabled = True
        Me.cmb12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb12.Location = New System.Drawing.Point(20, 144)
        Me.cmb12.Name = "cmb12"
        Me.cmb12.Size = New System.Drawing.Size(255, 21)
        Me.cmb12.TabIndex = 147
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(17, 128)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(283, 13)
        Me.Label17.TabIndex = 146
        Me.Label17.Text = "Processo quando estado mudar para desativado"
        '
        'cmb11
        '
        Me.cmb11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb11.FormattingEnabled = True
        Me.cmb11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb11.Location = New System.Drawing.Point(20, 92)
        Me.cmb11.Name = "cmb11"
        Me.cmb11.Size = New System.Drawing.Size(255, 21)
        Me.cmb11.TabIndex = 145
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(17, 76)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(263, 13)
        Me.Label18.TabIndex = 144
        Me.Label18.Text = "Processo quando estado mudar para ativado"
        '
        'cboESTADO06
        '
        Me.cboESTADO06.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO06.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboESTADO06.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO06.FormattingEnabled = True
        Me.cboESTADO06.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboESTADO06.Location = New System.Drawing.Point(20, 40)
        Me.cboESTADO06.Name = "cboESTADO06"
        Me.cboESTADO06.Size = New System.Drawing.Size(126, 21)
        Me.cboESTADO06.TabIndex = 143
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(17, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(89, 13)
        Me.Label19.TabIndex = 142
        Me.Label19.Text = "Estado normal"
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.btn14)
        Me.TabPage8.Controls.Add(Me.btn13)
        Me.TabPage8.Controls.Add(Me.cmb14)
        Me.TabPage8.Controls.Add(Me.Label20)
        Me.TabPage8.Controls.Add(Me.cmb13)
        Me.TabPage8.Controls.Add(Me.Label21)
        Me.TabPage8.Controls.Add(Me.cboESTADO07)
        Me.TabPage8.Controls.Add(Me.Label22)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(390, 203)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Sensor 7"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'cmb14
        '
        Me.cmb14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb14.FormattingEnabled = True
        Me.cmb14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb14.Location = New System.Drawing.Point(20, 144)
        Me.cmb14.Name = "cmb14"
        Me.cmb14.Size = New System.Drawing.Size(255, 21)
        Me.cmb14.TabIndex = 147
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(17, 128)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(283, 13)
        Me.Label20.TabIndex = 146
        Me.Label20.Text = "Processo quando estado mudar para desativado"
        '
        'cmb13
        '
        Me.cmb13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb13.FormattingEnabled = True
        Me.cmb13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb13.Location = New System.Drawing.Point(20, 92)
        Me.cmb13.Name = "cmb13"
        Me.cmb13.Size = New System.Drawing.Size(255, 21)
        Me.cmb13.TabIndex = 145
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(17, 76)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(263, 13)
        Me.Label21.TabIndex = 144
        Me.Label21.Text = "Processo quando estado mudar para ativado"
        '
        'cboESTADO07
        '
        Me.cboESTADO07.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO07.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboESTADO07.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO07.FormattingEnabled = True
        Me.cboESTADO07.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboESTADO07.Location = New System.Drawing.Point(20, 40)
        Me.cboESTADO07.Name = "cboESTADO07"
        Me.cboESTADO07.Size = New System.Drawing.Size(126, 21)
        Me.cboESTADO07.TabIndex = 143
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(17, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(89, 13)
        Me.Label22.TabIndex = 142
        Me.Label22.Text = "Estado normal"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.btn16)
        Me.TabPage9.Controls.Add(Me.btn15)
        Me.TabPage9.Controls.Add(Me.cmb16)
        Me.TabPage9.Controls.Add(Me.Label23)
        Me.TabPage9.Controls.Add(Me.cmb15)
        Me.TabPage9.Controls.Add(Me.Label24)
        Me.TabPage9.Controls.Add(Me.cboESTADO08)
        Me.TabPage9.Controls.Add(Me.Label25)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(390, 203)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Sensor 8"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'cmb16
        '
        Me.cmb16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb16.FormattingEnabled = True
        Me.cmb16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb16.Location = New System.Drawing.Point(20, 144)
        Me.cmb16.Name = "cmb16"
        Me.cmb16.Size = New System.Drawing.Size(255, 21)
        Me.cmb16.TabIndex = 147
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(17, 128)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(283, 13)
        Me.Label23.TabIndex = 146
        Me.Label23.Text = "Processo quando estado mudar para desativado"
        '
        'cmb15
        '
        Me.cmb15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb15.FormattingEnabled = True
        Me.cmb15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb15.Location = New System.Drawing.Point(20, 92)
        Me.cmb15.Name = "cmb15"
        Me.cmb15.Size = New System.Drawing.Size(255, 21)
        Me.cmb15.TabIndex = 145
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(17, 76)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(263, 13)
        Me.Label24.TabIndex = 144
        Me.Label24.Text = "Processo quando estado mudar para ativado"
        '
        'cboESTADO08
        '
        Me.cboESTADO08.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO08.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboESTADO08.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO08.FormattingEnabled = True
        Me.cboESTADO08.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboESTADO08.Location = New System.Drawing.Point(20, 40)
        Me.cboESTADO08.Name = "cboESTADO08"
        Me.cboESTADO08.Size = New System.Drawing.Size(126, 21)
        Me.cboESTADO08.TabIndex = 143
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(17, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(89, 13)
        Me.Label25.TabIndex = 142
        Me.Label25.Text = "Estado normal"
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.btn18)
        Me.TabPage10.Controls.Add(Me.btn17)
        Me.TabPage10.Controls.Add(Me.cmb18)
        Me.TabPage10.Controls.Add(Me.Label26)
        Me.TabPage10.Controls.Add(Me.cmb17)
        Me.TabPage10.Controls.Add(Me.Label27)
        Me.TabPage10.Controls.Add(Me.cboESTADO09)
        Me.TabPage10.Controls.Add(Me.Label28)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(390, 203)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "Sensor 9"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'cmb18
        '
        Me.cmb18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb18.FormattingEnabled = True
        Me.cmb18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb18.Location = New System.Drawing.Point(20, 144)
        Me.cmb18.Name = "cmb18"
        Me.cmb18.Size = New System.Drawing.Size(255, 21)
        Me.cmb18.TabIndex = 147
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(17, 128)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(283, 13)
        Me.Label26.TabIndex = 146
        Me.Label26.Text = "Processo quando estado mudar para desativado"
        '
        'cmb17
        '
        Me.cmb17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb17.FormattingEnabled = True
        Me.cmb17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb17.Location = New System.Drawing.Point(20, 92)
        Me.cmb17.Name = "cmb17"
        Me.cmb17.Size = New System.Drawing.Size(255, 21)
        Me.cmb17.TabIndex = 145
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(17, 76)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(263, 13)
        Me.Label27.TabIndex = 144
        Me.Label27.Text = "Processo quando estado mudar para ativado"
        '
        'cboESTADO09
        '
        Me.cboESTADO09.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO09.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboESTADO09.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO09.FormattingEnabled = True
        Me.cboESTADO09.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboESTADO09.Location = New System.Drawing.Point(20, 40)
        Me.cboESTADO09.Name = "cboESTADO09"
        Me.cboESTADO09.Size = New System.Drawing.Size(126, 21)
        Me.cboESTADO09.TabIndex = 143
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(17, 24)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(89, 13)
        Me.Label28.TabIndex = 142
        Me.Label28.Text = "Estado normal"
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.btn20)
        Me.TabPage11.Controls.Add(Me.btn19)
        Me.TabPage11.Controls.Add(Me.cmb20)
        Me.TabPage11.Controls.Add(Me.Label29)
        Me.TabPage11.Controls.Add(Me.cmb19)
        Me.TabPage11.Controls.Add(Me.Label30)
        Me.TabPage11.Controls.Add(Me.cboESTADO10)
        Me.TabPage11.Controls.Add(Me.Label31)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(390, 203)
        Me.TabPage11.TabIndex = 10
        Me.TabPage11.Text = "Sensor 10"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'cmb20
        '
        Me.cmb20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb20.FormattingEnabled = True
        Me.cmb20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb20.Location = New System.Drawing.Point(20, 144)
        Me.cmb20.Name = "cmb20"
        Me.cmb20.Size = New System.Drawing.Size(255, 21)
        Me.cmb20.TabIndex = 147
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(17, 128)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(283, 13)
        Me.Label29.TabIndex = 146
        Me.Label29.Text = "Processo quando estado mudar para desativado"
        '
        'cmb19
        '
        Me.cmb19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb19.FormattingEnabled = True
        Me.cmb19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb19.Location = New System.Drawing.Point(20, 92)
        Me.cmb19.Name = "cmb19"
        Me.cmb19.Size = New System.Drawing.Size(255, 21)
        Me.cmb19.TabIndex = 145
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(17, 76)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(263, 13)
        Me.Label30.TabIndex = 144
        Me.Label30.Text = "Processo quando estado mudar para ativado"
        '
        'cboESTADO10
        '
        Me.cboESTADO10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboESTADO10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO10.FormattingEnabled = True
        Me.cboESTADO10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboESTADO10.Location = New System.Drawing.Point(20, 40)
        Me.cboESTADO10.Name = "cboESTADO10"
        Me.cboESTADO10.Size = New System.Drawing.Size(126, 21)
        Me.cboESTADO10.TabIndex = 143
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(17, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(89, 13)
        Me.Label31.TabIndex = 142
        Me.Label31.Text = "Estado normal"
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.btn22)
        Me.TabPage12.Controls.Add(Me.btn21)
        Me.TabPage12.Controls.Add(Me.cmb22)
        Me.TabPage12.Controls.Add(Me.Label32)
        Me.TabPage12.Controls.Add(Me.cmb21)
        Me.TabPage12.Controls.Add(Me.Label33)
        Me.TabPage12.Controls.Add(Me.cboESTADO11)
        Me.TabPage12.Controls.Add(Me.Label34)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(390, 203)
        Me.TabPage12.TabIndex = 11
        Me.TabPage12.Text = "Sensor 11"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'cmb22
        '
        Me.cmb22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb22.FormattingEnabled = True
        Me.cmb22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb22.Location = New System.Drawing.Point(20, 144)
        Me.cmb22.Name = "cmb22"
        Me.cmb22.Size = New System.Drawing.Size(255, 21)
        Me.cmb22.TabIndex = 147
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(17, 128)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(283, 13)
        Me.Label32.TabIndex = 146
        Me.Label32.Text = "Processo quando estado mudar para desativado"
        '
        'cmb21
        '
        Me.cmb21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb21.FormattingEnabled = True
        Me.cmb21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb21.Location = New System.Drawing.Point(20, 92)
        Me.cmb21.Name = "cmb21"
        Me.cmb21.Size = New System.Drawing.Size(255, 21)
        Me.cmb21.TabIndex = 145
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(17, 76)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(263, 13)
        Me.Label33.TabIndex = 144
        Me.Label33.Text = "Processo quando estado mudar para ativado"
        '
        'cboESTADO11
        '
        Me.cboESTADO11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboESTADO11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO11.FormattingEnabled = True
        Me.cboESTADO11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboESTADO11.Location = New System.Drawing.Point(20, 40)
        Me.cboESTADO11.Name = "cboESTADO11"
        Me.cboESTADO11.Size = New System.Drawing.Size(126, 21)
        Me.cboESTADO11.TabIndex = 143
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(17, 24)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(89, 13)
        Me.Label34.TabIndex = 142
        Me.Label34.Text = "Estado normal"
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.btn24)
        Me.TabPage13.Controls.Add(Me.btn23)
        Me.TabPage13.Controls.Add(Me.cmb24)
        Me.TabPage13.Controls.Add(Me.Label35)
        Me.TabPage13.Controls.Add(Me.cmb23)
        Me.TabPage13.Controls.Add(Me.Label36)
        Me.TabPage13.Controls.Add(Me.cboESTADO12)
        Me.TabPage13.Controls.Add(Me.Label37)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(390, 203)
        Me.TabPage13.TabIndex = 12
        Me.TabPage13.Text = "Sensor 12"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'cmb24
        '
        Me.cmb24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb24.FormattingEnabled = True
        Me.cmb24.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb24.Location = New System.Drawing.Point(20, 144)
        Me.cmb24.Name = "cmb24"
        Me.cmb24.Size = New System.Drawing.Size(255, 21)
        Me.cmb24.TabIndex = 147
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(17, 128)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(283, 13)
        Me.Label35.TabIndex = 146
        Me.Label35.Text = "Processo quando estado mudar para desativado"
        '
        'cmb23
        '
        Me.cmb23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb23.FormattingEnabled = True
        Me.cmb23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb23.Location = New System.Drawing.Point(20, 92)
        Me.cmb23.Name = "cmb23"
        Me.cmb23.Size = New System.Drawing.Size(255, 21)
        Me.cmb23.TabIndex = 145
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(17, 76)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(263, 13)
        Me.Label36.TabIndex = 144
        Me.Label36.Text = "Processo quando estado mudar para ativado"
        '
        'cboESTADO12
        '
        Me.cboESTADO12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboESTADO12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO12.FormattingEnabled = True
        Me.cboESTADO12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboESTADO12.Location = New System.Drawing.Point(20, 40)
        Me.cboESTADO12.Name = "cboESTADO12"
        Me.cboESTADO12.Size = New System.Drawing.Size(126, 21)
        Me.cboESTADO12.TabIndex = 143
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(17, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(89, 13)
        Me.Label37.TabIndex = 142
        Me.Label37.Text = "Estado normal"
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.btn26)
        Me.TabPage14.Controls.Add(Me.btn25)
        Me.TabPage14.Controls.Add(Me.cmb26)
        Me.TabPage14.Controls.Add(Me.Label38)
        Me.TabPage14.Controls.Add(Me.cmb25)
        Me.TabPage14.Controls.Add(Me.Label39)
        Me.TabPage14.Controls.Add(Me.cboESTADO13)
        Me.TabPage14.Controls.Add(Me.Label40)
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(390, 203)
        Me.TabPage14.TabIndex = 13
        Me.TabPage14.Text = "Sensor 13"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'cmb26
        '
        Me.cmb26.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb26.FormattingEnabled = True
        Me.cmb26.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb26.Location = New System.Drawing.Point(20, 144)
        Me.cmb26.Name = "cmb26"
        Me.cmb26.Size = New System.Drawing.Size(255, 21)
        Me.cmb26.TabIndex = 147
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(17, 128)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(283, 13)
        Me.Label38.TabIndex = 146
        Me.Label38.Text = "Processo quando estado mudar para desativado"
        '
        'cmb25
        '
        Me.cmb25.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb25.FormattingEnabled = True
        Me.cmb25.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb25.Location = New System.Drawing.Point(20, 92)
        Me.cmb25.Name = "cmb25"
        Me.cmb25.Size = New System.Drawing.Size(255, 21)
        Me.cmb25.TabIndex = 145
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(17, 76)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(263, 13)
        Me.Label39.TabIndex = 144
        Me.Label39.Text = "Processo quando estado mudar para ativado"
        '
        'cboESTADO13
        '
        Me.cboESTADO13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboESTADO13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO13.FormattingEnabled = True
        Me.cboESTADO13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboESTADO13.Location = New System.Drawing.Point(20, 40)
        Me.cboESTADO13.Name = "cboESTADO13"
        Me.cboESTADO13.Size = New System.Drawing.Size(126, 21)
        Me.cboESTADO13.TabIndex = 143
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(17, 24)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(89, 13)
        Me.Label40.TabIndex = 142
        Me.Label40.Text = "Estado normal"
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.btn28)
        Me.TabPage15.Controls.Add(Me.btn27)
        Me.TabPage15.Controls.Add(Me.cmb28)
        Me.TabPage15.Controls.Add(Me.Label41)
        Me.TabPage15.Controls.Add(Me.cmb27)
        Me.TabPage15.Controls.Add(Me.Label42)
        Me.TabPage15.Controls.Add(Me.cboESTADO14)
        Me.TabPage15.Controls.Add(Me.Label43)
        Me.TabPage15.Location = New System.Drawing.Point(4, 22)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Size = New System.Drawing.Size(390, 203)
        Me.TabPage15.TabIndex = 14
        Me.TabPage15.Text = "Sensor 14"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'cmb28
        '
        Me.cmb28.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb28.FormattingEnabled = True
        Me.cmb28.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb28.Location = New System.Drawing.Point(20, 144)
        Me.cmb28.Name = "cmb28"
        Me.cmb28.Size = New System.Drawing.Size(255, 21)
        Me.cmb28.TabIndex = 147
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(17, 128)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(283, 13)
        Me.Label41.TabIndex = 146
        Me.Label41.Text = "Processo quando estado mudar para desativado"
        '
        'cmb27
        '
        Me.cmb27.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb27.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb27.FormattingEnabled = True
        Me.cmb27.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb27.Location = New System.Drawing.Point(20, 92)
        Me.cmb27.Name = "cmb27"
        Me.cmb27.Size = New System.Drawing.Size(255, 21)
        Me.cmb27.TabIndex = 145
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(17, 76)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(263, 13)
        Me.Label42.TabIndex = 144
        Me.Label42.Text = "Processo quando estado mudar para ativado"
        '
        'cboESTADO14
        '
        Me.cboESTADO14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboESTADO14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO14.FormattingEnabled = True
        Me.cboESTADO14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboESTADO14.Location = New System.Drawing.Point(20, 40)
        Me.cboESTADO14.Name = "cboESTADO14"
        Me.cboESTADO14.Size = New System.Drawing.Size(126, 21)
        Me.cboESTADO14.TabIndex = 143
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(17, 24)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(89, 13)
        Me.Label43.TabIndex = 142
        Me.Label43.Text = "Estado normal"
        '
        'TabPage16
        '
        Me.TabPage16.Controls.Add(Me.btn30)
        Me.TabPage16.Controls.Add(Me.btn29)
        Me.TabPage16.Controls.Add(Me.cmb30)
        Me.TabPage16.Controls.Add(Me.Label44)
        Me.TabPage16.Controls.Add(Me.cmb29)
        Me.TabPage16.Controls.Add(Me.Label45)
        Me.TabPage16.Controls.Add(Me.cboESTADO15)
        Me.TabPage16.Controls.Add(Me.Label46)
        Me.TabPage16.Location = New System.Drawing.Point(4, 22)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Size = New System.Drawing.Size(390, 203)
        Me.TabPage16.TabIndex = 15
        Me.TabPage16.Text = "Sensor 15"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'cmb30
        '
        Me.cmb30.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb30.FormattingEnabled = True
        Me.cmb30.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb30.Location = New System.Drawing.Point(20, 144)
        Me.cmb30.Name = "cmb30"
        Me.cmb30.Size = New System.Drawing.Size(255, 21)
        Me.cmb30.TabIndex = 147
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(17, 128)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(283, 13)
        Me.Label44.TabIndex = 146
        Me.Label44.Text = "Processo quando estado mudar para desativado"
        '
        'cmb29
        '
        Me.cmb29.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmb29.FormattingEnabled = True
        Me.cmb29.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmb29.Location = New System.Drawing.Point(20, 92)
        Me.cmb29.Name = "cmb29"
        Me.cmb29.Size = New System.Drawing.Size(255, 21)
        Me.cmb29.TabIndex = 145
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(17, 76)
        Me.Label45.Name = "Label45"
    End Sub

End Class
