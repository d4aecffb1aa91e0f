<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMAN_DIGITAIS_SOMENTE_SISTEMA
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMAN_DIGITAIS_SOMENTE_SISTEMA))
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.dgvGRADE = New System.Windows.Forms.DataGridView()
        Me.btnEXCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnDESMARCAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnMARCAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.lblTOTAL = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(50, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(225, 18)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Manutenção de Biometrias"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.Galnelia.AcademiaWinforms.My.Resources.Resources.iDIGITAL
        Me.PictureBox2.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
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
        Me.dgvGRADE.Size = New System.Drawing.Size(526, 386)
        Me.dgvGRADE.TabIndex = 10
        '
        'btnEXCLUIR
        '
        Me.btnEXCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEXCLUIR.Location = New System.Drawing.Point(12, 59)
        Me.btnEXCLUIR.Name = "btnEXCLUIR"
        Me.btnEXCLUIR.Size = New System.Drawing.Size(81, 20)
        Me.btnEXCLUIR.TabIndex = 9
        Me.btnEXCLUIR.Text = "Excluir"
        Me.btnEXCLUIR.UseVisualStyleBackColor = True
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.Location = New System.Drawing.Point(12, 85)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(81, 20)
        Me.btnFECHAR.TabIndex = 11
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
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
        Me.btnDESMARCAR.Location = New System.Drawing.Point(631, 83)
        Me.btnDESMARCAR.Name = "btnDESMARCAR"
        Me.btnDESMARCAR.Size = New System.Drawing.Size(18, 18)
        Me.btnDESMARCAR.TabIndex = 85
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
        Me.btnMARCAR.Location = New System.Drawing.Point(631, 59)
        Me.btnMARCAR.Name = "btnMARCAR"
        Me.btnMARCAR.Size = New System.Drawing.Size(18, 18)
        Me.btnMARCAR.TabIndex = 84
        Me.btnMARCAR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnMARCAR, "Marcar todos")
        Me.btnMARCAR.UseVisualStyleBackColor = True
        '
        'lblTOTAL
        '
        Me.lblTOTAL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTOTAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTOTAL.Location = New System.Drawing.Point(513, 457)
        Me.lblTOTAL.Name = "lblTOTAL"
        Me.lblTOTAL.Size = New System.Drawing.Size(112, 13)
        Me.lblTOTAL.TabIndex = 89
        Me.lblTOTAL.Text = "#"
        Me.lblTOTAL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(96, 457)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 13)
        Me.Label1.TabIndex = 90
        Me.Label1.Text = "Total de biometrias"
        '
        'frmMAN_DIGITAIS_SOMENTE_SISTEMA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(661, 481)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTOTAL)
        Me.Controls.Add(Me.btnDESMARCAR)
        Me.Controls.Add(Me.btnMARCAR)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Controls.Add(Me.dgvGRADE)
        Me.Controls.Add(Me.btnEXCLUIR)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.PictureBox2)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMAN_DIGITAIS_SOMENTE_SISTEMA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manutenção de Biometrias"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents dgvGRADE As System.Windows.Forms.DataGridView
    Friend WithEvents btnEXCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnDESMARCAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnMARCAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents lblTOTAL As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
