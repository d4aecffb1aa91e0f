<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPLANTA_BAIXA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPLANTA_BAIXA))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.picBORDA = New System.Windows.Forms.PictureBox()
        Me.lnkCONFIGURAR = New System.Windows.Forms.LinkLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlCONFIG = New Galnelia.ControlsNet.secPANEL()
        Me.lstPLANTAS = New System.Windows.Forms.ListBox()
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnINCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnALTERAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnEXCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.pnlSCROLL = New Galnelia.ControlsNet.secPANEL()
        Me.pnlPLANTA = New Galnelia.ControlsNet.secPANEL()
        Me.tmrPOOL = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuEQUIP = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuACOMP_ACESSOS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEQUIP_CAMERA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCAMERA = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCAMERA_VISUALIZAR = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultarHistóricoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBORDA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCONFIG.SuspendLayout()
        Me.pnlSCROLL.SuspendLayout()
        Me.mnuEQUIP.SuspendLayout()
        Me.mnuCAMERA.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 18)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Plantas Baixas"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iPLANTA
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'picBORDA
        '
        Me.picBORDA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picBORDA.BackgroundImage = My.Resources.Resources.fundo_borda_planta_baixa
        Me.picBORDA.Location = New System.Drawing.Point(0, 79)
        Me.picBORDA.Name = "picBORDA"
        Me.picBORDA.Size = New System.Drawing.Size(735, 4)
        Me.picBORDA.TabIndex = 10
        Me.picBORDA.TabStop = False
        '
        'lnkCONFIGURAR
        '
        Me.lnkCONFIGURAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkCONFIGURAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCONFIGURAR.Location = New System.Drawing.Point(590, 31)
        Me.lnkCONFIGURAR.Name = "lnkCONFIGURAR"
        Me.lnkCONFIGURAR.Size = New System.Drawing.Size(132, 13)
        Me.lnkCONFIGURAR.TabIndex = 14
        Me.lnkCONFIGURAR.TabStop = True
        Me.lnkCONFIGURAR.Text = "Configurar"
        Me.lnkCONFIGURAR.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 16)
        Me.Label7.TabIndex = 69
        Me.Label7.Text = "Configurações"
        '
        'pnlCONFIG
        '
        Me.pnlCONFIG.Controls.Add(Me.lstPLANTAS)
        Me.pnlCONFIG.Controls.Add(Me.btnFECHAR)
        Me.pnlCONFIG.Controls.Add(Me.btnINCLUIR)
        Me.pnlCONFIG.Controls.Add(Me.btnALTERAR)
        Me.pnlCONFIG.Controls.Add(Me.btnEXCLUIR)
        Me.pnlCONFIG.Controls.Add(Me.Label7)
        Me.pnlCONFIG.Location = New System.Drawing.Point(716, 12)
        Me.pnlCONFIG.Name = "pnlCONFIG"
        Me.pnlCONFIG.Size = New System.Drawing.Size(426, 258)
        Me.pnlCONFIG.TabIndex = 15
        Me.pnlCONFIG.Visible = False
        '
        'lstPLANTAS
        '
        Me.lstPLANTAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstPLANTAS.FormattingEnabled = True
        Me.lstPLANTAS.Location = New System.Drawing.Point(112, 46)
        Me.lstPLANTAS.Name = "lstPLANTAS"
        Me.lstPLANTAS.Size = New System.Drawing.Size(296, 199)
        Me.lstPLANTAS.TabIndex = 74
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.Location = New System.Drawing.Point(15, 124)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(81, 20)
        Me.btnFECHAR.TabIndex = 73
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'btnINCLUIR
        '
        Me.btnINCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINCLUIR.Location = New System.Drawing.Point(15, 46)
        Me.btnINCLUIR.Name = "btnINCLUIR"
        Me.btnINCLUIR.Size = New System.Drawing.Size(81, 20)
        Me.btnINCLUIR.TabIndex = 70
        Me.btnINCLUIR.Text = "Incluir"
        Me.btnINCLUIR.UseVisualStyleBackColor = True
        '
        'btnALTERAR
        '
        Me.btnALTERAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnALTERAR.Location = New System.Drawing.Point(15, 72)
        Me.btnALTERAR.Name = "btnALTERAR"
        Me.btnALTERAR.Size = New System.Drawing.Size(81, 20)
        Me.btnALTERAR.TabIndex = 71
        Me.btnALTERAR.Text = "Alterar"
        Me.btnALTERAR.UseVisualStyleBackColor = True
        '
        'btnEXCLUIR
        '
        Me.btnEXCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEXCLUIR.Location = New System.Drawing.Point(15, 98)
        Me.btnEXCLUIR.Name = "btnEXCLUIR"
        Me.btnEXCLUIR.Size = New System.Drawing.Size(81, 20)
        Me.btnEXCLUIR.TabIndex = 72
        Me.btnEXCLUIR.Text = "Excluir"
        Me.btnEXCLUIR.UseVisualStyleBackColor = True
        '
        'pnlSCROLL
        '
        Me.pnlSCROLL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSCROLL.AutoScroll = True
        Me.pnlSCROLL.BackColor = System.Drawing.Color.White
        Me.pnlSCROLL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlSCROLL.Controls.Add(Me.pnlPLANTA)
        Me.pnlSCROLL.Location = New System.Drawing.Point(0, 83)
        Me.pnlSCROLL.Name = "pnlSCROLL"
        Me.pnlSCROLL.Size = New System.Drawing.Size(734, 404)
        Me.pnlSCROLL.TabIndex = 17
        '
        'pnlPLANTA
        '
        Me.pnlPLANTA.AllowDrop = True
        Me.pnlPLANTA.BackColor = System.Drawing.Color.White
        Me.pnlPLANTA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlPLANTA.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlPLANTA.Location = New System.Drawing.Point(0, 0)
        Me.pnlPLANTA.Name = "pnlPLANTA"
        Me.pnlPLANTA.Size = New System.Drawing.Size(88, 55)
        Me.pnlPLANTA.TabIndex = 15
        Me.pnlPLANTA.Visible = False
        '
        'tmrPOOL
        '
        Me.tmrPOOL.Interval = 1000
        '
        'ToolTip
        '
        Me.ToolTip.IsBalloon = True
        Me.ToolTip.ShowAlways = True
        '
        'mnuEQUIP
        '
        Me.mnuEQUIP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEQUIP.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuACOMP_ACESSOS, Me.ToolStripSeparator1, Me.mnuEQUIP_CAMERA})
        Me.mnuEQUIP.Name = "PopupMenu"
        Me.mnuEQUIP.Size = New System.Drawing.Size(237, 66)
        '
        'mnuACOMP_ACESSOS
        '
        Me.mnuACOMP_ACESSOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuACOMP_ACESSOS.Image = My.Resources.Resources.iACOMPANHAMENTO_P
        Me.mnuACOMP_ACESSOS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuACOMP_ACESSOS.Name = "mnuACOMP_ACESSOS"
        Me.mnuACOMP_ACESSOS.Size = New System.Drawing.Size(236, 28)
        Me.mnuACOMP_ACESSOS.Text = "Exibir últimos acessos"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(233, 6)
        '
        'mnuEQUIP_CAMERA
        '
        Me.mnuEQUIP_CAMERA.Image = My.Resources.Resources.iCAMERA_P
        Me.mnuEQUIP_CAMERA.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEQUIP_CAMERA.Name = "mnuEQUIP_CAMERA"
        Me.mnuEQUIP_CAMERA.Size = New System.Drawing.Size(236, 28)
        Me.mnuEQUIP_CAMERA.Text = "Visualizar câmera"
        '
        'mnuCAMERA
        '
        Me.mnuCAMERA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCAMERA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCAMERA_VISUALIZAR, Me.ConsultarHistóricoToolStripMenuItem})
        Me.mnuCAMERA.Name = "PopupMenu"
        Me.mnuCAMERA.Size = New System.Drawing.Size(208, 60)
        '
        'mnuCAMERA_VISUALIZAR
        '
        Me.mnuCAMERA_VISUALIZAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCAMERA_VISUALIZAR.Image = My.Resources.Resources.iCAMERA_P
        Me.mnuCAMERA_VISUALIZAR.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuCAMERA_VISUALIZAR.Name = "mnuCAMERA_VISUALIZAR"
        Me.mnuCAMERA_VISUALIZAR.Size = New System.Drawing.Size(207, 28)
        Me.mnuCAMERA_VISUALIZAR.Text = "Visualizar câmera"
        '
        'ConsultarHistóricoToolStripMenuItem
        '
        Me.ConsultarHistóricoToolStripMenuItem.Enabled = False
        Me.ConsultarHistóricoToolStripMenuItem.Image = My.Resources.Resources.btPROCURAR
        Me.ConsultarHistóricoToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ConsultarHistóricoToolStripMenuItem.Name = "ConsultarHistóricoToolStripMenuItem"
        Me.ConsultarHistóricoToolStripMenuItem.Size = New System.Drawing.Size(207, 28)
        Me.ConsultarHistóricoToolStripMenuItem.Text = "Consultar histórico"
        '
        'frmPLANTA_BAIXA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(734, 487)
        Me.Controls.Add(Me.pnlSCROLL)
        Me.Controls.Add(Me.pnlCONFIG)
        Me.Controls.Add(Me.lnkCONFIGURAR)
        Me.Controls.Add(Me.picBORDA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPLANTA_BAIXA"
        Me.Text = "Plantas Baixas"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBORDA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCONFIG.ResumeLayout(False)
        Me.pnlCONFIG.PerformLayout()
        Me.pnlSCROLL.ResumeLayout(False)
        Me.mnuEQUIP.ResumeLayout(False)
        Me.mnuCAMERA.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents picBORDA As System.Windows.Forms.PictureBox
    Friend WithEvents lnkCONFIGURAR As System.Windows.Forms.LinkLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlCONFIG As ControlsNet.secPANEL
    Friend WithEvents lstPLANTAS As System.Windows.Forms.ListBox
    Friend WithEvents btnFECHAR As ControlsNet.secBOTAO
    Friend WithEvents btnINCLUIR As ControlsNet.secBOTAO
    Friend WithEvents btnALTERAR As ControlsNet.secBOTAO
    Friend WithEvents btnEXCLUIR As ControlsNet.secBOTAO
    Friend WithEvents pnlSCROLL As ControlsNet.secPANEL
    Friend WithEvents pnlPLANTA As ControlsNet.secPANEL
    Friend WithEvents tmrPOOL As System.Windows.Forms.Timer
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents mnuEQUIP As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuACOMP_ACESSOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEQUIP_CAMERA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCAMERA As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuCAMERA_VISUALIZAR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultarHistóricoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
