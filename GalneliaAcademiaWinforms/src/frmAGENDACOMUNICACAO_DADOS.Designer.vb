<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAGENDACOMUNICACAO_DADOS
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAGENDACOMUNICACAO_DADOS))
        Me.lblSTATUS = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.optRECEBER_TODAS_BIOMETRIAS = New System.Windows.Forms.RadioButton()
        Me.optRECEBER_BIOMETRIAS_NOVAS = New System.Windows.Forms.RadioButton()
        Me.chkRECEBER_BIOMETRIAS = New System.Windows.Forms.CheckBox()
        Me.chkENV_DIG_LIBERADOS = New System.Windows.Forms.CheckBox()
        Me.optENV_DIG_NOVAS = New System.Windows.Forms.RadioButton()
        Me.optENV_DIG_TODAS = New System.Windows.Forms.RadioButton()
        Me.chkENVIAR_DIGITAIS = New System.Windows.Forms.CheckBox()
        Me.btnDESMARCAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnMARCAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnVALIDADE_INICIO = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lstEQUIPAMENTOS = New System.Windows.Forms.CheckedListBox()
        Me.chkRECEBER = New System.Windows.Forms.CheckBox()
        Me.chkACIONAMENTO = New System.Windows.Forms.CheckBox()
        Me.chkHORARIOS = New System.Windows.Forms.CheckBox()
        Me.chkLISTA = New System.Windows.Forms.CheckBox()
        Me.chkDATAHORA = New System.Windows.Forms.CheckBox()
        Me.mskHORA = New Galnelia.ControlsNet.secMASKED()
        Me.mskDATA = New Galnelia.ControlsNet.secMASKED()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboTAREFA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mc = New System.Windows.Forms.MonthCalendar()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.Location = New System.Drawing.Point(320, 25)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(89, 13)
        Me.lblSTATUS.TabIndex = 2
        Me.lblSTATUS.Text = "Incluir - Editar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(273, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Agendamento de Comunicação |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iAGENDA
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
        Me.btnCANCELAR.Location = New System.Drawing.Point(107, 453)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 55
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(20, 453)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 3
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.chkRECEBER_BIOMETRIAS)
        Me.Panel1.Controls.Add(Me.chkENV_DIG_LIBERADOS)
        Me.Panel1.Controls.Add(Me.optENV_DIG_NOVAS)
        Me.Panel1.Controls.Add(Me.optENV_DIG_TODAS)
        Me.Panel1.Controls.Add(Me.chkENVIAR_DIGITAIS)
        Me.Panel1.Controls.Add(Me.btnDESMARCAR)
        Me.Panel1.Controls.Add(Me.btnMARCAR)
        Me.Panel1.Controls.Add(Me.btnVALIDADE_INICIO)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lstEQUIPAMENTOS)
        Me.Panel1.Controls.Add(Me.chkRECEBER)
        Me.Panel1.Controls.Add(Me.chkACIONAMENTO)
        Me.Panel1.Controls.Add(Me.chkHORARIOS)
        Me.Panel1.Controls.Add(Me.chkLISTA)
        Me.Panel1.Controls.Add(Me.chkDATAHORA)
        Me.Panel1.Controls.Add(Me.mskHORA)
        Me.Panel1.Controls.Add(Me.mskDATA)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.cboTAREFA)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 50)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(696, 392)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.optRECEBER_TODAS_BIOMETRIAS)
        Me.Panel2.Controls.Add(Me.optRECEBER_BIOMETRIAS_NOVAS)
        Me.Panel2.Location = New System.Drawing.Point(154, 332)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(495, 54)
        Me.Panel2.TabIndex = 131
        '
        'optRECEBER_TODAS_BIOMETRIAS
        '
        Me.optRECEBER_TODAS_BIOMETRIAS.AutoSize = True
        Me.optRECEBER_TODAS_BIOMETRIAS.Enabled = False
        Me.optRECEBER_TODAS_BIOMETRIAS.Location = New System.Drawing.Point(18, 29)
        Me.optRECEBER_TODAS_BIOMETRIAS.Name = "optRECEBER_TODAS_BIOMETRIAS"
        Me.optRECEBER_TODAS_BIOMETRIAS.Size = New System.Drawing.Size(252, 17)
        Me.optRECEBER_TODAS_BIOMETRIAS.TabIndex = 130
        Me.optRECEBER_TODAS_BIOMETRIAS.Text = "Receber e atualizar todas as biometrias"
        Me.optRECEBER_TODAS_BIOMETRIAS.UseVisualStyleBackColor = True
        Me.optRECEBER_TODAS_BIOMETRIAS.Visible = False
        '
        'optRECEBER_BIOMETRIAS_NOVAS
        '
        Me.optRECEBER_BIOMETRIAS_NOVAS.AutoSize = True
        Me.optRECEBER_BIOMETRIAS_NOVAS.Checked = True
        Me.optRECEBER_BIOMETRIAS_NOVAS.Enabled = False
        Me.optRECEBER_BIOMETRIAS_NOVAS.Location = New System.Drawing.Point(18, 6)
        Me.optRECEBER_BIOMETRIAS_NOVAS.Name = "optRECEBER_BIOMETRIAS_NOVAS"
        Me.optRECEBER_BIOMETRIAS_NOVAS.Size = New System.Drawing.Size(308, 17)
        Me.optRECEBER_BIOMETRIAS_NOVAS.TabIndex = 129
        Me.optRECEBER_BIOMETRIAS_NOVAS.TabStop = True
        Me.optRECEBER_BIOMETRIAS_NOVAS.Text = "Receber somente biometrias ainda não recebidas"
        Me.optRECEBER_BIOMETRIAS_NOVAS.UseVisualStyleBackColor = True
        Me.optRECEBER_BIOMETRIAS_NOVAS.Visible = False
        '
        'chkRECEBER_BIOMETRIAS
        '
        Me.chkRECEBER_BIOMETRIAS.AutoSize = True
        Me.chkRECEBER_BIOMETRIAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRECEBER_BIOMETRIAS.Location = New System.Drawing.Point(154, 312)
        Me.chkRECEBER_BIOMETRIAS.Name = "chkRECEBER_BIOMETRIAS"
        Me.chkRECEBER_BIOMETRIAS.Size = New System.Drawing.Size(138, 17)
        Me.chkRECEBER_BIOMETRIAS.TabIndex = 130
        Me.chkRECEBER_BIOMETRIAS.TabStop = False
        Me.chkRECEBER_BIOMETRIAS.Text = "Receber Biometrias"
        Me.chkRECEBER_BIOMETRIAS.UseVisualStyleBackColor = True
        Me.chkRECEBER_BIOMETRIAS.Visible = False
        '
        'chkENV_DIG_LIBERADOS
        '
        Me.chkENV_DIG_LIBERADOS.AutoSize = True
        Me.chkENV_DIG_LIBERADOS.Enabled = False
        Me.chkENV_DIG_LIBERADOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkENV_DIG_LIBERADOS.Location = New System.Drawing.Point(172, 286)
        Me.chkENV_DIG_LIBERADOS.Name = "chkENV_DIG_LIBERADOS"
        Me.chkENV_DIG_LIBERADOS.Size = New System.Drawing.Size(482, 17)
        Me.chkENV_DIG_LIBERADOS.TabIndex = 129
        Me.chkENV_DIG_LIBERADOS.TabStop = False
        Me.chkENV_DIG_LIBERADOS.Text = "Enviar biometria de pessoas somente para equipamentos que permitem acesso"
        Me.chkENV_DIG_LIBERADOS.UseVisualStyleBackColor = True
        Me.chkENV_DIG_LIBERADOS.Visible = False
        '
        'optENV_DIG_NOVAS
        '
        Me.optENV_DIG_NOVAS.AutoSize = True
        Me.optENV_DIG_NOVAS.Enabled = False
        Me.optENV_DIG_NOVAS.Location = New System.Drawing.Point(172, 263)
        Me.optENV_DIG_NOVAS.Name = "optENV_DIG_NOVAS"
        Me.optENV_DIG_NOVAS.Size = New System.Drawing.Size(408, 17)
        Me.optENV_DIG_NOVAS.TabIndex = 128
        Me.optENV_DIG_NOVAS.Text = "Enviar somente as biometrias alteradas desde a última atualização"
        Me.optENV_DIG_NOVAS.UseVisualStyleBackColor = True
        Me.optENV_DIG_NOVAS.Visible = False
        '
        'optENV_DIG_TODAS
        '
        Me.optENV_DIG_TODAS.AutoSize = True
        Me.optENV_DIG_TODAS.Checked = True
        Me.optENV_DIG_TODAS.Enabled = False
        Me.optENV_DIG_TODAS.Location = New System.Drawing.Point(172, 240)
        Me.optENV_DIG_TODAS.Name = "optENV_DIG_TODAS"
        Me.optENV_DIG_TODAS.Size = New System.Drawing.Size(336, 17)
        Me.optENV_DIG_TODAS.TabIndex = 127
        Me.optENV_DIG_TODAS.TabStop = True
        Me.optENV_DIG_TODAS.Text = "Apagar todas as biometrias e enviar todas novamente"
        Me.optENV_DIG_TODAS.UseVisualStyleBackColor = True
        Me.optENV_DIG_TODAS.Visible = False
        '
        'chkENVIAR_DIGITAIS
        '
        Me.chkENVIAR_DIGITAIS.AutoSize = True
        Me.chkENVIAR_DIGITAIS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkENVIAR_DIGITAIS.Location = New System.Drawing.Point(154, 217)
        Me.chkENVIAR_DIGITAIS.Name = "chkENVIAR_DIGITAIS"
        Me.chkENVIAR_DIGITAIS.Size = New System.Drawing.Size(127, 17)
        Me.chkENVIAR_DIGITAIS.TabIndex = 126
        Me.chkENVIAR_DIGITAIS.TabStop = False
        Me.chkENVIAR_DIGITAIS.Text = "Enviar Biometrias"
        Me.chkENVIAR_DIGITAIS.UseVisualStyleBackColor = True
        Me.chkENVIAR_DIGITAIS.Visible = False
        '
        'btnDESMARCAR
        '
        Me.btnDESMARCAR.BackgroundImage = My.Resources.Resources.desmarcar
        Me.btnDESMARCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDESMARCAR.FlatAppearance.BorderSize = 0
        Me.btnDESMARCAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDESMARCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDESMARCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDESMARCAR.Location = New System.Drawing.Point(655, 62)
        Me.btnDESMARCAR.Name = "btnDESMARCAR"
        Me.btnDESMARCAR.Size = New System.Drawing.Size(18, 18)
        Me.btnDESMARCAR.TabIndex = 125
        Me.btnDESMARCAR.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnDESMARCAR, "Desmarcar todos")
        Me.btnDESMARCAR.UseVisualStyleBackColor = True
        '
        'btnMARCAR
        '
        Me.btnMARCAR.BackgroundImage = My.Resources.Resources.marcar
        Me.btnMARCAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMARCAR.FlatAppearance.BorderSize = 0
        Me.btnMARCAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnMARCAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnMARCAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMARCAR.Location = New System.Drawing.Point(655, 38)
        Me.btnMARCAR.Name = "btnMARCAR"
        Me.btnMARCAR.Size = New System.Drawing.Size(18, 18)
        Me.btnMARCAR.TabIndex = 124
        Me.btnMARCAR.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnMARCAR, "Marcar todos")
        Me.btnMARCAR.UseVisualStyleBackColor = True
        '
        'btnVALIDADE_INICIO
        '
        Me.btnVALIDADE_INICIO.BackColor = System.Drawing.Color.Transparent
        Me.btnVALIDADE_INICIO.BackgroundImage = My.Resources.Resources.btCAL
        Me.btnVALIDADE_INICIO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVALIDADE_INICIO.FlatAppearance.BorderSize = 0
        Me.btnVALIDADE_INICIO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnVALIDADE_INICIO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnVALIDADE_INICIO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVALIDADE_INICIO.Location = New System.Drawing.Point(234, 74)
        Me.btnVALIDADE_INICIO.Name = "btnVALIDADE_INICIO"
        Me.btnVALIDADE_INICIO.Size = New System.Drawing.Size(21, 21)
        Me.btnVALIDADE_INICIO.TabIndex = 123
        Me.btnVALIDADE_INICIO.TabStop = False
        Me.btnVALIDADE_INICIO.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(383, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(240, 13)
        Me.Label3.TabIndex = 76
        Me.Label3.Text = "Equipamentos incluídos no agendamento"
        '
        'lstEQUIPAMENTOS
        '
        Me.lstEQUIPAMENTOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstEQUIPAMENTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstEQUIPAMENTOS.FormattingEnabled = True
        Me.lstEQUIPAMENTOS.Location = New System.Drawing.Point(386, 38)
        Me.lstEQUIPAMENTOS.Name = "lstEQUIPAMENTOS"
        Me.lstEQUIPAMENTOS.Size = New System.Drawing.Size(263, 196)
        Me.lstEQUIPAMENTOS.TabIndex = 3
        Me.lstEQUIPAMENTOS.TabStop = False
        '
        'chkRECEBER
        '
        Me.chkRECEBER.AutoSize = True
        Me.chkRECEBER.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRECEBER.Location = New System.Drawing.Point(154, 174)
        Me.chkRECEBER.Name = "chkRECEBER"
        Me.chkRECEBER.Size = New System.Drawing.Size(119, 17)
        Me.chkRECEBER.TabIndex = 72
        Me.chkRECEBER.TabStop = False
        Me.chkRECEBER.Text = "Receber Batidas"
        Me.chkRECEBER.UseVisualStyleBackColor = True
        '
        'chkACIONAMENTO
        '
        Me.chkACIONAMENTO.AutoSize = True
        Me.chkACIONAMENTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkACIONAMENTO.Location = New System.Drawing.Point(8, 264)
        Me.chkACIONAMENTO.Name = "chkACIONAMENTO"
        Me.chkACIONAMENTO.Size = New System.Drawing.Size(146, 17)
        Me.chkACIONAMENTO.TabIndex = 71
        Me.chkACIONAMENTO.TabStop = False
        Me.chkACIONAMENTO.Text = "Enviar Acionamentos"
        Me.chkACIONAMENTO.UseVisualStyleBackColor = True
        Me.chkACIONAMENTO.Visible = False
        '
        'chkHORARIOS
        '
        Me.chkHORARIOS.AutoSize = True
        Me.chkHORARIOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHORARIOS.Location = New System.Drawing.Point(8, 241)
        Me.chkHORARIOS.Name = "chkHORARIOS"
        Me.chkHORARIOS.Size = New System.Drawing.Size(114, 17)
        Me.chkHORARIOS.TabIndex = 70
        Me.chkHORARIOS.TabStop = False
        Me.chkHORARIOS.Text = "Enviar Horários"
        Me.chkHORARIOS.UseVisualStyleBackColor = True
        Me.chkHORARIOS.Visible = False
        '
        'chkLISTA
        '
        Me.chkLISTA.AutoSize = True
        Me.chkLISTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLISTA.Location = New System.Drawing.Point(154, 151)
        Me.chkLISTA.Name = "chkLISTA"
        Me.chkLISTA.Size = New System.Drawing.Size(154, 17)
        Me.chkLISTA.TabIndex = 69
        Me.chkLISTA.TabStop = False
        Me.chkLISTA.Text = "Enviar Lista de Acesso"
        Me.chkLISTA.UseVisualStyleBackColor = True
        '
        'chkDATAHORA
        '
        Me.chkDATAHORA.AutoSize = True
        Me.chkDATAHORA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDATAHORA.Location = New System.Drawing.Point(154, 128)
        Me.chkDATAHORA.Name = "chkDATAHORA"
        Me.chkDATAHORA.Size = New System.Drawing.Size(135, 17)
        Me.chkDATAHORA.TabIndex = 68
        Me.chkDATAHORA.TabStop = False
        Me.chkDATAHORA.Text = "Enviar Data e Hora"
        Me.chkDATAHORA.UseVisualStyleBackColor = True
        '
        'mskHORA
        '
        Me.mskHORA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskHORA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskHORA.Location = New System.Drawing.Point(154, 101)
        Me.mskHORA.Mask = "##:##"
        Me.mskHORA.Name = "mskHORA"
        Me.mskHORA.Size = New System.Drawing.Size(51, 21)
        Me.mskHORA.TabIndex = 2
        Me.mskHORA.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskHORA.ValidatingType = GetType(Date)
        '
        'mskDATA
        '
        Me.mskDATA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDATA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA.Location = New System.Drawing.Point(154, 74)
        Me.mskDATA.Mask = "##/##/####"
        Me.mskDATA.Name = "mskDATA"
        Me.mskDATA.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA.TabIndex = 1
        Me.mskDATA.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA.ValidatingType = GetType(Date)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 13)
        Me.Label7.TabIndex = 65
        Me.Label7.Text = "Data de Início"
        '
        'cboTAREFA
        '
        Me.cboTAREFA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTAREFA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTAREFA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTAREFA.FormattingEnabled = True
        Me.cboTAREFA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboTAREFA.Location = New System.Drawing.Point(154, 47)
        Me.cboTAREFA.Name = "cboTAREFA"
        Me.cboTAREFA.Size = New System.Drawing.Size(179, 21)
        Me.cboTAREFA.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(135, 13)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "Hora do Agendamento"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Tarefa"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Dados de Identificação"
        '
        'mc
        '
        Me.mc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mc.Location = New System.Drawing.Point(230, 454)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 63
        Me.mc.Visible = False
        '
        'frmAGENDACOMUNICACAO_DADOS
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(720, 487)
        Me.Controls.Add(Me.mc)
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
        Me.Name = "frmAGENDACOMUNICACAO_DADOS"
        Me.Text = "Agendamento de Comunicação"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkACIONAMENTO As System.Windows.Forms.CheckBox
    Friend WithEvents chkHORARIOS As System.Windows.Forms.CheckBox
    Friend WithEvents chkLISTA As System.Windows.Forms.CheckBox
    Friend WithEvents chkDATAHORA As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents mc As System.Windows.Forms.MonthCalendar
    Friend WithEvents chkRECEBER As System.Windows.Forms.CheckBox
    Friend WithEvents lstEQUIPAMENTOS As System.Windows.Forms.CheckedListBox
    Friend WithEvents Panel1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents cboTAREFA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents mskHORA As Galnelia.ControlsNet.secMASKED
    Friend WithEvents mskDATA As Galnelia.ControlsNet.secMASKED
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnVALIDADE_INICIO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnDESMARCAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnMARCAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents chkENVIAR_DIGITAIS As System.Windows.Forms.CheckBox
    Friend WithEvents chkENV_DIG_LIBERADOS As System.Windows.Forms.CheckBox
    Friend WithEvents optENV_DIG_NOVAS As System.Windows.Forms.RadioButton
    Friend WithEvents optENV_DIG_TODAS As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents optRECEBER_TODAS_BIOMETRIAS As System.Windows.Forms.RadioButton
    Friend WithEvents optRECEBER_BIOMETRIAS_NOVAS As System.Windows.Forms.RadioButton
    Friend WithEvents chkRECEBER_BIOMETRIAS As System.Windows.Forms.CheckBox
End Class
