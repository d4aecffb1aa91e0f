<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBACKUP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBACKUP))
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnSEL_CAMINHO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.txtCAMINHO = New Galnelia.ControlsNet.secTEXT
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnOK = New Galnelia.ControlsNet.secBOTAO
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONFIGURAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnAGENDAR = New Galnelia.ControlsNet.secBOTAO
        Me.pnlCONFIG = New Galnelia.ControlsNet.secPANEL
        Me.btnCONFIG_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONFIG_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.chkNAO_PERGUNTAR = New System.Windows.Forms.CheckBox
        Me.cboP_BACKUP = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.pnlGERANDO = New Galnelia.ControlsNet.secPANEL
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label10 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecPANEL1.SuspendLayout()
        Me.pnlCONFIG.SuspendLayout()
        Me.pnlGERANDO.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(164, 18)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Backup do Sistema"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iBACKUP
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.Label7)
        Me.SecPANEL1.Controls.Add(Me.Label6)
        Me.SecPANEL1.Controls.Add(Me.Label3)
        Me.SecPANEL1.Controls.Add(Me.Label4)
        Me.SecPANEL1.Controls.Add(Me.btnSEL_CAMINHO)
        Me.SecPANEL1.Controls.Add(Me.txtCAMINHO)
        Me.SecPANEL1.Controls.Add(Me.Label2)
        Me.SecPANEL1.Location = New System.Drawing.Point(12, 59)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(411, 197)
        Me.SecPANEL1.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 153)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(386, 37)
        Me.Label7.TabIndex = 135
        Me.Label7.Text = "Para um backup completo, copie o diretório inteiro do sistema junto com este back" & _
            "up."
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 119)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(386, 34)
        Me.Label6.TabIndex = 134
        Me.Label6.Text = "* Este backup faz cópia somente do banco de dados. Fotos, pasta de recebidos não " & _
            "estão incluídos."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(13, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 132
        Me.Label3.Text = "IMPORTANTE"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(29, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(186, 13)
        Me.Label4.TabIndex = 131
        Me.Label4.Text = "Preencha o caminho do backup"
        '
        'btnSEL_CAMINHO
        '
        Me.btnSEL_CAMINHO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSEL_CAMINHO.BackColor = System.Drawing.Color.Transparent
        Me.btnSEL_CAMINHO.FlatAppearance.BorderSize = 0
        Me.btnSEL_CAMINHO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnSEL_CAMINHO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnSEL_CAMINHO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSEL_CAMINHO.Image = My.Resources.Resources.btABRIR
        Me.btnSEL_CAMINHO.Location = New System.Drawing.Point(378, 52)
        Me.btnSEL_CAMINHO.Name = "btnSEL_CAMINHO"
        Me.btnSEL_CAMINHO.Size = New System.Drawing.Size(21, 21)
        Me.btnSEL_CAMINHO.TabIndex = 130
        Me.btnSEL_CAMINHO.TabStop = False
        Me.btnSEL_CAMINHO.UseVisualStyleBackColor = False
        '
        'txtCAMINHO
        '
        Me.txtCAMINHO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCAMINHO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAMINHO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCAMINHO.Location = New System.Drawing.Point(32, 52)
        Me.txtCAMINHO.MaxLength = 1000
        Me.txtCAMINHO.Name = "txtCAMINHO"
        Me.txtCAMINHO.Size = New System.Drawing.Size(340, 21)
        Me.txtCAMINHO.TabIndex = 129
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 18)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Caminho"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(12, 262)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 20)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(98, 262)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(80, 20)
        Me.btnCANCELAR.TabIndex = 8
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONFIGURAR
        '
        Me.btnCONFIGURAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONFIGURAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONFIGURAR.Location = New System.Drawing.Point(277, 12)
        Me.btnCONFIGURAR.Name = "btnCONFIGURAR"
        Me.btnCONFIGURAR.Size = New System.Drawing.Size(125, 20)
        Me.btnCONFIGURAR.TabIndex = 9
        Me.btnCONFIGURAR.Text = "Configurar (desab)"
        Me.btnCONFIGURAR.UseVisualStyleBackColor = True
        Me.btnCONFIGURAR.Visible = False
        '
        'btnAGENDAR
        '
        Me.btnAGENDAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAGENDAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAGENDAR.Location = New System.Drawing.Point(343, 262)
        Me.btnAGENDAR.Name = "btnAGENDAR"
        Me.btnAGENDAR.Size = New System.Drawing.Size(80, 20)
        Me.btnAGENDAR.TabIndex = 10
        Me.btnAGENDAR.Text = "Agendar"
        Me.btnAGENDAR.UseVisualStyleBackColor = True
        '
        'pnlCONFIG
        '
        Me.pnlCONFIG.Controls.Add(Me.btnCONFIG_OK)
        Me.pnlCONFIG.Controls.Add(Me.btnCONFIG_FECHAR)
        Me.pnlCONFIG.Controls.Add(Me.chkNAO_PERGUNTAR)
        Me.pnlCONFIG.Controls.Add(Me.cboP_BACKUP)
        Me.pnlCONFIG.Controls.Add(Me.Label9)
        Me.pnlCONFIG.Controls.Add(Me.Label8)
        Me.pnlCONFIG.Location = New System.Drawing.Point(429, 2)
        Me.pnlCONFIG.Name = "pnlCONFIG"
        Me.pnlCONFIG.Size = New System.Drawing.Size(275, 120)
        Me.pnlCONFIG.TabIndex = 11
        Me.pnlCONFIG.Visible = False
        '
        'btnCONFIG_OK
        '
        Me.btnCONFIG_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONFIG_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONFIG_OK.Location = New System.Drawing.Point(94, 90)
        Me.btnCONFIG_OK.Name = "btnCONFIG_OK"
        Me.btnCONFIG_OK.Size = New System.Drawing.Size(80, 20)
        Me.btnCONFIG_OK.TabIndex = 140
        Me.btnCONFIG_OK.Text = "OK"
        Me.btnCONFIG_OK.UseVisualStyleBackColor = True
        '
        'btnCONFIG_FECHAR
        '
        Me.btnCONFIG_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONFIG_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONFIG_FECHAR.Location = New System.Drawing.Point(180, 90)
        Me.btnCONFIG_FECHAR.Name = "btnCONFIG_FECHAR"
        Me.btnCONFIG_FECHAR.Size = New System.Drawing.Size(80, 20)
        Me.btnCONFIG_FECHAR.TabIndex = 139
        Me.btnCONFIG_FECHAR.Text = "Fechar"
        Me.btnCONFIG_FECHAR.UseVisualStyleBackColor = True
        '
        'chkNAO_PERGUNTAR
        '
        Me.chkNAO_PERGUNTAR.AutoSize = True
        Me.chkNAO_PERGUNTAR.Location = New System.Drawing.Point(9, 67)
        Me.chkNAO_PERGUNTAR.Name = "chkNAO_PERGUNTAR"
        Me.chkNAO_PERGUNTAR.Size = New System.Drawing.Size(176, 17)
        Me.chkNAO_PERGUNTAR.TabIndex = 138
        Me.chkNAO_PERGUNTAR.TabStop = False
        Me.chkNAO_PERGUNTAR.Text = "Não perguntar novamente"
        Me.chkNAO_PERGUNTAR.UseVisualStyleBackColor = True
        '
        'cboP_BACKUP
        '
        Me.cboP_BACKUP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboP_BACKUP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboP_BACKUP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboP_BACKUP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboP_BACKUP.FormattingEnabled = True
        Me.cboP_BACKUP.Items.AddRange(New Object() {"Sempre", "Diariamente", "Semanalmente"})
        Me.cboP_BACKUP.Location = New System.Drawing.Point(120, 34)
        Me.cboP_BACKUP.Name = "cboP_BACKUP"
        Me.cboP_BACKUP.Size = New System.Drawing.Size(140, 21)
        Me.cboP_BACKUP.TabIndex = 137
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 42)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(108, 13)
        Me.Label9.TabIndex = 136
        Me.Label9.Text = "Perguntar backup"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(172, 14)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Configurações de backup"
        '
        'pnlGERANDO
        '
        Me.pnlGERANDO.Controls.Add(Me.ProgressBar1)
        Me.pnlGERANDO.Controls.Add(Me.Label10)
        Me.pnlGERANDO.Location = New System.Drawing.Point(185, 318)
        Me.pnlGERANDO.Name = "pnlGERANDO"
        Me.pnlGERANDO.Size = New System.Drawing.Size(274, 81)
        Me.pnlGERANDO.TabIndex = 12
        Me.pnlGERANDO.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(15, 42)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(244, 20)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(268, 18)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Gerando"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmBACKUP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(435, 294)
        Me.Controls.Add(Me.pnlGERANDO)
        Me.Controls.Add(Me.pnlCONFIG)
        Me.Controls.Add(Me.btnAGENDAR)
        Me.Controls.Add(Me.btnCONFIGURAR)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBACKUP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Backup"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        Me.pnlCONFIG.ResumeLayout(False)
        Me.pnlCONFIG.PerformLayout()
        Me.pnlGERANDO.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnOK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSEL_CAMINHO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents txtCAMINHO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONFIGURAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnAGENDAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlCONFIG As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboP_BACKUP As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents chkNAO_PERGUNTAR As System.Windows.Forms.CheckBox
    Friend WithEvents btnCONFIG_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONFIG_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlGERANDO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
End Class
