<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSOBRE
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
        Me.imgLOGO = New System.Windows.Forms.PictureBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.lblVERSAO = New System.Windows.Forms.Label
        Me.lblDESENVOLVIDO_POR = New System.Windows.Forms.Label
        Me.lblGALNELIA = New System.Windows.Forms.Label
        Me.lblLINK_SITE = New System.Windows.Forms.LinkLabel
        Me.lblSEU_CANAL = New System.Windows.Forms.Label
        Me.lblSUPORTE_NOME = New System.Windows.Forms.Label
        Me.lblSUPORTE_EMAIL = New System.Windows.Forms.LinkLabel
        Me.lblSUPORTE_ENDERECO = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ApplicationTitle = New System.Windows.Forms.Label
        Me.lblSUPORTE_ENDERECO2 = New System.Windows.Forms.Label
        Me.lblSUPORTE_TELEFONE = New System.Windows.Forms.Label
        CType(Me.imgLOGO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgLOGO
        '
        Me.imgLOGO.BackColor = System.Drawing.Color.Transparent
        Me.imgLOGO.Image = My.Resources.Resources.imgICONE
        Me.imgLOGO.Location = New System.Drawing.Point(170, 12)
        Me.imgLOGO.Name = "imgLOGO"
        Me.imgLOGO.Size = New System.Drawing.Size(48, 48)
        Me.imgLOGO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgLOGO.TabIndex = 19
        Me.imgLOGO.TabStop = False
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(167, 67)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(210, 13)
        Me.Label57.TabIndex = 28
        Me.Label57.Text = "Controle total de sua academia"
        '
        'lblVERSAO
        '
        Me.lblVERSAO.AutoSize = True
        Me.lblVERSAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVERSAO.Location = New System.Drawing.Point(167, 82)
        Me.lblVERSAO.Name = "lblVERSAO"
        Me.lblVERSAO.Size = New System.Drawing.Size(136, 13)
        Me.lblVERSAO.TabIndex = 29
        Me.lblVERSAO.Text = "#Versão: {0}.{1}.{2}"
        '
        'lblDESENVOLVIDO_POR
        '
        Me.lblDESENVOLVIDO_POR.AutoSize = True
        Me.lblDESENVOLVIDO_POR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDESENVOLVIDO_POR.Location = New System.Drawing.Point(167, 212)
        Me.lblDESENVOLVIDO_POR.Name = "lblDESENVOLVIDO_POR"
        Me.lblDESENVOLVIDO_POR.Size = New System.Drawing.Size(107, 13)
        Me.lblDESENVOLVIDO_POR.TabIndex = 30
        Me.lblDESENVOLVIDO_POR.Text = "Desenvolvido por"
        '
        'lblGALNELIA
        '
        Me.lblGALNELIA.AutoSize = True
        Me.lblGALNELIA.BackColor = System.Drawing.Color.Transparent
        Me.lblGALNELIA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGALNELIA.Location = New System.Drawing.Point(167, 225)
        Me.lblGALNELIA.Name = "lblGALNELIA"
        Me.lblGALNELIA.Size = New System.Drawing.Size(144, 13)
        Me.lblGALNELIA.TabIndex = 31
        Me.lblGALNELIA.Text = "#Galnelia Softwares"
        '
        'lblLINK_SITE
        '
        Me.lblLINK_SITE.AutoSize = True
        Me.lblLINK_SITE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLINK_SITE.Location = New System.Drawing.Point(167, 238)
        Me.lblLINK_SITE.Name = "lblLINK_SITE"
        Me.lblLINK_SITE.Size = New System.Drawing.Size(141, 13)
        Me.lblLINK_SITE.TabIndex = 127
        Me.lblLINK_SITE.TabStop = True
        Me.lblLINK_SITE.Text = "#www.fornecedor.example"
        '
        'lblSEU_CANAL
        '
        Me.lblSEU_CANAL.AutoSize = True
        Me.lblSEU_CANAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSEU_CANAL.Location = New System.Drawing.Point(167, 111)
        Me.lblSEU_CANAL.Name = "lblSEU_CANAL"
        Me.lblSEU_CANAL.Size = New System.Drawing.Size(156, 13)
        Me.lblSEU_CANAL.TabIndex = 130
        Me.lblSEU_CANAL.Text = "Seu canal de atendimento"
        '
        'lblSUPORTE_NOME
        '
        Me.lblSUPORTE_NOME.AutoSize = True
        Me.lblSUPORTE_NOME.BackColor = System.Drawing.Color.Transparent
        Me.lblSUPORTE_NOME.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSUPORTE_NOME.Location = New System.Drawing.Point(167, 124)
        Me.lblSUPORTE_NOME.Name = "lblSUPORTE_NOME"
        Me.lblSUPORTE_NOME.Size = New System.Drawing.Size(154, 13)
        Me.lblSUPORTE_NOME.TabIndex = 131
        Me.lblSUPORTE_NOME.Text = "#<NOME DO SUPORTE>"
        '
        'lblSUPORTE_EMAIL
        '
        Me.lblSUPORTE_EMAIL.AutoSize = True
        Me.lblSUPORTE_EMAIL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSUPORTE_EMAIL.Location = New System.Drawing.Point(167, 137)
        Me.lblSUPORTE_EMAIL.Name = "lblSUPORTE_EMAIL"
        Me.lblSUPORTE_EMAIL.Size = New System.Drawing.Size(65, 13)
        Me.lblSUPORTE_EMAIL.TabIndex = 132
        Me.lblSUPORTE_EMAIL.TabStop = True
        Me.lblSUPORTE_EMAIL.Text = "#<email>"
        '
        'lblSUPORTE_ENDERECO
        '
        Me.lblSUPORTE_ENDERECO.AutoSize = True
        Me.lblSUPORTE_ENDERECO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSUPORTE_ENDERECO.Location = New System.Drawing.Point(167, 150)
        Me.lblSUPORTE_ENDERECO.Name = "lblSUPORTE_ENDERECO"
        Me.lblSUPORTE_ENDERECO.Size = New System.Drawing.Size(87, 13)
        Me.lblSUPORTE_ENDERECO.TabIndex = 133
        Me.lblSUPORTE_ENDERECO.Text = "#<endereço>"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(226, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(159, 23)
        Me.Label7.TabIndex = 135
        Me.Label7.Text = "Galnelia"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ApplicationTitle
        '
        Me.ApplicationTitle.BackColor = System.Drawing.Color.Transparent
        Me.ApplicationTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplicationTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ApplicationTitle.Location = New System.Drawing.Point(226, 7)
        Me.ApplicationTitle.Name = "ApplicationTitle"
        Me.ApplicationTitle.Size = New System.Drawing.Size(185, 46)
        Me.ApplicationTitle.TabIndex = 134
        Me.ApplicationTitle.Text = "Academia.Net"
        Me.ApplicationTitle.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblSUPORTE_ENDERECO2
        '
        Me.lblSUPORTE_ENDERECO2.AutoSize = True
        Me.lblSUPORTE_ENDERECO2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSUPORTE_ENDERECO2.Location = New System.Drawing.Point(167, 163)
        Me.lblSUPORTE_ENDERECO2.Name = "lblSUPORTE_ENDERECO2"
        Me.lblSUPORTE_ENDERECO2.Size = New System.Drawing.Size(94, 13)
        Me.lblSUPORTE_ENDERECO2.TabIndex = 136
        Me.lblSUPORTE_ENDERECO2.Text = "#<endereço2>"
        '
        'lblSUPORTE_TELEFONE
        '
        Me.lblSUPORTE_TELEFONE.AutoSize = True
        Me.lblSUPORTE_TELEFONE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSUPORTE_TELEFONE.Location = New System.Drawing.Point(167, 176)
        Me.lblSUPORTE_TELEFONE.Name = "lblSUPORTE_TELEFONE"
        Me.lblSUPORTE_TELEFONE.Size = New System.Drawing.Size(80, 13)
        Me.lblSUPORTE_TELEFONE.TabIndex = 137
        Me.lblSUPORTE_TELEFONE.Text = "#<telefone>"
        '
        'frmSOBRE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.imgLOGIN
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(499, 258)
        Me.Controls.Add(Me.lblSUPORTE_TELEFONE)
        Me.Controls.Add(Me.lblSUPORTE_ENDERECO2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ApplicationTitle)
        Me.Controls.Add(Me.lblSUPORTE_ENDERECO)
        Me.Controls.Add(Me.lblSUPORTE_EMAIL)
        Me.Controls.Add(Me.lblSUPORTE_NOME)
        Me.Controls.Add(Me.lblSEU_CANAL)
        Me.Controls.Add(Me.lblLINK_SITE)
        Me.Controls.Add(Me.lblGALNELIA)
        Me.Controls.Add(Me.lblDESENVOLVIDO_POR)
        Me.Controls.Add(Me.lblVERSAO)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.imgLOGO)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSOBRE"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sobre..."
        CType(Me.imgLOGO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents imgLOGO As System.Windows.Forms.PictureBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents lblVERSAO As System.Windows.Forms.Label
    Friend WithEvents lblDESENVOLVIDO_POR As System.Windows.Forms.Label
    Friend WithEvents lblGALNELIA As System.Windows.Forms.Label
    Friend WithEvents lblLINK_SITE As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSEU_CANAL As System.Windows.Forms.Label
    Friend WithEvents lblSUPORTE_NOME As System.Windows.Forms.Label
    Friend WithEvents lblSUPORTE_EMAIL As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSUPORTE_ENDERECO As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ApplicationTitle As System.Windows.Forms.Label
    Friend WithEvents lblSUPORTE_ENDERECO2 As System.Windows.Forms.Label
    Friend WithEvents lblSUPORTE_TELEFONE As System.Windows.Forms.Label
End Class
