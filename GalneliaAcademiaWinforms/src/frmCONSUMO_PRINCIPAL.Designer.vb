<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCONSUMO_PRINCIPAL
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCONSUMO_PRINCIPAL))
        Me.pnlPRINCIPAL = New Galnelia.ControlsNet.secPANEL
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.imgMensagemAviso = New System.Windows.Forms.PictureBox
        Me.lnkMENSAGENS = New System.Windows.Forms.LinkLabel
        Me.Label7 = New System.Windows.Forms.Label
        Me.lnkALT_USER = New System.Windows.Forms.LinkLabel
        Me.lblUSUARIO_NOME = New System.Windows.Forms.Label
        Me.lblTOTAL = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnREMOVER_PRODUTO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.dgvITENS = New System.Windows.Forms.DataGridView
        Me.Label18 = New System.Windows.Forms.Label
        Me.btnFECHAR_VENDA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnADICIONAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtTOTAL = New Galnelia.ControlsNet.secTEXT
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtQUANTIDADE = New Galnelia.ControlsNet.secTEXT
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtPRODUTO_VALOR = New Galnelia.ControlsNet.secTEXT
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtPRODUTO_DESCRICAO = New Galnelia.ControlsNet.secTEXT
        Me.btnPESQUISA_PRODUTO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtPRODUTO_CODIGO = New Galnelia.ControlsNet.secTEXT
        Me.Label11 = New System.Windows.Forms.Label
        Me.cboTIPO_FOTO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.imgFOTO = New System.Windows.Forms.PictureBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtCLASSIFICACAO = New Galnelia.ControlsNet.secTEXT
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtNOME = New Galnelia.ControlsNet.secTEXT
        Me.lblN_FOLHA = New System.Windows.Forms.Label
        Me.txtN_FOLHA = New Galnelia.ControlsNet.secTEXT
        Me.lblN_IDENTIFICADOR = New System.Windows.Forms.Label
        Me.txtN_IDENTIFICADOR = New Galnelia.ControlsNet.secTEXT
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnLIMPAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnLOCALIZAR_BIO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnLOCALIZAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.cboBUSCA_TIPO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtBUSCA_NUMERO = New Galnelia.ControlsNet.secTEXT
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnOPCOES = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnRELATORIOS = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnSAIR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label2 = New System.Windows.Forms.Label
        Me.imgLOGO = New System.Windows.Forms.PictureBox
        Me.ApplicationTitle = New System.Windows.Forms.Label
        Me.pnlPROC_DIGITAL = New Galnelia.ControlsNet.secPANEL
        Me.btnPROC_BIO_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.prgPROC_DIG = New System.Windows.Forms.ProgressBar
        Me.lblPROC_DIG_MSG = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlANI = New Galnelia.ControlsNet.secPANEL
        Me.Label24 = New System.Windows.Forms.Label
        Me.pnlPRINCIPAL.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.imgMensagemAviso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvITENS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFOTO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.imgLOGO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPROC_DIGITAL.SuspendLayout()
        Me.pnlANI.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlPRINCIPAL
        '
        Me.pnlPRINCIPAL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.pnlPRINCIPAL.BackgroundImage = My.Resources.Resources.recepcao_fundo_dentro
        Me.pnlPRINCIPAL.Controls.Add(Me.FlowLayoutPanel1)
        Me.pnlPRINCIPAL.Controls.Add(Me.lblTOTAL)
        Me.pnlPRINCIPAL.Controls.Add(Me.Label6)
        Me.pnlPRINCIPAL.Controls.Add(Me.btnREMOVER_PRODUTO)
        Me.pnlPRINCIPAL.Controls.Add(Me.dgvITENS)
        Me.pnlPRINCIPAL.Controls.Add(Me.Label18)
        Me.pnlPRINCIPAL.Controls.Add(Me.btnFECHAR_VENDA)
        Me.pnlPRINCIPAL.Controls.Add(Me.btnADICIONAR)
        Me.pnlPRINCIPAL.Controls.Add(Me.Label17)
        Me.pnlPRINCIPAL.Controls.Add(Me.txtTOTAL)
        Me.pnlPRINCIPAL.Controls.Add(Me.Label16)
        Me.pnlPRINCIPAL.Controls.Add(Me.txtQUANTIDADE)
        Me.pnlPRINCIPAL.Controls.Add(Me.Label15)
        Me.pnlPRINCIPAL.Controls.Add(Me.txtPRODUTO_VALOR)
        Me.pnlPRINCIPAL.Controls.Add(Me.Label14)
        Me.pnlPRINCIPAL.Controls.Add(Me.txtPRODUTO_DESCRICAO)
        Me.pnlPRINCIPAL.Controls.Add(Me.btnPESQUISA_PRODUTO)
        Me.pnlPRINCIPAL.Controls.Add(Me.Label12)
        Me.pnlPRINCIPAL.Controls.Add(Me.txtPRODUTO_CODIGO)
        Me.pnlPRINCIPAL.Controls.Add(Me.Label11)
        Me.pnlPRINCIPAL.Controls.Add(Me.cboTIPO_FOTO)
        Me.pnlPRINCIPAL.Controls.Add(Me.imgFOTO)
        Me.pnlPRINCIPAL.Controls.Add(Me.Label13)
        Me.pnlPRINCIPAL.Controls.Add(Me.Label9)
        Me.pnlPRINCIPAL.Controls.Add(Me.txtCLASSIFICACAO)
        Me.pnlPRINCIPAL.Controls.Add(Me.Label8)
        Me.pnlPRINCIPAL.Controls.Add(Me.txtNOME)
        Me.pnlPRINCIPAL.Controls.Add(Me.lblN_FOLHA)
        Me.pnlPRINCIPAL.Controls.Add(Me.txtN_FOLHA)
        Me.pnlPRINCIPAL.Controls.Add(Me.lblN_IDENTIFICADOR)
        Me.pnlPRINCIPAL.Controls.Add(Me.txtN_IDENTIFICADOR)
        Me.pnlPRINCIPAL.Controls.Add(Me.Label5)
        Me.pnlPRINCIPAL.Controls.Add(Me.btnLIMPAR)
        Me.pnlPRINCIPAL.Controls.Add(Me.btnLOCALIZAR_BIO)
        Me.pnlPRINCIPAL.Controls.Add(Me.btnLOCALIZAR)
        Me.pnlPRINCIPAL.Controls.Add(Me.cboBUSCA_TIPO)
        Me.pnlPRINCIPAL.Controls.Add(Me.Label1)
        Me.pnlPRINCIPAL.Controls.Add(Me.Label3)
        Me.pnlPRINCIPAL.Controls.Add(Me.Label4)
        Me.pnlPRINCIPAL.Controls.Add(Me.txtBUSCA_NUMERO)
        Me.pnlPRINCIPAL.Controls.Add(Me.Panel1)
        Me.pnlPRINCIPAL.Controls.Add(Me.Label2)
        Me.pnlPRINCIPAL.Controls.Add(Me.imgLOGO)
        Me.pnlPRINCIPAL.Controls.Add(Me.ApplicationTitle)
        Me.pnlPRINCIPAL.Location = New System.Drawing.Point(46, 0)
        Me.pnlPRINCIPAL.Name = "pnlPRINCIPAL"
        Me.pnlPRINCIPAL.Size = New System.Drawing.Size(924, 747)
        Me.pnlPRINCIPAL.TabIndex = 1
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.FlowLayoutPanel1.Controls.Add(Me.imgMensagemAviso)
        Me.FlowLayoutPanel1.Controls.Add(Me.lnkMENSAGENS)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label7)
        Me.FlowLayoutPanel1.Controls.Add(Me.lnkALT_USER)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblUSUARIO_NOME)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(383, 1)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(540, 20)
        Me.FlowLayoutPanel1.TabIndex = 207
        '
        'imgMensagemAviso
        '
        Me.imgMensagemAviso.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgMensagemAviso.Image = My.Resources.Resources.invalido
        Me.imgMensagemAviso.Location = New System.Drawing.Point(518, 3)
        Me.imgMensagemAviso.Name = "imgMensagemAviso"
        Me.imgMensagemAviso.Size = New System.Drawing.Size(19, 17)
        Me.imgMensagemAviso.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgMensagemAviso.TabIndex = 10
        Me.imgMensagemAviso.TabStop = False
        Me.imgMensagemAviso.Visible = False
        '
        'lnkMENSAGENS
        '
        Me.lnkMENSAGENS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkMENSAGENS.AutoSize = True
        Me.lnkMENSAGENS.Location = New System.Drawing.Point(442, 5)
        Me.lnkMENSAGENS.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lnkMENSAGENS.Name = "lnkMENSAGENS"
        Me.lnkMENSAGENS.Size = New System.Drawing.Size(70, 13)
        Me.lnkMENSAGENS.TabIndex = 8
        Me.lnkMENSAGENS.TabStop = True
        Me.lnkMENSAGENS.Text = "Mensagens"
        Me.lnkMENSAGENS.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(416, 5)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(20, 13)
        Me.Label7.TabIndex = 164
        Me.Label7.Text = " | "
        '
        'lnkALT_USER
        '
        Me.lnkALT_USER.ActiveLinkColor = System.Drawing.Color.LightBlue
        Me.lnkALT_USER.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkALT_USER.AutoSize = True
        Me.lnkALT_USER.BackColor = System.Drawing.Color.Transparent
        Me.lnkALT_USER.Location = New System.Drawing.Point(366, 5)
        Me.lnkALT_USER.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lnkALT_USER.Name = "lnkALT_USER"
        Me.lnkALT_USER.Size = New System.Drawing.Size(44, 13)
        Me.lnkALT_USER.TabIndex = 77
        Me.lnkALT_USER.TabStop = True
        Me.lnkALT_USER.Text = "Trocar"
        Me.lnkALT_USER.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lnkALT_USER.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'lblUSUARIO_NOME
        '
        Me.lblUSUARIO_NOME.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUSUARIO_NOME.AutoSize = True
        Me.lblUSUARIO_NOME.BackColor = System.Drawing.Color.Transparent
        Me.lblUSUARIO_NOME.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUSUARIO_NOME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblUSUARIO_NOME.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblUSUARIO_NOME.Location = New System.Drawing.Point(345, 5)
        Me.lblUSUARIO_NOME.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lblUSUARIO_NOME.Name = "lblUSUARIO_NOME"
        Me.lblUSUARIO_NOME.Size = New System.Drawing.Size(15, 13)
        Me.lblUSUARIO_NOME.TabIndex = 5
        Me.lblUSUARIO_NOME.Text = "_"
        Me.lblUSUARIO_NOME.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTOTAL
        '
        Me.lblTOTAL.BackColor = System.Drawing.Color.Transparent
        Me.lblTOTAL.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTOTAL.Location = New System.Drawing.Point(580, 624)
        Me.lblTOTAL.Name = "lblTOTAL"
        Me.lblTOTAL.Size = New System.Drawing.Size(277, 16)
        Me.lblTOTAL.TabIndex = 206
        Me.lblTOTAL.Text = "0,00"
        Me.lblTOTAL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(430, 624)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 16)
        Me.Label6.TabIndex = 205
        Me.Label6.Text = "Total"
        '
        'btnREMOVER_PRODUTO
        '
        Me.btnREMOVER_PRODUTO.BackColor = System.Drawing.Color.Transparent
        Me.btnREMOVER_PRODUTO.BackgroundImage = My.Resources.Resources.remover
        Me.btnREMOVER_PRODUTO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnREMOVER_PRODUTO.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnREMOVER_PRODUTO.FlatAppearance.BorderSize = 0
        Me.btnREMOVER_PRODUTO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnREMOVER_PRODUTO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnREMOVER_PRODUTO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnREMOVER_PRODUTO.Location = New System.Drawing.Point(863, 444)
        Me.btnREMOVER_PRODUTO.Name = "btnREMOVER_PRODUTO"
        Me.btnREMOVER_PRODUTO.Size = New System.Drawing.Size(21, 21)
        Me.btnREMOVER_PRODUTO.TabIndex = 193
        Me.btnREMOVER_PRODUTO.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnREMOVER_PRODUTO, "Remover produto selecionado da lista")
        Me.btnREMOVER_PRODUTO.UseVisualStyleBackColor = False
        '
        'dgvITENS
        '
        Me.dgvITENS.AllowUserToAddRows = False
        Me.dgvITENS.AllowUserToDeleteRows = False
        Me.dgvITENS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvITENS.BackgroundColor = System.Drawing.Color.White
        Me.dgvITENS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvITENS.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvITENS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvITENS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvITENS.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvITENS.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvITENS.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvITENS.Location = New System.Drawing.Point(433, 444)
        Me.dgvITENS.Name = "dgvITENS"
        Me.dgvITENS.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvITENS.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvITENS.RowHeadersVisible = False
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvITENS.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvITENS.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvITENS.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvITENS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvITENS.Size = New System.Drawing.Size(424, 177)
        Me.dgvITENS.TabIndex = 204
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(430, 413)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(52, 18)
        Me.Label18.TabIndex = 203
        Me.Label18.Text = "Itens"
        '
        'btnFECHAR_VENDA
        '
        Me.btnFECHAR_VENDA.BackColor = System.Drawing.Color.Transparent
        Me.btnFECHAR_VENDA.BackgroundImage = CType(resources.GetObject("btnFECHAR_VENDA.BackgroundImage"), System.Drawing.Image)
        Me.btnFECHAR_VENDA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFECHAR_VENDA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFECHAR_VENDA.FlatAppearance.BorderSize = 0
        Me.btnFECHAR_VENDA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnFECHAR_VENDA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnFECHAR_VENDA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFECHAR_VENDA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR_VENDA.ForeColor = System.Drawing.Color.White
        Me.btnFECHAR_VENDA.Location = New System.Drawing.Point(26, 647)
        Me.btnFECHAR_VENDA.Name = "btnFECHAR_VENDA"
        Me.btnFECHAR_VENDA.Size = New System.Drawing.Size(153, 21)
        Me.btnFECHAR_VENDA.TabIndex = 202
        Me.btnFECHAR_VENDA.TabStop = False
        Me.btnFECHAR_VENDA.Text = "Fechar Venda"
        Me.btnFECHAR_VENDA.UseVisualStyleBackColor = False
        '
        'btnADICIONAR
        '
        Me.btnADICIONAR.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnADICIONAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnADICIONAR.Location = New System.Drawing.Point(26, 588)
        Me.btnADICIONAR.Name = "btnADICIONAR"
        Me.btnADICIONAR.Size = New System.Drawing.Size(83, 20)
        Me.btnADICIONAR.TabIndex = 201
        Me.btnADICIONAR.Text = "Adicionar"
        Me.btnADICIONAR.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(23, 560)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 13)
        Me.Label17.TabIndex = 200
        Me.Label17.Text = "Total"
        '
        'txtTOTAL
        '
        Me.txtTOTAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtTOTAL.Location = New System.Drawing.Point(155, 552)
        Me.txtTOTAL.Name = "txtTOTAL"
        Me.txtTOTAL.ReadOnly = True
        Me.txtTOTAL.Size = New System.Drawing.Size(106, 21)
        Me.txtTOTAL.TabIndex = 199
        Me.txtTOTAL.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(23, 533)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 13)
        Me.Label16.TabIndex = 198
        Me.Label16.Text = "Quantidade"
        '
        'txtQUANTIDADE
        '
        Me.txtQUANTIDADE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtQUANTIDADE.Location = New System.Drawing.Point(155, 525)
        Me.txtQUANTIDADE.MaxLength = 10
        Me.txtQUANTIDADE.Name = "txtQUANTIDADE"
        Me.txtQUANTIDADE.Size = New System.Drawing.Size(106, 21)
        Me.txtQUANTIDADE.TabIndex = 197
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(23, 506)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(103, 13)
        Me.Label15.TabIndex = 196
        Me.Label15.Text = "Valor do Produto"
        '
        'txtPRODUTO_VALOR
        '
        Me.txtPRODUTO_VALOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPRODUTO_VALOR.Location = New System.Drawing.Point(155, 498)
        Me.txtPRODUTO_VALOR.Name = "txtPRODUTO_VALOR"
        Me.txtPRODUTO_VALOR.ReadOnly = True
        Me.txtPRODUTO_VALOR.Size = New System.Drawing.Size(106, 21)
        Me.txtPRODUTO_VALOR.TabIndex = 195
        Me.txtPRODUTO_VALOR.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(23, 479)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(129, 13)
        Me.Label14.TabIndex = 194
        Me.Label14.Text = "Descrição do Produto"
        '
        'txtPRODUTO_DESCRICAO
        '
        Me.txtPRODUTO_DESCRICAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPRODUTO_DESCRICAO.Location = New System.Drawing.Point(155, 471)
        Me.txtPRODUTO_DESCRICAO.Name = "txtPRODUTO_DESCRICAO"
        Me.txtPRODUTO_DESCRICAO.ReadOnly = True
        Me.txtPRODUTO_DESCRICAO.Size = New System.Drawing.Size(256, 21)
        Me.txtPRODUTO_DESCRICAO.TabIndex = 193
        Me.txtPRODUTO_DESCRICAO.TabStop = False
        '
        'btnPESQUISA_PRODUTO
        '
        Me.btnPESQUISA_PRODUTO.BackColor = System.Drawing.Color.Transparent
        Me.btnPESQUISA_PRODUTO.BackgroundImage = My.Resources.Resources.btPROCURAR
        Me.btnPESQUISA_PRODUTO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPESQUISA_PRODUTO.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPESQUISA_PRODUTO.FlatAppearance.BorderSize = 0
        Me.btnPESQUISA_PRODUTO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnPESQUISA_PRODUTO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPESQUISA_PRODUTO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPESQUISA_PRODUTO.Location = New System.Drawing.Point(317, 444)
        Me.btnPESQUISA_PRODUTO.Name = "btnPESQUISA_PRODUTO"
        Me.btnPESQUISA_PRODUTO.Size = New System.Drawing.Size(21, 21)
        Me.btnPESQUISA_PRODUTO.TabIndex = 192
        Me.btnPESQUISA_PRODUTO.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnPESQUISA_PRODUTO, "Pesquisa avançada")
        Me.btnPESQUISA_PRODUTO.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(23, 452)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(113, 13)
        Me.Label12.TabIndex = 191
        Me.Label12.Text = "Código do Produto"
        '
        'txtPRODUTO_CODIGO
        '
        Me.txtPRODUTO_CODIGO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPRODUTO_CODIGO.Location = New System.Drawing.Point(155, 444)
        Me.txtPRODUTO_CODIGO.MaxLength = 20
        Me.txtPRODUTO_CODIGO.Name = "txtPRODUTO_CODIGO"
        Me.txtPRODUTO_CODIGO.Size = New System.Drawing.Size(156, 21)
        Me.txtPRODUTO_CODIGO.TabIndex = 190
        Me.txtPRODUTO_CODIGO.Tag = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(23, 413)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(139, 18)
        Me.Label11.TabIndex = 189
        Me.Label11.Text = "Dados da venda"
        '
        'cboTIPO_FOTO
        '
        Me.cboTIPO_FOTO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_FOTO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_FOTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_FOTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_FOTO.FormattingEnabled = True
        Me.cboTIPO_FOTO.Location = New System.Drawing.Point(433, 238)
        Me.cboTIPO_FOTO.MaxLength = 50
        Me.cboTIPO_FOTO.Name = "cboTIPO_FOTO"
        Me.cboTIPO_FOTO.Size = New System.Drawing.Size(161, 21)
        Me.cboTIPO_FOTO.TabIndex = 186
        Me.cboTIPO_FOTO.TabStop = False
        '
        'imgFOTO
        '
        Me.imgFOTO.BackColor = System.Drawing.Color.White
        Me.imgFOTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgFOTO.Location = New System.Drawing.Point(433, 265)
        Me.imgFOTO.Name = "imgFOTO"
        Me.imgFOTO.Size = New System.Drawing.Size(161, 129)
        Me.imgFOTO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgFOTO.TabIndex = 188
        Me.imgFOTO.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(430, 209)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 18)
        Me.Label13.TabIndex = 187
        Me.Label13.Text = "Fotografia"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(23, 354)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(81, 13)
        Me.Label9.TabIndex = 183
        Me.Label9.Text = "Classificação"
        '
        'txtCLASSIFICACAO
        '
        Me.txtCLASSIFICACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCLASSIFICACAO.Location = New System.Drawing.Point(155, 346)
        Me.txtCLASSIFICACAO.Name = "txtCLASSIFICACAO"
        Me.txtCLASSIFICACAO.ReadOnly = True
        Me.txtCLASSIFICACAO.Size = New System.Drawing.Size(256, 21)
        Me.txtCLASSIFICACAO.TabIndex = 182
        Me.txtCLASSIFICACAO.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(23, 327)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 181
        Me.Label8.Text = "Nome"
        '
        'txtNOME
        '
        Me.txtNOME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME.Location = New System.Drawing.Point(155, 319)
        Me.txtNOME.Name = "txtNOME"
        Me.txtNOME.ReadOnly = True
        Me.txtNOME.Size = New System.Drawing.Size(256, 21)
        Me.txtNOME.TabIndex = 180
        Me.txtNOME.TabStop = False
        '
        'lblN_FOLHA
        '
        Me.lblN_FOLHA.AutoSize = True
        Me.lblN_FOLHA.BackColor = System.Drawing.Color.Transparent
        Me.lblN_FOLHA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblN_FOLHA.Location = New System.Drawing.Point(23, 300)
        Me.lblN_FOLHA.Name = "lblN_FOLHA"
        Me.lblN_FOLHA.Size = New System.Drawing.Size(54, 13)
        Me.lblN_FOLHA.TabIndex = 179
        Me.lblN_FOLHA.Text = "Nº Ficha"
        '
        'txtN_FOLHA
        '
        Me.txtN_FOLHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtN_FOLHA.Location = New System.Drawing.Point(155, 292)
        Me.txtN_FOLHA.Name = "txtN_FOLHA"
        Me.txtN_FOLHA.ReadOnly = True
        Me.txtN_FOLHA.Size = New System.Drawing.Size(156, 21)
        Me.txtN_FOLHA.TabIndex = 178
        Me.txtN_FOLHA.TabStop = False
        '
        'lblN_IDENTIFICADOR
        '
        Me.lblN_IDENTIFICADOR.AutoSize = True
        Me.lblN_IDENTIFICADOR.BackColor = System.Drawing.Color.Transparent
        Me.lblN_IDENTIFICADOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblN_IDENTIFICADOR.Location = New System.Drawing.Point(23, 273)
        Me.lblN_IDENTIFICADOR.Name = "lblN_IDENTIFICADOR"
        Me.lblN_IDENTIFICADOR.Size = New System.Drawing.Size(97, 13)
        Me.lblN_IDENTIFICADOR.TabIndex = 177
        Me.lblN_IDENTIFICADOR.Text = "Nº Identificador"
        '
        'txtN_IDENTIFICADOR
        '
        Me.txtN_IDENTIFICADOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtN_IDENTIFICADOR.Location = New System.Drawing.Point(155, 265)
        Me.txtN_IDENTIFICADOR.Name = "txtN_IDENTIFICADOR"
        Me.txtN_IDENTIFICADOR.ReadOnly = True
        Me.txtN_IDENTIFICADOR.Size = New System.Drawing.Size(156, 21)
        Me.txtN_IDENTIFICADOR.TabIndex = 176
        Me.txtN_IDENTIFICADOR.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 209)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(147, 18)
        Me.Label5.TabIndex = 175
        Me.Label5.Text = "Dados da pessoa"
        '
        'btnLIMPAR
        '
        Me.btnLIMPAR.BackColor = System.Drawing.Color.Transparent
        Me.btnLIMPAR.BackgroundImage = My.Resources.Resources.botao_cinza
        Me.btnLIMPAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLIMPAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLIMPAR.FlatAppearance.BorderSize = 0
        Me.btnLIMPAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnLIMPAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnLIMPAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLIMPAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLIMPAR.ForeColor = System.Drawing.Color.White
        Me.btnLIMPAR.Location = New System.Drawing.Point(492, 172)
        Me.btnLIMPAR.Name = "btnLIMPAR"
        Me.btnLIMPAR.Size = New System.Drawing.Size(90, 21)
        Me.btnLIMPAR.TabIndex = 174
        Me.btnLIMPAR.TabStop = False
        Me.btnLIMPAR.Text = "Limpar"
        Me.btnLIMPAR.UseVisualStyleBackColor = False
        '
        'btnLOCALIZAR_BIO
        '
        Me.btnLOCALIZAR_BIO.BackColor = System.Drawing.Color.Transparent
        Me.btnLOCALIZAR_BIO.BackgroundImage = My.Resources.Resources.botao_cinza
        Me.btnLOCALIZAR_BIO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLOCALIZAR_BIO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLOCALIZAR_BIO.FlatAppearance.BorderSize = 0
        Me.btnLOCALIZAR_BIO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnLOCALIZAR_BIO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnLOCALIZAR_BIO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLOCALIZAR_BIO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLOCALIZAR_BIO.ForeColor = System.Drawing.Color.White
        Me.btnLOCALIZAR_BIO.Location = New System.Drawing.Point(588, 172)
        Me.btnLOCALIZAR_BIO.Name = "btnLOCALIZAR_BIO"
        Me.btnLOCALIZAR_BIO.Size = New System.Drawing.Size(176, 21)
        Me.btnLOCALIZAR_BIO.TabIndex = 173
        Me.btnLOCALIZAR_BIO.TabStop = False
        Me.btnLOCALIZAR_BIO.Text = "Localizar com Biometria"
        Me.btnLOCALIZAR_BIO.UseVisualStyleBackColor = False
        '
        'btnLOCALIZAR
        '
        Me.btnLOCALIZAR.BackColor = System.Drawing.Color.Transparent
        Me.btnLOCALIZAR.BackgroundImage = CType(resources.GetObject("btnLOCALIZAR.BackgroundImage"), System.Drawing.Image)
        Me.btnLOCALIZAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLOCALIZAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLOCALIZAR.FlatAppearance.BorderSize = 0
        Me.btnLOCALIZAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnLOCALIZAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnLOCALIZAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLOCALIZAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLOCALIZAR.ForeColor = System.Drawing.Color.White
        Me.btnLOCALIZAR.Location = New System.Drawing.Point(396, 172)
        Me.btnLOCALIZAR.Name = "btnLOCALIZAR"
        Me.btnLOCALIZAR.Size = New System.Drawing.Size(90, 21)
        Me.btnLOCALIZAR.TabIndex = 169
        Me.btnLOCALIZAR.TabStop = False
        Me.btnLOCALIZAR.Text = "Localizar"
        Me.btnLOCALIZAR.UseVisualStyleBackColor = False
        '
        'cboBUSCA_TIPO
        '
        Me.cboBUSCA_TIPO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboBUSCA_TIPO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboBUSCA_TIPO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBUSCA_TIPO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboBUSCA_TIPO.FormattingEnabled = True
        Me.cboBUSCA_TIPO.Location = New System.Drawing.Point(155, 145)
        Me.cboBUSCA_TIPO.Name = "cboBUSCA_TIPO"
        Me.cboBUSCA_TIPO.Size = New System.Drawing.Size(127, 21)
        Me.cboBUSCA_TIPO.TabIndex = 167
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 116)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 18)
        Me.Label1.TabIndex = 170
        Me.Label1.Text = "Identificação da pessoa"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(23, 153)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 171
        Me.Label3.Text = "Tipo de busca"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(23, 180)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 172
        Me.Label4.Text = "Número"
        '
        'txtBUSCA_NUMERO
        '
        Me.txtBUSCA_NUMERO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtBUSCA_NUMERO.Location = New System.Drawing.Point(155, 172)
        Me.txtBUSCA_NUMERO.MaxLength = 50
        Me.txtBUSCA_NUMERO.Name = "txtBUSCA_NUMERO"
        Me.txtBUSCA_NUMERO.Size = New System.Drawing.Size(235, 21)
        Me.txtBUSCA_NUMERO.TabIndex = 168
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = My.Resources.Resources.barra_consumo
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Controls.Add(Me.btnOPCOES)
        Me.Panel1.Controls.Add(Me.btnRELATORIOS)
        Me.Panel1.Controls.Add(Me.btnSAIR)
        Me.Panel1.Location = New System.Drawing.Point(601, 30)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(320, 45)
        Me.Panel1.TabIndex = 22
        '
        'btnOPCOES
        '
        Me.btnOPCOES.FlatAppearance.BorderSize = 0
        Me.btnOPCOES.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnOPCOES.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnOPCOES.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOPCOES.Image = My.Resources.Resources.iCONFIGS_P
        Me.btnOPCOES.Location = New System.Drawing.Point(46, 1)
        Me.btnOPCOES.Name = "btnOPCOES"
        Me.btnOPCOES.Size = New System.Drawing.Size(69, 39)
        Me.btnOPCOES.TabIndex = 30
        Me.btnOPCOES.TabStop = False
        Me.btnOPCOES.Text = "Opções"
        Me.btnOPCOES.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnOPCOES.UseVisualStyleBackColor = True
        '
        'btnRELATORIOS
        '
        Me.btnRELATORIOS.FlatAppearance.BorderSize = 0
        Me.btnRELATORIOS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnRELATORIOS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnRELATORIOS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRELATORIOS.Image = My.Resources.Resources.iREL_P
        Me.btnRELATORIOS.Location = New System.Drawing.Point(120, 1)
        Me.btnRELATORIOS.Name = "btnRELATORIOS"
        Me.btnRELATORIOS.Size = New System.Drawing.Size(111, 39)
        Me.btnRELATORIOS.TabIndex = 29
        Me.btnRELATORIOS.TabStop = False
        Me.btnRELATORIOS.Text = "Relatórios"
        Me.btnRELATORIOS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRELATORIOS.UseVisualStyleBackColor = True
        '
        'btnSAIR
        '
        Me.btnSAIR.FlatAppearance.BorderSize = 0
        Me.btnSAIR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnSAIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnSAIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSAIR.Image = My.Resources.Resources.iSAIR
        Me.btnSAIR.Location = New System.Drawing.Point(236, 1)
        Me.btnSAIR.Name = "btnSAIR"
        Me.btnSAIR.Size = New System.Drawing.Size(69, 39)
        Me.btnSAIR.TabIndex = 26
        Me.btnSAIR.TabStop = False
        Me.btnSAIR.Text = "Sair"
        Me.btnSAIR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSAIR.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(59, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(159, 23)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Galnelia"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'imgLOGO
        '
        Me.imgLOGO.BackColor = System.Drawing.Color.Transparent
        Me.imgLOGO.Image = My.Resources.Resources.imgICONE
        Me.imgLOGO.Location = New System.Drawing.Point(7, 27)
        Me.imgLOGO.Name = "imgLOGO"
        Me.imgLOGO.Size = New System.Drawing.Size(48, 48)
        Me.imgLOGO.TabIndex = 19
        Me.imgLOGO.TabStop = False
        '
        'ApplicationTitle
        '
        Me.ApplicationTitle.BackColor = System.Drawing.Color.Transparent
        Me.ApplicationTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplicationTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ApplicationTitle.Location = New System.Drawing.Point(59, 26)
        Me.ApplicationTitle.Name = "ApplicationTitle"
        Me.ApplicationTitle.Size = New System.Drawing.Size(380, 46)
        Me.ApplicationTitle.TabIndex = 20
        Me.ApplicationTitle.Text = "Academia.Net - Frente de Caixa"
        Me.ApplicationTitle.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'pnlPROC_DIGITAL
        '
        Me.pnlPROC_DIGITAL.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlPROC_DIGITAL.Controls.Add(Me.btnPROC_BIO_FECHAR)
        Me.pnlPROC_DIGITAL.Controls.Add(Me.prgPROC_DIG)
        Me.pnlPROC_DIGITAL.Controls.Add(Me.lblPROC_DIG_MSG)
        Me.pnlPROC_DIGITAL.Location = New System.Drawing.Point(988, 256)
        Me.pnlPROC_DIGITAL.Name = "pnlPROC_DIGITAL"
        Me.pnlPROC_DIGITAL.Size = New System.Drawing.Size(213, 84)
        Me.pnlPROC_DIGITAL.TabIndex = 205
        Me.pnlPROC_DIGITAL.Visible = False
        '
        'btnPROC_BIO_FECHAR
        '
        Me.btnPROC_BIO_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPROC_BIO_FECHAR.Location = New System.Drawing.Point(65, 51)
        Me.btnPROC_BIO_FECHAR.Name = "btnPROC_BIO_FECHAR"
        Me.btnPROC_BIO_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnPROC_BIO_FECHAR.TabIndex = 141
        Me.btnPROC_BIO_FECHAR.TabStop = False
        Me.btnPROC_BIO_FECHAR.Text = "Fechar"
        Me.btnPROC_BIO_FECHAR.UseVisualStyleBackColor = True
        Me.btnPROC_BIO_FECHAR.Visible = False
        '
        'prgPROC_DIG
        '
        Me.prgPROC_DIG.Location = New System.Drawing.Point(20, 48)
        Me.prgPROC_DIG.Name = "prgPROC_DIG"
        Me.prgPROC_DIG.Size = New System.Drawing.Size(171, 18)
        Me.prgPROC_DIG.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.prgPROC_DIG.TabIndex = 123
        '
        'lblPROC_DIG_MSG
        '
        Me.lblPROC_DIG_MSG.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPROC_DIG_MSG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblPROC_DIG_MSG.Location = New System.Drawing.Point(3, 18)
        Me.lblPROC_DIG_MSG.Name = "lblPROC_DIG_MSG"
        Me.lblPROC_DIG_MSG.Size = New System.Drawing.Size(207, 18)
        Me.lblPROC_DIG_MSG.TabIndex = 122
        Me.lblPROC_DIG_MSG.Text = "Procurando..."
        Me.lblPROC_DIG_MSG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlANI
        '
        Me.pnlANI.BackColor = System.Drawing.Color.White
        Me.pnlANI.BackgroundImage = My.Resources.Resources.sensor_ani1
        Me.pnlANI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pnlANI.Controls.Add(Me.Label24)
        Me.pnlANI.Location = New System.Drawing.Point(988, 346)
        Me.pnlANI.Name = "pnlANI"
        Me.pnlANI.Size = New System.Drawing.Size(260, 260)
        Me.pnlANI.TabIndex = 205
        Me.pnlANI.Visible = False
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(1, 3)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(257, 39)
        Me.Label24.TabIndex = 105
        Me.Label24.Text = "Posicione o dedo no scanner"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmCONSUMO_PRINCIPAL
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.recepcao_fundo_fora
        Me.ClientSize = New System.Drawing.Size(1016, 746)
        Me.Controls.Add(Me.pnlPROC_DIGITAL)
        Me.Controls.Add(Me.pnlANI)
        Me.Controls.Add(Me.pnlPRINCIPAL)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCONSUMO_PRINCIPAL"
        Me.Text = "Frente de Caixa - Galnelia Academia.Net"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlPRINCIPAL.ResumeLayout(False)
        Me.pnlPRINCIPAL.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.imgMensagemAviso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvITENS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFOTO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.imgLOGO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPROC_DIGITAL.ResumeLayout(False)
        Me.pnlANI.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlPRINCIPAL As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents imgLOGO As System.Windows.Forms.PictureBox
    Friend WithEvents ApplicationTitle As System.Windows.Forms.Label
    Friend WithEvents btnSAIR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnOPCOES As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnRELATORIOS As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnLIMPAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnLOCALIZAR_BIO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnLOCALIZAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents cboBUSCA_TIPO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBUSCA_NUMERO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCLASSIFICACAO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNOME As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lblN_FOLHA As System.Windows.Forms.Label
    Friend WithEvents txtN_FOLHA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lblN_IDENTIFICADOR As System.Windows.Forms.Label
    Friend WithEvents txtN_IDENTIFICADOR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_FOTO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents imgFOTO As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtPRODUTO_CODIGO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtPRODUTO_VALOR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtPRODUTO_DESCRICAO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents btnPESQUISA_PRODUTO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtTOTAL As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtQUANTIDADE As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnFECHAR_VENDA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnADICIONAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnREMOVER_PRODUTO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents dgvITENS As System.Windows.Forms.DataGridView
    Friend WithEvents pnlANI As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents pnlPROC_DIGITAL As Galnelia.ControlsNet.secPANEL
    Friend WithEvents prgPROC_DIG As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPROC_DIG_MSG As System.Windows.Forms.Label
    Friend WithEvents btnPROC_BIO_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents lblTOTAL As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents imgMensagemAviso As System.Windows.Forms.PictureBox
    Friend WithEvents lnkMENSAGENS As System.Windows.Forms.LinkLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lnkALT_USER As System.Windows.Forms.LinkLabel
    Friend WithEvents lblUSUARIO_NOME As System.Windows.Forms.Label

End Class
