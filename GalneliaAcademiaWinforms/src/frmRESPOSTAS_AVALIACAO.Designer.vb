<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRESPOSTAS_AVALIACAO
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRESPOSTAS_AVALIACAO))
        Me.lblNOME = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.dgvGRADE = New System.Windows.Forms.DataGridView
        Me.btnINCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnALTERAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnEXCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONFIGURAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnIMPRIMIR = New Galnelia.ControlsNet.secBOTAO
        Me.pnlIMPRIMIR = New Galnelia.ControlsNet.secPANEL
        Me.pnlAVALIACAO_ADD = New Galnelia.ControlsNet.secPANEL
        Me.btnADD_AVALIACAO_OK = New Galnelia.ControlsNet.secBOTAO
        Me.cboAVALIACAO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.btnADD_AVALIACAO_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label58 = New System.Windows.Forms.Label
        Me.btnREM_TURMA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnADD_TURMA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.lstFICHAS = New System.Windows.Forms.ListBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.cboFICHA_TIPOIMPRESSAO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label82 = New System.Windows.Forms.Label
        Me.btnIMPRIMIR_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnIMPRIMIR_CANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label22 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlIMPRIMIR.SuspendLayout()
        Me.pnlAVALIACAO_ADD.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblNOME
        '
        Me.lblNOME.AutoSize = True
        Me.lblNOME.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNOME.Location = New System.Drawing.Point(245, 31)
        Me.lblNOME.Name = "lblNOME"
        Me.lblNOME.Size = New System.Drawing.Size(16, 13)
        Me.lblNOME.TabIndex = 8
        Me.lblNOME.Text = "#"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 18)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Fichas de Avaliação |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iFICHA_AVALIACAO
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'dgvGRADE
        '
        Me.dgvGRADE.AllowUserToAddRows = False
        Me.dgvGRADE.AllowUserToDeleteRows = False
        Me.dgvGRADE.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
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
        Me.dgvGRADE.Location = New System.Drawing.Point(99, 59)
        Me.dgvGRADE.Name = "dgvGRADE"
        Me.dgvGRADE.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGRADE.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvGRADE.RowHeadersVisible = False
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADE.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvGRADE.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvGRADE.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRADE.Size = New System.Drawing.Size(549, 380)
        Me.dgvGRADE.TabIndex = 6
        '
        'btnINCLUIR
        '
        Me.btnINCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINCLUIR.Location = New System.Drawing.Point(12, 59)
        Me.btnINCLUIR.Name = "btnINCLUIR"
        Me.btnINCLUIR.Size = New System.Drawing.Size(81, 20)
        Me.btnINCLUIR.TabIndex = 0
        Me.btnINCLUIR.Text = "Incluir"
        Me.btnINCLUIR.UseVisualStyleBackColor = True
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.Location = New System.Drawing.Point(12, 189)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(81, 20)
        Me.btnFECHAR.TabIndex = 5
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'btnALTERAR
        '
        Me.btnALTERAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnALTERAR.Location = New System.Drawing.Point(12, 85)
        Me.btnALTERAR.Name = "btnALTERAR"
        Me.btnALTERAR.Size = New System.Drawing.Size(81, 20)
        Me.btnALTERAR.TabIndex = 1
        Me.btnALTERAR.Text = "Alterar"
        Me.btnALTERAR.UseVisualStyleBackColor = True
        '
        'btnEXCLUIR
        '
        Me.btnEXCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEXCLUIR.Location = New System.Drawing.Point(12, 111)
        Me.btnEXCLUIR.Name = "btnEXCLUIR"
        Me.btnEXCLUIR.Size = New System.Drawing.Size(81, 20)
        Me.btnEXCLUIR.TabIndex = 2
        Me.btnEXCLUIR.Text = "Excluir"
        Me.btnEXCLUIR.UseVisualStyleBackColor = True
        '
        'btnCONFIGURAR
        '
        Me.btnCONFIGURAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONFIGURAR.Location = New System.Drawing.Point(12, 163)
        Me.btnCONFIGURAR.Name = "btnCONFIGURAR"
        Me.btnCONFIGURAR.Size = New System.Drawing.Size(81, 20)
        Me.btnCONFIGURAR.TabIndex = 4
        Me.btnCONFIGURAR.Text = "Configurar"
        Me.btnCONFIGURAR.UseVisualStyleBackColor = True
        '
        'btnIMPRIMIR
        '
        Me.btnIMPRIMIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIMPRIMIR.Location = New System.Drawing.Point(12, 137)
        Me.btnIMPRIMIR.Name = "btnIMPRIMIR"
        Me.btnIMPRIMIR.Size = New System.Drawing.Size(81, 20)
        Me.btnIMPRIMIR.TabIndex = 3
        Me.btnIMPRIMIR.Text = "Imprimir"
        Me.btnIMPRIMIR.UseVisualStyleBackColor = True
        '
        'pnlIMPRIMIR
        '
        Me.pnlIMPRIMIR.Controls.Add(Me.pnlAVALIACAO_ADD)
        Me.pnlIMPRIMIR.Controls.Add(Me.btnREM_TURMA)
        Me.pnlIMPRIMIR.Controls.Add(Me.btnADD_TURMA)
        Me.pnlIMPRIMIR.Controls.Add(Me.lstFICHAS)
        Me.pnlIMPRIMIR.Controls.Add(Me.Label59)
        Me.pnlIMPRIMIR.Controls.Add(Me.cboFICHA_TIPOIMPRESSAO)
        Me.pnlIMPRIMIR.Controls.Add(Me.Label82)
        Me.pnlIMPRIMIR.Controls.Add(Me.btnIMPRIMIR_OK)
        Me.pnlIMPRIMIR.Controls.Add(Me.btnIMPRIMIR_CANCELAR)
        Me.pnlIMPRIMIR.Controls.Add(Me.Label22)
        Me.pnlIMPRIMIR.Location = New System.Drawing.Point(122, 85)
        Me.pnlIMPRIMIR.Name = "pnlIMPRIMIR"
        Me.pnlIMPRIMIR.Size = New System.Drawing.Size(322, 304)
        Me.pnlIMPRIMIR.TabIndex = 12
        Me.pnlIMPRIMIR.Visible = False
        '
        'pnlAVALIACAO_ADD
        '
        Me.pnlAVALIACAO_ADD.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlAVALIACAO_ADD.Controls.Add(Me.btnADD_AVALIACAO_OK)
        Me.pnlAVALIACAO_ADD.Controls.Add(Me.cboAVALIACAO)
        Me.pnlAVALIACAO_ADD.Controls.Add(Me.btnADD_AVALIACAO_FECHAR)
        Me.pnlAVALIACAO_ADD.Controls.Add(Me.Label58)
        Me.pnlAVALIACAO_ADD.Location = New System.Drawing.Point(14, 299)
        Me.pnlAVALIACAO_ADD.Name = "pnlAVALIACAO_ADD"
        Me.pnlAVALIACAO_ADD.Size = New System.Drawing.Size(258, 100)
        Me.pnlAVALIACAO_ADD.TabIndex = 161
        Me.pnlAVALIACAO_ADD.Visible = False
        '
        'btnADD_AVALIACAO_OK
        '
        Me.btnADD_AVALIACAO_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnADD_AVALIACAO_OK.Location = New System.Drawing.Point(9, 68)
        Me.btnADD_AVALIACAO_OK.Name = "btnADD_AVALIACAO_OK"
        Me.btnADD_AVALIACAO_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnADD_AVALIACAO_OK.TabIndex = 1
        Me.btnADD_AVALIACAO_OK.Text = "OK"
        Me.btnADD_AVALIACAO_OK.UseVisualStyleBackColor = True
        '
        'cboAVALIACAO
        '
        Me.cboAVALIACAO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboAVALIACAO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboAVALIACAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAVALIACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboAVALIACAO.FormattingEnabled = True
        Me.cboAVALIACAO.Location = New System.Drawing.Point(9, 34)
        Me.cboAVALIACAO.Name = "cboAVALIACAO"
        Me.cboAVALIACAO.Size = New System.Drawing.Size(236, 21)
        Me.cboAVALIACAO.TabIndex = 0
        '
        'btnADD_AVALIACAO_FECHAR
        '
        Me.btnADD_AVALIACAO_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnADD_AVALIACAO_FECHAR.Location = New System.Drawing.Point(90, 68)
        Me.btnADD_AVALIACAO_FECHAR.Name = "btnADD_AVALIACAO_FECHAR"
        Me.btnADD_AVALIACAO_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnADD_AVALIACAO_FECHAR.TabIndex = 2
        Me.btnADD_AVALIACAO_FECHAR.Text = "Fechar"
        Me.btnADD_AVALIACAO_FECHAR.UseVisualStyleBackColor = True
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(7, 8)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(137, 13)
        Me.Label58.TabIndex = 27
        Me.Label58.Text = "Adicionar Avaliação"
        '
        'btnREM_TURMA
        '
        Me.btnREM_TURMA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnREM_TURMA.BackColor = System.Drawing.Color.Transparent
        Me.btnREM_TURMA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnREM_TURMA.FlatAppearance.BorderSize = 0
        Me.btnREM_TURMA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnREM_TURMA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnREM_TURMA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnREM_TURMA.Image = My.Resources.Resources.remover
        Me.btnREM_TURMA.Location = New System.Drawing.Point(281, 68)
        Me.btnREM_TURMA.Name = "btnREM_TURMA"
        Me.btnREM_TURMA.Size = New System.Drawing.Size(21, 21)
        Me.btnREM_TURMA.TabIndex = 143
        Me.btnREM_TURMA.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnREM_TURMA, "Remover avaliação")
        Me.btnREM_TURMA.UseVisualStyleBackColor = False
        '
        'btnADD_TURMA
        '
        Me.btnADD_TURMA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnADD_TURMA.BackColor = System.Drawing.Color.Transparent
        Me.btnADD_TURMA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnADD_TURMA.FlatAppearance.BorderSize = 0
        Me.btnADD_TURMA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnADD_TURMA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnADD_TURMA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnADD_TURMA.Image = My.Resources.Resources.adicionar
        Me.btnADD_TURMA.Location = New System.Drawing.Point(254, 68)
        Me.btnADD_TURMA.Name = "btnADD_TURMA"
        Me.btnADD_TURMA.Size = New System.Drawing.Size(21, 21)
        Me.btnADD_TURMA.TabIndex = 142
        Me.btnADD_TURMA.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnADD_TURMA, "Adicionar avaliação")
        Me.btnADD_TURMA.UseVisualStyleBackColor = False
        '
        'lstFICHAS
        '
        Me.lstFICHAS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstFICHAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstFICHAS.FormattingEnabled = True
        Me.lstFICHAS.Location = New System.Drawing.Point(14, 94)
        Me.lstFICHAS.Name = "lstFICHAS"
        Me.lstFICHAS.Size = New System.Drawing.Size(291, 173)
        Me.lstFICHAS.TabIndex = 141
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(11, 74)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(78, 13)
        Me.Label59.TabIndex = 140
        Me.Label59.Text = "Avaliações"
        '
        'cboFICHA_TIPOIMPRESSAO
        '
        Me.cboFICHA_TIPOIMPRESSAO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFICHA_TIPOIMPRESSAO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFICHA_TIPOIMPRESSAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFICHA_TIPOIMPRESSAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFICHA_TIPOIMPRESSAO.FormattingEnabled = True
        Me.cboFICHA_TIPOIMPRESSAO.Location = New System.Drawing.Point(126, 41)
        Me.cboFICHA_TIPOIMPRESSAO.MaxLength = 50
        Me.cboFICHA_TIPOIMPRESSAO.Name = "cboFICHA_TIPOIMPRESSAO"
        Me.cboFICHA_TIPOIMPRESSAO.Size = New System.Drawing.Size(179, 21)
        Me.cboFICHA_TIPOIMPRESSAO.TabIndex = 0
        '
        'Label82
        '
        Me.Label82.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label82.Location = New System.Drawing.Point(11, 44)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(139, 21)
        Me.Label82.TabIndex = 138
        Me.Label82.Text = "Tipo de relatório"
        '
        'btnIMPRIMIR_OK
        '
        Me.btnIMPRIMIR_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIMPRIMIR_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIMPRIMIR_OK.Location = New System.Drawing.Point(137, 273)
        Me.btnIMPRIMIR_OK.Name = "btnIMPRIMIR_OK"
        Me.btnIMPRIMIR_OK.Size = New System.Drawing.Size(81, 20)
        Me.btnIMPRIMIR_OK.TabIndex = 1
        Me.btnIMPRIMIR_OK.Text = "OK"
        Me.btnIMPRIMIR_OK.UseVisualStyleBackColor = True
        '
        'btnIMPRIMIR_CANCELAR
        '
        Me.btnIMPRIMIR_CANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIMPRIMIR_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIMPRIMIR_CANCELAR.Location = New System.Drawing.Point(224, 273)
        Me.btnIMPRIMIR_CANCELAR.Name = "btnIMPRIMIR_CANCELAR"
        Me.btnIMPRIMIR_CANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnIMPRIMIR_CANCELAR.TabIndex = 2
        Me.btnIMPRIMIR_CANCELAR.Text = "Cancelar"
        Me.btnIMPRIMIR_CANCELAR.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(11, 10)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(71, 16)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Imprimir"
        '
        'frmRESPOSTAS_AVALIACAO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(660, 451)
        Me.Controls.Add(Me.pnlIMPRIMIR)
        Me.Controls.Add(Me.btnIMPRIMIR)
        Me.Controls.Add(Me.btnCONFIGURAR)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Controls.Add(Me.btnALTERAR)
        Me.Controls.Add(Me.btnEXCLUIR)
        Me.Controls.Add(Me.dgvGRADE)
        Me.Controls.Add(Me.btnINCLUIR)
        Me.Controls.Add(Me.lblNOME)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRESPOSTAS_AVALIACAO"
        Me.Text = "Fichas de Avaliação"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlIMPRIMIR.ResumeLayout(False)
        Me.pnlIMPRIMIR.PerformLayout()
        Me.pnlAVALIACAO_ADD.ResumeLayout(False)
        Me.pnlAVALIACAO_ADD.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNOME As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents dgvGRADE As System.Windows.Forms.DataGridView
    Friend WithEvents btnINCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnALTERAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnEXCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONFIGURAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnIMPRIMIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlIMPRIMIR As Galnelia.ControlsNet.secPANEL
    Friend WithEvents cboFICHA_TIPOIMPRESSAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents btnIMPRIMIR_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnIMPRIMIR_CANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnREM_TURMA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnADD_TURMA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents lstFICHAS As System.Windows.Forms.ListBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents pnlAVALIACAO_ADD As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnADD_AVALIACAO_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents cboAVALIACAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents btnADD_AVALIACAO_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
