<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmETIQUETAS_CONFIG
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmETIQUETAS_CONFIG))
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboLAYOUT = New Galnelia.ControlsNet.secCOMBOBOX
        Me.btnEXCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.btnNOVO = New Galnelia.ControlsNet.secBOTAO
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL
        Me.lblDICA = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnINCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.cboCAMPO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnSALVAR = New Galnelia.ControlsNet.secBOTAO
        Me.pnlETIQUETA = New Galnelia.ControlsNet.secPANEL
        Me.lnkCONFIGURAR = New System.Windows.Forms.LinkLabel
        Me.pnlADICIONAR_LAYOUT = New Galnelia.ControlsNet.secPANEL
        Me.txtADD_LAYOUT = New Galnelia.ControlsNet.secTEXT
        Me.btnADD_LAYOUT_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnADD_LAYOUT_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label76 = New System.Windows.Forms.Label
        Me.pnlCONFIG_PAGINA = New Galnelia.ControlsNet.secPANEL
        Me.btnPAGINA_OK = New Galnelia.ControlsNet.secBOTAO
        Me.txtFOLHA_ALTURA = New Galnelia.ControlsNet.secTEXT
        Me.txtFOLHA_LARGURA = New Galnelia.ControlsNet.secTEXT
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboORIENTACAO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtMARGEM_SUPERIOR = New Galnelia.ControlsNet.secTEXT
        Me.txtETIQUETAS_VERTICAL = New Galnelia.ControlsNet.secTEXT
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtETIQUETAS_HORIZONTAL = New Galnelia.ControlsNet.secTEXT
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtLARGURA = New Galnelia.ControlsNet.secTEXT
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtALTURA = New Galnelia.ControlsNet.secTEXT
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboTIPO_FOLHA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.txtMARGEM_ESQUERDA = New Galnelia.ControlsNet.secTEXT
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnPAGINA_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label16 = New System.Windows.Forms.Label
        Me.pnlTEXTO_FIXO = New Galnelia.ControlsNet.secPANEL
        Me.txtTEXTO_FIXO = New Galnelia.ControlsNet.secTEXT
        Me.btnTEXTO_FIXO_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnTEXTO_FIXO_CANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label19 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecPANEL1.SuspendLayout()
        Me.pnlADICIONAR_LAYOUT.SuspendLayout()
        Me.pnlCONFIG_PAGINA.SuspendLayout()
        Me.pnlTEXTO_FIXO.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(230, 18)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Configurações de Etiquetas"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iETIQUETA
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 140
        Me.Label2.Text = "Layout"
        '
        'cboLAYOUT
        '
        Me.cboLAYOUT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLAYOUT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboLAYOUT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboLAYOUT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLAYOUT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboLAYOUT.FormattingEnabled = True
        Me.cboLAYOUT.Location = New System.Drawing.Point(60, 66)
        Me.cboLAYOUT.MaxLength = 50
        Me.cboLAYOUT.Name = "cboLAYOUT"
        Me.cboLAYOUT.Size = New System.Drawing.Size(151, 21)
        Me.cboLAYOUT.TabIndex = 139
        '
        'btnEXCLUIR
        '
        Me.btnEXCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEXCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEXCLUIR.Location = New System.Drawing.Point(307, 67)
        Me.btnEXCLUIR.Name = "btnEXCLUIR"
        Me.btnEXCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnEXCLUIR.TabIndex = 142
        Me.btnEXCLUIR.Text = "Excluir"
        Me.btnEXCLUIR.UseVisualStyleBackColor = True
        '
        'btnNOVO
        '
        Me.btnNOVO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNOVO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNOVO.Location = New System.Drawing.Point(217, 67)
        Me.btnNOVO.Name = "btnNOVO"
        Me.btnNOVO.Size = New System.Drawing.Size(84, 20)
        Me.btnNOVO.TabIndex = 141
        Me.btnNOVO.Text = "Novo"
        Me.btnNOVO.UseVisualStyleBackColor = True
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.lblDICA)
        Me.SecPANEL1.Controls.Add(Me.Label3)
        Me.SecPANEL1.Controls.Add(Me.btnINCLUIR)
        Me.SecPANEL1.Controls.Add(Me.cboCAMPO)
        Me.SecPANEL1.Location = New System.Drawing.Point(15, 97)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(376, 110)
        Me.SecPANEL1.TabIndex = 143
        '
        'lblDICA
        '
        Me.lblDICA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDICA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDICA.Location = New System.Drawing.Point(11, 60)
        Me.lblDICA.Name = "lblDICA"
        Me.lblDICA.Size = New System.Drawing.Size(351, 40)
        Me.lblDICA.TabIndex = 145
        Me.lblDICA.Text = "-"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 13)
        Me.Label3.TabIndex = 144
        Me.Label3.Text = "Incluir campo"
        '
        'btnINCLUIR
        '
        Me.btnINCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnINCLUIR.Enabled = False
        Me.btnINCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINCLUIR.Location = New System.Drawing.Point(278, 37)
        Me.btnINCLUIR.Name = "btnINCLUIR"
        Me.btnINCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnINCLUIR.TabIndex = 143
        Me.btnINCLUIR.Text = "Incluir"
        Me.btnINCLUIR.UseVisualStyleBackColor = True
        '
        'cboCAMPO
        '
        Me.cboCAMPO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCAMPO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCAMPO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCAMPO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCAMPO.Enabled = False
        Me.cboCAMPO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCAMPO.FormattingEnabled = True
        Me.cboCAMPO.Location = New System.Drawing.Point(14, 36)
        Me.cboCAMPO.MaxLength = 50
        Me.cboCAMPO.Name = "cboCAMPO"
        Me.cboCAMPO.Size = New System.Drawing.Size(258, 21)
        Me.cboCAMPO.TabIndex = 142
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.Location = New System.Drawing.Point(105, 413)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnFECHAR.TabIndex = 145
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'btnSALVAR
        '
        Me.btnSALVAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSALVAR.Enabled = False
        Me.btnSALVAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSALVAR.Location = New System.Drawing.Point(15, 413)
        Me.btnSALVAR.Name = "btnSALVAR"
        Me.btnSALVAR.Size = New System.Drawing.Size(84, 20)
        Me.btnSALVAR.TabIndex = 144
        Me.btnSALVAR.Text = "Salvar"
        Me.btnSALVAR.UseVisualStyleBackColor = True
        '
        'pnlETIQUETA
        '
        Me.pnlETIQUETA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlETIQUETA.BackColor = System.Drawing.Color.White
        Me.pnlETIQUETA.Location = New System.Drawing.Point(15, 217)
        Me.pnlETIQUETA.Name = "pnlETIQUETA"
        Me.pnlETIQUETA.Size = New System.Drawing.Size(376, 187)
        Me.pnlETIQUETA.TabIndex = 146
        '
        'lnkCONFIGURAR
        '
        Me.lnkCONFIGURAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkCONFIGURAR.AutoSize = True
        Me.lnkCONFIGURAR.Enabled = False
        Me.lnkCONFIGURAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCONFIGURAR.Location = New System.Drawing.Point(281, 417)
        Me.lnkCONFIGURAR.Name = "lnkCONFIGURAR"
        Me.lnkCONFIGURAR.Size = New System.Drawing.Size(110, 13)
        Me.lnkCONFIGURAR.TabIndex = 147
        Me.lnkCONFIGURAR.TabStop = True
        Me.lnkCONFIGURAR.Text = "Configurar Página"
        '
        'pnlADICIONAR_LAYOUT
        '
        Me.pnlADICIONAR_LAYOUT.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlADICIONAR_LAYOUT.Controls.Add(Me.txtADD_LAYOUT)
        Me.pnlADICIONAR_LAYOUT.Controls.Add(Me.btnADD_LAYOUT_OK)
        Me.pnlADICIONAR_LAYOUT.Controls.Add(Me.btnADD_LAYOUT_FECHAR)
        Me.pnlADICIONAR_LAYOUT.Controls.Add(Me.Label76)
        Me.pnlADICIONAR_LAYOUT.Location = New System.Drawing.Point(397, 12)
        Me.pnlADICIONAR_LAYOUT.Name = "pnlADICIONAR_LAYOUT"
        Me.pnlADICIONAR_LAYOUT.Size = New System.Drawing.Size(246, 94)
        Me.pnlADICIONAR_LAYOUT.TabIndex = 162
        Me.pnlADICIONAR_LAYOUT.Visible = False
        '
        'txtADD_LAYOUT
        '
        Me.txtADD_LAYOUT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtADD_LAYOUT.Location = New System.Drawing.Point(10, 35)
        Me.txtADD_LAYOUT.MaxLength = 100
        Me.txtADD_LAYOUT.Name = "txtADD_LAYOUT"
        Me.txtADD_LAYOUT.Size = New System.Drawing.Size(221, 21)
        Me.txtADD_LAYOUT.TabIndex = 0
        '
        'btnADD_LAYOUT_OK
        '
        Me.btnADD_LAYOUT_OK.Location = New System.Drawing.Point(75, 62)
        Me.btnADD_LAYOUT_OK.Name = "btnADD_LAYOUT_OK"
        Me.btnADD_LAYOUT_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnADD_LAYOUT_OK.TabIndex = 1
        Me.btnADD_LAYOUT_OK.Text = "OK"
        Me.btnADD_LAYOUT_OK.UseVisualStyleBackColor = True
        '
        'btnADD_LAYOUT_FECHAR
        '
        Me.btnADD_LAYOUT_FECHAR.Location = New System.Drawing.Point(156, 62)
        Me.btnADD_LAYOUT_FECHAR.Name = "btnADD_LAYOUT_FECHAR"
        Me.btnADD_LAYOUT_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnADD_LAYOUT_FECHAR.TabIndex = 2
        Me.btnADD_LAYOUT_FECHAR.Text = "Fechar"
        Me.btnADD_LAYOUT_FECHAR.UseVisualStyleBackColor = True
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(7, 8)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(117, 13)
        Me.Label76.TabIndex = 27
        Me.Label76.Text = "Adicionar Layout"
        '
        'pnlCONFIG_PAGINA
        '
        Me.pnlCONFIG_PAGINA.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.btnPAGINA_OK)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.txtFOLHA_ALTURA)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.txtFOLHA_LARGURA)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.Label12)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.Label13)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.cboORIENTACAO)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.Label11)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.txtMARGEM_SUPERIOR)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.txtETIQUETAS_VERTICAL)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.Label9)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.txtETIQUETAS_HORIZONTAL)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.Label8)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.txtLARGURA)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.Label6)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.txtALTURA)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.Label5)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.cboTIPO_FOLHA)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.txtMARGEM_ESQUERDA)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.Label4)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.Label7)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.Label10)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.btnPAGINA_FECHAR)
        Me.pnlCONFIG_PAGINA.Controls.Add(Me.Label16)
        Me.pnlCONFIG_PAGINA.Location = New System.Drawing.Point(397, 112)
        Me.pnlCONFIG_PAGINA.Name = "pnlCONFIG_PAGINA"
        Me.pnlCONFIG_PAGINA.Size = New System.Drawing.Size(368, 335)
        Me.pnlCONFIG_PAGINA.TabIndex = 163
        Me.pnlCONFIG_PAGINA.Visible = False
        '
        'btnPAGINA_OK
        '
        Me.btnPAGINA_OK.Location = New System.Drawing.Point(188, 302)
        Me.btnPAGINA_OK.Name = "btnPAGINA_OK"
        Me.btnPAGINA_OK.Size = New System.Drawing.Size(75, 20)
        Me.btnPAGINA_OK.TabIndex = 10
        Me.btnPAGINA_OK.Text = "OK"
        Me.btnPAGINA_OK.UseVisualStyleBackColor = True
        '
        'txtFOLHA_ALTURA
        '
        Me.txtFOLHA_ALTURA.Enabled = False
        Me.txtFOLHA_ALTURA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFOLHA_ALTURA.Location = New System.Drawing.Point(208, 59)
        Me.txtFOLHA_ALTURA.MaxLength = 5
        Me.txtFOLHA_ALTURA.Name = "txtFOLHA_ALTURA"
        Me.txtFOLHA_ALTURA.Size = New System.Drawing.Size(65, 21)
        Me.txtFOLHA_ALTURA.TabIndex = 1
        '
        'txtFOLHA_LARGURA
        '
        Me.txtFOLHA_LARGURA.Enabled = False
        Me.txtFOLHA_LARGURA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFOLHA_LARGURA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFOLHA_LARGURA.Location = New System.Drawing.Point(208, 86)
        Me.txtFOLHA_LARGURA.MaxLength = 5
        Me.txtFOLHA_LARGURA.Name = "txtFOLHA_LARGURA"
        Me.txtFOLHA_LARGURA.Size = New System.Drawing.Size(65, 21)
        Me.txtFOLHA_LARGURA.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(16, 94)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(113, 13)
        Me.Label12.TabIndex = 105
        Me.Label12.Text = "Folha largura (cm)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(16, 67)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(105, 13)
        Me.Label13.TabIndex = 104
        Me.Label13.Text = "Folha altura (cm)"
        '
        'cboORIENTACAO
        '
        Me.cboORIENTACAO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboORIENTACAO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboORIENTACAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboORIENTACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboORIENTACAO.FormattingEnabled = True
        Me.cboORIENTACAO.Location = New System.Drawing.Point(208, 275)
        Me.cboORIENTACAO.Name = "cboORIENTACAO"
        Me.cboORIENTACAO.Size = New System.Drawing.Size(145, 21)
        Me.cboORIENTACAO.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(16, 283)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 13)
        Me.Label11.TabIndex = 102
        Me.Label11.Text = "Orientação"
        '
        'txtMARGEM_SUPERIOR
        '
        Me.txtMARGEM_SUPERIOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMARGEM_SUPERIOR.Location = New System.Drawing.Point(208, 113)
        Me.txtMARGEM_SUPERIOR.MaxLength = 5
        Me.txtMARGEM_SUPERIOR.Name = "txtMARGEM_SUPERIOR"
        Me.txtMARGEM_SUPERIOR.Size = New System.Drawing.Size(65, 21)
        Me.txtMARGEM_SUPERIOR.TabIndex = 3
        Me.txtMARGEM_SUPERIOR.Text = "1"
        '
        'txtETIQUETAS_VERTICAL
        '
        Me.txtETIQUETAS_VERTICAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtETIQUETAS_VERTICAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtETIQUETAS_VERTICAL.Location = New System.Drawing.Point(208, 248)
        Me.txtETIQUETAS_VERTICAL.MaxLength = 2
        Me.txtETIQUETAS_VERTICAL.Name = "txtETIQUETAS_VERTICAL"
        Me.txtETIQUETAS_VERTICAL.Size = New System.Drawing.Size(65, 21)
        Me.txtETIQUETAS_VERTICAL.TabIndex = 8
        Me.txtETIQUETAS_VERTICAL.Text = "5"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(16, 256)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(159, 13)
        Me.Label9.TabIndex = 101
        Me.Label9.Text = "Nº de etiquetas no vertical"
        '
        'txtETIQUETAS_HORIZONTAL
        '
        Me.txtETIQUETAS_HORIZONTAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtETIQUETAS_HORIZONTAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtETIQUETAS_HORIZONTAL.Location = New System.Drawing.Point(208, 221)
        Me.txtETIQUETAS_HORIZONTAL.MaxLength = 2
        Me.txtETIQUETAS_HORIZONTAL.Name = "txtETIQUETAS_HORIZONTAL"
        Me.txtETIQUETAS_HORIZONTAL.Size = New System.Drawing.Size(65, 21)
        Me.txtETIQUETAS_HORIZONTAL.TabIndex = 7
        Me.txtETIQUETAS_HORIZONTAL.Text = "2"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(16, 229)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(173, 13)
        Me.Label8.TabIndex = 99
        Me.Label8.Text = "Nº de etiquetas no horizontal"
        '
        'txtLARGURA
        '
        Me.txtLARGURA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLARGURA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtLARGURA.Location = New System.Drawing.Point(208, 194)
        Me.txtLARGURA.MaxLength = 5
        Me.txtLARGURA.Name = "txtLARGURA"
        Me.txtLARGURA.Size = New System.Drawing.Size(65, 21)
        Me.txtLARGURA.TabIndex = 6
        Me.txtLARGURA.Text = "10"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(16, 202)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 13)
        Me.Label6.TabIndex = 96
        Me.Label6.Text = "Largura da etiqueta (cm)"
        '
        'txtALTURA
        '
        Me.txtALTURA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtALTURA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtALTURA.Location = New System.Drawing.Point(208, 167)
        Me.txtALTURA.MaxLength = 5
        Me.txtALTURA.Name = "txtALTURA"
        Me.txtALTURA.Size = New System.Drawing.Size(65, 21)
        Me.txtALTURA.TabIndex = 5
        Me.txtALTURA.Text = "5"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(16, 175)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 13)
        Me.Label5.TabIndex = 94
        Me.Label5.Text = "Altura da etiqueta (cm)"
        '
        'cboTIPO_FOLHA
        '
        Me.cboTIPO_FOLHA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_FOLHA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_FOLHA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_FOLHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_FOLHA.FormattingEnabled = True
        Me.cboTIPO_FOLHA.Location = New System.Drawing.Point(208, 32)
        Me.cboTIPO_FOLHA.Name = "cboTIPO_FOLHA"
        Me.cboTIPO_FOLHA.Size = New System.Drawing.Size(145, 21)
        Me.cboTIPO_FOLHA.TabIndex = 0
        '
        'txtMARGEM_ESQUERDA
        '
        Me.txtMARGEM_ESQUERDA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMARGEM_ESQUERDA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMARGEM_ESQUERDA.Location = New System.Drawing.Point(208, 140)
        Me.txtMARGEM_ESQUERDA.MaxLength = 5
        Me.txtMARGEM_ESQUERDA.Name = "txtMARGEM_ESQUERDA"
        Me.txtMARGEM_ESQUERDA.Size = New System.Drawing.Size(65, 21)
        Me.txtMARGEM_ESQUERDA.TabIndex = 4
        Me.txtMARGEM_ESQUERDA.Text = "1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(16, 148)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(141, 13)
        Me.Label4.TabIndex = 90
        Me.Label4.Text = "Margem esquerda (cm)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(16, 121)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 13)
        Me.Label7.TabIndex = 89
        Me.Label7.Text = "Margem superior (cm)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(16, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 13)
        Me.Label10.TabIndex = 88
        Me.Label10.Text = "Tipo de folha"
        '
        'btnPAGINA_FECHAR
        '
        Me.btnPAGINA_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPAGINA_FECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnPAGINA_FECHAR.Location = New System.Drawing.Point(269, 302)
        Me.btnPAGINA_FECHAR.Name = "btnPAGINA_FECHAR"
        Me.btnPAGINA_FECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnPAGINA_FECHAR.TabIndex = 11
        Me.btnPAGINA_FECHAR.Text = "Fechar"
        Me.btnPAGINA_FECHAR.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(5, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(168, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Configurações de Página"
        '
        'pnlTEXTO_FIXO
        '
        Me.pnlTEXTO_FIXO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTEXTO_FIXO.Controls.Add(Me.txtTEXTO_FIXO)
        Me.pnlTEXTO_FIXO.Controls.Add(Me.btnTEXTO_FIXO_OK)
        Me.pnlTEXTO_FIXO.Controls.Add(Me.btnTEXTO_FIXO_CANCELAR)
        Me.pnlTEXTO_FIXO.Controls.Add(Me.Label19)
        Me.pnlTEXTO_FIXO.Location = New System.Drawing.Point(12, 436)
        Me.pnlTEXTO_FIXO.Name = "pnlTEXTO_FIXO"
        Me.pnlTEXTO_FIXO.Size = New System.Drawing.Size(292, 133)
        Me.pnlTEXTO_FIXO.TabIndex = 164
        Me.pnlTEXTO_FIXO.Visible = False
        '
        'txtTEXTO_FIXO
        '
        Me.txtTEXTO_FIXO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEXTO_FIXO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtTEXTO_FIXO.Location = New System.Drawing.Point(8, 33)
        Me.txtTEXTO_FIXO.MaxLength = 1000
        Me.txtTEXTO_FIXO.Multiline = True
        Me.txtTEXTO_FIXO.Name = "txtTEXTO_FIXO"
        Me.txtTEXTO_FIXO.Size = New System.Drawing.Size(275, 65)
        Me.txtTEXTO_FIXO.TabIndex = 93
        '
        'btnTEXTO_FIXO_OK
        '
        Me.btnTEXTO_FIXO_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTEXTO_FIXO_OK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnTEXTO_FIXO_OK.Location = New System.Drawing.Point(109, 104)
        Me.btnTEXTO_FIXO_OK.Name = "btnTEXTO_FIXO_OK"
        Me.btnTEXTO_FIXO_OK.Size = New System.Drawing.Size(84, 20)
        Me.btnTEXTO_FIXO_OK.TabIndex = 98
        Me.btnTEXTO_FIXO_OK.Text = "OK"
        Me.btnTEXTO_FIXO_OK.UseVisualStyleBackColor = True
        '
        'btnTEXTO_FIXO_CANCELAR
        '
        Me.btnTEXTO_FIXO_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTEXTO_FIXO_CANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnTEXTO_FIXO_CANCELAR.Location = New System.Drawing.Point(199, 104)
        Me.btnTEXTO_FIXO_CANCELAR.Name = "btnTEXTO_FIXO_CANCELAR"
        Me.btnTEXTO_FIXO_CANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnTEXTO_FIXO_CANCELAR.TabIndex = 99
        Me.btnTEXTO_FIXO_CANCELAR.Text = "Cancelar"
        Me.btnTEXTO_FIXO_CANCELAR.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(5, 5)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(84, 16)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Texto Fixo"
        '
        'frmETIQUETAS_CONFIG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(403, 442)
        Me.Controls.Add(Me.pnlTEXTO_FIXO)
        Me.Controls.Add(Me.pnlCONFIG_PAGINA)
        Me.Controls.Add(Me.pnlADICIONAR_LAYOUT)
        Me.Controls.Add(Me.lnkCONFIGURAR)
        Me.Controls.Add(Me.pnlETIQUETA)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Controls.Add(Me.btnSALVAR)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Controls.Add(Me.btnEXCLUIR)
        Me.Controls.Add(Me.btnNOVO)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboLAYOUT)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(409, 474)
        Me.Name = "frmETIQUETAS_CONFIG"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurações de Etiquetas"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        Me.pnlADICIONAR_LAYOUT.ResumeLayout(False)
        Me.pnlADICIONAR_LAYOUT.PerformLayout()
        Me.pnlCONFIG_PAGINA.ResumeLayout(False)
        Me.pnlCONFIG_PAGINA.PerformLayout()
        Me.pnlTEXTO_FIXO.ResumeLayout(False)
        Me.pnlTEXTO_FIXO.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboLAYOUT As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents btnEXCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnNOVO As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents lblDICA As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnINCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents cboCAMPO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnSALVAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlETIQUETA As Galnelia.ControlsNet.secPANEL
    Friend WithEvents lnkCONFIGURAR As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlADICIONAR_LAYOUT As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnADD_LAYOUT_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnADD_LAYOUT_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents txtADD_LAYOUT As Galnelia.ControlsNet.secTEXT
    Friend WithEvents pnlCONFIG_PAGINA As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnPAGINA_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents txtFOLHA_ALTURA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtFOLHA_LARGURA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboORIENTACAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtMARGEM_SUPERIOR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtETIQUETAS_VERTICAL As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtETIQUETAS_HORIZONTAL As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtLARGURA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtALTURA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_FOLHA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents txtMARGEM_ESQUERDA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnPAGINA_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents pnlTEXTO_FIXO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents txtTEXTO_FIXO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents btnTEXTO_FIXO_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnTEXTO_FIXO_CANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label19 As System.Windows.Forms.Label
End Class
