<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPRODUTOS_DADOS
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPRODUTOS_DADOS))
        Me.lblSTATUS = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCODIGO = New Galnelia.ControlsNet.secTEXT
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDESCRICAO = New Galnelia.ControlsNet.secTEXT
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboTIPO_PRODUTO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtVALOR = New Galnelia.ControlsNet.secTEXT
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtESTOQUE_ATUAL = New Galnelia.ControlsNet.secTEXT
        Me.lnkESTOQUE = New System.Windows.Forms.LinkLabel
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtESTOQUE_MINIMO = New Galnelia.ControlsNet.secTEXT
        Me.chkBLOQUEAR_ACESSO = New System.Windows.Forms.CheckBox
        Me.txtBLOQUEAR_TOLERANCIA = New Galnelia.ControlsNet.secTEXT
        Me.lblDIAS = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.Location = New System.Drawing.Point(140, 31)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(89, 13)
        Me.lblSTATUS.TabIndex = 2
        Me.lblSTATUS.Text = "Incluir - Editar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Produtos |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iPRODUTOS
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(110, 320)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 12
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(20, 320)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 11
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lblDIAS)
        Me.Panel1.Controls.Add(Me.txtBLOQUEAR_TOLERANCIA)
        Me.Panel1.Controls.Add(Me.chkBLOQUEAR_ACESSO)
        Me.Panel1.Controls.Add(Me.txtESTOQUE_MINIMO)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.lnkESTOQUE)
        Me.Panel1.Controls.Add(Me.txtESTOQUE_ATUAL)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtVALOR)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.cboTIPO_PRODUTO)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtDESCRICAO)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtCODIGO)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(696, 250)
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 18)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Dados de Identificação"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 104
        Me.Label3.Text = "Código"
        '
        'txtCODIGO
        '
        Me.txtCODIGO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCODIGO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCODIGO.MaxLength = 20
        Me.txtCODIGO.Location = New System.Drawing.Point(160, 54)
        Me.txtCODIGO.Name = "txtCODIGO"
        Me.txtCODIGO.Size = New System.Drawing.Size(120, 21)
        Me.txtCODIGO.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 105
        Me.Label4.Text = "Descrição"
        '
        'txtDESCRICAO
        '
        Me.txtDESCRICAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDESCRICAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDESCRICAO.MaxLength = 50
        Me.txtDESCRICAO.Location = New System.Drawing.Point(160, 81)
        Me.txtDESCRICAO.Name = "txtDESCRICAO"
        Me.txtDESCRICAO.Size = New System.Drawing.Size(295, 21)
        Me.txtDESCRICAO.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 111)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 13)
        Me.Label5.TabIndex = 106
        Me.Label5.Text = "Tipo de produto"
        '
        'cboTIPO_PRODUTO
        '
        Me.cboTIPO_PRODUTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTIPO_PRODUTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_PRODUTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_PRODUTO.FormattingEnabled = True
        Me.cboTIPO_PRODUTO.Location = New System.Drawing.Point(160, 108)
        Me.cboTIPO_PRODUTO.Name = "cboTIPO_PRODUTO"
        Me.cboTIPO_PRODUTO.Size = New System.Drawing.Size(295, 21)
        Me.cboTIPO_PRODUTO.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 138)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(98, 13)
        Me.Label6.TabIndex = 107
        Me.Label6.Text = "Valor de venda"
        '
        'txtVALOR
        '
        Me.txtVALOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVALOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtVALOR.MaxLength = 12
        Me.txtVALOR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVALOR.Location = New System.Drawing.Point(160, 135)
        Me.txtVALOR.Name = "txtVALOR"
        Me.txtVALOR.Size = New System.Drawing.Size(100, 21)
        Me.txtVALOR.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 165)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 13)
        Me.Label7.TabIndex = 108
        Me.Label7.Text = "Estoque atual"
        '
        'txtESTOQUE_ATUAL
        '
        Me.txtESTOQUE_ATUAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtESTOQUE_ATUAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtESTOQUE_ATUAL.MaxLength = 12
        Me.txtESTOQUE_ATUAL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtESTOQUE_ATUAL.Location = New System.Drawing.Point(160, 162)
        Me.txtESTOQUE_ATUAL.Name = "txtESTOQUE_ATUAL"
        Me.txtESTOQUE_ATUAL.Size = New System.Drawing.Size(100, 21)
        Me.txtESTOQUE_ATUAL.TabIndex = 4
        '
        'lnkESTOQUE
        '
        Me.lnkESTOQUE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkESTOQUE.AutoSize = True
        Me.lnkESTOQUE.Text = "Controle de estoque"
        Me.lnkESTOQUE.LinkColor = System.Drawing.Color.Navy
        Me.lnkESTOQUE.Location = New System.Drawing.Point(275, 165)
        Me.lnkESTOQUE.Name = "lnkESTOQUE"
        Me.lnkESTOQUE.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 192)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 13)
        Me.Label8.TabIndex = 109
        Me.Label8.Text = "Estoque mínimo"
        '
        'txtESTOQUE_MINIMO
        '
        Me.txtESTOQUE_MINIMO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtESTOQUE_MINIMO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtESTOQUE_MINIMO.MaxLength = 12
        Me.txtESTOQUE_MINIMO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtESTOQUE_MINIMO.Location = New System.Drawing.Point(160, 189)
        Me.txtESTOQUE_MINIMO.Name = "txtESTOQUE_MINIMO"
        Me.txtESTOQUE_MINIMO.Size = New System.Drawing.Size(100, 21)
        Me.txtESTOQUE_MINIMO.TabIndex = 6
        '
        'chkBLOQUEAR_ACESSO
        '
        Me.chkBLOQUEAR_ACESSO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBLOQUEAR_ACESSO.AutoSize = True
        Me.chkBLOQUEAR_ACESSO.Text = "Bloquear acesso com contas em atraso após"
        Me.chkBLOQUEAR_ACESSO.UseVisualStyleBackColor = True
        Me.chkBLOQUEAR_ACESSO.Location = New System.Drawing.Point(16, 220)
        Me.chkBLOQUEAR_ACESSO.Name = "chkBLOQUEAR_ACESSO"
        Me.chkBLOQUEAR_ACESSO.TabIndex = 7
        '
        'txtBLOQUEAR_TOLERANCIA
        '
        Me.txtBLOQUEAR_TOLERANCIA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBLOQUEAR_TOLERANCIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtBLOQUEAR_TOLERANCIA.MaxLength = 3
        Me.txtBLOQUEAR_TOLERANCIA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBLOQUEAR_TOLERANCIA.Location = New System.Drawing.Point(320, 217)
        Me.txtBLOQUEAR_TOLERANCIA.Name = "txtBLOQUEAR_TOLERANCIA"
        Me.txtBLOQUEAR_TOLERANCIA.Size = New System.Drawing.Size(40, 21)
        Me.txtBLOQUEAR_TOLERANCIA.TabIndex = 8
        '
        'lblDIAS
        '
        Me.lblDIAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDIAS.AutoSize = True
        Me.lblDIAS.Text = "dias"
        Me.lblDIAS.Location = New System.Drawing.Point(366, 220)
        Me.lblDIAS.Name = "lblDIAS"
        Me.lblDIAS.TabIndex = 9
        '
        'frmPRODUTOS_DADOS
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(720, 354)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmPRODUTOS_DADOS"
        Me.Text = "Cadastro de"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Panel1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCODIGO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDESCRICAO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_PRODUTO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtVALOR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtESTOQUE_ATUAL As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lnkESTOQUE As System.Windows.Forms.LinkLabel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtESTOQUE_MINIMO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkBLOQUEAR_ACESSO As System.Windows.Forms.CheckBox
    Friend WithEvents txtBLOQUEAR_TOLERANCIA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lblDIAS As System.Windows.Forms.Label
End Class
