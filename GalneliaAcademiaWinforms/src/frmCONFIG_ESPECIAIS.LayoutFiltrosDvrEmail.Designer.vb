Partial Public Class frmCONFIG_ESPECIAIS
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCONFIG_ESPECIAIS))
        Me.txtQUALIDADE_MIN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtQUALIDADE_MIN.Location = New System.Drawing.Point(153, 239)
        Me.txtQUALIDADE_MIN.MaxLength = 3
        Me.txtQUALIDADE_MIN.Name = "txtQUALIDADE_MIN"
        Me.txtQUALIDADE_MIN.Size = New System.Drawing.Size(34, 21)
        Me.txtQUALIDADE_MIN.TabIndex = 106
        Me.txtQUALIDADE_MIN.Text = "70"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(240, 154)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(61, 13)
        Me.Label21.TabIndex = 109
        Me.Label21.Text = "segundos"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(18, 154)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(168, 13)
        Me.Label20.TabIndex = 108
        Me.Label20.Text = "Tempo máximo de pesquisa"
        '
        'txtTEMPO_PESQUISA
        '
        Me.txtTEMPO_PESQUISA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtTEMPO_PESQUISA.Location = New System.Drawing.Point(192, 146)
        Me.txtTEMPO_PESQUISA.MaxLength = 1
        Me.txtTEMPO_PESQUISA.Name = "txtTEMPO_PESQUISA"
        Me.txtTEMPO_PESQUISA.Size = New System.Drawing.Size(33, 21)
        Me.txtTEMPO_PESQUISA.TabIndex = 105
        Me.txtTEMPO_PESQUISA.Text = "0"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(18, 105)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(115, 13)
        Me.Label46.TabIndex = 106
        Me.Label46.Text = "Biometria Online"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(18, 127)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(116, 13)
        Me.Label19.TabIndex = 105
        Me.Label19.Text = "Nível de segurança"
        '
        'txtNIVEL_SEGURANCA
        '
        Me.txtNIVEL_SEGURANCA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNIVEL_SEGURANCA.Location = New System.Drawing.Point(154, 119)
        Me.txtNIVEL_SEGURANCA.MaxLength = 1
        Me.txtNIVEL_SEGURANCA.Name = "txtNIVEL_SEGURANCA"
        Me.txtNIVEL_SEGURANCA.Size = New System.Drawing.Size(33, 21)
        Me.txtNIVEL_SEGURANCA.TabIndex = 104
        Me.txtNIVEL_SEGURANCA.Text = "5"
        '
        'lnkH7X_REGISTRAR
        '
        Me.lnkH7X_REGISTRAR.AutoSize = True
        Me.lnkH7X_REGISTRAR.Location = New System.Drawing.Point(19, 178)
        Me.lnkH7X_REGISTRAR.Name = "lnkH7X_REGISTRAR"
        Me.lnkH7X_REGISTRAR.Size = New System.Drawing.Size(155, 13)
        Me.lnkH7X_REGISTRAR.TabIndex = 5
        Me.lnkH7X_REGISTRAR.TabStop = True
        Me.lnkH7X_REGISTRAR.Text = "Registrar biometria online"
        '
        'txtH7X_VERSAO
        '
        Me.txtH7X_VERSAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtH7X_VERSAO.Location = New System.Drawing.Point(103, 52)
        Me.txtH7X_VERSAO.Name = "txtH7X_VERSAO"
        Me.txtH7X_VERSAO.ReadOnly = True
        Me.txtH7X_VERSAO.Size = New System.Drawing.Size(171, 21)
        Me.txtH7X_VERSAO.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Versão"
        '
        'txtCAM_KERNEL
        '
        Me.txtCAM_KERNEL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCAM_KERNEL.Location = New System.Drawing.Point(103, 18)
        Me.txtCAM_KERNEL.Name = "txtCAM_KERNEL"
        Me.txtCAM_KERNEL.ReadOnly = True
        Me.txtCAM_KERNEL.Size = New System.Drawing.Size(307, 21)
        Me.txtCAM_KERNEL.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(18, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Caminho"
        '
        'pnlFILTROS_PESSOAS
        '
        Me.pnlFILTROS_PESSOAS.BackColor = System.Drawing.Color.White
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.txtFILTRO5_PLURAL)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.Label29)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.txtFILTRO5_SINGULAR)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.Label30)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.txtFILTRO4_PLURAL)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.Label17)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.txtFILTRO4_SINGULAR)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.Label18)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.txtFILTRO3_PLURAL)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.Label15)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.txtFILTRO3_SINGULAR)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.Label16)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.txtFILTRO2_PLURAL)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.Label12)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.txtFILTRO2_SINGULAR)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.Label14)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.txtFILTRO1_PLURAL)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.Label10)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.txtFILTRO1_SINGULAR)
        Me.pnlFILTROS_PESSOAS.Controls.Add(Me.Label9)
        Me.pnlFILTROS_PESSOAS.Location = New System.Drawing.Point(360, 425)
        Me.pnlFILTROS_PESSOAS.Name = "pnlFILTROS_PESSOAS"
        Me.pnlFILTROS_PESSOAS.Size = New System.Drawing.Size(437, 381)
        Me.pnlFILTROS_PESSOAS.TabIndex = 68
        Me.pnlFILTROS_PESSOAS.Visible = False
        '
        'txtFILTRO5_PLURAL
        '
        Me.txtFILTRO5_PLURAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFILTRO5_PLURAL.Location = New System.Drawing.Point(165, 325)
        Me.txtFILTRO5_PLURAL.Name = "txtFILTRO5_PLURAL"
        Me.txtFILTRO5_PLURAL.Size = New System.Drawing.Size(244, 21)
        Me.txtFILTRO5_PLURAL.TabIndex = 25
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(28, 333)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(91, 13)
        Me.Label29.TabIndex = 24
        Me.Label29.Text = "Filtro 5 - Plural"
        '
        'txtFILTRO5_SINGULAR
        '
        Me.txtFILTRO5_SINGULAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFILTRO5_SINGULAR.Location = New System.Drawing.Point(165, 298)
        Me.txtFILTRO5_SINGULAR.Name = "txtFILTRO5_SINGULAR"
        Me.txtFILTRO5_SINGULAR.Size = New System.Drawing.Size(244, 21)
        Me.txtFILTRO5_SINGULAR.TabIndex = 23
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(28, 306)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(106, 13)
        Me.Label30.TabIndex = 22
        Me.Label30.Text = "Filtro 5 - Singular"
        '
        'txtFILTRO4_PLURAL
        '
        Me.txtFILTRO4_PLURAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFILTRO4_PLURAL.Location = New System.Drawing.Point(165, 259)
        Me.txtFILTRO4_PLURAL.Name = "txtFILTRO4_PLURAL"
        Me.txtFILTRO4_PLURAL.Size = New System.Drawing.Size(244, 21)
        Me.txtFILTRO4_PLURAL.TabIndex = 21
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(28, 267)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(91, 13)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "Filtro 4 - Plural"
        '
        'txtFILTRO4_SINGULAR
        '
        Me.txtFILTRO4_SINGULAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFILTRO4_SINGULAR.Location = New System.Drawing.Point(165, 232)
        Me.txtFILTRO4_SINGULAR.Name = "txtFILTRO4_SINGULAR"
        Me.txtFILTRO4_SINGULAR.Size = New System.Drawing.Size(244, 21)
        Me.txtFILTRO4_SINGULAR.TabIndex = 19
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(28, 240)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(106, 13)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Filtro 4 - Singular"
        '
        'txtFILTRO3_PLURAL
        '
        Me.txtFILTRO3_PLURAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFILTRO3_PLURAL.Location = New System.Drawing.Point(165, 193)
        Me.txtFILTRO3_PLURAL.Name = "txtFILTRO3_PLURAL"
        Me.txtFILTRO3_PLURAL.Size = New System.Drawing.Size(244, 21)
        Me.txtFILTRO3_PLURAL.TabIndex = 17
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(28, 201)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(91, 13)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "Filtro 3 - Plural"
        '
        'txtFILTRO3_SINGULAR
        '
        Me.txtFILTRO3_SINGULAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFILTRO3_SINGULAR.Location = New System.Drawing.Point(165, 162)
        Me.txtFILTRO3_SINGULAR.Name = "txtFILTRO3_SINGULAR"
        Me.txtFILTRO3_SINGULAR.Size = New System.Drawing.Size(244, 21)
        Me.txtFILTRO3_SINGULAR.TabIndex = 15
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(28, 174)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(106, 13)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Filtro 3 - Singular"
        '
        'txtFILTRO2_PLURAL
        '
        Me.txtFILTRO2_PLURAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFILTRO2_PLURAL.Location = New System.Drawing.Point(165, 123)
        Me.txtFILTRO2_PLURAL.Name = "txtFILTRO2_PLURAL"
        Me.txtFILTRO2_PLURAL.Size = New System.Drawing.Size(244, 21)
        Me.txtFILTRO2_PLURAL.TabIndex = 13
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(28, 131)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(91, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Filtro 2 - Plural"
        '
        'txtFILTRO2_SINGULAR
        '
        Me.txtFILTRO2_SINGULAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFILTRO2_SINGULAR.Location = New System.Drawing.Point(165, 96)
        Me.txtFILTRO2_SINGULAR.Name = "txtFILTRO2_SINGULAR"
        Me.txtFILTRO2_SINGULAR.Size = New System.Drawing.Size(244, 21)
        Me.txtFILTRO2_SINGULAR.TabIndex = 11
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(28, 104)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(106, 13)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Filtro 2 - Singular"
        '
        'txtFILTRO1_PLURAL
        '
        Me.txtFILTRO1_PLURAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFILTRO1_PLURAL.Location = New System.Drawing.Point(165, 57)
        Me.txtFILTRO1_PLURAL.Name = "txtFILTRO1_PLURAL"
        Me.txtFILTRO1_PLURAL.Size = New System.Drawing.Size(244, 21)
        Me.txtFILTRO1_PLURAL.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(28, 65)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(91, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Filtro 1 - Plural"
        '
        'txtFILTRO1_SINGULAR
        '
        Me.txtFILTRO1_SINGULAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFILTRO1_SINGULAR.Location = New System.Drawing.Point(165, 30)
        Me.txtFILTRO1_SINGULAR.Name = "txtFILTRO1_SINGULAR"
        Me.txtFILTRO1_SINGULAR.Size = New System.Drawing.Size(244, 21)
        Me.txtFILTRO1_SINGULAR.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(28, 38)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(106, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Filtro 1 - Singular"
        '
        'pnlDVR
        '
        Me.pnlDVR.BackColor = System.Drawing.Color.White
        Me.pnlDVR.Controls.Add(Me.chkDVR_CAPTURA_FOTOS)
        Me.pnlDVR.Controls.Add(Me.chkUSAR_DVR)
        Me.pnlDVR.Location = New System.Drawing.Point(611, 216)
        Me.pnlDVR.Name = "pnlDVR"
        Me.pnlDVR.Size = New System.Drawing.Size(437, 381)
        Me.pnlDVR.TabIndex = 69
        Me.pnlDVR.Visible = False
        '
        'chkDVR_CAPTURA_FOTOS
        '
        Me.chkDVR_CAPTURA_FOTOS.AutoSize = True
        Me.chkDVR_CAPTURA_FOTOS.Enabled = False
        Me.chkDVR_CAPTURA_FOTOS.Location = New System.Drawing.Point(21, 82)
        Me.chkDVR_CAPTURA_FOTOS.Name = "chkDVR_CAPTURA_FOTOS"
        Me.chkDVR_CAPTURA_FOTOS.Size = New System.Drawing.Size(291, 17)
        Me.chkDVR_CAPTURA_FOTOS.TabIndex = 110
        Me.chkDVR_CAPTURA_FOTOS.TabStop = False
        Me.chkDVR_CAPTURA_FOTOS.Text = "Utilizar sistemas DVR/NVR para capturar fotos"
        Me.chkDVR_CAPTURA_FOTOS.UseVisualStyleBackColor = True
        '
        'chkUSAR_DVR
        '
        Me.chkUSAR_DVR.AutoSize = True
        Me.chkUSAR_DVR.Location = New System.Drawing.Point(21, 45)
        Me.chkUSAR_DVR.Name = "chkUSAR_DVR"
        Me.chkUSAR_DVR.Size = New System.Drawing.Size(264, 17)
        Me.chkUSAR_DVR.TabIndex = 108
        Me.chkUSAR_DVR.TabStop = False
        Me.chkUSAR_DVR.Text = "Ativar integração com sistemas DVR/NVR"
        Me.chkUSAR_DVR.UseVisualStyleBackColor = True
        '
        'pnlEMAIL
        '
        Me.pnlEMAIL.BackColor = System.Drawing.Color.White
        Me.pnlEMAIL.Controls.Add(Me.Label61)
        Me.pnlEMAIL.Controls.Add(Me.txtPORTA_SMTP)
        Me.pnlEMAIL.Controls.Add(Me.chkSSL)
        Me.pnlEMAIL.Controls.Add(Me.Label28)
        Me.pnlEMAIL.Controls.Add(Me.txtEMAIL_SENHA)
        Me.pnlEMAIL.Controls.Add(Me.Label32)
        Me.pnlEMAIL.Controls.Add(Me.txtEMAIL_USUARIO)
        Me.pnlEMAIL.Controls.Add(Me.Label25)
        Me.pnlEMAIL.Controls.Add(Me.txtEMAIL_SMTP)
        Me.pnlEMAIL.Controls.Add(Me.Label26)
        Me.pnlEMAIL.Controls.Add(Me.Label27)
        Me.pnlEMAIL.Controls.Add(Me.txtEMAIL_ORIGEM)
        Me.pnlEMAIL.Location = New System.Drawing.Point(666, 136)
        Me.pnlEMAIL.Name = "pnlEMAIL"
        Me.pnlEMAIL.Size = New System.Drawing.Size(437, 381)
        Me.pnlEMAIL.TabIndex = 70
        Me.pnlEMAIL.Visible = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label61.Location = New System.Drawing.Point(17, 169)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(72, 13)
        Me.Label61.TabIndex = 115
        Me.Label61.Text = "Porta SMTP"
        '
        'txtPORTA_SMTP
        '
        Me.txtPORTA_SMTP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPORTA_SMTP.Location = New System.Drawing.Point(189, 161)
        Me.txtPORTA_SMTP.MaxLength = 5
        Me.txtPORTA_SMTP.Name = "txtPORTA_SMTP"
        Me.txtPORTA_SMTP.Size = New System.Drawing.Size(113, 21)
        Me.txtPORTA_SMTP.TabIndex = 2
        '
        'chkSSL
        '
        Me.chkSSL.AutoSize = True
        Me.chkSSL.Location = New System.Drawing.Point(20, 248)
        Me.chkSSL.Name = "chkSSL"
        Me.chkSSL.Size = New System.Drawing.Size(255, 17)
        Me.chkSSL.TabIndex = 5
        Me.chkSSL.Text = "Utilizar SSL para criptografar a conexão"
        Me.chkSSL.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(17, 223)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(43, 13)
        Me.Label28.TabIndex = 112
        Me.Label28.Text = "Senha"
        '
        'txtEMAIL_SENHA
        '
        Me.txtEMAIL_SENHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtEMAIL_SENHA.Location = New System.Drawing.Point(189, 215)
        Me.txtEMAIL_SENHA.MaxLength = 30
        Me.txtEMAIL_SENHA.Name = "txtEMAIL_SENHA"
        Me.txtEMAIL_SENHA.Size = New System.Drawing.Size(113, 21)
        Me.txtEMAIL_SENHA.TabIndex = 4
        Me.txtEMAIL_SENHA.UseSystemPasswordChar = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(17, 196)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(132, 13)
        Me.Label32.TabIndex = 110
        Me.Label32.Text = "Credencial do usuário"
        '
        'txtEMAIL_USUARIO
        '
        Me.txtEMAIL_USUARIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtEMAIL_USUARIO.Location = New System.Drawing.Point(189, 188)
        Me.txtEMAIL_USUARIO.MaxLength = 150
        Me.txtEMAIL_USUARIO.Name = "txtEMAIL_USUARIO"
        Me.txtEMAIL_USUARIO.Size = New System.Drawing.Size(229, 21)
        Me.txtEMAIL_USUARIO.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(17, 141)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(91, 13)
        Me.Label25.TabIndex = 108
        Me.Label25.Text = "Servidor SMTP"
        '
        'txtEMAIL_SMTP
        '
        Me.txtEMAIL_SMTP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtEMAIL_SMTP.Location = New System.Drawing.Point(189, 134)
        Me.txtEMAIL_SMTP.MaxLength = 150
        Me.txtEMAIL_SMTP.Name = "txtEMAIL_SMTP"
        Me.txtEMAIL_SMTP.Size = New System.Drawing.Size(229, 21)
        Me.txtEMAIL_SMTP.TabIndex = 1
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(17, 80)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(167, 13)
        Me.Label26.TabIndex = 106
        Me.Label26.Text = "Configurações de emails"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(17, 114)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(154, 13)
        Me.Label27.TabIndex = 105
        Me.Label27.Text = "Principal Email de Origem"
        '
        'txtEMAIL_ORIGEM
        '
        Me.txtEMAIL_ORIGEM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtEMAIL_ORIGEM.Location = New System.Drawing.Point(189, 107)
        Me.txtEMAIL_ORIGEM.MaxLength = 150
        Me.txtEMAIL_ORIGEM.Name = "txtEMAIL_ORIGEM"
        Me.txtEMAIL_ORIGEM.Size = New System.Drawing.Size(229, 21)
        Me.txtEMAIL_ORIGEM.TabIndex = 0
        '
        'pnlPADROES_CADASTROS
        '
        Me.pnlPADROES_CADASTROS.BackColor = System.Drawing.Color.White
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.mc)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.chkMASTER)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.chkN_DIGITAL)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.mskHORA_INI)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.mskHORA_FIM)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.btnVALIDADE_FIM)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.btnVALIDADE_INICIO)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.btnM_NIVEL)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.btnM_HORA)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.Label44)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.txtOBS)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.cboNIVEL)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.Label43)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.cboHORARIO)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.Label42)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.cboCLASSIF)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.Label36)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.cboEMPRESA)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.Label37)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.Label38)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.Label39)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.cboESTADO)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.Label40)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.mskDATA_INI)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.mskDATA_FIM)
        Me.pnlPADROES_CADASTROS.Controls.Add(Me.chkPessoas_Padroes)
        Me.pnlPADROES_CADASTROS.Location = New System.Drawing.Point(733, 87)
        Me.pnlPADROES_CADASTROS.Name = "pnlPADROES_CADASTROS"
        Me.pnlPADROES_CADASTROS.Size = New System.Drawing.Size(437, 381)
        Me.pnlPADROES_CADASTROS.TabIndex = 71
        Me.pnlPADROES_CADASTROS.Visible = False
        '
        'mc
        '
        Me.mc.Location = New System.Drawing.Point(417, 323)
        Me.mc.Name = "mc"
        Me.mc.ShowWeekNumbers = True
        Me.mc.TabIndex = 72
        Me.mc.Visible = False
        '
        'chkMASTER
        '
        Me.chkMASTER.AutoSize = True
        Me.chkMASTER.Location = New System.Drawing.Point(319, 309)
        Me.chkMASTER.Name = "chkMASTER"
        Me.chkMASTER.Size = New System.Drawing.Size(64, 17)
        Me.chkMASTER.TabIndex = 136
        Me.chkMASTER.TabStop = False
        Me.chkMASTER.Text = "Master"
        Me.chkMASTER.UseVisualStyleBackColor = True
        '
        'chkN_DIGITAL
        '
        Me.chkN_DIGITAL.AutoSize = True
        Me.chkN_DIGITAL.Location = New System.Drawing.Point(151, 309)
        Me.chkN_DIGITAL.Name = "chkN_DIGITAL"
        Me.chkN_DIGITAL.Size = New System.Drawing.Size(157, 17)
        Me.chkN_DIGITAL.TabIndex = 135
        Me.chkN_DIGITAL.TabStop = False
        Me.chkN_DIGITAL.Text = "Não verificar biometria"
        Me.chkN_DIGITAL.UseVisualStyleBackColor = True
        '
        'mskHORA_INI
        '
        Me.mskHORA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskHORA_INI.Location = New System.Drawing.Point(274, 197)
        Me.mskHORA_INI.Mask = "##:##"
        Me.mskHORA_INI.Name = "mskHORA_INI"
        Me.mskHORA_INI.Size = New System.Drawing.Size(52, 21)
        Me.mskHORA_INI.TabIndex = 131
        Me.mskHORA_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskHORA_INI.ValidatingType = GetType(Date)
        '
        'mskHORA_FIM
        '
        Me.mskHORA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskHORA_FIM.Location = New System.Drawing.Point(274, 224)
        Me.mskHORA_FIM.Mask = "##:##"
        Me.mskHORA_FIM.Name = "mskHORA_FIM"
        Me.mskHORA_FIM.Size = New System.Drawing.Size(52, 21)
        Me.mskHORA_FIM.TabIndex = 133
        Me.mskHORA_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'btnVALIDADE_FIM
        '
        Me.btnVALIDADE_FIM.BackColor = System.Drawing.Color.Transparent
        Me.btnVALIDADE_FIM.BackgroundImage = CType(resources.GetObject("btnVALIDADE_FIM.BackgroundImage"), System.Drawing.Image)
        Me.btnVALIDADE_FIM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVALIDADE_FIM.FlatAppearance.BorderSize = 0
        Me.btnVALIDADE_FIM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnVALIDADE_FIM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnVALIDADE_FIM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVALIDADE_FIM.Location = New System.Drawing.Point(231, 224)
        Me.btnVALIDADE_FIM.Name = "btnVALIDADE_FIM"
        Me.btnVALIDADE_FIM.Size = New System.Drawing.Size(21, 21)
        Me.btnVALIDADE_FIM.TabIndex = 148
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
        Me.btnVALIDADE_INICIO.Location = New System.Drawing.Point(231, 197)
        Me.btnVALIDADE_INICIO.Name = "btnVALIDADE_INICIO"
        Me.btnVALIDADE_INICIO.Size = New System.Drawing.Size(21, 21)
        Me.btnVALIDADE_INICIO.TabIndex = 147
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
        Me.btnM_NIVEL.Location = New System.Drawing.Point(378, 170)
        Me.btnM_NIVEL.Name = "btnM_NIVEL"
        Me.btnM_NIVEL.Size = New System.Drawing.Size(21, 21)
        Me.btnM_NIVEL.TabIndex = 146
        Me.btnM_NIVEL.TabStop = False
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
        Me.btnM_HORA.Location = New System.Drawing.Point(379, 143)
        Me.btnM_HORA.Name = "btnM_HORA"
        Me.btnM_HORA.Size = New System.Drawing.Size(21, 21)
        Me.btnM_HORA.TabIndex = 145
        Me.btnM_HORA.TabStop = False
        Me.btnM_HORA.UseVisualStyleBackColor = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(48, 261)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(81, 13)
        Me.Label44.TabIndex = 142
        Me.Label44.Text = "Observações"
        '
        'txtOBS
        '
        Me.txtOBS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtOBS.Location = New System.Drawing.Point(151, 252)
        Me.txtOBS.MaxLength = 100
        Me.txtOBS.Multiline = True
        Me.txtOBS.Name = "txtOBS"
        Me.txtOBS.Size = New System.Drawing.Size(248, 51)
        Me.txtOBS.TabIndex = 134
        '
        'cboNIVEL
        '
        Me.cboNIVEL.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboNIVEL.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboNIVEL.Enabled = False
        Me.cboNIVEL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboNIVEL.FormattingEnabled = True
        Me.cboNIVEL.Location = New System.Drawing.Point(151, 170)
        Me.cboNIVEL.Name = "cboNIVEL"
        Me.cboNIVEL.Size = New System.Drawing.Size(222, 21)
        Me.cboNIVEL.TabIndex = 129
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(48, 178)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(35, 13)
        Me.Label43.TabIndex = 141
        Me.Label43.Text = "Nível"
        '
        'cboHORARIO
        '
        Me.cboHORARIO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboHORARIO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboHORARIO.Enabled = False
        Me.cboHORARIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboHORARIO.FormattingEnabled = True
        Me.cboHORARIO.Location = New System.Drawing.Point(151, 143)
        Me.cboHORARIO.Name = "cboHORARIO"
        Me.cboHORARIO.Size = New System.Drawing.Size(222, 21)
        Me.cboHORARIO.TabIndex = 128
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(48, 151)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(49, 13)
        Me.Label42.TabIndex = 140
        Me.Label42.Text = "Horário"
        '
        'cboCLASSIF
        '
        Me.cboCLASSIF.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCLASSIF.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCLASSIF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCLASSIF.FormattingEnabled = True
        Me.cboCLASSIF.Location = New System.Drawing.Point(151, 61)
        Me.cboCLASSIF.MaxLength = 50
        Me.cboCLASSIF.Name = "cboCLASSIF"
        Me.cboCLASSIF.Size = New System.Drawing.Size(248, 21)
        Me.cboCLASSIF.TabIndex = 123
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(48, 69)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(81, 13)
        Me.Label36.TabIndex = 138
        Me.Label36.Text = "Classificação"
        '
        'cboEMPRESA
        '
        Me.cboEMPRESA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboEMPRESA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboEMPRESA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboEMPRESA.FormattingEnabled = True
        Me.cboEMPRESA.Location = New System.Drawing.Point(151, 88)
        Me.cboEMPRESA.MaxLength = 50
        Me.cboEMPRESA.Name = "cboEMPRESA"
        Me.cboEMPRESA.Size = New System.Drawing.Size(248, 21)
        Me.cboEMPRESA.TabIndex = 124
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(48, 232)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(80, 13)
        Me.Label37.TabIndex = 137
        Me.Label37.Text = "Validade Fim"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(48, 96)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(57, 13)
        Me.Label38.TabIndex = 130
        Me.Label38.Text = "Empresa"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(48, 205)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(91, 13)
        Me.Label39.TabIndex = 136
        Me.Label39.Text = "Validade Início"
        '
        'cboESTADO
        '
        Me.cboESTADO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboESTADO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboESTADO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTADO.FormattingEnabled = True
        Me.cboESTADO.Location = New System.Drawing.Point(151, 116)
        Me.cboESTADO.Name = "cboESTADO"
        Me.cboESTADO.Size = New System.Drawing.Size(127, 21)
        Me.cboESTADO.TabIndex = 127
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(48, 125)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(45, 13)
        Me.Label40.TabIndex = 135
        Me.Label40.Text = "Estado"
        '
        'mskDATA_INI
        '
        Me.mskDATA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_INI.Location = New System.Drawing.Point(151, 197)
        Me.mskDATA_INI.Mask = "##/##/####"
        Me.mskDATA_INI.Name = "mskDATA_INI"
        Me.mskDATA_INI.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_INI.TabIndex = 130
        Me.mskDATA_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_INI.ValidatingType = GetType(Date)
        '
        'mskDATA_FIM
        '
        Me.mskDATA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    End Sub

End Class
