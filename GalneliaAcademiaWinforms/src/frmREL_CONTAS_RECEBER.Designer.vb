<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmREL_CONTAS_RECEBER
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmREL_CONTAS_RECEBER))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblSTATUS = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnOK = New Galnelia.ControlsNet.secBOTAO
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL
        Me.chkPessoasDesligadas = New System.Windows.Forms.CheckBox
        Me.cboTIPO_CONTA_USU = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboUSUARIO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboPRODUTO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboTIPO_PRODUTO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label11 = New System.Windows.Forms.Label
        Me.cboTIPO_PAGAMENTO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboTIPO_SERVICO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkORDEM_DESC = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboTURMA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboORDEM = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboTIPO_DATA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboTIPO_REL = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboCLASSIFICACAO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboSTATUS = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboSERVICO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnREMOVER_PESSOA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnPROCURAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.txtNOME = New Galnelia.ControlsNet.secTEXT
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnDATA_FIM = New Galnelia.ControlsNet.secFLATBOTAO
        Me.mskDATA_INI = New Galnelia.ControlsNet.secMASKED
        Me.btnDATA_INI = New Galnelia.ControlsNet.secFLATBOTAO
        Me.mskDATA_FIM = New Galnelia.ControlsNet.secMASKED
        Me.lblAte = New System.Windows.Forms.Label
        Me.mc = New System.Windows.Forms.MonthCalendar
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecPANEL1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.imgREL
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 137
        Me.PictureBox1.TabStop = False
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblSTATUS.Location = New System.Drawing.Point(151, 31)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(109, 13)
        Me.lblSTATUS.TabIndex = 1
        Me.lblSTATUS.Text = "Contas a Receber"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Relatório |"
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCANCELAR.Location = New System.Drawing.Point(102, 509)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 4
        Me.btnCANCELAR.Text = "Fechar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnOK.Location = New System.Drawing.Point(12, 509)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(84, 20)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.chkPessoasDesligadas)
        Me.SecPANEL1.Controls.Add(Me.cboTIPO_CONTA_USU)
        Me.SecPANEL1.Controls.Add(Me.Label13)
        Me.SecPANEL1.Controls.Add(Me.cboUSUARIO)
        Me.SecPANEL1.Controls.Add(Me.cboPRODUTO)
        Me.SecPANEL1.Controls.Add(Me.Label12)
        Me.SecPANEL1.Controls.Add(Me.cboTIPO_PRODUTO)
        Me.SecPANEL1.Controls.Add(Me.Label11)
        Me.SecPANEL1.Controls.Add(Me.cboTIPO_PAGAMENTO)
        Me.SecPANEL1.Controls.Add(Me.Label10)
        Me.SecPANEL1.Controls.Add(Me.cboTIPO_SERVICO)
        Me.SecPANEL1.Controls.Add(Me.Label9)
        Me.SecPANEL1.Controls.Add(Me.chkORDEM_DESC)
        Me.SecPANEL1.Controls.Add(Me.Label8)
        Me.SecPANEL1.Controls.Add(Me.cboTURMA)
        Me.SecPANEL1.Controls.Add(Me.cboORDEM)
        Me.SecPANEL1.Controls.Add(Me.Label5)
        Me.SecPANEL1.Controls.Add(Me.cboTIPO_DATA)
        Me.SecPANEL1.Controls.Add(Me.Label7)
        Me.SecPANEL1.Controls.Add(Me.cboTIPO_REL)
        Me.SecPANEL1.Controls.Add(Me.cboCLASSIFICACAO)
        Me.SecPANEL1.Controls.Add(Me.Label6)
        Me.SecPANEL1.Controls.Add(Me.cboSTATUS)
        Me.SecPANEL1.Controls.Add(Me.Label4)
        Me.SecPANEL1.Controls.Add(Me.cboSERVICO)
        Me.SecPANEL1.Controls.Add(Me.Label2)
        Me.SecPANEL1.Controls.Add(Me.btnREMOVER_PESSOA)
        Me.SecPANEL1.Controls.Add(Me.btnPROCURAR)
        Me.SecPANEL1.Controls.Add(Me.txtNOME)
        Me.SecPANEL1.Controls.Add(Me.Label3)
        Me.SecPANEL1.Controls.Add(Me.btnDATA_FIM)
        Me.SecPANEL1.Controls.Add(Me.mskDATA_INI)
        Me.SecPANEL1.Controls.Add(Me.btnDATA_INI)
        Me.SecPANEL1.Controls.Add(Me.mskDATA_FIM)
        Me.SecPANEL1.Controls.Add(Me.lblAte)
        Me.SecPANEL1.Location = New System.Drawing.Point(12, 64)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(457, 429)
        Me.SecPANEL1.TabIndex = 2
        '
        'chkPessoasDesligadas
        '
        Me.chkPessoasDesligadas.AutoSize = True
        Me.chkPessoasDesligadas.Location = New System.Drawing.Point(142, 395)
        Me.chkPessoasDesligadas.Name = "chkPessoasDesligadas"
        Me.chkPessoasDesligadas.Size = New System.Drawing.Size(295, 17)
        Me.chkPessoasDesligadas.TabIndex = 34
        Me.chkPessoasDesligadas.Text = "Exibir contas de pessoas com estado desligado"
        Me.chkPessoasDesligadas.UseVisualStyleBackColor = True
        '
        'cboTIPO_CONTA_USU
        '
        Me.cboTIPO_CONTA_USU.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_CONTA_USU.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_CONTA_USU.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_CONTA_USU.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_CONTA_USU.FormattingEnabled = True
        Me.cboTIPO_CONTA_USU.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboTIPO_CONTA_USU.Location = New System.Drawing.Point(289, 319)
        Me.cboTIPO_CONTA_USU.MaxLength = 50
        Me.cboTIPO_CONTA_USU.Name = "cboTIPO_CONTA_USU"
        Me.cboTIPO_CONTA_USU.Size = New System.Drawing.Size(148, 21)
        Me.cboTIPO_CONTA_USU.TabIndex = 30
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(14, 327)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 13)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Usuário"
        '
        'cboUSUARIO
        '
        Me.cboUSUARIO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboUSUARIO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboUSUARIO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUSUARIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboUSUARIO.FormattingEnabled = True
        Me.cboUSUARIO.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboUSUARIO.Location = New System.Drawing.Point(142, 319)
        Me.cboUSUARIO.MaxLength = 50
        Me.cboUSUARIO.Name = "cboUSUARIO"
        Me.cboUSUARIO.Size = New System.Drawing.Size(141, 21)
        Me.cboUSUARIO.TabIndex = 29
        '
        'cboPRODUTO
        '
        Me.cboPRODUTO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPRODUTO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPRODUTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPRODUTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPRODUTO.FormattingEnabled = True
        Me.cboPRODUTO.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboPRODUTO.Location = New System.Drawing.Point(142, 128)
        Me.cboPRODUTO.MaxLength = 50
        Me.cboPRODUTO.Name = "cboPRODUTO"
        Me.cboPRODUTO.Size = New System.Drawing.Size(295, 21)
        Me.cboPRODUTO.TabIndex = 15
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(14, 136)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 13)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Produto"
        '
        'cboTIPO_PRODUTO
        '
        Me.cboTIPO_PRODUTO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_PRODUTO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_PRODUTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_PRODUTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_PRODUTO.FormattingEnabled = True
        Me.cboTIPO_PRODUTO.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboTIPO_PRODUTO.Location = New System.Drawing.Point(142, 183)
        Me.cboTIPO_PRODUTO.MaxLength = 50
        Me.cboTIPO_PRODUTO.Name = "cboTIPO_PRODUTO"
        Me.cboTIPO_PRODUTO.Size = New System.Drawing.Size(295, 21)
        Me.cboTIPO_PRODUTO.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(14, 191)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(97, 13)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Tipo de Produto"
        '
        'cboTIPO_PAGAMENTO
        '
        Me.cboTIPO_PAGAMENTO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_PAGAMENTO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_PAGAMENTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_PAGAMENTO.Enabled = False
        Me.cboTIPO_PAGAMENTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_PAGAMENTO.FormattingEnabled = True
        Me.cboTIPO_PAGAMENTO.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboTIPO_PAGAMENTO.Location = New System.Drawing.Point(142, 265)
        Me.cboTIPO_PAGAMENTO.MaxLength = 50
        Me.cboTIPO_PAGAMENTO.Name = "cboTIPO_PAGAMENTO"
        Me.cboTIPO_PAGAMENTO.Size = New System.Drawing.Size(295, 21)
        Me.cboTIPO_PAGAMENTO.TabIndex = 25
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(14, 273)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(117, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Tipo de Pagamento"
        '
        'cboTIPO_SERVICO
        '
        Me.cboTIPO_SERVICO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_SERVICO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_SERVICO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_SERVICO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_SERVICO.FormattingEnabled = True
        Me.cboTIPO_SERVICO.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboTIPO_SERVICO.Location = New System.Drawing.Point(142, 156)
        Me.cboTIPO_SERVICO.MaxLength = 50
        Me.cboTIPO_SERVICO.Name = "cboTIPO_SERVICO"
        Me.cboTIPO_SERVICO.Size = New System.Drawing.Size(295, 21)
        Me.cboTIPO_SERVICO.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(14, 164)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Tipo de Serviço"
        '
        'chkORDEM_DESC
        '
        Me.chkORDEM_DESC.AutoSize = True
        Me.chkORDEM_DESC.Location = New System.Drawing.Point(142, 372)
        Me.chkORDEM_DESC.Name = "chkORDEM_DESC"
        Me.chkORDEM_DESC.Size = New System.Drawing.Size(97, 17)
        Me.chkORDEM_DESC.TabIndex = 33
        Me.chkORDEM_DESC.Text = "Decrescente"
        Me.chkORDEM_DESC.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(14, 354)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Ordenação"
        '
        'cboTURMA
        '
        Me.cboTURMA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTURMA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTURMA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTURMA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTURMA.FormattingEnabled = True
        Me.cboTURMA.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboTURMA.Location = New System.Drawing.Point(142, 211)
        Me.cboTURMA.MaxLength = 50
        Me.cboTURMA.Name = "cboTURMA"
        Me.cboTURMA.Size = New System.Drawing.Size(295, 21)
        Me.cboTURMA.TabIndex = 21
        '
        'cboORDEM
        '
        Me.cboORDEM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboORDEM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboORDEM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboORDEM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboORDEM.FormattingEnabled = True
        Me.cboORDEM.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboORDEM.Location = New System.Drawing.Point(142, 346)
        Me.cboORDEM.MaxLength = 50
        Me.cboORDEM.Name = "cboORDEM"
        Me.cboORDEM.Size = New System.Drawing.Size(295, 21)
        Me.cboORDEM.TabIndex = 32
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(14, 219)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Turma"
        '
        'cboTIPO_DATA
        '
        Me.cboTIPO_DATA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_DATA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_DATA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_DATA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_DATA.FormattingEnabled = True
        Me.cboTIPO_DATA.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboTIPO_DATA.Location = New System.Drawing.Point(17, 19)
        Me.cboTIPO_DATA.MaxLength = 50
        Me.cboTIPO_DATA.Name = "cboTIPO_DATA"
        Me.cboTIPO_DATA.Size = New System.Drawing.Size(116, 21)
        Me.cboTIPO_DATA.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(14, 300)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 13)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Tipo de Relatório"
        '
        'cboTIPO_REL
        '
        Me.cboTIPO_REL.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_REL.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_REL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_REL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_REL.FormattingEnabled = True
        Me.cboTIPO_REL.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboTIPO_REL.Location = New System.Drawing.Point(142, 292)
        Me.cboTIPO_REL.MaxLength = 50
        Me.cboTIPO_REL.Name = "cboTIPO_REL"
        Me.cboTIPO_REL.Size = New System.Drawing.Size(295, 21)
        Me.cboTIPO_REL.TabIndex = 27
        '
        'cboCLASSIFICACAO
        '
        Me.cboCLASSIFICACAO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCLASSIFICACAO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCLASSIFICACAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCLASSIFICACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCLASSIFICACAO.FormattingEnabled = True
        Me.cboCLASSIFICACAO.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboCLASSIFICACAO.Location = New System.Drawing.Point(142, 74)
        Me.cboCLASSIFICACAO.MaxLength = 50
        Me.cboCLASSIFICACAO.Name = "cboCLASSIFICACAO"
        Me.cboCLASSIFICACAO.Size = New System.Drawing.Size(295, 21)
        Me.cboCLASSIFICACAO.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(14, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Classificação"
        '
        'cboSTATUS
        '
        Me.cboSTATUS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSTATUS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSTATUS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSTATUS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSTATUS.FormattingEnabled = True
        Me.cboSTATUS.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboSTATUS.Location = New System.Drawing.Point(142, 238)
        Me.cboSTATUS.MaxLength = 50
        Me.cboSTATUS.Name = "cboSTATUS"
        Me.cboSTATUS.Size = New System.Drawing.Size(295, 21)
        Me.cboSTATUS.TabIndex = 23
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(14, 246)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Status"
        '
        'cboSERVICO
        '
        Me.cboSERVICO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSERVICO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSERVICO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSERVICO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSERVICO.FormattingEnabled = True
        Me.cboSERVICO.Items.AddRange(New Object() {"Inicial", "Final"})
        Me.cboSERVICO.Location = New System.Drawing.Point(142, 101)
        Me.cboSERVICO.MaxLength = 50
        Me.cboSERVICO.Name = "cboSERVICO"
        Me.cboSERVICO.Size = New System.Drawing.Size(295, 21)
        Me.cboSERVICO.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(14, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Serviço"
        '
        'btnREMOVER_PESSOA
        '
        Me.btnREMOVER_PESSOA.BackColor = System.Drawing.Color.Transparent
        Me.btnREMOVER_PESSOA.BackgroundImage = My.Resources.Resources.btLIIMPAR
        Me.btnREMOVER_PESSOA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnREMOVER_PESSOA.FlatAppearance.BorderSize = 0
        Me.btnREMOVER_PESSOA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnREMOVER_PESSOA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnREMOVER_PESSOA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnREMOVER_PESSOA.Location = New System.Drawing.Point(366, 45)
        Me.btnREMOVER_PESSOA.Name = "btnREMOVER_PESSOA"
        Me.btnREMOVER_PESSOA.Size = New System.Drawing.Size(21, 21)
        Me.btnREMOVER_PESSOA.TabIndex = 9
        Me.btnREMOVER_PESSOA.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnREMOVER_PESSOA, "Limpar o campo pessoa")
        Me.btnREMOVER_PESSOA.UseVisualStyleBackColor = False
        '
        'btnPROCURAR
        '
        Me.btnPROCURAR.BackColor = System.Drawing.Color.Transparent
        Me.btnPROCURAR.BackgroundImage = My.Resources.Resources.btPROCURAR
        Me.btnPROCURAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPROCURAR.FlatAppearance.BorderSize = 0
        Me.btnPROCURAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnPROCURAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPROCURAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPROCURAR.Location = New System.Drawing.Point(336, 45)
        Me.btnPROCURAR.Name = "btnPROCURAR"
        Me.btnPROCURAR.Size = New System.Drawing.Size(21, 21)
        Me.btnPROCURAR.TabIndex = 8
        Me.btnPROCURAR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnPROCURAR, "Selecionar uma pessoa")
        Me.btnPROCURAR.UseVisualStyleBackColor = False
        '
        'txtNOME
        '
        Me.txtNOME.Enabled = False
        Me.txtNOME.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNOME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME.Location = New System.Drawing.Point(142, 46)
        Me.txtNOME.MaxLength = 20
        Me.txtNOME.Name = "txtNOME"
        Me.txtNOME.Size = New System.Drawing.Size(191, 21)
        Me.txtNOME.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(14, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Pessoa"
        '
        'btnDATA_FIM
        '
        Me.btnDATA_FIM.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_FIM.BackgroundImage = My.Resources.Resources.btCAL
        Me.btnDATA_FIM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_FIM.FlatAppearance.BorderSize = 0
        Me.btnDATA_FIM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_FIM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_FIM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_FIM.Location = New System.Drawing.Point(366, 19)
        Me.btnDATA_FIM.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDATA_FIM.Name = "btnDATA_FIM"
        Me.btnDATA_FIM.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_FIM.TabIndex = 5
        Me.btnDATA_FIM.TabStop = False
        Me.btnDATA_FIM.UseVisualStyleBackColor = False
        '
        'mskDATA_INI
        '
        Me.mskDATA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_INI.Location = New System.Drawing.Point(142, 19)
        Me.mskDATA_INI.Mask = "##/##/####"
        Me.mskDATA_INI.Name = "mskDATA_INI"
        Me.mskDATA_INI.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_INI.TabIndex = 1
        Me.mskDATA_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_INI.ValidatingType = GetType(Date)
        '
        'btnDATA_INI
        '
        Me.btnDATA_INI.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_INI.BackgroundImage = My.Resources.Resources.btCAL
        Me.btnDATA_INI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_INI.FlatAppearance.BorderSize = 0
        Me.btnDATA_INI.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_INI.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_INI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_INI.Location = New System.Drawing.Point(219, 19)
        Me.btnDATA_INI.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDATA_INI.Name = "btnDATA_INI"
        Me.btnDATA_INI.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_INI.TabIndex = 2
        Me.btnDATA_INI.TabStop = False
        Me.btnDATA_INI.UseVisualStyleBackColor = False
        '
        'mskDATA_FIM
        '
        Me.mskDATA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_FIM.Location = New System.Drawing.Point(289, 19)
        Me.mskDATA_FIM.Mask = "##/##/####"
        Me.mskDATA_FIM.Name = "mskDATA_FIM"
        Me.mskDATA_FIM.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_FIM.TabIndex = 4
        Me.mskDATA_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_FIM.ValidatingType = GetType(Date)
        '
        'lblAte
        '
        Me.lblAte.BackColor = System.Drawing.Color.Transparent
        Me.lblAte.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAte.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblAte.Location = New System.Drawing.Point(245, 27)
        Me.lblAte.Name = "lblAte"
        Me.lblAte.Size = New System.Drawing.Size(38, 13)
        Me.lblAte.TabIndex = 3
        Me.lblAte.Text = "até"
        Me.lblAte.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'mc
        '
        Me.mc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mc.Location = New System.Drawing.Point(278, 396)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 141
        Me.mc.Visible = False
        '
        'frmREL_CONTAS_RECEBER
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(481, 541)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.mc)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmREL_CONTAS_RECEBER"
        Me.Text = "Relatório de Contas a Receber"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnOK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnDATA_FIM As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents mskDATA_INI As Galnelia.ControlsNet.secMASKED
    Friend WithEvents btnDATA_INI As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents mskDATA_FIM As Galnelia.ControlsNet.secMASKED
    Friend WithEvents lblAte As System.Windows.Forms.Label
    Friend WithEvents btnREMOVER_PESSOA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnPROCURAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents txtNOME As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboSTATUS As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboSERVICO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mc As System.Windows.Forms.MonthCalendar
    Friend WithEvents cboCLASSIFICACAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_REL As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboTIPO_DATA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cboTURMA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkORDEM_DESC As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboORDEM As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboTIPO_SERVICO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_PAGAMENTO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_PRODUTO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboPRODUTO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboUSUARIO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboTIPO_CONTA_USU As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents chkPessoasDesligadas As System.Windows.Forms.CheckBox
End Class
