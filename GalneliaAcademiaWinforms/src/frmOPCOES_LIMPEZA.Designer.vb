<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOPCOES_LIMPEZA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOPCOES_LIMPEZA))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL()
        Me.lnkAGENDAR = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDESLIGAR_PESSOAS_DIAS = New Galnelia.ControlsNet.secTEXT()
        Me.chkDESLIGAR_PESSOAS = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnEXECUTAR = New Galnelia.ControlsNet.secBOTAO()
        Me.pnlPROCESSO = New Galnelia.ControlsNet.secPANEL()
        Me.btnPROCESSO_CANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.prbPROCESSO = New System.Windows.Forms.ProgressBar()
        Me.lblMENSAGEM = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecPANEL1.SuspendLayout()
        Me.pnlPROCESSO.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iDB_LIMPEZA
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 131
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 18)
        Me.Label1.TabIndex = 130
        Me.Label1.Text = "Opções de Limpeza"
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.lnkAGENDAR)
        Me.SecPANEL1.Controls.Add(Me.Label4)
        Me.SecPANEL1.Controls.Add(Me.txtDESLIGAR_PESSOAS_DIAS)
        Me.SecPANEL1.Controls.Add(Me.chkDESLIGAR_PESSOAS)
        Me.SecPANEL1.Controls.Add(Me.Label2)
        Me.SecPANEL1.Location = New System.Drawing.Point(12, 59)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(448, 142)
        Me.SecPANEL1.TabIndex = 133
        '
        'lnkAGENDAR
        '
        Me.lnkAGENDAR.AutoSize = True
        Me.lnkAGENDAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkAGENDAR.Location = New System.Drawing.Point(13, 93)
        Me.lnkAGENDAR.Name = "lnkAGENDAR"
        Me.lnkAGENDAR.Size = New System.Drawing.Size(171, 13)
        Me.lnkAGENDAR.TabIndex = 142
        Me.lnkAGENDAR.TabStop = True
        Me.lnkAGENDAR.Text = "Agendar limpezas periódicas"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(382, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 135
        Me.Label4.Text = "dias"
        '
        'txtDESLIGAR_PESSOAS_DIAS
        '
        Me.txtDESLIGAR_PESSOAS_DIAS.Enabled = False
        Me.txtDESLIGAR_PESSOAS_DIAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDESLIGAR_PESSOAS_DIAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDESLIGAR_PESSOAS_DIAS.Location = New System.Drawing.Point(325, 42)
        Me.txtDESLIGAR_PESSOAS_DIAS.MaxLength = 4
        Me.txtDESLIGAR_PESSOAS_DIAS.Name = "txtDESLIGAR_PESSOAS_DIAS"
        Me.txtDESLIGAR_PESSOAS_DIAS.Size = New System.Drawing.Size(51, 21)
        Me.txtDESLIGAR_PESSOAS_DIAS.TabIndex = 134
        '
        'chkDESLIGAR_PESSOAS
        '
        Me.chkDESLIGAR_PESSOAS.AutoSize = True
        Me.chkDESLIGAR_PESSOAS.Location = New System.Drawing.Point(16, 46)
        Me.chkDESLIGAR_PESSOAS.Name = "chkDESLIGAR_PESSOAS"
        Me.chkDESLIGAR_PESSOAS.Size = New System.Drawing.Size(303, 17)
        Me.chkDESLIGAR_PESSOAS.TabIndex = 133
        Me.chkDESLIGAR_PESSOAS.Text = "Desligar pessoas que não registram acessos há "
        Me.chkDESLIGAR_PESSOAS.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(13, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 129
        Me.Label2.Text = "Pessoas"
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCANCELAR.Location = New System.Drawing.Point(102, 217)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 135
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(12, 217)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 134
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'btnEXECUTAR
        '
        Me.btnEXECUTAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEXECUTAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEXECUTAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnEXECUTAR.Location = New System.Drawing.Point(280, 217)
        Me.btnEXECUTAR.Name = "btnEXECUTAR"
        Me.btnEXECUTAR.Size = New System.Drawing.Size(180, 20)
        Me.btnEXECUTAR.TabIndex = 136
        Me.btnEXECUTAR.Text = "Executar Limpeza Agora"
        Me.btnEXECUTAR.UseVisualStyleBackColor = True
        '
        'pnlPROCESSO
        '
        Me.pnlPROCESSO.Controls.Add(Me.btnPROCESSO_CANCELAR)
        Me.pnlPROCESSO.Controls.Add(Me.prbPROCESSO)
        Me.pnlPROCESSO.Controls.Add(Me.lblMENSAGEM)
        Me.pnlPROCESSO.Location = New System.Drawing.Point(453, 12)
        Me.pnlPROCESSO.Name = "pnlPROCESSO"
        Me.pnlPROCESSO.Size = New System.Drawing.Size(320, 104)
        Me.pnlPROCESSO.TabIndex = 137
        Me.pnlPROCESSO.Visible = False
        '
        'btnPROCESSO_CANCELAR
        '
        Me.btnPROCESSO_CANCELAR.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom, System.Windows.Forms.AnchorStyles)
        Me.btnPROCESSO_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPROCESSO_CANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnPROCESSO_CANCELAR.Location = New System.Drawing.Point(117, 69)
        Me.btnPROCESSO_CANCELAR.Name = "btnPROCESSO_CANCELAR"
        Me.btnPROCESSO_CANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnPROCESSO_CANCELAR.TabIndex = 136
        Me.btnPROCESSO_CANCELAR.Text = "Cancelar"
        Me.btnPROCESSO_CANCELAR.UseVisualStyleBackColor = True
        '
        'prbPROCESSO
        '
        Me.prbPROCESSO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.prbPROCESSO.Location = New System.Drawing.Point(15, 42)
        Me.prbPROCESSO.Name = "prbPROCESSO"
        Me.prbPROCESSO.Size = New System.Drawing.Size(290, 20)
        Me.prbPROCESSO.TabIndex = 6
        '
        'lblMENSAGEM
        '
        Me.lblMENSAGEM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMENSAGEM.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMENSAGEM.Location = New System.Drawing.Point(3, 15)
        Me.lblMENSAGEM.Name = "lblMENSAGEM"
        Me.lblMENSAGEM.Size = New System.Drawing.Size(314, 18)
        Me.lblMENSAGEM.TabIndex = 5
        Me.lblMENSAGEM.Text = "Mensagem"
        Me.lblMENSAGEM.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmOPCOES_LIMPEZA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(472, 249)
        Me.Controls.Add(Me.pnlPROCESSO)
        Me.Controls.Add(Me.btnEXECUTAR)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmOPCOES_LIMPEZA"
        Me.Text = "Opções de Limpeza"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        Me.pnlPROCESSO.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkDESLIGAR_PESSOAS As System.Windows.Forms.CheckBox
    Friend WithEvents txtDESLIGAR_PESSOAS_DIAS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lnkAGENDAR As System.Windows.Forms.LinkLabel
    Friend WithEvents btnEXECUTAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlPROCESSO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnPROCESSO_CANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents prbPROCESSO As System.Windows.Forms.ProgressBar
    Friend WithEvents lblMENSAGEM As System.Windows.Forms.Label
End Class
