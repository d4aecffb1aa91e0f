<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmP_BACKUP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmP_BACKUP))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnSIM = New Galnelia.ControlsNet.secBOTAO()
        Me.btnNAO = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnAGENDAR = New Galnelia.ControlsNet.secBOTAO()
        Me.pnlCONFIG = New Galnelia.ControlsNet.secPANEL()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkNAO_PERGUNTAR = New System.Windows.Forms.CheckBox()
        Me.cboP_BACKUP = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label9 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCONFIG.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.Galnelia.AcademiaWinforms.My.Resources.Resources.iBACKUP
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(50, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(296, 13)
        Me.Label7.TabIndex = 136
        Me.Label7.Text = "Deseja fazer backup dos dados do sistema agora?"
        '
        'btnSIM
        '
        Me.btnSIM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSIM.Location = New System.Drawing.Point(21, 60)
        Me.btnSIM.Name = "btnSIM"
        Me.btnSIM.Size = New System.Drawing.Size(80, 20)
        Me.btnSIM.TabIndex = 137
        Me.btnSIM.Text = "Sim"
        Me.btnSIM.UseVisualStyleBackColor = True
        '
        'btnNAO
        '
        Me.btnNAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNAO.Location = New System.Drawing.Point(107, 60)
        Me.btnNAO.Name = "btnNAO"
        Me.btnNAO.Size = New System.Drawing.Size(80, 20)
        Me.btnNAO.TabIndex = 138
        Me.btnNAO.Text = "Não"
        Me.btnNAO.UseVisualStyleBackColor = True
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(193, 60)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(80, 20)
        Me.btnCANCELAR.TabIndex = 139
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnAGENDAR
        '
        Me.btnAGENDAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAGENDAR.Location = New System.Drawing.Point(279, 60)
        Me.btnAGENDAR.Name = "btnAGENDAR"
        Me.btnAGENDAR.Size = New System.Drawing.Size(80, 20)
        Me.btnAGENDAR.TabIndex = 140
        Me.btnAGENDAR.Text = "Agendar"
        Me.btnAGENDAR.UseVisualStyleBackColor = True
        '
        'pnlCONFIG
        '
        Me.pnlCONFIG.BackColor = System.Drawing.Color.White
        Me.pnlCONFIG.Controls.Add(Me.Label1)
        Me.pnlCONFIG.Controls.Add(Me.chkNAO_PERGUNTAR)
        Me.pnlCONFIG.Controls.Add(Me.cboP_BACKUP)
        Me.pnlCONFIG.Controls.Add(Me.Label9)
        Me.pnlCONFIG.Location = New System.Drawing.Point(21, 100)
        Me.pnlCONFIG.Name = "pnlCONFIG"
        Me.pnlCONFIG.Size = New System.Drawing.Size(338, 76)
        Me.pnlCONFIG.TabIndex = 141
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(221, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 13)
        Me.Label1.TabIndex = 139
        Me.Label1.Text = "ao sair do sistema"
        '
        'chkNAO_PERGUNTAR
        '
        Me.chkNAO_PERGUNTAR.AutoSize = True
        Me.chkNAO_PERGUNTAR.Location = New System.Drawing.Point(9, 46)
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
        Me.cboP_BACKUP.Location = New System.Drawing.Point(75, 13)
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
        Me.Label9.Location = New System.Drawing.Point(6, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 136
        Me.Label9.Text = "Perguntar"
        '
        'frmP_BACKUP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(380, 91)
        Me.Controls.Add(Me.pnlCONFIG)
        Me.Controls.Add(Me.btnAGENDAR)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnNAO)
        Me.Controls.Add(Me.btnSIM)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmP_BACKUP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Backup"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCONFIG.ResumeLayout(False)
        Me.pnlCONFIG.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnSIM As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnNAO As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnAGENDAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlCONFIG As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkNAO_PERGUNTAR As System.Windows.Forms.CheckBox
    Friend WithEvents cboP_BACKUP As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
