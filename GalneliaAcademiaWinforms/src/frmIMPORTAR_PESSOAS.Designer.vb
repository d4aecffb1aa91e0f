<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIMPORTAR_PESSOAS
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIMPORTAR_PESSOAS))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtARQUIVO = New Galnelia.ControlsNet.secTEXT
        Me.btnSEL_ARQUIVO = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONFIGURAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnAGENDAR = New Galnelia.ControlsNet.secBOTAO
        Me.prbPROGRESSO = New System.Windows.Forms.ProgressBar
        Me.lblPROGRESSO = New System.Windows.Forms.Label
        Me.btnIMPORTAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iPESSOAS
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Importação de Pessoas"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtARQUIVO)
        Me.Panel1.Controls.Add(Me.btnSEL_ARQUIVO)
        Me.Panel1.Controls.Add(Me.btnCONFIGURAR)
        Me.Panel1.Controls.Add(Me.btnAGENDAR)
        Me.Panel1.Controls.Add(Me.prbPROGRESSO)
        Me.Panel1.Controls.Add(Me.lblPROGRESSO)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(12, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(496, 130)
        Me.Panel1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Arquivo"
        '
        'txtARQUIVO
        '
        Me.txtARQUIVO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtARQUIVO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtARQUIVO.Location = New System.Drawing.Point(13, 30)
        Me.txtARQUIVO.Name = "txtARQUIVO"
        Me.txtARQUIVO.Size = New System.Drawing.Size(430, 20)
        Me.txtARQUIVO.TabIndex = 4
        '
        'btnSEL_ARQUIVO
        '
        Me.btnSEL_ARQUIVO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSEL_ARQUIVO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnSEL_ARQUIVO.Location = New System.Drawing.Point(449, 30)
        Me.btnSEL_ARQUIVO.Name = "btnSEL_ARQUIVO"
        Me.btnSEL_ARQUIVO.Size = New System.Drawing.Size(30, 20)
        Me.btnSEL_ARQUIVO.TabIndex = 5
        Me.btnSEL_ARQUIVO.Text = "..."
        Me.btnSEL_ARQUIVO.UseVisualStyleBackColor = True
        '
        'btnCONFIGURAR
        '
        Me.btnCONFIGURAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONFIGURAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCONFIGURAR.Location = New System.Drawing.Point(13, 58)
        Me.btnCONFIGURAR.Name = "btnCONFIGURAR"
        Me.btnCONFIGURAR.Size = New System.Drawing.Size(150, 20)
        Me.btnCONFIGURAR.TabIndex = 6
        Me.btnCONFIGURAR.Text = "Configurar layout"
        Me.btnCONFIGURAR.UseVisualStyleBackColor = True
        '
        'btnAGENDAR
        '
        Me.btnAGENDAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAGENDAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnAGENDAR.Location = New System.Drawing.Point(170, 58)
        Me.btnAGENDAR.Name = "btnAGENDAR"
        Me.btnAGENDAR.Size = New System.Drawing.Size(150, 20)
        Me.btnAGENDAR.TabIndex = 7
        Me.btnAGENDAR.Text = "Agendar"
        Me.btnAGENDAR.UseVisualStyleBackColor = True
        '
        'prbPROGRESSO
        '
        Me.prbPROGRESSO.Location = New System.Drawing.Point(13, 88)
        Me.prbPROGRESSO.Name = "prbPROGRESSO"
        Me.prbPROGRESSO.Size = New System.Drawing.Size(466, 15)
        Me.prbPROGRESSO.TabIndex = 8
        '
        'lblPROGRESSO
        '
        Me.lblPROGRESSO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPROGRESSO.AutoSize = False
        Me.lblPROGRESSO.Location = New System.Drawing.Point(13, 108)
        Me.lblPROGRESSO.Name = "lblPROGRESSO"
        Me.lblPROGRESSO.Size = New System.Drawing.Size(466, 16)
        Me.lblPROGRESSO.TabIndex = 9
        Me.lblPROGRESSO.Text = ""
        '
        'btnIMPORTAR
        '
        Me.btnIMPORTAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIMPORTAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnIMPORTAR.Location = New System.Drawing.Point(20, 200)
        Me.btnIMPORTAR.Name = "btnIMPORTAR"
        Me.btnIMPORTAR.Size = New System.Drawing.Size(84, 20)
        Me.btnIMPORTAR.TabIndex = 10
        Me.btnIMPORTAR.Text = "Importar"
        Me.btnIMPORTAR.UseVisualStyleBackColor = True
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCANCELAR.Location = New System.Drawing.Point(110, 200)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 11
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnFECHAR.Location = New System.Drawing.Point(200, 200)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnFECHAR.TabIndex = 12
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'frmIMPORTAR_PESSOAS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(520, 235)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnIMPORTAR)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmIMPORTAR_PESSOAS"
        Me.Text = "Importação de Pessoas"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtARQUIVO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents btnSEL_ARQUIVO As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONFIGURAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnAGENDAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents prbPROGRESSO As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPROGRESSO As System.Windows.Forms.Label
    Friend WithEvents btnIMPORTAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
End Class
