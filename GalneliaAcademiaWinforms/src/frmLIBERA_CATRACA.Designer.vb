<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLIBERA_CATRACA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLIBERA_CATRACA))
        Me.btnLIBERAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblTITULO = New System.Windows.Forms.Label()
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL()
        Me.btnDESMARCAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnMARCAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.rbtCANCELA_LIBERA_CONTINUO = New System.Windows.Forms.RadioButton()
        Me.rbtLIBERA_CONTINUO = New System.Windows.Forms.RadioButton()
        Me.rbtLIBERA_UM_ACESSO = New System.Windows.Forms.RadioButton()
        Me.lstEQUIPAMENTOS = New System.Windows.Forms.CheckedListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlPROCESSANDO = New Galnelia.ControlsNet.secPANEL()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlPROCESSANDO.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnLIBERAR
        '
        Me.btnLIBERAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLIBERAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLIBERAR.Location = New System.Drawing.Point(12, 324)
        Me.btnLIBERAR.Name = "btnLIBERAR"
        Me.btnLIBERAR.Size = New System.Drawing.Size(84, 20)
        Me.btnLIBERAR.TabIndex = 4
        Me.btnLIBERAR.Text = "Liberar"
        Me.btnLIBERAR.UseVisualStyleBackColor = True
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.Location = New System.Drawing.Point(102, 324)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnFECHAR.TabIndex = 5
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iEQUIPS
        Me.PictureBox1.InitialImage = My.Resources.Resources.iEQUIPS
        Me.PictureBox1.Location = New System.Drawing.Point(12, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'lblTITULO
        '
        Me.lblTITULO.AutoSize = True
        Me.lblTITULO.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTITULO.Location = New System.Drawing.Point(50, 25)
        Me.lblTITULO.Name = "lblTITULO"
        Me.lblTITULO.Size = New System.Drawing.Size(143, 18)
        Me.lblTITULO.TabIndex = 19
        Me.lblTITULO.Text = "Liberar Catracas"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.btnDESMARCAR)
        Me.Panel1.Controls.Add(Me.btnMARCAR)
        Me.Panel1.Controls.Add(Me.rbtCANCELA_LIBERA_CONTINUO)
        Me.Panel1.Controls.Add(Me.rbtLIBERA_CONTINUO)
        Me.Panel1.Controls.Add(Me.rbtLIBERA_UM_ACESSO)
        Me.Panel1.Controls.Add(Me.lstEQUIPAMENTOS)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(12, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(333, 259)
        Me.Panel1.TabIndex = 0
        Me.Panel1.TabStop = True
        '
        'btnDESMARCAR
        '
        Me.btnDESMARCAR.BackgroundImage = My.Resources.Resources.desmarcar
        Me.btnDESMARCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDESMARCAR.FlatAppearance.BorderSize = 0
        Me.btnDESMARCAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDESMARCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDESMARCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDESMARCAR.Location = New System.Drawing.Point(308, 50)
        Me.btnDESMARCAR.Name = "btnDESMARCAR"
        Me.btnDESMARCAR.Size = New System.Drawing.Size(18, 18)
        Me.btnDESMARCAR.TabIndex = 138
        Me.btnDESMARCAR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnDESMARCAR, "Desmarcar todos")
        Me.btnDESMARCAR.UseVisualStyleBackColor = True
        '
        'btnMARCAR
        '
        Me.btnMARCAR.BackgroundImage = My.Resources.Resources.marcar
        Me.btnMARCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMARCAR.FlatAppearance.BorderSize = 0
        Me.btnMARCAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnMARCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnMARCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMARCAR.Location = New System.Drawing.Point(308, 26)
        Me.btnMARCAR.Name = "btnMARCAR"
        Me.btnMARCAR.Size = New System.Drawing.Size(18, 18)
        Me.btnMARCAR.TabIndex = 137
        Me.btnMARCAR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnMARCAR, "Marcar todos")
        Me.btnMARCAR.UseVisualStyleBackColor = True
        '
        'rbtCANCELA_LIBERA_CONTINUO
        '
        Me.rbtCANCELA_LIBERA_CONTINUO.AutoSize = True
        Me.rbtCANCELA_LIBERA_CONTINUO.Location = New System.Drawing.Point(9, 225)
        Me.rbtCANCELA_LIBERA_CONTINUO.Name = "rbtCANCELA_LIBERA_CONTINUO"
        Me.rbtCANCELA_LIBERA_CONTINUO.Size = New System.Drawing.Size(187, 17)
        Me.rbtCANCELA_LIBERA_CONTINUO.TabIndex = 3
        Me.rbtCANCELA_LIBERA_CONTINUO.TabStop = True
        Me.rbtCANCELA_LIBERA_CONTINUO.Text = "Cancelar Liberação contínua"
        Me.rbtCANCELA_LIBERA_CONTINUO.UseVisualStyleBackColor = True
        '
        'rbtLIBERA_CONTINUO
        '
        Me.rbtLIBERA_CONTINUO.AutoSize = True
        Me.rbtLIBERA_CONTINUO.Location = New System.Drawing.Point(9, 202)
        Me.rbtLIBERA_CONTINUO.Name = "rbtLIBERA_CONTINUO"
        Me.rbtLIBERA_CONTINUO.Size = New System.Drawing.Size(227, 17)
        Me.rbtLIBERA_CONTINUO.TabIndex = 2
        Me.rbtLIBERA_CONTINUO.TabStop = True
        Me.rbtLIBERA_CONTINUO.Text = "Liberação contínua (Função Pânico)"
        Me.rbtLIBERA_CONTINUO.UseVisualStyleBackColor = True
        '
        'rbtLIBERA_UM_ACESSO
        '
        Me.rbtLIBERA_UM_ACESSO.AutoSize = True
        Me.rbtLIBERA_UM_ACESSO.Checked = True
        Me.rbtLIBERA_UM_ACESSO.Location = New System.Drawing.Point(9, 180)
        Me.rbtLIBERA_UM_ACESSO.Name = "rbtLIBERA_UM_ACESSO"
        Me.rbtLIBERA_UM_ACESSO.Size = New System.Drawing.Size(183, 17)
        Me.rbtLIBERA_UM_ACESSO.TabIndex = 1
        Me.rbtLIBERA_UM_ACESSO.TabStop = True
        Me.rbtLIBERA_UM_ACESSO.Text = "Liberar somente um acesso"
        Me.rbtLIBERA_UM_ACESSO.UseVisualStyleBackColor = True
        '
        'lstEQUIPAMENTOS
        '
        Me.lstEQUIPAMENTOS.CheckOnClick = True
        Me.lstEQUIPAMENTOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstEQUIPAMENTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstEQUIPAMENTOS.FormattingEnabled = True
        Me.lstEQUIPAMENTOS.Location = New System.Drawing.Point(9, 26)
        Me.lstEQUIPAMENTOS.Name = "lstEQUIPAMENTOS"
        Me.lstEQUIPAMENTOS.Size = New System.Drawing.Size(293, 148)
        Me.lstEQUIPAMENTOS.TabIndex = 100
        Me.lstEQUIPAMENTOS.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Equipamentos"
        '
        'pnlPROCESSANDO
        '
        Me.pnlPROCESSANDO.Controls.Add(Me.ProgressBar1)
        Me.pnlPROCESSANDO.Controls.Add(Me.Label22)
        Me.pnlPROCESSANDO.Location = New System.Drawing.Point(192, 324)
        Me.pnlPROCESSANDO.Name = "pnlPROCESSANDO"
        Me.pnlPROCESSANDO.Size = New System.Drawing.Size(250, 80)
        Me.pnlPROCESSANDO.TabIndex = 127
        Me.pnlPROCESSANDO.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(10, 40)
        Me.ProgressBar1.MarqueeAnimationSpeed = 50
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(230, 18)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 5
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(7, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(233, 16)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Processando..."
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmLIBERA_CATRACA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(357, 356)
        Me.Controls.Add(Me.pnlPROCESSANDO)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Controls.Add(Me.btnLIBERAR)
        Me.Controls.Add(Me.lblTITULO)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLIBERA_CATRACA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Liberar Catracas"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlPROCESSANDO.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnLIBERAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTITULO As System.Windows.Forms.Label
    Friend WithEvents Panel1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents rbtCANCELA_LIBERA_CONTINUO As System.Windows.Forms.RadioButton
    Friend WithEvents rbtLIBERA_CONTINUO As System.Windows.Forms.RadioButton
    Friend WithEvents rbtLIBERA_UM_ACESSO As System.Windows.Forms.RadioButton
    Friend WithEvents lstEQUIPAMENTOS As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnDESMARCAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnMARCAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents pnlPROCESSANDO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
