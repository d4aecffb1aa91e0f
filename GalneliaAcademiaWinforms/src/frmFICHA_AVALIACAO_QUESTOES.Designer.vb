<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFICHA_AVALIACAO_QUESTOES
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFICHA_AVALIACAO_QUESTOES))
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtPESQUISA_RAPIDA = New Galnelia.ControlsNet.secTEXT_PESQUISA
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL
        Me.btnBAIXO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnCIMA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnPADROES = New Galnelia.ControlsNet.secBOTAO
        Me.dgvGRADE = New System.Windows.Forms.DataGridView
        Me.btnINCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.btnALTERAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnEXCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecPANEL1.SuspendLayout()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(245, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Dados Gerais"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 18)
        Me.Label1.TabIndex = 4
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
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'txtPESQUISA_RAPIDA
        '
        Me.txtPESQUISA_RAPIDA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPESQUISA_RAPIDA.BackColor = System.Drawing.Color.White
        Me.txtPESQUISA_RAPIDA.Location = New System.Drawing.Point(481, 33)
        Me.txtPESQUISA_RAPIDA.MaxLength = 50
        Me.txtPESQUISA_RAPIDA.Name = "txtPESQUISA_RAPIDA"
        Me.txtPESQUISA_RAPIDA.Size = New System.Drawing.Size(229, 20)
        Me.txtPESQUISA_RAPIDA.TabIndex = 21
        Me.txtPESQUISA_RAPIDA.TextoPadrao = "Pesquisa Rápida"
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.Location = New System.Drawing.Point(12, 163)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(81, 20)
        Me.btnFECHAR.TabIndex = 20
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'SecPANEL1
        '
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.btnBAIXO)
        Me.SecPANEL1.Controls.Add(Me.btnCIMA)
        Me.SecPANEL1.Controls.Add(Me.Label3)
        Me.SecPANEL1.Location = New System.Drawing.Point(12, 191)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(81, 41)
        Me.SecPANEL1.TabIndex = 19
        '
        'btnBAIXO
        '
        Me.btnBAIXO.BackgroundImage = My.Resources.Resources.abaixo
        Me.btnBAIXO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBAIXO.FlatAppearance.BorderSize = 0
        Me.btnBAIXO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnBAIXO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnBAIXO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBAIXO.Location = New System.Drawing.Point(62, 22)
        Me.btnBAIXO.Name = "btnBAIXO"
        Me.btnBAIXO.Size = New System.Drawing.Size(16, 16)
        Me.btnBAIXO.TabIndex = 13
        Me.btnBAIXO.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnBAIXO, "Mudar para uma posição posterior a pergunta selecionada")
        Me.btnBAIXO.UseVisualStyleBackColor = True
        '
        'btnCIMA
        '
        Me.btnCIMA.BackgroundImage = My.Resources.Resources.acima
        Me.btnCIMA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCIMA.FlatAppearance.BorderSize = 0
        Me.btnCIMA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnCIMA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnCIMA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCIMA.Location = New System.Drawing.Point(62, 3)
        Me.btnCIMA.Name = "btnCIMA"
        Me.btnCIMA.Size = New System.Drawing.Size(16, 16)
        Me.btnCIMA.TabIndex = 12
        Me.btnCIMA.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnCIMA, "Mudar para uma posição anterior a pergunta selecionada")
        Me.btnCIMA.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Ordem"
        '
        'btnPADROES
        '
        Me.btnPADROES.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPADROES.Location = New System.Drawing.Point(12, 137)
        Me.btnPADROES.Name = "btnPADROES"
        Me.btnPADROES.Size = New System.Drawing.Size(81, 20)
        Me.btnPADROES.TabIndex = 18
        Me.btnPADROES.Text = "Padrões"
        Me.btnPADROES.UseVisualStyleBackColor = True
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
        Me.dgvGRADE.Size = New System.Drawing.Size(611, 379)
        Me.dgvGRADE.TabIndex = 14
        '
        'btnINCLUIR
        '
        Me.btnINCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINCLUIR.Location = New System.Drawing.Point(12, 59)
        Me.btnINCLUIR.Name = "btnINCLUIR"
        Me.btnINCLUIR.Size = New System.Drawing.Size(81, 20)
        Me.btnINCLUIR.TabIndex = 15
        Me.btnINCLUIR.Text = "Incluir"
        Me.btnINCLUIR.UseVisualStyleBackColor = True
        '
        'btnALTERAR
        '
        Me.btnALTERAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnALTERAR.Location = New System.Drawing.Point(12, 85)
        Me.btnALTERAR.Name = "btnALTERAR"
        Me.btnALTERAR.Size = New System.Drawing.Size(81, 20)
        Me.btnALTERAR.TabIndex = 16
        Me.btnALTERAR.Text = "Alterar"
        Me.btnALTERAR.UseVisualStyleBackColor = True
        '
        'btnEXCLUIR
        '
        Me.btnEXCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEXCLUIR.Location = New System.Drawing.Point(12, 111)
        Me.btnEXCLUIR.Name = "btnEXCLUIR"
        Me.btnEXCLUIR.Size = New System.Drawing.Size(81, 20)
        Me.btnEXCLUIR.TabIndex = 17
        Me.btnEXCLUIR.Text = "Excluir"
        Me.btnEXCLUIR.UseVisualStyleBackColor = True
        '
        'frmFICHA_AVALIACAO_QUESTOES
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(722, 450)
        Me.Controls.Add(Me.txtPESQUISA_RAPIDA)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Controls.Add(Me.btnPADROES)
        Me.Controls.Add(Me.dgvGRADE)
        Me.Controls.Add(Me.btnINCLUIR)
        Me.Controls.Add(Me.btnALTERAR)
        Me.Controls.Add(Me.btnEXCLUIR)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFICHA_AVALIACAO_QUESTOES"
        Me.Text = "Cadastro de"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtPESQUISA_RAPIDA As Galnelia.ControlsNet.secTEXT_PESQUISA
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnBAIXO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnCIMA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnPADROES As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents dgvGRADE As System.Windows.Forms.DataGridView
    Friend WithEvents btnINCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnALTERAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnEXCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
