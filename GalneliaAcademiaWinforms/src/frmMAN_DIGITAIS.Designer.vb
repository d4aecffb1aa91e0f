<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMAN_DIGITAIS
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
    'Pode ser modificado usando-se o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMAN_DIGITAIS))
        Me.Label11 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.btnAPAGAR_LOCAL = New Galnelia.ControlsNet.secBOTAO
        Me.btnENVIAR = New Galnelia.ControlsNet.secBOTAO
        Me.pnlPROCESSANDO = New Galnelia.ControlsNet.secPANEL
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.prbPROC = New System.Windows.Forms.ProgressBar
        Me.lblPROC_AVISO = New System.Windows.Forms.Label
        Me.lblAVISO_EQUIP = New System.Windows.Forms.Label
        Me.dgvLOCAIS = New System.Windows.Forms.DataGridView
        Me.btnRECEBER = New Galnelia.ControlsNet.secBOTAO
        Me.btnLISTAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnAPAGAR_EQUIP = New Galnelia.ControlsNet.secBOTAO
        Me.btnDESMARCAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnMARCAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.dgvEQUIP = New System.Windows.Forms.DataGridView
        Me.SecFLATBOTAO1 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.SecFLATBOTAO2 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.lblT_EQUIP = New System.Windows.Forms.Label
        Me.lblT_LOCAL = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnFILTRAR = New Galnelia.ControlsNet.secBOTAO
        Me.pnlFILTROS = New Galnelia.ControlsNet.secPANEL
        Me.chkSOMENTE_LIBERADAS = New System.Windows.Forms.CheckBox
        Me.chkSOMENTE_NOVAS = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPROCESSANDO.SuspendLayout()
        CType(Me.dgvLOCAIS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvEQUIP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFILTROS.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(50, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(225, 18)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Manutenção de Biometrias"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.Galnelia.AcademiaWinforms.My.Resources.Resources.iDIGITAL
        Me.PictureBox2.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'btnAPAGAR_LOCAL
        '
        Me.btnAPAGAR_LOCAL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAPAGAR_LOCAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAPAGAR_LOCAL.Location = New System.Drawing.Point(102, 484)
        Me.btnAPAGAR_LOCAL.Name = "btnAPAGAR_LOCAL"
        Me.btnAPAGAR_LOCAL.Size = New System.Drawing.Size(84, 20)
        Me.btnAPAGAR_LOCAL.TabIndex = 1
        Me.btnAPAGAR_LOCAL.Text = "Apagar"
        Me.btnAPAGAR_LOCAL.UseVisualStyleBackColor = True
        '
        'btnENVIAR
        '
        Me.btnENVIAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnENVIAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnENVIAR.Location = New System.Drawing.Point(12, 484)
        Me.btnENVIAR.Name = "btnENVIAR"
        Me.btnENVIAR.Size = New System.Drawing.Size(84, 20)
        Me.btnENVIAR.TabIndex = 0
        Me.btnENVIAR.Text = "Enviar"
        Me.btnENVIAR.UseVisualStyleBackColor = True
        '
        'pnlPROCESSANDO
        '
        Me.pnlPROCESSANDO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlPROCESSANDO.Controls.Add(Me.btnCANCELAR)
        Me.pnlPROCESSANDO.Controls.Add(Me.prbPROC)
        Me.pnlPROCESSANDO.Controls.Add(Me.lblPROC_AVISO)
        Me.pnlPROCESSANDO.Controls.Add(Me.lblAVISO_EQUIP)
        Me.pnlPROCESSANDO.Location = New System.Drawing.Point(999, 277)
        Me.pnlPROCESSANDO.Name = "pnlPROCESSANDO"
        Me.pnlPROCESSANDO.Size = New System.Drawing.Size(305, 107)
        Me.pnlPROCESSANDO.TabIndex = 77
        Me.pnlPROCESSANDO.Visible = False
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(109, 76)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 14
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        Me.btnCANCELAR.Visible = False
        '
        'prbPROC
        '
        Me.prbPROC.Location = New System.Drawing.Point(31, 54)
        Me.prbPROC.MarqueeAnimationSpeed = 50
        Me.prbPROC.Name = "prbPROC"
        Me.prbPROC.Size = New System.Drawing.Size(245, 16)
        Me.prbPROC.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.prbPROC.TabIndex = 13
        '
        'lblPROC_AVISO
        '
        Me.lblPROC_AVISO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPROC_AVISO.Location = New System.Drawing.Point(3, 10)
        Me.lblPROC_AVISO.Name = "lblPROC_AVISO"
        Me.lblPROC_AVISO.Size = New System.Drawing.Size(299, 22)
        Me.lblPROC_AVISO.TabIndex = 12
        Me.lblPROC_AVISO.Text = "Enviando dados"
        Me.lblPROC_AVISO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAVISO_EQUIP
        '
        Me.lblAVISO_EQUIP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAVISO_EQUIP.Location = New System.Drawing.Point(3, 25)
        Me.lblAVISO_EQUIP.Name = "lblAVISO_EQUIP"
        Me.lblAVISO_EQUIP.Size = New System.Drawing.Size(299, 26)
        Me.lblAVISO_EQUIP.TabIndex = 15
        Me.lblAVISO_EQUIP.Text = "_"
        Me.lblAVISO_EQUIP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvLOCAIS
        '
        Me.dgvLOCAIS.AllowUserToAddRows = False
        Me.dgvLOCAIS.AllowUserToDeleteRows = False
        Me.dgvLOCAIS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLOCAIS.BackgroundColor = System.Drawing.Color.White
        Me.dgvLOCAIS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvLOCAIS.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLOCAIS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvLOCAIS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLOCAIS.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvLOCAIS.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvLOCAIS.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvLOCAIS.Location = New System.Drawing.Point(12, 66)
        Me.dgvLOCAIS.Name = "dgvLOCAIS"
        Me.dgvLOCAIS.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLOCAIS.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvLOCAIS.RowHeadersVisible = False
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvLOCAIS.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvLOCAIS.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvLOCAIS.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvLOCAIS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLOCAIS.Size = New System.Drawing.Size(501, 412)
        Me.dgvLOCAIS.TabIndex = 79
        Me.dgvLOCAIS.TabStop = False
        '
        'btnRECEBER
        '
        Me.btnRECEBER.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRECEBER.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRECEBER.Location = New System.Drawing.Point(560, 484)
        Me.btnRECEBER.Name = "btnRECEBER"
        Me.btnRECEBER.Size = New System.Drawing.Size(81, 20)
        Me.btnRECEBER.TabIndex = 3
        Me.btnRECEBER.Text = "Receber"
        Me.btnRECEBER.UseVisualStyleBackColor = True
        '
        'btnLISTAR
        '
        Me.btnLISTAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLISTAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLISTAR.Location = New System.Drawing.Point(647, 484)
        Me.btnLISTAR.Name = "btnLISTAR"
        Me.btnLISTAR.Size = New System.Drawing.Size(81, 20)
        Me.btnLISTAR.TabIndex = 4
        Me.btnLISTAR.Text = "Listar"
        Me.btnLISTAR.UseVisualStyleBackColor = True
        '
        'btnAPAGAR_EQUIP
        '
        Me.btnAPAGAR_EQUIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAPAGAR_EQUIP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAPAGAR_EQUIP.Location = New System.Drawing.Point(734, 484)
        Me.btnAPAGAR_EQUIP.Name = "btnAPAGAR_EQUIP"
        Me.btnAPAGAR_EQUIP.Size = New System.Drawing.Size(81, 20)
        Me.btnAPAGAR_EQUIP.TabIndex = 5
        Me.btnAPAGAR_EQUIP.Text = "Apagar"
        Me.btnAPAGAR_EQUIP.UseVisualStyleBackColor = True
        '
        'btnDESMARCAR
        '
        Me.btnDESMARCAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDESMARCAR.BackgroundImage = Global.Galnelia.AcademiaWinforms.My.Resources.Resources.desmarcar
        Me.btnDESMARCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDESMARCAR.FlatAppearance.BorderSize = 0
        Me.btnDESMARCAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDESMARCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDESMARCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDESMARCAR.Location = New System.Drawing.Point(519, 90)
        Me.btnDESMARCAR.Name = "btnDESMARCAR"
        Me.btnDESMARCAR.Size = New System.Drawing.Size(18, 18)
        Me.btnDESMARCAR.TabIndex = 83
        Me.btnDESMARCAR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnDESMARCAR, "Desmarcar todos")
        Me.btnDESMARCAR.UseVisualStyleBackColor = True
        '
        'btnMARCAR
        '
        Me.btnMARCAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMARCAR.BackgroundImage = Global.Galnelia.AcademiaWinforms.My.Resources.Resources.marcar
        Me.btnMARCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMARCAR.FlatAppearance.BorderSize = 0
        Me.btnMARCAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnMARCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnMARCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMARCAR.Location = New System.Drawing.Point(519, 66)
        Me.btnMARCAR.Name = "btnMARCAR"
        Me.btnMARCAR.Size = New System.Drawing.Size(18, 18)
        Me.btnMARCAR.TabIndex = 82
        Me.btnMARCAR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnMARCAR, "Marcar todos")
        Me.btnMARCAR.UseVisualStyleBackColor = True
        '
        'dgvEQUIP
        '
        Me.dgvEQUIP.AllowUserToAddRows = False
        Me.dgvEQUIP.AllowUserToDeleteRows = False
        Me.dgvEQUIP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvEQUIP.BackgroundColor = System.Drawing.Color.White
        Me.dgvEQUIP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvEQUIP.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEQUIP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvEQUIP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEQUIP.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvEQUIP.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvEQUIP.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvEQUIP.Location = New System.Drawing.Point(560, 66)
        Me.dgvEQUIP.Name = "dgvEQUIP"
        Me.dgvEQUIP.ReadOnly = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEQUIP.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvEQUIP.RowHeadersVisible = False
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvEQUIP.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvEQUIP.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvEQUIP.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvEQUIP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEQUIP.Size = New System.Drawing.Size(415, 412)
        Me.dgvEQUIP.TabIndex = 84
        Me.dgvEQUIP.TabStop = False
        '
        'SecFLATBOTAO1
        '
        Me.SecFLATBOTAO1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecFLATBOTAO1.BackgroundImage = Global.Galnelia.AcademiaWinforms.My.Resources.Resources.desmarcar
        Me.SecFLATBOTAO1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SecFLATBOTAO1.FlatAppearance.BorderSize = 0
        Me.SecFLATBOTAO1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SecFLATBOTAO1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.SecFLATBOTAO1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SecFLATBOTAO1.Location = New System.Drawing.Point(981, 90)
        Me.SecFLATBOTAO1.Name = "SecFLATBOTAO1"
        Me.SecFLATBOTAO1.Size = New System.Drawing.Size(18, 18)
        Me.SecFLATBOTAO1.TabIndex = 86
        Me.SecFLATBOTAO1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.SecFLATBOTAO1, "Desmarcar todos")
        Me.SecFLATBOTAO1.UseVisualStyleBackColor = True
        '
        'SecFLATBOTAO2
        '
        Me.SecFLATBOTAO2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecFLATBOTAO2.BackgroundImage = Global.Galnelia.AcademiaWinforms.My.Resources.Resources.marcar
        Me.SecFLATBOTAO2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SecFLATBOTAO2.FlatAppearance.BorderSize = 0
        Me.SecFLATBOTAO2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SecFLATBOTAO2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.SecFLATBOTAO2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SecFLATBOTAO2.Location = New System.Drawing.Point(981, 66)
        Me.SecFLATBOTAO2.Name = "SecFLATBOTAO2"
        Me.SecFLATBOTAO2.Size = New System.Drawing.Size(18, 18)
        Me.SecFLATBOTAO2.TabIndex = 85
        Me.SecFLATBOTAO2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.SecFLATBOTAO2, "Marcar todos")
        Me.SecFLATBOTAO2.UseVisualStyleBackColor = True
        '
        'lblT_EQUIP
        '
        Me.lblT_EQUIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblT_EQUIP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblT_EQUIP.Location = New System.Drawing.Point(902, 481)
        Me.lblT_EQUIP.Name = "lblT_EQUIP"
        Me.lblT_EQUIP.Size = New System.Drawing.Size(73, 22)
        Me.lblT_EQUIP.TabIndex = 87
        Me.lblT_EQUIP.Text = "0"
        Me.lblT_EQUIP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblT_LOCAL
        '
        Me.lblT_LOCAL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblT_LOCAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblT_LOCAL.Location = New System.Drawing.Point(440, 481)
        Me.lblT_LOCAL.Name = "lblT_LOCAL"
        Me.lblT_LOCAL.Size = New System.Drawing.Size(73, 22)
        Me.lblT_LOCAL.TabIndex = 88
        Me.lblT_LOCAL.Text = "0"
        Me.lblT_LOCAL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 13)
        Me.Label1.TabIndex = 89
        Me.Label1.Text = "Biometrias do sistema"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(557, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(164, 13)
        Me.Label2.TabIndex = 90
        Me.Label2.Text = "Biometrias do equipamento"
        '
        'btnFILTRAR
        '
        Me.btnFILTRAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFILTRAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFILTRAR.Location = New System.Drawing.Point(192, 484)
        Me.btnFILTRAR.Name = "btnFILTRAR"
        Me.btnFILTRAR.Size = New System.Drawing.Size(84, 20)
        Me.btnFILTRAR.TabIndex = 2
        Me.btnFILTRAR.Text = "Filtrar"
        Me.btnFILTRAR.UseVisualStyleBackColor = True
        '
        'pnlFILTROS
        '
        Me.pnlFILTROS.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlFILTROS.Controls.Add(Me.chkSOMENTE_LIBERADAS)
        Me.pnlFILTROS.Controls.Add(Me.chkSOMENTE_NOVAS)
        Me.pnlFILTROS.Controls.Add(Me.Label3)
        Me.pnlFILTROS.Controls.Add(Me.btnFECHAR)
        Me.pnlFILTROS.Location = New System.Drawing.Point(304, 506)
        Me.pnlFILTROS.Name = "pnlFILTROS"
        Me.pnlFILTROS.Size = New System.Drawing.Size(553, 131)
        Me.pnlFILTROS.TabIndex = 92
        Me.pnlFILTROS.Visible = False
        '
        'chkSOMENTE_LIBERADAS
        '
        Me.chkSOMENTE_LIBERADAS.AutoSize = True
        Me.chkSOMENTE_LIBERADAS.Location = New System.Drawing.Point(17, 63)
        Me.chkSOMENTE_LIBERADAS.Name = "chkSOMENTE_LIBERADAS"
        Me.chkSOMENTE_LIBERADAS.Size = New System.Drawing.Size(319, 17)
        Me.chkSOMENTE_LIBERADAS.TabIndex = 17
        Me.chkSOMENTE_LIBERADAS.TabStop = False
        Me.chkSOMENTE_LIBERADAS.Text = "Somente pessoas liberadas para este equipamento"
        Me.chkSOMENTE_LIBERADAS.UseVisualStyleBackColor = True
        '
        'chkSOMENTE_NOVAS
        '
        Me.chkSOMENTE_NOVAS.AutoSize = True
        Me.chkSOMENTE_NOVAS.Location = New System.Drawing.Point(17, 40)
        Me.chkSOMENTE_NOVAS.Name = "chkSOMENTE_NOVAS"
        Me.chkSOMENTE_NOVAS.Size = New System.Drawing.Size(534, 17)
        Me.chkSOMENTE_NOVAS.TabIndex = 16
        Me.chkSOMENTE_NOVAS.TabStop = False
        Me.chkSOMENTE_NOVAS.Text = "Somente pessoas com biometrias com data de alteração superior a data do último en" & _
            "vio"
        Me.chkSOMENTE_NOVAS.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Filtros"
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.Location = New System.Drawing.Point(457, 99)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnFECHAR.TabIndex = 14
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'frmMAN_DIGITAIS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1008, 515)
        Me.Controls.Add(Me.pnlFILTROS)
        Me.Controls.Add(Me.btnFILTRAR)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblT_LOCAL)
        Me.Controls.Add(Me.lblT_EQUIP)
        Me.Controls.Add(Me.pnlPROCESSANDO)
        Me.Controls.Add(Me.SecFLATBOTAO1)
        Me.Controls.Add(Me.SecFLATBOTAO2)
        Me.Controls.Add(Me.dgvEQUIP)
        Me.Controls.Add(Me.btnDESMARCAR)
        Me.Controls.Add(Me.btnMARCAR)
        Me.Controls.Add(Me.dgvLOCAIS)
        Me.Controls.Add(Me.btnRECEBER)
        Me.Controls.Add(Me.btnLISTAR)
        Me.Controls.Add(Me.btnAPAGAR_EQUIP)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnENVIAR)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.btnAPAGAR_LOCAL)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmMAN_DIGITAIS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manutenção de Biometrias"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPROCESSANDO.ResumeLayout(False)
        CType(Me.dgvLOCAIS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvEQUIP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFILTROS.ResumeLayout(False)
        Me.pnlFILTROS.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnAPAGAR_LOCAL As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnENVIAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlPROCESSANDO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents lblPROC_AVISO As System.Windows.Forms.Label
    Friend WithEvents prbPROC As System.Windows.Forms.ProgressBar
    Friend WithEvents dgvLOCAIS As System.Windows.Forms.DataGridView
    Friend WithEvents btnRECEBER As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnLISTAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnAPAGAR_EQUIP As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnDESMARCAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnMARCAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents dgvEQUIP As System.Windows.Forms.DataGridView
    Friend WithEvents SecFLATBOTAO1 As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents SecFLATBOTAO2 As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents lblT_EQUIP As System.Windows.Forms.Label
    Friend WithEvents lblT_LOCAL As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnFILTRAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlFILTROS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents chkSOMENTE_NOVAS As System.Windows.Forms.CheckBox
    Friend WithEvents chkSOMENTE_LIBERADAS As System.Windows.Forms.CheckBox
    Friend WithEvents lblAVISO_EQUIP As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
