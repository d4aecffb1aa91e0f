<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmACESSODIARIO
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmACESSODIARIO))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblSUBTITULO = New System.Windows.Forms.Label
        Me.lblTITULO = New System.Windows.Forms.Label
        Me.pnlFILTROS = New Galnelia.ControlsNet.secPANEL
        Me.btnIMPRIMIR = New Galnelia.ControlsNet.secBOTAO
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.mc = New System.Windows.Forms.MonthCalendar
        Me.Label1 = New System.Windows.Forms.Label
        Me.mskDATA = New Galnelia.ControlsNet.secMASKED
        Me.btnDATA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label4 = New System.Windows.Forms.Label
        Me.mskHORA_INI = New Galnelia.ControlsNet.secMASKED
        Me.lblATE_HORA = New System.Windows.Forms.Label
        Me.mskHORA_FIM = New Galnelia.ControlsNet.secMASKED
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboPESSOA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboEMPRESA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboCLASSIFICACAO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblFILTRO1 = New System.Windows.Forms.Label
        Me.cboFILTRO1 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblFILTRO2 = New System.Windows.Forms.Label
        Me.cboFILTRO2 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblFILTRO3 = New System.Windows.Forms.Label
        Me.cboFILTRO3 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblFILTRO4 = New System.Windows.Forms.Label
        Me.cboFILTRO4 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblFILTRO5 = New System.Windows.Forms.Label
        Me.cboFILTRO5 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label24 = New System.Windows.Forms.Label
        Me.cboTIPO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label26 = New System.Windows.Forms.Label
        Me.cboSENTIDO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label28 = New System.Windows.Forms.Label
        Me.cboPERIFERICO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label30 = New System.Windows.Forms.Label
        Me.lstEQUIPAMENTOS = New System.Windows.Forms.CheckedListBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.optLISTAGEM = New System.Windows.Forms.RadioButton
        Me.optPRESENCA = New System.Windows.Forms.RadioButton
        Me.chkPAISAGEM = New System.Windows.Forms.CheckBox
        Me.chkSOMENTE_TOTAIS = New System.Windows.Forms.CheckBox
        Me.chkSOMENTE_INCOMPLETOS = New System.Windows.Forms.CheckBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFILTROS.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.imgREL
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabStop = False
        '
        'lblSUBTITULO
        '
        Me.lblSUBTITULO.AutoSize = True
        Me.lblSUBTITULO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSUBTITULO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblSUBTITULO.Location = New System.Drawing.Point(157, 31)
        Me.lblSUBTITULO.Name = "lblSUBTITULO"
        Me.lblSUBTITULO.Text = "Acesso Diário"
        '
        'lblTITULO
        '
        Me.lblTITULO.AutoSize = True
        Me.lblTITULO.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTITULO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblTITULO.Location = New System.Drawing.Point(56, 26)
        Me.lblTITULO.Name = "lblTITULO"
        Me.lblTITULO.Text = "Relatório |"
        '
        'pnlFILTROS
        '
        Me.pnlFILTROS.BackColor = System.Drawing.Color.White
        Me.pnlFILTROS.Controls.Add(Me.Label1)
        Me.pnlFILTROS.Controls.Add(Me.mskDATA)
        Me.pnlFILTROS.Controls.Add(Me.btnDATA)
        Me.pnlFILTROS.Controls.Add(Me.Label4)
        Me.pnlFILTROS.Controls.Add(Me.mskHORA_INI)
        Me.pnlFILTROS.Controls.Add(Me.lblATE_HORA)
        Me.pnlFILTROS.Controls.Add(Me.mskHORA_FIM)
        Me.pnlFILTROS.Controls.Add(Me.Label8)
        Me.pnlFILTROS.Controls.Add(Me.cboPESSOA)
        Me.pnlFILTROS.Controls.Add(Me.Label10)
        Me.pnlFILTROS.Controls.Add(Me.cboEMPRESA)
        Me.pnlFILTROS.Controls.Add(Me.Label12)
        Me.pnlFILTROS.Controls.Add(Me.cboCLASSIFICACAO)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO1)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO1)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO2)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO2)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO3)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO3)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO4)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO4)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO5)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO5)
        Me.pnlFILTROS.Controls.Add(Me.Label24)
        Me.pnlFILTROS.Controls.Add(Me.cboTIPO)
        Me.pnlFILTROS.Controls.Add(Me.Label26)
        Me.pnlFILTROS.Controls.Add(Me.cboSENTIDO)
        Me.pnlFILTROS.Controls.Add(Me.Label28)
        Me.pnlFILTROS.Controls.Add(Me.cboPERIFERICO)
        Me.pnlFILTROS.Controls.Add(Me.Label30)
        Me.pnlFILTROS.Controls.Add(Me.lstEQUIPAMENTOS)
        Me.pnlFILTROS.Controls.Add(Me.Label32)
        Me.pnlFILTROS.Controls.Add(Me.optLISTAGEM)
        Me.pnlFILTROS.Controls.Add(Me.optPRESENCA)
        Me.pnlFILTROS.Controls.Add(Me.chkPAISAGEM)
        Me.pnlFILTROS.Controls.Add(Me.chkSOMENTE_TOTAIS)
        Me.pnlFILTROS.Controls.Add(Me.chkSOMENTE_INCOMPLETOS)
        Me.pnlFILTROS.Location = New System.Drawing.Point(12, 59)
        Me.pnlFILTROS.Name = "pnlFILTROS"
        Me.pnlFILTROS.Size = New System.Drawing.Size(446, 562)
        Me.pnlFILTROS.TabIndex = 0
        '
        'btnIMPRIMIR
        '
        Me.btnIMPRIMIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIMPRIMIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnIMPRIMIR.Location = New System.Drawing.Point(12, 638)
        Me.btnIMPRIMIR.Name = "btnIMPRIMIR"
        Me.btnIMPRIMIR.Size = New System.Drawing.Size(84, 20)
        Me.btnIMPRIMIR.TabIndex = 200
        Me.btnIMPRIMIR.Text = "Imprimir"
        Me.btnIMPRIMIR.UseVisualStyleBackColor = True
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnFECHAR.Location = New System.Drawing.Point(102, 638)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnFECHAR.TabIndex = 201
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Data"
        '
        'mskDATA
        '
        Me.mskDATA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA.Location = New System.Drawing.Point(160, 15)
        Me.mskDATA.Mask = "##/##/####"
        Me.mskDATA.Name = "mskDATA"
        Me.mskDATA.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA.TabIndex = 2
        Me.mskDATA.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA.ValidatingType = GetType(Date)
        '
        'btnDATA
        '
        Me.btnDATA.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA.BackgroundImage = My.Resources.Resources.btCAL
        Me.btnDATA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA.FlatAppearance.BorderSize = 0
        Me.btnDATA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDATA.TabStop = False
        Me.btnDATA.UseVisualStyleBackColor = False
        Me.btnDATA.Location = New System.Drawing.Point(237, 15)
        Me.btnDATA.Name = "btnDATA"
        Me.btnDATA.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Horário"
        '
        'mskHORA_INI
        '
        Me.mskHORA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskHORA_INI.Location = New System.Drawing.Point(160, 42)
        Me.mskHORA_INI.Mask = "##:##"
        Me.mskHORA_INI.Name = "mskHORA_INI"
        Me.mskHORA_INI.Size = New System.Drawing.Size(50, 21)
        Me.mskHORA_INI.TabIndex = 5
        Me.mskHORA_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'lblATE_HORA
        '
        Me.lblATE_HORA.AutoSize = True
        Me.lblATE_HORA.Location = New System.Drawing.Point(218, 46)
        Me.lblATE_HORA.Name = "lblATE_HORA"
        Me.lblATE_HORA.TabIndex = 6
        Me.lblATE_HORA.Text = "até"
        '
        'mskHORA_FIM
        '
        Me.mskHORA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskHORA_FIM.Location = New System.Drawing.Point(250, 42)
        Me.mskHORA_FIM.Mask = "##:##"
        Me.mskHORA_FIM.Name = "mskHORA_FIM"
        Me.mskHORA_FIM.Size = New System.Drawing.Size(50, 21)
        Me.mskHORA_FIM.TabIndex = 7
        Me.mskHORA_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 73)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Pessoa"
        '
        'cboPESSOA
        '
        Me.cboPESSOA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPESSOA.FormattingEnabled = True
        Me.cboPESSOA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPESSOA.Location = New System.Drawing.Point(160, 69)
        Me.cboPESSOA.Name = "cboPESSOA"
        Me.cboPESSOA.Size = New System.Drawing.Size(260, 21)
        Me.cboPESSOA.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Empresa"
        '
        'cboEMPRESA
        '
        Me.cboEMPRESA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEMPRESA.FormattingEnabled = True
        Me.cboEMPRESA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboEMPRESA.Location = New System.Drawing.Point(160, 96)
        Me.cboEMPRESA.Name = "cboEMPRESA"
        Me.cboEMPRESA.Size = New System.Drawing.Size(260, 21)
        Me.cboEMPRESA.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 127)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Classificação"
        '
        'cboCLASSIFICACAO
        '
        Me.cboCLASSIFICACAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCLASSIFICACAO.FormattingEnabled = True
        Me.cboCLASSIFICACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCLASSIFICACAO.Location = New System.Drawing.Point(160, 123)
        Me.cboCLASSIFICACAO.Name = "cboCLASSIFICACAO"
        Me.cboCLASSIFICACAO.Size = New System.Drawing.Size(260, 21)
        Me.cboCLASSIFICACAO.TabIndex = 13
        '
        'lblFILTRO1
        '
        Me.lblFILTRO1.AutoSize = True
        Me.lblFILTRO1.Location = New System.Drawing.Point(16, 154)
        Me.lblFILTRO1.Name = "lblFILTRO1"
        Me.lblFILTRO1.TabIndex = 14
        Me.lblFILTRO1.Text = "Filtro 1"
        '
        'cboFILTRO1
        '
        Me.cboFILTRO1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFILTRO1.FormattingEnabled = True
        Me.cboFILTRO1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO1.Location = New System.Drawing.Point(160, 150)
        Me.cboFILTRO1.Name = "cboFILTRO1"
        Me.cboFILTRO1.Size = New System.Drawing.Size(260, 21)
        Me.cboFILTRO1.TabIndex = 15
        '
        'lblFILTRO2
        '
        Me.lblFILTRO2.AutoSize = True
        Me.lblFILTRO2.Location = New System.Drawing.Point(16, 181)
        Me.lblFILTRO2.Name = "lblFILTRO2"
        Me.lblFILTRO2.TabIndex = 16
        Me.lblFILTRO2.Text = "Filtro 2"
        '
        'cboFILTRO2
        '
        Me.cboFILTRO2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFILTRO2.FormattingEnabled = True
        Me.cboFILTRO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO2.Location = New System.Drawing.Point(160, 177)
        Me.cboFILTRO2.Name = "cboFILTRO2"
        Me.cboFILTRO2.Size = New System.Drawing.Size(260, 21)
        Me.cboFILTRO2.TabIndex = 17
        '
        'lblFILTRO3
        '
        Me.lblFILTRO3.AutoSize = True
        Me.lblFILTRO3.Location = New System.Drawing.Point(16, 208)
        Me.lblFILTRO3.Name = "lblFILTRO3"
        Me.lblFILTRO3.TabIndex = 18
        Me.lblFILTRO3.Text = "Filtro 3"
        '
        'cboFILTRO3
        '
        Me.cboFILTRO3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFILTRO3.FormattingEnabled = True
        Me.cboFILTRO3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO3.Location = New System.Drawing.Point(160, 204)
        Me.cboFILTRO3.Name = "cboFILTRO3"
        Me.cboFILTRO3.Size = New System.Drawing.Size(260, 21)
        Me.cboFILTRO3.TabIndex = 19
        '
        'lblFILTRO4
        '
        Me.lblFILTRO4.AutoSize = True
        Me.lblFILTRO4.Location = New System.Drawing.Point(16, 235)
        Me.lblFILTRO4.Name = "lblFILTRO4"
        Me.lblFILTRO4.TabIndex = 20
        Me.lblFILTRO4.Text = "Filtro 4"
        '
        'cboFILTRO4
        '
        Me.cboFILTRO4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFILTRO4.FormattingEnabled = True
        Me.cboFILTRO4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO4.Location = New System.Drawing.Point(160, 231)
        Me.cboFILTRO4.Name = "cboFILTRO4"
        Me.cboFILTRO4.Size = New System.Drawing.Size(260, 21)
        Me.cboFILTRO4.TabIndex = 21
        '
        'lblFILTRO5
        '
        Me.lblFILTRO5.AutoSize = True
        Me.lblFILTRO5.Location = New System.Drawing.Point(16, 262)
        Me.lblFILTRO5.Name = "lblFILTRO5"
        Me.lblFILTRO5.TabIndex = 22
        Me.lblFILTRO5.Text = "Filtro 5"
        '
        'cboFILTRO5
        '
        Me.cboFILTRO5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFILTRO5.FormattingEnabled = True
        Me.cboFILTRO5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO5.Location = New System.Drawing.Point(160, 258)
        Me.cboFILTRO5.Name = "cboFILTRO5"
        Me.cboFILTRO5.Size = New System.Drawing.Size(260, 21)
        Me.cboFILTRO5.TabIndex = 23
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(16, 289)
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 24
        Me.Label24.Text = "Tipo de Acesso"
        '
        'cboTIPO
        '
        Me.cboTIPO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO.FormattingEnabled = True
        Me.cboTIPO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO.Location = New System.Drawing.Point(160, 285)
        Me.cboTIPO.Name = "cboTIPO"
        Me.cboTIPO.Size = New System.Drawing.Size(150, 21)
        Me.cboTIPO.TabIndex = 25
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(16, 316)
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 26
        Me.Label26.Text = "Sentido"
        '
        'cboSENTIDO
        '
        Me.cboSENTIDO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSENTIDO.FormattingEnabled = True
        Me.cboSENTIDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSENTIDO.Location = New System.Drawing.Point(160, 312)
        Me.cboSENTIDO.Name = "cboSENTIDO"
        Me.cboSENTIDO.Size = New System.Drawing.Size(150, 21)
        Me.cboSENTIDO.TabIndex = 27
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(16, 343)
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 28
        Me.Label28.Text = "Periférico"
        '
        'cboPERIFERICO
        '
        Me.cboPERIFERICO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPERIFERICO.FormattingEnabled = True
        Me.cboPERIFERICO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPERIFERICO.Location = New System.Drawing.Point(160, 339)
        Me.cboPERIFERICO.Name = "cboPERIFERICO"
        Me.cboPERIFERICO.Size = New System.Drawing.Size(150, 21)
        Me.cboPERIFERICO.TabIndex = 29
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(16, 370)
        Me.Label30.Name = "Label30"
        Me.Label30.TabIndex = 30
        Me.Label30.Text = "Equipamentos"
        '
        'lstEQUIPAMENTOS
        '
        Me.lstEQUIPAMENTOS.CheckOnClick = True
        Me.lstEQUIPAMENTOS.FormattingEnabled = True
        Me.lstEQUIPAMENTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstEQUIPAMENTOS.Location = New System.Drawing.Point(160, 366)
        Me.lstEQUIPAMENTOS.Name = "lstEQUIPAMENTOS"
        Me.lstEQUIPAMENTOS.Size = New System.Drawing.Size(260, 84)
        Me.lstEQUIPAMENTOS.TabIndex = 31
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(16, 462)
        Me.Label32.Name = "Label32"
        Me.Label32.TabIndex = 32
        Me.Label32.Text = "Modelo"
        '
        'optLISTAGEM
        '
        Me.optLISTAGEM.AutoSize = True
        Me.optLISTAGEM.UseVisualStyleBackColor = True
        Me.optLISTAGEM.Checked = True
        Me.optLISTAGEM.Location = New System.Drawing.Point(160, 459)
        Me.optLISTAGEM.Name = "optLISTAGEM"
        Me.optLISTAGEM.TabIndex = 33
        Me.optLISTAGEM.Text = "Listagem"
        '
        'optPRESENCA
        '
        Me.optPRESENCA.AutoSize = True
        Me.optPRESENCA.UseVisualStyleBackColor = True
        Me.optPRESENCA.Location = New System.Drawing.Point(270, 459)
        Me.optPRESENCA.Name = "optPRESENCA"
        Me.optPRESENCA.TabIndex = 34
        Me.optPRESENCA.Text = "Presença"
        '
        'chkPAISAGEM
        '
        Me.chkPAISAGEM.AutoSize = True
        Me.chkPAISAGEM.UseVisualStyleBackColor = True
        Me.chkPAISAGEM.Location = New System.Drawing.Point(160, 485)
        Me.chkPAISAGEM.Name = "chkPAISAGEM"
        Me.chkPAISAGEM.TabIndex = 35
        Me.chkPAISAGEM.Text = "Paisagem"
        '
        'chkSOMENTE_TOTAIS
        '
        Me.chkSOMENTE_TOTAIS.AutoSize = True
        Me.chkSOMENTE_TOTAIS.UseVisualStyleBackColor = True
        Me.chkSOMENTE_TOTAIS.Location = New System.Drawing.Point(160, 508)
        Me.chkSOMENTE_TOTAIS.Name = "chkSOMENTE_TOTAIS"
        Me.chkSOMENTE_TOTAIS.TabIndex = 36
        Me.chkSOMENTE_TOTAIS.Text = "Somente totais"
        '
        'chkSOMENTE_INCOMPLETOS
        '
        Me.chkSOMENTE_INCOMPLETOS.AutoSize = True
        Me.chkSOMENTE_INCOMPLETOS.UseVisualStyleBackColor = True
        Me.chkSOMENTE_INCOMPLETOS.Location = New System.Drawing.Point(160, 531)
        Me.chkSOMENTE_INCOMPLETOS.Name = "chkSOMENTE_INCOMPLETOS"
        Me.chkSOMENTE_INCOMPLETOS.TabIndex = 37
        Me.chkSOMENTE_INCOMPLETOS.Text = "Somente incompletos"
        '
        'mc
        '
        Me.mc.Location = New System.Drawing.Point(160, 21)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 300
        Me.mc.Visible = False
        '
        'frmACESSODIARIO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(470, 670)
        Me.Controls.Add(Me.mc)
        Me.Controls.Add(Me.pnlFILTROS)
        Me.Controls.Add(Me.btnIMPRIMIR)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblSUBTITULO)
        Me.Controls.Add(Me.lblTITULO)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmACESSODIARIO"
        Me.Text = "Relatório de Acesso Diário"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFILTROS.ResumeLayout(False)
        Me.pnlFILTROS.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSUBTITULO As System.Windows.Forms.Label
    Friend WithEvents lblTITULO As System.Windows.Forms.Label
    Friend WithEvents pnlFILTROS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnIMPRIMIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents mc As System.Windows.Forms.MonthCalendar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mskDATA As Galnelia.ControlsNet.secMASKED
    Friend WithEvents btnDATA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents mskHORA_INI As Galnelia.ControlsNet.secMASKED
    Friend WithEvents lblATE_HORA As System.Windows.Forms.Label
    Friend WithEvents mskHORA_FIM As Galnelia.ControlsNet.secMASKED
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboPESSOA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboEMPRESA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboCLASSIFICACAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO1 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO2 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO3 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO3 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO4 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO4 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO5 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO5 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cboSENTIDO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cboPERIFERICO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lstEQUIPAMENTOS As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents optLISTAGEM As System.Windows.Forms.RadioButton
    Friend WithEvents optPRESENCA As System.Windows.Forms.RadioButton
    Friend WithEvents chkPAISAGEM As System.Windows.Forms.CheckBox
    Friend WithEvents chkSOMENTE_TOTAIS As System.Windows.Forms.CheckBox
    Friend WithEvents chkSOMENTE_INCOMPLETOS As System.Windows.Forms.CheckBox
End Class
