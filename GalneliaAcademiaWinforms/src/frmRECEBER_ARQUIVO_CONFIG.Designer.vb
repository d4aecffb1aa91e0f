<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRECEBER_ARQUIVO_CONFIG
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
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRECEBER_ARQUIVO_CONFIG))
        Me.btnOK = New Galnelia.ControlsNet.secBOTAO()
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSEL_MATRICULA = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnSEL_DATA = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnSEL_HORA = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnSEL_EQUIP = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnSEL_SENTIDO = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnSEL_FUNCAO = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL()
        Me.txtFUNCAO_TAM = New Galnelia.ControlsNet.secTEXT()
        Me.txtFUNCAO_INI = New Galnelia.ControlsNet.secTEXT()
        Me.chkFUNCAO = New System.Windows.Forms.CheckBox()
        Me.pnlDICA = New Galnelia.ControlsNet.secPANEL()
        Me.lblDICA = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtARQUIVO = New Galnelia.ControlsNet.secTEXT()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkSENTIDO = New System.Windows.Forms.CheckBox()
        Me.chkEQUIPAMENTO = New System.Windows.Forms.CheckBox()
        Me.txtSENTIDO_SAIDA = New Galnelia.ControlsNet.secTEXT()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSENTIDO_ENTRADA = New Galnelia.ControlsNet.secTEXT()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboFORMATO_DATA = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSENTIDO_TAM = New Galnelia.ControlsNet.secTEXT()
        Me.txtSENTIDO_INI = New Galnelia.ControlsNet.secTEXT()
        Me.txtEQUIP_TAM = New Galnelia.ControlsNet.secTEXT()
        Me.txtEQUIP_INI = New Galnelia.ControlsNet.secTEXT()
        Me.txtHORA_TAM = New Galnelia.ControlsNet.secTEXT()
        Me.txtHORA_INI = New Galnelia.ControlsNet.secTEXT()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDATA_TAM = New Galnelia.ControlsNet.secTEXT()
        Me.txtDATA_INI = New Galnelia.ControlsNet.secTEXT()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMAT_TAM = New Galnelia.ControlsNet.secTEXT()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMAT_INI = New Galnelia.ControlsNet.secTEXT()
        Me.lblN_IDENTIFICADOR = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.pnlDICA.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(20, 410)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(81, 20)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "Concluir"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.Location = New System.Drawing.Point(107, 410)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(81, 20)
        Me.btnFECHAR.TabIndex = 6
        Me.btnFECHAR.Text = "Cancelar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'btnSEL_MATRICULA
        '
        Me.btnSEL_MATRICULA.BackColor = System.Drawing.Color.Transparent
        Me.btnSEL_MATRICULA.BackgroundImage = My.Resources.Resources.bAUTO_COMPLETAR
        Me.btnSEL_MATRICULA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSEL_MATRICULA.FlatAppearance.BorderSize = 0
        Me.btnSEL_MATRICULA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnSEL_MATRICULA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnSEL_MATRICULA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSEL_MATRICULA.Location = New System.Drawing.Point(251, 61)
        Me.btnSEL_MATRICULA.Name = "btnSEL_MATRICULA"
        Me.btnSEL_MATRICULA.Size = New System.Drawing.Size(21, 21)
        Me.btnSEL_MATRICULA.TabIndex = 124
        Me.btnSEL_MATRICULA.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnSEL_MATRICULA, "Seleciona o campo matricula no arquivo texto")
        Me.btnSEL_MATRICULA.UseVisualStyleBackColor = False
        '
        'btnSEL_DATA
        '
        Me.btnSEL_DATA.BackColor = System.Drawing.Color.Transparent
        Me.btnSEL_DATA.BackgroundImage = My.Resources.Resources.bAUTO_COMPLETAR
        Me.btnSEL_DATA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSEL_DATA.FlatAppearance.BorderSize = 0
        Me.btnSEL_DATA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnSEL_DATA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnSEL_DATA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSEL_DATA.Location = New System.Drawing.Point(251, 89)
        Me.btnSEL_DATA.Name = "btnSEL_DATA"
        Me.btnSEL_DATA.Size = New System.Drawing.Size(21, 21)
        Me.btnSEL_DATA.TabIndex = 125
        Me.btnSEL_DATA.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnSEL_DATA, "Seleciona o campo data no arquivo texto")
        Me.btnSEL_DATA.UseVisualStyleBackColor = False
        '
        'btnSEL_HORA
        '
        Me.btnSEL_HORA.BackColor = System.Drawing.Color.Transparent
        Me.btnSEL_HORA.BackgroundImage = My.Resources.Resources.bAUTO_COMPLETAR
        Me.btnSEL_HORA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSEL_HORA.FlatAppearance.BorderSize = 0
        Me.btnSEL_HORA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnSEL_HORA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnSEL_HORA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSEL_HORA.Location = New System.Drawing.Point(251, 116)
        Me.btnSEL_HORA.Name = "btnSEL_HORA"
        Me.btnSEL_HORA.Size = New System.Drawing.Size(21, 21)
        Me.btnSEL_HORA.TabIndex = 126
        Me.btnSEL_HORA.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnSEL_HORA, "Seleciona o campo hora no arquivo texto")
        Me.btnSEL_HORA.UseVisualStyleBackColor = False
        '
        'btnSEL_EQUIP
        '
        Me.btnSEL_EQUIP.BackColor = System.Drawing.Color.Transparent
        Me.btnSEL_EQUIP.BackgroundImage = My.Resources.Resources.bAUTO_COMPLETAR
        Me.btnSEL_EQUIP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSEL_EQUIP.FlatAppearance.BorderSize = 0
        Me.btnSEL_EQUIP.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnSEL_EQUIP.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnSEL_EQUIP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSEL_EQUIP.Location = New System.Drawing.Point(251, 143)
        Me.btnSEL_EQUIP.Name = "btnSEL_EQUIP"
        Me.btnSEL_EQUIP.Size = New System.Drawing.Size(21, 21)
        Me.btnSEL_EQUIP.TabIndex = 127
        Me.btnSEL_EQUIP.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnSEL_EQUIP, "Seleciona o campo equipamento no arquivo texto")
        Me.btnSEL_EQUIP.UseVisualStyleBackColor = False
        '
        'btnSEL_SENTIDO
        '
        Me.btnSEL_SENTIDO.BackColor = System.Drawing.Color.Transparent
        Me.btnSEL_SENTIDO.BackgroundImage = My.Resources.Resources.bAUTO_COMPLETAR
        Me.btnSEL_SENTIDO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSEL_SENTIDO.FlatAppearance.BorderSize = 0
        Me.btnSEL_SENTIDO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnSEL_SENTIDO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnSEL_SENTIDO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSEL_SENTIDO.Location = New System.Drawing.Point(251, 170)
        Me.btnSEL_SENTIDO.Name = "btnSEL_SENTIDO"
        Me.btnSEL_SENTIDO.Size = New System.Drawing.Size(21, 21)
        Me.btnSEL_SENTIDO.TabIndex = 128
        Me.btnSEL_SENTIDO.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnSEL_SENTIDO, "Seleciona o campo sentido no arquivo texto")
        Me.btnSEL_SENTIDO.UseVisualStyleBackColor = False
        '
        'btnSEL_FUNCAO
        '
        Me.btnSEL_FUNCAO.BackColor = System.Drawing.Color.Transparent
        Me.btnSEL_FUNCAO.BackgroundImage = My.Resources.Resources.bAUTO_COMPLETAR
        Me.btnSEL_FUNCAO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSEL_FUNCAO.FlatAppearance.BorderSize = 0
        Me.btnSEL_FUNCAO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnSEL_FUNCAO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnSEL_FUNCAO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSEL_FUNCAO.Location = New System.Drawing.Point(251, 197)
        Me.btnSEL_FUNCAO.Name = "btnSEL_FUNCAO"
        Me.btnSEL_FUNCAO.Size = New System.Drawing.Size(21, 21)
        Me.btnSEL_FUNCAO.TabIndex = 133
        Me.btnSEL_FUNCAO.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnSEL_FUNCAO, "Seleciona o campo função no arquivo texto")
        Me.btnSEL_FUNCAO.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.btnSEL_FUNCAO)
        Me.Panel1.Controls.Add(Me.txtFUNCAO_TAM)
        Me.Panel1.Controls.Add(Me.txtFUNCAO_INI)
        Me.Panel1.Controls.Add(Me.chkFUNCAO)
        Me.Panel1.Controls.Add(Me.pnlDICA)
        Me.Panel1.Controls.Add(Me.btnSEL_SENTIDO)
        Me.Panel1.Controls.Add(Me.btnSEL_EQUIP)
        Me.Panel1.Controls.Add(Me.btnSEL_HORA)
        Me.Panel1.Controls.Add(Me.btnSEL_DATA)
        Me.Panel1.Controls.Add(Me.btnSEL_MATRICULA)
        Me.Panel1.Controls.Add(Me.txtARQUIVO)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.chkSENTIDO)
        Me.Panel1.Controls.Add(Me.chkEQUIPAMENTO)
        Me.Panel1.Controls.Add(Me.txtSENTIDO_SAIDA)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtSENTIDO_ENTRADA)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.cboFORMATO_DATA)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.txtSENTIDO_TAM)
        Me.Panel1.Controls.Add(Me.txtSENTIDO_INI)
        Me.Panel1.Controls.Add(Me.txtEQUIP_TAM)
        Me.Panel1.Controls.Add(Me.txtEQUIP_INI)
        Me.Panel1.Controls.Add(Me.txtHORA_TAM)
        Me.Panel1.Controls.Add(Me.txtHORA_INI)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtDATA_TAM)
        Me.Panel1.Controls.Add(Me.txtDATA_INI)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtMAT_TAM)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtMAT_INI)
        Me.Panel1.Controls.Add(Me.lblN_IDENTIFICADOR)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(633, 385)
        Me.Panel1.TabIndex = 7
        '
        'txtFUNCAO_TAM
        '
        Me.txtFUNCAO_TAM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFUNCAO_TAM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFUNCAO_TAM.Location = New System.Drawing.Point(195, 195)
        Me.txtFUNCAO_TAM.MaxLength = 3
        Me.txtFUNCAO_TAM.Name = "txtFUNCAO_TAM"
        Me.txtFUNCAO_TAM.Size = New System.Drawing.Size(50, 21)
        Me.txtFUNCAO_TAM.TabIndex = 132
        '
        'txtFUNCAO_INI
        '
        Me.txtFUNCAO_INI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFUNCAO_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtFUNCAO_INI.Location = New System.Drawing.Point(139, 195)
        Me.txtFUNCAO_INI.MaxLength = 3
        Me.txtFUNCAO_INI.Name = "txtFUNCAO_INI"
        Me.txtFUNCAO_INI.Size = New System.Drawing.Size(50, 21)
        Me.txtFUNCAO_INI.TabIndex = 131
        '
        'chkFUNCAO
        '
        Me.chkFUNCAO.AutoSize = True
        Me.chkFUNCAO.Location = New System.Drawing.Point(21, 199)
        Me.chkFUNCAO.Name = "chkFUNCAO"
        Me.chkFUNCAO.Size = New System.Drawing.Size(66, 17)
        Me.chkFUNCAO.TabIndex = 130
        Me.chkFUNCAO.Text = "Função"
        Me.chkFUNCAO.UseVisualStyleBackColor = True
        '
        'pnlDICA
        '
        Me.pnlDICA.BackColor = System.Drawing.SystemColors.Info
        Me.pnlDICA.Controls.Add(Me.lblDICA)
        Me.pnlDICA.Controls.Add(Me.Label13)
        Me.pnlDICA.Location = New System.Drawing.Point(316, 147)
        Me.pnlDICA.Name = "pnlDICA"
        Me.pnlDICA.Size = New System.Drawing.Size(291, 44)
        Me.pnlDICA.TabIndex = 129
        Me.pnlDICA.Visible = False
        '
        'lblDICA
        '
        Me.lblDICA.AutoSize = True
        Me.lblDICA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDICA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblDICA.Location = New System.Drawing.Point(3, 23)
        Me.lblDICA.Name = "lblDICA"
        Me.lblDICA.Size = New System.Drawing.Size(243, 13)
        Me.lblDICA.TabIndex = 83
        Me.lblDICA.Text = "Selecione no arquivo o local do Nº Título"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(3, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(190, 13)
        Me.Label13.TabIndex = 62
        Me.Label13.Text = "Dica para seleção do campo"
        '
        'txtARQUIVO
        '
        Me.txtARQUIVO.BackColor = System.Drawing.SystemColors.Window
        Me.txtARQUIVO.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtARQUIVO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtARQUIVO.Location = New System.Drawing.Point(13, 301)
        Me.txtARQUIVO.MaxLength = 2147483647
        Me.txtARQUIVO.Multiline = True
        Me.txtARQUIVO.Name = "txtARQUIVO"
        Me.txtARQUIVO.ReadOnly = True
        Me.txtARQUIVO.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtARQUIVO.Size = New System.Drawing.Size(594, 67)
        Me.txtARQUIVO.TabIndex = 89
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label12.Location = New System.Drawing.Point(13, 270)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(567, 14)
        Me.Label12.TabIndex = 88
        Me.Label12.Text = "         |   +10   |   +20   |   +30   |   +40   |   +50   |   +60   |   +7" & _
            "0   |"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Label8.Location = New System.Drawing.Point(13, 284)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(567, 14)
        Me.Label8.TabIndex = 87
        Me.Label8.Text = "123456789|123456789|123456789|123456789|123456789|123456789|123456789|123456789|"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 238)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(198, 18)
        Me.Label6.TabIndex = 86
        Me.Label6.Text = "Visualização do arquivo"
        '
        'chkSENTIDO
        '
        Me.chkSENTIDO.AutoSize = True
        Me.chkSENTIDO.Location = New System.Drawing.Point(21, 174)
        Me.chkSENTIDO.Name = "chkSENTIDO"
        Me.chkSENTIDO.Size = New System.Drawing.Size(69, 17)
        Me.chkSENTIDO.TabIndex = 85
        Me.chkSENTIDO.Text = "Sentido"
        Me.chkSENTIDO.UseVisualStyleBackColor = True
        '
        'chkEQUIPAMENTO
        '
        Me.chkEQUIPAMENTO.AutoSize = True
        Me.chkEQUIPAMENTO.Location = New System.Drawing.Point(21, 147)
        Me.chkEQUIPAMENTO.Name = "chkEQUIPAMENTO"
        Me.chkEQUIPAMENTO.Size = New System.Drawing.Size(100, 17)
        Me.chkEQUIPAMENTO.TabIndex = 84
        Me.chkEQUIPAMENTO.Text = "Equipamento"
        Me.chkEQUIPAMENTO.UseVisualStyleBackColor = True
        '
        'txtSENTIDO_SAIDA
        '
        Me.txtSENTIDO_SAIDA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSENTIDO_SAIDA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSENTIDO_SAIDA.Location = New System.Drawing.Point(486, 88)
        Me.txtSENTIDO_SAIDA.MaxLength = 50
        Me.txtSENTIDO_SAIDA.Name = "txtSENTIDO_SAIDA"
        Me.txtSENTIDO_SAIDA.Size = New System.Drawing.Size(121, 21)
        Me.txtSENTIDO_SAIDA.TabIndex = 12
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(313, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(147, 13)
        Me.Label11.TabIndex = 82
        Me.Label11.Text = "Palavra do sentido saída"
        '
        'txtSENTIDO_ENTRADA
        '
        Me.txtSENTIDO_ENTRADA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSENTIDO_ENTRADA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSENTIDO_ENTRADA.Location = New System.Drawing.Point(486, 61)
        Me.txtSENTIDO_ENTRADA.MaxLength = 50
        Me.txtSENTIDO_ENTRADA.Name = "txtSENTIDO_ENTRADA"
        Me.txtSENTIDO_ENTRADA.Size = New System.Drawing.Size(121, 21)
        Me.txtSENTIDO_ENTRADA.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(313, 69)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(161, 13)
        Me.Label10.TabIndex = 80
        Me.Label10.Text = "Palavra do sentido entrada"
        '
        'cboFORMATO_DATA
        '
        Me.cboFORMATO_DATA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFORMATO_DATA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFORMATO_DATA.FormattingEnabled = True
        Me.cboFORMATO_DATA.Location = New System.Drawing.Point(486, 115)
        Me.cboFORMATO_DATA.Name = "cboFORMATO_DATA"
        Me.cboFORMATO_DATA.Size = New System.Drawing.Size(121, 21)
        Me.cboFORMATO_DATA.TabIndex = 10
        Me.cboFORMATO_DATA.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(313, 123)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 13)
        Me.Label9.TabIndex = 78
        Me.Label9.Text = "Formato da data"
        Me.Label9.Visible = False
        '
        'txtSENTIDO_TAM
        '
        Me.txtSENTIDO_TAM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSENTIDO_TAM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSENTIDO_TAM.Location = New System.Drawing.Point(195, 170)
        Me.txtSENTIDO_TAM.MaxLength = 3
        Me.txtSENTIDO_TAM.Name = "txtSENTIDO_TAM"
        Me.txtSENTIDO_TAM.Size = New System.Drawing.Size(50, 21)
        Me.txtSENTIDO_TAM.TabIndex = 9
        '
        'txtSENTIDO_INI
        '
        Me.txtSENTIDO_INI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSENTIDO_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSENTIDO_INI.Location = New System.Drawing.Point(139, 170)
        Me.txtSENTIDO_INI.MaxLength = 3
        Me.txtSENTIDO_INI.Name = "txtSENTIDO_INI"
        Me.txtSENTIDO_INI.Size = New System.Drawing.Size(50, 21)
        Me.txtSENTIDO_INI.TabIndex = 8
        '
        'txtEQUIP_TAM
        '
        Me.txtEQUIP_TAM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEQUIP_TAM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtEQUIP_TAM.Location = New System.Drawing.Point(195, 143)
        Me.txtEQUIP_TAM.MaxLength = 3
        Me.txtEQUIP_TAM.Name = "txtEQUIP_TAM"
        Me.txtEQUIP_TAM.Size = New System.Drawing.Size(50, 21)
        Me.txtEQUIP_TAM.TabIndex = 7
        '
        'txtEQUIP_INI
        '
        Me.txtEQUIP_INI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEQUIP_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtEQUIP_INI.Location = New System.Drawing.Point(139, 143)
        Me.txtEQUIP_INI.MaxLength = 3
        Me.txtEQUIP_INI.Name = "txtEQUIP_INI"
        Me.txtEQUIP_INI.Size = New System.Drawing.Size(50, 21)
        Me.txtEQUIP_INI.TabIndex = 6
        '
        'txtHORA_TAM
        '
        Me.txtHORA_TAM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHORA_TAM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtHORA_TAM.Location = New System.Drawing.Point(195, 116)
        Me.txtHORA_TAM.MaxLength = 3
        Me.txtHORA_TAM.Name = "txtHORA_TAM"
        Me.txtHORA_TAM.Size = New System.Drawing.Size(50, 21)
        Me.txtHORA_TAM.TabIndex = 5
        '
        'txtHORA_INI
        '
        Me.txtHORA_INI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHORA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtHORA_INI.Location = New System.Drawing.Point(139, 116)
        Me.txtHORA_INI.MaxLength = 3
        Me.txtHORA_INI.Name = "txtHORA_INI"
        Me.txtHORA_INI.Size = New System.Drawing.Size(50, 21)
        Me.txtHORA_INI.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(18, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 69
        Me.Label5.Text = "Hora"
        '
        'txtDATA_TAM
        '
        Me.txtDATA_TAM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDATA_TAM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDATA_TAM.Location = New System.Drawing.Point(195, 89)
        Me.txtDATA_TAM.MaxLength = 3
        Me.txtDATA_TAM.Name = "txtDATA_TAM"
        Me.txtDATA_TAM.Size = New System.Drawing.Size(50, 21)
        Me.txtDATA_TAM.TabIndex = 3
        '
        'txtDATA_INI
        '
        Me.txtDATA_INI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDATA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDATA_INI.Location = New System.Drawing.Point(139, 89)
        Me.txtDATA_INI.MaxLength = 3
        Me.txtDATA_INI.Name = "txtDATA_INI"
        Me.txtDATA_INI.Size = New System.Drawing.Size(50, 21)
        Me.txtDATA_INI.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(18, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = "Data"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(192, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "Tamanho"
        '
        'txtMAT_TAM
        '
        Me.txtMAT_TAM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMAT_TAM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMAT_TAM.Location = New System.Drawing.Point(195, 62)
        Me.txtMAT_TAM.MaxLength = 3
        Me.txtMAT_TAM.Name = "txtMAT_TAM"
        Me.txtMAT_TAM.Size = New System.Drawing.Size(50, 21)
        Me.txtMAT_TAM.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(136, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "Inicio"
        '
        'txtMAT_INI
        '
        Me.txtMAT_INI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMAT_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMAT_INI.Location = New System.Drawing.Point(139, 62)
        Me.txtMAT_INI.MaxLength = 3
        Me.txtMAT_INI.Name = "txtMAT_INI"
        Me.txtMAT_INI.Size = New System.Drawing.Size(50, 21)
        Me.txtMAT_INI.TabIndex = 0
        '
        'lblN_IDENTIFICADOR
        '
        Me.lblN_IDENTIFICADOR.AutoSize = True
        Me.lblN_IDENTIFICADOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblN_IDENTIFICADOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblN_IDENTIFICADOR.Location = New System.Drawing.Point(18, 70)
        Me.lblN_IDENTIFICADOR.Name = "lblN_IDENTIFICADOR"
        Me.lblN_IDENTIFICADOR.Size = New System.Drawing.Size(97, 13)
        Me.lblN_IDENTIFICADOR.TabIndex = 61
        Me.lblN_IDENTIFICADOR.Text = "Nº Identificador"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(195, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Configuração do layout"
        '
        'frmRECEBER_ARQUIVO_CONFIG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(656, 442)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRECEBER_ARQUIVO_CONFIG"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Receber de arquivo"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlDICA.ResumeLayout(False)
        Me.pnlDICA.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents lblN_IDENTIFICADOR As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMAT_INI As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtEQUIP_TAM As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtEQUIP_INI As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtHORA_TAM As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtHORA_INI As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDATA_TAM As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtDATA_INI As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMAT_TAM As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtSENTIDO_TAM As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtSENTIDO_INI As Galnelia.ControlsNet.secTEXT
    Friend WithEvents cboFORMATO_DATA As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSENTIDO_ENTRADA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSENTIDO_SAIDA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkEQUIPAMENTO As System.Windows.Forms.CheckBox
    Friend WithEvents chkSENTIDO As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtARQUIVO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents btnSEL_MATRICULA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnSEL_SENTIDO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnSEL_EQUIP As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnSEL_HORA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnSEL_DATA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents pnlDICA As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblDICA As System.Windows.Forms.Label
    Friend WithEvents btnSEL_FUNCAO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents txtFUNCAO_TAM As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtFUNCAO_INI As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkFUNCAO As System.Windows.Forms.CheckBox
End Class
