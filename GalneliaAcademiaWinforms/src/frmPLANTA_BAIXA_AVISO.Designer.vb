<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPLANTA_BAIXA_AVISO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPLANTA_BAIXA_AVISO))
        Me.cmdFECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblORIGEM = New System.Windows.Forms.Label
        Me.txtAVISO = New System.Windows.Forms.TextBox
        Me.lnkVER_CAMERA = New System.Windows.Forms.LinkLabel
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdFECHAR
        '
        Me.cmdFECHAR.Location = New System.Drawing.Point(259, 243)
        Me.cmdFECHAR.Name = "cmdFECHAR"
        Me.cmdFECHAR.Size = New System.Drawing.Size(80, 20)
        Me.cmdFECHAR.TabIndex = 3
        Me.cmdFECHAR.Text = "Fechar"
        Me.cmdFECHAR.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 18)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Aviso |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iPLANTA_AVISO
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'lblORIGEM
        '
        Me.lblORIGEM.AutoSize = True
        Me.lblORIGEM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblORIGEM.Location = New System.Drawing.Point(122, 31)
        Me.lblORIGEM.Name = "lblORIGEM"
        Me.lblORIGEM.Size = New System.Drawing.Size(14, 13)
        Me.lblORIGEM.TabIndex = 6
        Me.lblORIGEM.Text = "_"
        '
        'txtAVISO
        '
        Me.txtAVISO.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAVISO.Location = New System.Drawing.Point(12, 61)
        Me.txtAVISO.Multiline = True
        Me.txtAVISO.Name = "txtAVISO"
        Me.txtAVISO.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAVISO.Size = New System.Drawing.Size(327, 166)
        Me.txtAVISO.TabIndex = 7
        '
        'lnkVER_CAMERA
        '
        Me.lnkVER_CAMERA.AutoSize = True
        Me.lnkVER_CAMERA.Location = New System.Drawing.Point(12, 245)
        Me.lnkVER_CAMERA.Name = "lnkVER_CAMERA"
        Me.lnkVER_CAMERA.Size = New System.Drawing.Size(134, 13)
        Me.lnkVER_CAMERA.TabIndex = 8
        Me.lnkVER_CAMERA.TabStop = True
        Me.lnkVER_CAMERA.Text = "Ver câmera associada"
        '
        'frmPLANTA_BAIXA_AVISO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(351, 276)
        Me.Controls.Add(Me.lnkVER_CAMERA)
        Me.Controls.Add(Me.txtAVISO)
        Me.Controls.Add(Me.lblORIGEM)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cmdFECHAR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPLANTA_BAIXA_AVISO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Planta Baixa - Aviso"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblORIGEM As System.Windows.Forms.Label
    Friend WithEvents txtAVISO As System.Windows.Forms.TextBox
    Friend WithEvents lnkVER_CAMERA As System.Windows.Forms.LinkLabel
End Class
