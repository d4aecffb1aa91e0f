<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLIBERACAOEXTRA_ESPECIFICA_DADOS
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLIBERACAOEXTRA_ESPECIFICA_DADOS))
        Me.lblSTATUS = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL()
        Me.btnDATA_FIM = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnDATA_INI = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.txtOBS = New Galnelia.ControlsNet.secTEXT()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.mskHORA_INI = New Galnelia.ControlsNet.secMASKED()
        Me.mskHORA_FIM = New Galnelia.ControlsNet.secMASKED()
        Me.lnkEQUIPAMENTOS = New System.Windows.Forms.LinkLabel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.mskDATA_INI = New Galnelia.ControlsNet.secMASKED()
        Me.mskDATA_FIM = New Galnelia.ControlsNet.secMASKED()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mc = New System.Windows.Forms.MonthCalendar()
        Me.pnlCOLETORES = New Galnelia.ControlsNet.secPANEL()
        Me.optSELECIONAR = New System.Windows.Forms.RadioButton()
        Me.optTODOS = New System.Windows.Forms.RadioButton()
        Me.lstEQUIPAMENTOS = New System.Windows.Forms.CheckedListBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnCOLETOR_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCOLETORES_FECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label12 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlCOLETORES.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.Location = New System.Drawing.Point(221, 30)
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
        Me.Label1.Size = New System.Drawing.Size(167, 18)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Liberações Extras |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iLIBEXTRAS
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
        Me.btnCANCELAR.Location = New System.Drawing.Point(102, 316)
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
        Me.btnCONCLUIR.Location = New System.Drawing.Point(12, 316)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 6
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.btnDATA_FIM)
        Me.Panel1.Controls.Add(Me.btnDATA_INI)
        Me.Panel1.Controls.Add(Me.txtOBS)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.mskHORA_INI)
        Me.Panel1.Controls.Add(Me.mskHORA_FIM)
        Me.Panel1.Controls.Add(Me.lnkEQUIPAMENTOS)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.mskDATA_INI)
        Me.Panel1.Controls.Add(Me.mskDATA_FIM)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(401, 252)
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
        Me.btnDATA_FIM.Location = New System.Drawing.Point(214, 92)
        Me.btnDATA_FIM.Name = "btnDATA_FIM"
        Me.btnDATA_FIM.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_FIM.TabIndex = 124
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
        Me.btnDATA_INI.Location = New System.Drawing.Point(214, 65)
        Me.btnDATA_INI.Name = "btnDATA_INI"
        Me.btnDATA_INI.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_INI.TabIndex = 123
        Me.btnDATA_INI.TabStop = False
        Me.btnDATA_INI.UseVisualStyleBackColor = False
        '
        'txtOBS
        '
        Me.txtOBS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOBS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtOBS.Location = New System.Drawing.Point(134, 173)
        Me.txtOBS.MaxLength = 100
        Me.txtOBS.Name = "txtOBS"
        Me.txtOBS.Size = New System.Drawing.Size(176, 21)
        Me.txtOBS.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(20, 181)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 13)
        Me.Label15.TabIndex = 80
        Me.Label15.Text = "Obs"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(20, 154)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 13)
        Me.Label13.TabIndex = 78
        Me.Label13.Text = "Hora Fim"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(20, 127)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(69, 13)
        Me.Label14.TabIndex = 77
        Me.Label14.Text = "Hora Início"
        '
        'mskHORA_INI
        '
        Me.mskHORA_INI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskHORA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskHORA_INI.Location = New System.Drawing.Point(134, 119)
        Me.mskHORA_INI.Mask = "##:##"
        Me.mskHORA_INI.Name = "mskHORA_INI"
        Me.mskHORA_INI.Size = New System.Drawing.Size(51, 21)
        Me.mskHORA_INI.TabIndex = 2
        Me.mskHORA_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskHORA_INI.ValidatingType = GetType(Date)
        '
        'mskHORA_FIM
        '
        Me.mskHORA_FIM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskHORA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskHORA_FIM.Location = New System.Drawing.Point(134, 146)
        Me.mskHORA_FIM.Mask = "##:##"
        Me.mskHORA_FIM.Name = "mskHORA_FIM"
        Me.mskHORA_FIM.Size = New System.Drawing.Size(51, 21)
        Me.mskHORA_FIM.TabIndex = 3
        Me.mskHORA_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'lnkEQUIPAMENTOS
        '
        Me.lnkEQUIPAMENTOS.AutoSize = True
        Me.lnkEQUIPAMENTOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkEQUIPAMENTOS.Location = New System.Drawing.Point(131, 215)
        Me.lnkEQUIPAMENTOS.Name = "lnkEQUIPAMENTOS"
        Me.lnkEQUIPAMENTOS.Size = New System.Drawing.Size(87, 13)
        Me.lnkEQUIPAMENTOS.TabIndex = 0
        Me.lnkEQUIPAMENTOS.TabStop = True
        Me.lnkEQUIPAMENTOS.Text = "Equipamentos"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(20, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 13)
        Me.Label10.TabIndex = 60
        Me.Label10.Text = "Validade Fim"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(20, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 13)
        Me.Label9.TabIndex = 59
        Me.Label9.Text = "Validade Início"
        '
        'mskDATA_INI
        '
        Me.mskDATA_INI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDATA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_INI.Location = New System.Drawing.Point(134, 65)
        Me.mskDATA_INI.Mask = "##/##/####"
        Me.mskDATA_INI.Name = "mskDATA_INI"
        Me.mskDATA_INI.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_INI.TabIndex = 0
        Me.mskDATA_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_INI.ValidatingType = GetType(Date)
        '
        'mskDATA_FIM
        '
        Me.mskDATA_FIM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDATA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_FIM.Location = New System.Drawing.Point(134, 92)
        Me.mskDATA_FIM.Mask = "##/##/####"
        Me.mskDATA_FIM.Name = "mskDATA_FIM"
        Me.mskDATA_FIM.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_FIM.TabIndex = 1
        Me.mskDATA_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Dados de Identificação"
        '
        'mc
        '
        Me.mc.Location = New System.Drawing.Point(198, 326)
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
        Me.pnlCOLETORES.Location = New System.Drawing.Point(203, 0)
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
        Me.optTODOS.Size = New System.Drawing.Size(143, 17)
        Me.optTODOS.TabIndex = 0
        Me.optTODOS.TabStop = True
        Me.optTODOS.Text = "Todos"
        Me.optTODOS.UseVisualStyleBackColor = True
        '
        'lstEQUIPAMENTOS
        '
        Me.lstEQUIPAMENTOS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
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
        'frmLIBERACAOEXTRA_ESPECIFICA_DADOS
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(425, 348)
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
        Me.Name = "frmLIBERACAOEXTRA_ESPECIFICA_DADOS"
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
    Friend WithEvents btnDATA_FIM As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnDATA_INI As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents txtOBS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents mskHORA_INI As Galnelia.ControlsNet.secMASKED
    Friend WithEvents mskHORA_FIM As Galnelia.ControlsNet.secMASKED
    Friend WithEvents lnkEQUIPAMENTOS As System.Windows.Forms.LinkLabel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents mskDATA_INI As Galnelia.ControlsNet.secMASKED
    Friend WithEvents mskDATA_FIM As Galnelia.ControlsNet.secMASKED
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
End Class
