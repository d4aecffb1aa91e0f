<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmREL_CHEQUES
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmREL_CHEQUES))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblSTATUS = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnOK = New Galnelia.ControlsNet.secBOTAO
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL
        Me.btnDATA_BOM_PARA_FIM = New Galnelia.ControlsNet.secFLATBOTAO
        Me.mskDATA_BOM_PARA_INI = New Galnelia.ControlsNet.secMASKED
        Me.btnDATA_BOM_PARA_INI = New Galnelia.ControlsNet.secFLATBOTAO
        Me.mskDATA_BOM_PARA_FIM = New Galnelia.ControlsNet.secMASKED
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboVENC_PAG = New Galnelia.ControlsNet.secCOMBOBOX
        Me.btnDATA_VENC_PAG_FIM = New Galnelia.ControlsNet.secFLATBOTAO
        Me.mskDATA_VENC_PAG_INI = New Galnelia.ControlsNet.secMASKED
        Me.btnDATA_VENC_PAG_INI = New Galnelia.ControlsNet.secFLATBOTAO
        Me.mskDATA_VENC_PAG_FIM = New Galnelia.ControlsNet.secMASKED
        Me.lblAte = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnPESSOA_LIMPAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnPROCURA = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPESSOA = New Galnelia.ControlsNet.secTEXT
        Me.cboBANCO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.txtCHEQUE = New Galnelia.ControlsNet.secTEXT
        Me.Label7 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mc = New System.Windows.Forms.MonthCalendar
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
        Me.PictureBox1.TabIndex = 129
        Me.PictureBox1.TabStop = False
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblSTATUS.Location = New System.Drawing.Point(140, 31)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(57, 13)
        Me.lblSTATUS.TabIndex = 1
        Me.lblSTATUS.Text = "Cheques"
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
        Me.btnCANCELAR.Location = New System.Drawing.Point(102, 245)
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
        Me.btnOK.Location = New System.Drawing.Point(12, 245)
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
        Me.SecPANEL1.Controls.Add(Me.btnDATA_BOM_PARA_FIM)
        Me.SecPANEL1.Controls.Add(Me.mskDATA_BOM_PARA_INI)
        Me.SecPANEL1.Controls.Add(Me.btnDATA_BOM_PARA_INI)
        Me.SecPANEL1.Controls.Add(Me.mskDATA_BOM_PARA_FIM)
        Me.SecPANEL1.Controls.Add(Me.Label3)
        Me.SecPANEL1.Controls.Add(Me.cboVENC_PAG)
        Me.SecPANEL1.Controls.Add(Me.btnDATA_VENC_PAG_FIM)
        Me.SecPANEL1.Controls.Add(Me.mskDATA_VENC_PAG_INI)
        Me.SecPANEL1.Controls.Add(Me.btnDATA_VENC_PAG_INI)
        Me.SecPANEL1.Controls.Add(Me.mskDATA_VENC_PAG_FIM)
        Me.SecPANEL1.Controls.Add(Me.lblAte)
        Me.SecPANEL1.Controls.Add(Me.Label9)
        Me.SecPANEL1.Controls.Add(Me.btnPESSOA_LIMPAR)
        Me.SecPANEL1.Controls.Add(Me.btnPROCURA)
        Me.SecPANEL1.Controls.Add(Me.Label5)
        Me.SecPANEL1.Controls.Add(Me.Label2)
        Me.SecPANEL1.Controls.Add(Me.txtPESSOA)
        Me.SecPANEL1.Controls.Add(Me.cboBANCO)
        Me.SecPANEL1.Controls.Add(Me.txtCHEQUE)
        Me.SecPANEL1.Controls.Add(Me.Label7)
        Me.SecPANEL1.Location = New System.Drawing.Point(12, 59)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(475, 169)
        Me.SecPANEL1.TabIndex = 2
        '
        'btnDATA_BOM_PARA_FIM
        '
        Me.btnDATA_BOM_PARA_FIM.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_BOM_PARA_FIM.BackgroundImage = My.Resources.Resources.btCAL
        Me.btnDATA_BOM_PARA_FIM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_BOM_PARA_FIM.FlatAppearance.BorderSize = 0
        Me.btnDATA_BOM_PARA_FIM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_BOM_PARA_FIM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_BOM_PARA_FIM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_BOM_PARA_FIM.Location = New System.Drawing.Point(406, 129)
        Me.btnDATA_BOM_PARA_FIM.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDATA_BOM_PARA_FIM.Name = "btnDATA_BOM_PARA_FIM"
        Me.btnDATA_BOM_PARA_FIM.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_BOM_PARA_FIM.TabIndex = 19
        Me.btnDATA_BOM_PARA_FIM.TabStop = False
        Me.btnDATA_BOM_PARA_FIM.UseVisualStyleBackColor = False
        '
        'mskDATA_BOM_PARA_INI
        '
        Me.mskDATA_BOM_PARA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_BOM_PARA_INI.Location = New System.Drawing.Point(182, 129)
        Me.mskDATA_BOM_PARA_INI.Mask = "##/##/####"
        Me.mskDATA_BOM_PARA_INI.Name = "mskDATA_BOM_PARA_INI"
        Me.mskDATA_BOM_PARA_INI.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_BOM_PARA_INI.TabIndex = 15
        Me.mskDATA_BOM_PARA_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_BOM_PARA_INI.ValidatingType = GetType(Date)
        '
        'btnDATA_BOM_PARA_INI
        '
        Me.btnDATA_BOM_PARA_INI.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_BOM_PARA_INI.BackgroundImage = My.Resources.Resources.btCAL
        Me.btnDATA_BOM_PARA_INI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_BOM_PARA_INI.FlatAppearance.BorderSize = 0
        Me.btnDATA_BOM_PARA_INI.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_BOM_PARA_INI.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_BOM_PARA_INI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_BOM_PARA_INI.Location = New System.Drawing.Point(259, 129)
        Me.btnDATA_BOM_PARA_INI.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDATA_BOM_PARA_INI.Name = "btnDATA_BOM_PARA_INI"
        Me.btnDATA_BOM_PARA_INI.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_BOM_PARA_INI.TabIndex = 16
        Me.btnDATA_BOM_PARA_INI.TabStop = False
        Me.btnDATA_BOM_PARA_INI.UseVisualStyleBackColor = False
        '
        'mskDATA_BOM_PARA_FIM
        '
        Me.mskDATA_BOM_PARA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_BOM_PARA_FIM.Location = New System.Drawing.Point(329, 129)
        Me.mskDATA_BOM_PARA_FIM.Mask = "##/##/####"
        Me.mskDATA_BOM_PARA_FIM.Name = "mskDATA_BOM_PARA_FIM"
        Me.mskDATA_BOM_PARA_FIM.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_BOM_PARA_FIM.TabIndex = 18
        Me.mskDATA_BOM_PARA_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_BOM_PARA_FIM.ValidatingType = GetType(Date)
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(285, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "até"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cboVENC_PAG
        '
        Me.cboVENC_PAG.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboVENC_PAG.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboVENC_PAG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVENC_PAG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboVENC_PAG.FormattingEnabled = True
        Me.cboVENC_PAG.Location = New System.Drawing.Point(19, 21)
        Me.cboVENC_PAG.MaxLength = 50
        Me.cboVENC_PAG.Name = "cboVENC_PAG"
        Me.cboVENC_PAG.Size = New System.Drawing.Size(155, 21)
        Me.cboVENC_PAG.TabIndex = 0
        '
        'btnDATA_VENC_PAG_FIM
        '
        Me.btnDATA_VENC_PAG_FIM.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_VENC_PAG_FIM.BackgroundImage = My.Resources.Resources.btCAL
        Me.btnDATA_VENC_PAG_FIM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_VENC_PAG_FIM.FlatAppearance.BorderSize = 0
        Me.btnDATA_VENC_PAG_FIM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_VENC_PAG_FIM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_VENC_PAG_FIM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_VENC_PAG_FIM.Location = New System.Drawing.Point(406, 21)
        Me.btnDATA_VENC_PAG_FIM.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDATA_VENC_PAG_FIM.Name = "btnDATA_VENC_PAG_FIM"
        Me.btnDATA_VENC_PAG_FIM.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_VENC_PAG_FIM.TabIndex = 5
        Me.btnDATA_VENC_PAG_FIM.TabStop = False
        Me.btnDATA_VENC_PAG_FIM.UseVisualStyleBackColor = False
        '
        'mskDATA_VENC_PAG_INI
        '
        Me.mskDATA_VENC_PAG_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_VENC_PAG_INI.Location = New System.Drawing.Point(182, 21)
        Me.mskDATA_VENC_PAG_INI.Mask = "##/##/####"
        Me.mskDATA_VENC_PAG_INI.Name = "mskDATA_VENC_PAG_INI"
        Me.mskDATA_VENC_PAG_INI.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_VENC_PAG_INI.TabIndex = 1
        Me.mskDATA_VENC_PAG_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_VENC_PAG_INI.ValidatingType = GetType(Date)
        '
        'btnDATA_VENC_PAG_INI
        '
        Me.btnDATA_VENC_PAG_INI.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_VENC_PAG_INI.BackgroundImage = My.Resources.Resources.btCAL
        Me.btnDATA_VENC_PAG_INI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_VENC_PAG_INI.FlatAppearance.BorderSize = 0
        Me.btnDATA_VENC_PAG_INI.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA_VENC_PAG_INI.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA_VENC_PAG_INI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_VENC_PAG_INI.Location = New System.Drawing.Point(259, 21)
        Me.btnDATA_VENC_PAG_INI.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDATA_VENC_PAG_INI.Name = "btnDATA_VENC_PAG_INI"
        Me.btnDATA_VENC_PAG_INI.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_VENC_PAG_INI.TabIndex = 2
        Me.btnDATA_VENC_PAG_INI.TabStop = False
        Me.btnDATA_VENC_PAG_INI.UseVisualStyleBackColor = False
        '
        'mskDATA_VENC_PAG_FIM
        '
        Me.mskDATA_VENC_PAG_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_VENC_PAG_FIM.Location = New System.Drawing.Point(329, 21)
        Me.mskDATA_VENC_PAG_FIM.Mask = "##/##/####"
        Me.mskDATA_VENC_PAG_FIM.Name = "mskDATA_VENC_PAG_FIM"
        Me.mskDATA_VENC_PAG_FIM.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_VENC_PAG_FIM.TabIndex = 4
        Me.mskDATA_VENC_PAG_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_VENC_PAG_FIM.ValidatingType = GetType(Date)
        '
        'lblAte
        '
        Me.lblAte.BackColor = System.Drawing.Color.Transparent
        Me.lblAte.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAte.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblAte.Location = New System.Drawing.Point(285, 29)
        Me.lblAte.Name = "lblAte"
        Me.lblAte.Size = New System.Drawing.Size(38, 13)
        Me.lblAte.TabIndex = 3
        Me.lblAte.Text = "até"
        Me.lblAte.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 137)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Bom Para"
        '
        'btnPESSOA_LIMPAR
        '
        Me.btnPESSOA_LIMPAR.BackColor = System.Drawing.Color.Transparent
        Me.btnPESSOA_LIMPAR.FlatAppearance.BorderSize = 0
        Me.btnPESSOA_LIMPAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnPESSOA_LIMPAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPESSOA_LIMPAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPESSOA_LIMPAR.Image = My.Resources.Resources.btLIIMPAR
        Me.btnPESSOA_LIMPAR.Location = New System.Drawing.Point(433, 47)
        Me.btnPESSOA_LIMPAR.Name = "btnPESSOA_LIMPAR"
        Me.btnPESSOA_LIMPAR.Size = New System.Drawing.Size(21, 21)
        Me.btnPESSOA_LIMPAR.TabIndex = 9
        Me.btnPESSOA_LIMPAR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnPESSOA_LIMPAR, "Limpar o campo Pessoa")
        Me.btnPESSOA_LIMPAR.UseVisualStyleBackColor = False
        '
        'btnPROCURA
        '
        Me.btnPROCURA.BackColor = System.Drawing.Color.Transparent
        Me.btnPROCURA.BackgroundImage = My.Resources.Resources.btPROCURAR
        Me.btnPROCURA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPROCURA.FlatAppearance.BorderSize = 0
        Me.btnPROCURA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnPROCURA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPROCURA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPROCURA.Location = New System.Drawing.Point(406, 47)
        Me.btnPROCURA.Name = "btnPROCURA"
        Me.btnPROCURA.Size = New System.Drawing.Size(21, 21)
        Me.btnPROCURA.TabIndex = 8
        Me.btnPROCURA.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnPROCURA, "Abre procura de Pessoas")
        Me.btnPROCURA.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Banco"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(16, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Pessoa"
        '
        'txtPESSOA
        '
        Me.txtPESSOA.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPESSOA.Enabled = False
        Me.txtPESSOA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPESSOA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPESSOA.Location = New System.Drawing.Point(182, 48)
        Me.txtPESSOA.Name = "txtPESSOA"
        Me.txtPESSOA.Size = New System.Drawing.Size(221, 21)
        Me.txtPESSOA.TabIndex = 7
        Me.txtPESSOA.TabStop = False
        Me.txtPESSOA.Tag = "0"
        '
        'cboBANCO
        '
        Me.cboBANCO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboBANCO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboBANCO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBANCO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboBANCO.FormattingEnabled = True
        Me.cboBANCO.Location = New System.Drawing.Point(182, 75)
        Me.cboBANCO.MaxLength = 50
        Me.cboBANCO.Name = "cboBANCO"
        Me.cboBANCO.Size = New System.Drawing.Size(221, 21)
        Me.cboBANCO.TabIndex = 11
        '
        'txtCHEQUE
        '
        Me.txtCHEQUE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCHEQUE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCHEQUE.Location = New System.Drawing.Point(182, 102)
        Me.txtCHEQUE.MaxLength = 10
        Me.txtCHEQUE.Name = "txtCHEQUE"
        Me.txtCHEQUE.Size = New System.Drawing.Size(176, 21)
        Me.txtCHEQUE.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(16, 110)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "N° Cheque"
        '
        'mc
        '
        Me.mc.Location = New System.Drawing.Point(418, 245)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 130
        Me.mc.Visible = False
        '
        'frmREL_CHEQUES
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(499, 277)
        Me.Controls.Add(Me.mc)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmREL_CHEQUES"
        Me.Text = "Relatório de Cheques"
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
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCHEQUE As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboBANCO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnPESSOA_LIMPAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnPROCURA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPESSOA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cboVENC_PAG As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents btnDATA_VENC_PAG_FIM As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents mskDATA_VENC_PAG_INI As Galnelia.ControlsNet.secMASKED
    Friend WithEvents btnDATA_VENC_PAG_INI As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents mskDATA_VENC_PAG_FIM As Galnelia.ControlsNet.secMASKED
    Friend WithEvents lblAte As System.Windows.Forms.Label
    Friend WithEvents btnDATA_BOM_PARA_FIM As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents mskDATA_BOM_PARA_INI As Galnelia.ControlsNet.secMASKED
    Friend WithEvents btnDATA_BOM_PARA_INI As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents mskDATA_BOM_PARA_FIM As Galnelia.ControlsNet.secMASKED
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mc As System.Windows.Forms.MonthCalendar
End Class
