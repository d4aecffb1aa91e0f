Partial Class frmH7XCONFIG
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'optNF4
        '
        Me.optNF4.UseVisualStyleBackColor = True
        '
        'optNA4
        '
        Me.optNA4.AutoSize = True
        Me.optNA4.Checked = True
        Me.optNA4.Enabled = False
        Me.optNA4.Location = New System.Drawing.Point(7, 33)
        Me.optNA4.Name = "optNA4"
        Me.optNA4.Size = New System.Drawing.Size(70, 17)
        Me.optNA4.TabIndex = 1
        Me.optNA4.TabStop = True
        Me.optNA4.Text = "Modo NA"
        Me.optNA4.UseVisualStyleBackColor = True
        '
        'cboRELE4
        '
        Me.cboRELE4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRELE4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboRELE4.FormattingEnabled = True
        Me.cboRELE4.Location = New System.Drawing.Point(6, 6)
        Me.cboRELE4.Name = "cboRELE4"
        Me.cboRELE4.Size = New System.Drawing.Size(174, 21)
        Me.cboRELE4.TabIndex = 0
        '
        'tbpRELE5
        '
        Me.tbpRELE5.Controls.Add(Me.Label63)
        Me.tbpRELE5.Controls.Add(Me.nudTEMPOR5)
        Me.tbpRELE5.Controls.Add(Me.optNF5)
        Me.tbpRELE5.Controls.Add(Me.optNA5)
        Me.tbpRELE5.Controls.Add(Me.cboRELE5)
        Me.tbpRELE5.Location = New System.Drawing.Point(4, 22)
        Me.tbpRELE5.Name = "tbpRELE5"
        Me.tbpRELE5.Size = New System.Drawing.Size(245, 86)
        Me.tbpRELE5.TabIndex = 4
        Me.tbpRELE5.Text = "Rele 5"
        Me.tbpRELE5.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(6, 64)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(46, 13)
        Me.Label63.TabIndex = 51
        Me.Label63.Text = "Tempo"
        '
        'nudTEMPOR5
        '
        Me.nudTEMPOR5.Enabled = False
        Me.nudTEMPOR5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudTEMPOR5.Location = New System.Drawing.Point(67, 56)
        Me.nudTEMPOR5.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTEMPOR5.Name = "nudTEMPOR5"
        Me.nudTEMPOR5.Size = New System.Drawing.Size(65, 21)
        Me.nudTEMPOR5.TabIndex = 3
        '
        'optNF5
        '
        Me.optNF5.AutoSize = True
        Me.optNF5.Enabled = False
        Me.optNF5.Location = New System.Drawing.Point(107, 33)
        Me.optNF5.Name = "optNF5"
        Me.optNF5.Size = New System.Drawing.Size(69, 17)
        Me.optNF5.TabIndex = 2
        Me.optNF5.Text = "Modo NF"
        Me.optNF5.UseVisualStyleBackColor = True
        '
        'optNA5
        '
        Me.optNA5.AutoSize = True
        Me.optNA5.Checked = True
        Me.optNA5.Enabled = False
        Me.optNA5.Location = New System.Drawing.Point(7, 33)
        Me.optNA5.Name = "optNA5"
        Me.optNA5.Size = New System.Drawing.Size(70, 17)
        Me.optNA5.TabIndex = 1
        Me.optNA5.TabStop = True
        Me.optNA5.Text = "Modo NA"
        Me.optNA5.UseVisualStyleBackColor = True
        '
        'cboRELE5
        '
        Me.cboRELE5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRELE5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboRELE5.FormattingEnabled = True
        Me.cboRELE5.Location = New System.Drawing.Point(6, 6)
        Me.cboRELE5.Name = "cboRELE5"
        Me.cboRELE5.Size = New System.Drawing.Size(174, 21)
        Me.cboRELE5.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(48, 375)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(99, 18)
        Me.Label17.TabIndex = 45
        Me.Label17.Text = "Hibernação"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.iHIBERNACAO
        Me.PictureBox4.Location = New System.Drawing.Point(6, 361)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 48
        Me.PictureBox4.TabStop = False
        '
        'cboBIOMETRICO
        '
        Me.cboBIOMETRICO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBIOMETRICO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboBIOMETRICO.FormattingEnabled = True
        Me.cboBIOMETRICO.Location = New System.Drawing.Point(456, 165)
        Me.cboBIOMETRICO.Name = "cboBIOMETRICO"
        Me.cboBIOMETRICO.Size = New System.Drawing.Size(140, 21)
        Me.cboBIOMETRICO.TabIndex = 6
        '
        'cboLEITOR2
        '
        Me.cboLEITOR2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLEITOR2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboLEITOR2.FormattingEnabled = True
        Me.cboLEITOR2.Location = New System.Drawing.Point(128, 165)
        Me.cboLEITOR2.Name = "cboLEITOR2"
        Me.cboLEITOR2.Size = New System.Drawing.Size(140, 21)
        Me.cboLEITOR2.TabIndex = 4
        '
        'cboLEITOR1
        '
        Me.cboLEITOR1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLEITOR1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboLEITOR1.FormattingEnabled = True
        Me.cboLEITOR1.Location = New System.Drawing.Point(128, 138)
        Me.cboLEITOR1.Name = "cboLEITOR1"
        Me.cboLEITOR1.Size = New System.Drawing.Size(140, 21)
        Me.cboLEITOR1.TabIndex = 3
        '
        'cboTECLADO
        '
        Me.cboTECLADO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTECLADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTECLADO.FormattingEnabled = True
        Me.cboTECLADO.Location = New System.Drawing.Point(456, 138)
        Me.cboTECLADO.Name = "cboTECLADO"
        Me.cboTECLADO.Size = New System.Drawing.Size(140, 21)
        Me.cboTECLADO.TabIndex = 5
        '
        'lblBIOMETRICO
        '
        Me.lblBIOMETRICO.AutoSize = True
        Me.lblBIOMETRICO.Location = New System.Drawing.Point(326, 173)
        Me.lblBIOMETRICO.Name = "lblBIOMETRICO"
        Me.lblBIOMETRICO.Size = New System.Drawing.Size(112, 13)
        Me.lblBIOMETRICO.TabIndex = 34
        Me.lblBIOMETRICO.Text = "Módulo Biometrico"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(44, 173)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 13)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Leitor 2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(44, 146)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 13)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Leitor 1"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(326, 146)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 13)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "Teclado"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.iENTRADADADOS
        Me.PictureBox3.Location = New System.Drawing.Point(6, 96)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 23
        Me.PictureBox3.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(44, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(153, 18)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Entrada de Dados"
        '
        'chkHIBERNACAO
        '
        Me.chkHIBERNACAO.AutoSize = True
        Me.chkHIBERNACAO.Location = New System.Drawing.Point(51, 411)
        Me.chkHIBERNACAO.Name = "chkHIBERNACAO"
        Me.chkHIBERNACAO.Size = New System.Drawing.Size(82, 17)
        Me.chkHIBERNACAO.TabIndex = 7
        Me.chkHIBERNACAO.Text = "Habilitado"
        Me.chkHIBERNACAO.UseVisualStyleBackColor = True
        '
        'btnDESC_USB
        '
        Me.btnDESC_USB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDESC_USB.FlatAppearance.BorderSize = 0
        Me.btnDESC_USB.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDESC_USB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDESC_USB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDESC_USB.Image = My.Resources.Resources.desc_usb
        Me.btnDESC_USB.Location = New System.Drawing.Point(446, 58)
        Me.btnDESC_USB.Name = "btnDESC_USB"
        Me.btnDESC_USB.Size = New System.Drawing.Size(150, 32)
        Me.btnDESC_USB.TabIndex = 79
        Me.btnDESC_USB.TabStop = False
        Me.btnDESC_USB.Text = "Desconectar USB"
        Me.btnDESC_USB.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDESC_USB.UseVisualStyleBackColor = True
        Me.btnDESC_USB.Visible = False
        '
        'tbpACESSO
        '
        Me.tbpACESSO.Controls.Add(Me.lblPERCENTUAL)
        Me.tbpACESSO.Controls.Add(Me.nudREVISTA)
        Me.tbpACESSO.Controls.Add(Me.lblANTIPASSTEMPO)
        Me.tbpACESSO.Controls.Add(Me.nudANTIPASS)
        Me.tbpACESSO.Controls.Add(Me.Label24)
        Me.tbpACESSO.Controls.Add(Me.cboREVISTA)
        Me.tbpACESSO.Controls.Add(Me.Label21)
        Me.tbpACESSO.Controls.Add(Me.PictureBox10)
        Me.tbpACESSO.Controls.Add(Me.Label23)
        Me.tbpACESSO.Controls.Add(Me.chkTEMPOBLOQ)
        Me.tbpACESSO.Controls.Add(Me.chkMODOES)
        Me.tbpACESSO.Controls.Add(Me.chkANTIPASS)
        Me.tbpACESSO.Controls.Add(Me.PictureBox9)
        Me.tbpACESSO.Controls.Add(Me.Label22)
        Me.tbpACESSO.Controls.Add(Me.cboGRAVACAO)
        Me.tbpACESSO.Controls.Add(Me.Label19)
        Me.tbpACESSO.Controls.Add(Me.PictureBox8)
        Me.tbpACESSO.Controls.Add(Me.Label20)
        Me.tbpACESSO.Controls.Add(Me.cboLIBERACAO)
        Me.tbpACESSO.Controls.Add(Me.Label14)
        Me.tbpACESSO.Controls.Add(Me.PictureBox7)
        Me.tbpACESSO.Controls.Add(Me.Label16)
        Me.tbpACESSO.Location = New System.Drawing.Point(4, 22)
        Me.tbpACESSO.Name = "tbpACESSO"
        Me.tbpACESSO.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpACESSO.Size = New System.Drawing.Size(675, 447)
        Me.tbpACESSO.TabIndex = 2
        Me.tbpACESSO.Text = "Acesso"
        Me.tbpACESSO.UseVisualStyleBackColor = True
        '
        'lblPERCENTUAL
        '
        Me.lblPERCENTUAL.AutoSize = True
        Me.lblPERCENTUAL.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblPERCENTUAL.Location = New System.Drawing.Point(348, 402)
        Me.lblPERCENTUAL.Name = "lblPERCENTUAL"
        Me.lblPERCENTUAL.Size = New System.Drawing.Size(67, 13)
        Me.lblPERCENTUAL.TabIndex = 59
        Me.lblPERCENTUAL.Text = "Percentual"
        Me.lblPERCENTUAL.Visible = False
        '
        'nudREVISTA
        '
        Me.nudREVISTA.ForeColor = System.Drawing.Color.MediumBlue
        Me.nudREVISTA.Location = New System.Drawing.Point(436, 395)
        Me.nudREVISTA.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudREVISTA.Name = "nudREVISTA"
        Me.nudREVISTA.Size = New System.Drawing.Size(65, 21)
        Me.nudREVISTA.TabIndex = 7
        Me.nudREVISTA.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudREVISTA.Visible = False
        '
        'lblANTIPASSTEMPO
        '
        Me.lblANTIPASSTEMPO.AutoSize = True
        Me.lblANTIPASSTEMPO.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblANTIPASSTEMPO.Location = New System.Drawing.Point(281, 297)
        Me.lblANTIPASSTEMPO.Name = "lblANTIPASSTEMPO"
        Me.lblANTIPASSTEMPO.Size = New System.Drawing.Size(52, 13)
        Me.lblANTIPASSTEMPO.TabIndex = 57
        Me.lblANTIPASSTEMPO.Text = "minutos"
        Me.lblANTIPASSTEMPO.Visible = False
        '
        'nudANTIPASS
        '
        Me.nudANTIPASS.ForeColor = System.Drawing.Color.MediumBlue
        Me.nudANTIPASS.Location = New System.Drawing.Point(210, 289)
        Me.nudANTIPASS.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudANTIPASS.Name = "nudANTIPASS"
        Me.nudANTIPASS.Size = New System.Drawing.Size(65, 21)
        Me.nudANTIPASS.TabIndex = 5
        Me.nudANTIPASS.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label24.Location = New System.Drawing.Point(44, 401)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(114, 13)
        Me.Label24.TabIndex = 53
        Me.Label24.Text = "Modo de Operação"
        '
        'cboREVISTA
        '
        Me.cboREVISTA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboREVISTA.ForeColor = System.Drawing.Color.MediumBlue
        Me.cboREVISTA.FormattingEnabled = True
        Me.cboREVISTA.Location = New System.Drawing.Point(179, 394)
        Me.cboREVISTA.Name = "cboREVISTA"
        Me.cboREVISTA.Size = New System.Drawing.Size(146, 21)
        Me.cboREVISTA.TabIndex = 6
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label21.Location = New System.Drawing.Point(44, 368)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(426, 13)
        Me.Label21.TabIndex = 51
        Me.Label21.Text = "O Equipamento sinaliza de forma sonora para operações de amostragem"
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = My.Resources.Resources.iREVISTA
        Me.PictureBox10.Location = New System.Drawing.Point(6, 324)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 50
        Me.PictureBox10.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label23.Location = New System.Drawing.Point(44, 338)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(160, 18)
        Me.Label23.TabIndex = 49
        Me.Label23.Text = "Opções de Revista"
        '
        'chkTEMPOBLOQ
        '
        Me.chkTEMPOBLOQ.AutoSize = True
        Me.chkTEMPOBLOQ.Enabled = False
        Me.chkTEMPOBLOQ.ForeColor = System.Drawing.Color.MediumBlue
        Me.chkTEMPOBLOQ.Location = New System.Drawing.Point(68, 296)
        Me.chkTEMPOBLOQ.Name = "chkTEMPOBLOQ"
        Me.chkTEMPOBLOQ.Size = New System.Drawing.Size(118, 17)
        Me.chkTEMPOBLOQ.TabIndex = 4
        Me.chkTEMPOBLOQ.Text = "Tempo de Bloqueio"
        Me.chkTEMPOBLOQ.UseVisualStyleBackColor = True
        '
        'chkMODOES
        '
        Me.chkMODOES.AutoSize = True
        Me.chkMODOES.Enabled = False
        Me.chkMODOES.ForeColor = System.Drawing.Color.MediumBlue
        Me.chkMODOES.Location = New System.Drawing.Point(68, 273)
        Me.chkMODOES.Name = "chkMODOES"
        Me.chkMODOES.Size = New System.Drawing.Size(127, 17)
        Me.chkMODOES.TabIndex = 3
        Me.chkMODOES.Text = "Modo Entrada/Saída"
        Me.chkMODOES.UseVisualStyleBackColor = True
        '
        'chkANTIPASS
        '
        Me.chkANTIPASS.AutoSize = True
        Me.chkANTIPASS.ForeColor = System.Drawing.Color.MediumBlue
        Me.chkANTIPASS.Location = New System.Drawing.Point(47, 250)
        Me.chkANTIPASS.Name = "chkANTIPASS"
        Me.chkANTIPASS.Size = New System.Drawing.Size(73, 17)
        Me.chkANTIPASS.TabIndex = 2
        Me.chkANTIPASS.Text = "Habilitado"
        Me.chkANTIPASS.UseVisualStyleBackColor = True
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = My.Resources.Resources.iANTIPASS
        Me.PictureBox9.Location = New System.Drawing.Point(6, 207)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox9.TabIndex = 45
        Me.PictureBox9.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label22.Location = New System.Drawing.Point(44, 221)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(130, 18)
        Me.Label22.TabIndex = 44
        Me.Label22.Text = "Anti Pass-back"
        '
        'cboGRAVACAO
        '
        Me.cboGRAVACAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGRAVACAO.ForeColor = System.Drawing.Color.MediumBlue
        Me.cboGRAVACAO.FormattingEnabled = True
        Me.cboGRAVACAO.Location = New System.Drawing.Point(47, 179)
        Me.cboGRAVACAO.Name = "cboGRAVACAO"
        Me.cboGRAVACAO.Size = New System.Drawing.Size(278, 21)
        Me.cboGRAVACAO.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label19.Location = New System.Drawing.Point(44, 149)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(524, 27)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "A gravação dos registros determina quais registros serão armazenados pelo equipam" & _
            "ento e após coleta em Banco/Arquivo Texto"
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = My.Resources.Resources.iGRAVACAO
        Me.PictureBox8.Location = New System.Drawing.Point(6, 107)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 41
        Me.PictureBox8.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label20.Location = New System.Drawing.Point(44, 121)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(202, 18)
        Me.Label20.TabIndex = 40
        Me.Label20.Text = "Gravação dos Registros"
        '
        'cboLIBERACAO
        '
        Me.cboLIBERACAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLIBERACAO.ForeColor = System.Drawing.Color.MediumBlue
        Me.cboLIBERACAO.FormattingEnabled = True
        Me.cboLIBERACAO.Location = New System.Drawing.Point(47, 79)
        Me.cboLIBERACAO.Name = "cboLIBERACAO"
        Me.cboLIBERACAO.Size = New System.Drawing.Size(278, 21)
        Me.cboLIBERACAO.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label14.Location = New System.Drawing.Point(44, 63)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(491, 13)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "A liberação de usuários define quais colaboradores podem registrar no equipamento" & _
            ""
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.iLIBERACAO
        Me.PictureBox7.Location = New System.Drawing.Point(6, 16)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 37
        Me.PictureBox7.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label16.Location = New System.Drawing.Point(44, 30)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(188, 18)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "Liberação de Usuários"
        '
        'tbpAVANCADO
        '
        Me.tbpAVANCADO.Controls.Add(Me.tbcDIVERSAS)
        Me.tbpAVANCADO.Controls.Add(Me.txtSENHA)
        Me.tbpAVANCADO.Controls.Add(Me.pnlREGISTROSOFF)
        Me.tbpAVANCADO.Controls.Add(Me.optDIGMANUAL)
        Me.tbpAVANCADO.Controls.Add(Me.optDIGAUTOMATIC)
        Me.tbpAVANCADO.Controls.Add(Me.PictureBox14)
        Me.tbpAVANCADO.Controls.Add(Me.Label46)
        Me.tbpAVANCADO.Controls.Add(Me.chkOCULTAR_DIG)
        Me.tbpAVANCADO.Controls.Add(Me.chkMASTER)
        Me.tbpAVANCADO.Controls.Add(Me.chkSENHA)
        Me.tbpAVANCADO.Controls.Add(Me.PictureBox13)
        Me.tbpAVANCADO.Controls.Add(Me.Label25)
        Me.tbpAVANCADO.Controls.Add(Me.chkPADRAOD)
        Me.tbpAVANCADO.Controls.Add(Me.chkPADRAOT)
        Me.tbpAVANCADO.Controls.Add(Me.chkLETRAS)
        Me.tbpAVANCADO.Controls.Add(Me.PictureBox11)
        Me.tbpAVANCADO.Controls.Add(Me.Label26)
        Me.tbpAVANCADO.Controls.Add(Me.pnlDIGITOS)
        Me.tbpAVANCADO.Location = New System.Drawing.Point(4, 22)
        Me.tbpAVANCADO.Name = "tbpAVANCADO"
        Me.tbpAVANCADO.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpAVANCADO.Size = New System.Drawing.Size(675, 447)
        Me.tbpAVANCADO.TabIndex = 3
        Me.tbpAVANCADO.Text = "Avançado"
        Me.tbpAVANCADO.UseVisualStyleBackColor = True
        '
        'tbcDIVERSAS
        '
        Me.tbcDIVERSAS.Controls.Add(Me.tbpDIV_DIVERSAS)
        Me.tbcDIVERSAS.Controls.Add(Me.tbpDIV_BIOMETRIA)
        Me.tbcDIVERSAS.Controls.Add(Me.tbpDIV_ONLINE)
        Me.tbcDIVERSAS.Controls.Add(Me.tbpDIV_GPRS)
        Me.tbcDIVERSAS.Location = New System.Drawing.Point(47, 266)
        Me.tbcDIVERSAS.Name = "tbcDIVERSAS"
        Me.tbcDIVERSAS.SelectedIndex = 0
        Me.tbcDIVERSAS.Size = New System.Drawing.Size(603, 172)
        Me.tbcDIVERSAS.TabIndex = 80
        '
        'tbpDIV_DIVERSAS
        '
        Me.tbpDIV_DIVERSAS.Controls.Add(Me.chkAMBOSLADOS)
        Me.tbpDIV_DIVERSAS.Controls.Add(Me.chkAMBOSLADOS_LEITORAS)
        Me.tbpDIV_DIVERSAS.Controls.Add(Me.chkAMBOSLADOS_NAO_VISITANTES)
        Me.tbpDIV_DIVERSAS.Controls.Add(Me.chkSOM_DIGITAR)
        Me.tbpDIV_DIVERSAS.Controls.Add(Me.chkINVERTIDA)
        Me.tbpDIV_DIVERSAS.Controls.Add(Me.chkSINALIZAR)
        Me.tbpDIV_DIVERSAS.Controls.Add(Me.chkDUPLO)
        Me.tbpDIV_DIVERSAS.Controls.Add(Me.chkHABILITARFUNCOES)
        Me.tbpDIV_DIVERSAS.Controls.Add(Me.chkVISITANTES)
        Me.tbpDIV_DIVERSAS.Controls.Add(Me.chkPERIODO)
        Me.tbpDIV_DIVERSAS.Location = New System.Drawing.Point(4, 22)
        Me.tbpDIV_DIVERSAS.Name = "tbpDIV_DIVERSAS"
        Me.tbpDIV_DIVERSAS.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpDIV_DIVERSAS.Size = New System.Drawing.Size(595, 146)
        Me.tbpDIV_DIVERSAS.TabIndex = 0
        Me.tbpDIV_DIVERSAS.Text = "Diversas"
        Me.tbpDIV_DIVERSAS.UseVisualStyleBackColor = True
        '
        'chkAMBOSLADOS
        '
        Me.chkAMBOSLADOS.AutoSize = True
        Me.chkAMBOSLADOS.Location = New System.Drawing.Point(300, 66)
        Me.chkAMBOSLADOS.Name = "chkAMBOSLADOS"
        Me.chkAMBOSLADOS.Size = New System.Drawing.Size(177, 17)
        Me.chkAMBOSLADOS.TabIndex = 80
        Me.chkAMBOSLADOS.Text = "Biometria Libera ambos os lados"
        Me.chkAMBOSLADOS.UseVisualStyleBackColor = True
        '
        'chkAMBOSLADOS_LEITORAS
        '
        Me.chkAMBOSLADOS_LEITORAS.AutoSize = True
        Me.chkAMBOSLADOS_LEITORAS.ForeColor = System.Drawing.Color.DarkRed
        Me.chkAMBOSLADOS_LEITORAS.Location = New System.Drawing.Point(314, 112)
        Me.chkAMBOSLADOS_LEITORAS.Name = "chkAMBOSLADOS_LEITORAS"
        Me.chkAMBOSLADOS_LEITORAS.Size = New System.Drawing.Size(158, 17)
        Me.chkAMBOSLADOS_LEITORAS.TabIndex = 82
        Me.chkAMBOSLADOS_LEITORAS.Text = "Aplicar também para leitoras"
        Me.chkAMBOSLADOS_LEITORAS.UseVisualStyleBackColor = True
        '
        'chkAMBOSLADOS_NAO_VISITANTES
        '
        Me.chkAMBOSLADOS_NAO_VISITANTES.AutoSize = True
        Me.chkAMBOSLADOS_NAO_VISITANTES.ForeColor = System.Drawing.Color.DarkRed
        Me.chkAMBOSLADOS_NAO_VISITANTES.Location = New System.Drawing.Point(314, 89)
        Me.chkAMBOSLADOS_NAO_VISITANTES.Name = "chkAMBOSLADOS_NAO_VISITANTES"
        Me.chkAMBOSLADOS_NAO_VISITANTES.Size = New System.Drawing.Size(130, 17)
        Me.chkAMBOSLADOS_NAO_VISITANTES.TabIndex = 81
        Me.chkAMBOSLADOS_NAO_VISITANTES.Text = "Exceto para visitantes"
        Me.chkAMBOSLADOS_NAO_VISITANTES.UseVisualStyleBackColor = True
        '
        'chkSOM_DIGITAR
        '
        Me.chkSOM_DIGITAR.AutoSize = True
        Me.chkSOM_DIGITAR.Location = New System.Drawing.Point(15, 66)
        Me.chkSOM_DIGITAR.Name = "chkSOM_DIGITAR"
        Me.chkSOM_DIGITAR.Size = New System.Drawing.Size(93, 17)
        Me.chkSOM_DIGITAR.TabIndex = 63
        Me.chkSOM_DIGITAR.Text = "Som ao digitar"
        Me.chkSOM_DIGITAR.UseVisualStyleBackColor = True
        '
        'chkINVERTIDA
        '
        Me.chkINVERTIDA.AutoSize = True
        Me.chkINVERTIDA.Location = New System.Drawing.Point(300, 20)
        Me.chkINVERTIDA.Name = "chkINVERTIDA"
        Me.chkINVERTIDA.Size = New System.Drawing.Size(137, 17)
        Me.chkINVERTIDA.TabIndex = 60
        Me.chkINVERTIDA.Text = "Modo Catraca Invertida"
        Me.chkINVERTIDA.UseVisualStyleBackColor = True
        '
        'chkSINALIZAR
        '
        Me.chkSINALIZAR.AutoSize = True
        Me.chkSINALIZAR.Location = New System.Drawing.Point(15, 89)
        Me.chkSINALIZAR.Name = "chkSINALIZAR"
        Me.chkSINALIZAR.Size = New System.Drawing.Size(190, 17)
        Me.chkSINALIZAR.TabIndex = 59
        Me.chkSINALIZAR.Text = "Sinalizar 50% de memória ocupada"
        Me.chkSINALIZAR.UseVisualStyleBackColor = True
        '
        'chkDUPLO
        '
        Me.chkDUPLO.AutoSize = True
        Me.chkDUPLO.Location = New System.Drawing.Point(300, 43)
        Me.chkDUPLO.Name = "chkDUPLO"
        Me.chkDUPLO.Size = New System.Drawing.Size(182, 17)
        Me.chkDUPLO.TabIndex = 62
        Me.chkDUPLO.Text = "Catraca com Duplo Acionamento"
        Me.chkDUPLO.UseVisualStyleBackColor = True
        '
        'chkHABILITARFUNCOES
        '
        Me.chkHABILITARFUNCOES.AutoSize = True
        Me.chkHABILITARFUNCOES.Location = New System.Drawing.Point(15, 112)
        Me.chkHABILITARFUNCOES.Name = "chkHABILITARFUNCOES"
        Me.chkHABILITARFUNCOES.Size = New System.Drawing.Size(105, 17)
        Me.chkHABILITARFUNCOES.TabIndex = 66
        Me.chkHABILITARFUNCOES.Text = "Habilitar funções"
        Me.chkHABILITARFUNCOES.UseVisualStyleBackColor = True
        '
        'chkVISITANTES
        '
        Me.chkVISITANTES.AutoSize = True
        Me.chkVISITANTES.Location = New System.Drawing.Point(15, 20)
        Me.chkVISITANTES.Name = "chkVISITANTES"
        Me.chkVISITANTES.Size = New System.Drawing.Size(112, 17)
        Me.chkVISITANTES.TabIndex = 67
        Me.chkVISITANTES.Text = "Habilitar Visitantes"
        Me.chkVISITANTES.UseVisualStyleBackColor = True
        '
        'chkPERIODO
        '
        Me.chkPERIODO.AutoSize = True
        Me.chkPERIODO.ForeColor = System.Drawing.Color.MediumBlue
        Me.chkPERIODO.Location = New System.Drawing.Point(15, 43)
        Me.chkPERIODO.Name = "chkPERIODO"
        Me.chkPERIODO.Size = New System.Drawing.Size(147, 17)
        Me.chkPERIODO.TabIndex = 64
        Me.chkPERIODO.Text = "Tratar período bloqueado"
        Me.chkPERIODO.UseVisualStyleBackColor = True
        '
        'tbpDIV_BIOMETRIA
        '
        Me.tbpDIV_BIOMETRIA.Controls.Add(Me.lblAUTOON)
        Me.tbpDIV_BIOMETRIA.Controls.Add(Me.chkBIOMETRIAONLINE)
        Me.tbpDIV_BIOMETRIA.Controls.Add(Me.chkBLOQUEAR1N)
        Me.tbpDIV_BIOMETRIA.Controls.Add(Me.chkLEITORAS)
        Me.tbpDIV_BIOMETRIA.Controls.Add(Me.cboAUTOON)
        Me.tbpDIV_BIOMETRIA.Location = New System.Drawing.Point(4, 22)
        Me.tbpDIV_BIOMETRIA.Name = "tbpDIV_BIOMETRIA"
        Me.tbpDIV_BIOMETRIA.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpDIV_BIOMETRIA.Size = New System.Drawing.Size(595, 146)
        Me.tbpDIV_BIOMETRIA.TabIndex = 1
        Me.tbpDIV_BIOMETRIA.Text = "Biometria"
        Me.tbpDIV_BIOMETRIA.UseVisualStyleBackColor = True
        '
        'lblAUTOON
        '
        Me.lblAUTOON.AutoSize = True
        Me.lblAUTOON.Location = New System.Drawing.Point(297, 67)
        Me.lblAUTOON.Name = "lblAUTOON"
        Me.lblAUTOON.Size = New System.Drawing.Size(53, 13)
        Me.lblAUTOON.TabIndex = 74
        Me.lblAUTOON.Text = "Auto On"
        '
        'chkBIOMETRIAONLINE
        '
        Me.chkBIOMETRIAONLINE.AutoSize = True
        Me.chkBIOMETRIAONLINE.ForeColor = System.Drawing.Color.DarkRed
        Me.chkBIOMETRIAONLINE.Location = New System.Drawing.Point(15, 20)
        Me.chkBIOMETRIAONLINE.Name = "chkBIOMETRIAONLINE"
        Me.chkBIOMETRIAONLINE.Size = New System.Drawing.Size(151, 17)
        Me.chkBIOMETRIAONLINE.TabIndex = 65
        Me.chkBIOMETRIAONLINE.Text = "Verificar Digitais em Online"
        Me.chkBIOMETRIAONLINE.UseVisualStyleBackColor = True
        '
        'chkBLOQUEAR1N
        '
        Me.chkBLOQUEAR1N.AutoSize = True
        Me.chkBLOQUEAR1N.ForeColor = System.Drawing.Color.MediumBlue
        Me.chkBLOQUEAR1N.Location = New System.Drawing.Point(15, 43)
        Me.chkBLOQUEAR1N.Name = "chkBLOQUEAR1N"
        Me.chkBLOQUEAR1N.Size = New System.Drawing.Size(168, 17)
        Me.chkBLOQUEAR1N.TabIndex = 63
        Me.chkBLOQUEAR1N.Text = "Bloquear Verificação 1 para N"
        Me.chkBLOQUEAR1N.UseVisualStyleBackColor = True
        '
        'chkLEITORAS
        '
        Me.chkLEITORAS.AutoSize = True
        Me.chkLEITORAS.Location = New System.Drawing.Point(300, 20)
        Me.chkLEITORAS.Name = "chkLEITORAS"
        Me.chkLEITORAS.Size = New System.Drawing.Size(162, 17)
        Me.chkLEITORAS.TabIndex = 68
        Me.chkLEITORAS.Text = "Leitoras não Verificam Digital"
        Me.chkLEITORAS.UseVisualStyleBackColor = True
        '
        'cboAUTOON
        '
        Me.cboAUTOON.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAUTOON.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboAUTOON.FormattingEnabled = True
        Me.cboAUTOON.Location = New System.Drawing.Point(367, 64)
        Me.cboAUTOON.Name = "cboAUTOON"
        Me.cboAUTOON.Size = New System.Drawing.Size(127, 21)
        Me.cboAUTOON.TabIndex = 39
        '
        'tbpDIV_ONLINE
        '
        Me.tbpDIV_ONLINE.Controls.Add(Me.Label66)
        Me.tbpDIV_ONLINE.Controls.Add(Me.Label67)
        Me.tbpDIV_ONLINE.Controls.Add(Me.nudLATENCIA_OFFLINE)
        Me.tbpDIV_ONLINE.Controls.Add(Me.Label65)
        Me.tbpDIV_ONLINE.Controls.Add(Me.Label64)
        Me.tbpDIV_ONLINE.Controls.Add(Me.nudTIMEOUT_PROCESSAMENTO)
        Me.tbpDIV_ONLINE.Location = New System.Drawing.Point(4, 22)
        Me.tbpDIV_ONLINE.Name = "tbpDIV_ONLINE"
        Me.tbpDIV_ONLINE.Size = New System.Drawing.Size(595, 146)
        Me.tbpDIV_ONLINE.TabIndex = 2
        Me.tbpDIV_ONLINE.Text = "Online"
        Me.tbpDIV_ONLINE.UseVisualStyleBackColor = True
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.ForeColor = System.Drawing.Color.DarkRed
        Me.Label66.Location = New System.Drawing.Point(260, 47)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(52, 13)
        Me.Label66.TabIndex = 50
        Me.Label66.Text = "minutos"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.ForeColor = System.Drawing.Color.DarkRed
        Me.Label67.Location = New System.Drawing.Point(15, 47)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(95, 13)
        Me.Label67.TabIndex = 49
        Me.Label67.Text = "Latência Offline"
        '
        'nudLATENCIA_OFFLINE
        '
        Me.nudLATENCIA_OFFLINE.ForeColor = System.Drawing.Color.DarkRed
        Me.nudLATENCIA_OFFLINE.Location = New System.Drawing.Point(178, 39)
        Me.nudLATENCIA_OFFLINE.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLATENCIA_OFFLINE.Name = "nudLATENCIA_OFFLINE"
        Me.nudLATENCIA_OFFLINE.Size = New System.Drawing.Size(65, 21)
        Me.nudLATENCIA_OFFLINE.TabIndex = 48
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.ForeColor = System.Drawing.Color.DarkRed
        Me.Label65.Location = New System.Drawing.Point(260, 20)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(61, 13)
        Me.Label65.TabIndex = 47
        Me.Label65.Text = "segundos"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.ForeColor = System.Drawing.Color.DarkRed
        Me.Label64.Location = New System.Drawing.Point(15, 20)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(144, 13)
        Me.Label64.TabIndex = 46
        Me.Label64.Text = "Timeout Processamento"
        '
        'nudTIMEOUT_PROCESSAMENTO
        '
        Me.nudTIMEOUT_PROCESSAMENTO.ForeColor = System.Drawing.Color.DarkRed
        Me.nudTIMEOUT_PROCESSAMENTO.Location = New System.Drawing.Point(178, 12)
        Me.nudTIMEOUT_PROCESSAMENTO.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTIMEOUT_PROCESSAMENTO.Name = "nudTIMEOUT_PROCESSAMENTO"
        Me.nudTIMEOUT_PROCESSAMENTO.Size = New System.Drawing.Size(65, 21)
        Me.nudTIMEOUT_PROCESSAMENTO.TabIndex = 45
        '
        'tbpDIV_GPRS
        '
        Me.tbpDIV_GPRS.Controls.Add(Me.cboGPRS_RECONEXAO)
        Me.tbpDIV_GPRS.Controls.Add(Me.Label71)
        Me.tbpDIV_GPRS.Controls.Add(Me.Label72)
        Me.tbpDIV_GPRS.Controls.Add(Me.Label73)
        Me.tbpDIV_GPRS.Controls.Add(Me.nudGPRS_TIMEOUT)
        Me.tbpDIV_GPRS.Location = New System.Drawing.Point(4, 22)
        Me.tbpDIV_GPRS.Name = "tbpDIV_GPRS"
        Me.tbpDIV_GPRS.Size = New System.Drawing.Size(595, 146)
        Me.tbpDIV_GPRS.TabIndex = 3
        Me.tbpDIV_GPRS.Text = "GPRS"
        Me.tbpDIV_GPRS.UseVisualStyleBackColor = True
        '
        'cboGPRS_RECONEXAO
        '
        Me.cboGPRS_RECONEXAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGPRS_RECONEXAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboGPRS_RECONEXAO.FormattingEnabled = True
        Me.cboGPRS_RECONEXAO.Location = New System.Drawing.Point(178, 39)
        Me.cboGPRS_RECONEXAO.Name = "cboGPRS_RECONEXAO"
        Me.cboGPRS_RECONEXAO.Size = New System.Drawing.Size(150, 21)
        Me.cboGPRS_RECONEXAO.TabIndex = 73
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label71.Location = New System.Drawing.Point(15, 47)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(140, 13)
        Me.Label71.TabIndex = 55
        Me.Label71.Text = "Tempo para reconexão"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label72.Location = New System.Drawing.Point(260, 20)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(52, 13)
        Me.Label72.TabIndex = 53
        Me.Label72.Text = "minutos"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label73.Location = New System.Drawing.Point(15, 20)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(136, 13)
        Me.Label73.TabIndex = 52
        Me.Label73.Text = "Timeout Sincronização"
        '
        'nudGPRS_TIMEOUT
        '
        Me.nudGPRS_TIMEOUT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudGPRS_TIMEOUT.Location = New System.Drawing.Point(178, 12)
        Me.nudGPRS_TIMEOUT.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.nudGPRS_TIMEOUT.Name = "nudGPRS_TIMEOUT"
        Me.nudGPRS_TIMEOUT.Size = New System.Drawing.Size(65, 21)
        Me.nudGPRS_TIMEOUT.TabIndex = 51
        '
        'txtSENHA
        '
        Me.txtSENHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSENHA.Location = New System.Drawing.Point(66, 213)
        Me.txtSENHA.MaxLength = 5
        Me.txtSENHA.Name = "txtSENHA"
        Me.txtSENHA.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSENHA.Size = New System.Drawing.Size(100, 21)
        Me.txtSENHA.TabIndex = 77
        Me.txtSENHA.UseSystemPasswordChar = True
        Me.txtSENHA.Visible = False
        '
        'pnlREGISTROSOFF
        '
        Me.pnlREGISTROSOFF.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlREGISTROSOFF.Controls.Add(Me.PictureBox20)
        Me.pnlREGISTROSOFF.Controls.Add(Me.Label45)
        Me.pnlREGISTROSOFF.Controls.Add(Me.Label62)
        Me.pnlREGISTROSOFF.Location = New System.Drawing.Point(656, 19)
        Me.pnlREGISTROSOFF.Name = "pnlREGISTROSOFF"
        Me.pnlREGISTROSOFF.Size = New System.Drawing.Size(413, 137)
        Me.pnlREGISTROSOFF.TabIndex = 76
        Me.pnlREGISTROSOFF.Visible = False
        '
        'PictureBox20
        '
        Me.PictureBox20.Image = My.Resources.Resources.iREGISTROSOFF
        Me.PictureBox20.Location = New System.Drawing.Point(7, 9)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox20.TabIndex = 14
        Me.PictureBox20.TabStop = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(45, 23)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(157, 18)
        Me.Label45.TabIndex = 13
        Me.Label45.Text = "Existem Registros"
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(45, 50)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(348, 44)
        Me.Label62.TabIndex = 12
        Me.Label62.Text = "Foram encontrados registros no seu equipamento." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Para executar alterações" & _
            " em todas as configurações colete os registros."
        '
        'optDIGMANUAL
        '
        Me.optDIGMANUAL.AutoSize = True
        Me.optDIGMANUAL.Location = New System.Drawing.Point(327, 54)
        Me.optDIGMANUAL.Name = "optDIGMANUAL"
        Me.optDIGMANUAL.Size = New System.Drawing.Size(165, 17)
        Me.optDIGMANUAL.TabIndex = 70
        Me.optDIGMANUAL.Text = "Configurar Número de Dígitos"
        Me.optDIGMANUAL.UseVisualStyleBackColor = True
        '
        'optDIGAUTOMATIC
        '
        Me.optDIGAUTOMATIC.AutoSize = True
        Me.optDIGAUTOMATIC.Checked = True
        Me.optDIGAUTOMATIC.Location = New System.Drawing.Point(327, 31)
        Me.optDIGAUTOMATIC.Name = "optDIGAUTOMATIC"
        Me.optDIGAUTOMATIC.Size = New System.Drawing.Size(120, 17)
        Me.optDIGAUTOMATIC.TabIndex = 69
        Me.optDIGAUTOMATIC.TabStop = True
        Me.optDIGAUTOMATIC.Text = "Dígitos Automáticos"
        Me.optDIGAUTOMATIC.UseVisualStyleBackColor = True
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = My.Resources.Resources.iDIVERSOS
        Me.PictureBox14.Location = New System.Drawing.Point(6, 231)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox14.TabIndex = 58
        Me.PictureBox14.TabStop = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(44, 245)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(79, 18)
        Me.Label46.TabIndex = 57
        Me.Label46.Text = "Diversas"
        '
        'chkOCULTAR_DIG
        '
        Me.chkOCULTAR_DIG.AutoSize = True
        Me.chkOCULTAR_DIG.Location = New System.Drawing.Point(436, 190)
        Me.chkOCULTAR_DIG.Name = "chkOCULTAR_DIG"
        Me.chkOCULTAR_DIG.Size = New System.Drawing.Size(133, 17)
        Me.chkOCULTAR_DIG.TabIndex = 56
        Me.chkOCULTAR_DIG.Text = "Ocultar dígitos teclado"
        Me.chkOCULTAR_DIG.UseVisualStyleBackColor = True
        '
        'chkMASTER
        '
        Me.chkMASTER.AutoSize = True
        Me.chkMASTER.Location = New System.Drawing.Point(277, 190)
        Me.chkMASTER.Name = "chkMASTER"
        Me.chkMASTER.Size = New System.Drawing.Size(88, 17)
        Me.chkMASTER.TabIndex = 55
        Me.chkMASTER.Text = "Ativar Master"
        Me.chkMASTER.UseVisualStyleBackColor = True
        '
        'chkSENHA
        '
        Me.chkSENHA.AutoSize = True
        Me.chkSENHA.Location = New System.Drawing.Point(47, 190)
        Me.chkSENHA.Name = "chkSENHA"
    End Sub

End Class
