<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLOGIN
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLOGIN))
    Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO
    Me.btnOK = New Galnelia.ControlsNet.secBOTAO
    Me.txtSENHA = New Galnelia.ControlsNet.secTEXT
    Me.txtUSUARIO = New Galnelia.ControlsNet.secTEXT
    Me.SenhaLabel = New System.Windows.Forms.Label
    Me.UsuarioLabel = New System.Windows.Forms.Label
    Me.LogoPictureBox = New System.Windows.Forms.PictureBox
    Me.PictureBox1 = New System.Windows.Forms.PictureBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.ApplicationTitle = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.lblREGISTRO = New System.Windows.Forms.Label
    Me.btnDICA_SENHA = New Galnelia.ControlsNet.secFLATBOTAO
    Me.pnlAVISO_SENHA = New Galnelia.ControlsNet.secPANEL
    Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL
    Me.Label5 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.PictureBox2 = New System.Windows.Forms.PictureBox
    Me.Label11 = New System.Windows.Forms.Label
    Me.btnAVISO_FECHAR = New Galnelia.ControlsNet.secBOTAO
    Me.chkNAO_EXIBIR_AVISO = New System.Windows.Forms.CheckBox
    CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pnlAVISO_SENHA.SuspendLayout()
    Me.SecPANEL1.SuspendLayout()
    CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'btnFECHAR
    '
    Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnFECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.btnFECHAR.Location = New System.Drawing.Point(409, 157)
    Me.btnFECHAR.Name = "btnFECHAR"
    Me.btnFECHAR.Size = New System.Drawing.Size(82, 20)
    Me.btnFECHAR.TabIndex = 3
    Me.btnFECHAR.Text = "Cancelar"
    Me.btnFECHAR.UseVisualStyleBackColor = True
    '
    'btnOK
    '
    Me.btnOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnOK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.btnOK.Location = New System.Drawing.Point(321, 157)
    Me.btnOK.Name = "btnOK"
    Me.btnOK.Size = New System.Drawing.Size(82, 20)
    Me.btnOK.TabIndex = 2
    Me.btnOK.Text = "OK"
    Me.btnOK.UseVisualStyleBackColor = True
    '
    'txtSENHA
    '
    Me.txtSENHA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtSENHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.txtSENHA.Location = New System.Drawing.Point(282, 123)
    Me.txtSENHA.Name = "txtSENHA"
    Me.txtSENHA.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.txtSENHA.Size = New System.Drawing.Size(209, 21)
    Me.txtSENHA.TabIndex = 1
    Me.txtSENHA.UseSystemPasswordChar = True
    '
    'txtUSUARIO
    '
    Me.txtUSUARIO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtUSUARIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.txtUSUARIO.Location = New System.Drawing.Point(282, 96)
    Me.txtUSUARIO.Name = "txtUSUARIO"
    Me.txtUSUARIO.Size = New System.Drawing.Size(209, 21)
    Me.txtUSUARIO.TabIndex = 0
    '
    'SenhaLabel
    '
    Me.SenhaLabel.AutoSize = True
    Me.SenhaLabel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SenhaLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.SenhaLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.SenhaLabel.Location = New System.Drawing.Point(194, 131)
    Me.SenhaLabel.Name = "SenhaLabel"
    Me.SenhaLabel.Size = New System.Drawing.Size(43, 13)
    Me.SenhaLabel.TabIndex = 6
    Me.SenhaLabel.Text = "Senha"
    Me.SenhaLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'UsuarioLabel
    '
    Me.UsuarioLabel.AutoSize = True
    Me.UsuarioLabel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.UsuarioLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.UsuarioLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.UsuarioLabel.Location = New System.Drawing.Point(194, 104)
    Me.UsuarioLabel.Name = "UsuarioLabel"
    Me.UsuarioLabel.Size = New System.Drawing.Size(50, 13)
    Me.UsuarioLabel.TabIndex = 4
    Me.UsuarioLabel.Text = "Usuário"
    Me.UsuarioLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LogoPictureBox
    '
    Me.LogoPictureBox.Dock = System.Windows.Forms.DockStyle.Left
    Me.LogoPictureBox.Image = My.Resources.Resources.imgLOGIN
    Me.LogoPictureBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.LogoPictureBox.Location = New System.Drawing.Point(0, 0)
    Me.LogoPictureBox.Name = "LogoPictureBox"
    Me.LogoPictureBox.Size = New System.Drawing.Size(180, 258)
    Me.LogoPictureBox.TabIndex = 8
    Me.LogoPictureBox.TabStop = False
    '
    'PictureBox1
    '
    Me.PictureBox1.Image = My.Resources.Resources.imgICONE
    Me.PictureBox1.Location = New System.Drawing.Point(186, 18)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
    Me.PictureBox1.TabIndex = 9
    Me.PictureBox1.TabStop = False
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.Transparent
    Me.Label2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label2.Location = New System.Drawing.Point(235, -5)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(277, 46)
    Me.Label2.TabIndex = 11
    Me.Label2.Text = "Galnelia"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
    '
    'ApplicationTitle
    '
    Me.ApplicationTitle.BackColor = System.Drawing.Color.Transparent
    Me.ApplicationTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ApplicationTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.ApplicationTitle.Location = New System.Drawing.Point(235, 16)
    Me.ApplicationTitle.Name = "ApplicationTitle"
    Me.ApplicationTitle.Size = New System.Drawing.Size(277, 46)
    Me.ApplicationTitle.TabIndex = 10
    Me.ApplicationTitle.Text = "Academia.Net"
    Me.ApplicationTitle.TextAlign = System.Drawing.ContentAlignment.BottomLeft
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.Label1.Location = New System.Drawing.Point(194, 206)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(98, 13)
    Me.Label1.TabIndex = 12
    Me.Label1.Text = "Registrado para"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'lblREGISTRO
    '
    Me.lblREGISTRO.BackColor = System.Drawing.Color.Transparent
    Me.lblREGISTRO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblREGISTRO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.lblREGISTRO.Location = New System.Drawing.Point(197, 222)
    Me.lblREGISTRO.Name = "lblREGISTRO"
    Me.lblREGISTRO.Size = New System.Drawing.Size(311, 26)
    Me.lblREGISTRO.TabIndex = 13
    Me.lblREGISTRO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'btnDICA_SENHA
    '
    Me.btnDICA_SENHA.BackgroundImage = My.Resources.Resources.iDICA_SENHA
    Me.btnDICA_SENHA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
    Me.btnDICA_SENHA.FlatAppearance.BorderSize = 0
    Me.btnDICA_SENHA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
    Me.btnDICA_SENHA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
    Me.btnDICA_SENHA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnDICA_SENHA.Location = New System.Drawing.Point(494, 123)
    Me.btnDICA_SENHA.Margin = New System.Windows.Forms.Padding(0)
    Me.btnDICA_SENHA.Name = "btnDICA_SENHA"
    Me.btnDICA_SENHA.Size = New System.Drawing.Size(21, 21)
    Me.btnDICA_SENHA.TabIndex = 16
    Me.btnDICA_SENHA.TabStop = False
    Me.btnDICA_SENHA.UseVisualStyleBackColor = True
    '
    'pnlAVISO_SENHA
    '
    Me.pnlAVISO_SENHA.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
    Me.pnlAVISO_SENHA.Controls.Add(Me.SecPANEL1)
    Me.pnlAVISO_SENHA.Controls.Add(Me.Label11)
    Me.pnlAVISO_SENHA.Controls.Add(Me.btnAVISO_FECHAR)
    Me.pnlAVISO_SENHA.Controls.Add(Me.chkNAO_EXIBIR_AVISO)
    Me.pnlAVISO_SENHA.Location = New System.Drawing.Point(514, 44)
    Me.pnlAVISO_SENHA.Name = "pnlAVISO_SENHA"
    Me.pnlAVISO_SENHA.Size = New System.Drawing.Size(457, 207)
    Me.pnlAVISO_SENHA.TabIndex = 62
    Me.pnlAVISO_SENHA.Visible = False
    '
    'SecPANEL1
    '
    Me.SecPANEL1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.SecPANEL1.BackColor = System.Drawing.Color.White
    Me.SecPANEL1.Controls.Add(Me.Label5)
    Me.SecPANEL1.Controls.Add(Me.Label4)
    Me.SecPANEL1.Controls.Add(Me.PictureBox2)
    Me.SecPANEL1.Location = New System.Drawing.Point(13, 14)
    Me.SecPANEL1.Name = "SecPANEL1"
    Me.SecPANEL1.Size = New System.Drawing.Size(430, 156)
    Me.SecPANEL1.TabIndex = 61
    '
    'Label5
    '
    Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label5.Location = New System.Drawing.Point(12, 60)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(414, 78)
    Me.Label5.TabIndex = 12
    Me.Label5.Text = resources.GetString("Label5.Text")
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label4.Location = New System.Drawing.Point(53, 27)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(103, 18)
    Me.Label4.TabIndex = 15
    Me.Label4.Text = "Importante"
    '
    'PictureBox2
    '
    Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
    Me.PictureBox2.Image = My.Resources.Resources.iDICA
    Me.PictureBox2.Location = New System.Drawing.Point(15, 13)
    Me.PictureBox2.Name = "PictureBox2"
    Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
    Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.PictureBox2.TabIndex = 14
    Me.PictureBox2.TabStop = False
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label11.Location = New System.Drawing.Point(7, 63)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(0, 13)
    Me.Label11.TabIndex = 34
    '
    'btnAVISO_FECHAR
    '
    Me.btnAVISO_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnAVISO_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnAVISO_FECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.btnAVISO_FECHAR.Location = New System.Drawing.Point(359, 176)
    Me.btnAVISO_FECHAR.Name = "btnAVISO_FECHAR"
    Me.btnAVISO_FECHAR.Size = New System.Drawing.Size(84, 20)
    Me.btnAVISO_FECHAR.TabIndex = 6
    Me.btnAVISO_FECHAR.Text = "Fechar"
    Me.btnAVISO_FECHAR.UseVisualStyleBackColor = True
    '
    'chkNAO_EXIBIR_AVISO
    '
    Me.chkNAO_EXIBIR_AVISO.AutoSize = True
    Me.chkNAO_EXIBIR_AVISO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.chkNAO_EXIBIR_AVISO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.chkNAO_EXIBIR_AVISO.Location = New System.Drawing.Point(13, 179)
    Me.chkNAO_EXIBIR_AVISO.Name = "chkNAO_EXIBIR_AVISO"
    Me.chkNAO_EXIBIR_AVISO.Size = New System.Drawing.Size(214, 17)
    Me.chkNAO_EXIBIR_AVISO.TabIndex = 33
    Me.chkNAO_EXIBIR_AVISO.TabStop = False
    Me.chkNAO_EXIBIR_AVISO.Text = "Não exibir este aviso novamente"
    Me.chkNAO_EXIBIR_AVISO.UseVisualStyleBackColor = True
    '
    'frmLOGIN
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
    Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.ClientSize = New System.Drawing.Size(525, 258)
    Me.Controls.Add(Me.pnlAVISO_SENHA)
    Me.Controls.Add(Me.btnDICA_SENHA)
    Me.Controls.Add(Me.lblREGISTRO)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.ApplicationTitle)
    Me.Controls.Add(Me.PictureBox1)
    Me.Controls.Add(Me.LogoPictureBox)
    Me.Controls.Add(Me.txtSENHA)
    Me.Controls.Add(Me.txtUSUARIO)
    Me.Controls.Add(Me.SenhaLabel)
    Me.Controls.Add(Me.UsuarioLabel)
    Me.Controls.Add(Me.btnOK)
    Me.Controls.Add(Me.btnFECHAR)
    Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmLOGIN"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Acesso ao Sistema"
    CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnlAVISO_SENHA.ResumeLayout(False)
    Me.pnlAVISO_SENHA.PerformLayout()
    Me.SecPANEL1.ResumeLayout(False)
    Me.SecPANEL1.PerformLayout()
    CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
  Friend WithEvents btnOK As Galnelia.ControlsNet.secBOTAO
  Friend WithEvents SenhaLabel As System.Windows.Forms.Label
  Friend WithEvents UsuarioLabel As System.Windows.Forms.Label
  Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents ApplicationTitle As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents lblREGISTRO As System.Windows.Forms.Label
  Friend WithEvents txtSENHA As Galnelia.ControlsNet.secTEXT
  Friend WithEvents txtUSUARIO As Galnelia.ControlsNet.secTEXT
  Friend WithEvents btnDICA_SENHA As Galnelia.ControlsNet.secFLATBOTAO
  Friend WithEvents pnlAVISO_SENHA As Galnelia.ControlsNet.secPANEL
  Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents btnAVISO_FECHAR As Galnelia.ControlsNet.secBOTAO
  Friend WithEvents chkNAO_EXIBIR_AVISO As System.Windows.Forms.CheckBox

End Class
