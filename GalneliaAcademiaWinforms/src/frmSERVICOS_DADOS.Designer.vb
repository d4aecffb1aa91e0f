<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSERVICOS_DADOS
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSERVICOS_DADOS))
        Me.lblSTATUS = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDESCRICAO = New Galnelia.ControlsNet.secTEXT
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboTIPO_SERVICO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtVALOR = New Galnelia.ControlsNet.secTEXT
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDESCONTO = New Galnelia.ControlsNet.secTEXT
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtINSTRUTOR = New Galnelia.ControlsNet.secTEXT
        Me.btnINSTRUTOR_PROCURAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnINSTRUTOR_LIMPAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboGERACAO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtDIA_VENCIMENTO = New Galnelia.ControlsNet.secTEXT
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtINTERVALO = New Galnelia.ControlsNet.secTEXT
        Me.lblIGNORAR = New System.Windows.Forms.Label
        Me.chkIGNORAR_SEG = New System.Windows.Forms.CheckBox
        Me.chkIGNORAR_TER = New System.Windows.Forms.CheckBox
        Me.chkIGNORAR_QUA = New System.Windows.Forms.CheckBox
        Me.chkIGNORAR_QUI = New System.Windows.Forms.CheckBox
        Me.chkIGNORAR_SEX = New System.Windows.Forms.CheckBox
        Me.chkIGNORAR_SAB = New System.Windows.Forms.CheckBox
        Me.chkIGNORAR_DOM = New System.Windows.Forms.CheckBox
        Me.chkIGNORAR_FER = New System.Windows.Forms.CheckBox
        Me.chkIGNORAR_ANTES = New System.Windows.Forms.CheckBox
        Me.chkBLOQUEAR_ACESSO = New System.Windows.Forms.CheckBox
        Me.txtBLOQUEAR_TOLERANCIA = New Galnelia.ControlsNet.secTEXT
        Me.lblDIAS = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.Location = New System.Drawing.Point(140, 31)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(89, 13)
        Me.lblSTATUS.TabIndex = 2
        Me.lblSTATUS.Text = "Incluir - Editar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Serviços |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iSERVICO
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(110, 375)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 25
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(20, 375)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 24
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lblDIAS)
        Me.Panel1.Controls.Add(Me.txtBLOQUEAR_TOLERANCIA)
        Me.Panel1.Controls.Add(Me.chkBLOQUEAR_ACESSO)
        Me.Panel1.Controls.Add(Me.chkIGNORAR_ANTES)
        Me.Panel1.Controls.Add(Me.chkIGNORAR_FER)
        Me.Panel1.Controls.Add(Me.chkIGNORAR_DOM)
        Me.Panel1.Controls.Add(Me.chkIGNORAR_SAB)
        Me.Panel1.Controls.Add(Me.chkIGNORAR_SEX)
        Me.Panel1.Controls.Add(Me.chkIGNORAR_QUI)
        Me.Panel1.Controls.Add(Me.chkIGNORAR_QUA)
        Me.Panel1.Controls.Add(Me.chkIGNORAR_TER)
        Me.Panel1.Controls.Add(Me.chkIGNORAR_SEG)
        Me.Panel1.Controls.Add(Me.lblIGNORAR)
        Me.Panel1.Controls.Add(Me.txtINTERVALO)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.txtDIA_VENCIMENTO)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.cboGERACAO)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.btnINSTRUTOR_LIMPAR)
        Me.Panel1.Controls.Add(Me.btnINSTRUTOR_PROCURAR)
        Me.Panel1.Controls.Add(Me.txtINSTRUTOR)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtDESCONTO)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtVALOR)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cboTIPO_SERVICO)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtDESCRICAO)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(696, 305)
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 18)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Dados de Identificação"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 104
        Me.Label3.Text = "Descrição"
        '
        'txtDESCRICAO
        '
        Me.txtDESCRICAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDESCRICAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDESCRICAO.MaxLength = 100
        Me.txtDESCRICAO.Location = New System.Drawing.Point(160, 54)
        Me.txtDESCRICAO.Name = "txtDESCRICAO"
        Me.txtDESCRICAO.Size = New System.Drawing.Size(295, 21)
        Me.txtDESCRICAO.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 13)
        Me.Label4.TabIndex = 105
        Me.Label4.Text = "Tipo de serviço"
        '
        'cboTIPO_SERVICO
        '
        Me.cboTIPO_SERVICO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTIPO_SERVICO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_SERVICO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_SERVICO.FormattingEnabled = True
        Me.cboTIPO_SERVICO.Location = New System.Drawing.Point(160, 81)
        Me.cboTIPO_SERVICO.Name = "cboTIPO_SERVICO"
        Me.cboTIPO_SERVICO.Size = New System.Drawing.Size(295, 21)
        Me.cboTIPO_SERVICO.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 111)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 106
        Me.Label5.Text = "Valor"
        '
        'txtVALOR
        '
        Me.txtVALOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVALOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtVALOR.MaxLength = 12
        Me.txtVALOR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVALOR.Location = New System.Drawing.Point(160, 108)
        Me.txtVALOR.Name = "txtVALOR"
        Me.txtVALOR.Size = New System.Drawing.Size(100, 21)
        Me.txtVALOR.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(300, 111)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 107
        Me.Label6.Text = "Desconto"
        '
        'txtDESCONTO
        '
        Me.txtDESCONTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDESCONTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDESCONTO.MaxLength = 12
        Me.txtDESCONTO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDESCONTO.Location = New System.Drawing.Point(380, 108)
        Me.txtDESCONTO.Name = "txtDESCONTO"
        Me.txtDESCONTO.Size = New System.Drawing.Size(100, 21)
        Me.txtDESCONTO.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 138)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 13)
        Me.Label7.TabIndex = 108
        Me.Label7.Text = "Instrutor"
        '
        'txtINSTRUTOR
        '
        Me.txtINSTRUTOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtINSTRUTOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtINSTRUTOR.ReadOnly = True
        Me.txtINSTRUTOR.BackColor = System.Drawing.Color.White
        Me.txtINSTRUTOR.Location = New System.Drawing.Point(160, 135)
        Me.txtINSTRUTOR.Name = "txtINSTRUTOR"
        Me.txtINSTRUTOR.Size = New System.Drawing.Size(250, 21)
        Me.txtINSTRUTOR.TabIndex = 4
        '
        'btnINSTRUTOR_PROCURAR
        '
        Me.btnINSTRUTOR_PROCURAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINSTRUTOR_PROCURAR.Text = "Procurar"
        Me.btnINSTRUTOR_PROCURAR.UseVisualStyleBackColor = True
        Me.btnINSTRUTOR_PROCURAR.Location = New System.Drawing.Point(415, 135)
        Me.btnINSTRUTOR_PROCURAR.Name = "btnINSTRUTOR_PROCURAR"
        Me.btnINSTRUTOR_PROCURAR.Size = New System.Drawing.Size(70, 20)
        Me.btnINSTRUTOR_PROCURAR.TabIndex = 5
        '
        'btnINSTRUTOR_LIMPAR
        '
        Me.btnINSTRUTOR_LIMPAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINSTRUTOR_LIMPAR.Text = "Limpar"
        Me.btnINSTRUTOR_LIMPAR.UseVisualStyleBackColor = True
        Me.btnINSTRUTOR_LIMPAR.Location = New System.Drawing.Point(490, 135)
        Me.btnINSTRUTOR_LIMPAR.Name = "btnINSTRUTOR_LIMPAR"
        Me.btnINSTRUTOR_LIMPAR.Size = New System.Drawing.Size(70, 20)
        Me.btnINSTRUTOR_LIMPAR.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 165)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(126, 13)
        Me.Label8.TabIndex = 109
        Me.Label8.Text = "Geração das contas"
        '
        'cboGERACAO
        '
        Me.cboGERACAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGERACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboGERACAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGERACAO.FormattingEnabled = True
        Me.cboGERACAO.Location = New System.Drawing.Point(160, 162)
        Me.cboGERACAO.Name = "cboGERACAO"
        Me.cboGERACAO.Size = New System.Drawing.Size(200, 21)
        Me.cboGERACAO.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 192)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(119, 13)
        Me.Label9.TabIndex = 110
        Me.Label9.Text = "Dia de vencimento"
        '
        'txtDIA_VENCIMENTO
        '
        Me.txtDIA_VENCIMENTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIA_VENCIMENTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDIA_VENCIMENTO.MaxLength = 2
        Me.txtDIA_VENCIMENTO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDIA_VENCIMENTO.Location = New System.Drawing.Point(160, 189)
        Me.txtDIA_VENCIMENTO.Name = "txtDIA_VENCIMENTO"
        Me.txtDIA_VENCIMENTO.Size = New System.Drawing.Size(40, 21)
        Me.txtDIA_VENCIMENTO.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(260, 192)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(119, 13)
        Me.Label10.TabIndex = 111
        Me.Label10.Text = "Intervalo (meses)"
        '
        'txtINTERVALO
        '
        Me.txtINTERVALO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtINTERVALO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtINTERVALO.MaxLength = 3
        Me.txtINTERVALO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtINTERVALO.Location = New System.Drawing.Point(390, 189)
        Me.txtINTERVALO.Name = "txtINTERVALO"
        Me.txtINTERVALO.Size = New System.Drawing.Size(40, 21)
        Me.txtINTERVALO.TabIndex = 9
        '
        'lblIGNORAR
        '
        Me.lblIGNORAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIGNORAR.AutoSize = True
        Me.lblIGNORAR.Text = "Ignorar os dias"
        Me.lblIGNORAR.Location = New System.Drawing.Point(16, 219)
        Me.lblIGNORAR.Name = "lblIGNORAR"
        Me.lblIGNORAR.TabIndex = 10
        '
        'chkIGNORAR_SEG
        '
        Me.chkIGNORAR_SEG.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIGNORAR_SEG.AutoSize = True
        Me.chkIGNORAR_SEG.Text = "Seg"
        Me.chkIGNORAR_SEG.UseVisualStyleBackColor = True
        Me.chkIGNORAR_SEG.Location = New System.Drawing.Point(160, 218)
        Me.chkIGNORAR_SEG.Name = "chkIGNORAR_SEG"
        Me.chkIGNORAR_SEG.TabIndex = 11
        '
        'chkIGNORAR_TER
        '
        Me.chkIGNORAR_TER.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIGNORAR_TER.AutoSize = True
        Me.chkIGNORAR_TER.Text = "Ter"
        Me.chkIGNORAR_TER.UseVisualStyleBackColor = True
        Me.chkIGNORAR_TER.Location = New System.Drawing.Point(210, 218)
        Me.chkIGNORAR_TER.Name = "chkIGNORAR_TER"
        Me.chkIGNORAR_TER.TabIndex = 12
        '
        'chkIGNORAR_QUA
        '
        Me.chkIGNORAR_QUA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIGNORAR_QUA.AutoSize = True
        Me.chkIGNORAR_QUA.Text = "Qua"
        Me.chkIGNORAR_QUA.UseVisualStyleBackColor = True
        Me.chkIGNORAR_QUA.Location = New System.Drawing.Point(260, 218)
        Me.chkIGNORAR_QUA.Name = "chkIGNORAR_QUA"
        Me.chkIGNORAR_QUA.TabIndex = 13
        '
        'chkIGNORAR_QUI
        '
        Me.chkIGNORAR_QUI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIGNORAR_QUI.AutoSize = True
        Me.chkIGNORAR_QUI.Text = "Qui"
        Me.chkIGNORAR_QUI.UseVisualStyleBackColor = True
        Me.chkIGNORAR_QUI.Location = New System.Drawing.Point(310, 218)
        Me.chkIGNORAR_QUI.Name = "chkIGNORAR_QUI"
        Me.chkIGNORAR_QUI.TabIndex = 14
        '
        'chkIGNORAR_SEX
        '
        Me.chkIGNORAR_SEX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIGNORAR_SEX.AutoSize = True
        Me.chkIGNORAR_SEX.Text = "Sex"
        Me.chkIGNORAR_SEX.UseVisualStyleBackColor = True
        Me.chkIGNORAR_SEX.Location = New System.Drawing.Point(360, 218)
        Me.chkIGNORAR_SEX.Name = "chkIGNORAR_SEX"
        Me.chkIGNORAR_SEX.TabIndex = 15
        '
        'chkIGNORAR_SAB
        '
        Me.chkIGNORAR_SAB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIGNORAR_SAB.AutoSize = True
        Me.chkIGNORAR_SAB.Text = "Sáb"
        Me.chkIGNORAR_SAB.UseVisualStyleBackColor = True
        Me.chkIGNORAR_SAB.Location = New System.Drawing.Point(410, 218)
        Me.chkIGNORAR_SAB.Name = "chkIGNORAR_SAB"
        Me.chkIGNORAR_SAB.TabIndex = 16
        '
        'chkIGNORAR_DOM
        '
        Me.chkIGNORAR_DOM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIGNORAR_DOM.AutoSize = True
        Me.chkIGNORAR_DOM.Text = "Dom"
        Me.chkIGNORAR_DOM.UseVisualStyleBackColor = True
        Me.chkIGNORAR_DOM.Location = New System.Drawing.Point(460, 218)
        Me.chkIGNORAR_DOM.Name = "chkIGNORAR_DOM"
        Me.chkIGNORAR_DOM.TabIndex = 17
        '
        'chkIGNORAR_FER
        '
        Me.chkIGNORAR_FER.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIGNORAR_FER.AutoSize = True
        Me.chkIGNORAR_FER.Text = "Feriados"
        Me.chkIGNORAR_FER.UseVisualStyleBackColor = True
        Me.chkIGNORAR_FER.Location = New System.Drawing.Point(510, 218)
        Me.chkIGNORAR_FER.Name = "chkIGNORAR_FER"
        Me.chkIGNORAR_FER.TabIndex = 18
        '
        'chkIGNORAR_ANTES
        '
        Me.chkIGNORAR_ANTES.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIGNORAR_ANTES.AutoSize = True
        Me.chkIGNORAR_ANTES.Text = "Vencimento em dia ignorado passa para o dia útil anterior"
        Me.chkIGNORAR_ANTES.UseVisualStyleBackColor = True
        Me.chkIGNORAR_ANTES.Location = New System.Drawing.Point(160, 243)
        Me.chkIGNORAR_ANTES.Name = "chkIGNORAR_ANTES"
        Me.chkIGNORAR_ANTES.TabIndex = 19
        '
        'chkBLOQUEAR_ACESSO
        '
        Me.chkBLOQUEAR_ACESSO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBLOQUEAR_ACESSO.AutoSize = True
        Me.chkBLOQUEAR_ACESSO.Text = "Bloquear acesso com contas em atraso após"
        Me.chkBLOQUEAR_ACESSO.UseVisualStyleBackColor = True
        Me.chkBLOQUEAR_ACESSO.Location = New System.Drawing.Point(16, 272)
        Me.chkBLOQUEAR_ACESSO.Name = "chkBLOQUEAR_ACESSO"
        Me.chkBLOQUEAR_ACESSO.TabIndex = 20
        '
        'txtBLOQUEAR_TOLERANCIA
        '
        Me.txtBLOQUEAR_TOLERANCIA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBLOQUEAR_TOLERANCIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtBLOQUEAR_TOLERANCIA.MaxLength = 3
        Me.txtBLOQUEAR_TOLERANCIA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBLOQUEAR_TOLERANCIA.Location = New System.Drawing.Point(320, 269)
        Me.txtBLOQUEAR_TOLERANCIA.Name = "txtBLOQUEAR_TOLERANCIA"
        Me.txtBLOQUEAR_TOLERANCIA.Size = New System.Drawing.Size(40, 21)
        Me.txtBLOQUEAR_TOLERANCIA.TabIndex = 21
        '
        'lblDIAS
        '
        Me.lblDIAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDIAS.AutoSize = True
        Me.lblDIAS.Text = "dias"
        Me.lblDIAS.Location = New System.Drawing.Point(366, 272)
        Me.lblDIAS.Name = "lblDIAS"
        Me.lblDIAS.TabIndex = 22
        '
        'frmSERVICOS_DADOS
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(720, 409)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSERVICOS_DADOS"
        Me.Text = "Cadastro de"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Panel1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDESCRICAO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_SERVICO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtVALOR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDESCONTO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtINSTRUTOR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents btnINSTRUTOR_PROCURAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnINSTRUTOR_LIMPAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboGERACAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDIA_VENCIMENTO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtINTERVALO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lblIGNORAR As System.Windows.Forms.Label
    Friend WithEvents chkIGNORAR_SEG As System.Windows.Forms.CheckBox
    Friend WithEvents chkIGNORAR_TER As System.Windows.Forms.CheckBox
    Friend WithEvents chkIGNORAR_QUA As System.Windows.Forms.CheckBox
    Friend WithEvents chkIGNORAR_QUI As System.Windows.Forms.CheckBox
    Friend WithEvents chkIGNORAR_SEX As System.Windows.Forms.CheckBox
    Friend WithEvents chkIGNORAR_SAB As System.Windows.Forms.CheckBox
    Friend WithEvents chkIGNORAR_DOM As System.Windows.Forms.CheckBox
    Friend WithEvents chkIGNORAR_FER As System.Windows.Forms.CheckBox
    Friend WithEvents chkIGNORAR_ANTES As System.Windows.Forms.CheckBox
    Friend WithEvents chkBLOQUEAR_ACESSO As System.Windows.Forms.CheckBox
    Friend WithEvents txtBLOQUEAR_TOLERANCIA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lblDIAS As System.Windows.Forms.Label
End Class
