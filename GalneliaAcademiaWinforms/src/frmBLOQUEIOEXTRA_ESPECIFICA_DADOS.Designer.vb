<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBLOQUEIOEXTRA_ESPECIFICA_DADOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBLOQUEIOEXTRA_ESPECIFICA_DADOS))
        Me.lblSTATUS = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL
        Me.btnDATA_FIM = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnDATA_INI = New Galnelia.ControlsNet.secFLATBOTAO
        Me.txtMSG_DISPLAY2 = New Galnelia.ControlsNet.secTEXT
        Me.lblMSG_DISPLAY2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboTIPO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.txtMSG_DISPLAY1 = New Galnelia.ControlsNet.secTEXT
        Me.lblMSG_DISPLAY = New System.Windows.Forms.Label
        Me.txtOBS = New Galnelia.ControlsNet.secTEXT
        Me.lblOBS = New System.Windows.Forms.Label
        Me.lblHoraFim = New System.Windows.Forms.Label
        Me.lblHoraInicio = New System.Windows.Forms.Label
        Me.mskHORA_INI = New Galnelia.ControlsNet.secMASKED
        Me.mskHORA_FIM = New Galnelia.ControlsNet.secMASKED
        Me.lnkEQUIPAMENTOS = New System.Windows.Forms.LinkLabel
        Me.lblDataFim = New System.Windows.Forms.Label
        Me.lblDataInicio = New System.Windows.Forms.Label
        Me.mskDATA_INI = New Galnelia.ControlsNet.secMASKED
        Me.mskDATA_FIM = New Galnelia.ControlsNet.secMASKED
        Me.Label2 = New System.Windows.Forms.Label
        Me.mc = New System.Windows.Forms.MonthCalendar
        Me.pnlCOLETORES = New Galnelia.ControlsNet.secPANEL
        Me.optSELECIONAR = New System.Windows.Forms.RadioButton
        Me.optTODOS = New System.Windows.Forms.RadioButton
        Me.lstEQUIPAMENTOS = New System.Windows.Forms.CheckedListBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnCOLETOR_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnCOLETORES_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label12 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlCOLETORES.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.Location = New System.Drawing.Point(211, 30)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(89, 13)
        Me.lblSTATUS.TabIndex = 5
        Me.lblSTATUS.Text = "Incluir - Editar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(48, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 18)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Bloqueios Extras |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iBLOQEXTRAS
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCANCELAR.Location = New System.Drawing.Point(102, 374)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 7
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(12, 374)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 6
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.btnDATA_FIM)
        Me.Panel1.Controls.Add(Me.btnDATA_INI)
        Me.Panel1.Controls.Add(Me.txtMSG_DISPLAY2)
        Me.Panel1.Controls.Add(Me.lblMSG_DISPLAY2)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.cboTIPO)
        Me.Panel1.Controls.Add(Me.txtMSG_DISPLAY1)
        Me.Panel1.Controls.Add(Me.lblMSG_DISPLAY)
        Me.Panel1.Controls.Add(Me.txtOBS)
        Me.Panel1.Controls.Add(Me.lblOBS)
        Me.Panel1.Controls.Add(Me.lblHoraFim)
        Me.Panel1.Controls.Add(Me.lblHoraInicio)
        Me.Panel1.Controls.Add(Me.mskHORA_INI)
        Me.Panel1.Controls.Add(Me.mskHORA_FIM)
        Me.Panel1.Controls.Add(Me.lnkEQUIPAMENTOS)
        Me.Panel1.Controls.Add(Me.lblDataFim)
        Me.Panel1.Controls.Add(Me.lblDataInicio)
        Me.Panel1.Controls.Add(Me.mskDATA_INI)
        Me.Panel1.Controls.Add(Me.mskDATA_FIM)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(401, 310)
        Me.Panel1.TabIndex = 0
        '
        'btnDATA_FIM
        '
        Me.btnDATA_FIM.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_FIM.BackgroundImage = My.Resources.Resources.btCAL
        Me.btnDATA_FIM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_FIM.FlatAppearance.BorderSize = 0
        Me.btnDATA_FIM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_FIM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_FIM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_FIM.Location = New System.Drawing.Point(237, 114)
        Me.btnDATA_FIM.Name = "btnDATA_FIM"
        Me.btnDATA_FIM.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_FIM.TabIndex = 153
        Me.btnDATA_FIM.TabStop = False
        Me.btnDATA_FIM.UseVisualStyleBackColor = False
        '
        'btnDATA_INI
        '
        Me.btnDATA_INI.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_INI.BackgroundImage = My.Resources.Resources.btCAL
        Me.btnDATA_INI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_INI.FlatAppearance.BorderSize = 0
        Me.btnDATA_INI.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_INI.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_INI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_INI.Location = New System.Drawing.Point(237, 87)
        Me.btnDATA_INI.Name = "btnDATA_INI"
        Me.btnDATA_INI.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_INI.TabIndex = 152
        Me.btnDATA_INI.TabStop = False
        Me.btnDATA_INI.UseVisualStyleBackColor = False
        '
        'txtMSG_DISPLAY2
        '
        Me.txtMSG_DISPLAY2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMSG_DISPLAY2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMSG_DISPLAY2.Location = New System.Drawing.Point(157, 222)
        Me.txtMSG_DISPLAY2.MaxLength = 16
        Me.txtMSG_DISPLAY2.Name = "txtMSG_DISPLAY2"
        Me.txtMSG_DISPLAY2.Size = New System.Drawing.Size(176, 20)
        Me.txtMSG_DISPLAY2.TabIndex = 141
        '
        'lblMSG_DISPLAY2
        '
        Me.lblMSG_DISPLAY2.AutoSize = True
        Me.lblMSG_DISPLAY2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMSG_DISPLAY2.Location = New System.Drawing.Point(13, 230)
        Me.lblMSG_DISPLAY2.Name = "lblMSG_DISPLAY2"
        Me.lblMSG_DISPLAY2.Size = New System.Drawing.Size(143, 13)
        Me.lblMSG_DISPLAY2.TabIndex = 151
        Me.lblMSG_DISPLAY2.Text = "#Msg. Display (Linha 2)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 150
        Me.Label7.Text = "Tipo"
        '
        'cboTIPO
        '
        Me.cboTIPO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO.FormattingEnabled = True
        Me.cboTIPO.Location = New System.Drawing.Point(157, 60)
        Me.cboTIPO.Name = "cboTIPO"
        Me.cboTIPO.Size = New System.Drawing.Size(176, 21)
        Me.cboTIPO.TabIndex = 135
        '
        'txtMSG_DISPLAY1
        '
        Me.txtMSG_DISPLAY1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMSG_DISPLAY1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMSG_DISPLAY1.Location = New System.Drawing.Point(157, 195)
        Me.txtMSG_DISPLAY1.MaxLength = 16
        Me.txtMSG_DISPLAY1.Name = "txtMSG_DISPLAY1"
        Me.txtMSG_DISPLAY1.Size = New System.Drawing.Size(176, 20)
        Me.txtMSG_DISPLAY1.TabIndex = 140
        '
        'lblMSG_DISPLAY
        '
        Me.lblMSG_DISPLAY.AutoSize = True
        Me.lblMSG_DISPLAY.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMSG_DISPLAY.Location = New System.Drawing.Point(13, 203)
        Me.lblMSG_DISPLAY.Name = "lblMSG_DISPLAY"
        Me.lblMSG_DISPLAY.Size = New System.Drawing.Size(143, 13)
        Me.lblMSG_DISPLAY.TabIndex = 149
        Me.lblMSG_DISPLAY.Text = "#Msg. Display (Linha 1)"
        '
        'txtOBS
        '
        Me.txtOBS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOBS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtOBS.Location = New System.Drawing.Point(157, 249)
        Me.txtOBS.MaxLength = 1024
        Me.txtOBS.Name = "txtOBS"
        Me.txtOBS.Size = New System.Drawing.Size(176, 21)
        Me.txtOBS.TabIndex = 143
        '
        'lblOBS
        '
        Me.lblOBS.AutoSize = True
        Me.lblOBS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOBS.Location = New System.Drawing.Point(13, 257)
        Me.lblOBS.Name = "lblOBS"
        Me.lblOBS.Size = New System.Drawing.Size(44, 13)
        Me.lblOBS.TabIndex = 148
        Me.lblOBS.Text = "Motivo"
        '
        'lblHoraFim
        '
        Me.lblHoraFim.AutoSize = True
        Me.lblHoraFim.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHoraFim.Location = New System.Drawing.Point(13, 176)
        Me.lblHoraFim.Name = "lblHoraFim"
        Me.lblHoraFim.Size = New System.Drawing.Size(58, 13)
        Me.lblHoraFim.TabIndex = 147
        Me.lblHoraFim.Text = "Hora Fim"
        '
        'lblHoraInicio
        '
        Me.lblHoraInicio.AutoSize = True
        Me.lblHoraInicio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHoraInicio.Location = New System.Drawing.Point(13, 149)
        Me.lblHoraInicio.Name = "lblHoraInicio"
        Me.lblHoraInicio.Size = New System.Drawing.Size(69, 13)
        Me.lblHoraInicio.TabIndex = 146
        Me.lblHoraInicio.Text = "Hora Início"
        '
        'mskHORA_INI
        '
        Me.mskHORA_INI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskHORA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskHORA_INI.Location = New System.Drawing.Point(157, 141)
        Me.mskHORA_INI.Mask = "##:##"
        Me.mskHORA_INI.Name = "mskHORA_INI"
        Me.mskHORA_INI.Size = New System.Drawing.Size(51, 21)
        Me.mskHORA_INI.TabIndex = 138
        Me.mskHORA_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskHORA_INI.ValidatingType = GetType(Date)
        '
        'mskHORA_FIM
        '
        Me.mskHORA_FIM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskHORA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskHORA_FIM.Location = New System.Drawing.Point(157, 168)
        Me.mskHORA_FIM.Mask = "##:##"
        Me.mskHORA_FIM.Name = "mskHORA_FIM"
        Me.mskHORA_FIM.Size = New System.Drawing.Size(51, 21)
        Me.mskHORA_FIM.TabIndex = 139
        Me.mskHORA_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'lnkEQUIPAMENTOS
        '
        Me.lnkEQUIPAMENTOS.AutoSize = True
        Me.lnkEQUIPAMENTOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkEQUIPAMENTOS.Location = New System.Drawing.Point(154, 277)
        Me.lnkEQUIPAMENTOS.Name = "lnkEQUIPAMENTOS"
        Me.lnkEQUIPAMENTOS.Size = New System.Drawing.Size(87, 13)
        Me.lnkEQUIPAMENTOS.TabIndex = 134
        Me.lnkEQUIPAMENTOS.TabStop = True
        Me.lnkEQUIPAMENTOS.Text = "Equipamentos"
        '
        'lblDataFim
        '
        Me.lblDataFim.AutoSize = True
        Me.lblDataFim.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataFim.Location = New System.Drawing.Point(14, 122)
        Me.lblDataFim.Name = "lblDataFim"
        Me.lblDataFim.Size = New System.Drawing.Size(80, 13)
        Me.lblDataFim.TabIndex = 145
        Me.lblDataFim.Text = "Validade Fim"
        '
        'lblDataInicio
        '
        Me.lblDataInicio.AutoSize = True
        Me.lblDataInicio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataInicio.Location = New System.Drawing.Point(14, 95)
        Me.lblDataInicio.Name = "lblDataInicio"
        Me.lblDataInicio.Size = New System.Drawing.Size(91, 13)
        Me.lblDataInicio.TabIndex = 144
        Me.lblDataInicio.Text = "Validade Início"
        '
        'mskDATA_INI
        '
        Me.mskDATA_INI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDATA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_INI.Location = New System.Drawing.Point(157, 87)
        Me.mskDATA_INI.Mask = "##/##/####"
        Me.mskDATA_INI.Name = "mskDATA_INI"
        Me.mskDATA_INI.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_INI.TabIndex = 136
        Me.mskDATA_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_INI.ValidatingType = GetType(Date)
        '
        'mskDATA_FIM
        '
        Me.mskDATA_FIM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDATA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_FIM.Location = New System.Drawing.Point(157, 114)
        Me.mskDATA_FIM.Mask = "##/##/####"
        Me.mskDATA_FIM.Name = "mskDATA_FIM"
        Me.mskDATA_FIM.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_FIM.TabIndex = 137
        Me.mskDATA_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Dados de Identificação"
        '
        'mc
        '
        Me.mc.Location = New System.Drawing.Point(231, 379)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 82
        Me.mc.Visible = False
        '
        'pnlCOLETORES
        '
        Me.pnlCOLETORES.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCOLETORES.Controls.Add(Me.optSELECIONAR)
        Me.pnlCOLETORES.Controls.Add(Me.optTODOS)
        Me.pnlCOLETORES.Controls.Add(Me.lstEQUIPAMENTOS)
        Me.pnlCOLETORES.Controls.Add(Me.Label5)
        Me.pnlCOLETORES.Controls.Add(Me.btnCOLETOR_OK)
        Me.pnlCOLETORES.Controls.Add(Me.btnCOLETORES_FECHAR)
        Me.pnlCOLETORES.Controls.Add(Me.Label12)
        Me.pnlCOLETORES.Location = New System.Drawing.Point(402, 316)
        Me.pnlCOLETORES.Name = "pnlCOLETORES"
        Me.pnlCOLETORES.Size = New System.Drawing.Size(313, 320)
        Me.pnlCOLETORES.TabIndex = 83
        Me.pnlCOLETORES.Visible = False
        '
        'optSELECIONAR
        '
        Me.optSELECIONAR.AutoSize = True
        Me.optSELECIONAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSELECIONAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.optSELECIONAR.Location = New System.Drawing.Point(14, 60)
        Me.optSELECIONAR.Name = "optSELECIONAR"
        Me.optSELECIONAR.Size = New System.Drawing.Size(169, 17)
        Me.optSELECIONAR.TabIndex = 1
        Me.optSELECIONAR.Text = "Selecionar equipamentos"
        Me.optSELECIONAR.UseVisualStyleBackColor = True
        '
        'optTODOS
        '
        Me.optTODOS.AutoSize = True
        Me.optTODOS.Checked = True
        Me.optTODOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTODOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.optTODOS.Location = New System.Drawing.Point(14, 37)
        Me.optTODOS.Name = "optTODOS"
        Me.optTODOS.Size = New System.Drawing.Size(59, 17)
        Me.optTODOS.TabIndex = 0
        Me.optTODOS.TabStop = True
        Me.optTODOS.Text = "Todos"
        Me.optTODOS.UseVisualStyleBackColor = True
        '
        'lstEQUIPAMENTOS
        '
        Me.lstEQUIPAMENTOS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstEQUIPAMENTOS.Enabled = False
        Me.lstEQUIPAMENTOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstEQUIPAMENTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstEQUIPAMENTOS.FormattingEnabled = True
        Me.lstEQUIPAMENTOS.Location = New System.Drawing.Point(33, 111)
        Me.lstEQUIPAMENTOS.Name = "lstEQUIPAMENTOS"
        Me.lstEQUIPAMENTOS.Size = New System.Drawing.Size(266, 148)
        Me.lstEQUIPAMENTOS.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(33, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(266, 35)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Selecione os equipamentos que participarão desta liberação"
        '
        'btnCOLETOR_OK
        '
        Me.btnCOLETOR_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCOLETOR_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCOLETOR_OK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCOLETOR_OK.Location = New System.Drawing.Point(145, 289)
        Me.btnCOLETOR_OK.Name = "btnCOLETOR_OK"
        Me.btnCOLETOR_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnCOLETOR_OK.TabIndex = 3
        Me.btnCOLETOR_OK.Text = "OK"
        Me.btnCOLETOR_OK.UseVisualStyleBackColor = True
        '
        'btnCOLETORES_FECHAR
        '
        Me.btnCOLETORES_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCOLETORES_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCOLETORES_FECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCOLETORES_FECHAR.Location = New System.Drawing.Point(226, 289)
        Me.btnCOLETORES_FECHAR.Name = "btnCOLETORES_FECHAR"
        Me.btnCOLETORES_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnCOLETORES_FECHAR.TabIndex = 4
        Me.btnCOLETORES_FECHAR.Text = "Fechar"
        Me.btnCOLETORES_FECHAR.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(11, 11)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(112, 16)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Equipamentos"
        '
        'frmBLOQUEIOEXTRA_ESPECIFICA_DADOS
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(425, 406)
        Me.Controls.Add(Me.pnlCOLETORES)
        Me.Controls.Add(Me.mc)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmBLOQUEIOEXTRA_ESPECIFICA_DADOS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro de"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlCOLETORES.ResumeLayout(False)
        Me.pnlCOLETORES.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Panel1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mc As System.Windows.Forms.MonthCalendar
    Friend WithEvents pnlCOLETORES As Galnelia.ControlsNet.secPANEL
    Friend WithEvents optSELECIONAR As System.Windows.Forms.RadioButton
    Friend WithEvents optTODOS As System.Windows.Forms.RadioButton
    Friend WithEvents lstEQUIPAMENTOS As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnCOLETOR_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCOLETORES_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtMSG_DISPLAY2 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lblMSG_DISPLAY2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents txtMSG_DISPLAY1 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lblMSG_DISPLAY As System.Windows.Forms.Label
    Friend WithEvents txtOBS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lblOBS As System.Windows.Forms.Label
    Friend WithEvents lblHoraFim As System.Windows.Forms.Label
    Friend WithEvents lblHoraInicio As System.Windows.Forms.Label
    Friend WithEvents mskHORA_INI As Galnelia.ControlsNet.secMASKED
    Friend WithEvents mskHORA_FIM As Galnelia.ControlsNet.secMASKED
    Friend WithEvents lnkEQUIPAMENTOS As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDataFim As System.Windows.Forms.Label
    Friend WithEvents lblDataInicio As System.Windows.Forms.Label
    Friend WithEvents mskDATA_INI As Galnelia.ControlsNet.secMASKED
    Friend WithEvents mskDATA_FIM As Galnelia.ControlsNet.secMASKED
    Friend WithEvents btnDATA_FIM As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnDATA_INI As Galnelia.ControlsNet.secFLATBOTAO
End Class
