<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmREL_PESSOAS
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmREL_PESSOAS))
    Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
    Me.btnOK = New Galnelia.ControlsNet.secBOTAO()
    Me.lblSTATUS = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Panel1 = New Galnelia.ControlsNet.secPANEL()
    Me.chkIDADE = New System.Windows.Forms.CheckBox()
    Me.cboTURMA = New Galnelia.ControlsNet.secCOMBOBOX()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.txtPLACA = New Galnelia.ControlsNet.secTEXT()
    Me.lblPLACA = New System.Windows.Forms.Label()
    Me.lnkOUTROS = New System.Windows.Forms.LinkLabel()
    Me.txtOBSERVACOES = New Galnelia.ControlsNet.secTEXT()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.btnINCLUSAO_FIM = New Galnelia.ControlsNet.secFLATBOTAO()
    Me.btnINCLUSAO_INI = New Galnelia.ControlsNet.secFLATBOTAO()
    Me.mskINCLUSAO_FIM = New Galnelia.ControlsNet.secMASKED()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.mskINCLUSAO_INI = New Galnelia.ControlsNet.secMASKED()
    Me.Label16 = New System.Windows.Forms.Label()
    Me.mskANIVERSARIO_FIM = New Galnelia.ControlsNet.secMASKED()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.mskANIVERSARIO_INI = New Galnelia.ControlsNet.secMASKED()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.cboNIVEIS = New Galnelia.ControlsNet.secCOMBOBOX()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.cboHORARIO = New Galnelia.ControlsNet.secCOMBOBOX()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.cboSITUACAO = New Galnelia.ControlsNet.secCOMBOBOX()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.txtNOME = New Galnelia.ControlsNet.secTEXT()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.txtN_IDENTIFICADOR = New Galnelia.ControlsNet.secTEXT()
    Me.lblN_IDENTIFICADOR = New System.Windows.Forms.Label()
    Me.btnDATA_FIM = New Galnelia.ControlsNet.secFLATBOTAO()
    Me.btnDATA_INI = New Galnelia.ControlsNet.secFLATBOTAO()
    Me.mskVALIDOS_FIM = New Galnelia.ControlsNet.secMASKED()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.mskVALIDOS_INI = New Galnelia.ControlsNet.secMASKED()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.cboCLASSIF = New Galnelia.ControlsNet.secCOMBOBOX()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.cboEMPRESA = New Galnelia.ControlsNet.secCOMBOBOX()
    Me.pnlFILTROS = New Galnelia.ControlsNet.secPANEL()
    Me.cboFILTRO5 = New Galnelia.ControlsNet.secCOMBOBOX()
    Me.lblFILTRO5 = New System.Windows.Forms.Label()
    Me.cboFILTRO4 = New Galnelia.ControlsNet.secCOMBOBOX()
    Me.lblFILTRO4 = New System.Windows.Forms.Label()
    Me.cboFILTRO3 = New Galnelia.ControlsNet.secCOMBOBOX()
    Me.lblFILTRO3 = New System.Windows.Forms.Label()
    Me.cboFILTRO2 = New Galnelia.ControlsNet.secCOMBOBOX()
    Me.lblFILTRO2 = New System.Windows.Forms.Label()
    Me.cboFILTRO1 = New Galnelia.ControlsNet.secCOMBOBOX()
    Me.lblFILTRO1 = New System.Windows.Forms.Label()
    Me.btnFILTROS_FECHAR = New Galnelia.ControlsNet.secBOTAO()
    Me.Label22 = New System.Windows.Forms.Label()
    Me.PictureBox1 = New System.Windows.Forms.PictureBox()
    Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL()
    Me.cboORDEM = New Galnelia.ControlsNet.secCOMBOBOX()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.cboTIPO = New Galnelia.ControlsNet.secCOMBOBOX()
    Me.Label29 = New System.Windows.Forms.Label()
    Me.mc = New System.Windows.Forms.MonthCalendar()
    Me.Panel1.SuspendLayout()
    Me.pnlFILTROS.SuspendLayout()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SecPANEL1.SuspendLayout()
    Me.SuspendLayout()
    '
    'btnCANCELAR
    '
    Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnCANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.btnCANCELAR.Location = New System.Drawing.Point(110, 551)
    Me.btnCANCELAR.Name = "btnCANCELAR"
    Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
    Me.btnCANCELAR.TabIndex = 1
    Me.btnCANCELAR.Text = "Fechar"
    Me.btnCANCELAR.UseVisualStyleBackColor = True
    '
    'btnOK
    '
    Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.btnOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnOK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.btnOK.Location = New System.Drawing.Point(20, 551)
    Me.btnOK.Name = "btnOK"
    Me.btnOK.Size = New System.Drawing.Size(84, 20)
    Me.btnOK.TabIndex = 0
    Me.btnOK.Text = "OK"
    Me.btnOK.UseVisualStyleBackColor = True
    '
    'lblSTATUS
    '
    Me.lblSTATUS.AutoSize = True
    Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblSTATUS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.lblSTATUS.Location = New System.Drawing.Point(151, 31)
    Me.lblSTATUS.Name = "lblSTATUS"
    Me.lblSTATUS.Size = New System.Drawing.Size(53, 13)
    Me.lblSTATUS.TabIndex = 116
    Me.lblSTATUS.Text = "Pessoas"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label1.Location = New System.Drawing.Point(50, 26)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(95, 18)
    Me.Label1.TabIndex = 115
    Me.Label1.Text = "Relatório |"
    '
    'Panel1
    '
    Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Panel1.BackColor = System.Drawing.Color.White
    Me.Panel1.Controls.Add(Me.chkIDADE)
    Me.Panel1.Controls.Add(Me.cboTURMA)
    Me.Panel1.Controls.Add(Me.Label5)
    Me.Panel1.Controls.Add(Me.txtPLACA)
    Me.Panel1.Controls.Add(Me.lblPLACA)
    Me.Panel1.Controls.Add(Me.lnkOUTROS)
    Me.Panel1.Controls.Add(Me.txtOBSERVACOES)
    Me.Panel1.Controls.Add(Me.Label17)
    Me.Panel1.Controls.Add(Me.btnINCLUSAO_FIM)
    Me.Panel1.Controls.Add(Me.btnINCLUSAO_INI)
    Me.Panel1.Controls.Add(Me.mskINCLUSAO_FIM)
    Me.Panel1.Controls.Add(Me.Label15)
    Me.Panel1.Controls.Add(Me.mskINCLUSAO_INI)
    Me.Panel1.Controls.Add(Me.Label16)
    Me.Panel1.Controls.Add(Me.mskANIVERSARIO_FIM)
    Me.Panel1.Controls.Add(Me.Label12)
    Me.Panel1.Controls.Add(Me.mskANIVERSARIO_INI)
    Me.Panel1.Controls.Add(Me.Label14)
    Me.Panel1.Controls.Add(Me.cboNIVEIS)
    Me.Panel1.Controls.Add(Me.Label10)
    Me.Panel1.Controls.Add(Me.cboHORARIO)
    Me.Panel1.Controls.Add(Me.Label9)
    Me.Panel1.Controls.Add(Me.cboSITUACAO)
    Me.Panel1.Controls.Add(Me.Label8)
    Me.Panel1.Controls.Add(Me.txtNOME)
    Me.Panel1.Controls.Add(Me.Label7)
    Me.Panel1.Controls.Add(Me.txtN_IDENTIFICADOR)
    Me.Panel1.Controls.Add(Me.lblN_IDENTIFICADOR)
    Me.Panel1.Controls.Add(Me.btnDATA_FIM)
    Me.Panel1.Controls.Add(Me.btnDATA_INI)
    Me.Panel1.Controls.Add(Me.mskVALIDOS_FIM)
    Me.Panel1.Controls.Add(Me.Label2)
    Me.Panel1.Controls.Add(Me.mskVALIDOS_INI)
    Me.Panel1.Controls.Add(Me.Label4)
    Me.Panel1.Controls.Add(Me.cboCLASSIF)
    Me.Panel1.Controls.Add(Me.Label13)
    Me.Panel1.Controls.Add(Me.Label6)
    Me.Panel1.Controls.Add(Me.cboEMPRESA)
    Me.Panel1.Location = New System.Drawing.Point(12, 57)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(452, 398)
    Me.Panel1.TabIndex = 114
    '
    'chkIDADE
    '
    Me.chkIDADE.AutoSize = True
    Me.chkIDADE.Location = New System.Drawing.Point(322, 371)
    Me.chkIDADE.Name = "chkIDADE"
    Me.chkIDADE.Size = New System.Drawing.Size(111, 17)
    Me.chkIDADE.TabIndex = 147
    Me.chkIDADE.Text = "Imprimir idade"
    Me.chkIDADE.UseVisualStyleBackColor = True
    Me.chkIDADE.Visible = False
    '
    'cboTURMA
    '
    Me.cboTURMA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
    Me.cboTURMA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cboTURMA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboTURMA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.cboTURMA.FormattingEnabled = True
    Me.cboTURMA.Location = New System.Drawing.Point(140, 210)
    Me.cboTURMA.Name = "cboTURMA"
    Me.cboTURMA.Size = New System.Drawing.Size(293, 21)
    Me.cboTURMA.TabIndex = 7
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label5.Location = New System.Drawing.Point(18, 218)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(44, 13)
    Me.Label5.TabIndex = 146
    Me.Label5.Text = "Turma"
    '
    'txtPLACA
    '
    Me.txtPLACA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtPLACA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.txtPLACA.Location = New System.Drawing.Point(140, 345)
    Me.txtPLACA.MaxLength = 8
    Me.txtPLACA.Name = "txtPLACA"
    Me.txtPLACA.Size = New System.Drawing.Size(147, 21)
    Me.txtPLACA.TabIndex = 19
    '
    'lblPLACA
    '
    Me.lblPLACA.AutoSize = True
    Me.lblPLACA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblPLACA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.lblPLACA.Location = New System.Drawing.Point(18, 353)
    Me.lblPLACA.Name = "lblPLACA"
    Me.lblPLACA.Size = New System.Drawing.Size(81, 13)
    Me.lblPLACA.TabIndex = 143
    Me.lblPLACA.Text = "Placa veículo"
    '
    'lnkOUTROS
    '
    Me.lnkOUTROS.AutoSize = True
    Me.lnkOUTROS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lnkOUTROS.Location = New System.Drawing.Point(137, 371)
    Me.lnkOUTROS.Name = "lnkOUTROS"
    Me.lnkOUTROS.Size = New System.Drawing.Size(45, 13)
    Me.lnkOUTROS.TabIndex = 20
    Me.lnkOUTROS.TabStop = True
    Me.lnkOUTROS.Text = "Outros"
    Me.lnkOUTROS.Visible = False
    '
    'txtOBSERVACOES
    '
    Me.txtOBSERVACOES.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtOBSERVACOES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.txtOBSERVACOES.Location = New System.Drawing.Point(140, 318)
    Me.txtOBSERVACOES.MaxLength = 100
    Me.txtOBSERVACOES.Name = "txtOBSERVACOES"
    Me.txtOBSERVACOES.Size = New System.Drawing.Size(293, 21)
    Me.txtOBSERVACOES.TabIndex = 18
    '
    'Label17
    '
    Me.Label17.AutoSize = True
    Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label17.Location = New System.Drawing.Point(18, 326)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(81, 13)
    Me.Label17.TabIndex = 139
    Me.Label17.Text = "Observações"
    '
    'btnINCLUSAO_FIM
    '
    Me.btnINCLUSAO_FIM.BackColor = System.Drawing.Color.Transparent
    Me.btnINCLUSAO_FIM.BackgroundImage = My.Resources.btCAL
    Me.btnINCLUSAO_FIM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
    Me.btnINCLUSAO_FIM.FlatAppearance.BorderSize = 0
    Me.btnINCLUSAO_FIM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
    Me.btnINCLUSAO_FIM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
    Me.btnINCLUSAO_FIM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnINCLUSAO_FIM.Location = New System.Drawing.Point(365, 291)
    Me.btnINCLUSAO_FIM.Margin = New System.Windows.Forms.Padding(0)
    Me.btnINCLUSAO_FIM.Name = "btnINCLUSAO_FIM"
    Me.btnINCLUSAO_FIM.Size = New System.Drawing.Size(21, 21)
    Me.btnINCLUSAO_FIM.TabIndex = 17
    Me.btnINCLUSAO_FIM.TabStop = False
    Me.btnINCLUSAO_FIM.UseVisualStyleBackColor = False
    '
    'btnINCLUSAO_INI
    '
    Me.btnINCLUSAO_INI.BackColor = System.Drawing.Color.Transparent
    Me.btnINCLUSAO_INI.BackgroundImage = My.Resources.btCAL
    Me.btnINCLUSAO_INI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
    Me.btnINCLUSAO_INI.FlatAppearance.BorderSize = 0
    Me.btnINCLUSAO_INI.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
    Me.btnINCLUSAO_INI.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
    Me.btnINCLUSAO_INI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnINCLUSAO_INI.Location = New System.Drawing.Point(217, 291)
    Me.btnINCLUSAO_INI.Margin = New System.Windows.Forms.Padding(0)
    Me.btnINCLUSAO_INI.Name = "btnINCLUSAO_INI"
    Me.btnINCLUSAO_INI.Size = New System.Drawing.Size(21, 21)
    Me.btnINCLUSAO_INI.TabIndex = 15
    Me.btnINCLUSAO_INI.TabStop = False
    Me.btnINCLUSAO_INI.UseVisualStyleBackColor = False
    '
    'mskINCLUSAO_FIM
    '
    Me.mskINCLUSAO_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.mskINCLUSAO_FIM.Location = New System.Drawing.Point(288, 291)
    Me.mskINCLUSAO_FIM.Mask = "##/##/####"
    Me.mskINCLUSAO_FIM.Name = "mskINCLUSAO_FIM"
    Me.mskINCLUSAO_FIM.Size = New System.Drawing.Size(74, 21)
    Me.mskINCLUSAO_FIM.TabIndex = 16
    Me.mskINCLUSAO_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
    Me.mskINCLUSAO_FIM.ValidatingType = GetType(Date)
    '
    'Label15
    '
    Me.Label15.BackColor = System.Drawing.Color.Transparent
    Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label15.Location = New System.Drawing.Point(244, 299)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(38, 13)
    Me.Label15.TabIndex = 135
    Me.Label15.Text = "até"
    Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'mskINCLUSAO_INI
    '
    Me.mskINCLUSAO_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.mskINCLUSAO_INI.Location = New System.Drawing.Point(140, 291)
    Me.mskINCLUSAO_INI.Mask = "##/##/####"
    Me.mskINCLUSAO_INI.Name = "mskINCLUSAO_INI"
    Me.mskINCLUSAO_INI.Size = New System.Drawing.Size(74, 21)
    Me.mskINCLUSAO_INI.TabIndex = 14
    Me.mskINCLUSAO_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
    Me.mskINCLUSAO_INI.ValidatingType = GetType(Date)
    '
    'Label16
    '
    Me.Label16.AutoSize = True
    Me.Label16.BackColor = System.Drawing.Color.Transparent
    Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label16.Location = New System.Drawing.Point(18, 299)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(102, 13)
    Me.Label16.TabIndex = 134
    Me.Label16.Text = "Data de inclusão"
    '
    'mskANIVERSARIO_FIM
    '
    Me.mskANIVERSARIO_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.mskANIVERSARIO_FIM.Location = New System.Drawing.Point(288, 264)
    Me.mskANIVERSARIO_FIM.Mask = "##/##"
    Me.mskANIVERSARIO_FIM.Name = "mskANIVERSARIO_FIM"
    Me.mskANIVERSARIO_FIM.Size = New System.Drawing.Size(45, 21)
    Me.mskANIVERSARIO_FIM.TabIndex = 13
    Me.mskANIVERSARIO_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
    Me.mskANIVERSARIO_FIM.ValidatingType = GetType(Date)
    '
    'Label12
    '
    Me.Label12.BackColor = System.Drawing.Color.Transparent
    Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label12.Location = New System.Drawing.Point(244, 272)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(38, 13)
    Me.Label12.TabIndex = 129
    Me.Label12.Text = "até"
    Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'mskANIVERSARIO_INI
    '
    Me.mskANIVERSARIO_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.mskANIVERSARIO_INI.Location = New System.Drawing.Point(140, 264)
    Me.mskANIVERSARIO_INI.Mask = "##/##"
    Me.mskANIVERSARIO_INI.Name = "mskANIVERSARIO_INI"
    Me.mskANIVERSARIO_INI.Size = New System.Drawing.Size(45, 21)
    Me.mskANIVERSARIO_INI.TabIndex = 12
    Me.mskANIVERSARIO_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
    Me.mskANIVERSARIO_INI.ValidatingType = GetType(Date)
    '
    'Label14
    '
    Me.Label14.AutoSize = True
    Me.Label14.BackColor = System.Drawing.Color.Transparent
    Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label14.Location = New System.Drawing.Point(18, 272)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(78, 13)
    Me.Label14.TabIndex = 128
    Me.Label14.Text = "Aniversários"
    '
    'cboNIVEIS
    '
    Me.cboNIVEIS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
    Me.cboNIVEIS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cboNIVEIS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboNIVEIS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.cboNIVEIS.FormattingEnabled = True
    Me.cboNIVEIS.Location = New System.Drawing.Point(140, 183)
    Me.cboNIVEIS.Name = "cboNIVEIS"
    Me.cboNIVEIS.Size = New System.Drawing.Size(293, 21)
    Me.cboNIVEIS.TabIndex = 6
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label10.Location = New System.Drawing.Point(18, 191)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(96, 13)
    Me.Label10.TabIndex = 123
    Me.Label10.Text = "Nível de acesso"
    '
    'cboHORARIO
    '
    Me.cboHORARIO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
    Me.cboHORARIO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cboHORARIO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboHORARIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.cboHORARIO.FormattingEnabled = True
    Me.cboHORARIO.Location = New System.Drawing.Point(140, 156)
    Me.cboHORARIO.Name = "cboHORARIO"
    Me.cboHORARIO.Size = New System.Drawing.Size(293, 21)
    Me.cboHORARIO.TabIndex = 5
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label9.Location = New System.Drawing.Point(18, 164)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(49, 13)
    Me.Label9.TabIndex = 121
    Me.Label9.Text = "Horário"
    '
    'cboSITUACAO
    '
    Me.cboSITUACAO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
    Me.cboSITUACAO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cboSITUACAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboSITUACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.cboSITUACAO.FormattingEnabled = True
    Me.cboSITUACAO.Location = New System.Drawing.Point(140, 129)
    Me.cboSITUACAO.MaxLength = 50
    Me.cboSITUACAO.Name = "cboSITUACAO"
    Me.cboSITUACAO.Size = New System.Drawing.Size(293, 21)
    Me.cboSITUACAO.TabIndex = 4
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label8.Location = New System.Drawing.Point(18, 137)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(45, 13)
    Me.Label8.TabIndex = 119
    Me.Label8.Text = "Estado"
    '
    'txtNOME
    '
    Me.txtNOME.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtNOME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.txtNOME.Location = New System.Drawing.Point(140, 48)
    Me.txtNOME.MaxLength = 100
    Me.txtNOME.Name = "txtNOME"
    Me.txtNOME.Size = New System.Drawing.Size(293, 21)
    Me.txtNOME.TabIndex = 1
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label7.Location = New System.Drawing.Point(18, 56)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(40, 13)
    Me.Label7.TabIndex = 117
    Me.Label7.Text = "Nome"
    '
    'txtN_IDENTIFICADOR
    '
    Me.txtN_IDENTIFICADOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtN_IDENTIFICADOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.txtN_IDENTIFICADOR.Location = New System.Drawing.Point(140, 21)
    Me.txtN_IDENTIFICADOR.MaxLength = 20
    Me.txtN_IDENTIFICADOR.Name = "txtN_IDENTIFICADOR"
    Me.txtN_IDENTIFICADOR.Size = New System.Drawing.Size(146, 21)
    Me.txtN_IDENTIFICADOR.TabIndex = 0
    '
    'lblN_IDENTIFICADOR
    '
    Me.lblN_IDENTIFICADOR.AutoSize = True
    Me.lblN_IDENTIFICADOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblN_IDENTIFICADOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.lblN_IDENTIFICADOR.Location = New System.Drawing.Point(18, 29)
    Me.lblN_IDENTIFICADOR.Name = "lblN_IDENTIFICADOR"
    Me.lblN_IDENTIFICADOR.Size = New System.Drawing.Size(97, 13)
    Me.lblN_IDENTIFICADOR.TabIndex = 115
    Me.lblN_IDENTIFICADOR.Text = "Nº Identificador"
    '
    'btnDATA_FIM
    '
    Me.btnDATA_FIM.BackColor = System.Drawing.Color.Transparent
    Me.btnDATA_FIM.BackgroundImage = My.Resources.btCAL
    Me.btnDATA_FIM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
    Me.btnDATA_FIM.FlatAppearance.BorderSize = 0
    Me.btnDATA_FIM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
    Me.btnDATA_FIM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
    Me.btnDATA_FIM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnDATA_FIM.Location = New System.Drawing.Point(365, 237)
    Me.btnDATA_FIM.Margin = New System.Windows.Forms.Padding(0)
    Me.btnDATA_FIM.Name = "btnDATA_FIM"
    Me.btnDATA_FIM.Size = New System.Drawing.Size(21, 21)
    Me.btnDATA_FIM.TabIndex = 11
    Me.btnDATA_FIM.TabStop = False
    Me.btnDATA_FIM.UseVisualStyleBackColor = False
    '
    'btnDATA_INI
    '
    Me.btnDATA_INI.BackColor = System.Drawing.Color.Transparent
    Me.btnDATA_INI.BackgroundImage = My.Resources.btCAL
    Me.btnDATA_INI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
    Me.btnDATA_INI.FlatAppearance.BorderSize = 0
    Me.btnDATA_INI.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
    Me.btnDATA_INI.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
    Me.btnDATA_INI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnDATA_INI.Location = New System.Drawing.Point(217, 237)
    Me.btnDATA_INI.Margin = New System.Windows.Forms.Padding(0)
    Me.btnDATA_INI.Name = "btnDATA_INI"
    Me.btnDATA_INI.Size = New System.Drawing.Size(21, 21)
    Me.btnDATA_INI.TabIndex = 9
    Me.btnDATA_INI.TabStop = False
    Me.btnDATA_INI.UseVisualStyleBackColor = False
    '
    'mskVALIDOS_FIM
    '
    Me.mskVALIDOS_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.mskVALIDOS_FIM.Location = New System.Drawing.Point(288, 237)
    Me.mskVALIDOS_FIM.Mask = "##/##/####"
    Me.mskVALIDOS_FIM.Name = "mskVALIDOS_FIM"
    Me.mskVALIDOS_FIM.Size = New System.Drawing.Size(74, 21)
    Me.mskVALIDOS_FIM.TabIndex = 10
    Me.mskVALIDOS_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
    Me.mskVALIDOS_FIM.ValidatingType = GetType(Date)
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.Transparent
    Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label2.Location = New System.Drawing.Point(244, 245)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(38, 13)
    Me.Label2.TabIndex = 109
    Me.Label2.Text = "até"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'mskVALIDOS_INI
    '
    Me.mskVALIDOS_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.mskVALIDOS_INI.Location = New System.Drawing.Point(140, 237)
    Me.mskVALIDOS_INI.Mask = "##/##/####"
    Me.mskVALIDOS_INI.Name = "mskVALIDOS_INI"
    Me.mskVALIDOS_INI.Size = New System.Drawing.Size(74, 21)
    Me.mskVALIDOS_INI.TabIndex = 8
    Me.mskVALIDOS_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
    Me.mskVALIDOS_INI.ValidatingType = GetType(Date)
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.BackColor = System.Drawing.Color.Transparent
    Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label4.Location = New System.Drawing.Point(18, 245)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(66, 13)
    Me.Label4.TabIndex = 108
    Me.Label4.Text = "Válidos de"
    '
    'cboCLASSIF
    '
    Me.cboCLASSIF.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
    Me.cboCLASSIF.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cboCLASSIF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboCLASSIF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.cboCLASSIF.FormattingEnabled = True
    Me.cboCLASSIF.Location = New System.Drawing.Point(140, 102)
    Me.cboCLASSIF.MaxLength = 50
    Me.cboCLASSIF.Name = "cboCLASSIF"
    Me.cboCLASSIF.Size = New System.Drawing.Size(293, 21)
    Me.cboCLASSIF.TabIndex = 3
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label13.Location = New System.Drawing.Point(18, 110)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(81, 13)
    Me.Label13.TabIndex = 104
    Me.Label13.Text = "Classificação"
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label6.Location = New System.Drawing.Point(18, 83)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(57, 13)
    Me.Label6.TabIndex = 98
    Me.Label6.Text = "Empresa"
    '
    'cboEMPRESA
    '
    Me.cboEMPRESA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
    Me.cboEMPRESA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cboEMPRESA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboEMPRESA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.cboEMPRESA.FormattingEnabled = True
    Me.cboEMPRESA.Location = New System.Drawing.Point(140, 75)
    Me.cboEMPRESA.MaxLength = 50
    Me.cboEMPRESA.Name = "cboEMPRESA"
    Me.cboEMPRESA.Size = New System.Drawing.Size(293, 21)
    Me.cboEMPRESA.TabIndex = 2
    '
    'pnlFILTROS
    '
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
    Me.pnlFILTROS.Controls.Add(Me.btnFILTROS_FECHAR)
    Me.pnlFILTROS.Controls.Add(Me.Label22)
    Me.pnlFILTROS.Location = New System.Drawing.Point(470, 86)
    Me.pnlFILTROS.Name = "pnlFILTROS"
    Me.pnlFILTROS.Size = New System.Drawing.Size(366, 225)
    Me.pnlFILTROS.TabIndex = 120
    Me.pnlFILTROS.Visible = False
    '
    'cboFILTRO5
    '
    Me.cboFILTRO5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
    Me.cboFILTRO5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cboFILTRO5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboFILTRO5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.cboFILTRO5.FormattingEnabled = True
    Me.cboFILTRO5.Location = New System.Drawing.Point(113, 160)
    Me.cboFILTRO5.MaxLength = 50
    Me.cboFILTRO5.Name = "cboFILTRO5"
    Me.cboFILTRO5.Size = New System.Drawing.Size(238, 21)
    Me.cboFILTRO5.TabIndex = 162
    '
    'lblFILTRO5
    '
    Me.lblFILTRO5.AutoSize = True
    Me.lblFILTRO5.BackColor = System.Drawing.Color.Transparent
    Me.lblFILTRO5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblFILTRO5.Location = New System.Drawing.Point(11, 168)
    Me.lblFILTRO5.Name = "lblFILTRO5"
    Me.lblFILTRO5.Size = New System.Drawing.Size(46, 13)
    Me.lblFILTRO5.TabIndex = 163
    Me.lblFILTRO5.Text = "Filtro 5"
    '
    'cboFILTRO4
    '
    Me.cboFILTRO4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
    Me.cboFILTRO4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cboFILTRO4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboFILTRO4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.cboFILTRO4.FormattingEnabled = True
    Me.cboFILTRO4.Location = New System.Drawing.Point(113, 133)
    Me.cboFILTRO4.MaxLength = 50
    Me.cboFILTRO4.Name = "cboFILTRO4"
    Me.cboFILTRO4.Size = New System.Drawing.Size(238, 21)
    Me.cboFILTRO4.TabIndex = 160
    '
    'lblFILTRO4
    '
    Me.lblFILTRO4.AutoSize = True
    Me.lblFILTRO4.BackColor = System.Drawing.Color.Transparent
    Me.lblFILTRO4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblFILTRO4.Location = New System.Drawing.Point(11, 141)
    Me.lblFILTRO4.Name = "lblFILTRO4"
    Me.lblFILTRO4.Size = New System.Drawing.Size(46, 13)
    Me.lblFILTRO4.TabIndex = 161
    Me.lblFILTRO4.Text = "Filtro 4"
    '
    'cboFILTRO3
    '
    Me.cboFILTRO3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
    Me.cboFILTRO3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cboFILTRO3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboFILTRO3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.cboFILTRO3.FormattingEnabled = True
    Me.cboFILTRO3.Location = New System.Drawing.Point(113, 106)
    Me.cboFILTRO3.MaxLength = 50
    Me.cboFILTRO3.Name = "cboFILTRO3"
    Me.cboFILTRO3.Size = New System.Drawing.Size(238, 21)
    Me.cboFILTRO3.TabIndex = 158
    '
    'lblFILTRO3
    '
    Me.lblFILTRO3.AutoSize = True
    Me.lblFILTRO3.BackColor = System.Drawing.Color.Transparent
    Me.lblFILTRO3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblFILTRO3.Location = New System.Drawing.Point(11, 114)
    Me.lblFILTRO3.Name = "lblFILTRO3"
    Me.lblFILTRO3.Size = New System.Drawing.Size(46, 13)
    Me.lblFILTRO3.TabIndex = 159
    Me.lblFILTRO3.Text = "Filtro 3"
    '
    'cboFILTRO2
    '
    Me.cboFILTRO2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
    Me.cboFILTRO2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cboFILTRO2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboFILTRO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.cboFILTRO2.FormattingEnabled = True
    Me.cboFILTRO2.Location = New System.Drawing.Point(113, 79)
    Me.cboFILTRO2.MaxLength = 50
    Me.cboFILTRO2.Name = "cboFILTRO2"
    Me.cboFILTRO2.Size = New System.Drawing.Size(238, 21)
    Me.cboFILTRO2.TabIndex = 156
    '
    'lblFILTRO2
    '
    Me.lblFILTRO2.AutoSize = True
    Me.lblFILTRO2.BackColor = System.Drawing.Color.Transparent
    Me.lblFILTRO2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblFILTRO2.Location = New System.Drawing.Point(11, 87)
    Me.lblFILTRO2.Name = "lblFILTRO2"
    Me.lblFILTRO2.Size = New System.Drawing.Size(46, 13)
    Me.lblFILTRO2.TabIndex = 157
    Me.lblFILTRO2.Text = "Filtro 2"
    '
    'cboFILTRO1
    '
    Me.cboFILTRO1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
    Me.cboFILTRO1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cboFILTRO1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboFILTRO1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.cboFILTRO1.FormattingEnabled = True
    Me.cboFILTRO1.Location = New System.Drawing.Point(113, 52)
    Me.cboFILTRO1.MaxLength = 50
    Me.cboFILTRO1.Name = "cboFILTRO1"
    Me.cboFILTRO1.Size = New System.Drawing.Size(238, 21)
    Me.cboFILTRO1.TabIndex = 154
    '
    'lblFILTRO1
    '
    Me.lblFILTRO1.AutoSize = True
    Me.lblFILTRO1.BackColor = System.Drawing.Color.Transparent
    Me.lblFILTRO1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblFILTRO1.Location = New System.Drawing.Point(11, 60)
    Me.lblFILTRO1.Name = "lblFILTRO1"
    Me.lblFILTRO1.Size = New System.Drawing.Size(46, 13)
    Me.lblFILTRO1.TabIndex = 155
    Me.lblFILTRO1.Text = "Filtro 1"
    '
    'btnFILTROS_FECHAR
    '
    Me.btnFILTROS_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnFILTROS_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnFILTROS_FECHAR.Location = New System.Drawing.Point(270, 195)
    Me.btnFILTROS_FECHAR.Name = "btnFILTROS_FECHAR"
    Me.btnFILTROS_FECHAR.Size = New System.Drawing.Size(81, 20)
    Me.btnFILTROS_FECHAR.TabIndex = 6
    Me.btnFILTROS_FECHAR.Text = "Fechar"
    Me.btnFILTROS_FECHAR.UseVisualStyleBackColor = True
    '
    'Label22
    '
    Me.Label22.AutoSize = True
    Me.Label22.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label22.Location = New System.Drawing.Point(7, 10)
    Me.Label22.Name = "Label22"
    Me.Label22.Size = New System.Drawing.Size(54, 16)
    Me.Label22.TabIndex = 4
    Me.Label22.Text = "Filtros"
    '
    'PictureBox1
    '
    Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
    Me.PictureBox1.Image = My.Resources.imgREL
    Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
    Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.PictureBox1.TabIndex = 117
    Me.PictureBox1.TabStop = False
    '
    'SecPANEL1
    '
    Me.SecPANEL1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.SecPANEL1.BackColor = System.Drawing.Color.White
    Me.SecPANEL1.Controls.Add(Me.cboORDEM)
    Me.SecPANEL1.Controls.Add(Me.Label3)
    Me.SecPANEL1.Controls.Add(Me.cboTIPO)
    Me.SecPANEL1.Controls.Add(Me.Label29)
    Me.SecPANEL1.Location = New System.Drawing.Point(12, 461)
    Me.SecPANEL1.Name = "SecPANEL1"
    Me.SecPANEL1.Size = New System.Drawing.Size(452, 81)
    Me.SecPANEL1.TabIndex = 118
    '
    'cboORDEM
    '
    Me.cboORDEM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
    Me.cboORDEM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cboORDEM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboORDEM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.cboORDEM.FormattingEnabled = True
    Me.cboORDEM.Location = New System.Drawing.Point(140, 18)
    Me.cboORDEM.MaxLength = 50
    Me.cboORDEM.Name = "cboORDEM"
    Me.cboORDEM.Size = New System.Drawing.Size(293, 21)
    Me.cboORDEM.TabIndex = 21
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label3.Location = New System.Drawing.Point(18, 26)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(46, 13)
    Me.Label3.TabIndex = 115
    Me.Label3.Text = "Ordem"
    '
    'cboTIPO
    '
    Me.cboTIPO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
    Me.cboTIPO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cboTIPO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboTIPO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.cboTIPO.FormattingEnabled = True
    Me.cboTIPO.Location = New System.Drawing.Point(140, 45)
    Me.cboTIPO.MaxLength = 50
    Me.cboTIPO.Name = "cboTIPO"
    Me.cboTIPO.Size = New System.Drawing.Size(293, 21)
    Me.cboTIPO.TabIndex = 22
    '
    'Label29
    '
    Me.Label29.AutoSize = True
    Me.Label29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.Label29.Location = New System.Drawing.Point(18, 53)
    Me.Label29.Name = "Label29"
    Me.Label29.Size = New System.Drawing.Size(101, 13)
    Me.Label29.TabIndex = 113
    Me.Label29.Text = "Tipo de relatório"
    '
    'mc
    '
    Me.mc.Location = New System.Drawing.Point(389, -111)
    Me.mc.Name = "mc"
    Me.mc.TabIndex = 119
    Me.mc.Visible = False
    '
    'frmREL_PESSOAS
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(476, 583)
    Me.Controls.Add(Me.pnlFILTROS)
    Me.Controls.Add(Me.mc)
    Me.Controls.Add(Me.SecPANEL1)
    Me.Controls.Add(Me.PictureBox1)
    Me.Controls.Add(Me.btnCANCELAR)
    Me.Controls.Add(Me.btnOK)
    Me.Controls.Add(Me.lblSTATUS)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.Panel1)
    Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.Name = "frmREL_PESSOAS"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Relatório de Pessoas"
    Me.Panel1.ResumeLayout(False)
    Me.Panel1.PerformLayout()
    Me.pnlFILTROS.ResumeLayout(False)
    Me.pnlFILTROS.PerformLayout()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SecPANEL1.ResumeLayout(False)
    Me.SecPANEL1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnOK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnDATA_FIM As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnDATA_INI As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents mskVALIDOS_FIM As Galnelia.ControlsNet.secMASKED
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mskVALIDOS_INI As Galnelia.ControlsNet.secMASKED
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboCLASSIF As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboEMPRESA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtN_IDENTIFICADOR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lblN_IDENTIFICADOR As System.Windows.Forms.Label
    Friend WithEvents cboHORARIO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboSITUACAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNOME As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboNIVEIS As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents mskANIVERSARIO_FIM As Galnelia.ControlsNet.secMASKED
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents mskANIVERSARIO_INI As Galnelia.ControlsNet.secMASKED
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnINCLUSAO_FIM As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnINCLUSAO_INI As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents mskINCLUSAO_FIM As Galnelia.ControlsNet.secMASKED
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents mskINCLUSAO_INI As Galnelia.ControlsNet.secMASKED
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtOBSERVACOES As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents cboTIPO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cboORDEM As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mc As System.Windows.Forms.MonthCalendar
    Friend WithEvents lnkOUTROS As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlFILTROS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnFILTROS_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO4 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO4 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO3 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO3 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO2 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO1 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO5 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFILTRO5 As System.Windows.Forms.Label
    Friend WithEvents txtPLACA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lblPLACA As System.Windows.Forms.Label
    Friend WithEvents cboTURMA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkIDADE As System.Windows.Forms.CheckBox
End Class
