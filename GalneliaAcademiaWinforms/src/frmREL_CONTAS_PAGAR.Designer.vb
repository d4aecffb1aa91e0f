<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmREL_CONTAS_PAGAR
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmREL_CONTAS_PAGAR))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblSTATUS = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnOK = New Galnelia.ControlsNet.secBOTAO()
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL()
        Me.pnlPESSOA = New System.Windows.Forms.FlowLayoutPanel()
        Me.txtNOME = New Galnelia.ControlsNet.secTEXT()
        Me.btnPROCURAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnREMOVER_PESSOA = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.cboTIPO_CREDOR = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkORDEM_DESC = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboEMPRESA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.cboORDEM = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.cboTIPO_DATA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboTIPO_REL = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.cboSTATUS = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnDATA_FIM = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.mskDATA_INI = New Galnelia.ControlsNet.secMASKED()
        Me.btnDATA_INI = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.mskDATA_FIM = New Galnelia.ControlsNet.secMASKED()
        Me.lblAte = New System.Windows.Forms.Label()
        Me.mc = New System.Windows.Forms.MonthCalendar()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecPANEL1.SuspendLayout()
        Me.pnlPESSOA.SuspendLayout()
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
        Me.PictureBox1.TabIndex = 140
        Me.PictureBox1.TabStop = False
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblSTATUS.Location = New System.Drawing.Point(151, 31)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(95, 13)
        Me.lblSTATUS.TabIndex = 139
        Me.lblSTATUS.Text = "Contas a Pagar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 18)
        Me.Label1.TabIndex = 138
        Me.Label1.Text = "Relatório |"
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCANCELAR.Location = New System.Drawing.Point(102, 293)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 1
        Me.btnCANCELAR.Text = "Fechar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnOK.Location = New System.Drawing.Point(12, 293)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(84, 20)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.pnlPESSOA)
        Me.SecPANEL1.Controls.Add(Me.cboTIPO_CREDOR)
        Me.SecPANEL1.Controls.Add(Me.Label3)
        Me.SecPANEL1.Controls.Add(Me.Label2)
        Me.SecPANEL1.Controls.Add(Me.chkORDEM_DESC)
        Me.SecPANEL1.Controls.Add(Me.Label8)
        Me.SecPANEL1.Controls.Add(Me.cboEMPRESA)
        Me.SecPANEL1.Controls.Add(Me.cboORDEM)
        Me.SecPANEL1.Controls.Add(Me.cboTIPO_DATA)
        Me.SecPANEL1.Controls.Add(Me.Label7)
        Me.SecPANEL1.Controls.Add(Me.cboTIPO_REL)
        Me.SecPANEL1.Controls.Add(Me.cboSTATUS)
        Me.SecPANEL1.Controls.Add(Me.Label4)
        Me.SecPANEL1.Controls.Add(Me.btnDATA_FIM)
        Me.SecPANEL1.Controls.Add(Me.mskDATA_INI)
        Me.SecPANEL1.Controls.Add(Me.btnDATA_INI)
        Me.SecPANEL1.Controls.Add(Me.mskDATA_FIM)
        Me.SecPANEL1.Controls.Add(Me.lblAte)
        Me.SecPANEL1.Location = New System.Drawing.Point(12, 57)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(414, 221)
        Me.SecPANEL1.TabIndex = 143
        '
        'pnlPESSOA
        '
        Me.pnlPESSOA.BackColor = System.Drawing.Color.White
        Me.pnlPESSOA.Controls.Add(Me.txtNOME)
        Me.pnlPESSOA.Controls.Add(Me.btnPROCURAR)
        Me.pnlPESSOA.Controls.Add(Me.btnREMOVER_PESSOA)
        Me.pnlPESSOA.Location = New System.Drawing.Point(139, 196)
        Me.pnlPESSOA.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlPESSOA.Name = "pnlPESSOA"
        Me.pnlPESSOA.Size = New System.Drawing.Size(243, 25)
        Me.pnlPESSOA.TabIndex = 158
        Me.pnlPESSOA.Visible = False
        '
        'txtNOME
        '
        Me.txtNOME.Enabled = False
        Me.txtNOME.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNOME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME.Location = New System.Drawing.Point(3, 3)
        Me.txtNOME.MaxLength = 20
        Me.txtNOME.Name = "txtNOME"
        Me.txtNOME.Size = New System.Drawing.Size(182, 21)
        Me.txtNOME.TabIndex = 159
        '
        'btnPROCURAR
        '
        Me.btnPROCURAR.BackColor = System.Drawing.Color.Transparent
        Me.btnPROCURAR.BackgroundImage = My.Resources.Resources.btPROCURAR
        Me.btnPROCURAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPROCURAR.FlatAppearance.BorderSize = 0
        Me.btnPROCURAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnPROCURAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPROCURAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPROCURAR.Location = New System.Drawing.Point(191, 3)
        Me.btnPROCURAR.Name = "btnPROCURAR"
        Me.btnPROCURAR.Size = New System.Drawing.Size(21, 21)
        Me.btnPROCURAR.TabIndex = 160
        Me.btnPROCURAR.TabStop = False
        Me.btnPROCURAR.UseVisualStyleBackColor = False
        '
        'btnREMOVER_PESSOA
        '
        Me.btnREMOVER_PESSOA.BackColor = System.Drawing.Color.Transparent
        Me.btnREMOVER_PESSOA.BackgroundImage = My.Resources.Resources.btLIIMPAR
        Me.btnREMOVER_PESSOA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnREMOVER_PESSOA.FlatAppearance.BorderSize = 0
        Me.btnREMOVER_PESSOA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnREMOVER_PESSOA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnREMOVER_PESSOA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnREMOVER_PESSOA.Location = New System.Drawing.Point(218, 3)
        Me.btnREMOVER_PESSOA.Name = "btnREMOVER_PESSOA"
        Me.btnREMOVER_PESSOA.Size = New System.Drawing.Size(21, 21)
        Me.btnREMOVER_PESSOA.TabIndex = 161
        Me.btnREMOVER_PESSOA.TabStop = False
        Me.btnREMOVER_PESSOA.UseVisualStyleBackColor = False
        '
        'cboTIPO_CREDOR
        '
        Me.cboTIPO_CREDOR.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_CREDOR.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_CREDOR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_CREDOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_CREDOR.FormattingEnabled = True
        Me.cboTIPO_CREDOR.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboTIPO_CREDOR.Location = New System.Drawing.Point(14, 73)
        Me.cboTIPO_CREDOR.MaxLength = 50
        Me.cboTIPO_CREDOR.Name = "cboTIPO_CREDOR"
        Me.cboTIPO_CREDOR.Size = New System.Drawing.Size(119, 21)
        Me.cboTIPO_CREDOR.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(11, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 149
        Me.Label3.Text = "Período"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(11, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 148
        Me.Label2.Text = "Tipo de Período"
        '
        'chkORDEM_DESC
        '
        Me.chkORDEM_DESC.AutoSize = True
        Me.chkORDEM_DESC.Location = New System.Drawing.Point(139, 181)
        Me.chkORDEM_DESC.Name = "chkORDEM_DESC"
        Me.chkORDEM_DESC.Size = New System.Drawing.Size(97, 17)
        Me.chkORDEM_DESC.TabIndex = 10
        Me.chkORDEM_DESC.Text = "Decrescente"
        Me.chkORDEM_DESC.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(11, 162)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 13)
        Me.Label8.TabIndex = 146
        Me.Label8.Text = "Ordenação"
        '
        'cboEMPRESA
        '
        Me.cboEMPRESA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboEMPRESA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboEMPRESA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEMPRESA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboEMPRESA.FormattingEnabled = True
        Me.cboEMPRESA.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboEMPRESA.Location = New System.Drawing.Point(139, 73)
        Me.cboEMPRESA.MaxLength = 50
        Me.cboEMPRESA.Name = "cboEMPRESA"
        Me.cboEMPRESA.Size = New System.Drawing.Size(245, 21)
        Me.cboEMPRESA.TabIndex = 6
        '
        'cboORDEM
        '
        Me.cboORDEM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboORDEM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboORDEM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboORDEM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboORDEM.FormattingEnabled = True
        Me.cboORDEM.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboORDEM.Location = New System.Drawing.Point(139, 154)
        Me.cboORDEM.MaxLength = 50
        Me.cboORDEM.Name = "cboORDEM"
        Me.cboORDEM.Size = New System.Drawing.Size(245, 21)
        Me.cboORDEM.TabIndex = 9
        '
        'cboTIPO_DATA
        '
        Me.cboTIPO_DATA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_DATA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_DATA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_DATA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_DATA.FormattingEnabled = True
        Me.cboTIPO_DATA.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboTIPO_DATA.Location = New System.Drawing.Point(139, 19)
        Me.cboTIPO_DATA.MaxLength = 50
        Me.cboTIPO_DATA.Name = "cboTIPO_DATA"
        Me.cboTIPO_DATA.Size = New System.Drawing.Size(245, 21)
        Me.cboTIPO_DATA.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(11, 135)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 13)
        Me.Label7.TabIndex = 144
        Me.Label7.Text = "Tipo de Relatório"
        '
        'cboTIPO_REL
        '
        Me.cboTIPO_REL.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_REL.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_REL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_REL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_REL.FormattingEnabled = True
        Me.cboTIPO_REL.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboTIPO_REL.Location = New System.Drawing.Point(139, 127)
        Me.cboTIPO_REL.MaxLength = 50
        Me.cboTIPO_REL.Name = "cboTIPO_REL"
        Me.cboTIPO_REL.Size = New System.Drawing.Size(245, 21)
        Me.cboTIPO_REL.TabIndex = 8
        '
        'cboSTATUS
        '
        Me.cboSTATUS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSTATUS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSTATUS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSTATUS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSTATUS.FormattingEnabled = True
        Me.cboSTATUS.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboSTATUS.Location = New System.Drawing.Point(139, 100)
        Me.cboSTATUS.MaxLength = 50
        Me.cboSTATUS.Name = "cboSTATUS"
        Me.cboSTATUS.Size = New System.Drawing.Size(245, 21)
        Me.cboSTATUS.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(11, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 140
        Me.Label4.Text = "Status"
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
        Me.btnDATA_FIM.Location = New System.Drawing.Point(363, 46)
        Me.btnDATA_FIM.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDATA_FIM.Name = "btnDATA_FIM"
        Me.btnDATA_FIM.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_FIM.TabIndex = 4
        Me.btnDATA_FIM.TabStop = False
        Me.btnDATA_FIM.UseVisualStyleBackColor = False
        '
        'mskDATA_INI
        '
        Me.mskDATA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_INI.Location = New System.Drawing.Point(139, 46)
        Me.mskDATA_INI.Mask = "##/##/####"
        Me.mskDATA_INI.Name = "mskDATA_INI"
        Me.mskDATA_INI.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_INI.TabIndex = 1
        Me.mskDATA_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_INI.ValidatingType = GetType(Date)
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
        Me.btnDATA_INI.Location = New System.Drawing.Point(216, 46)
        Me.btnDATA_INI.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDATA_INI.Name = "btnDATA_INI"
        Me.btnDATA_INI.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_INI.TabIndex = 2
        Me.btnDATA_INI.TabStop = False
        Me.btnDATA_INI.UseVisualStyleBackColor = False
        '
        'mskDATA_FIM
        '
        Me.mskDATA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_FIM.Location = New System.Drawing.Point(286, 46)
        Me.mskDATA_FIM.Mask = "##/##/####"
        Me.mskDATA_FIM.Name = "mskDATA_FIM"
        Me.mskDATA_FIM.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_FIM.TabIndex = 3
        Me.mskDATA_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_FIM.ValidatingType = GetType(Date)
        '
        'lblAte
        '
        Me.lblAte.BackColor = System.Drawing.Color.Transparent
        Me.lblAte.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAte.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblAte.Location = New System.Drawing.Point(242, 54)
        Me.lblAte.Name = "lblAte"
        Me.lblAte.Size = New System.Drawing.Size(38, 13)
        Me.lblAte.TabIndex = 17
        Me.lblAte.Text = "até"
        Me.lblAte.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'mc
        '
        Me.mc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mc.Location = New System.Drawing.Point(257, 293)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 144
        Me.mc.Visible = False
        '
        'frmREL_CONTAS_PAGAR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(438, 325)
        Me.Controls.Add(Me.mc)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmREL_CONTAS_PAGAR"
        Me.Text = "Relatório de Contas a Pagar"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        Me.pnlPESSOA.ResumeLayout(False)
        Me.pnlPESSOA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnOK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkORDEM_DESC As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboEMPRESA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboORDEM As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboTIPO_DATA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_REL As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboSTATUS As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnDATA_FIM As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents mskDATA_INI As Galnelia.ControlsNet.secMASKED
    Friend WithEvents btnDATA_INI As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents mskDATA_FIM As Galnelia.ControlsNet.secMASKED
    Friend WithEvents lblAte As System.Windows.Forms.Label
    Friend WithEvents mc As System.Windows.Forms.MonthCalendar
    Friend WithEvents cboTIPO_CREDOR As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents pnlPESSOA As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents txtNOME As Galnelia.ControlsNet.secTEXT
    Friend WithEvents btnPROCURAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnREMOVER_PESSOA As Galnelia.ControlsNet.secFLATBOTAO

End Class
