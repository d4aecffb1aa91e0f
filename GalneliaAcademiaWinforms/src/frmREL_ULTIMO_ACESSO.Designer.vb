<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmREL_ULTIMO_ACESSO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmREL_ULTIMO_ACESSO))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblSUBTITULO = New System.Windows.Forms.Label
        Me.lblTITULO = New System.Windows.Forms.Label
        Me.btnIMPRIMIR = New Galnelia.ControlsNet.secBOTAO
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.pnlFILTROS = New Galnelia.ControlsNet.secPANEL
        Me.txtQUANTIDADE_ULTIMO_ACESSO = New Galnelia.ControlsNet.secTEXT
        Me.cboUNIDADE_ULTIMO_ACESSO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboOPERADOR_ULTIMO_ACESSO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkLISTAR_SEM_ACESSO = New System.Windows.Forms.CheckBox
        Me.cboCLASSIFICACAO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboEMPRESA = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboFILTRO5 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblFILTRO5 = New System.Windows.Forms.Label
        Me.cboFILTRO4 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblFILTRO4 = New System.Windows.Forms.Label
        Me.cboFILTRO3 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblFILTRO3 = New System.Windows.Forms.Label
        Me.cboFILTRO2 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblFILTRO2 = New System.Windows.Forms.Label
        Me.cboFILTRO1 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblFILTRO1 = New System.Windows.Forms.Label
        Me.pnlPROCESSANDO = New Galnelia.ControlsNet.secPANEL
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label22 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFILTROS.SuspendLayout()
        Me.pnlPROCESSANDO.SuspendLayout()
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
        Me.PictureBox1.TabIndex = 123
        Me.PictureBox1.TabStop = False
        '
        'lblSUBTITULO
        '
        Me.lblSUBTITULO.AutoSize = True
        Me.lblSUBTITULO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSUBTITULO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblSUBTITULO.Location = New System.Drawing.Point(157, 31)
        Me.lblSUBTITULO.Name = "lblSUBTITULO"
        Me.lblSUBTITULO.Size = New System.Drawing.Size(87, 13)
        Me.lblSUBTITULO.TabIndex = 122
        Me.lblSUBTITULO.Text = "Último Acesso"
        '
        'lblTITULO
        '
        Me.lblTITULO.AutoSize = True
        Me.lblTITULO.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTITULO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblTITULO.Location = New System.Drawing.Point(56, 26)
        Me.lblTITULO.Name = "lblTITULO"
        Me.lblTITULO.Size = New System.Drawing.Size(95, 18)
        Me.lblTITULO.TabIndex = 121
        Me.lblTITULO.Text = "Relatório |"
        '
        'btnIMPRIMIR
        '
        Me.btnIMPRIMIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIMPRIMIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIMPRIMIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnIMPRIMIR.Location = New System.Drawing.Point(12, 352)
        Me.btnIMPRIMIR.Name = "btnIMPRIMIR"
        Me.btnIMPRIMIR.Size = New System.Drawing.Size(84, 20)
        Me.btnIMPRIMIR.TabIndex = 1
        Me.btnIMPRIMIR.Text = "Imprimir"
        Me.btnIMPRIMIR.UseVisualStyleBackColor = True
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnFECHAR.Location = New System.Drawing.Point(102, 352)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnFECHAR.TabIndex = 2
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'pnlFILTROS
        '
        Me.pnlFILTROS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFILTROS.BackColor = System.Drawing.Color.White
        Me.pnlFILTROS.Controls.Add(Me.txtQUANTIDADE_ULTIMO_ACESSO)
        Me.pnlFILTROS.Controls.Add(Me.cboUNIDADE_ULTIMO_ACESSO)
        Me.pnlFILTROS.Controls.Add(Me.cboOPERADOR_ULTIMO_ACESSO)
        Me.pnlFILTROS.Controls.Add(Me.Label2)
        Me.pnlFILTROS.Controls.Add(Me.chkLISTAR_SEM_ACESSO)
        Me.pnlFILTROS.Controls.Add(Me.cboCLASSIFICACAO)
        Me.pnlFILTROS.Controls.Add(Me.Label13)
        Me.pnlFILTROS.Controls.Add(Me.Label6)
        Me.pnlFILTROS.Controls.Add(Me.cboEMPRESA)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO5)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO5)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO4)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO4)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO3)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO3)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO2)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO2)
        Me.pnlFILTROS.Controls.Add(Me.cboFILTRO1)
        Me.pnlFILTROS.Controls.Add(Me.lblFILTRO1)
        Me.pnlFILTROS.Location = New System.Drawing.Point(12, 59)
        Me.pnlFILTROS.Name = "pnlFILTROS"
        Me.pnlFILTROS.Size = New System.Drawing.Size(395, 278)
        Me.pnlFILTROS.TabIndex = 0
        '
        'txtQUANTIDADE_ULTIMO_ACESSO
        '
        Me.txtQUANTIDADE_ULTIMO_ACESSO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQUANTIDADE_ULTIMO_ACESSO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtQUANTIDADE_ULTIMO_ACESSO.Location = New System.Drawing.Point(225, 80)
        Me.txtQUANTIDADE_ULTIMO_ACESSO.MaxLength = 9
        Me.txtQUANTIDADE_ULTIMO_ACESSO.Name = "txtQUANTIDADE_ULTIMO_ACESSO"
        Me.txtQUANTIDADE_ULTIMO_ACESSO.Size = New System.Drawing.Size(64, 21)
        Me.txtQUANTIDADE_ULTIMO_ACESSO.TabIndex = 3
        '
        'cboUNIDADE_ULTIMO_ACESSO
        '
        Me.cboUNIDADE_ULTIMO_ACESSO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboUNIDADE_ULTIMO_ACESSO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboUNIDADE_ULTIMO_ACESSO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUNIDADE_ULTIMO_ACESSO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboUNIDADE_ULTIMO_ACESSO.FormattingEnabled = True
        Me.cboUNIDADE_ULTIMO_ACESSO.Location = New System.Drawing.Point(295, 80)
        Me.cboUNIDADE_ULTIMO_ACESSO.MaxLength = 50
        Me.cboUNIDADE_ULTIMO_ACESSO.Name = "cboUNIDADE_ULTIMO_ACESSO"
        Me.cboUNIDADE_ULTIMO_ACESSO.Size = New System.Drawing.Size(81, 21)
        Me.cboUNIDADE_ULTIMO_ACESSO.TabIndex = 4
        '
        'cboOPERADOR_ULTIMO_ACESSO
        '
        Me.cboOPERADOR_ULTIMO_ACESSO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboOPERADOR_ULTIMO_ACESSO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboOPERADOR_ULTIMO_ACESSO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOPERADOR_ULTIMO_ACESSO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboOPERADOR_ULTIMO_ACESSO.FormattingEnabled = True
        Me.cboOPERADOR_ULTIMO_ACESSO.Location = New System.Drawing.Point(131, 80)
        Me.cboOPERADOR_ULTIMO_ACESSO.MaxLength = 50
        Me.cboOPERADOR_ULTIMO_ACESSO.Name = "cboOPERADOR_ULTIMO_ACESSO"
        Me.cboOPERADOR_ULTIMO_ACESSO.Size = New System.Drawing.Size(88, 21)
        Me.cboOPERADOR_ULTIMO_ACESSO.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(10, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 13)
        Me.Label2.TabIndex = 179
        Me.Label2.Text = "Último Acesso"
        '
        'chkLISTAR_SEM_ACESSO
        '
        Me.chkLISTAR_SEM_ACESSO.AutoSize = True
        Me.chkLISTAR_SEM_ACESSO.Location = New System.Drawing.Point(131, 107)
        Me.chkLISTAR_SEM_ACESSO.Name = "chkLISTAR_SEM_ACESSO"
        Me.chkLISTAR_SEM_ACESSO.Size = New System.Drawing.Size(254, 17)
        Me.chkLISTAR_SEM_ACESSO.TabIndex = 5
        Me.chkLISTAR_SEM_ACESSO.TabStop = False
        Me.chkLISTAR_SEM_ACESSO.Text = "Listar pessoas que não tiveram acessos"
        Me.chkLISTAR_SEM_ACESSO.UseVisualStyleBackColor = True
        '
        'cboCLASSIFICACAO
        '
        Me.cboCLASSIFICACAO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCLASSIFICACAO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCLASSIFICACAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCLASSIFICACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCLASSIFICACAO.FormattingEnabled = True
        Me.cboCLASSIFICACAO.Location = New System.Drawing.Point(131, 53)
        Me.cboCLASSIFICACAO.MaxLength = 50
        Me.cboCLASSIFICACAO.Name = "cboCLASSIFICACAO"
        Me.cboCLASSIFICACAO.Size = New System.Drawing.Size(245, 21)
        Me.cboCLASSIFICACAO.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(9, 61)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(81, 13)
        Me.Label13.TabIndex = 177
        Me.Label13.Text = "Classificação"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(9, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 176
        Me.Label6.Text = "Empresa"
        '
        'cboEMPRESA
        '
        Me.cboEMPRESA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboEMPRESA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboEMPRESA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEMPRESA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboEMPRESA.FormattingEnabled = True
        Me.cboEMPRESA.Location = New System.Drawing.Point(131, 26)
        Me.cboEMPRESA.MaxLength = 50
        Me.cboEMPRESA.Name = "cboEMPRESA"
        Me.cboEMPRESA.Size = New System.Drawing.Size(245, 21)
        Me.cboEMPRESA.TabIndex = 0
        '
        'cboFILTRO5
        '
        Me.cboFILTRO5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFILTRO5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO5.FormattingEnabled = True
        Me.cboFILTRO5.Location = New System.Drawing.Point(131, 238)
        Me.cboFILTRO5.MaxLength = 50
        Me.cboFILTRO5.Name = "cboFILTRO5"
        Me.cboFILTRO5.Size = New System.Drawing.Size(245, 21)
        Me.cboFILTRO5.TabIndex = 9
        '
        'lblFILTRO5
        '
        Me.lblFILTRO5.AutoSize = True
        Me.lblFILTRO5.BackColor = System.Drawing.Color.Transparent
        Me.lblFILTRO5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO5.Location = New System.Drawing.Point(10, 246)
        Me.lblFILTRO5.Name = "lblFILTRO5"
        Me.lblFILTRO5.Size = New System.Drawing.Size(55, 13)
        Me.lblFILTRO5.TabIndex = 173
        Me.lblFILTRO5.Text = "#Filtro 5"
        '
        'cboFILTRO4
        '
        Me.cboFILTRO4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFILTRO4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO4.FormattingEnabled = True
        Me.cboFILTRO4.Location = New System.Drawing.Point(131, 211)
        Me.cboFILTRO4.MaxLength = 50
        Me.cboFILTRO4.Name = "cboFILTRO4"
        Me.cboFILTRO4.Size = New System.Drawing.Size(245, 21)
        Me.cboFILTRO4.TabIndex = 8
        '
        'lblFILTRO4
        '
        Me.lblFILTRO4.AutoSize = True
        Me.lblFILTRO4.BackColor = System.Drawing.Color.Transparent
        Me.lblFILTRO4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO4.Location = New System.Drawing.Point(10, 219)
        Me.lblFILTRO4.Name = "lblFILTRO4"
        Me.lblFILTRO4.Size = New System.Drawing.Size(55, 13)
        Me.lblFILTRO4.TabIndex = 171
        Me.lblFILTRO4.Text = "#Filtro 4"
        '
        'cboFILTRO3
        '
        Me.cboFILTRO3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFILTRO3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO3.FormattingEnabled = True
        Me.cboFILTRO3.Location = New System.Drawing.Point(131, 184)
        Me.cboFILTRO3.MaxLength = 50
        Me.cboFILTRO3.Name = "cboFILTRO3"
        Me.cboFILTRO3.Size = New System.Drawing.Size(245, 21)
        Me.cboFILTRO3.TabIndex = 7
        '
        'lblFILTRO3
        '
        Me.lblFILTRO3.AutoSize = True
        Me.lblFILTRO3.BackColor = System.Drawing.Color.Transparent
        Me.lblFILTRO3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO3.Location = New System.Drawing.Point(10, 192)
        Me.lblFILTRO3.Name = "lblFILTRO3"
        Me.lblFILTRO3.Size = New System.Drawing.Size(55, 13)
        Me.lblFILTRO3.TabIndex = 169
        Me.lblFILTRO3.Text = "#Filtro 3"
        '
        'cboFILTRO2
        '
        Me.cboFILTRO2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFILTRO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO2.FormattingEnabled = True
        Me.cboFILTRO2.Location = New System.Drawing.Point(131, 157)
        Me.cboFILTRO2.MaxLength = 50
        Me.cboFILTRO2.Name = "cboFILTRO2"
        Me.cboFILTRO2.Size = New System.Drawing.Size(245, 21)
        Me.cboFILTRO2.TabIndex = 6
        '
        'lblFILTRO2
        '
        Me.lblFILTRO2.AutoSize = True
        Me.lblFILTRO2.BackColor = System.Drawing.Color.Transparent
        Me.lblFILTRO2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO2.Location = New System.Drawing.Point(10, 165)
        Me.lblFILTRO2.Name = "lblFILTRO2"
        Me.lblFILTRO2.Size = New System.Drawing.Size(55, 13)
        Me.lblFILTRO2.TabIndex = 167
        Me.lblFILTRO2.Text = "#Filtro 2"
        '
        'cboFILTRO1
        '
        Me.cboFILTRO1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFILTRO1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFILTRO1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFILTRO1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFILTRO1.FormattingEnabled = True
        Me.cboFILTRO1.Location = New System.Drawing.Point(131, 130)
        Me.cboFILTRO1.MaxLength = 50
        Me.cboFILTRO1.Name = "cboFILTRO1"
        Me.cboFILTRO1.Size = New System.Drawing.Size(245, 21)
        Me.cboFILTRO1.TabIndex = 5
        '
        'lblFILTRO1
        '
        Me.lblFILTRO1.AutoSize = True
        Me.lblFILTRO1.BackColor = System.Drawing.Color.Transparent
        Me.lblFILTRO1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILTRO1.Location = New System.Drawing.Point(10, 138)
        Me.lblFILTRO1.Name = "lblFILTRO1"
        Me.lblFILTRO1.Size = New System.Drawing.Size(55, 13)
        Me.lblFILTRO1.TabIndex = 165
        Me.lblFILTRO1.Text = "#Filtro 1"
        '
        'pnlPROCESSANDO
        '
        Me.pnlPROCESSANDO.Controls.Add(Me.ProgressBar1)
        Me.pnlPROCESSANDO.Controls.Add(Me.Label22)
        Me.pnlPROCESSANDO.Location = New System.Drawing.Point(208, 352)
        Me.pnlPROCESSANDO.Name = "pnlPROCESSANDO"
        Me.pnlPROCESSANDO.Size = New System.Drawing.Size(250, 80)
        Me.pnlPROCESSANDO.TabIndex = 124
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
        'frmREL_ULTIMO_ACESSO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(419, 384)
        Me.Controls.Add(Me.pnlPROCESSANDO)
        Me.Controls.Add(Me.btnIMPRIMIR)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Controls.Add(Me.pnlFILTROS)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblSUBTITULO)
        Me.Controls.Add(Me.lblTITULO)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmREL_ULTIMO_ACESSO"
        Me.Text = "Último Acesso"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFILTROS.ResumeLayout(False)
        Me.pnlFILTROS.PerformLayout()
        Me.pnlPROCESSANDO.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSUBTITULO As System.Windows.Forms.Label
    Friend WithEvents lblTITULO As System.Windows.Forms.Label
    Friend WithEvents btnIMPRIMIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlFILTROS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents cboCLASSIFICACAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboEMPRESA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboFILTRO5 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO5 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO4 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO4 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO3 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO3 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO2 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO1 As System.Windows.Forms.Label
    Friend WithEvents chkLISTAR_SEM_ACESSO As System.Windows.Forms.CheckBox
    Friend WithEvents cboUNIDADE_ULTIMO_ACESSO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboOPERADOR_ULTIMO_ACESSO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtQUANTIDADE_ULTIMO_ACESSO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents pnlPROCESSANDO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label22 As System.Windows.Forms.Label
End Class
