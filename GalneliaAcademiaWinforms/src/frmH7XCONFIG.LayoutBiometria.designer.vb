Partial Class frmH7XCONFIG
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.chkSENHA.Size = New System.Drawing.Size(155, 17)
        Me.chkSENHA.TabIndex = 54
        Me.chkSENHA.Text = "Solicitar senha para ajustes"
        Me.chkSENHA.UseVisualStyleBackColor = True
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = My.Resources.Resources.iSEGURANCA
        Me.PictureBox13.Location = New System.Drawing.Point(6, 144)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox13.TabIndex = 53
        Me.PictureBox13.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(44, 158)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(94, 18)
        Me.Label25.TabIndex = 52
        Me.Label25.Text = "Segurança"
        '
        'chkPADRAOD
        '
        Me.chkPADRAOD.AutoSize = True
        Me.chkPADRAOD.Location = New System.Drawing.Point(47, 84)
        Me.chkPADRAOD.Name = "chkPADRAOD"
        Me.chkPADRAOD.Size = New System.Drawing.Size(71, 17)
        Me.chkPADRAOD.TabIndex = 51
        Me.chkPADRAOD.Text = "Padrão D"
        Me.chkPADRAOD.UseVisualStyleBackColor = True
        '
        'chkPADRAOT
        '
        Me.chkPADRAOT.AutoSize = True
        Me.chkPADRAOT.Location = New System.Drawing.Point(47, 107)
        Me.chkPADRAOT.Name = "chkPADRAOT"
        Me.chkPADRAOT.Size = New System.Drawing.Size(70, 17)
        Me.chkPADRAOT.TabIndex = 50
        Me.chkPADRAOT.Text = "Padrão T"
        Me.chkPADRAOT.UseVisualStyleBackColor = True
        '
        'chkLETRAS
        '
        Me.chkLETRAS.AutoSize = True
        Me.chkLETRAS.Location = New System.Drawing.Point(47, 61)
        Me.chkLETRAS.Name = "chkLETRAS"
        Me.chkLETRAS.Size = New System.Drawing.Size(55, 17)
        Me.chkLETRAS.TabIndex = 49
        Me.chkLETRAS.Text = "Letras"
        Me.chkLETRAS.UseVisualStyleBackColor = True
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = My.Resources.Resources.iDIGITOS
        Me.PictureBox11.Location = New System.Drawing.Point(6, 16)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 37
        Me.PictureBox11.TabStop = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(44, 30)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(112, 18)
        Me.Label26.TabIndex = 36
        Me.Label26.Text = "Padrão Livre"
        '
        'pnlDIGITOS
        '
        Me.pnlDIGITOS.Controls.Add(Me.Label48)
        Me.pnlDIGITOS.Controls.Add(Me.lstDIGITOS)
        Me.pnlDIGITOS.Controls.Add(Me.cboDIGITOS)
        Me.pnlDIGITOS.Controls.Add(Me.Label47)
        Me.pnlDIGITOS.Location = New System.Drawing.Point(317, 77)
        Me.pnlDIGITOS.Name = "pnlDIGITOS"
        Me.pnlDIGITOS.Size = New System.Drawing.Size(333, 77)
        Me.pnlDIGITOS.TabIndex = 75
        Me.pnlDIGITOS.Visible = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(9, 5)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(111, 13)
        Me.Label48.TabIndex = 73
        Me.Label48.Text = "Número de dígitos"
        '
        'lstDIGITOS
        '
        Me.lstDIGITOS.ColumnWidth = 20
        Me.lstDIGITOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstDIGITOS.FormattingEnabled = True
        Me.lstDIGITOS.Location = New System.Drawing.Point(12, 44)
        Me.lstDIGITOS.MultiColumn = True
        Me.lstDIGITOS.Name = "lstDIGITOS"
        Me.lstDIGITOS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstDIGITOS.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstDIGITOS.Size = New System.Drawing.Size(307, 17)
        Me.lstDIGITOS.TabIndex = 40
        '
        'cboDIGITOS
        '
        Me.cboDIGITOS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDIGITOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboDIGITOS.FormattingEnabled = True
        Me.cboDIGITOS.Location = New System.Drawing.Point(191, 2)
        Me.cboDIGITOS.Name = "cboDIGITOS"
        Me.cboDIGITOS.Size = New System.Drawing.Size(124, 21)
        Me.cboDIGITOS.TabIndex = 72
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(9, 28)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(247, 13)
        Me.Label47.TabIndex = 71
        Me.Label47.Text = "Selecione os dígitos não válidos do cartão"
        '
        'tbpBIOMETRIA
        '
        Me.tbpBIOMETRIA.Controls.Add(Me.btnREC_DIG)
        Me.tbpBIOMETRIA.Controls.Add(Me.btnENVIAR_DIG)
        Me.tbpBIOMETRIA.Controls.Add(Me.lblSENSIBILIDADE)
        Me.tbpBIOMETRIA.Controls.Add(Me.lblQUALIDADE)
        Me.tbpBIOMETRIA.Controls.Add(Me.lblRAPIDO)
        Me.tbpBIOMETRIA.Controls.Add(Me.lblSEGURANCA)
        Me.tbpBIOMETRIA.Controls.Add(Me.Label27)
        Me.tbpBIOMETRIA.Controls.Add(Me.Label32)
        Me.tbpBIOMETRIA.Controls.Add(Me.Label33)
        Me.tbpBIOMETRIA.Controls.Add(Me.Label34)
        Me.tbpBIOMETRIA.Controls.Add(Me.Label35)
        Me.tbpBIOMETRIA.Controls.Add(Me.Label28)
        Me.tbpBIOMETRIA.Controls.Add(Me.PictureBox12)
        Me.tbpBIOMETRIA.Controls.Add(Me.Label31)
        Me.tbpBIOMETRIA.Controls.Add(Me.btnBIOPADRAO)
        Me.tbpBIOMETRIA.Controls.Add(Me.optINTERNO)
        Me.tbpBIOMETRIA.Controls.Add(Me.optEXTERNO)
        Me.tbpBIOMETRIA.Controls.Add(Me.trkSENSIBILIDADE)
        Me.tbpBIOMETRIA.Controls.Add(Me.trkQUALIDADE)
        Me.tbpBIOMETRIA.Controls.Add(Me.trkRAPIDO)
        Me.tbpBIOMETRIA.Controls.Add(Me.trkSEGURANCA)
        Me.tbpBIOMETRIA.Location = New System.Drawing.Point(4, 22)
        Me.tbpBIOMETRIA.Name = "tbpBIOMETRIA"
        Me.tbpBIOMETRIA.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpBIOMETRIA.Size = New System.Drawing.Size(675, 447)
        Me.tbpBIOMETRIA.TabIndex = 4
        Me.tbpBIOMETRIA.Text = "Biometria S"
        Me.tbpBIOMETRIA.UseVisualStyleBackColor = True
        '
        'btnREC_DIG
        '
        Me.btnREC_DIG.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnREC_DIG.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnREC_DIG.Location = New System.Drawing.Point(549, 377)
        Me.btnREC_DIG.Name = "btnREC_DIG"
        Me.btnREC_DIG.Size = New System.Drawing.Size(82, 20)
        Me.btnREC_DIG.TabIndex = 56
        Me.btnREC_DIG.Text = "Receber"
        Me.btnREC_DIG.UseVisualStyleBackColor = True
        '
        'btnENVIAR_DIG
        '
        Me.btnENVIAR_DIG.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnENVIAR_DIG.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnENVIAR_DIG.Location = New System.Drawing.Point(461, 377)
        Me.btnENVIAR_DIG.Name = "btnENVIAR_DIG"
        Me.btnENVIAR_DIG.Size = New System.Drawing.Size(82, 20)
        Me.btnENVIAR_DIG.TabIndex = 55
        Me.btnENVIAR_DIG.Text = "Enviar"
        Me.btnENVIAR_DIG.UseVisualStyleBackColor = True
        '
        'lblSENSIBILIDADE
        '
        Me.lblSENSIBILIDADE.AutoSize = True
        Me.lblSENSIBILIDADE.Location = New System.Drawing.Point(297, 331)
        Me.lblSENSIBILIDADE.Name = "lblSENSIBILIDADE"
        Me.lblSENSIBILIDADE.Size = New System.Drawing.Size(21, 13)
        Me.lblSENSIBILIDADE.TabIndex = 54
        Me.lblSENSIBILIDADE.Text = "48"
        '
        'lblQUALIDADE
        '
        Me.lblQUALIDADE.AutoSize = True
        Me.lblQUALIDADE.Location = New System.Drawing.Point(297, 304)
        Me.lblQUALIDADE.Name = "lblQUALIDADE"
        Me.lblQUALIDADE.Size = New System.Drawing.Size(21, 13)
        Me.lblQUALIDADE.TabIndex = 53
        Me.lblQUALIDADE.Text = "48"
        '
        'lblRAPIDO
        '
        Me.lblRAPIDO.AutoSize = True
        Me.lblRAPIDO.Location = New System.Drawing.Point(297, 277)
        Me.lblRAPIDO.Name = "lblRAPIDO"
        Me.lblRAPIDO.Size = New System.Drawing.Size(21, 13)
        Me.lblRAPIDO.TabIndex = 52
        Me.lblRAPIDO.Text = "48"
        '
        'lblSEGURANCA
        '
        Me.lblSEGURANCA.AutoSize = True
        Me.lblSEGURANCA.Location = New System.Drawing.Point(297, 250)
        Me.lblSEGURANCA.Name = "lblSEGURANCA"
        Me.lblSEGURANCA.Size = New System.Drawing.Size(21, 13)
        Me.lblSEGURANCA.TabIndex = 51
        Me.lblSEGURANCA.Text = "48"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(51, 209)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(147, 13)
        Me.Label27.TabIndex = 50
        Me.Label27.Text = "Captura e Verificação"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(82, 331)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(82, 13)
        Me.Label32.TabIndex = 48
        Me.Label32.Text = "Sensibilidade"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(82, 304)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(138, 13)
        Me.Label33.TabIndex = 47
        Me.Label33.Text = "Qualidade do Cadastro"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(82, 277)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(80, 13)
        Me.Label34.TabIndex = 46
        Me.Label34.Text = "Modo Rápido"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(82, 250)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(153, 13)
        Me.Label35.TabIndex = 45
        Me.Label35.Text = "Segurança da Verificação"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(48, 128)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(187, 13)
        Me.Label28.TabIndex = 40
        Me.Label28.Text = "Condições de Luminosidade"
        '
        'PictureBox12
        '
        Me.PictureBox12.Location = New System.Drawing.Point(6, 20)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox12.TabIndex = 37
        Me.PictureBox12.TabStop = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(44, 30)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(303, 18)
        Me.Label31.TabIndex = 36
        Me.Label31.Text = "Configurações do Módulo Biométrico"
        '
        'btnBIOPADRAO
        '
        Me.btnBIOPADRAO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBIOPADRAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBIOPADRAO.Location = New System.Drawing.Point(51, 82)
        Me.btnBIOPADRAO.Name = "btnBIOPADRAO"
        Me.btnBIOPADRAO.Size = New System.Drawing.Size(108, 20)
        Me.btnBIOPADRAO.TabIndex = 6
        Me.btnBIOPADRAO.Text = "Mostrar Padrão"
        Me.btnBIOPADRAO.UseVisualStyleBackColor = True
        '
        'optINTERNO
        '
        Me.optINTERNO.AutoSize = True
        Me.optINTERNO.Checked = True
        Me.optINTERNO.Location = New System.Drawing.Point(327, 161)
        Me.optINTERNO.Name = "optINTERNO"
        Me.optINTERNO.Size = New System.Drawing.Size(105, 17)
        Me.optINTERNO.TabIndex = 5
        Me.optINTERNO.TabStop = True
        Me.optINTERNO.Text = "Ambiente Interno"
        Me.optINTERNO.UseVisualStyleBackColor = True
        '
        'optEXTERNO
        '
        Me.optEXTERNO.AutoSize = True
        Me.optEXTERNO.Location = New System.Drawing.Point(85, 161)
        Me.optEXTERNO.Name = "optEXTERNO"
        Me.optEXTERNO.Size = New System.Drawing.Size(108, 17)
        Me.optEXTERNO.TabIndex = 4
        Me.optEXTERNO.TabStop = True
        Me.optEXTERNO.Text = "Ambiente Externo"
        Me.optEXTERNO.UseVisualStyleBackColor = True
        '
        'trkSENSIBILIDADE
        '
        Me.trkSENSIBILIDADE.Location = New System.Drawing.Point(327, 323)
        Me.trkSENSIBILIDADE.Maximum = 55
        Me.trkSENSIBILIDADE.Minimum = 48
        Me.trkSENSIBILIDADE.Name = "trkSENSIBILIDADE"
        Me.trkSENSIBILIDADE.Size = New System.Drawing.Size(145, 45)
        Me.trkSENSIBILIDADE.TabIndex = 3
        Me.trkSENSIBILIDADE.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trkSENSIBILIDADE.Value = 48
        '
        'trkQUALIDADE
        '
        Me.trkQUALIDADE.Location = New System.Drawing.Point(327, 296)
        Me.trkQUALIDADE.Maximum = 51
        Me.trkQUALIDADE.Minimum = 48
        Me.trkQUALIDADE.Name = "trkQUALIDADE"
        Me.trkQUALIDADE.Size = New System.Drawing.Size(145, 45)
        Me.trkQUALIDADE.TabIndex = 2
        Me.trkQUALIDADE.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trkQUALIDADE.Value = 48
        '
        'trkRAPIDO
        '
        Me.trkRAPIDO.Location = New System.Drawing.Point(327, 272)
        Me.trkRAPIDO.Maximum = 54
        Me.trkRAPIDO.Minimum = 48
        Me.trkRAPIDO.Name = "trkRAPIDO"
        Me.trkRAPIDO.Size = New System.Drawing.Size(145, 45)
        Me.trkRAPIDO.TabIndex = 1
        Me.trkRAPIDO.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trkRAPIDO.Value = 48
        '
        'trkSEGURANCA
        '
        Me.trkSEGURANCA.Location = New System.Drawing.Point(327, 245)
        Me.trkSEGURANCA.Maximum = 82
        Me.trkSEGURANCA.Minimum = 48
        Me.trkSEGURANCA.Name = "trkSEGURANCA"
        Me.trkSEGURANCA.Size = New System.Drawing.Size(145, 45)
        Me.trkSEGURANCA.TabIndex = 0
        Me.trkSEGURANCA.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trkSEGURANCA.Value = 48
        '
        'tbpFORMATACAO
        '
        Me.tbpFORMATACAO.Controls.Add(Me.cmdVERIFICA_FORM)
        Me.tbpFORMATACAO.Controls.Add(Me.btnFORMATACAO)
        Me.tbpFORMATACAO.Controls.Add(Me.chkMENSAGENS)
        Me.tbpFORMATACAO.Controls.Add(Me.chkHORARIOS)
        Me.tbpFORMATACAO.Controls.Add(Me.chkLISTA)
        Me.tbpFORMATACAO.Controls.Add(Me.chkACIONAMENTOS)
        Me.tbpFORMATACAO.Controls.Add(Me.chkFERIADOS)
        Me.tbpFORMATACAO.Controls.Add(Me.chkFUNCOES)
        Me.tbpFORMATACAO.Controls.Add(Me.NumericUpDown1)
        Me.tbpFORMATACAO.Controls.Add(Me.tbcFORMATACAO)
        Me.tbpFORMATACAO.Location = New System.Drawing.Point(4, 22)
        Me.tbpFORMATACAO.Name = "tbpFORMATACAO"
        Me.tbpFORMATACAO.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpFORMATACAO.Size = New System.Drawing.Size(675, 447)
        Me.tbpFORMATACAO.TabIndex = 5
        Me.tbpFORMATACAO.Text = "Formatação"
        Me.tbpFORMATACAO.UseVisualStyleBackColor = True
        '
        'cmdVERIFICA_FORM
        '
        Me.cmdVERIFICA_FORM.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdVERIFICA_FORM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVERIFICA_FORM.Location = New System.Drawing.Point(19, 380)
        Me.cmdVERIFICA_FORM.Name = "cmdVERIFICA_FORM"
        Me.cmdVERIFICA_FORM.Size = New System.Drawing.Size(167, 20)
        Me.cmdVERIFICA_FORM.TabIndex = 8
        Me.cmdVERIFICA_FORM.Text = "Verificar Formatação Atual"
        Me.cmdVERIFICA_FORM.UseVisualStyleBackColor = True
        '
        'btnFORMATACAO
        '
        Me.btnFORMATACAO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFORMATACAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFORMATACAO.Location = New System.Drawing.Point(579, 380)
        Me.btnFORMATACAO.Name = "btnFORMATACAO"
        Me.btnFORMATACAO.Size = New System.Drawing.Size(84, 20)
        Me.btnFORMATACAO.TabIndex = 7
        Me.btnFORMATACAO.Text = "Formatar"
        Me.btnFORMATACAO.UseVisualStyleBackColor = True
        '
        'chkMENSAGENS
        '
        Me.chkMENSAGENS.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkMENSAGENS.Image = My.Resources.Resources.btMSG
        Me.chkMENSAGENS.Location = New System.Drawing.Point(560, 18)
        Me.chkMENSAGENS.Name = "chkMENSAGENS"
        Me.chkMENSAGENS.Size = New System.Drawing.Size(103, 87)
        Me.chkMENSAGENS.TabIndex = 5
        Me.chkMENSAGENS.Text = "Msg. Específica"
        Me.chkMENSAGENS.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkMENSAGENS.UseVisualStyleBackColor = False
        '
        'chkHORARIOS
        '
        Me.chkHORARIOS.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkHORARIOS.Image = My.Resources.Resources.btHORARIO
        Me.chkHORARIOS.Location = New System.Drawing.Point(451, 18)
        Me.chkHORARIOS.Name = "chkHORARIOS"
        Me.chkHORARIOS.Size = New System.Drawing.Size(103, 87)
        Me.chkHORARIOS.TabIndex = 4
        Me.chkHORARIOS.Text = "Horários"
        Me.chkHORARIOS.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkHORARIOS.UseVisualStyleBackColor = False
        '
        'chkLISTA
        '
        Me.chkLISTA.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkLISTA.Image = My.Resources.Resources.btiLISTA
        Me.chkLISTA.Location = New System.Drawing.Point(342, 18)
        Me.chkLISTA.Name = "chkLISTA"
        Me.chkLISTA.Size = New System.Drawing.Size(103, 87)
        Me.chkLISTA.TabIndex = 3
        Me.chkLISTA.Text = "Lista de Acesso"
        Me.chkLISTA.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkLISTA.UseVisualStyleBackColor = False
        '
        'chkACIONAMENTOS
        '
        Me.chkACIONAMENTOS.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkACIONAMENTOS.Image = My.Resources.Resources.btACIONAMENTO
        Me.chkACIONAMENTOS.Location = New System.Drawing.Point(233, 18)
        Me.chkACIONAMENTOS.Name = "chkACIONAMENTOS"
        Me.chkACIONAMENTOS.Size = New System.Drawing.Size(103, 87)
        Me.chkACIONAMENTOS.TabIndex = 2
        Me.chkACIONAMENTOS.Text = "Acionamentos"
        Me.chkACIONAMENTOS.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkACIONAMENTOS.UseVisualStyleBackColor = False
        '
        'chkFERIADOS
        '
        Me.chkFERIADOS.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkFERIADOS.Image = My.Resources.Resources.btFERIADO
        Me.chkFERIADOS.Location = New System.Drawing.Point(124, 18)
        Me.chkFERIADOS.Name = "chkFERIADOS"
        Me.chkFERIADOS.Size = New System.Drawing.Size(103, 87)
        Me.chkFERIADOS.TabIndex = 1
        Me.chkFERIADOS.Text = "Feriados"
        Me.chkFERIADOS.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkFERIADOS.UseVisualStyleBackColor = False
        '
        'chkFUNCOES
        '
        Me.chkFUNCOES.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkFUNCOES.Image = My.Resources.Resources.btFUNCOES
        Me.chkFUNCOES.Location = New System.Drawing.Point(15, 18)
        Me.chkFUNCOES.Name = "chkFUNCOES"
        Me.chkFUNCOES.Size = New System.Drawing.Size(103, 87)
        Me.chkFUNCOES.TabIndex = 0
        Me.chkFUNCOES.Text = "Funções"
        Me.chkFUNCOES.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkFUNCOES.UseVisualStyleBackColor = False
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(270, 448)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(48, 21)
        Me.NumericUpDown1.TabIndex = 10
        '
        'tbcFORMATACAO
        '
        Me.tbcFORMATACAO.Controls.Add(Me.tbpFUNCOES)
        Me.tbcFORMATACAO.Controls.Add(Me.tbpFERIADOS)
        Me.tbcFORMATACAO.Controls.Add(Me.tbpACIONAMENTOS)
        Me.tbcFORMATACAO.Controls.Add(Me.tbpLISTA)
        Me.tbcFORMATACAO.Controls.Add(Me.tbpHORARIOS)
        Me.tbcFORMATACAO.Controls.Add(Me.tbpMSGESPECIFICA)
        Me.tbcFORMATACAO.Location = New System.Drawing.Point(15, 127)
        Me.tbcFORMATACAO.Name = "tbcFORMATACAO"
        Me.tbcFORMATACAO.SelectedIndex = 0
        Me.tbcFORMATACAO.Size = New System.Drawing.Size(648, 244)
        Me.tbcFORMATACAO.TabIndex = 6
        '
        'tbpFUNCOES
        '
        Me.tbpFUNCOES.Controls.Add(Me.nudFUNCOES)
        Me.tbpFUNCOES.Controls.Add(Me.Label51)
        Me.tbpFUNCOES.Location = New System.Drawing.Point(4, 22)
        Me.tbpFUNCOES.Name = "tbpFUNCOES"
        Me.tbpFUNCOES.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpFUNCOES.Size = New System.Drawing.Size(640, 218)
        Me.tbpFUNCOES.TabIndex = 0
        Me.tbpFUNCOES.Text = "Funções"
        Me.tbpFUNCOES.UseVisualStyleBackColor = True
        '
        'nudFUNCOES
        '
        Me.nudFUNCOES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudFUNCOES.Location = New System.Drawing.Point(29, 43)
        Me.nudFUNCOES.Name = "nudFUNCOES"
        Me.nudFUNCOES.Size = New System.Drawing.Size(74, 21)
        Me.nudFUNCOES.TabIndex = 0
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(26, 27)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(184, 13)
        Me.Label51.TabIndex = 0
        Me.Label51.Text = "Quantas funções você precisa?"
        '
        'tbpFERIADOS
        '
        Me.tbpFERIADOS.Controls.Add(Me.nudFERIADOS)
        Me.tbpFERIADOS.Controls.Add(Me.Label52)
        Me.tbpFERIADOS.Location = New System.Drawing.Point(4, 22)
        Me.tbpFERIADOS.Name = "tbpFERIADOS"
        Me.tbpFERIADOS.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpFERIADOS.Size = New System.Drawing.Size(640, 218)
        Me.tbpFERIADOS.TabIndex = 1
        Me.tbpFERIADOS.Text = "Feriados"
        Me.tbpFERIADOS.UseVisualStyleBackColor = True
        '
        'nudFERIADOS
        '
        Me.nudFERIADOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudFERIADOS.Location = New System.Drawing.Point(29, 43)
        Me.nudFERIADOS.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nudFERIADOS.Name = "nudFERIADOS"
        Me.nudFERIADOS.Size = New System.Drawing.Size(74, 21)
        Me.nudFERIADOS.TabIndex = 0
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(26, 27)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(295, 13)
        Me.Label52.TabIndex = 2
        Me.Label52.Text = "Quantos feriados sua empresa considera por ano?"
        '
        'tbpACIONAMENTOS
        '
        Me.tbpACIONAMENTOS.Controls.Add(Me.nudACIONAMENTOS)
        Me.tbpACIONAMENTOS.Controls.Add(Me.Label53)
        Me.tbpACIONAMENTOS.Location = New System.Drawing.Point(4, 22)
        Me.tbpACIONAMENTOS.Name = "tbpACIONAMENTOS"
        Me.tbpACIONAMENTOS.Size = New System.Drawing.Size(640, 218)
        Me.tbpACIONAMENTOS.TabIndex = 2
        Me.tbpACIONAMENTOS.Text = "Acionamentos e Sirene"
        Me.tbpACIONAMENTOS.UseVisualStyleBackColor = True
        '
        'nudACIONAMENTOS
        '
        Me.nudACIONAMENTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudACIONAMENTOS.Location = New System.Drawing.Point(29, 43)
        Me.nudACIONAMENTOS.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudACIONAMENTOS.Name = "nudACIONAMENTOS"
        Me.nudACIONAMENTOS.Size = New System.Drawing.Size(74, 21)
        Me.nudACIONAMENTOS.TabIndex = 0
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(26, 27)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(281, 13)
        Me.Label53.TabIndex = 2
        Me.Label53.Text = "Quantos acionamentos você precisa configurar?"
        '
        'tbpLISTA
        '
        Me.tbpLISTA.Controls.Add(Me.nudCOLABORADORES)
        Me.tbpLISTA.Controls.Add(Me.Label54)
        Me.tbpLISTA.Location = New System.Drawing.Point(4, 22)
        Me.tbpLISTA.Name = "tbpLISTA"
        Me.tbpLISTA.Size = New System.Drawing.Size(640, 218)
        Me.tbpLISTA.TabIndex = 3
        Me.tbpLISTA.Text = "Lista de Acesso"
        Me.tbpLISTA.UseVisualStyleBackColor = True
        '
        'nudCOLABORADORES
        '
        Me.nudCOLABORADORES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudCOLABORADORES.Location = New System.Drawing.Point(29, 43)
        Me.nudCOLABORADORES.Maximum = New Decimal(New Integer() {5418, 0, 0, 0})
        Me.nudCOLABORADORES.Name = "nudCOLABORADORES"
        Me.nudCOLABORADORES.Size = New System.Drawing.Size(74, 21)
        Me.nudCOLABORADORES.TabIndex = 0
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(26, 27)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(262, 13)
        Me.Label54.TabIndex = 2
        Me.Label54.Text = "Quantos colaboradores deve suporta a lista?"
        '
        'tbpHORARIOS
        '
        Me.tbpHORARIOS.Controls.Add(Me.nudESCALAS)
        Me.tbpHORARIOS.Controls.Add(Me.Label59)
        Me.tbpHORARIOS.Controls.Add(Me.nudDURACAO)
        Me.tbpHORARIOS.Controls.Add(Me.Label58)
        Me.tbpHORARIOS.Controls.Add(Me.nudPERHOR)
        Me.tbpHORARIOS.Controls.Add(Me.Label57)
        Me.tbpHORARIOS.Controls.Add(Me.nudHORARIOS)
        Me.tbpHORARIOS.Controls.Add(Me.Label56)
        Me.tbpHORARIOS.Controls.Add(Me.nudPERIODOS)
        Me.tbpHORARIOS.Controls.Add(Me.Label55)
        Me.tbpHORARIOS.Location = New System.Drawing.Point(4, 22)
        Me.tbpHORARIOS.Name = "tbpHORARIOS"
        Me.tbpHORARIOS.Size = New System.Drawing.Size(640, 218)
        Me.tbpHORARIOS.TabIndex = 4
        Me.tbpHORARIOS.Text = "Horários"
        Me.tbpHORARIOS.UseVisualStyleBackColor = True
        '
        'nudESCALAS
        '
        Me.nudESCALAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudESCALAS.Location = New System.Drawing.Point(29, 149)
        Me.nudESCALAS.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudESCALAS.Name = "nudESCALAS"
        Me.nudESCALAS.Size = New System.Drawing.Size(74, 21)
        Me.nudESCALAS.TabIndex = 3
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(26, 133)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(229, 13)
        Me.Label59.TabIndex = 10
        Me.Label59.Text = "Quantas escalas sua empresa precisa?"
        '
        'nudDURACAO
        '
        Me.nudDURACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudDURACAO.Location = New System.Drawing.Point(332, 149)
        Me.nudDURACAO.Maximum = New Decimal(New Integer() {124, 0, 0, 0})
        Me.nudDURACAO.Name = "nudDURACAO"
        Me.nudDURACAO.Size = New System.Drawing.Size(74, 21)
        Me.nudDURACAO.TabIndex = 4
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(329, 133)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(244, 13)
        Me.Label58.TabIndex = 8
        Me.Label58.Text = "Qual a duração da maior escala em dias?"
        '
        'nudPERHOR
        '
        Me.nudPERHOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudPERHOR.Location = New System.Drawing.Point(332, 95)
        Me.nudPERHOR.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudPERHOR.Name = "nudPERHOR"
        Me.nudPERHOR.Size = New System.Drawing.Size(74, 21)
        Me.nudPERHOR.TabIndex = 2
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(329, 79)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(229, 13)
        Me.Label57.TabIndex = 6
        Me.Label57.Text = "Quantos períodos possui cada horário?"
        '
        'nudHORARIOS
        '
        Me.nudHORARIOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudHORARIOS.Location = New System.Drawing.Point(29, 95)
        Me.nudHORARIOS.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudHORARIOS.Name = "nudHORARIOS"
        Me.nudHORARIOS.Size = New System.Drawing.Size(74, 21)
        Me.nudHORARIOS.TabIndex = 1
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(26, 79)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(234, 13)
        Me.Label56.TabIndex = 4
        Me.Label56.Text = "Quantos horários sua empresa precisa?"
        '
        'nudPERIODOS
        '
        Me.nudPERIODOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudPERIODOS.Location = New System.Drawing.Point(29, 43)
        Me.nudPERIODOS.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPERIODOS.Name = "nudPERIODOS"
        Me.nudPERIODOS.Size = New System.Drawing.Size(74, 21)
        Me.nudPERIODOS.TabIndex = 0
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(26, 27)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(236, 13)
        Me.Label55.TabIndex = 2
        Me.Label55.Text = "Quantos períodos sua empresa precisa?"
        '
        'tbpMSGESPECIFICA
        '
        Me.tbpMSGESPECIFICA.Controls.Add(Me.nudUSUMENS)
        Me.tbpMSGESPECIFICA.Controls.Add(Me.Label61)
        Me.tbpMSGESPECIFICA.Controls.Add(Me.nudMENSAGENS)
        Me.tbpMSGESPECIFICA.Controls.Add(Me.Label60)
        Me.tbpMSGESPECIFICA.Location = New System.Drawing.Point(4, 22)
        Me.tbpMSGESPECIFICA.Name = "tbpMSGESPECIFICA"
        Me.tbpMSGESPECIFICA.Size = New System.Drawing.Size(640, 218)
        Me.tbpMSGESPECIFICA.TabIndex = 5
        Me.tbpMSGESPECIFICA.Text = "Msg. Específica"
        Me.tbpMSGESPECIFICA.UseVisualStyleBackColor = True
        '
        'nudUSUMENS
        '
        Me.nudUSUMENS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudUSUMENS.Location = New System.Drawing.Point(29, 95)
        Me.nudUSUMENS.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudUSUMENS.Name = "nudUSUMENS"
        Me.nudUSUMENS.Size = New System.Drawing.Size(74, 21)
        Me.nudUSUMENS.TabIndex = 1
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(26, 79)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(305, 13)
        Me.Label61.TabIndex = 6
        Me.Label61.Text = "Determine a quantidade de usuários por mensagem"
        '
        'nudMENSAGENS
        '
        Me.nudMENSAGENS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.nudMENSAGENS.Location = New System.Drawing.Point(29, 43)
        Me.nudMENSAGENS.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudMENSAGENS.Name = "nudMENSAGENS"
        Me.nudMENSAGENS.Size = New System.Drawing.Size(74, 21)
        Me.nudMENSAGENS.TabIndex = 0
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(26, 27)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(268, 13)
        Me.Label60.TabIndex = 4
        Me.Label60.Text = "Quantas mensagens específicas você deseja?"
        '
        'tbpMENSAGENS
        '
        Me.tbpMENSAGENS.Controls.Add(Me.lblORION_CR)
        Me.tbpMENSAGENS.Controls.Add(Me.btnMSG_ENVIAR)
        Me.tbpMENSAGENS.Controls.Add(Me.btnMSG_RECEBER)
        Me.tbpMENSAGENS.Controls.Add(Me.TabControl1)
        Me.tbpMENSAGENS.Location = New System.Drawing.Point(4, 22)
        Me.tbpMENSAGENS.Name = "tbpMENSAGENS"
        Me.tbpMENSAGENS.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpMENSAGENS.Size = New System.Drawing.Size(675, 447)
        Me.tbpMENSAGENS.TabIndex = 6
        Me.tbpMENSAGENS.Text = "Mensagens Padrão"
        Me.tbpMENSAGENS.UseVisualStyleBackColor = True
        '
        'lblORION_CR
        '
        Me.lblORION_CR.BackColor = System.Drawing.SystemColors.Info
        Me.lblORION_CR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblORION_CR.Location = New System.Drawing.Point(28, 354)
        Me.lblORION_CR.Name = "lblORION_CR"
        Me.lblORION_CR.Size = New System.Drawing.Size(613, 25)
        Me.lblORION_CR.TabIndex = 119
        Me.lblORION_CR.Text = "Para equipamentos Orion CR, as mensagens configuradas aqui são utilizadas para imp" & _
            "ressão dos tickets."
        Me.lblORION_CR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblORION_CR.Visible = False
        '
        'btnMSG_ENVIAR
        '
        Me.btnMSG_ENVIAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMSG_ENVIAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMSG_ENVIAR.Location = New System.Drawing.Point(467, 309)
        Me.btnMSG_ENVIAR.Name = "btnMSG_ENVIAR"
        Me.btnMSG_ENVIAR.Size = New System.Drawing.Size(84, 20)
        Me.btnMSG_ENVIAR.TabIndex = 6
        Me.btnMSG_ENVIAR.Text = "Enviar"
        Me.btnMSG_ENVIAR.UseVisualStyleBackColor = True
        '
        'btnMSG_RECEBER
        '
        Me.btnMSG_RECEBER.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMSG_RECEBER.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMSG_RECEBER.Location = New System.Drawing.Point(557, 309)
        Me.btnMSG_RECEBER.Name = "btnMSG_RECEBER"
        Me.btnMSG_RECEBER.Size = New System.Drawing.Size(84, 20)
        Me.btnMSG_RECEBER.TabIndex = 7
        Me.btnMSG_RECEBER.Text = "Receber"
        Me.btnMSG_RECEBER.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tbpPADRAO)
        Me.TabControl1.Controls.Add(Me.tbpENTRADA)
        Me.TabControl1.Controls.Add(Me.tbpSAIDA)
        Me.TabControl1.Location = New System.Drawing.Point(28, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(613, 268)
        Me.TabControl1.TabIndex = 0
        '
        'tbpPADRAO
        '
        Me.tbpPADRAO.Controls.Add(Me.txtPADRAOLINHA2)
        Me.tbpPADRAO.Controls.Add(Me.txtPADRAOLINHA1)
        Me.tbpPADRAO.Controls.Add(Me.cboMENSPADRAO)
        Me.tbpPADRAO.Controls.Add(Me.Label4)
        Me.tbpPADRAO.Controls.Add(Me.PictureBox16)
        Me.tbpPADRAO.Controls.Add(Me.PictureBox15)
        Me.tbpPADRAO.ForeColor = System.Drawing.Color.DarkBlue
        Me.tbpPADRAO.Location = New System.Drawing.Point(4, 22)
        Me.tbpPADRAO.Name = "tbpPADRAO"
        Me.tbpPADRAO.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpPADRAO.Size = New System.Drawing.Size(605, 242)
        Me.tbpPADRAO.TabIndex = 0
        Me.tbpPADRAO.Text = "Padrão"
        Me.tbpPADRAO.UseVisualStyleBackColor = True
        '
        'txtPADRAOLINHA2
        '
        Me.txtPADRAOLINHA2.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPADRAOLINHA2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPADRAOLINHA2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPADRAOLINHA2.Location = New System.Drawing.Point(162, 146)
        Me.txtPADRAOLINHA2.MaxLength = 16
        Me.txtPADRAOLINHA2.Name = "txtPADRAOLINHA2"
        Me.txtPADRAOLINHA2.Size = New System.Drawing.Size(166, 19)
        Me.txtPADRAOLINHA2.TabIndex = 44
        '
        'txtPADRAOLINHA1
        '
        Me.txtPADRAOLINHA1.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPADRAOLINHA1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPADRAOLINHA1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPADRAOLINHA1.Location = New System.Drawing.Point(162, 132)
        Me.txtPADRAOLINHA1.MaxLength = 16
        Me.txtPADRAOLINHA1.Name = "txtPADRAOLINHA1"
        Me.txtPADRAOLINHA1.Size = New System.Drawing.Size(166, 19)
        Me.txtPADRAOLINHA1.TabIndex = 43
        '
        'cboMENSPADRAO
        '
        Me.cboMENSPADRAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMENSPADRAO.ForeColor = System.Drawing.Color.MediumBlue
        Me.cboMENSPADRAO.FormattingEnabled = True
        Me.cboMENSPADRAO.Location = New System.Drawing.Point(58, 32)
        Me.cboMENSPADRAO.Name = "cboMENSPADRAO"
        Me.cboMENSPADRAO.Size = New System.Drawing.Size(268, 21)
        Me.cboMENSPADRAO.TabIndex = 40
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(55, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Estilo"
        '
        'PictureBox16
        '
        Me.PictureBox16.Image = My.Resources.Resources.iPADRAO
        Me.PictureBox16.Location = New System.Drawing.Point(6, 21)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox16.TabIndex = 1
        Me.PictureBox16.TabStop = False
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = My.Resources.Resources.iDISPLAY
        Me.PictureBox15.Location = New System.Drawing.Point(58, 76)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(380, 146)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox15.TabIndex = 0
        Me.PictureBox15.TabStop = False
        '
        'tbpENTRADA
        '
        Me.tbpENTRADA.Controls.Add(Me.txtENTRADALINHA2)
        Me.tbpENTRADA.Controls.Add(Me.txtENTRADALINHA1)
        Me.tbpENTRADA.Controls.Add(Me.Label30)
        Me.tbpENTRADA.Controls.Add(Me.nudMENSENTRADA)
        Me.tbpENTRADA.Controls.Add(Me.cboMENSENTRADA)
        Me.tbpENTRADA.Controls.Add(Me.Label36)
        Me.tbpENTRADA.Controls.Add(Me.PictureBox21)
        Me.tbpENTRADA.Controls.Add(Me.PictureBox17)
        Me.tbpENTRADA.Location = New System.Drawing.Point(4, 22)
        Me.tbpENTRADA.Name = "tbpENTRADA"
        Me.tbpENTRADA.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpENTRADA.Size = New System.Drawing.Size(605, 242)
        Me.tbpENTRADA.TabIndex = 1
        Me.tbpENTRADA.Text = "Entrada"
        Me.tbpENTRADA.UseVisualStyleBackColor = True
        '
        'txtENTRADALINHA2
        '
        Me.txtENTRADALINHA2.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtENTRADALINHA2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtENTRADALINHA2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtENTRADALINHA2.Location = New System.Drawing.Point(162, 146)
        Me.txtENTRADALINHA2.MaxLength = 16
        Me.txtENTRADALINHA2.Name = "txtENTRADALINHA2"
        Me.txtENTRADALINHA2.Size = New System.Drawing.Size(166, 19)
        Me.txtENTRADALINHA2.TabIndex = 51
        '
        'txtENTRADALINHA1
        '
        Me.txtENTRADALINHA1.BackColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtENTRADALINHA1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtENTRADALINHA1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtENTRADALINHA1.Location = New System.Drawing.Point(162, 132)
        Me.txtENTRADALINHA1.MaxLength = 16
        Me.txtENTRADALINHA1.Name = "txtENTRADALINHA1"
        Me.txtENTRADALINHA1.Size = New System.Drawing.Size(166, 19)
        Me.txtENTRADALINHA1.TabIndex = 50
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label30.Location = New System.Drawing.Point(344, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(123, 13)
        Me.Label30.TabIndex = 49
        Me.Label30.Text = "Duração (segundos)"
        '
        'nudMENSENTRADA
        '
        Me.nudMENSENTRADA.ForeColor = System.Drawing.Color.DarkBlue
        Me.nudMENSENTRADA.Location = New System.Drawing.Point(347, 32)
    End Sub

End Class
