<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmREL_PRODUTOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmREL_PRODUTOS))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblSTATUS = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnOK = New Galnelia.ControlsNet.secBOTAO
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL
        Me.chkSOMENTE_REPOSICAO = New System.Windows.Forms.CheckBox
        Me.cboORDEM = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboUSUARIO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnDATA_FIM = New Galnelia.ControlsNet.secFLATBOTAO
        Me.mskDATA_INI = New Galnelia.ControlsNet.secMASKED
        Me.btnDATA_INI = New Galnelia.ControlsNet.secFLATBOTAO
        Me.mskDATA_FIM = New Galnelia.ControlsNet.secMASKED
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtESTOQUE_VALOR = New Galnelia.ControlsNet.secTEXT
        Me.cboESTOQUE_OPERADOR = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtPRECO_VALOR = New Galnelia.ControlsNet.secTEXT
        Me.cboPRECO_OPERADOR = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboPRODUTO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboTIPO_PRODUTO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboTIPO_RELATORIO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label9 = New System.Windows.Forms.Label
        Me.mc = New System.Windows.Forms.MonthCalendar
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecPANEL1.SuspendLayout()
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
        Me.PictureBox1.TabIndex = 132
        Me.PictureBox1.TabStop = False
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblSTATUS.Location = New System.Drawing.Point(151, 31)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(57, 13)
        Me.lblSTATUS.TabIndex = 131
        Me.lblSTATUS.Text = "Produtos"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 18)
        Me.Label1.TabIndex = 130
        Me.Label1.Text = "Relatório |"
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCANCELAR.Location = New System.Drawing.Point(102, 351)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 2
        Me.btnCANCELAR.Text = "Fechar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnOK.Location = New System.Drawing.Point(12, 351)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(84, 20)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.chkSOMENTE_REPOSICAO)
        Me.SecPANEL1.Controls.Add(Me.cboORDEM)
        Me.SecPANEL1.Controls.Add(Me.Label10)
        Me.SecPANEL1.Controls.Add(Me.cboUSUARIO)
        Me.SecPANEL1.Controls.Add(Me.Label8)
        Me.SecPANEL1.Controls.Add(Me.Label6)
        Me.SecPANEL1.Controls.Add(Me.btnDATA_FIM)
        Me.SecPANEL1.Controls.Add(Me.mskDATA_INI)
        Me.SecPANEL1.Controls.Add(Me.btnDATA_INI)
        Me.SecPANEL1.Controls.Add(Me.mskDATA_FIM)
        Me.SecPANEL1.Controls.Add(Me.Label7)
        Me.SecPANEL1.Controls.Add(Me.txtESTOQUE_VALOR)
        Me.SecPANEL1.Controls.Add(Me.cboESTOQUE_OPERADOR)
        Me.SecPANEL1.Controls.Add(Me.Label5)
        Me.SecPANEL1.Controls.Add(Me.txtPRECO_VALOR)
        Me.SecPANEL1.Controls.Add(Me.cboPRECO_OPERADOR)
        Me.SecPANEL1.Controls.Add(Me.Label4)
        Me.SecPANEL1.Controls.Add(Me.cboPRODUTO)
        Me.SecPANEL1.Controls.Add(Me.Label3)
        Me.SecPANEL1.Controls.Add(Me.cboTIPO_PRODUTO)
        Me.SecPANEL1.Controls.Add(Me.Label2)
        Me.SecPANEL1.Controls.Add(Me.cboTIPO_RELATORIO)
        Me.SecPANEL1.Controls.Add(Me.Label9)
        Me.SecPANEL1.Location = New System.Drawing.Point(12, 59)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(406, 278)
        Me.SecPANEL1.TabIndex = 0
        '
        'chkSOMENTE_REPOSICAO
        '
        Me.chkSOMENTE_REPOSICAO.AutoSize = True
        Me.chkSOMENTE_REPOSICAO.Location = New System.Drawing.Point(142, 236)
        Me.chkSOMENTE_REPOSICAO.Name = "chkSOMENTE_REPOSICAO"
        Me.chkSOMENTE_REPOSICAO.Size = New System.Drawing.Size(220, 17)
        Me.chkSOMENTE_REPOSICAO.TabIndex = 162
        Me.chkSOMENTE_REPOSICAO.TabStop = False
        Me.chkSOMENTE_REPOSICAO.Text = "Somente produtos para reposição"
        Me.chkSOMENTE_REPOSICAO.UseVisualStyleBackColor = True
        '
        'cboORDEM
        '
        Me.cboORDEM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboORDEM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboORDEM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboORDEM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboORDEM.FormattingEnabled = True
        Me.cboORDEM.Location = New System.Drawing.Point(142, 209)
        Me.cboORDEM.MaxLength = 20
        Me.cboORDEM.Name = "cboORDEM"
        Me.cboORDEM.Size = New System.Drawing.Size(119, 21)
        Me.cboORDEM.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(13, 217)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.TabIndex = 161
        Me.Label10.Text = "Ordem"
        '
        'cboUSUARIO
        '
        Me.cboUSUARIO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboUSUARIO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboUSUARIO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUSUARIO.Enabled = False
        Me.cboUSUARIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboUSUARIO.FormattingEnabled = True
        Me.cboUSUARIO.Location = New System.Drawing.Point(142, 182)
        Me.cboUSUARIO.MaxLength = 20
        Me.cboUSUARIO.Name = "cboUSUARIO"
        Me.cboUSUARIO.Size = New System.Drawing.Size(223, 21)
        Me.cboUSUARIO.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 190)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 149
        Me.Label8.Text = "Usuário"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(13, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 159
        Me.Label6.Text = "Data"
        '
        'btnDATA_FIM
        '
        Me.btnDATA_FIM.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_FIM.BackgroundImage = My.Resources.Resources.btCAL
        Me.btnDATA_FIM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_FIM.Enabled = False
        Me.btnDATA_FIM.FlatAppearance.BorderSize = 0
        Me.btnDATA_FIM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_FIM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_FIM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_FIM.Location = New System.Drawing.Point(368, 154)
        Me.btnDATA_FIM.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDATA_FIM.Name = "btnDATA_FIM"
        Me.btnDATA_FIM.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_FIM.TabIndex = 157
        Me.btnDATA_FIM.TabStop = False
        Me.btnDATA_FIM.UseVisualStyleBackColor = False
        '
        'mskDATA_INI
        '
        Me.mskDATA_INI.Enabled = False
        Me.mskDATA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_INI.Location = New System.Drawing.Point(142, 155)
        Me.mskDATA_INI.Mask = "##/##/####"
        Me.mskDATA_INI.Name = "mskDATA_INI"
        Me.mskDATA_INI.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_INI.TabIndex = 7
        Me.mskDATA_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_INI.ValidatingType = GetType(Date)
        '
        'btnDATA_INI
        '
        Me.btnDATA_INI.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_INI.BackgroundImage = My.Resources.Resources.btCAL
        Me.btnDATA_INI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_INI.Enabled = False
        Me.btnDATA_INI.FlatAppearance.BorderSize = 0
        Me.btnDATA_INI.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_INI.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_INI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_INI.Location = New System.Drawing.Point(219, 155)
        Me.btnDATA_INI.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDATA_INI.Name = "btnDATA_INI"
        Me.btnDATA_INI.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_INI.TabIndex = 155
        Me.btnDATA_INI.TabStop = False
        Me.btnDATA_INI.UseVisualStyleBackColor = False
        '
        'mskDATA_FIM
        '
        Me.mskDATA_FIM.Enabled = False
        Me.mskDATA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_FIM.Location = New System.Drawing.Point(291, 155)
        Me.mskDATA_FIM.Mask = "##/##/####"
        Me.mskDATA_FIM.Name = "mskDATA_FIM"
        Me.mskDATA_FIM.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_FIM.TabIndex = 8
        Me.mskDATA_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_FIM.ValidatingType = GetType(Date)
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(243, 163)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 158
        Me.Label7.Text = "até"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtESTOQUE_VALOR
        '
        Me.txtESTOQUE_VALOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtESTOQUE_VALOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtESTOQUE_VALOR.Location = New System.Drawing.Point(267, 128)
        Me.txtESTOQUE_VALOR.MaxLength = 10
        Me.txtESTOQUE_VALOR.Name = "txtESTOQUE_VALOR"
        Me.txtESTOQUE_VALOR.Size = New System.Drawing.Size(98, 21)
        Me.txtESTOQUE_VALOR.TabIndex = 6
        '
        'cboESTOQUE_OPERADOR
        '
        Me.cboESTOQUE_OPERADOR.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboESTOQUE_OPERADOR.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboESTOQUE_OPERADOR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboESTOQUE_OPERADOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboESTOQUE_OPERADOR.FormattingEnabled = True
        Me.cboESTOQUE_OPERADOR.Location = New System.Drawing.Point(142, 128)
        Me.cboESTOQUE_OPERADOR.MaxLength = 20
        Me.cboESTOQUE_OPERADOR.Name = "cboESTOQUE_OPERADOR"
        Me.cboESTOQUE_OPERADOR.Size = New System.Drawing.Size(119, 21)
        Me.cboESTOQUE_OPERADOR.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 152
        Me.Label5.Text = "Estoque"
        '
        'txtPRECO_VALOR
        '
        Me.txtPRECO_VALOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRECO_VALOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPRECO_VALOR.Location = New System.Drawing.Point(267, 101)
        Me.txtPRECO_VALOR.MaxLength = 10
        Me.txtPRECO_VALOR.Name = "txtPRECO_VALOR"
        Me.txtPRECO_VALOR.Size = New System.Drawing.Size(98, 21)
        Me.txtPRECO_VALOR.TabIndex = 4
        '
        'cboPRECO_OPERADOR
        '
        Me.cboPRECO_OPERADOR.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPRECO_OPERADOR.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPRECO_OPERADOR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPRECO_OPERADOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPRECO_OPERADOR.FormattingEnabled = True
        Me.cboPRECO_OPERADOR.Location = New System.Drawing.Point(142, 101)
        Me.cboPRECO_OPERADOR.MaxLength = 20
        Me.cboPRECO_OPERADOR.Name = "cboPRECO_OPERADOR"
        Me.cboPRECO_OPERADOR.Size = New System.Drawing.Size(119, 21)
        Me.cboPRECO_OPERADOR.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 149
        Me.Label4.Text = "Preço"
        '
        'cboPRODUTO
        '
        Me.cboPRODUTO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPRODUTO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPRODUTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPRODUTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPRODUTO.FormattingEnabled = True
        Me.cboPRODUTO.Location = New System.Drawing.Point(142, 74)
        Me.cboPRODUTO.MaxLength = 20
        Me.cboPRODUTO.Name = "cboPRODUTO"
        Me.cboPRODUTO.Size = New System.Drawing.Size(223, 21)
        Me.cboPRODUTO.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 147
        Me.Label3.Text = "Produto"
        '
        'cboTIPO_PRODUTO
        '
        Me.cboTIPO_PRODUTO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_PRODUTO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_PRODUTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_PRODUTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_PRODUTO.FormattingEnabled = True
        Me.cboTIPO_PRODUTO.Location = New System.Drawing.Point(142, 47)
        Me.cboTIPO_PRODUTO.MaxLength = 20
        Me.cboTIPO_PRODUTO.Name = "cboTIPO_PRODUTO"
        Me.cboTIPO_PRODUTO.Size = New System.Drawing.Size(223, 21)
        Me.cboTIPO_PRODUTO.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 145
        Me.Label2.Text = "Tipo de Produto"
        '
        'cboTIPO_RELATORIO
        '
        Me.cboTIPO_RELATORIO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_RELATORIO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_RELATORIO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_RELATORIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_RELATORIO.FormattingEnabled = True
        Me.cboTIPO_RELATORIO.Location = New System.Drawing.Point(142, 20)
        Me.cboTIPO_RELATORIO.MaxLength = 20
        Me.cboTIPO_RELATORIO.Name = "cboTIPO_RELATORIO"
        Me.cboTIPO_RELATORIO.Size = New System.Drawing.Size(223, 21)
        Me.cboTIPO_RELATORIO.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 13)
        Me.Label9.TabIndex = 143
        Me.Label9.Text = "Tipo de Relatório"
        '
        'mc
        '
        Me.mc.Location = New System.Drawing.Point(303, 361)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 136
        Me.mc.Visible = False
        '
        'frmREL_PRODUTOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(430, 383)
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
        Me.Name = "frmREL_PRODUTOS"
        Me.Text = "Relatório de Produtos"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnOK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents cboTIPO_RELATORIO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboPRODUTO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_PRODUTO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboPRECO_OPERADOR As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPRECO_VALOR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtESTOQUE_VALOR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents cboESTOQUE_OPERADOR As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboORDEM As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboUSUARIO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnDATA_FIM As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents mskDATA_INI As Galnelia.ControlsNet.secMASKED
    Friend WithEvents btnDATA_INI As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents mskDATA_FIM As Galnelia.ControlsNet.secMASKED
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkSOMENTE_REPOSICAO As System.Windows.Forms.CheckBox
    Friend WithEvents mc As System.Windows.Forms.MonthCalendar
End Class
