<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmREL_CONTAS_REC_ATRASO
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmREL_CONTAS_REC_ATRASO))
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.chkDECRESCENTE = New System.Windows.Forms.CheckBox
        Me.cboCLASSIF = New Galnelia.ControlsNet.secCOMBOBOX
        Me.btnOK = New Galnelia.ControlsNet.secBOTAO
        Me.cboSERVICO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboORDEM = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblSTATUS = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL
        Me.chkPessoasDesligadas = New System.Windows.Forms.CheckBox
        Me.cboTIPO_PRODUTO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboPRODUTO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkSOMENTE_ATRASO = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboOPERADOR = New Galnelia.ControlsNet.secCOMBOBOX
        Me.txtDIAS_ATRASO = New Galnelia.ControlsNet.secTEXT
        Me.cboTIPO_SERVICO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboTURMA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnREMOVER_PESSOA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnPROCURAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.txtNOME = New Galnelia.ControlsNet.secTEXT
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ToolTipContas = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(21, 278)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Ordenar por"
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCANCELAR.Location = New System.Drawing.Point(102, 414)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 4
        Me.btnCANCELAR.Text = "Fechar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'chkDECRESCENTE
        '
        Me.chkDECRESCENTE.AutoSize = True
        Me.chkDECRESCENTE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDECRESCENTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkDECRESCENTE.Location = New System.Drawing.Point(258, 274)
        Me.chkDECRESCENTE.Name = "chkDECRESCENTE"
        Me.chkDECRESCENTE.Size = New System.Drawing.Size(97, 17)
        Me.chkDECRESCENTE.TabIndex = 22
        Me.chkDECRESCENTE.Text = "Decrescente"
        Me.chkDECRESCENTE.UseVisualStyleBackColor = True
        '
        'cboCLASSIF
        '
        Me.cboCLASSIF.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCLASSIF.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCLASSIF.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCLASSIF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCLASSIF.FormattingEnabled = True
        Me.cboCLASSIF.Location = New System.Drawing.Point(126, 51)
        Me.cboCLASSIF.MaxLength = 50
        Me.cboCLASSIF.Name = "cboCLASSIF"
        Me.cboCLASSIF.Size = New System.Drawing.Size(311, 21)
        Me.cboCLASSIF.TabIndex = 5
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnOK.Location = New System.Drawing.Point(12, 414)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(84, 20)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'cboSERVICO
        '
        Me.cboSERVICO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSERVICO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSERVICO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSERVICO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSERVICO.FormattingEnabled = True
        Me.cboSERVICO.Location = New System.Drawing.Point(126, 105)
        Me.cboSERVICO.Name = "cboSERVICO"
        Me.cboSERVICO.Size = New System.Drawing.Size(311, 21)
        Me.cboSERVICO.TabIndex = 9
        '
        'cboORDEM
        '
        Me.cboORDEM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboORDEM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboORDEM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboORDEM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboORDEM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboORDEM.FormattingEnabled = True
        Me.cboORDEM.Location = New System.Drawing.Point(126, 270)
        Me.cboORDEM.MaxLength = 50
        Me.cboORDEM.Name = "cboORDEM"
        Me.cboORDEM.Size = New System.Drawing.Size(126, 21)
        Me.cboORDEM.TabIndex = 21
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblSTATUS.Location = New System.Drawing.Point(151, 31)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(172, 13)
        Me.lblSTATUS.TabIndex = 1
        Me.lblSTATUS.Text = "Contas a Receber em Atraso"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label42.Location = New System.Drawing.Point(21, 113)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(50, 13)
        Me.Label42.TabIndex = 8
        Me.Label42.Text = "Serviço"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(21, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Pessoa"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(21, 59)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(81, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Classificação"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.chkPessoasDesligadas)
        Me.Panel1.Controls.Add(Me.cboTIPO_PRODUTO)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cboPRODUTO)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.chkSOMENTE_ATRASO)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.cboOPERADOR)
        Me.Panel1.Controls.Add(Me.txtDIAS_ATRASO)
        Me.Panel1.Controls.Add(Me.cboTIPO_SERVICO)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cboTURMA)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.btnREMOVER_PESSOA)
        Me.Panel1.Controls.Add(Me.btnPROCURAR)
        Me.Panel1.Controls.Add(Me.txtNOME)
        Me.Panel1.Controls.Add(Me.cboORDEM)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.chkDECRESCENTE)
        Me.Panel1.Controls.Add(Me.cboCLASSIF)
        Me.Panel1.Controls.Add(Me.cboSERVICO)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Location = New System.Drawing.Point(12, 61)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(452, 335)
        Me.Panel1.TabIndex = 2
        '
        'chkPessoasDesligadas
        '
        Me.chkPessoasDesligadas.AutoSize = True
        Me.chkPessoasDesligadas.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPessoasDesligadas.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkPessoasDesligadas.Location = New System.Drawing.Point(126, 297)
        Me.chkPessoasDesligadas.Name = "chkPessoasDesligadas"
        Me.chkPessoasDesligadas.Size = New System.Drawing.Size(295, 17)
        Me.chkPessoasDesligadas.TabIndex = 23
        Me.chkPessoasDesligadas.Text = "Exibir contas de pessoas com estado desligado"
        Me.chkPessoasDesligadas.UseVisualStyleBackColor = True
        '
        'cboTIPO_PRODUTO
        '
        Me.cboTIPO_PRODUTO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_PRODUTO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_PRODUTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTIPO_PRODUTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_PRODUTO.FormattingEnabled = True
        Me.cboTIPO_PRODUTO.Location = New System.Drawing.Point(126, 186)
        Me.cboTIPO_PRODUTO.Name = "cboTIPO_PRODUTO"
        Me.cboTIPO_PRODUTO.Size = New System.Drawing.Size(311, 21)
        Me.cboTIPO_PRODUTO.TabIndex = 15
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(21, 193)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Tipo de Produto"
        '
        'cboPRODUTO
        '
        Me.cboPRODUTO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPRODUTO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPRODUTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPRODUTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPRODUTO.FormattingEnabled = True
        Me.cboPRODUTO.Location = New System.Drawing.Point(126, 159)
        Me.cboPRODUTO.Name = "cboPRODUTO"
        Me.cboPRODUTO.Size = New System.Drawing.Size(311, 21)
        Me.cboPRODUTO.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(21, 166)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Produto"
        '
        'chkSOMENTE_ATRASO
        '
        Me.chkSOMENTE_ATRASO.AutoSize = True
        Me.chkSOMENTE_ATRASO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSOMENTE_ATRASO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.chkSOMENTE_ATRASO.Location = New System.Drawing.Point(126, 220)
        Me.chkSOMENTE_ATRASO.Name = "chkSOMENTE_ATRASO"
        Me.chkSOMENTE_ATRASO.Size = New System.Drawing.Size(228, 17)
        Me.chkSOMENTE_ATRASO.TabIndex = 16
        Me.chkSOMENTE_ATRASO.Text = "Listar somente pessoas com atraso"
        Me.chkSOMENTE_ATRASO.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(311, 250)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "dias"
        '
        'cboOPERADOR
        '
        Me.cboOPERADOR.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboOPERADOR.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboOPERADOR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOPERADOR.Enabled = False
        Me.cboOPERADOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOPERADOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboOPERADOR.FormattingEnabled = True
        Me.cboOPERADOR.Location = New System.Drawing.Point(126, 243)
        Me.cboOPERADOR.MaxLength = 50
        Me.cboOPERADOR.Name = "cboOPERADOR"
        Me.cboOPERADOR.Size = New System.Drawing.Size(126, 21)
        Me.cboOPERADOR.TabIndex = 17
        '
        'txtDIAS_ATRASO
        '
        Me.txtDIAS_ATRASO.Enabled = False
        Me.txtDIAS_ATRASO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIAS_ATRASO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIAS_ATRASO.Location = New System.Drawing.Point(263, 243)
        Me.txtDIAS_ATRASO.MaxLength = 4
        Me.txtDIAS_ATRASO.Name = "txtDIAS_ATRASO"
        Me.txtDIAS_ATRASO.Size = New System.Drawing.Size(42, 21)
        Me.txtDIAS_ATRASO.TabIndex = 18
        '
        'cboTIPO_SERVICO
        '
        Me.cboTIPO_SERVICO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTIPO_SERVICO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTIPO_SERVICO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTIPO_SERVICO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_SERVICO.FormattingEnabled = True
        Me.cboTIPO_SERVICO.Location = New System.Drawing.Point(126, 132)
        Me.cboTIPO_SERVICO.Name = "cboTIPO_SERVICO"
        Me.cboTIPO_SERVICO.Size = New System.Drawing.Size(311, 21)
        Me.cboTIPO_SERVICO.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(21, 140)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Tipo de Serviço"
        '
        'cboTURMA
        '
        Me.cboTURMA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTURMA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTURMA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTURMA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTURMA.FormattingEnabled = True
        Me.cboTURMA.Location = New System.Drawing.Point(126, 78)
        Me.cboTURMA.MaxLength = 50
        Me.cboTURMA.Name = "cboTURMA"
        Me.cboTURMA.Size = New System.Drawing.Size(311, 21)
        Me.cboTURMA.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(21, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Turma"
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
        Me.btnREMOVER_PESSOA.Location = New System.Drawing.Point(416, 23)
        Me.btnREMOVER_PESSOA.Name = "btnREMOVER_PESSOA"
        Me.btnREMOVER_PESSOA.Size = New System.Drawing.Size(21, 21)
        Me.btnREMOVER_PESSOA.TabIndex = 3
        Me.btnREMOVER_PESSOA.TabStop = False
        Me.ToolTipContas.SetToolTip(Me.btnREMOVER_PESSOA, "Limpa o campo Pessoa")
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
        Me.btnPROCURAR.Location = New System.Drawing.Point(389, 23)
        Me.btnPROCURAR.Name = "btnPROCURAR"
        Me.btnPROCURAR.Size = New System.Drawing.Size(21, 21)
        Me.btnPROCURAR.TabIndex = 2
        Me.btnPROCURAR.TabStop = False
        Me.ToolTipContas.SetToolTip(Me.btnPROCURAR, "Abre procura de Pessoas")
        Me.btnPROCURAR.UseVisualStyleBackColor = False
        '
        'txtNOME
        '
        Me.txtNOME.Enabled = False
        Me.txtNOME.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNOME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME.Location = New System.Drawing.Point(126, 24)
        Me.txtNOME.MaxLength = 20
        Me.txtNOME.Name = "txtNOME"
        Me.txtNOME.Size = New System.Drawing.Size(257, 21)
        Me.txtNOME.TabIndex = 1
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
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.imgREL
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 115
        Me.PictureBox1.TabStop = False
        '
        'frmREL_CONTAS_REC_ATRASO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(480, 447)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmREL_CONTAS_REC_ATRASO"
        Me.Text = "Relatório de Contas a Receber em Atraso"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents chkDECRESCENTE As System.Windows.Forms.CheckBox
    Friend WithEvents cboCLASSIF As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents btnOK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents cboSERVICO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboORDEM As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnREMOVER_PESSOA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnPROCURAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents txtNOME As Galnelia.ControlsNet.secTEXT
    Friend WithEvents ToolTipContas As System.Windows.Forms.ToolTip
    Friend WithEvents cboTURMA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_SERVICO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDIAS_ATRASO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboOPERADOR As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents chkSOMENTE_ATRASO As System.Windows.Forms.CheckBox
    Friend WithEvents cboTIPO_PRODUTO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboPRODUTO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkPessoasDesligadas As System.Windows.Forms.CheckBox
End Class
