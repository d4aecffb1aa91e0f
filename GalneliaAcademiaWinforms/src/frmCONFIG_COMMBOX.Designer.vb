Partial Class frmCONFIG_COMMBOX
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cmdCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.cmdCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn01 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn02 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn04 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn03 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn06 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn05 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn08 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn07 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn10 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn09 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn12 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn11 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn14 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn13 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn16 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn15 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn18 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn17 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn20 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn19 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn22 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn21 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn24 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn23 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn26 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn25 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn28 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn27 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn30 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn29 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn32 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn31 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn34 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn33 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn36 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn35 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn38 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn37 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn40 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn39 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn42 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn41 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn44 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn43 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn46 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn45 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn48 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btn47 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.cmb02 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmb01 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboESTADO01 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabmodelo = New System.Windows.Forms.TabPage
        Me.cboModelo = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.cmb04 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmb03 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboESTADO02 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label7 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.cmb06 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmb05 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboESTADO03 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label10 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.cmb08 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmb07 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboESTADO04 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label13 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.cmb10 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmb09 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label15 = New System.Windows.Forms.Label
        Me.cboESTADO05 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label16 = New System.Windows.Forms.Label
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.cmb12 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmb11 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label18 = New System.Windows.Forms.Label
        Me.cboESTADO06 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label19 = New System.Windows.Forms.Label
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.cmb14 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmb13 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label21 = New System.Windows.Forms.Label
        Me.cboESTADO07 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label22 = New System.Windows.Forms.Label
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.cmb16 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmb15 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label24 = New System.Windows.Forms.Label
        Me.cboESTADO08 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label25 = New System.Windows.Forms.Label
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.cmb18 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label26 = New System.Windows.Forms.Label
        Me.cmb17 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label27 = New System.Windows.Forms.Label
        Me.cboESTADO09 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label28 = New System.Windows.Forms.Label
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.cmb20 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label29 = New System.Windows.Forms.Label
        Me.cmb19 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label30 = New System.Windows.Forms.Label
        Me.cboESTADO10 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label31 = New System.Windows.Forms.Label
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.cmb22 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label32 = New System.Windows.Forms.Label
        Me.cmb21 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label33 = New System.Windows.Forms.Label
        Me.cboESTADO11 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label34 = New System.Windows.Forms.Label
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.cmb24 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label35 = New System.Windows.Forms.Label
        Me.cmb23 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label36 = New System.Windows.Forms.Label
        Me.cboESTADO12 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label37 = New System.Windows.Forms.Label
        Me.TabPage14 = New System.Windows.Forms.TabPage
        Me.cmb26 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label38 = New System.Windows.Forms.Label
        Me.cmb25 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label39 = New System.Windows.Forms.Label
        Me.cboESTADO13 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label40 = New System.Windows.Forms.Label
        Me.TabPage15 = New System.Windows.Forms.TabPage
        Me.cmb28 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label41 = New System.Windows.Forms.Label
        Me.cmb27 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label42 = New System.Windows.Forms.Label
        Me.cboESTADO14 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label43 = New System.Windows.Forms.Label
        Me.TabPage16 = New System.Windows.Forms.TabPage
        Me.cmb30 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label44 = New System.Windows.Forms.Label
        Me.cmb29 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label45 = New System.Windows.Forms.Label
        Me.cboESTADO15 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label46 = New System.Windows.Forms.Label
        Me.TabPage17 = New System.Windows.Forms.TabPage
        Me.cmb32 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label47 = New System.Windows.Forms.Label
        Me.cmb31 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label48 = New System.Windows.Forms.Label
        Me.cboESTADO16 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label49 = New System.Windows.Forms.Label
        Me.TabPage18 = New System.Windows.Forms.TabPage
        Me.cmb34 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label50 = New System.Windows.Forms.Label
        Me.cmb33 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label51 = New System.Windows.Forms.Label
        Me.cboESTADO17 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label52 = New System.Windows.Forms.Label
        Me.TabPage19 = New System.Windows.Forms.TabPage
        Me.cmb36 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label53 = New System.Windows.Forms.Label
        Me.cmb35 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label54 = New System.Windows.Forms.Label
        Me.cboESTADO18 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label55 = New System.Windows.Forms.Label
        Me.TabPage20 = New System.Windows.Forms.TabPage
        Me.cmb38 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label56 = New System.Windows.Forms.Label
        Me.cmb37 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label57 = New System.Windows.Forms.Label
        Me.cboESTADO19 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label58 = New System.Windows.Forms.Label
        Me.TabPage21 = New System.Windows.Forms.TabPage
        Me.cmb40 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label59 = New System.Windows.Forms.Label
        Me.cmb39 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label60 = New System.Windows.Forms.Label
        Me.cboESTADO20 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label61 = New System.Windows.Forms.Label
        Me.TabPage22 = New System.Windows.Forms.TabPage
        Me.cmb42 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label62 = New System.Windows.Forms.Label
        Me.cmb41 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label63 = New System.Windows.Forms.Label
        Me.cboESTADO21 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label64 = New System.Windows.Forms.Label
        Me.TabPage23 = New System.Windows.Forms.TabPage
        Me.cmb44 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label65 = New System.Windows.Forms.Label
        Me.cmb43 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label66 = New System.Windows.Forms.Label
        Me.cboESTADO22 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label67 = New System.Windows.Forms.Label
        Me.TabPage24 = New System.Windows.Forms.TabPage
        Me.cmb46 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label68 = New System.Windows.Forms.Label
        Me.cmb45 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label69 = New System.Windows.Forms.Label
        Me.cboESTADO23 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label70 = New System.Windows.Forms.Label
        Me.TabPage25 = New System.Windows.Forms.TabPage
        Me.cmb48 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label71 = New System.Windows.Forms.Label
        Me.cmb47 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label72 = New System.Windows.Forms.Label
        Me.cboESTADO24 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label73 = New System.Windows.Forms.Label
        Me.TabPage2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabmodelo.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        Me.TabPage18.SuspendLayout()
        Me.TabPage19.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        Me.TabPage21.SuspendLayout()
        Me.TabPage22.SuspendLayout()
        Me.TabPage23.SuspendLayout()
        Me.TabPage24.SuspendLayout()
        Me.TabPage25.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCONCLUIR
        '
        Me.cmdCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCONCLUIR.Location = New System.Drawing.Point(11, 259)
        Me.cmdCONCLUIR.Name = "cmdCONCLUIR"
        Me.cmdCONCLUIR.Size = New System.Drawing.Size(80, 20)
        Me.cmdCONCLUIR.TabIndex = 6
        Me.cmdCONCLUIR.Text = "Concluir"
        Me.cmdCONCLUIR.UseVisualStyleBackColor = True
        '
        'cmdCANCELAR
        '
        Me.cmdCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCANCELAR.Location = New System.Drawing.Point(97, 259)
        Me.cmdCANCELAR.Name = "cmdCANCELAR"
        Me.cmdCANCELAR.Size = New System.Drawing.Size(80, 20)
        Me.cmdCANCELAR.TabIndex = 7
        Me.cmdCANCELAR.Text = "Cancelar"
        Me.cmdCANCELAR.UseVisualStyleBackColor = True
        '
        'btn01
        '
        Me.btn01.BackColor = System.Drawing.Color.Transparent
        Me.btn01.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn01.FlatAppearance.BorderSize = 0
        Me.btn01.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn01.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn01.Location = New System.Drawing.Point(281, 92)
        Me.btn01.Name = "btn01"
        Me.btn01.Size = New System.Drawing.Size(21, 21)
        Me.btn01.TabIndex = 124
        Me.btn01.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn01, "Atalho para inclusão de um novo processo")
        Me.btn01.UseVisualStyleBackColor = False
        '
        'btn02
        '
        Me.btn02.BackColor = System.Drawing.Color.Transparent
        Me.btn02.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn02.FlatAppearance.BorderSize = 0
        Me.btn02.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn02.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn02.Location = New System.Drawing.Point(281, 144)
        Me.btn02.Name = "btn02"
        Me.btn02.Size = New System.Drawing.Size(21, 21)
        Me.btn02.TabIndex = 125
        Me.btn02.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn02, "Atalho para inclusão de um novo processo")
        Me.btn02.UseVisualStyleBackColor = False
        '
        'btn04
        '
        Me.btn04.BackColor = System.Drawing.Color.Transparent
        Me.btn04.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn04.FlatAppearance.BorderSize = 0
        Me.btn04.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn04.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn04.Location = New System.Drawing.Point(281, 144)
        Me.btn04.Name = "btn04"
        Me.btn04.Size = New System.Drawing.Size(21, 21)
        Me.btn04.TabIndex = 133
        Me.btn04.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn04, "Atalho para inclusão de um novo processo")
        Me.btn04.UseVisualStyleBackColor = False
        '
        'btn03
        '
        Me.btn03.BackColor = System.Drawing.Color.Transparent
        Me.btn03.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn03.FlatAppearance.BorderSize = 0
        Me.btn03.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn03.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn03.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn03.Location = New System.Drawing.Point(281, 92)
        Me.btn03.Name = "btn03"
        Me.btn03.Size = New System.Drawing.Size(21, 21)
        Me.btn03.TabIndex = 132
        Me.btn03.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn03, "Atalho para inclusão de um novo processo")
        Me.btn03.UseVisualStyleBackColor = False
        '
        'btn06
        '
        Me.btn06.BackColor = System.Drawing.Color.Transparent
        Me.btn06.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn06.FlatAppearance.BorderSize = 0
        Me.btn06.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn06.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn06.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn06.Location = New System.Drawing.Point(281, 144)
        Me.btn06.Name = "btn06"
        Me.btn06.Size = New System.Drawing.Size(21, 21)
        Me.btn06.TabIndex = 141
        Me.btn06.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn06, "Atalho para inclusão de um novo processo")
        Me.btn06.UseVisualStyleBackColor = False
        '
        'btn05
        '
        Me.btn05.BackColor = System.Drawing.Color.Transparent
        Me.btn05.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn05.FlatAppearance.BorderSize = 0
        Me.btn05.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn05.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn05.Location = New System.Drawing.Point(281, 92)
        Me.btn05.Name = "btn05"
        Me.btn05.Size = New System.Drawing.Size(21, 21)
        Me.btn05.TabIndex = 140
        Me.btn05.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn05, "Atalho para inclusão de um novo processo")
        Me.btn05.UseVisualStyleBackColor = False
        '
        'btn08
        '
        Me.btn08.BackColor = System.Drawing.Color.Transparent
        Me.btn08.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn08.FlatAppearance.BorderSize = 0
        Me.btn08.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn08.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn08.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn08.Location = New System.Drawing.Point(281, 144)
        Me.btn08.Name = "btn08"
        Me.btn08.Size = New System.Drawing.Size(21, 21)
        Me.btn08.TabIndex = 149
        Me.btn08.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn08, "Atalho para inclusão de um novo processo")
        Me.btn08.UseVisualStyleBackColor = False
        '
        'btn07
        '
        Me.btn07.BackColor = System.Drawing.Color.Transparent
        Me.btn07.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn07.FlatAppearance.BorderSize = 0
        Me.btn07.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn07.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn07.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn07.Location = New System.Drawing.Point(281, 92)
        Me.btn07.Name = "btn07"
        Me.btn07.Size = New System.Drawing.Size(21, 21)
        Me.btn07.TabIndex = 148
        Me.btn07.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn07, "Atalho para inclusão de um novo processo")
        Me.btn07.UseVisualStyleBackColor = False
        '
        'btn10
        '
        Me.btn10.BackColor = System.Drawing.Color.Transparent
        Me.btn10.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn10.FlatAppearance.BorderSize = 0
        Me.btn10.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn10.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn10.Location = New System.Drawing.Point(281, 144)
        Me.btn10.Name = "btn10"
        Me.btn10.Size = New System.Drawing.Size(21, 21)
        Me.btn10.TabIndex = 149
        Me.btn10.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn10, "Atalho para inclusão de um novo processo")
        Me.btn10.UseVisualStyleBackColor = False
        '
        'btn09
        '
        Me.btn09.BackColor = System.Drawing.Color.Transparent
        Me.btn09.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn09.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn09.FlatAppearance.BorderSize = 0
        Me.btn09.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn09.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn09.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn09.Location = New System.Drawing.Point(281, 92)
        Me.btn09.Name = "btn09"
        Me.btn09.Size = New System.Drawing.Size(21, 21)
        Me.btn09.TabIndex = 148
        Me.btn09.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn09, "Atalho para inclusão de um novo processo")
        Me.btn09.UseVisualStyleBackColor = False
        '
        'btn12
        '
        Me.btn12.BackColor = System.Drawing.Color.Transparent
        Me.btn12.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn12.FlatAppearance.BorderSize = 0
        Me.btn12.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn12.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn12.Location = New System.Drawing.Point(281, 144)
        Me.btn12.Name = "btn12"
        Me.btn12.Size = New System.Drawing.Size(21, 21)
        Me.btn12.TabIndex = 149
        Me.btn12.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn12, "Atalho para inclusão de um novo processo")
        Me.btn12.UseVisualStyleBackColor = False
        '
        'btn11
        '
        Me.btn11.BackColor = System.Drawing.Color.Transparent
        Me.btn11.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn11.FlatAppearance.BorderSize = 0
        Me.btn11.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn11.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn11.Location = New System.Drawing.Point(281, 92)
        Me.btn11.Name = "btn11"
        Me.btn11.Size = New System.Drawing.Size(21, 21)
        Me.btn11.TabIndex = 148
        Me.btn11.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn11, "Atalho para inclusão de um novo processo")
        Me.btn11.UseVisualStyleBackColor = False
        '
        'btn14
        '
        Me.btn14.BackColor = System.Drawing.Color.Transparent
        Me.btn14.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn14.FlatAppearance.BorderSize = 0
        Me.btn14.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn14.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn14.Location = New System.Drawing.Point(281, 144)
        Me.btn14.Name = "btn14"
        Me.btn14.Size = New System.Drawing.Size(21, 21)
        Me.btn14.TabIndex = 149
        Me.btn14.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn14, "Atalho para inclusão de um novo processo")
        Me.btn14.UseVisualStyleBackColor = False
        '
        'btn13
        '
        Me.btn13.BackColor = System.Drawing.Color.Transparent
        Me.btn13.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn13.FlatAppearance.BorderSize = 0
        Me.btn13.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn13.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn13.Location = New System.Drawing.Point(281, 92)
        Me.btn13.Name = "btn13"
        Me.btn13.Size = New System.Drawing.Size(21, 21)
        Me.btn13.TabIndex = 148
        Me.btn13.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn13, "Atalho para inclusão de um novo processo")
        Me.btn13.UseVisualStyleBackColor = False
        '
        'btn16
        '
        Me.btn16.BackColor = System.Drawing.Color.Transparent
        Me.btn16.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn16.FlatAppearance.BorderSize = 0
        Me.btn16.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn16.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn16.Location = New System.Drawing.Point(281, 144)
        Me.btn16.Name = "btn16"
        Me.btn16.Size = New System.Drawing.Size(21, 21)
        Me.btn16.TabIndex = 149
        Me.btn16.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn16, "Atalho para inclusão de um novo processo")
        Me.btn16.UseVisualStyleBackColor = False
        '
        'btn15
        '
        Me.btn15.BackColor = System.Drawing.Color.Transparent
        Me.btn15.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn15.FlatAppearance.BorderSize = 0
        Me.btn15.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn15.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn15.Location = New System.Drawing.Point(281, 92)
        Me.btn15.Name = "btn15"
        Me.btn15.Size = New System.Drawing.Size(21, 21)
        Me.btn15.TabIndex = 148
        Me.btn15.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn15, "Atalho para inclusão de um novo processo")
        Me.btn15.UseVisualStyleBackColor = False
        '
        'btn18
        '
        Me.btn18.BackColor = System.Drawing.Color.Transparent
        Me.btn18.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn18.FlatAppearance.BorderSize = 0
        Me.btn18.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn18.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn18.Location = New System.Drawing.Point(281, 144)
        Me.btn18.Name = "btn18"
        Me.btn18.Size = New System.Drawing.Size(21, 21)
        Me.btn18.TabIndex = 149
        Me.btn18.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn18, "Atalho para inclusão de um novo processo")
        Me.btn18.UseVisualStyleBackColor = False
        '
        'btn17
        '
        Me.btn17.BackColor = System.Drawing.Color.Transparent
        Me.btn17.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn17.FlatAppearance.BorderSize = 0
        Me.btn17.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn17.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn17.Location = New System.Drawing.Point(281, 92)
        Me.btn17.Name = "btn17"
        Me.btn17.Size = New System.Drawing.Size(21, 21)
        Me.btn17.TabIndex = 148
        Me.btn17.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn17, "Atalho para inclusão de um novo processo")
        Me.btn17.UseVisualStyleBackColor = False
        '
        'btn20
        '
        Me.btn20.BackColor = System.Drawing.Color.Transparent
        Me.btn20.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn20.FlatAppearance.BorderSize = 0
        Me.btn20.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn20.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn20.Location = New System.Drawing.Point(281, 144)
        Me.btn20.Name = "btn20"
        Me.btn20.Size = New System.Drawing.Size(21, 21)
        Me.btn20.TabIndex = 149
        Me.btn20.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn20, "Atalho para inclusão de um novo processo")
        Me.btn20.UseVisualStyleBackColor = False
        '
        'btn19
        '
        Me.btn19.BackColor = System.Drawing.Color.Transparent
        Me.btn19.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn19.FlatAppearance.BorderSize = 0
        Me.btn19.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn19.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn19.Location = New System.Drawing.Point(281, 92)
        Me.btn19.Name = "btn19"
        Me.btn19.Size = New System.Drawing.Size(21, 21)
        Me.btn19.TabIndex = 148
        Me.btn19.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn19, "Atalho para inclusão de um novo processo")
        Me.btn19.UseVisualStyleBackColor = False
        '
        'btn22
        '
        Me.btn22.BackColor = System.Drawing.Color.Transparent
        Me.btn22.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn22.FlatAppearance.BorderSize = 0
        Me.btn22.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn22.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn22.Location = New System.Drawing.Point(281, 144)
        Me.btn22.Name = "btn22"
        Me.btn22.Size = New System.Drawing.Size(21, 21)
        Me.btn22.TabIndex = 149
        Me.btn22.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn22, "Atalho para inclusão de um novo processo")
        Me.btn22.UseVisualStyleBackColor = False
        '
        'btn21
        '
        Me.btn21.BackColor = System.Drawing.Color.Transparent
        Me.btn21.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn21.FlatAppearance.BorderSize = 0
        Me.btn21.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn21.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn21.Location = New System.Drawing.Point(281, 92)
        Me.btn21.Name = "btn21"
        Me.btn21.Size = New System.Drawing.Size(21, 21)
        Me.btn21.TabIndex = 148
        Me.btn21.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn21, "Atalho para inclusão de um novo processo")
        Me.btn21.UseVisualStyleBackColor = False
        '
        'btn24
        '
        Me.btn24.BackColor = System.Drawing.Color.Transparent
        Me.btn24.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn24.FlatAppearance.BorderSize = 0
        Me.btn24.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn24.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn24.Location = New System.Drawing.Point(281, 144)
        Me.btn24.Name = "btn24"
        Me.btn24.Size = New System.Drawing.Size(21, 21)
        Me.btn24.TabIndex = 149
        Me.btn24.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn24, "Atalho para inclusão de um novo processo")
        Me.btn24.UseVisualStyleBackColor = False
        '
        'btn23
        '
        Me.btn23.BackColor = System.Drawing.Color.Transparent
        Me.btn23.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn23.FlatAppearance.BorderSize = 0
        Me.btn23.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn23.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn23.Location = New System.Drawing.Point(281, 92)
        Me.btn23.Name = "btn23"
        Me.btn23.Size = New System.Drawing.Size(21, 21)
        Me.btn23.TabIndex = 148
        Me.btn23.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn23, "Atalho para inclusão de um novo processo")
        Me.btn23.UseVisualStyleBackColor = False
        '
        'btn26
        '
        Me.btn26.BackColor = System.Drawing.Color.Transparent
        Me.btn26.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn26.FlatAppearance.BorderSize = 0
        Me.btn26.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn26.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn26.Location = New System.Drawing.Point(281, 144)
        Me.btn26.Name = "btn26"
        Me.btn26.Size = New System.Drawing.Size(21, 21)
        Me.btn26.TabIndex = 149
        Me.btn26.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn26, "Atalho para inclusão de um novo processo")
        Me.btn26.UseVisualStyleBackColor = False
        '
        'btn25
        '
        Me.btn25.BackColor = System.Drawing.Color.Transparent
        Me.btn25.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn25.FlatAppearance.BorderSize = 0
        Me.btn25.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn25.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn25.Location = New System.Drawing.Point(281, 92)
        Me.btn25.Name = "btn25"
        Me.btn25.Size = New System.Drawing.Size(21, 21)
        Me.btn25.TabIndex = 148
        Me.btn25.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn25, "Atalho para inclusão de um novo processo")
        Me.btn25.UseVisualStyleBackColor = False
        '
        'btn28
        '
        Me.btn28.BackColor = System.Drawing.Color.Transparent
        Me.btn28.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn28.FlatAppearance.BorderSize = 0
        Me.btn28.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn28.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn28.Location = New System.Drawing.Point(281, 144)
        Me.btn28.Name = "btn28"
        Me.btn28.Size = New System.Drawing.Size(21, 21)
        Me.btn28.TabIndex = 149
        Me.btn28.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn28, "Atalho para inclusão de um novo processo")
        Me.btn28.UseVisualStyleBackColor = False
        '
        'btn27
        '
        Me.btn27.BackColor = System.Drawing.Color.Transparent
        Me.btn27.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn27.FlatAppearance.BorderSize = 0
        Me.btn27.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn27.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn27.Location = New System.Drawing.Point(281, 92)
        Me.btn27.Name = "btn27"
        Me.btn27.Size = New System.Drawing.Size(21, 21)
        Me.btn27.TabIndex = 148
        Me.btn27.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn27, "Atalho para inclusão de um novo processo")
        Me.btn27.UseVisualStyleBackColor = False
        '
        'btn30
        '
        Me.btn30.BackColor = System.Drawing.Color.Transparent
        Me.btn30.BackgroundImage = My.Resources.Resources.adicionar
        Me.btn30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn30.FlatAppearance.BorderSize = 0
        Me.btn30.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btn30.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn30.Location = New System.Drawing.Point(281, 144)
        Me.btn30.Name = "btn30"
        Me.btn30.Size = New System.Drawing.Size(21, 21)
        Me.btn30.TabIndex = 149
        Me.btn30.TabStop = False
        Me.ToolTip.SetToolTip(Me.btn30, "Atalho para inclusão de um novo processo")
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()

    End Sub

End Class
