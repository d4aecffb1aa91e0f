<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNIVEL_DADOS
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNIVEL_DADOS))
        Me.lblSTATUS = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL
        Me.lnkROTAS = New System.Windows.Forms.LinkLabel
        Me.chkROTAS = New System.Windows.Forms.CheckBox
        Me.dgvGRADE = New System.Windows.Forms.DataGridView
        Me.pnlUSUARIOS = New System.Windows.Forms.Panel
        Me.txtALTERADO = New Galnelia.ControlsNet.secTEXT
        Me.txtINCLUIDO = New Galnelia.ControlsNet.secTEXT
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtDESCRICAO = New Galnelia.ControlsNet.secTEXT
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlROTAS = New Galnelia.ControlsNet.secPANEL
        Me.chkN_ROTAS_FUNCAO = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.mskFECHAMENTO = New Galnelia.ControlsNet.secMASKED
        Me.chkUSAR_FECHAMENTO = New System.Windows.Forms.CheckBox
        Me.pnlALTERAR_ORDEM = New Galnelia.ControlsNet.secPANEL
        Me.txtNOVA_ORDEM = New Galnelia.ControlsNet.secTEXT
        Me.btnALTERAR_ORDEM_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnALTERAR_ORDEM_CANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnDIR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnESQ = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label3 = New System.Windows.Forms.Label
        Me.lstEQUIPAMENTOS_FORA = New System.Windows.Forms.ListBox
        Me.btnBAIXO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnCIMA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.dgvROTA = New System.Windows.Forms.DataGridView
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.btnROTAS_FECHAR = New Galnelia.ControlsNet.secBOTAO
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUSUARIOS.SuspendLayout()
        Me.pnlROTAS.SuspendLayout()
        Me.pnlALTERAR_ORDEM.SuspendLayout()
        CType(Me.dgvROTA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.Location = New System.Drawing.Point(214, 31)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(89, 13)
        Me.lblSTATUS.TabIndex = 2
        Me.lblSTATUS.Text = "Incluir - Editar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Níveis de Acesso |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iNIVEIS
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(110, 498)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 1
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(20, 498)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 0
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lnkROTAS)
        Me.Panel1.Controls.Add(Me.chkROTAS)
        Me.Panel1.Controls.Add(Me.dgvGRADE)
        Me.Panel1.Controls.Add(Me.pnlUSUARIOS)
        Me.Panel1.Controls.Add(Me.txtDESCRICAO)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(771, 429)
        Me.Panel1.TabIndex = 0
        '
        'lnkROTAS
        '
        Me.lnkROTAS.AutoSize = True
        Me.lnkROTAS.Enabled = False
        Me.lnkROTAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkROTAS.Location = New System.Drawing.Point(219, 79)
        Me.lnkROTAS.Name = "lnkROTAS"
        Me.lnkROTAS.Size = New System.Drawing.Size(101, 13)
        Me.lnkROTAS.TabIndex = 46
        Me.lnkROTAS.TabStop = True
        Me.lnkROTAS.Text = "Configurar rotas"
        '
        'chkROTAS
        '
        Me.chkROTAS.AutoSize = True
        Me.chkROTAS.Location = New System.Drawing.Point(115, 78)
        Me.chkROTAS.Name = "chkROTAS"
        Me.chkROTAS.Size = New System.Drawing.Size(85, 17)
        Me.chkROTAS.TabIndex = 45
        Me.chkROTAS.Text = "Usar rotas"
        Me.chkROTAS.UseVisualStyleBackColor = True
        '
        'dgvGRADE
        '
        Me.dgvGRADE.AccessibleRole = System.Windows.Forms.AccessibleRole.None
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
        Me.dgvGRADE.Location = New System.Drawing.Point(16, 113)
        Me.dgvGRADE.MultiSelect = False
        Me.dgvGRADE.Name = "dgvGRADE"
        Me.dgvGRADE.RowHeadersVisible = False
        Me.dgvGRADE.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvGRADE.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRADE.ShowCellErrors = False
        Me.dgvGRADE.ShowCellToolTips = False
        Me.dgvGRADE.ShowEditingIcon = False
        Me.dgvGRADE.ShowRowErrors = False
        Me.dgvGRADE.Size = New System.Drawing.Size(738, 302)
        Me.dgvGRADE.TabIndex = 43
        '
        'pnlUSUARIOS
        '
        Me.pnlUSUARIOS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlUSUARIOS.Controls.Add(Me.txtALTERADO)
        Me.pnlUSUARIOS.Controls.Add(Me.txtINCLUIDO)
        Me.pnlUSUARIOS.Controls.Add(Me.Label17)
        Me.pnlUSUARIOS.Controls.Add(Me.Label18)
        Me.pnlUSUARIOS.Location = New System.Drawing.Point(430, 44)
        Me.pnlUSUARIOS.Name = "pnlUSUARIOS"
        Me.pnlUSUARIOS.Size = New System.Drawing.Size(329, 52)
        Me.pnlUSUARIOS.TabIndex = 42
        Me.pnlUSUARIOS.Visible = False
        '
        'txtALTERADO
        '
        Me.txtALTERADO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtALTERADO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtALTERADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtALTERADO.Location = New System.Drawing.Point(107, 27)
        Me.txtALTERADO.Name = "txtALTERADO"
        Me.txtALTERADO.ReadOnly = True
        Me.txtALTERADO.Size = New System.Drawing.Size(217, 21)
        Me.txtALTERADO.TabIndex = 30
        '
        'txtINCLUIDO
        '
        Me.txtINCLUIDO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtINCLUIDO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtINCLUIDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtINCLUIDO.Location = New System.Drawing.Point(107, 0)
        Me.txtINCLUIDO.Name = "txtINCLUIDO"
        Me.txtINCLUIDO.ReadOnly = True
        Me.txtINCLUIDO.Size = New System.Drawing.Size(217, 21)
        Me.txtINCLUIDO.TabIndex = 29
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(3, 35)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 13)
        Me.Label17.TabIndex = 28
        Me.Label17.Text = "Última alteração"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(3, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 13)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "Incluído por"
        '
        'txtDESCRICAO
        '
        Me.txtDESCRICAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDESCRICAO.Location = New System.Drawing.Point(115, 44)
        Me.txtDESCRICAO.MaxLength = 50
        Me.txtDESCRICAO.Name = "txtDESCRICAO"
        Me.txtDESCRICAO.Size = New System.Drawing.Size(296, 21)
        Me.txtDESCRICAO.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Descrição"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Dados de Identificação"
        '
        'pnlROTAS
        '
        Me.pnlROTAS.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlROTAS.Controls.Add(Me.chkN_ROTAS_FUNCAO)
        Me.pnlROTAS.Controls.Add(Me.Label8)
        Me.pnlROTAS.Controls.Add(Me.mskFECHAMENTO)
        Me.pnlROTAS.Controls.Add(Me.chkUSAR_FECHAMENTO)
        Me.pnlROTAS.Controls.Add(Me.pnlALTERAR_ORDEM)
        Me.pnlROTAS.Controls.Add(Me.btnDIR)
        Me.pnlROTAS.Controls.Add(Me.btnESQ)
        Me.pnlROTAS.Controls.Add(Me.Label3)
        Me.pnlROTAS.Controls.Add(Me.lstEQUIPAMENTOS_FORA)
        Me.pnlROTAS.Controls.Add(Me.btnBAIXO)
        Me.pnlROTAS.Controls.Add(Me.btnCIMA)
        Me.pnlROTAS.Controls.Add(Me.dgvROTA)
        Me.pnlROTAS.Controls.Add(Me.Label60)
        Me.pnlROTAS.Controls.Add(Me.Label61)
        Me.pnlROTAS.Controls.Add(Me.btnROTAS_FECHAR)
        Me.pnlROTAS.Location = New System.Drawing.Point(777, 12)
        Me.pnlROTAS.Name = "pnlROTAS"
        Me.pnlROTAS.Size = New System.Drawing.Size(627, 405)
        Me.pnlROTAS.TabIndex = 155
        Me.pnlROTAS.Visible = False
        '
        'chkN_ROTAS_FUNCAO
        '
        Me.chkN_ROTAS_FUNCAO.AutoSize = True
        Me.chkN_ROTAS_FUNCAO.Location = New System.Drawing.Point(25, 318)
        Me.chkN_ROTAS_FUNCAO.Name = "chkN_ROTAS_FUNCAO"
        Me.chkN_ROTAS_FUNCAO.Size = New System.Drawing.Size(420, 17)
        Me.chkN_ROTAS_FUNCAO.TabIndex = 163
        Me.chkN_ROTAS_FUNCAO.Text = "Não consultar registros feitos com funções do equipamento em rotas"
        Me.chkN_ROTAS_FUNCAO.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(41, 369)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 13)
        Me.Label8.TabIndex = 162
        Me.Label8.Text = "Fechamento"
        '
        'mskFECHAMENTO
        '
        Me.mskFECHAMENTO.Enabled = False
        Me.mskFECHAMENTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskFECHAMENTO.Location = New System.Drawing.Point(123, 362)
        Me.mskFECHAMENTO.Mask = "##:##:##"
        Me.mskFECHAMENTO.Name = "mskFECHAMENTO"
        Me.mskFECHAMENTO.Size = New System.Drawing.Size(64, 21)
        Me.mskFECHAMENTO.TabIndex = 161
        Me.mskFECHAMENTO.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskFECHAMENTO.ValidatingType = GetType(Date)
        '
        'chkUSAR_FECHAMENTO
        '
        Me.chkUSAR_FECHAMENTO.AutoSize = True
        Me.chkUSAR_FECHAMENTO.Location = New System.Drawing.Point(25, 341)
        Me.chkUSAR_FECHAMENTO.Name = "chkUSAR_FECHAMENTO"
        Me.chkUSAR_FECHAMENTO.Size = New System.Drawing.Size(264, 17)
        Me.chkUSAR_FECHAMENTO.TabIndex = 160
        Me.chkUSAR_FECHAMENTO.Text = "Usar fechamento para acessos nesta rota"
        Me.chkUSAR_FECHAMENTO.UseVisualStyleBackColor = True
        '
        'pnlALTERAR_ORDEM
        '
        Me.pnlALTERAR_ORDEM.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlALTERAR_ORDEM.Controls.Add(Me.txtNOVA_ORDEM)
        Me.pnlALTERAR_ORDEM.Controls.Add(Me.btnALTERAR_ORDEM_OK)
        Me.pnlALTERAR_ORDEM.Controls.Add(Me.btnALTERAR_ORDEM_CANCELAR)
        Me.pnlALTERAR_ORDEM.Controls.Add(Me.Label6)
        Me.pnlALTERAR_ORDEM.Controls.Add(Me.Label5)
        Me.pnlALTERAR_ORDEM.Location = New System.Drawing.Point(112, 56)
        Me.pnlALTERAR_ORDEM.Name = "pnlALTERAR_ORDEM"
        Me.pnlALTERAR_ORDEM.Size = New System.Drawing.Size(205, 141)
        Me.pnlALTERAR_ORDEM.TabIndex = 156
        Me.pnlALTERAR_ORDEM.Visible = False
        '
        'txtNOVA_ORDEM
        '
        Me.txtNOVA_ORDEM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNOVA_ORDEM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOVA_ORDEM.Location = New System.Drawing.Point(14, 72)
        Me.txtNOVA_ORDEM.MaxLength = 3
        Me.txtNOVA_ORDEM.Name = "txtNOVA_ORDEM"
        Me.txtNOVA_ORDEM.Size = New System.Drawing.Size(93, 21)
        Me.txtNOVA_ORDEM.TabIndex = 52
        '
        'btnALTERAR_ORDEM_OK
        '
        Me.btnALTERAR_ORDEM_OK.Location = New System.Drawing.Point(38, 112)
        Me.btnALTERAR_ORDEM_OK.Name = "btnALTERAR_ORDEM_OK"
        Me.btnALTERAR_ORDEM_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnALTERAR_ORDEM_OK.TabIndex = 53
        Me.btnALTERAR_ORDEM_OK.Text = "OK"
        Me.btnALTERAR_ORDEM_OK.UseVisualStyleBackColor = True
        '
        'btnALTERAR_ORDEM_CANCELAR
        '
        Me.btnALTERAR_ORDEM_CANCELAR.Location = New System.Drawing.Point(119, 112)
        Me.btnALTERAR_ORDEM_CANCELAR.Name = "btnALTERAR_ORDEM_CANCELAR"
        Me.btnALTERAR_ORDEM_CANCELAR.Size = New System.Drawing.Size(75, 20)
        Me.btnALTERAR_ORDEM_CANCELAR.TabIndex = 54
        Me.btnALTERAR_ORDEM_CANCELAR.Text = "Cancelar"
        Me.btnALTERAR_ORDEM_CANCELAR.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(11, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(183, 28)
        Me.Label6.TabIndex = 49
        Me.Label6.Text = "Digite abaixo a nova ordem para o equipamento"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(111, 16)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Alterar Ordem"
        '
        'btnDIR
        '
        Me.btnDIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDIR.BackgroundImage = My.Resources.Resources.btDIR2
        Me.btnDIR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDIR.FlatAppearance.BorderSize = 0
        Me.btnDIR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDIR.Location = New System.Drawing.Point(405, 148)
        Me.btnDIR.Name = "btnDIR"
        Me.btnDIR.Size = New System.Drawing.Size(16, 16)
        Me.btnDIR.TabIndex = 50
        Me.btnDIR.TabStop = False
        Me.btnDIR.UseVisualStyleBackColor = True
        '
        'btnESQ
        '
        Me.btnESQ.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnESQ.BackgroundImage = My.Resources.Resources.btESQ2
        Me.btnESQ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnESQ.FlatAppearance.BorderSize = 0
        Me.btnESQ.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnESQ.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnESQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnESQ.Location = New System.Drawing.Point(405, 126)
        Me.btnESQ.Name = "btnESQ"
        Me.btnESQ.Size = New System.Drawing.Size(16, 16)
        Me.btnESQ.TabIndex = 49
        Me.btnESQ.TabStop = False
        Me.btnESQ.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(424, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(159, 13)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "Equipamentos fora da rota"
        '
        'lstEQUIPAMENTOS_FORA
        '
        Me.lstEQUIPAMENTOS_FORA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstEQUIPAMENTOS_FORA.FormattingEnabled = True
        Me.lstEQUIPAMENTOS_FORA.Location = New System.Drawing.Point(427, 34)
        Me.lstEQUIPAMENTOS_FORA.Name = "lstEQUIPAMENTOS_FORA"
        Me.lstEQUIPAMENTOS_FORA.Size = New System.Drawing.Size(187, 238)
        Me.lstEQUIPAMENTOS_FORA.TabIndex = 47
        '
        'btnBAIXO
        '
        Me.btnBAIXO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBAIXO.BackgroundImage = My.Resources.Resources.abaixo
        Me.btnBAIXO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBAIXO.FlatAppearance.BorderSize = 0
        Me.btnBAIXO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnBAIXO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnBAIXO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBAIXO.Location = New System.Drawing.Point(6, 56)
        Me.btnBAIXO.Name = "btnBAIXO"
        Me.btnBAIXO.Size = New System.Drawing.Size(16, 16)
        Me.btnBAIXO.TabIndex = 46
        Me.btnBAIXO.TabStop = False
        Me.btnBAIXO.UseVisualStyleBackColor = True
        '
        'btnCIMA
        '
        Me.btnCIMA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCIMA.BackgroundImage = My.Resources.Resources.acima
        Me.btnCIMA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCIMA.FlatAppearance.BorderSize = 0
        Me.btnCIMA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnCIMA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnCIMA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCIMA.Location = New System.Drawing.Point(6, 34)
        Me.btnCIMA.Name = "btnCIMA"
        Me.btnCIMA.Size = New System.Drawing.Size(16, 16)
        Me.btnCIMA.TabIndex = 45
        Me.btnCIMA.TabStop = False
        Me.btnCIMA.UseVisualStyleBackColor = True
        '
        'dgvROTA
        '
        Me.dgvROTA.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgvROTA.AllowUserToAddRows = False
        Me.dgvROTA.AllowUserToDeleteRows = False
        Me.dgvROTA.BackgroundColor = System.Drawing.Color.White
        Me.dgvROTA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvROTA.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvROTA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvROTA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvROTA.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvROTA.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvROTA.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvROTA.Location = New System.Drawing.Point(25, 34)
        Me.dgvROTA.MultiSelect = False
        Me.dgvROTA.Name = "dgvROTA"
        Me.dgvROTA.ReadOnly = True
        Me.dgvROTA.RowHeadersVisible = False
        Me.dgvROTA.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvROTA.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvROTA.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvROTA.ShowCellErrors = False
        Me.dgvROTA.ShowCellToolTips = False
        Me.dgvROTA.ShowEditingIcon = False
        Me.dgvROTA.ShowRowErrors = False
        Me.dgvROTA.Size = New System.Drawing.Size(374, 238)
        Me.dgvROTA.TabIndex = 44
        '
        'Label60
        '
        Me.Label60.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(22, 275)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(377, 28)
        Me.Label60.TabIndex = 33
        Me.Label60.Text = "Utilize as setas para configurar a ordem da passagem nos equipamentos"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(22, 12)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(49, 16)
        Me.Label61.TabIndex = 27
        Me.Label61.Text = "Rotas"
        '
        'btnROTAS_FECHAR
        '
        Me.btnROTAS_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnROTAS_FECHAR.Location = New System.Drawing.Point(539, 370)
        Me.btnROTAS_FECHAR.Name = "btnROTAS_FECHAR"
        Me.btnROTAS_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnROTAS_FECHAR.TabIndex = 2
        Me.btnROTAS_FECHAR.Text = "Fechar"
        Me.btnROTAS_FECHAR.UseVisualStyleBackColor = True
        '
        'frmNIVEL_DADOS
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(795, 530)
        Me.Controls.Add(Me.pnlROTAS)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmNIVEL_DADOS"
        Me.Text = "Cadastro de"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUSUARIOS.ResumeLayout(False)
        Me.pnlUSUARIOS.PerformLayout()
        Me.pnlROTAS.ResumeLayout(False)
        Me.pnlROTAS.PerformLayout()
        Me.pnlALTERAR_ORDEM.ResumeLayout(False)
        Me.pnlALTERAR_ORDEM.PerformLayout()
        CType(Me.dgvROTA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dgvGRADE As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents pnlUSUARIOS As System.Windows.Forms.Panel
    Friend WithEvents txtDESCRICAO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtALTERADO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtINCLUIDO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkROTAS As System.Windows.Forms.CheckBox
    Friend WithEvents pnlROTAS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents btnROTAS_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents dgvROTA As System.Windows.Forms.DataGridView
    Friend WithEvents btnBAIXO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnCIMA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents lnkROTAS As System.Windows.Forms.LinkLabel
    Friend WithEvents btnESQ As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstEQUIPAMENTOS_FORA As System.Windows.Forms.ListBox
    Friend WithEvents btnDIR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents pnlALTERAR_ORDEM As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnALTERAR_ORDEM_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnALTERAR_ORDEM_CANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNOVA_ORDEM As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents mskFECHAMENTO As Galnelia.ControlsNet.secMASKED
    Friend WithEvents chkUSAR_FECHAMENTO As System.Windows.Forms.CheckBox
    Friend WithEvents chkN_ROTAS_FUNCAO As System.Windows.Forms.CheckBox
End Class
