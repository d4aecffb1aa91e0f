<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPESSOA_SERVICOS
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPESSOA_SERVICOS))
        Me.lblNOME_PESSOA = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnREMOVER = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnINCLUIR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.dgvSERVICOS = New System.Windows.Forms.DataGridView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnINSTRUTOR_LIMPAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnINSTRUTOR_PROCURAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.pnlINC_SERVICO = New Galnelia.ControlsNet.secPANEL()
        Me.txtINSTRUTOR = New Galnelia.ControlsNet.secTEXT()
        Me.txtDIA_VENCIMENTO = New Galnelia.ControlsNet.secTEXT()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTOLERANCIA = New Galnelia.ControlsNet.secTEXT()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkBLOQUEAR_ACESSO = New System.Windows.Forms.CheckBox()
        Me.txtDESCONTO = New Galnelia.ControlsNet.secTEXT()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtVALOR = New Galnelia.ControlsNet.secTEXT()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkUTLIZAR_ESPECIAIS = New System.Windows.Forms.CheckBox()
        Me.btnVALIDADE_INICIO = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.mskDATA_INI = New Galnelia.ControlsNet.secMASKED()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboTIPO_SERVICO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.btnINC_VEI_FECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnINC_VEI_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.mc = New System.Windows.Forms.MonthCalendar()
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSERVICOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlINC_SERVICO.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblNOME_PESSOA
        '
        Me.lblNOME_PESSOA.AutoSize = True
        Me.lblNOME_PESSOA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNOME_PESSOA.Location = New System.Drawing.Point(143, 31)
        Me.lblNOME_PESSOA.Name = "lblNOME_PESSOA"
        Me.lblNOME_PESSOA.Size = New System.Drawing.Size(16, 13)
        Me.lblNOME_PESSOA.TabIndex = 8
        Me.lblNOME_PESSOA.Text = "#"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 18)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Serviços |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iSERVICO
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'btnREMOVER
        '
        Me.btnREMOVER.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnREMOVER.BackgroundImage = My.Resources.Resources.btREMOVER
        Me.btnREMOVER.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnREMOVER.FlatAppearance.BorderSize = 0
        Me.btnREMOVER.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnREMOVER.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnREMOVER.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnREMOVER.Location = New System.Drawing.Point(495, 77)
        Me.btnREMOVER.Name = "btnREMOVER"
        Me.btnREMOVER.Size = New System.Drawing.Size(18, 18)
        Me.btnREMOVER.TabIndex = 34
        Me.btnREMOVER.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnREMOVER, "Remove um serviço na lista de serviços da pessoa")
        Me.btnREMOVER.UseVisualStyleBackColor = True
        '
        'btnINCLUIR
        '
        Me.btnINCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnINCLUIR.BackgroundImage = My.Resources.Resources.btADICIONAR
        Me.btnINCLUIR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnINCLUIR.FlatAppearance.BorderSize = 0
        Me.btnINCLUIR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnINCLUIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnINCLUIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnINCLUIR.Location = New System.Drawing.Point(495, 53)
        Me.btnINCLUIR.Name = "btnINCLUIR"
        Me.btnINCLUIR.Size = New System.Drawing.Size(18, 18)
        Me.btnINCLUIR.TabIndex = 33
        Me.btnINCLUIR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnINCLUIR, "Inclui um serviço na lista de serviços da pessoa")
        Me.btnINCLUIR.UseVisualStyleBackColor = True
        '
        'dgvSERVICOS
        '
        Me.dgvSERVICOS.AllowUserToAddRows = False
        Me.dgvSERVICOS.AllowUserToDeleteRows = False
        Me.dgvSERVICOS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSERVICOS.BackgroundColor = System.Drawing.Color.White
        Me.dgvSERVICOS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvSERVICOS.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSERVICOS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSERVICOS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSERVICOS.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSERVICOS.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvSERVICOS.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvSERVICOS.Location = New System.Drawing.Point(12, 53)
        Me.dgvSERVICOS.Name = "dgvSERVICOS"
        Me.dgvSERVICOS.ReadOnly = True
        Me.dgvSERVICOS.RowHeadersVisible = False
        Me.dgvSERVICOS.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvSERVICOS.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvSERVICOS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSERVICOS.Size = New System.Drawing.Size(477, 317)
        Me.dgvSERVICOS.TabIndex = 32
        '
        'btnINSTRUTOR_LIMPAR
        '
        Me.btnINSTRUTOR_LIMPAR.BackColor = System.Drawing.Color.Transparent
        Me.btnINSTRUTOR_LIMPAR.BackgroundImage = My.Resources.Resources.btLIIMPAR
        Me.btnINSTRUTOR_LIMPAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnINSTRUTOR_LIMPAR.FlatAppearance.BorderSize = 0
        Me.btnINSTRUTOR_LIMPAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnINSTRUTOR_LIMPAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnINSTRUTOR_LIMPAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnINSTRUTOR_LIMPAR.Location = New System.Drawing.Point(430, 65)
        Me.btnINSTRUTOR_LIMPAR.Name = "btnINSTRUTOR_LIMPAR"
        Me.btnINSTRUTOR_LIMPAR.Size = New System.Drawing.Size(21, 21)
        Me.btnINSTRUTOR_LIMPAR.TabIndex = 165
        Me.btnINSTRUTOR_LIMPAR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnINSTRUTOR_LIMPAR, "Limpar o campo Instrutor")
        Me.btnINSTRUTOR_LIMPAR.UseVisualStyleBackColor = False
        '
        'btnINSTRUTOR_PROCURAR
        '
        Me.btnINSTRUTOR_PROCURAR.BackColor = System.Drawing.Color.Transparent
        Me.btnINSTRUTOR_PROCURAR.BackgroundImage = My.Resources.Resources.btPROCURAR
        Me.btnINSTRUTOR_PROCURAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnINSTRUTOR_PROCURAR.FlatAppearance.BorderSize = 0
        Me.btnINSTRUTOR_PROCURAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnINSTRUTOR_PROCURAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnINSTRUTOR_PROCURAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnINSTRUTOR_PROCURAR.Location = New System.Drawing.Point(403, 65)
        Me.btnINSTRUTOR_PROCURAR.Name = "btnINSTRUTOR_PROCURAR"
        Me.btnINSTRUTOR_PROCURAR.Size = New System.Drawing.Size(21, 21)
        Me.btnINSTRUTOR_PROCURAR.TabIndex = 164
        Me.btnINSTRUTOR_PROCURAR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnINSTRUTOR_PROCURAR, "Selecionar um Instrutor")
        Me.btnINSTRUTOR_PROCURAR.UseVisualStyleBackColor = False
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Location = New System.Drawing.Point(93, 376)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(75, 20)
        Me.btnCANCELAR.TabIndex = 156
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'pnlINC_SERVICO
        '
        Me.pnlINC_SERVICO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlINC_SERVICO.Controls.Add(Me.btnINSTRUTOR_LIMPAR)
        Me.pnlINC_SERVICO.Controls.Add(Me.btnINSTRUTOR_PROCURAR)
        Me.pnlINC_SERVICO.Controls.Add(Me.txtINSTRUTOR)
        Me.pnlINC_SERVICO.Controls.Add(Me.txtDIA_VENCIMENTO)
        Me.pnlINC_SERVICO.Controls.Add(Me.Label7)
        Me.pnlINC_SERVICO.Controls.Add(Me.txtTOLERANCIA)
        Me.pnlINC_SERVICO.Controls.Add(Me.Label6)
        Me.pnlINC_SERVICO.Controls.Add(Me.chkBLOQUEAR_ACESSO)
        Me.pnlINC_SERVICO.Controls.Add(Me.txtDESCONTO)
        Me.pnlINC_SERVICO.Controls.Add(Me.Label5)
        Me.pnlINC_SERVICO.Controls.Add(Me.txtVALOR)
        Me.pnlINC_SERVICO.Controls.Add(Me.Label9)
        Me.pnlINC_SERVICO.Controls.Add(Me.chkUTLIZAR_ESPECIAIS)
        Me.pnlINC_SERVICO.Controls.Add(Me.btnVALIDADE_INICIO)
        Me.pnlINC_SERVICO.Controls.Add(Me.mskDATA_INI)
        Me.pnlINC_SERVICO.Controls.Add(Me.Label2)
        Me.pnlINC_SERVICO.Controls.Add(Me.Label3)
        Me.pnlINC_SERVICO.Controls.Add(Me.cboTIPO_SERVICO)
        Me.pnlINC_SERVICO.Controls.Add(Me.Label4)
        Me.pnlINC_SERVICO.Controls.Add(Me.Label70)
        Me.pnlINC_SERVICO.Controls.Add(Me.btnINC_VEI_FECHAR)
        Me.pnlINC_SERVICO.Controls.Add(Me.btnINC_VEI_OK)
        Me.pnlINC_SERVICO.Location = New System.Drawing.Point(53, 26)
        Me.pnlINC_SERVICO.Name = "pnlINC_SERVICO"
        Me.pnlINC_SERVICO.Size = New System.Drawing.Size(460, 291)
        Me.pnlINC_SERVICO.TabIndex = 157
        Me.pnlINC_SERVICO.Visible = False
        '
        'txtINSTRUTOR
        '
        Me.txtINSTRUTOR.Enabled = False
        Me.txtINSTRUTOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtINSTRUTOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtINSTRUTOR.Location = New System.Drawing.Point(117, 65)
        Me.txtINSTRUTOR.MaxLength = 20
        Me.txtINSTRUTOR.Name = "txtINSTRUTOR"
        Me.txtINSTRUTOR.Size = New System.Drawing.Size(280, 21)
        Me.txtINSTRUTOR.TabIndex = 163
        '
        'txtDIA_VENCIMENTO
        '
        Me.txtDIA_VENCIMENTO.Enabled = False
        Me.txtDIA_VENCIMENTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIA_VENCIMENTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIA_VENCIMENTO.Location = New System.Drawing.Point(117, 147)
        Me.txtDIA_VENCIMENTO.MaxLength = 2
        Me.txtDIA_VENCIMENTO.Name = "txtDIA_VENCIMENTO"
        Me.txtDIA_VENCIMENTO.Size = New System.Drawing.Size(74, 21)
        Me.txtDIA_VENCIMENTO.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 155)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 13)
        Me.Label7.TabIndex = 135
        Me.Label7.Text = "Dia Vencimento"
        '
        'txtTOLERANCIA
        '
        Me.txtTOLERANCIA.Enabled = False
        Me.txtTOLERANCIA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTOLERANCIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtTOLERANCIA.Location = New System.Drawing.Point(213, 224)
        Me.txtTOLERANCIA.MaxLength = 2
        Me.txtTOLERANCIA.Name = "txtTOLERANCIA"
        Me.txtTOLERANCIA.Size = New System.Drawing.Size(54, 21)
        Me.txtTOLERANCIA.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(132, 232)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 131
        Me.Label6.Text = "Tolerância"
        '
        'chkBLOQUEAR_ACESSO
        '
        Me.chkBLOQUEAR_ACESSO.AutoSize = True
        Me.chkBLOQUEAR_ACESSO.Enabled = False
        Me.chkBLOQUEAR_ACESSO.Location = New System.Drawing.Point(117, 201)
        Me.chkBLOQUEAR_ACESSO.Name = "chkBLOQUEAR_ACESSO"
        Me.chkBLOQUEAR_ACESSO.Size = New System.Drawing.Size(251, 17)
        Me.chkBLOQUEAR_ACESSO.TabIndex = 7
        Me.chkBLOQUEAR_ACESSO.TabStop = False
        Me.chkBLOQUEAR_ACESSO.Text = "Bloquear acesso ao atrasar pagamento"
        Me.chkBLOQUEAR_ACESSO.UseVisualStyleBackColor = True
        '
        'txtDESCONTO
        '
        Me.txtDESCONTO.Enabled = False
        Me.txtDESCONTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDESCONTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDESCONTO.Location = New System.Drawing.Point(290, 174)
        Me.txtDESCONTO.MaxLength = 10
        Me.txtDESCONTO.Name = "txtDESCONTO"
        Me.txtDESCONTO.Size = New System.Drawing.Size(74, 21)
        Me.txtDESCONTO.TabIndex = 6
        Me.txtDESCONTO.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(224, 182)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 127
        Me.Label5.Text = "Desconto"
        Me.Label5.Visible = False
        '
        'txtVALOR
        '
        Me.txtVALOR.Enabled = False
        Me.txtVALOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVALOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtVALOR.Location = New System.Drawing.Point(117, 174)
        Me.txtVALOR.MaxLength = 10
        Me.txtVALOR.Name = "txtVALOR"
        Me.txtVALOR.Size = New System.Drawing.Size(74, 21)
        Me.txtVALOR.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 182)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 13)
        Me.Label9.TabIndex = 126
        Me.Label9.Text = "Valor"
        '
        'chkUTLIZAR_ESPECIAIS
        '
        Me.chkUTLIZAR_ESPECIAIS.AutoSize = True
        Me.chkUTLIZAR_ESPECIAIS.Location = New System.Drawing.Point(117, 124)
        Me.chkUTLIZAR_ESPECIAIS.Name = "chkUTLIZAR_ESPECIAIS"
        Me.chkUTLIZAR_ESPECIAIS.Size = New System.Drawing.Size(167, 17)
        Me.chkUTLIZAR_ESPECIAIS.TabIndex = 3
        Me.chkUTLIZAR_ESPECIAIS.TabStop = False
        Me.chkUTLIZAR_ESPECIAIS.Text = "Utilizar valores especiais"
        Me.chkUTLIZAR_ESPECIAIS.UseVisualStyleBackColor = True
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
        Me.btnVALIDADE_INICIO.Location = New System.Drawing.Point(197, 92)
        Me.btnVALIDADE_INICIO.Name = "btnVALIDADE_INICIO"
        Me.btnVALIDADE_INICIO.Size = New System.Drawing.Size(21, 21)
        Me.btnVALIDADE_INICIO.TabIndex = 123
        Me.btnVALIDADE_INICIO.TabStop = False
        Me.btnVALIDADE_INICIO.UseVisualStyleBackColor = False
        '
        'mskDATA_INI
        '
        Me.mskDATA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_INI.Location = New System.Drawing.Point(117, 92)
        Me.mskDATA_INI.Mask = "##/##/####"
        Me.mskDATA_INI.Name = "mskDATA_INI"
        Me.mskDATA_INI.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_INI.TabIndex = 2
        Me.mskDATA_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_INI.ValidatingType = GetType(Date)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Data Início"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Instrutor"
        '
        'cboTIPO_SERVICO
        '
        Me.cboTIPO_SERVICO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_SERVICO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_SERVICO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_SERVICO.FormattingEnabled = True
        Me.cboTIPO_SERVICO.Location = New System.Drawing.Point(117, 38)
        Me.cboTIPO_SERVICO.MaxLength = 50
        Me.cboTIPO_SERVICO.Name = "cboTIPO_SERVICO"
        Me.cboTIPO_SERVICO.Size = New System.Drawing.Size(280, 21)
        Me.cboTIPO_SERVICO.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Serviço"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(12, 8)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(102, 13)
        Me.Label70.TabIndex = 30
        Me.Label70.Text = "Incluir serviço"
        '
        'btnINC_VEI_FECHAR
        '
        Me.btnINC_VEI_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnINC_VEI_FECHAR.Location = New System.Drawing.Point(96, 257)
        Me.btnINC_VEI_FECHAR.Name = "btnINC_VEI_FECHAR"
        Me.btnINC_VEI_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnINC_VEI_FECHAR.TabIndex = 28
        Me.btnINC_VEI_FECHAR.Text = "Fechar"
        Me.btnINC_VEI_FECHAR.UseVisualStyleBackColor = True
        '
        'btnINC_VEI_OK
        '
        Me.btnINC_VEI_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnINC_VEI_OK.Location = New System.Drawing.Point(15, 257)
        Me.btnINC_VEI_OK.Name = "btnINC_VEI_OK"
        Me.btnINC_VEI_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnINC_VEI_OK.TabIndex = 9
        Me.btnINC_VEI_OK.Text = "OK"
        Me.btnINC_VEI_OK.UseVisualStyleBackColor = True
        '
        'mc
        '
        Me.mc.Location = New System.Drawing.Point(464, 376)
        Me.mc.Name = "mc"
        Me.mc.ShowWeekNumbers = True
        Me.mc.TabIndex = 158
        Me.mc.Visible = False
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Location = New System.Drawing.Point(12, 376)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(75, 20)
        Me.btnCONCLUIR.TabIndex = 159
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'frmPESSOA_SERVICOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(525, 404)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.mc)
        Me.Controls.Add(Me.pnlINC_SERVICO)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnREMOVER)
        Me.Controls.Add(Me.btnINCLUIR)
        Me.Controls.Add(Me.dgvSERVICOS)
        Me.Controls.Add(Me.lblNOME_PESSOA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPESSOA_SERVICOS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Serviços"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSERVICOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlINC_SERVICO.ResumeLayout(False)
        Me.pnlINC_SERVICO.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNOME_PESSOA As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnREMOVER As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnINCLUIR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents dgvSERVICOS As System.Windows.Forms.DataGridView
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlINC_SERVICO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents btnINC_VEI_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnINC_VEI_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_SERVICO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnVALIDADE_INICIO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents mskDATA_INI As Galnelia.ControlsNet.secMASKED
    Friend WithEvents mc As System.Windows.Forms.MonthCalendar
    Friend WithEvents chkUTLIZAR_ESPECIAIS As System.Windows.Forms.CheckBox
    Friend WithEvents txtDESCONTO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtVALOR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkBLOQUEAR_ACESSO As System.Windows.Forms.CheckBox
    Friend WithEvents txtTOLERANCIA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDIA_VENCIMENTO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnINSTRUTOR_LIMPAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnINSTRUTOR_PROCURAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents txtINSTRUTOR As Galnelia.ControlsNet.secTEXT
End Class
