<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmASSISTENTE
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmASSISTENTE))
        Me.pnlCONFIG = New Galnelia.ControlsNet.secPANEL()
        Me.pnlSQLCE = New Galnelia.ControlsNet.secPANEL()
        Me.lblINFO_CE = New System.Windows.Forms.Label()
        Me.btnPROCURAR_BANCO = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.lblNOME_BANCO = New System.Windows.Forms.Label()
        Me.txtNOME_BANCO = New Galnelia.ControlsNet.secTEXT()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSENHA = New Galnelia.ControlsNet.secTEXT()
        Me.txtUSUARIO = New Galnelia.ControlsNet.secTEXT()
        Me.cboAUTENTICACAO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.lblAUTENTICACAO = New System.Windows.Forms.Label()
        Me.btnLISTA_DB = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.txtSERVIDOR = New Galnelia.ControlsNet.secTEXT()
        Me.lblSERVIDOR = New System.Windows.Forms.Label()
        Me.cboTIPO_DB = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.pnlESCOLHA = New Galnelia.ControlsNet.secPANEL()
        Me.rdbUTILIZAR = New System.Windows.Forms.RadioButton()
        Me.rdbCRIAR = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnINICIAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnANTERIOR = New Galnelia.ControlsNet.secBOTAO()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlCONFIG.SuspendLayout()
        Me.pnlSQLCE.SuspendLayout()
        Me.pnlESCOLHA.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlCONFIG
        '
        Me.pnlCONFIG.BackColor = System.Drawing.Color.White
        Me.pnlCONFIG.Controls.Add(Me.pnlSQLCE)
        Me.pnlCONFIG.Controls.Add(Me.btnPROCURAR_BANCO)
        Me.pnlCONFIG.Controls.Add(Me.lblNOME_BANCO)
        Me.pnlCONFIG.Controls.Add(Me.txtNOME_BANCO)
        Me.pnlCONFIG.Controls.Add(Me.Label6)
        Me.pnlCONFIG.Controls.Add(Me.Label5)
        Me.pnlCONFIG.Controls.Add(Me.txtSENHA)
        Me.pnlCONFIG.Controls.Add(Me.txtUSUARIO)
        Me.pnlCONFIG.Controls.Add(Me.cboAUTENTICACAO)
        Me.pnlCONFIG.Controls.Add(Me.lblAUTENTICACAO)
        Me.pnlCONFIG.Controls.Add(Me.btnLISTA_DB)
        Me.pnlCONFIG.Controls.Add(Me.txtSERVIDOR)
        Me.pnlCONFIG.Controls.Add(Me.lblSERVIDOR)
        Me.pnlCONFIG.Controls.Add(Me.cboTIPO_DB)
        Me.pnlCONFIG.Controls.Add(Me.Label2)
        Me.pnlCONFIG.Location = New System.Drawing.Point(592, 12)
        Me.pnlCONFIG.Name = "pnlCONFIG"
        Me.pnlCONFIG.Size = New System.Drawing.Size(558, 242)
        Me.pnlCONFIG.TabIndex = 9
        Me.pnlCONFIG.Visible = False
        '
        'pnlSQLCE
        '
        Me.pnlSQLCE.BackColor = System.Drawing.SystemColors.Info
        Me.pnlSQLCE.Controls.Add(Me.lblINFO_CE)
        Me.pnlSQLCE.Location = New System.Drawing.Point(173, 187)
        Me.pnlSQLCE.Name = "pnlSQLCE"
        Me.pnlSQLCE.Size = New System.Drawing.Size(357, 47)
        Me.pnlSQLCE.TabIndex = 132
        Me.pnlSQLCE.Visible = False
        '
        'lblINFO_CE
        '
        Me.lblINFO_CE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblINFO_CE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblINFO_CE.Location = New System.Drawing.Point(3, 3)
        Me.lblINFO_CE.Name = "lblINFO_CE"
        Me.lblINFO_CE.Size = New System.Drawing.Size(350, 34)
        Me.lblINFO_CE.TabIndex = 83
        Me.lblINFO_CE.Text = "Utilizando o banco de dados SQL Server Compact Edition não será possível utilizar " & _
            "o sistema em rede."
        '
        'btnPROCURAR_BANCO
        '
        Me.btnPROCURAR_BANCO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPROCURAR_BANCO.FlatAppearance.BorderSize = 0
        Me.btnPROCURAR_BANCO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnPROCURAR_BANCO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPROCURAR_BANCO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPROCURAR_BANCO.Image = CType(resources.GetObject("btnPROCURAR_BANCO.Image"), System.Drawing.Image)
        Me.btnPROCURAR_BANCO.Location = New System.Drawing.Point(509, 160)
        Me.btnPROCURAR_BANCO.Name = "btnPROCURAR_BANCO"
        Me.btnPROCURAR_BANCO.Size = New System.Drawing.Size(21, 21)
        Me.btnPROCURAR_BANCO.TabIndex = 18
        Me.btnPROCURAR_BANCO.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnPROCURAR_BANCO, "Procurar arquivo do banco de dados")
        Me.btnPROCURAR_BANCO.UseVisualStyleBackColor = True
        Me.btnPROCURAR_BANCO.Visible = False
        '
        'lblNOME_BANCO
        '
        Me.lblNOME_BANCO.AutoSize = True
        Me.lblNOME_BANCO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNOME_BANCO.Location = New System.Drawing.Point(12, 168)
        Me.lblNOME_BANCO.Name = "lblNOME_BANCO"
        Me.lblNOME_BANCO.Size = New System.Drawing.Size(96, 13)
        Me.lblNOME_BANCO.TabIndex = 17
        Me.lblNOME_BANCO.Text = "Nome do banco"
        '
        'txtNOME_BANCO
        '
        Me.txtNOME_BANCO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME_BANCO.Location = New System.Drawing.Point(173, 160)
        Me.txtNOME_BANCO.Name = "txtNOME_BANCO"
        Me.txtNOME_BANCO.Size = New System.Drawing.Size(138, 21)
        Me.txtNOME_BANCO.TabIndex = 5
        Me.txtNOME_BANCO.WordWrap = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 141)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Senha"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 114)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Usuário"
        '
        'txtSENHA
        '
        Me.txtSENHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSENHA.Location = New System.Drawing.Point(173, 133)
        Me.txtSENHA.Name = "txtSENHA"
        Me.txtSENHA.Size = New System.Drawing.Size(138, 21)
        Me.txtSENHA.TabIndex = 4
        Me.txtSENHA.UseSystemPasswordChar = True
        '
        'txtUSUARIO
        '
        Me.txtUSUARIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtUSUARIO.Location = New System.Drawing.Point(173, 106)
        Me.txtUSUARIO.Name = "txtUSUARIO"
        Me.txtUSUARIO.Size = New System.Drawing.Size(138, 21)
        Me.txtUSUARIO.TabIndex = 3
        '
        'cboAUTENTICACAO
        '
        Me.cboAUTENTICACAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAUTENTICACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboAUTENTICACAO.FormattingEnabled = True
        Me.cboAUTENTICACAO.Location = New System.Drawing.Point(173, 79)
        Me.cboAUTENTICACAO.Name = "cboAUTENTICACAO"
        Me.cboAUTENTICACAO.Size = New System.Drawing.Size(216, 21)
        Me.cboAUTENTICACAO.TabIndex = 2
        '
        'lblAUTENTICACAO
        '
        Me.lblAUTENTICACAO.AutoSize = True
        Me.lblAUTENTICACAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAUTENTICACAO.Location = New System.Drawing.Point(12, 87)
        Me.lblAUTENTICACAO.Name = "lblAUTENTICACAO"
        Me.lblAUTENTICACAO.Size = New System.Drawing.Size(80, 13)
        Me.lblAUTENTICACAO.TabIndex = 10
        Me.lblAUTENTICACAO.Text = "Autenticação"
        '
        'btnLISTA_DB
        '
        Me.btnLISTA_DB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnLISTA_DB.FlatAppearance.BorderSize = 0
        Me.btnLISTA_DB.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnLISTA_DB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnLISTA_DB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLISTA_DB.Image = My.Resources.Resources.abrir_banco
        Me.btnLISTA_DB.Location = New System.Drawing.Point(509, 52)
        Me.btnLISTA_DB.Name = "btnLISTA_DB"
        Me.btnLISTA_DB.Size = New System.Drawing.Size(21, 21)
        Me.btnLISTA_DB.TabIndex = 9
        Me.btnLISTA_DB.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnLISTA_DB, "Abre janela para listar os bancos de dados disponíveis na rede")
        Me.btnLISTA_DB.UseVisualStyleBackColor = True
        '
        'txtSERVIDOR
        '
        Me.txtSERVIDOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSERVIDOR.Location = New System.Drawing.Point(173, 52)
        Me.txtSERVIDOR.Name = "txtSERVIDOR"
        Me.txtSERVIDOR.Size = New System.Drawing.Size(330, 21)
        Me.txtSERVIDOR.TabIndex = 1
        '
        'lblSERVIDOR
        '
        Me.lblSERVIDOR.AutoSize = True
        Me.lblSERVIDOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSERVIDOR.Location = New System.Drawing.Point(12, 60)
        Me.lblSERVIDOR.Name = "lblSERVIDOR"
        Me.lblSERVIDOR.Size = New System.Drawing.Size(113, 13)
        Me.lblSERVIDOR.TabIndex = 5
        Me.lblSERVIDOR.Text = "Servidor\Instância"
        '
        'cboTIPO_DB
        '
        Me.cboTIPO_DB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_DB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_DB.FormattingEnabled = True
        Me.cboTIPO_DB.Location = New System.Drawing.Point(173, 25)
        Me.cboTIPO_DB.Name = "cboTIPO_DB"
        Me.cboTIPO_DB.Size = New System.Drawing.Size(155, 21)
        Me.cboTIPO_DB.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(143, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Tipo de banco de dados"
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR.Location = New System.Drawing.Point(1077, 260)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnFECHAR.TabIndex = 22
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'pnlESCOLHA
        '
        Me.pnlESCOLHA.BackColor = System.Drawing.Color.White
        Me.pnlESCOLHA.Controls.Add(Me.rdbUTILIZAR)
        Me.pnlESCOLHA.Controls.Add(Me.rdbCRIAR)
        Me.pnlESCOLHA.Controls.Add(Me.Label1)
        Me.pnlESCOLHA.Location = New System.Drawing.Point(12, 12)
        Me.pnlESCOLHA.Name = "pnlESCOLHA"
        Me.pnlESCOLHA.Size = New System.Drawing.Size(558, 242)
        Me.pnlESCOLHA.TabIndex = 11
        '
        'rdbUTILIZAR
        '
        Me.rdbUTILIZAR.AutoSize = True
        Me.rdbUTILIZAR.Location = New System.Drawing.Point(56, 143)
        Me.rdbUTILIZAR.Name = "rdbUTILIZAR"
        Me.rdbUTILIZAR.Size = New System.Drawing.Size(236, 17)
        Me.rdbUTILIZAR.TabIndex = 29
        Me.rdbUTILIZAR.Text = "Utilizar um banco de dados existente"
        Me.rdbUTILIZAR.UseVisualStyleBackColor = True
        '
        'rdbCRIAR
        '
        Me.rdbCRIAR.AutoSize = True
        Me.rdbCRIAR.Checked = True
        Me.rdbCRIAR.Location = New System.Drawing.Point(56, 106)
        Me.rdbCRIAR.Name = "rdbCRIAR"
        Me.rdbCRIAR.Size = New System.Drawing.Size(202, 17)
        Me.rdbCRIAR.TabIndex = 28
        Me.rdbCRIAR.TabStop = True
        Me.rdbCRIAR.Text = "Criar um novo banco de dados"
        Me.rdbCRIAR.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(499, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Não há banco de dados configurado para este sistema. O que deseja fazer?"
        '
        'btnINICIAR
        '
        Me.btnINICIAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnINICIAR.Location = New System.Drawing.Point(996, 260)
        Me.btnINICIAR.Name = "btnINICIAR"
        Me.btnINICIAR.Size = New System.Drawing.Size(75, 20)
        Me.btnINICIAR.TabIndex = 21
        Me.btnINICIAR.Text = "Próximo"
        Me.btnINICIAR.UseVisualStyleBackColor = True
        '
        'btnANTERIOR
        '
        Me.btnANTERIOR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnANTERIOR.Location = New System.Drawing.Point(915, 260)
        Me.btnANTERIOR.Name = "btnANTERIOR"
        Me.btnANTERIOR.Size = New System.Drawing.Size(75, 20)
        Me.btnANTERIOR.TabIndex = 23
        Me.btnANTERIOR.Text = "Voltar"
        Me.btnANTERIOR.UseVisualStyleBackColor = True
        Me.btnANTERIOR.Visible = False
        '
        'frmASSISTENTE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1162, 290)
        Me.Controls.Add(Me.btnANTERIOR)
        Me.Controls.Add(Me.btnINICIAR)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Controls.Add(Me.pnlESCOLHA)
        Me.Controls.Add(Me.pnlCONFIG)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmASSISTENTE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuração do banco de dados"
        Me.pnlCONFIG.ResumeLayout(False)
        Me.pnlCONFIG.PerformLayout()
        Me.pnlSQLCE.ResumeLayout(False)
        Me.pnlESCOLHA.ResumeLayout(False)
        Me.pnlESCOLHA.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlCONFIG As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnPROCURAR_BANCO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents lblNOME_BANCO As System.Windows.Forms.Label
    Friend WithEvents txtNOME_BANCO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSENHA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtUSUARIO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents cboAUTENTICACAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblAUTENTICACAO As System.Windows.Forms.Label
    Friend WithEvents btnLISTA_DB As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents txtSERVIDOR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lblSERVIDOR As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_DB As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlESCOLHA As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnINICIAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents rdbUTILIZAR As System.Windows.Forms.RadioButton
    Friend WithEvents rdbCRIAR As System.Windows.Forms.RadioButton
    Friend WithEvents btnANTERIOR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlSQLCE As Galnelia.ControlsNet.secPANEL
    Friend WithEvents lblINFO_CE As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
