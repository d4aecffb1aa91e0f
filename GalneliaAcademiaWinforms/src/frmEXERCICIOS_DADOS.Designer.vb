<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEXERCICIOS_DADOS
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEXERCICIOS_DADOS))
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL()
        Me.btnORDEMESQ = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnORDEMDIR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnADD = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnREM = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.pnlFOTOS_VIDEOS = New Galnelia.ControlsNet.secPANEL()
        Me.lstIMAGENS = New System.Windows.Forms.ListView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkALONGAMENTO = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboEXECUCAO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.txtDESCRICAO = New Galnelia.ControlsNet.secTEXT()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNOME = New Galnelia.ControlsNet.secTEXT()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblSTATUS = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlTIPOARQUIVO = New Galnelia.ControlsNet.secPANEL()
        Me.optVIDEO = New System.Windows.Forms.RadioButton()
        Me.optFOTO = New System.Windows.Forms.RadioButton()
        Me.btnOK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlPROCESSANDO = New Galnelia.ControlsNet.secPANEL()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.pnlFOTOS_VIDEOS.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTIPOARQUIVO.SuspendLayout()
        Me.pnlPROCESSANDO.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(101, 482)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnCANCELAR.TabIndex = 1
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(14, 482)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(81, 20)
        Me.btnCONCLUIR.TabIndex = 0
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.btnORDEMESQ)
        Me.Panel1.Controls.Add(Me.btnORDEMDIR)
        Me.Panel1.Controls.Add(Me.btnADD)
        Me.Panel1.Controls.Add(Me.btnREM)
        Me.Panel1.Controls.Add(Me.pnlFOTOS_VIDEOS)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.chkALONGAMENTO)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.cboEXECUCAO)
        Me.Panel1.Controls.Add(Me.txtDESCRICAO)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtNOME)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 59)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(690, 407)
        Me.Panel1.TabIndex = 18
        '
        'btnORDEMESQ
        '
        Me.btnORDEMESQ.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnORDEMESQ.BackColor = System.Drawing.Color.Transparent
        Me.btnORDEMESQ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnORDEMESQ.FlatAppearance.BorderSize = 0
        Me.btnORDEMESQ.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnORDEMESQ.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnORDEMESQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnORDEMESQ.Image = My.Resources.Resources.btESQ
        Me.btnORDEMESQ.Location = New System.Drawing.Point(572, 227)
        Me.btnORDEMESQ.Name = "btnORDEMESQ"
        Me.btnORDEMESQ.Size = New System.Drawing.Size(21, 21)
        Me.btnORDEMESQ.TabIndex = 4
        Me.btnORDEMESQ.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnORDEMESQ, "Mudar para uma posição anterior ao arquivo selecionado")
        Me.btnORDEMESQ.UseVisualStyleBackColor = False
        '
        'btnORDEMDIR
        '
        Me.btnORDEMDIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnORDEMDIR.BackColor = System.Drawing.Color.Transparent
        Me.btnORDEMDIR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnORDEMDIR.FlatAppearance.BorderSize = 0
        Me.btnORDEMDIR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnORDEMDIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnORDEMDIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnORDEMDIR.Image = My.Resources.Resources.btDIR
        Me.btnORDEMDIR.Location = New System.Drawing.Point(599, 227)
        Me.btnORDEMDIR.Name = "btnORDEMDIR"
        Me.btnORDEMDIR.Size = New System.Drawing.Size(21, 21)
        Me.btnORDEMDIR.TabIndex = 5
        Me.btnORDEMDIR.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnORDEMDIR, "Mudar para uma posição posterior ao arquivo selecionado")
        Me.btnORDEMDIR.UseVisualStyleBackColor = False
        '
        'btnADD
        '
        Me.btnADD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnADD.BackColor = System.Drawing.Color.Transparent
        Me.btnADD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnADD.FlatAppearance.BorderSize = 0
        Me.btnADD.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnADD.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnADD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnADD.Image = My.Resources.Resources.adicionar
        Me.btnADD.Location = New System.Drawing.Point(626, 227)
        Me.btnADD.Name = "btnADD"
        Me.btnADD.Size = New System.Drawing.Size(21, 21)
        Me.btnADD.TabIndex = 6
        Me.btnADD.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnADD, "Incluir arquivo(s)")
        Me.btnADD.UseVisualStyleBackColor = False
        '
        'btnREM
        '
        Me.btnREM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnREM.BackColor = System.Drawing.Color.Transparent
        Me.btnREM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnREM.FlatAppearance.BorderSize = 0
        Me.btnREM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnREM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnREM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnREM.Image = My.Resources.Resources.remover
        Me.btnREM.Location = New System.Drawing.Point(653, 227)
        Me.btnREM.Name = "btnREM"
        Me.btnREM.Size = New System.Drawing.Size(21, 21)
        Me.btnREM.TabIndex = 7
        Me.btnREM.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnREM, "Excluir arquivo(s) selecionado(s)")
        Me.btnREM.UseVisualStyleBackColor = False
        '
        'pnlFOTOS_VIDEOS
        '
        Me.pnlFOTOS_VIDEOS.AutoScroll = True
        Me.pnlFOTOS_VIDEOS.BackColor = System.Drawing.Color.White
        Me.pnlFOTOS_VIDEOS.Controls.Add(Me.lstIMAGENS)
        Me.pnlFOTOS_VIDEOS.Location = New System.Drawing.Point(145, 254)
        Me.pnlFOTOS_VIDEOS.Margin = New System.Windows.Forms.Padding(10)
        Me.pnlFOTOS_VIDEOS.Name = "pnlFOTOS_VIDEOS"
        Me.pnlFOTOS_VIDEOS.Size = New System.Drawing.Size(529, 145)
        Me.pnlFOTOS_VIDEOS.TabIndex = 100
        '
        'lstIMAGENS
        '
        Me.lstIMAGENS.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lstIMAGENS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstIMAGENS.LabelEdit = True
        Me.lstIMAGENS.Location = New System.Drawing.Point(3, 4)
        Me.lstIMAGENS.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.lstIMAGENS.Name = "lstIMAGENS"
        Me.lstIMAGENS.Size = New System.Drawing.Size(523, 139)
        Me.lstIMAGENS.TabIndex = 0
        Me.lstIMAGENS.UseCompatibleStateImageBehavior = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 258)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Fotos/Vídeos"
        '
        'chkALONGAMENTO
        '
        Me.chkALONGAMENTO.AutoSize = True
        Me.chkALONGAMENTO.Location = New System.Drawing.Point(145, 227)
        Me.chkALONGAMENTO.Name = "chkALONGAMENTO"
        Me.chkALONGAMENTO.Size = New System.Drawing.Size(174, 17)
        Me.chkALONGAMENTO.TabIndex = 3
        Me.chkALONGAMENTO.TabStop = False
        Me.chkALONGAMENTO.Text = "Exercício de Alongamento"
        Me.chkALONGAMENTO.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(15, 207)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 13)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Execução"
        '
        'cboEXECUCAO
        '
        Me.cboEXECUCAO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboEXECUCAO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboEXECUCAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEXECUCAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboEXECUCAO.FormattingEnabled = True
        Me.cboEXECUCAO.Location = New System.Drawing.Point(145, 199)
        Me.cboEXECUCAO.Name = "cboEXECUCAO"
        Me.cboEXECUCAO.Size = New System.Drawing.Size(146, 21)
        Me.cboEXECUCAO.TabIndex = 2
        '
        'txtDESCRICAO
        '
        Me.txtDESCRICAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDESCRICAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDESCRICAO.Location = New System.Drawing.Point(145, 81)
        Me.txtDESCRICAO.MaxLength = 1024
        Me.txtDESCRICAO.Multiline = True
        Me.txtDESCRICAO.Name = "txtDESCRICAO"
        Me.txtDESCRICAO.Size = New System.Drawing.Size(529, 112)
        Me.txtDESCRICAO.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 89)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Descrição"
        '
        'txtNOME
        '
        Me.txtNOME.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNOME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME.Location = New System.Drawing.Point(145, 54)
        Me.txtNOME.MaxLength = 50
        Me.txtNOME.Name = "txtNOME"
        Me.txtNOME.Size = New System.Drawing.Size(343, 21)
        Me.txtNOME.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Nome"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Dados de Identificação"
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.Location = New System.Drawing.Point(146, 31)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(89, 13)
        Me.lblSTATUS.TabIndex = 17
        Me.lblSTATUS.Text = "Incluir - Editar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 18)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Exercícios |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iEXERCICIOS
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        '
        'pnlTIPOARQUIVO
        '
        Me.pnlTIPOARQUIVO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTIPOARQUIVO.Controls.Add(Me.optVIDEO)
        Me.pnlTIPOARQUIVO.Controls.Add(Me.optFOTO)
        Me.pnlTIPOARQUIVO.Controls.Add(Me.btnOK)
        Me.pnlTIPOARQUIVO.Controls.Add(Me.btnFECHAR)
        Me.pnlTIPOARQUIVO.Controls.Add(Me.Label7)
        Me.pnlTIPOARQUIVO.Location = New System.Drawing.Point(459, 488)
        Me.pnlTIPOARQUIVO.Name = "pnlTIPOARQUIVO"
        Me.pnlTIPOARQUIVO.Size = New System.Drawing.Size(224, 120)
        Me.pnlTIPOARQUIVO.TabIndex = 133
        Me.pnlTIPOARQUIVO.Visible = False
        '
        'optVIDEO
        '
        Me.optVIDEO.AutoSize = True
        Me.optVIDEO.Location = New System.Drawing.Point(23, 56)
        Me.optVIDEO.Name = "optVIDEO"
        Me.optVIDEO.Size = New System.Drawing.Size(57, 17)
        Me.optVIDEO.TabIndex = 1
        Me.optVIDEO.TabStop = True
        Me.optVIDEO.Text = "Vídeo"
        Me.optVIDEO.UseVisualStyleBackColor = True
        '
        'optFOTO
        '
        Me.optFOTO.AutoSize = True
        Me.optFOTO.Checked = True
        Me.optFOTO.Location = New System.Drawing.Point(23, 34)
        Me.optFOTO.Name = "optFOTO"
        Me.optFOTO.Size = New System.Drawing.Size(49, 17)
        Me.optFOTO.TabIndex = 0
        Me.optFOTO.TabStop = True
        Me.optFOTO.Text = "Foto"
        Me.optFOTO.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnOK.Location = New System.Drawing.Point(60, 91)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 20)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnFECHAR.Location = New System.Drawing.Point(141, 91)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnFECHAR.TabIndex = 3
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(204, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Selecione o tipo do arquivo"
        '
        'pnlPROCESSANDO
        '
        Me.pnlPROCESSANDO.Controls.Add(Me.ProgressBar1)
        Me.pnlPROCESSANDO.Controls.Add(Me.Label22)
        Me.pnlPROCESSANDO.Location = New System.Drawing.Point(203, 488)
        Me.pnlPROCESSANDO.Name = "pnlPROCESSANDO"
        Me.pnlPROCESSANDO.Size = New System.Drawing.Size(250, 80)
        Me.pnlPROCESSANDO.TabIndex = 134
        Me.pnlPROCESSANDO.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(10, 40)
        Me.ProgressBar1.MarqueeAnimationSpeed = 50
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(230, 18)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 5
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(7, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(233, 16)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Processando..."
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmEXERCICIOS_DADOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(716, 514)
        Me.Controls.Add(Me.pnlPROCESSANDO)
        Me.Controls.Add(Me.pnlTIPOARQUIVO)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEXERCICIOS_DADOS"
        Me.Text = "Cadastro de"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlFOTOS_VIDEOS.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTIPOARQUIVO.ResumeLayout(False)
        Me.pnlTIPOARQUIVO.PerformLayout()
        Me.pnlPROCESSANDO.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Panel1 As ControlsNet.secPANEL
    Friend WithEvents txtNOME As ControlsNet.secTEXT
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDESCRICAO As ControlsNet.secTEXT
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboEXECUCAO As ControlsNet.secCOMBOBOX
    Friend WithEvents chkALONGAMENTO As CheckBox
    Friend WithEvents ToolTip As ToolTip
    Friend WithEvents Label3 As Label
    Friend WithEvents pnlFOTOS_VIDEOS As ControlsNet.secPANEL
    Friend WithEvents btnADD As ControlsNet.secFLATBOTAO
    Friend WithEvents btnREM As ControlsNet.secFLATBOTAO
    Friend WithEvents btnORDEMESQ As ControlsNet.secFLATBOTAO
    Friend WithEvents btnORDEMDIR As ControlsNet.secFLATBOTAO
    Friend WithEvents pnlTIPOARQUIVO As ControlsNet.secPANEL
    Friend WithEvents btnOK As ControlsNet.secBOTAO
    Friend WithEvents btnFECHAR As ControlsNet.secBOTAO
    Friend WithEvents Label7 As Label
    Friend WithEvents optVIDEO As RadioButton
    Friend WithEvents optFOTO As RadioButton
    Friend WithEvents lstIMAGENS As ListView
    Friend WithEvents pnlPROCESSANDO As ControlsNet.secPANEL
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents Label22 As Label
End Class
