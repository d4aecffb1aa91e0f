<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFOTO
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
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents picFOTO As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents cmdACAO As Galnelia.ControlsNet.secBOTAO

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFOTO))
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.picFOTO = New System.Windows.Forms.PictureBox
        Me.cmdCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.cmdACAO = New Galnelia.ControlsNet.secBOTAO
        Me.cmdCONFIGURAR = New Galnelia.ControlsNet.secBOTAO
        Me.pnlCONFIG = New Galnelia.ControlsNet.secPANEL
        Me.txtLARGURA = New Galnelia.ControlsNet.secTEXT
        Me.txtALTURA = New Galnelia.ControlsNet.secTEXT
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtN_DISPOSITIVO = New Galnelia.ControlsNet.secTEXT
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnCONFIG_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONFIG_OK = New Galnelia.ControlsNet.secBOTAO
        Me.lnkCONFIG = New System.Windows.Forms.LinkLabel
        Me.SecPANEL1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFOTO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCONFIG.SuspendLayout()
        Me.SuspendLayout()
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.Label1)
        Me.SecPANEL1.Controls.Add(Me.PictureBox2)
        Me.SecPANEL1.Controls.Add(Me.picFOTO)
        Me.SecPANEL1.Location = New System.Drawing.Point(12, 12)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(327, 281)
        Me.SecPANEL1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(41, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(273, 31)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Aguarde o ajuste da camera. Quando estiver pronto, clique em 'Pausar'."
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.iDICA
        Me.PictureBox2.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        '
        'picFOTO
        '
        Me.picFOTO.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picFOTO.Location = New System.Drawing.Point(3, 37)
        Me.picFOTO.Name = "picFOTO"
        Me.picFOTO.Size = New System.Drawing.Size(320, 240)
        Me.picFOTO.TabIndex = 1
        Me.picFOTO.TabStop = False
        '
        'cmdCONCLUIR
        '
        Me.cmdCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCONCLUIR.Location = New System.Drawing.Point(12, 299)
        Me.cmdCONCLUIR.Name = "cmdCONCLUIR"
        Me.cmdCONCLUIR.Size = New System.Drawing.Size(80, 20)
        Me.cmdCONCLUIR.TabIndex = 2
        Me.cmdCONCLUIR.Text = "Concluir"
        Me.cmdCONCLUIR.UseVisualStyleBackColor = True
        '
        'cmdACAO
        '
        Me.cmdACAO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdACAO.Location = New System.Drawing.Point(259, 299)
        Me.cmdACAO.Name = "cmdACAO"
        Me.cmdACAO.Size = New System.Drawing.Size(80, 20)
        Me.cmdACAO.TabIndex = 3
        Me.cmdACAO.Text = "Pausar"
        Me.cmdACAO.UseVisualStyleBackColor = True
        '
        'cmdCONFIGURAR
        '
        Me.cmdCONFIGURAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCONFIGURAR.Location = New System.Drawing.Point(173, 299)
        Me.cmdCONFIGURAR.Name = "cmdCONFIGURAR"
        Me.cmdCONFIGURAR.Size = New System.Drawing.Size(80, 20)
        Me.cmdCONFIGURAR.TabIndex = 4
        Me.cmdCONFIGURAR.Text = "Configurar"
        Me.cmdCONFIGURAR.UseVisualStyleBackColor = True
        '
        'pnlCONFIG
        '
        Me.pnlCONFIG.Controls.Add(Me.lnkCONFIG)
        Me.pnlCONFIG.Controls.Add(Me.txtLARGURA)
        Me.pnlCONFIG.Controls.Add(Me.txtALTURA)
        Me.pnlCONFIG.Controls.Add(Me.Label9)
        Me.pnlCONFIG.Controls.Add(Me.Label8)
        Me.pnlCONFIG.Controls.Add(Me.Label6)
        Me.pnlCONFIG.Controls.Add(Me.txtN_DISPOSITIVO)
        Me.pnlCONFIG.Controls.Add(Me.Label7)
        Me.pnlCONFIG.Controls.Add(Me.btnCONFIG_FECHAR)
        Me.pnlCONFIG.Controls.Add(Me.btnCONFIG_OK)
        Me.pnlCONFIG.Location = New System.Drawing.Point(61, 59)
        Me.pnlCONFIG.Name = "pnlCONFIG"
        Me.pnlCONFIG.Size = New System.Drawing.Size(250, 183)
        Me.pnlCONFIG.TabIndex = 5
        Me.pnlCONFIG.Visible = False
        '
        'txtLARGURA
        '
        Me.txtLARGURA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtLARGURA.Location = New System.Drawing.Point(161, 68)
        Me.txtLARGURA.MaxLength = 4
        Me.txtLARGURA.Name = "txtLARGURA"
        Me.txtLARGURA.Size = New System.Drawing.Size(68, 21)
        Me.txtLARGURA.TabIndex = 1
        Me.txtLARGURA.Text = "320"
        '
        'txtALTURA
        '
        Me.txtALTURA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtALTURA.Location = New System.Drawing.Point(161, 95)
        Me.txtALTURA.MaxLength = 4
        Me.txtALTURA.Name = "txtALTURA"
        Me.txtALTURA.Size = New System.Drawing.Size(68, 21)
        Me.txtALTURA.TabIndex = 2
        Me.txtALTURA.Text = "240"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(13, 76)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 74
        Me.Label9.Text = "Largura"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(13, 103)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 72
        Me.Label8.Text = "Altura"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(13, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 13)
        Me.Label6.TabIndex = 71
        Me.Label6.Text = "Nº do Dispositivo"
        '
        'txtN_DISPOSITIVO
        '
        Me.txtN_DISPOSITIVO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtN_DISPOSITIVO.Location = New System.Drawing.Point(161, 41)
        Me.txtN_DISPOSITIVO.MaxLength = 1
        Me.txtN_DISPOSITIVO.Name = "txtN_DISPOSITIVO"
        Me.txtN_DISPOSITIVO.Size = New System.Drawing.Size(68, 21)
        Me.txtN_DISPOSITIVO.TabIndex = 0
        Me.txtN_DISPOSITIVO.Text = "0"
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
        'btnCONFIG_FECHAR
        '
        Me.btnCONFIG_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCONFIG_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONFIG_FECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCONFIG_FECHAR.Location = New System.Drawing.Point(149, 146)
        Me.btnCONFIG_FECHAR.Name = "btnCONFIG_FECHAR"
        Me.btnCONFIG_FECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONFIG_FECHAR.TabIndex = 7
        Me.btnCONFIG_FECHAR.Text = "Cancelar"
        Me.btnCONFIG_FECHAR.UseVisualStyleBackColor = True
        '
        'btnCONFIG_OK
        '
        Me.btnCONFIG_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCONFIG_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONFIG_OK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCONFIG_OK.Location = New System.Drawing.Point(59, 146)
        Me.btnCONFIG_OK.Name = "btnCONFIG_OK"
        Me.btnCONFIG_OK.Size = New System.Drawing.Size(84, 20)
        Me.btnCONFIG_OK.TabIndex = 6
        Me.btnCONFIG_OK.Text = "OK"
        Me.btnCONFIG_OK.UseVisualStyleBackColor = True
        '
        'lnkCONFIG
        '
        Me.lnkCONFIG.AutoSize = True
        Me.lnkCONFIG.Location = New System.Drawing.Point(13, 124)
        Me.lnkCONFIG.Name = "lnkCONFIG"
        Me.lnkCONFIG.Size = New System.Drawing.Size(183, 13)
        Me.lnkCONFIG.TabIndex = 75
        Me.lnkCONFIG.TabStop = True
        Me.lnkCONFIG.Text = "Abrir configurações da câmera"
        '
        'frmFOTO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(351, 328)
        Me.Controls.Add(Me.pnlCONFIG)
        Me.Controls.Add(Me.cmdCONFIGURAR)
        Me.Controls.Add(Me.cmdACAO)
        Me.Controls.Add(Me.cmdCONCLUIR)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFOTO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tirar foto"
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFOTO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCONFIG.ResumeLayout(False)
        Me.pnlCONFIG.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCONFIGURAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlCONFIG As Galnelia.ControlsNet.secPANEL
    Friend WithEvents txtLARGURA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtALTURA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtN_DISPOSITIVO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnCONFIG_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONFIG_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents lnkCONFIG As System.Windows.Forms.LinkLabel
End Class
