<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCONFIG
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCONFIG))
        Me.pnlCONFIG = New Galnelia.ControlsNet.secPANEL
        Me.pnlSQLCE = New Galnelia.ControlsNet.secPANEL
        Me.lblINFO_CE = New System.Windows.Forms.Label
        Me.lnkATUALIZAR_BANCO_DE_DADOS = New System.Windows.Forms.LinkLabel
        Me.lnkCRIAR_BANCO_DE_DADOS = New System.Windows.Forms.LinkLabel
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.lnkTESTAR_CONEXAO = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnPROCURAR_BANCO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.lblNOME_BANCO = New System.Windows.Forms.Label
        Me.txtNOME_BANCO = New Galnelia.ControlsNet.secTEXT
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSENHA = New Galnelia.ControlsNet.secTEXT
        Me.txtUSUARIO = New Galnelia.ControlsNet.secTEXT
        Me.cboAUTENTICACAO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblAUTENTICACAO = New System.Windows.Forms.Label
        Me.btnLISTA_DB = New Galnelia.ControlsNet.secFLATBOTAO
        Me.txtSERVIDOR = New Galnelia.ControlsNet.secTEXT
        Me.lblSERVIDOR = New System.Windows.Forms.Label
        Me.cboTIPO_DB = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnABRIR_SCRIPT = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnSALVAR_SCRIPT = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnPESQUISAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnSALVAR_RESULTADO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.SecPANEL2 = New Galnelia.ControlsNet.secPANEL
        Me.SecFLATBOTAO2 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.SecFLATBOTAO1 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnVER_RESULTADOS = New Galnelia.ControlsNet.secFLATBOTAO
        Me.pnlCONSULTAS = New Galnelia.ControlsNet.secPANEL
        Me.lblPROC = New System.Windows.Forms.Label
        Me.imgPROC = New System.Windows.Forms.PictureBox
        Me.btnEXECUTAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.SecPANEL3 = New Galnelia.ControlsNet.secPANEL
        Me.dgvRESULTADO = New System.Windows.Forms.DataGridView
        Me.txtRESULTADO = New System.Windows.Forms.RichTextBox
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL
        Me.txtSCRIPT = New System.Windows.Forms.RichTextBox
        Me.pnlCONFIG.SuspendLayout()
        Me.pnlSQLCE.SuspendLayout()
        Me.SecPANEL2.SuspendLayout()
        Me.pnlCONSULTAS.SuspendLayout()
        CType(Me.imgPROC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecPANEL3.SuspendLayout()
        CType(Me.dgvRESULTADO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecPANEL1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlCONFIG
        '
        Me.pnlCONFIG.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCONFIG.BackColor = System.Drawing.Color.White
        Me.pnlCONFIG.Controls.Add(Me.pnlSQLCE)
        Me.pnlCONFIG.Controls.Add(Me.lnkATUALIZAR_BANCO_DE_DADOS)
        Me.pnlCONFIG.Controls.Add(Me.lnkCRIAR_BANCO_DE_DADOS)
        Me.pnlCONFIG.Controls.Add(Me.btnCONCLUIR)
        Me.pnlCONFIG.Controls.Add(Me.lnkTESTAR_CONEXAO)
        Me.pnlCONFIG.Controls.Add(Me.Label1)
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
        Me.pnlCONFIG.Location = New System.Drawing.Point(175, 0)
        Me.pnlCONFIG.Name = "pnlCONFIG"
        Me.pnlCONFIG.Size = New System.Drawing.Size(547, 419)
        Me.pnlCONFIG.TabIndex = 8
        Me.pnlCONFIG.Visible = False
        '
        'pnlSQLCE
        '
        Me.pnlSQLCE.BackColor = System.Drawing.SystemColors.Info
        Me.pnlSQLCE.Controls.Add(Me.lblINFO_CE)
        Me.pnlSQLCE.Location = New System.Drawing.Point(173, 187)
        Me.pnlSQLCE.Name = "pnlSQLCE"
        Me.pnlSQLCE.Size = New System.Drawing.Size(357, 47)
        Me.pnlSQLCE.TabIndex = 133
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
        Me.lblINFO_CE.Text = "Utilizando o banco de dados SQL Server Compact Edition não será possível utilizar" & _
            " o sistema em rede."
        '
        'lnkATUALIZAR_BANCO_DE_DADOS
        '
        Me.lnkATUALIZAR_BANCO_DE_DADOS.AutoSize = True
        Me.lnkATUALIZAR_BANCO_DE_DADOS.Location = New System.Drawing.Point(47, 382)
        Me.lnkATUALIZAR_BANCO_DE_DADOS.Name = "lnkATUALIZAR_BANCO_DE_DADOS"
        Me.lnkATUALIZAR_BANCO_DE_DADOS.Size = New System.Drawing.Size(151, 13)
        Me.lnkATUALIZAR_BANCO_DE_DADOS.TabIndex = 23
        Me.lnkATUALIZAR_BANCO_DE_DADOS.TabStop = True
        Me.lnkATUALIZAR_BANCO_DE_DADOS.Text = "Atualizar banco de dados"
        '
        'lnkCRIAR_BANCO_DE_DADOS
        '
        Me.lnkCRIAR_BANCO_DE_DADOS.AutoSize = True
        Me.lnkCRIAR_BANCO_DE_DADOS.Location = New System.Drawing.Point(47, 350)
        Me.lnkCRIAR_BANCO_DE_DADOS.Name = "lnkCRIAR_BANCO_DE_DADOS"
        Me.lnkCRIAR_BANCO_DE_DADOS.Size = New System.Drawing.Size(162, 13)
        Me.lnkCRIAR_BANCO_DE_DADOS.TabIndex = 22
        Me.lnkCRIAR_BANCO_DE_DADOS.TabStop = True
        Me.lnkCRIAR_BANCO_DE_DADOS.Text = "Criar novo banco de dados"
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Location = New System.Drawing.Point(15, 238)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(140, 20)
        Me.btnCONCLUIR.TabIndex = 21
        Me.btnCONCLUIR.Text = "Salvar Configurações"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'lnkTESTAR_CONEXAO
        '
        Me.lnkTESTAR_CONEXAO.AutoSize = True
        Me.lnkTESTAR_CONEXAO.Location = New System.Drawing.Point(47, 319)
        Me.lnkTESTAR_CONEXAO.Name = "lnkTESTAR_CONEXAO"
        Me.lnkTESTAR_CONEXAO.Size = New System.Drawing.Size(95, 13)
        Me.lnkTESTAR_CONEXAO.TabIndex = 20
        Me.lnkTESTAR_CONEXAO.TabStop = True
        Me.lnkTESTAR_CONEXAO.Text = "Testar conexão"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 285)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Outras opções"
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
        'btnABRIR_SCRIPT
        '
        Me.btnABRIR_SCRIPT.BackgroundImage = My.Resources.Resources.btABRIR1
        Me.btnABRIR_SCRIPT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnABRIR_SCRIPT.FlatAppearance.BorderSize = 0
        Me.btnABRIR_SCRIPT.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnABRIR_SCRIPT.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnABRIR_SCRIPT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABRIR_SCRIPT.Location = New System.Drawing.Point(12, 12)
        Me.btnABRIR_SCRIPT.Name = "btnABRIR_SCRIPT"
        Me.btnABRIR_SCRIPT.Size = New System.Drawing.Size(21, 21)
        Me.btnABRIR_SCRIPT.TabIndex = 19
        Me.btnABRIR_SCRIPT.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnABRIR_SCRIPT, "Abrir arquivo de script")
        Me.btnABRIR_SCRIPT.UseVisualStyleBackColor = True
        '
        'btnSALVAR_SCRIPT
        '
        Me.btnSALVAR_SCRIPT.BackgroundImage = My.Resources.Resources.btSALVAR1
        Me.btnSALVAR_SCRIPT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSALVAR_SCRIPT.FlatAppearance.BorderSize = 0
        Me.btnSALVAR_SCRIPT.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnSALVAR_SCRIPT.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnSALVAR_SCRIPT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSALVAR_SCRIPT.Location = New System.Drawing.Point(39, 12)
        Me.btnSALVAR_SCRIPT.Name = "btnSALVAR_SCRIPT"
        Me.btnSALVAR_SCRIPT.Size = New System.Drawing.Size(21, 21)
        Me.btnSALVAR_SCRIPT.TabIndex = 21
        Me.btnSALVAR_SCRIPT.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnSALVAR_SCRIPT, "Salvar script em arquivo")
        Me.btnSALVAR_SCRIPT.UseVisualStyleBackColor = True
        '
        'btnPESQUISAR
        '
        Me.btnPESQUISAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPESQUISAR.FlatAppearance.BorderSize = 0
        Me.btnPESQUISAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnPESQUISAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPESQUISAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPESQUISAR.Image = My.Resources.Resources.btPROCURAR
        Me.btnPESQUISAR.Location = New System.Drawing.Point(12, 213)
        Me.btnPESQUISAR.Name = "btnPESQUISAR"
        Me.btnPESQUISAR.Size = New System.Drawing.Size(21, 21)
        Me.btnPESQUISAR.TabIndex = 26
        Me.btnPESQUISAR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnPESQUISAR, "Localizar no resultado (Ctrl + F)")
        Me.btnPESQUISAR.UseVisualStyleBackColor = True
        '
        'btnSALVAR_RESULTADO
        '
        Me.btnSALVAR_RESULTADO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSALVAR_RESULTADO.Enabled = False
        Me.btnSALVAR_RESULTADO.FlatAppearance.BorderSize = 0
        Me.btnSALVAR_RESULTADO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnSALVAR_RESULTADO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnSALVAR_RESULTADO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSALVAR_RESULTADO.Image = My.Resources.Resources.btSALVAR1
        Me.btnSALVAR_RESULTADO.Location = New System.Drawing.Point(39, 213)
        Me.btnSALVAR_RESULTADO.Name = "btnSALVAR_RESULTADO"
        Me.btnSALVAR_RESULTADO.Size = New System.Drawing.Size(21, 21)
        Me.btnSALVAR_RESULTADO.TabIndex = 25
        Me.btnSALVAR_RESULTADO.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnSALVAR_RESULTADO, "Salvar resultados")
        Me.btnSALVAR_RESULTADO.UseVisualStyleBackColor = True
        '
        'SecPANEL2
        '
        Me.SecPANEL2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL2.BackColor = System.Drawing.Color.White
        Me.SecPANEL2.Controls.Add(Me.SecFLATBOTAO2)
        Me.SecPANEL2.Controls.Add(Me.SecFLATBOTAO1)
        Me.SecPANEL2.Controls.Add(Me.btnVER_RESULTADOS)
        Me.SecPANEL2.Location = New System.Drawing.Point(12, 12)
        Me.SecPANEL2.Name = "SecPANEL2"
        Me.SecPANEL2.Size = New System.Drawing.Size(177, 419)
        Me.SecPANEL2.TabIndex = 10
        '
        'SecFLATBOTAO2
        '
        Me.SecFLATBOTAO2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SecFLATBOTAO2.FlatAppearance.BorderSize = 0
        Me.SecFLATBOTAO2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SecFLATBOTAO2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.SecFLATBOTAO2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SecFLATBOTAO2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecFLATBOTAO2.ForeColor = System.Drawing.Color.MediumBlue
        Me.SecFLATBOTAO2.Image = CType(resources.GetObject("SecFLATBOTAO2.Image"), System.Drawing.Image)
        Me.SecFLATBOTAO2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SecFLATBOTAO2.Location = New System.Drawing.Point(11, 95)
        Me.SecFLATBOTAO2.Name = "SecFLATBOTAO2"
        Me.SecFLATBOTAO2.Size = New System.Drawing.Size(152, 33)
        Me.SecFLATBOTAO2.TabIndex = 143
        Me.SecFLATBOTAO2.TabStop = False
        Me.SecFLATBOTAO2.Text = "Sair"
        Me.SecFLATBOTAO2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SecFLATBOTAO2.UseVisualStyleBackColor = True
        '
        'SecFLATBOTAO1
        '
        Me.SecFLATBOTAO1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SecFLATBOTAO1.FlatAppearance.BorderSize = 0
        Me.SecFLATBOTAO1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SecFLATBOTAO1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.SecFLATBOTAO1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SecFLATBOTAO1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecFLATBOTAO1.ForeColor = System.Drawing.Color.MediumBlue
        Me.SecFLATBOTAO1.Image = CType(resources.GetObject("SecFLATBOTAO1.Image"), System.Drawing.Image)
        Me.SecFLATBOTAO1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SecFLATBOTAO1.Location = New System.Drawing.Point(11, 56)
        Me.SecFLATBOTAO1.Name = "SecFLATBOTAO1"
        Me.SecFLATBOTAO1.Size = New System.Drawing.Size(152, 33)
        Me.SecFLATBOTAO1.TabIndex = 142
        Me.SecFLATBOTAO1.TabStop = False
        Me.SecFLATBOTAO1.Text = "Consultas SQL"
        Me.SecFLATBOTAO1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SecFLATBOTAO1.UseVisualStyleBackColor = True
        '
        'btnVER_RESULTADOS
        '
        Me.btnVER_RESULTADOS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVER_RESULTADOS.FlatAppearance.BorderSize = 0
        Me.btnVER_RESULTADOS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnVER_RESULTADOS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnVER_RESULTADOS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVER_RESULTADOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVER_RESULTADOS.ForeColor = System.Drawing.Color.MediumBlue
        Me.btnVER_RESULTADOS.Image = My.Resources.Resources.configuracoes
        Me.btnVER_RESULTADOS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVER_RESULTADOS.Location = New System.Drawing.Point(11, 17)
        Me.btnVER_RESULTADOS.Name = "btnVER_RESULTADOS"
        Me.btnVER_RESULTADOS.Size = New System.Drawing.Size(152, 33)
        Me.btnVER_RESULTADOS.TabIndex = 141
        Me.btnVER_RESULTADOS.TabStop = False
        Me.btnVER_RESULTADOS.Text = "Configurar conexão"
        Me.btnVER_RESULTADOS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnVER_RESULTADOS.UseVisualStyleBackColor = True
        '
        'pnlCONSULTAS
        '
        Me.pnlCONSULTAS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCONSULTAS.BackColor = System.Drawing.Color.White
        Me.pnlCONSULTAS.Controls.Add(Me.lblPROC)
        Me.pnlCONSULTAS.Controls.Add(Me.imgPROC)
        Me.pnlCONSULTAS.Controls.Add(Me.btnPESQUISAR)
        Me.pnlCONSULTAS.Controls.Add(Me.btnSALVAR_RESULTADO)
        Me.pnlCONSULTAS.Controls.Add(Me.btnEXECUTAR)
        Me.pnlCONSULTAS.Controls.Add(Me.btnCANCELAR)
        Me.pnlCONSULTAS.Controls.Add(Me.SecPANEL3)
        Me.pnlCONSULTAS.Controls.Add(Me.btnSALVAR_SCRIPT)
        Me.pnlCONSULTAS.Controls.Add(Me.SecPANEL1)
        Me.pnlCONSULTAS.Controls.Add(Me.btnABRIR_SCRIPT)
        Me.pnlCONSULTAS.Location = New System.Drawing.Point(195, 12)
        Me.pnlCONSULTAS.Name = "pnlCONSULTAS"
        Me.pnlCONSULTAS.Size = New System.Drawing.Size(547, 419)
        Me.pnlCONSULTAS.TabIndex = 11
        Me.pnlCONSULTAS.Visible = False
        '
        'lblPROC
        '
        Me.lblPROC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPROC.AutoSize = True
        Me.lblPROC.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPROC.Location = New System.Drawing.Point(236, 200)
        Me.lblPROC.Name = "lblPROC"
        Me.lblPROC.Size = New System.Drawing.Size(91, 16)
        Me.lblPROC.TabIndex = 28
        Me.lblPROC.Text = "Processando"
        Me.lblPROC.Visible = False
        '
        'imgPROC
        '
        Me.imgPROC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgPROC.Image = My.Resources.Resources.carregando
        Me.imgPROC.Location = New System.Drawing.Point(333, 194)
        Me.imgPROC.Name = "imgPROC"
        Me.imgPROC.Size = New System.Drawing.Size(22, 22)
        Me.imgPROC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgPROC.TabIndex = 27
        Me.imgPROC.TabStop = False
        Me.imgPROC.Visible = False
        '
        'btnEXECUTAR
        '
        Me.btnEXECUTAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEXECUTAR.Location = New System.Drawing.Point(377, 194)
        Me.btnEXECUTAR.Name = "btnEXECUTAR"
        Me.btnEXECUTAR.Size = New System.Drawing.Size(75, 20)
        Me.btnEXECUTAR.TabIndex = 24
        Me.btnEXECUTAR.Text = "Executar"
        Me.btnEXECUTAR.UseVisualStyleBackColor = True
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Enabled = False
        Me.btnCANCELAR.Location = New System.Drawing.Point(458, 194)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(75, 20)
        Me.btnCANCELAR.TabIndex = 23
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'SecPANEL3
        '
        Me.SecPANEL3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL3.Controls.Add(Me.dgvRESULTADO)
        Me.SecPANEL3.Controls.Add(Me.txtRESULTADO)
        Me.SecPANEL3.Location = New System.Drawing.Point(12, 237)
        Me.SecPANEL3.Name = "SecPANEL3"
        Me.SecPANEL3.Padding = New System.Windows.Forms.Padding(3)
        Me.SecPANEL3.Size = New System.Drawing.Size(521, 170)
        Me.SecPANEL3.TabIndex = 22
        '
        'dgvRESULTADO
        '
        Me.dgvRESULTADO.AllowUserToAddRows = False
        Me.dgvRESULTADO.AllowUserToDeleteRows = False
        Me.dgvRESULTADO.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvRESULTADO.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRESULTADO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRESULTADO.Location = New System.Drawing.Point(3, 3)
        Me.dgvRESULTADO.Name = "dgvRESULTADO"
        Me.dgvRESULTADO.ReadOnly = True
        Me.dgvRESULTADO.RowHeadersVisible = False
        Me.dgvRESULTADO.Size = New System.Drawing.Size(515, 164)
        Me.dgvRESULTADO.TabIndex = 1
        Me.dgvRESULTADO.Visible = False
        '
        'txtRESULTADO
        '
        Me.txtRESULTADO.BackColor = System.Drawing.Color.White
        Me.txtRESULTADO.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRESULTADO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRESULTADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtRESULTADO.Location = New System.Drawing.Point(3, 3)
        Me.txtRESULTADO.Name = "txtRESULTADO"
        Me.txtRESULTADO.ReadOnly = True
        Me.txtRESULTADO.Size = New System.Drawing.Size(515, 164)
        Me.txtRESULTADO.TabIndex = 0
        Me.txtRESULTADO.Text = ""
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.Controls.Add(Me.txtSCRIPT)
        Me.SecPANEL1.Location = New System.Drawing.Point(12, 39)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Padding = New System.Windows.Forms.Padding(3)
        Me.SecPANEL1.Size = New System.Drawing.Size(521, 149)
        Me.SecPANEL1.TabIndex = 20
        '
        'txtSCRIPT
        '
        Me.txtSCRIPT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSCRIPT.DetectUrls = False
        Me.txtSCRIPT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSCRIPT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSCRIPT.Location = New System.Drawing.Point(3, 3)
        Me.txtSCRIPT.Name = "txtSCRIPT"
        Me.txtSCRIPT.Size = New System.Drawing.Size(515, 143)
        Me.txtSCRIPT.TabIndex = 0
        Me.txtSCRIPT.Text = ""
        '
        'frmCONFIG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(754, 448)
        Me.Controls.Add(Me.pnlCONFIG)
        Me.Controls.Add(Me.pnlCONSULTAS)
        Me.Controls.Add(Me.SecPANEL2)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(762, 456)
        Me.Name = "frmCONFIG"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuração do banco de dados"
        Me.pnlCONFIG.ResumeLayout(False)
        Me.pnlCONFIG.PerformLayout()
        Me.pnlSQLCE.ResumeLayout(False)
        Me.SecPANEL2.ResumeLayout(False)
        Me.pnlCONSULTAS.ResumeLayout(False)
        Me.pnlCONSULTAS.PerformLayout()
        CType(Me.imgPROC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecPANEL3.ResumeLayout(False)
        CType(Me.dgvRESULTADO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecPANEL1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlCONFIG As Galnelia.ControlsNet.secPANEL
    Friend WithEvents cboTIPO_DB As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboAUTENTICACAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblAUTENTICACAO As System.Windows.Forms.Label
    Friend WithEvents btnLISTA_DB As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtSERVIDOR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lblSERVIDOR As System.Windows.Forms.Label
    Friend WithEvents lblNOME_BANCO As System.Windows.Forms.Label
    Friend WithEvents txtNOME_BANCO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSENHA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtUSUARIO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents btnPROCURAR_BANCO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents SecPANEL2 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents lnkTESTAR_CONEXAO As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents lnkATUALIZAR_BANCO_DE_DADOS As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCRIAR_BANCO_DE_DADOS As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlCONSULTAS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents txtSCRIPT As System.Windows.Forms.RichTextBox
    Friend WithEvents btnABRIR_SCRIPT As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnSALVAR_SCRIPT As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnEXECUTAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents SecPANEL3 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents txtRESULTADO As System.Windows.Forms.RichTextBox
    Friend WithEvents btnPESQUISAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnSALVAR_RESULTADO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents imgPROC As System.Windows.Forms.PictureBox
    Friend WithEvents lblPROC As System.Windows.Forms.Label
    Friend WithEvents dgvRESULTADO As System.Windows.Forms.DataGridView
    Friend WithEvents btnVER_RESULTADOS As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents SecFLATBOTAO1 As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents SecFLATBOTAO2 As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents pnlSQLCE As Galnelia.ControlsNet.secPANEL
    Friend WithEvents lblINFO_CE As System.Windows.Forms.Label
End Class
