<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPLANTA_BAIXA_DADOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPLANTA_BAIXA_DADOS))
        Me.PopupMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu1APAGAR = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu1PROPRIEDADES = New System.Windows.Forms.ToolStripMenuItem
        Me.btnCONFIG = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnEQUIP = New Galnelia.ControlsNet.secFLATBOTAO
        Me.pnlPLANTA = New Galnelia.ControlsNet.secPANEL
        Me.pnlCONFIG_PLANTA = New Galnelia.ControlsNet.secPANEL
        Me.cmbTIPO_IMAGEM = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnPLANTA_CONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.pnlPLANTA_FUNDO = New Galnelia.ControlsNet.secPANEL
        Me.pnlCOR_FUNDO = New Galnelia.ControlsNet.secPANEL
        Me.btnPLANTA_LIMPAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnPLANTA_IMAGEM = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnPLANTA_COR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtNOME = New Galnelia.ControlsNet.secTEXT
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnPLANTA_CANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblNOME = New System.Windows.Forms.Label
        Me.pnlSCROLL = New Galnelia.ControlsNet.secPANEL
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.pnlEQUIP_CONFIG = New Galnelia.ControlsNet.secPANEL
        Me.cmbSENTIDOS = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtEQUIP_AVISO = New System.Windows.Forms.TextBox
        Me.chkEQUIP_AVISO = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkN_ACESSOS = New System.Windows.Forms.CheckBox
        Me.txtN_ACESSOS = New Galnelia.ControlsNet.secTEXT
        Me.cmbEQUIPAMENTO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cmdEQUIP_OK = New Galnelia.ControlsNet.secBOTAO
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmdEQUIP_CANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmdINCLUIR_CAMERA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.pnlCAMERA_CONFIG = New Galnelia.ControlsNet.secPANEL
        Me.cmbCAMERA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cmdCAMERA_CONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnCAMERA_CANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label14 = New System.Windows.Forms.Label
        Me.PopupMenu.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCONFIG_PLANTA.SuspendLayout()
        Me.pnlSCROLL.SuspendLayout()
        Me.pnlEQUIP_CONFIG.SuspendLayout()
        Me.pnlCAMERA_CONFIG.SuspendLayout()
        Me.SuspendLayout()
        '
        'PopupMenu
        '
        Me.PopupMenu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PopupMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu1APAGAR, Me.ToolStripSeparator1, Me.mnu1PROPRIEDADES})
        Me.PopupMenu.Name = "PopupMenu"
        Me.PopupMenu.Size = New System.Drawing.Size(155, 66)
        '
        'mnu1APAGAR
        '
        Me.mnu1APAGAR.Image = My.Resources.Resources.btLIIMPAR
        Me.mnu1APAGAR.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnu1APAGAR.Name = "mnu1APAGAR"
        Me.mnu1APAGAR.Size = New System.Drawing.Size(154, 28)
        Me.mnu1APAGAR.Text = "Apagar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(151, 6)
        '
        'mnu1PROPRIEDADES
        '
        Me.mnu1PROPRIEDADES.Image = My.Resources.Resources.btPROPRIEDADES
        Me.mnu1PROPRIEDADES.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnu1PROPRIEDADES.Name = "mnu1PROPRIEDADES"
        Me.mnu1PROPRIEDADES.Size = New System.Drawing.Size(154, 28)
        Me.mnu1PROPRIEDADES.Text = "Propriedades"
        '
        'btnCONFIG
        '
        Me.btnCONFIG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCONFIG.FlatAppearance.BorderSize = 0
        Me.btnCONFIG.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnCONFIG.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnCONFIG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCONFIG.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONFIG.Image = My.Resources.Resources.btPROPRIEDADES
        Me.btnCONFIG.Location = New System.Drawing.Point(650, 12)
        Me.btnCONFIG.Name = "btnCONFIG"
        Me.btnCONFIG.Size = New System.Drawing.Size(147, 32)
        Me.btnCONFIG.TabIndex = 12
        Me.btnCONFIG.TabStop = False
        Me.btnCONFIG.Text = "Configurar Planta"
        Me.btnCONFIG.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCONFIG.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(141, 18)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Plantas Baixas |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iPLANTA
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'btnEQUIP
        '
        Me.btnEQUIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEQUIP.FlatAppearance.BorderSize = 0
        Me.btnEQUIP.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnEQUIP.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnEQUIP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEQUIP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEQUIP.Image = My.Resources.Resources.iEQUIPS_P
        Me.btnEQUIP.Location = New System.Drawing.Point(497, 12)
        Me.btnEQUIP.Name = "btnEQUIP"
        Me.btnEQUIP.Size = New System.Drawing.Size(147, 32)
        Me.btnEQUIP.TabIndex = 11
        Me.btnEQUIP.TabStop = False
        Me.btnEQUIP.Text = " Novo Equipamento"
        Me.btnEQUIP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEQUIP.UseVisualStyleBackColor = True
        '
        'pnlPLANTA
        '
        Me.pnlPLANTA.AllowDrop = True
        Me.pnlPLANTA.BackColor = System.Drawing.Color.White
        Me.pnlPLANTA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlPLANTA.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlPLANTA.Location = New System.Drawing.Point(0, 0)
        Me.pnlPLANTA.Name = "pnlPLANTA"
        Me.pnlPLANTA.Size = New System.Drawing.Size(88, 55)
        Me.pnlPLANTA.TabIndex = 15
        Me.pnlPLANTA.Visible = False
        '
        'pnlCONFIG_PLANTA
        '
        Me.pnlCONFIG_PLANTA.Controls.Add(Me.cmbTIPO_IMAGEM)
        Me.pnlCONFIG_PLANTA.Controls.Add(Me.Label2)
        Me.pnlCONFIG_PLANTA.Controls.Add(Me.btnPLANTA_CONCLUIR)
        Me.pnlCONFIG_PLANTA.Controls.Add(Me.pnlPLANTA_FUNDO)
        Me.pnlCONFIG_PLANTA.Controls.Add(Me.pnlCOR_FUNDO)
        Me.pnlCONFIG_PLANTA.Controls.Add(Me.btnPLANTA_LIMPAR)
        Me.pnlCONFIG_PLANTA.Controls.Add(Me.btnPLANTA_IMAGEM)
        Me.pnlCONFIG_PLANTA.Controls.Add(Me.btnPLANTA_COR)
        Me.pnlCONFIG_PLANTA.Controls.Add(Me.Label4)
        Me.pnlCONFIG_PLANTA.Controls.Add(Me.Label3)
        Me.pnlCONFIG_PLANTA.Controls.Add(Me.txtNOME)
        Me.pnlCONFIG_PLANTA.Controls.Add(Me.Label13)
        Me.pnlCONFIG_PLANTA.Controls.Add(Me.btnPLANTA_CANCELAR)
        Me.pnlCONFIG_PLANTA.Controls.Add(Me.Label6)
        Me.pnlCONFIG_PLANTA.Location = New System.Drawing.Point(759, 440)
        Me.pnlCONFIG_PLANTA.Name = "pnlCONFIG_PLANTA"
        Me.pnlCONFIG_PLANTA.Size = New System.Drawing.Size(453, 216)
        Me.pnlCONFIG_PLANTA.TabIndex = 16
        Me.pnlCONFIG_PLANTA.Visible = False
        '
        'cmbTIPO_IMAGEM
        '
        Me.cmbTIPO_IMAGEM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTIPO_IMAGEM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbTIPO_IMAGEM.FormattingEnabled = True
        Me.cmbTIPO_IMAGEM.Location = New System.Drawing.Point(152, 131)
        Me.cmbTIPO_IMAGEM.Name = "cmbTIPO_IMAGEM"
        Me.cmbTIPO_IMAGEM.Size = New System.Drawing.Size(213, 21)
        Me.cmbTIPO_IMAGEM.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 139)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 13)
        Me.Label2.TabIndex = 139
        Me.Label2.Text = "Tamanho Imagem"
        '
        'btnPLANTA_CONCLUIR
        '
        Me.btnPLANTA_CONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPLANTA_CONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPLANTA_CONCLUIR.Location = New System.Drawing.Point(23, 181)
        Me.btnPLANTA_CONCLUIR.Name = "btnPLANTA_CONCLUIR"
        Me.btnPLANTA_CONCLUIR.Size = New System.Drawing.Size(81, 20)
        Me.btnPLANTA_CONCLUIR.TabIndex = 4
        Me.btnPLANTA_CONCLUIR.Text = "Concluir"
        Me.btnPLANTA_CONCLUIR.UseVisualStyleBackColor = True
        '
        'pnlPLANTA_FUNDO
        '
        Me.pnlPLANTA_FUNDO.BackColor = System.Drawing.Color.White
        Me.pnlPLANTA_FUNDO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pnlPLANTA_FUNDO.Location = New System.Drawing.Point(152, 104)
        Me.pnlPLANTA_FUNDO.Name = "pnlPLANTA_FUNDO"
        Me.pnlPLANTA_FUNDO.Size = New System.Drawing.Size(99, 21)
        Me.pnlPLANTA_FUNDO.TabIndex = 2
        '
        'pnlCOR_FUNDO
        '
        Me.pnlCOR_FUNDO.BackColor = System.Drawing.Color.White
        Me.pnlCOR_FUNDO.Location = New System.Drawing.Point(152, 77)
        Me.pnlCOR_FUNDO.Name = "pnlCOR_FUNDO"
        Me.pnlCOR_FUNDO.Size = New System.Drawing.Size(99, 21)
        Me.pnlCOR_FUNDO.TabIndex = 1
        '
        'btnPLANTA_LIMPAR
        '
        Me.btnPLANTA_LIMPAR.BackColor = System.Drawing.Color.Transparent
        Me.btnPLANTA_LIMPAR.FlatAppearance.BorderSize = 0
        Me.btnPLANTA_LIMPAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnPLANTA_LIMPAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPLANTA_LIMPAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPLANTA_LIMPAR.Image = My.Resources.Resources.btLIIMPAR
        Me.btnPLANTA_LIMPAR.Location = New System.Drawing.Point(284, 104)
        Me.btnPLANTA_LIMPAR.Name = "btnPLANTA_LIMPAR"
        Me.btnPLANTA_LIMPAR.Size = New System.Drawing.Size(21, 21)
        Me.btnPLANTA_LIMPAR.TabIndex = 135
        Me.btnPLANTA_LIMPAR.TabStop = False
        Me.btnPLANTA_LIMPAR.UseVisualStyleBackColor = False
        '
        'btnPLANTA_IMAGEM
        '
        Me.btnPLANTA_IMAGEM.BackColor = System.Drawing.Color.Transparent
        Me.btnPLANTA_IMAGEM.FlatAppearance.BorderSize = 0
        Me.btnPLANTA_IMAGEM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnPLANTA_IMAGEM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPLANTA_IMAGEM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPLANTA_IMAGEM.Image = My.Resources.Resources.btABRIR
        Me.btnPLANTA_IMAGEM.Location = New System.Drawing.Point(257, 104)
        Me.btnPLANTA_IMAGEM.Name = "btnPLANTA_IMAGEM"
        Me.btnPLANTA_IMAGEM.Size = New System.Drawing.Size(21, 21)
        Me.btnPLANTA_IMAGEM.TabIndex = 134
        Me.btnPLANTA_IMAGEM.TabStop = False
        Me.btnPLANTA_IMAGEM.UseVisualStyleBackColor = False
        '
        'btnPLANTA_COR
        '
        Me.btnPLANTA_COR.BackColor = System.Drawing.Color.Transparent
        Me.btnPLANTA_COR.FlatAppearance.BorderSize = 0
        Me.btnPLANTA_COR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnPLANTA_COR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPLANTA_COR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPLANTA_COR.Image = My.Resources.Resources.btABRIR
        Me.btnPLANTA_COR.Location = New System.Drawing.Point(257, 77)
        Me.btnPLANTA_COR.Name = "btnPLANTA_COR"
        Me.btnPLANTA_COR.Size = New System.Drawing.Size(21, 21)
        Me.btnPLANTA_COR.TabIndex = 133
        Me.btnPLANTA_COR.TabStop = False
        Me.btnPLANTA_COR.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 13)
        Me.Label4.TabIndex = 128
        Me.Label4.Text = "Imagem Planta Baixa"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 126
        Me.Label3.Text = "Cor do Fundo"
        '
        'txtNOME
        '
        Me.txtNOME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME.Location = New System.Drawing.Point(152, 50)
        Me.txtNOME.Name = "txtNOME"
        Me.txtNOME.Size = New System.Drawing.Size(286, 21)
        Me.txtNOME.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(9, 58)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 13)
        Me.Label13.TabIndex = 69
        Me.Label13.Text = "Nome"
        '
        'btnPLANTA_CANCELAR
        '
        Me.btnPLANTA_CANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPLANTA_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPLANTA_CANCELAR.Location = New System.Drawing.Point(110, 181)
        Me.btnPLANTA_CANCELAR.Name = "btnPLANTA_CANCELAR"
        Me.btnPLANTA_CANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnPLANTA_CANCELAR.TabIndex = 6
        Me.btnPLANTA_CANCELAR.Text = "Cancelar"
        Me.btnPLANTA_CANCELAR.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(229, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Configurações da Planta Baixa"
        '
        'lblNOME
        '
        Me.lblNOME.AutoSize = True
        Me.lblNOME.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNOME.Location = New System.Drawing.Point(197, 31)
        Me.lblNOME.Name = "lblNOME"
        Me.lblNOME.Size = New System.Drawing.Size(14, 13)
        Me.lblNOME.TabIndex = 17
        Me.lblNOME.Text = "_"
        '
        'pnlSCROLL
        '
        Me.pnlSCROLL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSCROLL.AutoScroll = True
        Me.pnlSCROLL.BackColor = System.Drawing.Color.White
        Me.pnlSCROLL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlSCROLL.Controls.Add(Me.pnlPLANTA)
        Me.pnlSCROLL.Location = New System.Drawing.Point(12, 50)
        Me.pnlSCROLL.Name = "pnlSCROLL"
        Me.pnlSCROLL.Size = New System.Drawing.Size(785, 372)
        Me.pnlSCROLL.TabIndex = 16
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCANCELAR.Location = New System.Drawing.Point(106, 440)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 19
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(16, 440)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 18
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'pnlEQUIP_CONFIG
        '
        Me.pnlEQUIP_CONFIG.Controls.Add(Me.cmbSENTIDOS)
        Me.pnlEQUIP_CONFIG.Controls.Add(Me.Label7)
        Me.pnlEQUIP_CONFIG.Controls.Add(Me.txtEQUIP_AVISO)
        Me.pnlEQUIP_CONFIG.Controls.Add(Me.chkEQUIP_AVISO)
        Me.pnlEQUIP_CONFIG.Controls.Add(Me.Label5)
        Me.pnlEQUIP_CONFIG.Controls.Add(Me.chkN_ACESSOS)
        Me.pnlEQUIP_CONFIG.Controls.Add(Me.txtN_ACESSOS)
        Me.pnlEQUIP_CONFIG.Controls.Add(Me.cmbEQUIPAMENTO)
        Me.pnlEQUIP_CONFIG.Controls.Add(Me.cmdEQUIP_OK)
        Me.pnlEQUIP_CONFIG.Controls.Add(Me.Label8)
        Me.pnlEQUIP_CONFIG.Controls.Add(Me.Label9)
        Me.pnlEQUIP_CONFIG.Controls.Add(Me.cmdEQUIP_CANCELAR)
        Me.pnlEQUIP_CONFIG.Controls.Add(Me.Label10)
        Me.pnlEQUIP_CONFIG.Location = New System.Drawing.Point(271, 31)
        Me.pnlEQUIP_CONFIG.Name = "pnlEQUIP_CONFIG"
        Me.pnlEQUIP_CONFIG.Size = New System.Drawing.Size(463, 337)
        Me.pnlEQUIP_CONFIG.TabIndex = 20
        Me.pnlEQUIP_CONFIG.Visible = False
        '
        'cmbSENTIDOS
        '
        Me.cmbSENTIDOS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSENTIDOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbSENTIDOS.FormattingEnabled = True
        Me.cmbSENTIDOS.Location = New System.Drawing.Point(165, 82)
        Me.cmbSENTIDOS.Name = "cmbSENTIDOS"
        Me.cmbSENTIDOS.Size = New System.Drawing.Size(239, 21)
        Me.cmbSENTIDOS.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(9, 90)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 13)
        Me.Label7.TabIndex = 147
        Me.Label7.Text = "Exibir acessos"
        '
        'txtEQUIP_AVISO
        '
        Me.txtEQUIP_AVISO.AcceptsReturn = True
        Me.txtEQUIP_AVISO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtEQUIP_AVISO.Location = New System.Drawing.Point(165, 208)
        Me.txtEQUIP_AVISO.Multiline = True
        Me.txtEQUIP_AVISO.Name = "txtEQUIP_AVISO"
        Me.txtEQUIP_AVISO.Size = New System.Drawing.Size(273, 73)
        Me.txtEQUIP_AVISO.TabIndex = 3
        '
        'chkEQUIP_AVISO
        '
        Me.chkEQUIP_AVISO.AutoSize = True
        Me.chkEQUIP_AVISO.Location = New System.Drawing.Point(165, 180)
        Me.chkEQUIP_AVISO.Name = "chkEQUIP_AVISO"
        Me.chkEQUIP_AVISO.Size = New System.Drawing.Size(208, 17)
        Me.chkEQUIP_AVISO.TabIndex = 144
        Me.chkEQUIP_AVISO.Text = "Em caso de acesso, gerar aviso"
        Me.chkEQUIP_AVISO.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 216)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 13)
        Me.Label5.TabIndex = 142
        Me.Label5.Text = "Mensagem do aviso"
        '
        'chkN_ACESSOS
        '
        Me.chkN_ACESSOS.AutoSize = True
        Me.chkN_ACESSOS.Location = New System.Drawing.Point(165, 116)
        Me.chkN_ACESSOS.Name = "chkN_ACESSOS"
        Me.chkN_ACESSOS.Size = New System.Drawing.Size(244, 17)
        Me.chkN_ACESSOS.TabIndex = 141
        Me.chkN_ACESSOS.Text = "Exibir lista de acessos na planta baixa"
        Me.chkN_ACESSOS.UseVisualStyleBackColor = True
        '
        'txtN_ACESSOS
        '
        Me.txtN_ACESSOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtN_ACESSOS.Location = New System.Drawing.Point(165, 144)
        Me.txtN_ACESSOS.MaxLength = 2
        Me.txtN_ACESSOS.Name = "txtN_ACESSOS"
        Me.txtN_ACESSOS.Size = New System.Drawing.Size(76, 21)
        Me.txtN_ACESSOS.TabIndex = 2
        '
        'cmbEQUIPAMENTO
        '
        Me.cmbEQUIPAMENTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEQUIPAMENTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbEQUIPAMENTO.FormattingEnabled = True
        Me.cmbEQUIPAMENTO.Location = New System.Drawing.Point(165, 50)
        Me.cmbEQUIPAMENTO.Name = "cmbEQUIPAMENTO"
        Me.cmbEQUIPAMENTO.Size = New System.Drawing.Size(239, 21)
        Me.cmbEQUIPAMENTO.TabIndex = 0
        '
        'cmdEQUIP_OK
        '
        Me.cmdEQUIP_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEQUIP_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEQUIP_OK.Location = New System.Drawing.Point(33, 302)
        Me.cmdEQUIP_OK.Name = "cmdEQUIP_OK"
        Me.cmdEQUIP_OK.Size = New System.Drawing.Size(81, 20)
        Me.cmdEQUIP_OK.TabIndex = 4
        Me.cmdEQUIP_OK.Text = "Concluir"
        Me.cmdEQUIP_OK.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(137, 13)
        Me.Label8.TabIndex = 126
        Me.Label8.Text = "Nº Máximo de Acessos"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(9, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(81, 13)
        Me.Label9.TabIndex = 69
        Me.Label9.Text = "Equipamento"
        '
        'cmdEQUIP_CANCELAR
        '
        Me.cmdEQUIP_CANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEQUIP_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEQUIP_CANCELAR.Location = New System.Drawing.Point(120, 302)
        Me.cmdEQUIP_CANCELAR.Name = "cmdEQUIP_CANCELAR"
        Me.cmdEQUIP_CANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.cmdEQUIP_CANCELAR.TabIndex = 6
        Me.cmdEQUIP_CANCELAR.Text = "Cancelar"
        Me.cmdEQUIP_CANCELAR.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(234, 16)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Configurações do Equipamento"
        '
        'cmdINCLUIR_CAMERA
        '
        Me.cmdINCLUIR_CAMERA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdINCLUIR_CAMERA.FlatAppearance.BorderSize = 0
        Me.cmdINCLUIR_CAMERA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cmdINCLUIR_CAMERA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cmdINCLUIR_CAMERA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdINCLUIR_CAMERA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdINCLUIR_CAMERA.Image = My.Resources.Resources.iCAMERA_P
        Me.cmdINCLUIR_CAMERA.Location = New System.Drawing.Point(344, 12)
        Me.cmdINCLUIR_CAMERA.Name = "cmdINCLUIR_CAMERA"
        Me.cmdINCLUIR_CAMERA.Size = New System.Drawing.Size(147, 32)
        Me.cmdINCLUIR_CAMERA.TabIndex = 21
        Me.cmdINCLUIR_CAMERA.TabStop = False
        Me.cmdINCLUIR_CAMERA.Text = " Nova Câmera"
        Me.cmdINCLUIR_CAMERA.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdINCLUIR_CAMERA.UseVisualStyleBackColor = True
        '
        'pnlCAMERA_CONFIG
        '
        Me.pnlCAMERA_CONFIG.Controls.Add(Me.cmbCAMERA)
        Me.pnlCAMERA_CONFIG.Controls.Add(Me.cmdCAMERA_CONCLUIR)
        Me.pnlCAMERA_CONFIG.Controls.Add(Me.Label11)
        Me.pnlCAMERA_CONFIG.Controls.Add(Me.btnCAMERA_CANCELAR)
        Me.pnlCAMERA_CONFIG.Controls.Add(Me.Label14)
        Me.pnlCAMERA_CONFIG.Location = New System.Drawing.Point(101, 2)
        Me.pnlCAMERA_CONFIG.Name = "pnlCAMERA_CONFIG"
        Me.pnlCAMERA_CONFIG.Size = New System.Drawing.Size(284, 142)
        Me.pnlCAMERA_CONFIG.TabIndex = 22
        Me.pnlCAMERA_CONFIG.Visible = False
        '
        'cmbCAMERA
        '
        Me.cmbCAMERA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCAMERA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbCAMERA.FormattingEnabled = True
        Me.cmbCAMERA.Location = New System.Drawing.Point(21, 62)
        Me.cmbCAMERA.Name = "cmbCAMERA"
        Me.cmbCAMERA.Size = New System.Drawing.Size(239, 21)
        Me.cmbCAMERA.TabIndex = 127
        '
        'cmdCAMERA_CONCLUIR
        '
        Me.cmdCAMERA_CONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCAMERA_CONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCAMERA_CONCLUIR.Location = New System.Drawing.Point(21, 109)
        Me.cmdCAMERA_CONCLUIR.Name = "cmdCAMERA_CONCLUIR"
        Me.cmdCAMERA_CONCLUIR.Size = New System.Drawing.Size(81, 20)
        Me.cmdCAMERA_CONCLUIR.TabIndex = 4
        Me.cmdCAMERA_CONCLUIR.Text = "Concluir"
        Me.cmdCAMERA_CONCLUIR.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(18, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 13)
        Me.Label11.TabIndex = 126
        Me.Label11.Text = "Câmera"
        '
        'btnCAMERA_CANCELAR
        '
        Me.btnCAMERA_CANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCAMERA_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCAMERA_CANCELAR.Location = New System.Drawing.Point(108, 109)
        Me.btnCAMERA_CANCELAR.Name = "btnCAMERA_CANCELAR"
        Me.btnCAMERA_CANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnCAMERA_CANCELAR.TabIndex = 6
        Me.btnCAMERA_CANCELAR.Text = "Cancelar"
        Me.btnCAMERA_CANCELAR.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(7, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(195, 16)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Configurações da Câmera"
        '
        'frmPLANTA_BAIXA_DADOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(812, 474)
        Me.Controls.Add(Me.pnlEQUIP_CONFIG)
        Me.Controls.Add(Me.pnlCAMERA_CONFIG)
        Me.Controls.Add(Me.cmdINCLUIR_CAMERA)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.lblNOME)
        Me.Controls.Add(Me.pnlCONFIG_PLANTA)
        Me.Controls.Add(Me.pnlSCROLL)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnCONFIG)
        Me.Controls.Add(Me.btnEQUIP)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPLANTA_BAIXA_DADOS"
        Me.Text = "Plantas Baixas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PopupMenu.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCONFIG_PLANTA.ResumeLayout(False)
        Me.pnlCONFIG_PLANTA.PerformLayout()
        Me.pnlSCROLL.ResumeLayout(False)
        Me.pnlEQUIP_CONFIG.ResumeLayout(False)
        Me.pnlEQUIP_CONFIG.PerformLayout()
        Me.pnlCAMERA_CONFIG.ResumeLayout(False)
        Me.pnlCAMERA_CONFIG.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PopupMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnu1APAGAR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu1PROPRIEDADES As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCONFIG As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnEQUIP As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents pnlPLANTA As Galnelia.ControlsNet.secPANEL
    Friend WithEvents pnlCONFIG_PLANTA As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnPLANTA_CANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNOME As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnPLANTA_LIMPAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnPLANTA_IMAGEM As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnPLANTA_COR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents pnlPLANTA_FUNDO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents pnlCOR_FUNDO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnPLANTA_CONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents lblNOME As System.Windows.Forms.Label
    Friend WithEvents cmbTIPO_IMAGEM As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlSCROLL As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlEQUIP_CONFIG As Galnelia.ControlsNet.secPANEL
    Friend WithEvents txtN_ACESSOS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents cmbEQUIPAMENTO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cmdEQUIP_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdEQUIP_CANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkN_ACESSOS As System.Windows.Forms.CheckBox
    Friend WithEvents chkEQUIP_AVISO As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEQUIP_AVISO As System.Windows.Forms.TextBox
    Friend WithEvents cmdINCLUIR_CAMERA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents pnlCAMERA_CONFIG As Galnelia.ControlsNet.secPANEL
    Friend WithEvents cmdCAMERA_CONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnCAMERA_CANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbCAMERA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cmbSENTIDOS As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
