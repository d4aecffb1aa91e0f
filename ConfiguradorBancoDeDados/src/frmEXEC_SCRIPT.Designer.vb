<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEXEC_SCRIPT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEXEC_SCRIPT))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblTITULO = New System.Windows.Forms.Label()
        Me.btnINICIAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL()
        Me.btnVER_RESULTADOS = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.lblNomeBanco = New System.Windows.Forms.Label()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.lblServidor = New System.Windows.Forms.Label()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.prbPROGRESSO = New System.Windows.Forms.ProgressBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTIPO_BANCO = New System.Windows.Forms.Label()
        Me.lblSENHA = New System.Windows.Forms.Label()
        Me.lblUSUARIO1 = New System.Windows.Forms.Label()
        Me.lblSERVIDOR1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecPANEL1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iINFO
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 122
        Me.PictureBox1.TabStop = False
        '
        'lblTITULO
        '
        Me.lblTITULO.AutoSize = True
        Me.lblTITULO.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTITULO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblTITULO.Location = New System.Drawing.Point(50, 26)
        Me.lblTITULO.Name = "lblTITULO"
        Me.lblTITULO.Size = New System.Drawing.Size(48, 18)
        Me.lblTITULO.TabIndex = 121
        Me.lblTITULO.Text = "Ação"
        '
        'btnINICIAR
        '
        Me.btnINICIAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnINICIAR.Location = New System.Drawing.Point(267, 398)
        Me.btnINICIAR.Name = "btnINICIAR"
        Me.btnINICIAR.Size = New System.Drawing.Size(75, 20)
        Me.btnINICIAR.TabIndex = 125
        Me.btnINICIAR.Text = "Iniciar"
        Me.btnINICIAR.UseVisualStyleBackColor = True
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR.Location = New System.Drawing.Point(348, 398)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnFECHAR.TabIndex = 124
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.btnVER_RESULTADOS)
        Me.SecPANEL1.Controls.Add(Me.lblNomeBanco)
        Me.SecPANEL1.Controls.Add(Me.lblUsuario)
        Me.SecPANEL1.Controls.Add(Me.lblServidor)
        Me.SecPANEL1.Controls.Add(Me.lblTipo)
        Me.SecPANEL1.Controls.Add(Me.btnCANCELAR)
        Me.SecPANEL1.Controls.Add(Me.prbPROGRESSO)
        Me.SecPANEL1.Controls.Add(Me.Label3)
        Me.SecPANEL1.Controls.Add(Me.lblTIPO_BANCO)
        Me.SecPANEL1.Controls.Add(Me.lblSENHA)
        Me.SecPANEL1.Controls.Add(Me.lblUSUARIO1)
        Me.SecPANEL1.Controls.Add(Me.lblSERVIDOR1)
        Me.SecPANEL1.Controls.Add(Me.Label2)
        Me.SecPANEL1.Location = New System.Drawing.Point(12, 59)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(411, 324)
        Me.SecPANEL1.TabIndex = 123
        '
        'btnVER_RESULTADOS
        '
        Me.btnVER_RESULTADOS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVER_RESULTADOS.Enabled = False
        Me.btnVER_RESULTADOS.FlatAppearance.BorderSize = 0
        Me.btnVER_RESULTADOS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnVER_RESULTADOS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnVER_RESULTADOS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVER_RESULTADOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVER_RESULTADOS.ForeColor = System.Drawing.Color.MediumBlue
        Me.btnVER_RESULTADOS.Image = My.Resources.Resources.iJUST
        Me.btnVER_RESULTADOS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVER_RESULTADOS.Location = New System.Drawing.Point(21, 261)
        Me.btnVER_RESULTADOS.Name = "btnVER_RESULTADOS"
        Me.btnVER_RESULTADOS.Size = New System.Drawing.Size(133, 37)
        Me.btnVER_RESULTADOS.TabIndex = 140
        Me.btnVER_RESULTADOS.TabStop = False
        Me.btnVER_RESULTADOS.Text = "Ver resultados"
        Me.btnVER_RESULTADOS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVER_RESULTADOS.UseVisualStyleBackColor = True
        '
        'lblNomeBanco
        '
        Me.lblNomeBanco.AutoSize = True
        Me.lblNomeBanco.Location = New System.Drawing.Point(157, 132)
        Me.lblNomeBanco.Name = "lblNomeBanco"
        Me.lblNomeBanco.Size = New System.Drawing.Size(0, 13)
        Me.lblNomeBanco.TabIndex = 139
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.Location = New System.Drawing.Point(157, 107)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(0, 13)
        Me.lblUsuario.TabIndex = 138
        '
        'lblServidor
        '
        Me.lblServidor.AutoSize = True
        Me.lblServidor.Location = New System.Drawing.Point(157, 82)
        Me.lblServidor.Name = "lblServidor"
        Me.lblServidor.Size = New System.Drawing.Size(0, 13)
        Me.lblServidor.TabIndex = 137
        '
        'lblTipo
        '
        Me.lblTipo.AutoSize = True
        Me.lblTipo.Location = New System.Drawing.Point(157, 57)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(0, 13)
        Me.lblTipo.TabIndex = 136
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Enabled = False
        Me.btnCANCELAR.Location = New System.Drawing.Point(310, 236)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(75, 20)
        Me.btnCANCELAR.TabIndex = 135
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'prbPROGRESSO
        '
        Me.prbPROGRESSO.Location = New System.Drawing.Point(21, 207)
        Me.prbPROGRESSO.MarqueeAnimationSpeed = 50
        Me.prbPROGRESSO.Name = "prbPROGRESSO"
        Me.prbPROGRESSO.Size = New System.Drawing.Size(364, 23)
        Me.prbPROGRESSO.TabIndex = 132
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(18, 170)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 18)
        Me.Label3.TabIndex = 131
        Me.Label3.Text = "Progresso"
        '
        'lblTIPO_BANCO
        '
        Me.lblTIPO_BANCO.AutoSize = True
        Me.lblTIPO_BANCO.Location = New System.Drawing.Point(38, 57)
        Me.lblTIPO_BANCO.Name = "lblTIPO_BANCO"
        Me.lblTIPO_BANCO.Size = New System.Drawing.Size(96, 13)
        Me.lblTIPO_BANCO.TabIndex = 130
        Me.lblTIPO_BANCO.Text = "#Tipo de banco"
        '
        'lblSENHA
        '
        Me.lblSENHA.AutoSize = True
        Me.lblSENHA.Location = New System.Drawing.Point(38, 132)
        Me.lblSENHA.Name = "lblSENHA"
        Me.lblSENHA.Size = New System.Drawing.Size(105, 13)
        Me.lblSENHA.TabIndex = 129
        Me.lblSENHA.Text = "#Nome do banco"
        '
        'lblUSUARIO1
        '
        Me.lblUSUARIO1.AutoSize = True
        Me.lblUSUARIO1.Location = New System.Drawing.Point(38, 107)
        Me.lblUSUARIO1.Name = "lblUSUARIO1"
        Me.lblUSUARIO1.Size = New System.Drawing.Size(59, 13)
        Me.lblUSUARIO1.TabIndex = 128
        Me.lblUSUARIO1.Text = "#Usuário"
        '
        'lblSERVIDOR1
        '
        Me.lblSERVIDOR1.AutoSize = True
        Me.lblSERVIDOR1.Location = New System.Drawing.Point(38, 82)
        Me.lblSERVIDOR1.Name = "lblSERVIDOR1"
        Me.lblSERVIDOR1.Size = New System.Drawing.Size(65, 13)
        Me.lblSERVIDOR1.TabIndex = 127
        Me.lblSERVIDOR1.Text = "#Servidor"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(18, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(157, 18)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "Dados da conexão"
        '
        'frmEXEC_SCRIPT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(435, 430)
        Me.Controls.Add(Me.btnINICIAR)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblTITULO)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEXEC_SCRIPT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "#"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTITULO As System.Windows.Forms.Label
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents lblSENHA As System.Windows.Forms.Label
    Friend WithEvents lblUSUARIO1 As System.Windows.Forms.Label
    Friend WithEvents lblSERVIDOR1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTIPO_BANCO As System.Windows.Forms.Label
    Friend WithEvents prbPROGRESSO As System.Windows.Forms.ProgressBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents lblNomeBanco As System.Windows.Forms.Label
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents lblServidor As System.Windows.Forms.Label
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents btnVER_RESULTADOS As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnINICIAR As Galnelia.ControlsNet.secBOTAO
End Class
