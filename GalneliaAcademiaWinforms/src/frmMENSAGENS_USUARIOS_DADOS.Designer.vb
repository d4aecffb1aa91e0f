<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMENSAGENS_USUARIOS_DADOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMENSAGENS_USUARIOS_DADOS))
        Me.lblSUBTITULO = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL
        Me.txtTEXTO = New Galnelia.ControlsNet.secTEXT
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtASSUNTO = New Galnelia.ControlsNet.secTEXT
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnPROCURA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.txtDESTINO = New Galnelia.ControlsNet.secTEXT
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.pnlUSUARIOS = New Galnelia.ControlsNet.secPANEL
        Me.btnUSU_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.lstUSUARIOS = New System.Windows.Forms.CheckedListBox
        Me.Label4 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecPANEL1.SuspendLayout()
        Me.pnlUSUARIOS.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSUBTITULO
        '
        Me.lblSUBTITULO.AutoSize = True
        Me.lblSUBTITULO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSUBTITULO.Location = New System.Drawing.Point(270, 30)
        Me.lblSUBTITULO.Name = "lblSUBTITULO"
        Me.lblSUBTITULO.Size = New System.Drawing.Size(43, 13)
        Me.lblSUBTITULO.TabIndex = 8
        Me.lblSUBTITULO.Text = "Incluir"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(214, 18)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Mensagens de Usuários |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iMENSAGENS
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.txtTEXTO)
        Me.SecPANEL1.Controls.Add(Me.Label6)
        Me.SecPANEL1.Controls.Add(Me.txtASSUNTO)
        Me.SecPANEL1.Controls.Add(Me.Label5)
        Me.SecPANEL1.Controls.Add(Me.btnPROCURA)
        Me.SecPANEL1.Controls.Add(Me.txtDESTINO)
        Me.SecPANEL1.Controls.Add(Me.Label3)
        Me.SecPANEL1.Controls.Add(Me.Label2)
        Me.SecPANEL1.Location = New System.Drawing.Point(12, 61)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(578, 320)
        Me.SecPANEL1.TabIndex = 0
        '
        'txtTEXTO
        '
        Me.txtTEXTO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTEXTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEXTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtTEXTO.Location = New System.Drawing.Point(105, 96)
        Me.txtTEXTO.MaxLength = 4000
        Me.txtTEXTO.Multiline = True
        Me.txtTEXTO.Name = "txtTEXTO"
        Me.txtTEXTO.Size = New System.Drawing.Size(461, 205)
        Me.txtTEXTO.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 105)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 128
        Me.Label6.Text = "Texto"
        '
        'txtASSUNTO
        '
        Me.txtASSUNTO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtASSUNTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtASSUNTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtASSUNTO.Location = New System.Drawing.Point(105, 69)
        Me.txtASSUNTO.MaxLength = 100
        Me.txtASSUNTO.Name = "txtASSUNTO"
        Me.txtASSUNTO.Size = New System.Drawing.Size(461, 21)
        Me.txtASSUNTO.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 126
        Me.Label5.Text = "Assunto"
        '
        'btnPROCURA
        '
        Me.btnPROCURA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPROCURA.BackColor = System.Drawing.Color.Transparent
        Me.btnPROCURA.BackgroundImage = My.Resources.Resources.btPROCURAR
        Me.btnPROCURA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPROCURA.FlatAppearance.BorderSize = 0
        Me.btnPROCURA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnPROCURA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPROCURA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPROCURA.Location = New System.Drawing.Point(545, 42)
        Me.btnPROCURA.Name = "btnPROCURA"
        Me.btnPROCURA.Size = New System.Drawing.Size(21, 21)
        Me.btnPROCURA.TabIndex = 122
        Me.btnPROCURA.TabStop = False
        Me.btnPROCURA.UseVisualStyleBackColor = False
        '
        'txtDESTINO
        '
        Me.txtDESTINO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDESTINO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDESTINO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDESTINO.Location = New System.Drawing.Point(105, 42)
        Me.txtDESTINO.Name = "txtDESTINO"
        Me.txtDESTINO.ReadOnly = True
        Me.txtDESTINO.Size = New System.Drawing.Size(434, 21)
        Me.txtDESTINO.TabIndex = 111
        Me.txtDESTINO.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Destinatário"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 18)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Dados de Identificação"
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(99, 387)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnCANCELAR.TabIndex = 10
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(12, 387)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(81, 20)
        Me.btnCONCLUIR.TabIndex = 1
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'pnlUSUARIOS
        '
        Me.pnlUSUARIOS.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlUSUARIOS.Controls.Add(Me.btnUSU_FECHAR)
        Me.pnlUSUARIOS.Controls.Add(Me.lstUSUARIOS)
        Me.pnlUSUARIOS.Controls.Add(Me.Label4)
        Me.pnlUSUARIOS.Location = New System.Drawing.Point(359, 387)
        Me.pnlUSUARIOS.Name = "pnlUSUARIOS"
        Me.pnlUSUARIOS.Size = New System.Drawing.Size(290, 263)
        Me.pnlUSUARIOS.TabIndex = 12
        Me.pnlUSUARIOS.Visible = False
        '
        'btnUSU_FECHAR
        '
        Me.btnUSU_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUSU_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUSU_FECHAR.Location = New System.Drawing.Point(188, 230)
        Me.btnUSU_FECHAR.Name = "btnUSU_FECHAR"
        Me.btnUSU_FECHAR.Size = New System.Drawing.Size(90, 20)
        Me.btnUSU_FECHAR.TabIndex = 77
        Me.btnUSU_FECHAR.Text = "Fechar"
        Me.btnUSU_FECHAR.UseVisualStyleBackColor = True
        '
        'lstUSUARIOS
        '
        Me.lstUSUARIOS.CheckOnClick = True
        Me.lstUSUARIOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUSUARIOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstUSUARIOS.FormattingEnabled = True
        Me.lstUSUARIOS.Location = New System.Drawing.Point(15, 44)
        Me.lstUSUARIOS.Name = "lstUSUARIOS"
        Me.lstUSUARIOS.Size = New System.Drawing.Size(263, 180)
        Me.lstUSUARIOS.TabIndex = 76
        Me.lstUSUARIOS.TabStop = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(266, 30)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Selecione abaixo os usuários que você deseja enviar a mensagem"
        '
        'frmMENSAGENS_USUARIOS_DADOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(602, 419)
        Me.Controls.Add(Me.pnlUSUARIOS)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Controls.Add(Me.lblSUBTITULO)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMENSAGENS_USUARIOS_DADOS"
        Me.Text = "Mensagens de Usuários"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        Me.pnlUSUARIOS.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSUBTITULO As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDESTINO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnPROCURA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents txtTEXTO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtASSUNTO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlUSUARIOS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnUSU_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents lstUSUARIOS As System.Windows.Forms.CheckedListBox
End Class
