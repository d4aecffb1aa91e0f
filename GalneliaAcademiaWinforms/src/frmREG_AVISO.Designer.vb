<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmREG_AVISO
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
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmREG_AVISO))
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblACESSO = New System.Windows.Forms.Label
        Me.prgACESSOS = New System.Windows.Forms.ProgressBar
        Me.lblREGISTRAR = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Location = New System.Drawing.Point(288, 213)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(80, 20)
        Me.btnFECHAR.TabIndex = 3
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(323, 18)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Seu sistema ainda não está registrado"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iREGISTRO
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(9, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(364, 42)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Mesmo assim, você terá acesso a maioria das funções do sistema e seus dados serão " & _
            "mantidos após o registro."
        '
        'lblACESSO
        '
        Me.lblACESSO.AutoSize = True
        Me.lblACESSO.Location = New System.Drawing.Point(8, 95)
        Me.lblACESSO.Name = "lblACESSO"
        Me.lblACESSO.Size = New System.Drawing.Size(99, 13)
        Me.lblACESSO.TabIndex = 7
        Me.lblACESSO.Text = "0 de 40 acessos"
        '
        'prgACESSOS
        '
        Me.prgACESSOS.Location = New System.Drawing.Point(12, 111)
        Me.prgACESSOS.Name = "prgACESSOS"
        Me.prgACESSOS.Size = New System.Drawing.Size(356, 26)
        Me.prgACESSOS.TabIndex = 8
        '
        'lblREGISTRAR
        '
        Me.lblREGISTRAR.AutoSize = True
        Me.lblREGISTRAR.Location = New System.Drawing.Point(40, 182)
        Me.lblREGISTRAR.Name = "lblREGISTRAR"
        Me.lblREGISTRAR.Size = New System.Drawing.Size(173, 13)
        Me.lblREGISTRAR.TabIndex = 9
        Me.lblREGISTRAR.TabStop = True
        Me.lblREGISTRAR.Text = "Registrar meu sistema agora"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(9, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(364, 29)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Clique em Fechar para continuar, ou escolha uma das opções abaixo:"
        '
        'frmREG_AVISO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(380, 244)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblREGISTRAR)
        Me.Controls.Add(Me.prgACESSOS)
        Me.Controls.Add(Me.lblACESSO)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmREG_AVISO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema NÃO REGISTRADO"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblACESSO As System.Windows.Forms.Label
    Friend WithEvents prgACESSOS As System.Windows.Forms.ProgressBar
    Friend WithEvents lblREGISTRAR As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
