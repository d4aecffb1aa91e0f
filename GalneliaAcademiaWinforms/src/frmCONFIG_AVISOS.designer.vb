<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCONFIG_AVISOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCONFIG_AVISOS))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDIAS_AGENDA = New Galnelia.ControlsNet.secTEXT()
        Me.chkAVISAR_AGENDA = New System.Windows.Forms.CheckBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDIAS_CONTAS = New Galnelia.ControlsNet.secTEXT()
        Me.chkAVISAR_CONTAS = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDIAS_ANIVER = New Galnelia.ControlsNet.secTEXT()
        Me.chkAVISAR_ANIVER = New System.Windows.Forms.CheckBox()
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecPANEL1.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 18)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Avisos do Sistema"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iAVISOS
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
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.PictureBox4)
        Me.SecPANEL1.Controls.Add(Me.Label5)
        Me.SecPANEL1.Controls.Add(Me.txtDIAS_AGENDA)
        Me.SecPANEL1.Controls.Add(Me.chkAVISAR_AGENDA)
        Me.SecPANEL1.Controls.Add(Me.PictureBox3)
        Me.SecPANEL1.Controls.Add(Me.PictureBox2)
        Me.SecPANEL1.Controls.Add(Me.Label4)
        Me.SecPANEL1.Controls.Add(Me.txtDIAS_CONTAS)
        Me.SecPANEL1.Controls.Add(Me.chkAVISAR_CONTAS)
        Me.SecPANEL1.Controls.Add(Me.Label3)
        Me.SecPANEL1.Controls.Add(Me.Label2)
        Me.SecPANEL1.Controls.Add(Me.txtDIAS_ANIVER)
        Me.SecPANEL1.Controls.Add(Me.chkAVISAR_ANIVER)
        Me.SecPANEL1.Location = New System.Drawing.Point(12, 55)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(552, 144)
        Me.SecPANEL1.TabIndex = 4
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Image = My.Resources.Resources.iAVISO_AGENDA_P1
        Me.PictureBox4.Location = New System.Drawing.Point(18, 112)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 13
        Me.PictureBox4.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(302, 115)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "dias de antecedência"
        '
        'txtDIAS_AGENDA
        '
        Me.txtDIAS_AGENDA.Enabled = False
        Me.txtDIAS_AGENDA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIAS_AGENDA.Location = New System.Drawing.Point(256, 107)
        Me.txtDIAS_AGENDA.MaxLength = 2
        Me.txtDIAS_AGENDA.Name = "txtDIAS_AGENDA"
        Me.txtDIAS_AGENDA.Size = New System.Drawing.Size(40, 21)
        Me.txtDIAS_AGENDA.TabIndex = 11
        '
        'chkAVISAR_AGENDA
        '
        Me.chkAVISAR_AGENDA.AutoSize = True
        Me.chkAVISAR_AGENDA.Location = New System.Drawing.Point(45, 113)
        Me.chkAVISAR_AGENDA.Name = "chkAVISAR_AGENDA"
        Me.chkAVISAR_AGENDA.Size = New System.Drawing.Size(205, 17)
        Me.chkAVISAR_AGENDA.TabIndex = 10
        Me.chkAVISAR_AGENDA.Text = "Avisar eventos agendados com"
        Me.chkAVISAR_AGENDA.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = My.Resources.Resources.iAVISO_ATRASO_P
        Me.PictureBox3.Location = New System.Drawing.Point(18, 81)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 9
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.iAVISO_ANIVER_P
        Me.PictureBox2.Location = New System.Drawing.Point(18, 50)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 8
        Me.PictureBox2.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(420, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "dias"
        '
        'txtDIAS_CONTAS
        '
        Me.txtDIAS_CONTAS.Enabled = False
        Me.txtDIAS_CONTAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIAS_CONTAS.Location = New System.Drawing.Point(374, 76)
        Me.txtDIAS_CONTAS.MaxLength = 2
        Me.txtDIAS_CONTAS.Name = "txtDIAS_CONTAS"
        Me.txtDIAS_CONTAS.Size = New System.Drawing.Size(40, 21)
        Me.txtDIAS_CONTAS.TabIndex = 6
        '
        'chkAVISAR_CONTAS
        '
        Me.chkAVISAR_CONTAS.AutoSize = True
        Me.chkAVISAR_CONTAS.Location = New System.Drawing.Point(45, 82)
        Me.chkAVISAR_CONTAS.Name = "chkAVISAR_CONTAS"
        Me.chkAVISAR_CONTAS.Size = New System.Drawing.Size(323, 17)
        Me.chkAVISAR_CONTAS.TabIndex = 5
        Me.chkAVISAR_CONTAS.Text = "Avisar quando houver contas com atraso superior a"
        Me.chkAVISAR_CONTAS.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(207, 18)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Configurações de Avisos"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(351, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "dias de antecedência"
        '
        'txtDIAS_ANIVER
        '
        Me.txtDIAS_ANIVER.Enabled = False
        Me.txtDIAS_ANIVER.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIAS_ANIVER.Location = New System.Drawing.Point(305, 47)
        Me.txtDIAS_ANIVER.MaxLength = 2
        Me.txtDIAS_ANIVER.Name = "txtDIAS_ANIVER"
        Me.txtDIAS_ANIVER.Size = New System.Drawing.Size(40, 21)
        Me.txtDIAS_ANIVER.TabIndex = 1
        '
        'chkAVISAR_ANIVER
        '
        Me.chkAVISAR_ANIVER.AutoSize = True
        Me.chkAVISAR_ANIVER.Location = New System.Drawing.Point(45, 51)
        Me.chkAVISAR_ANIVER.Name = "chkAVISAR_ANIVER"
        Me.chkAVISAR_ANIVER.Size = New System.Drawing.Size(254, 17)
        Me.chkAVISAR_ANIVER.TabIndex = 0
        Me.chkAVISAR_ANIVER.Text = "Avisar quando houver aniversários com"
        Me.chkAVISAR_ANIVER.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Location = New System.Drawing.Point(12, 205)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 5
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Location = New System.Drawing.Point(102, 205)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 6
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'frmCONFIG_AVISOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(576, 237)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmCONFIG_AVISOS"
        Me.Text = "Avisos do Sistema"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDIAS_ANIVER As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkAVISAR_ANIVER As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDIAS_CONTAS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkAVISAR_CONTAS As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDIAS_AGENDA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkAVISAR_AGENDA As System.Windows.Forms.CheckBox
End Class
