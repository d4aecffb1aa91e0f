<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPESSOA_VEICULOS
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

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPESSOA_VEICULOS))
        Me.lblNOME_PESSOA = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnREMOVER = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnINCLUIR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.dgvVEICULOS = New System.Windows.Forms.DataGridView
        Me.pnlINC_VEICULO = New Galnelia.ControlsNet.secPANEL
        Me.optCADASTRAR_VEICULO = New System.Windows.Forms.RadioButton
        Me.txtPLACA = New Galnelia.ControlsNet.secTEXT
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.optLOCALIZAR_VEICULO = New System.Windows.Forms.RadioButton
        Me.btnINC_VEI_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnINC_VEI_OK = New Galnelia.ControlsNet.secBOTAO
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvVEICULOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlINC_VEICULO.SuspendLayout()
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
        Me.Label1.Size = New System.Drawing.Size(87, 18)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Veículos |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.Galnelia.AcademiaWinforms.My.Resources.Resources.iVEICULOS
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
        Me.btnREMOVER.BackgroundImage = Global.Galnelia.AcademiaWinforms.My.Resources.Resources.btREMOVER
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
        Me.ToolTip1.SetToolTip(Me.btnREMOVER, "Remove um veículo na lista de veículos da pessoa")
        Me.btnREMOVER.UseVisualStyleBackColor = True
        '
        'btnINCLUIR
        '
        Me.btnINCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnINCLUIR.BackgroundImage = Global.Galnelia.AcademiaWinforms.My.Resources.Resources.btADICIONAR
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
        Me.ToolTip1.SetToolTip(Me.btnINCLUIR, "Inclui um veículo na lista de veículos da pessoa")
        Me.btnINCLUIR.UseVisualStyleBackColor = True
        '
        'dgvVEICULOS
        '
        Me.dgvVEICULOS.AllowUserToAddRows = False
        Me.dgvVEICULOS.AllowUserToDeleteRows = False
        Me.dgvVEICULOS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvVEICULOS.BackgroundColor = System.Drawing.Color.White
        Me.dgvVEICULOS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvVEICULOS.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvVEICULOS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvVEICULOS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVEICULOS.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvVEICULOS.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvVEICULOS.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvVEICULOS.Location = New System.Drawing.Point(12, 53)
        Me.dgvVEICULOS.Name = "dgvVEICULOS"
        Me.dgvVEICULOS.ReadOnly = True
        Me.dgvVEICULOS.RowHeadersVisible = False
        Me.dgvVEICULOS.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvVEICULOS.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvVEICULOS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvVEICULOS.Size = New System.Drawing.Size(477, 275)
        Me.dgvVEICULOS.TabIndex = 32
        '
        'pnlINC_VEICULO
        '
        Me.pnlINC_VEICULO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlINC_VEICULO.Controls.Add(Me.optCADASTRAR_VEICULO)
        Me.pnlINC_VEICULO.Controls.Add(Me.txtPLACA)
        Me.pnlINC_VEICULO.Controls.Add(Me.Label71)
        Me.pnlINC_VEICULO.Controls.Add(Me.Label70)
        Me.pnlINC_VEICULO.Controls.Add(Me.optLOCALIZAR_VEICULO)
        Me.pnlINC_VEICULO.Controls.Add(Me.btnINC_VEI_FECHAR)
        Me.pnlINC_VEICULO.Controls.Add(Me.btnINC_VEI_OK)
        Me.pnlINC_VEICULO.Location = New System.Drawing.Point(187, 146)
        Me.pnlINC_VEICULO.Name = "pnlINC_VEICULO"
        Me.pnlINC_VEICULO.Size = New System.Drawing.Size(241, 150)
        Me.pnlINC_VEICULO.TabIndex = 154
        Me.pnlINC_VEICULO.Visible = False
        '
        'optCADASTRAR_VEICULO
        '
        Me.optCADASTRAR_VEICULO.AutoSize = True
        Me.optCADASTRAR_VEICULO.Location = New System.Drawing.Point(15, 84)
        Me.optCADASTRAR_VEICULO.Name = "optCADASTRAR_VEICULO"
        Me.optCADASTRAR_VEICULO.Size = New System.Drawing.Size(159, 17)
        Me.optCADASTRAR_VEICULO.TabIndex = 33
        Me.optCADASTRAR_VEICULO.Text = "Incluir um novo veículo"
        Me.optCADASTRAR_VEICULO.UseVisualStyleBackColor = True
        '
        'txtPLACA
        '
        Me.txtPLACA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPLACA.Location = New System.Drawing.Point(74, 54)
        Me.txtPLACA.MaxLength = 8
        Me.txtPLACA.Name = "txtPLACA"
        Me.txtPLACA.Size = New System.Drawing.Size(124, 21)
        Me.txtPLACA.TabIndex = 32
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(30, 62)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(37, 13)
        Me.Label71.TabIndex = 31
        Me.Label71.Text = "Placa"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(12, 8)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(101, 13)
        Me.Label70.TabIndex = 30
        Me.Label70.Text = "Incluir veículo"
        '
        'optLOCALIZAR_VEICULO
        '
        Me.optLOCALIZAR_VEICULO.AutoSize = True
        Me.optLOCALIZAR_VEICULO.Checked = True
        Me.optLOCALIZAR_VEICULO.Location = New System.Drawing.Point(15, 35)
        Me.optLOCALIZAR_VEICULO.Name = "optLOCALIZAR_VEICULO"
        Me.optLOCALIZAR_VEICULO.Size = New System.Drawing.Size(186, 17)
        Me.optLOCALIZAR_VEICULO.TabIndex = 29
        Me.optLOCALIZAR_VEICULO.TabStop = True
        Me.optLOCALIZAR_VEICULO.Text = "Localizar veículo cadastrado"
        Me.optLOCALIZAR_VEICULO.UseVisualStyleBackColor = True
        '
        'btnINC_VEI_FECHAR
        '
        Me.btnINC_VEI_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnINC_VEI_FECHAR.Location = New System.Drawing.Point(96, 116)
        Me.btnINC_VEI_FECHAR.Name = "btnINC_VEI_FECHAR"
        Me.btnINC_VEI_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnINC_VEI_FECHAR.TabIndex = 28
        Me.btnINC_VEI_FECHAR.Text = "Fechar"
        Me.btnINC_VEI_FECHAR.UseVisualStyleBackColor = True
        '
        'btnINC_VEI_OK
        '
        Me.btnINC_VEI_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnINC_VEI_OK.Location = New System.Drawing.Point(15, 116)
        Me.btnINC_VEI_OK.Name = "btnINC_VEI_OK"
        Me.btnINC_VEI_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnINC_VEI_OK.TabIndex = 2
        Me.btnINC_VEI_OK.Text = "OK"
        Me.btnINC_VEI_OK.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Location = New System.Drawing.Point(12, 343)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(75, 20)
        Me.btnCONCLUIR.TabIndex = 155
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Location = New System.Drawing.Point(93, 343)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(75, 20)
        Me.btnCANCELAR.TabIndex = 156
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'frmPESSOA_VEICULOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(525, 375)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.pnlINC_VEICULO)
        Me.Controls.Add(Me.btnREMOVER)
        Me.Controls.Add(Me.btnINCLUIR)
        Me.Controls.Add(Me.dgvVEICULOS)
        Me.Controls.Add(Me.lblNOME_PESSOA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPESSOA_VEICULOS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Veículos"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvVEICULOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlINC_VEICULO.ResumeLayout(False)
        Me.pnlINC_VEICULO.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNOME_PESSOA As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnREMOVER As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnINCLUIR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents dgvVEICULOS As System.Windows.Forms.DataGridView
    Friend WithEvents pnlINC_VEICULO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents optCADASTRAR_VEICULO As System.Windows.Forms.RadioButton
    Friend WithEvents txtPLACA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents optLOCALIZAR_VEICULO As System.Windows.Forms.RadioButton
    Friend WithEvents btnINC_VEI_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnINC_VEI_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
End Class
