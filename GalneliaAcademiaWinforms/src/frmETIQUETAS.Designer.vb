<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmETIQUETAS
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmETIQUETAS))
        Me.lnkCONFIGURAR = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnREMOVER = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnADICIONAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnBUSCA = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnPESSOA_LIMPAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.dgvGRADE = New System.Windows.Forms.DataGridView()
        Me.lblSUBTITULO = New System.Windows.Forms.Label()
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnIMPRIMIR = New Galnelia.ControlsNet.secBOTAO()
        Me.txtINICIAR = New Galnelia.ControlsNet.secTEXT()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboLAYOUT = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlADICIONAR_PESSOAS = New Galnelia.ControlsNet.secPANEL()
        Me.txtPESSOA = New Galnelia.ControlsNet.secTEXT()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboTURMA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.optTURMA = New System.Windows.Forms.RadioButton()
        Me.cboCLASSIFICACAO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.optCLASSIFICACAO = New System.Windows.Forms.RadioButton()
        Me.optPESSOA = New System.Windows.Forms.RadioButton()
        Me.btnADICIONAR_FECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.btnADICIONAR_OK = New Galnelia.ControlsNet.secBOTAO()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlADICIONAR_PESSOAS.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkCONFIGURAR
        '
        Me.lnkCONFIGURAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkCONFIGURAR.AutoSize = True
        Me.lnkCONFIGURAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCONFIGURAR.Location = New System.Drawing.Point(463, 443)
        Me.lnkCONFIGURAR.Name = "lnkCONFIGURAR"
        Me.lnkCONFIGURAR.Size = New System.Drawing.Size(68, 13)
        Me.lnkCONFIGURAR.TabIndex = 1
        Me.lnkCONFIGURAR.TabStop = True
        Me.lnkCONFIGURAR.Text = "Configurar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(204, 18)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Impressão de Etiquetas"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iETIQUETA
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'btnREMOVER
        '
        Me.btnREMOVER.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnREMOVER.BackColor = System.Drawing.Color.Transparent
        Me.btnREMOVER.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnREMOVER.FlatAppearance.BorderSize = 0
        Me.btnREMOVER.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnREMOVER.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnREMOVER.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnREMOVER.Image = My.Resources.Resources.remover
        Me.btnREMOVER.Location = New System.Drawing.Point(757, 53)
        Me.btnREMOVER.Name = "btnREMOVER"
        Me.btnREMOVER.Size = New System.Drawing.Size(21, 21)
        Me.btnREMOVER.TabIndex = 130
        Me.btnREMOVER.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnREMOVER, "Remover uma pessoa da lista")
        Me.btnREMOVER.UseVisualStyleBackColor = False
        '
        'btnADICIONAR
        '
        Me.btnADICIONAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnADICIONAR.BackColor = System.Drawing.Color.Transparent
        Me.btnADICIONAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnADICIONAR.FlatAppearance.BorderSize = 0
        Me.btnADICIONAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnADICIONAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnADICIONAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnADICIONAR.Image = My.Resources.Resources.adicionar
        Me.btnADICIONAR.Location = New System.Drawing.Point(730, 53)
        Me.btnADICIONAR.Name = "btnADICIONAR"
        Me.btnADICIONAR.Size = New System.Drawing.Size(21, 21)
        Me.btnADICIONAR.TabIndex = 129
        Me.btnADICIONAR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnADICIONAR, "Incluir uma pessoa na lista")
        Me.btnADICIONAR.UseVisualStyleBackColor = False
        '
        'btnBUSCA
        '
        Me.btnBUSCA.BackColor = System.Drawing.Color.Transparent
        Me.btnBUSCA.FlatAppearance.BorderSize = 0
        Me.btnBUSCA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnBUSCA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnBUSCA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBUSCA.Image = My.Resources.Resources.btPROCURAR
        Me.btnBUSCA.Location = New System.Drawing.Point(371, 60)
        Me.btnBUSCA.Name = "btnBUSCA"
        Me.btnBUSCA.Size = New System.Drawing.Size(24, 21)
        Me.btnBUSCA.TabIndex = 175
        Me.btnBUSCA.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnBUSCA, "Procurar uma pessoa")
        Me.btnBUSCA.UseVisualStyleBackColor = False
        '
        'btnPESSOA_LIMPAR
        '
        Me.btnPESSOA_LIMPAR.BackColor = System.Drawing.Color.Transparent
        Me.btnPESSOA_LIMPAR.FlatAppearance.BorderSize = 0
        Me.btnPESSOA_LIMPAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnPESSOA_LIMPAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPESSOA_LIMPAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPESSOA_LIMPAR.Image = My.Resources.Resources.btLIIMPAR
        Me.btnPESSOA_LIMPAR.Location = New System.Drawing.Point(401, 60)
        Me.btnPESSOA_LIMPAR.Name = "btnPESSOA_LIMPAR"
        Me.btnPESSOA_LIMPAR.Size = New System.Drawing.Size(24, 21)
        Me.btnPESSOA_LIMPAR.TabIndex = 173
        Me.btnPESSOA_LIMPAR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnPESSOA_LIMPAR, "Limpar o campo pessoa")
        Me.btnPESSOA_LIMPAR.UseVisualStyleBackColor = False
        '
        'dgvGRADE
        '
        Me.dgvGRADE.AllowUserToAddRows = False
        Me.dgvGRADE.AllowUserToDeleteRows = False
        Me.dgvGRADE.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGRADE.BackgroundColor = System.Drawing.Color.White
        Me.dgvGRADE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGRADE.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGRADE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGRADE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGRADE.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGRADE.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvGRADE.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvGRADE.Location = New System.Drawing.Point(12, 80)
        Me.dgvGRADE.Name = "dgvGRADE"
        Me.dgvGRADE.ReadOnly = True
        Me.dgvGRADE.RowHeadersVisible = False
        Me.dgvGRADE.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvGRADE.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRADE.Size = New System.Drawing.Size(766, 336)
        Me.dgvGRADE.TabIndex = 132
        '
        'lblSUBTITULO
        '
        Me.lblSUBTITULO.AutoSize = True
        Me.lblSUBTITULO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSUBTITULO.Location = New System.Drawing.Point(9, 64)
        Me.lblSUBTITULO.Name = "lblSUBTITULO"
        Me.lblSUBTITULO.Size = New System.Drawing.Size(53, 13)
        Me.lblSUBTITULO.TabIndex = 131
        Me.lblSUBTITULO.Text = "Pessoas"
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.Location = New System.Drawing.Point(102, 468)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnFECHAR.TabIndex = 134
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'btnIMPRIMIR
        '
        Me.btnIMPRIMIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnIMPRIMIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIMPRIMIR.Location = New System.Drawing.Point(12, 468)
        Me.btnIMPRIMIR.Name = "btnIMPRIMIR"
        Me.btnIMPRIMIR.Size = New System.Drawing.Size(84, 20)
        Me.btnIMPRIMIR.TabIndex = 133
        Me.btnIMPRIMIR.Text = "Imprimir"
        Me.btnIMPRIMIR.UseVisualStyleBackColor = True
        '
        'txtINICIAR
        '
        Me.txtINICIAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtINICIAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtINICIAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtINICIAR.Location = New System.Drawing.Point(704, 435)
        Me.txtINICIAR.MaxLength = 3
        Me.txtINICIAR.Name = "txtINICIAR"
        Me.txtINICIAR.Size = New System.Drawing.Size(74, 21)
        Me.txtINICIAR.TabIndex = 135
        Me.txtINICIAR.Text = "1"
        Me.txtINICIAR.Visible = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(587, 443)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(111, 13)
        Me.Label5.TabIndex = 136
        Me.Label5.Text = "Iniciar na etiqueta"
        Me.Label5.Visible = False
        '
        'cboLAYOUT
        '
        Me.cboLAYOUT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLAYOUT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboLAYOUT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboLAYOUT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLAYOUT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboLAYOUT.FormattingEnabled = True
        Me.cboLAYOUT.Location = New System.Drawing.Point(60, 435)
        Me.cboLAYOUT.MaxLength = 50
        Me.cboLAYOUT.Name = "cboLAYOUT"
        Me.cboLAYOUT.Size = New System.Drawing.Size(397, 21)
        Me.cboLAYOUT.TabIndex = 137
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 443)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 138
        Me.Label2.Text = "Layout"
        '
        'pnlADICIONAR_PESSOAS
        '
        Me.pnlADICIONAR_PESSOAS.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlADICIONAR_PESSOAS.Controls.Add(Me.btnADICIONAR_OK)
        Me.pnlADICIONAR_PESSOAS.Controls.Add(Me.btnBUSCA)
        Me.pnlADICIONAR_PESSOAS.Controls.Add(Me.txtPESSOA)
        Me.pnlADICIONAR_PESSOAS.Controls.Add(Me.btnPESSOA_LIMPAR)
        Me.pnlADICIONAR_PESSOAS.Controls.Add(Me.Label16)
        Me.pnlADICIONAR_PESSOAS.Controls.Add(Me.cboTURMA)
        Me.pnlADICIONAR_PESSOAS.Controls.Add(Me.optTURMA)
        Me.pnlADICIONAR_PESSOAS.Controls.Add(Me.cboCLASSIFICACAO)
        Me.pnlADICIONAR_PESSOAS.Controls.Add(Me.Label8)
        Me.pnlADICIONAR_PESSOAS.Controls.Add(Me.Label6)
        Me.pnlADICIONAR_PESSOAS.Controls.Add(Me.optCLASSIFICACAO)
        Me.pnlADICIONAR_PESSOAS.Controls.Add(Me.optPESSOA)
        Me.pnlADICIONAR_PESSOAS.Controls.Add(Me.btnADICIONAR_FECHAR)
        Me.pnlADICIONAR_PESSOAS.Controls.Add(Me.Label65)
        Me.pnlADICIONAR_PESSOAS.Location = New System.Drawing.Point(393, 482)
        Me.pnlADICIONAR_PESSOAS.Name = "pnlADICIONAR_PESSOAS"
        Me.pnlADICIONAR_PESSOAS.Size = New System.Drawing.Size(439, 262)
        Me.pnlADICIONAR_PESSOAS.TabIndex = 158
        Me.pnlADICIONAR_PESSOAS.Visible = False
        '
        'txtPESSOA
        '
        Me.txtPESSOA.BackColor = System.Drawing.SystemColors.Window
        Me.txtPESSOA.Enabled = False
        Me.txtPESSOA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPESSOA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPESSOA.Location = New System.Drawing.Point(124, 60)
        Me.txtPESSOA.Name = "txtPESSOA"
        Me.txtPESSOA.Size = New System.Drawing.Size(241, 21)
        Me.txtPESSOA.TabIndex = 174
        Me.txtPESSOA.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(26, 190)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 13)
        Me.Label16.TabIndex = 172
        Me.Label16.Text = "Turma"
        '
        'cboTURMA
        '
        Me.cboTURMA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTURMA.Enabled = False
        Me.cboTURMA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTURMA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTURMA.FormattingEnabled = True
        Me.cboTURMA.Location = New System.Drawing.Point(124, 182)
        Me.cboTURMA.Name = "cboTURMA"
        Me.cboTURMA.Size = New System.Drawing.Size(241, 21)
        Me.cboTURMA.TabIndex = 171
        '
        'optTURMA
        '
        Me.optTURMA.AutoSize = True
        Me.optTURMA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTURMA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.optTURMA.Location = New System.Drawing.Point(10, 159)
        Me.optTURMA.Name = "optTURMA"
        Me.optTURMA.Size = New System.Drawing.Size(92, 17)
        Me.optTURMA.TabIndex = 170
        Me.optTURMA.Text = "Uma Turma"
        Me.optTURMA.UseVisualStyleBackColor = True
        '
        'cboCLASSIFICACAO
        '
        Me.cboCLASSIFICACAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCLASSIFICACAO.Enabled = False
        Me.cboCLASSIFICACAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCLASSIFICACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCLASSIFICACAO.FormattingEnabled = True
        Me.cboCLASSIFICACAO.Location = New System.Drawing.Point(124, 120)
        Me.cboCLASSIFICACAO.Name = "cboCLASSIFICACAO"
        Me.cboCLASSIFICACAO.Size = New System.Drawing.Size(241, 21)
        Me.cboCLASSIFICACAO.TabIndex = 165
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(26, 128)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 13)
        Me.Label8.TabIndex = 169
        Me.Label8.Text = "Classificação"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(26, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 168
        Me.Label6.Text = "Nome"
        '
        'optCLASSIFICACAO
        '
        Me.optCLASSIFICACAO.AutoSize = True
        Me.optCLASSIFICACAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCLASSIFICACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.optCLASSIFICACAO.Location = New System.Drawing.Point(10, 97)
        Me.optCLASSIFICACAO.Name = "optCLASSIFICACAO"
        Me.optCLASSIFICACAO.Size = New System.Drawing.Size(129, 17)
        Me.optCLASSIFICACAO.TabIndex = 167
        Me.optCLASSIFICACAO.Text = "Uma Classificação"
        Me.optCLASSIFICACAO.UseVisualStyleBackColor = True
        '
        'optPESSOA
        '
        Me.optPESSOA.AutoSize = True
        Me.optPESSOA.Checked = True
        Me.optPESSOA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPESSOA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.optPESSOA.Location = New System.Drawing.Point(10, 40)
        Me.optPESSOA.Name = "optPESSOA"
        Me.optPESSOA.Size = New System.Drawing.Size(95, 17)
        Me.optPESSOA.TabIndex = 166
        Me.optPESSOA.TabStop = True
        Me.optPESSOA.Text = "Uma Pessoa"
        Me.optPESSOA.UseVisualStyleBackColor = True
        '
        'btnADICIONAR_FECHAR
        '
        Me.btnADICIONAR_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnADICIONAR_FECHAR.Location = New System.Drawing.Point(350, 230)
        Me.btnADICIONAR_FECHAR.Name = "btnADICIONAR_FECHAR"
        Me.btnADICIONAR_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnADICIONAR_FECHAR.TabIndex = 28
        Me.btnADICIONAR_FECHAR.Text = "Fechar"
        Me.btnADICIONAR_FECHAR.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(7, 8)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(126, 13)
        Me.Label65.TabIndex = 27
        Me.Label65.Text = "Adicionar pessoas"
        '
        'btnADICIONAR_OK
        '
        Me.btnADICIONAR_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnADICIONAR_OK.Location = New System.Drawing.Point(269, 230)
        Me.btnADICIONAR_OK.Name = "btnADICIONAR_OK"
        Me.btnADICIONAR_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnADICIONAR_OK.TabIndex = 176
        Me.btnADICIONAR_OK.Text = "OK"
        Me.btnADICIONAR_OK.UseVisualStyleBackColor = True
        '
        'frmETIQUETAS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(790, 500)
        Me.Controls.Add(Me.pnlADICIONAR_PESSOAS)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboLAYOUT)
        Me.Controls.Add(Me.txtINICIAR)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Controls.Add(Me.btnIMPRIMIR)
        Me.Controls.Add(Me.dgvGRADE)
        Me.Controls.Add(Me.lblSUBTITULO)
        Me.Controls.Add(Me.btnREMOVER)
        Me.Controls.Add(Me.btnADICIONAR)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lnkCONFIGURAR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(582, 500)
        Me.Name = "frmETIQUETAS"
        Me.Text = "Etiquetas"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlADICIONAR_PESSOAS.ResumeLayout(False)
        Me.pnlADICIONAR_PESSOAS.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnkCONFIGURAR As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnREMOVER As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnADICIONAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents dgvGRADE As System.Windows.Forms.DataGridView
    Friend WithEvents lblSUBTITULO As System.Windows.Forms.Label
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnIMPRIMIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents txtINICIAR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboLAYOUT As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlADICIONAR_PESSOAS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnADICIONAR_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents btnBUSCA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents txtPESSOA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents btnPESSOA_LIMPAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboTURMA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents optTURMA As System.Windows.Forms.RadioButton
    Friend WithEvents cboCLASSIFICACAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents optCLASSIFICACAO As System.Windows.Forms.RadioButton
    Friend WithEvents optPESSOA As System.Windows.Forms.RadioButton
    Friend WithEvents btnADICIONAR_OK As Galnelia.ControlsNet.secBOTAO
End Class
