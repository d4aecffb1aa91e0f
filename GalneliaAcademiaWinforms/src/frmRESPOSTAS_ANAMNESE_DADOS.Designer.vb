<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRESPOSTAS_ANAMNESE_DADOS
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRESPOSTAS_ANAMNESE_DADOS))
        Me.lblNOME = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pnlDADOS = New Galnelia.ControlsNet.secPANEL()
        Me.pnlUSUARIOS = New System.Windows.Forms.Panel()
        Me.txtALTERADO = New Galnelia.ControlsNet.secTEXT()
        Me.txtINCLUIDO = New Galnelia.ControlsNet.secTEXT()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.pnlQUESTOES = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnINSTRUTOR_LIMPAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnINSTRUTOR_PROCURAR = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.txtINSTRUTOR = New Galnelia.ControlsNet.secTEXT()
        Me.btnDATA = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.mskDATA = New Galnelia.ControlsNet.secMASKED()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.mc = New System.Windows.Forms.MonthCalendar()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDADOS.SuspendLayout()
        Me.pnlUSUARIOS.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblNOME
        '
        Me.lblNOME.AutoSize = True
        Me.lblNOME.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNOME.Location = New System.Drawing.Point(245, 31)
        Me.lblNOME.Name = "lblNOME"
        Me.lblNOME.Size = New System.Drawing.Size(16, 13)
        Me.lblNOME.TabIndex = 11
        Me.lblNOME.Text = "#"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(189, 18)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Fichas de Anamnese |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iANAMNESE
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'pnlDADOS
        '
        Me.pnlDADOS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlDADOS.BackColor = System.Drawing.Color.White
        Me.pnlDADOS.Controls.Add(Me.pnlUSUARIOS)
        Me.pnlDADOS.Controls.Add(Me.pnlQUESTOES)
        Me.pnlDADOS.Controls.Add(Me.Label2)
        Me.pnlDADOS.Controls.Add(Me.btnINSTRUTOR_LIMPAR)
        Me.pnlDADOS.Controls.Add(Me.btnINSTRUTOR_PROCURAR)
        Me.pnlDADOS.Controls.Add(Me.txtINSTRUTOR)
        Me.pnlDADOS.Controls.Add(Me.btnDATA)
        Me.pnlDADOS.Controls.Add(Me.mskDATA)
        Me.pnlDADOS.Controls.Add(Me.Label4)
        Me.pnlDADOS.Controls.Add(Me.Label5)
        Me.pnlDADOS.Controls.Add(Me.Label3)
        Me.pnlDADOS.Location = New System.Drawing.Point(12, 60)
        Me.pnlDADOS.Name = "pnlDADOS"
        Me.pnlDADOS.Size = New System.Drawing.Size(791, 327)
        Me.pnlDADOS.TabIndex = 14
        '
        'pnlUSUARIOS
        '
        Me.pnlUSUARIOS.Controls.Add(Me.txtALTERADO)
        Me.pnlUSUARIOS.Controls.Add(Me.txtINCLUIDO)
        Me.pnlUSUARIOS.Controls.Add(Me.Label17)
        Me.pnlUSUARIOS.Controls.Add(Me.Label18)
        Me.pnlUSUARIOS.Location = New System.Drawing.Point(418, 44)
        Me.pnlUSUARIOS.Name = "pnlUSUARIOS"
        Me.pnlUSUARIOS.Size = New System.Drawing.Size(359, 62)
        Me.pnlUSUARIOS.TabIndex = 132
        Me.pnlUSUARIOS.Visible = False
        '
        'txtALTERADO
        '
        Me.txtALTERADO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtALTERADO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtALTERADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtALTERADO.Location = New System.Drawing.Point(107, 27)
        Me.txtALTERADO.Name = "txtALTERADO"
        Me.txtALTERADO.ReadOnly = True
        Me.txtALTERADO.Size = New System.Drawing.Size(249, 21)
        Me.txtALTERADO.TabIndex = 30
        Me.txtALTERADO.TabStop = False
        '
        'txtINCLUIDO
        '
        Me.txtINCLUIDO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtINCLUIDO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtINCLUIDO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtINCLUIDO.Location = New System.Drawing.Point(107, 0)
        Me.txtINCLUIDO.Name = "txtINCLUIDO"
        Me.txtINCLUIDO.ReadOnly = True
        Me.txtINCLUIDO.Size = New System.Drawing.Size(249, 21)
        Me.txtINCLUIDO.TabIndex = 29
        Me.txtINCLUIDO.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(3, 35)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 13)
        Me.Label17.TabIndex = 28
        Me.Label17.Text = "Última alteração"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(3, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 13)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "Incluído por"
        '
        'pnlQUESTOES
        '
        Me.pnlQUESTOES.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlQUESTOES.AutoScroll = True
        Me.pnlQUESTOES.Location = New System.Drawing.Point(16, 142)
        Me.pnlQUESTOES.Name = "pnlQUESTOES"
        Me.pnlQUESTOES.Size = New System.Drawing.Size(761, 169)
        Me.pnlQUESTOES.TabIndex = 131
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 18)
        Me.Label2.TabIndex = 130
        Me.Label2.Text = "Questões"
        '
        'btnINSTRUTOR_LIMPAR
        '
        Me.btnINSTRUTOR_LIMPAR.BackColor = System.Drawing.Color.Transparent
        Me.btnINSTRUTOR_LIMPAR.BackgroundImage = My.Resources.Resources.btLIIMPAR
        Me.btnINSTRUTOR_LIMPAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnINSTRUTOR_LIMPAR.FlatAppearance.BorderSize = 0
        Me.btnINSTRUTOR_LIMPAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnINSTRUTOR_LIMPAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnINSTRUTOR_LIMPAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnINSTRUTOR_LIMPAR.Location = New System.Drawing.Point(392, 71)
        Me.btnINSTRUTOR_LIMPAR.Name = "btnINSTRUTOR_LIMPAR"
        Me.btnINSTRUTOR_LIMPAR.Size = New System.Drawing.Size(21, 21)
        Me.btnINSTRUTOR_LIMPAR.TabIndex = 129
        Me.btnINSTRUTOR_LIMPAR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnINSTRUTOR_LIMPAR, "Limpar o campo instrutor")
        Me.btnINSTRUTOR_LIMPAR.UseVisualStyleBackColor = False
        '
        'btnINSTRUTOR_PROCURAR
        '
        Me.btnINSTRUTOR_PROCURAR.BackColor = System.Drawing.Color.Transparent
        Me.btnINSTRUTOR_PROCURAR.BackgroundImage = My.Resources.Resources.btPROCURAR
        Me.btnINSTRUTOR_PROCURAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnINSTRUTOR_PROCURAR.FlatAppearance.BorderSize = 0
        Me.btnINSTRUTOR_PROCURAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnINSTRUTOR_PROCURAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnINSTRUTOR_PROCURAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnINSTRUTOR_PROCURAR.Location = New System.Drawing.Point(365, 71)
        Me.btnINSTRUTOR_PROCURAR.Name = "btnINSTRUTOR_PROCURAR"
        Me.btnINSTRUTOR_PROCURAR.Size = New System.Drawing.Size(21, 21)
        Me.btnINSTRUTOR_PROCURAR.TabIndex = 128
        Me.btnINSTRUTOR_PROCURAR.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnINSTRUTOR_PROCURAR, "Selecionar um instrutor")
        Me.btnINSTRUTOR_PROCURAR.UseVisualStyleBackColor = False
        '
        'txtINSTRUTOR
        '
        Me.txtINSTRUTOR.Enabled = False
        Me.txtINSTRUTOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtINSTRUTOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtINSTRUTOR.Location = New System.Drawing.Point(127, 71)
        Me.txtINSTRUTOR.MaxLength = 20
        Me.txtINSTRUTOR.Name = "txtINSTRUTOR"
        Me.txtINSTRUTOR.Size = New System.Drawing.Size(232, 21)
        Me.txtINSTRUTOR.TabIndex = 127
        '
        'btnDATA
        '
        Me.btnDATA.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA.BackgroundImage = My.Resources.Resources.btCAL
        Me.btnDATA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA.FlatAppearance.BorderSize = 0
        Me.btnDATA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnDATA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDATA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA.Location = New System.Drawing.Point(207, 43)
        Me.btnDATA.Name = "btnDATA"
        Me.btnDATA.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA.TabIndex = 126
        Me.btnDATA.TabStop = False
        Me.btnDATA.UseVisualStyleBackColor = False
        '
        'mskDATA
        '
        Me.mskDATA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDATA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA.Location = New System.Drawing.Point(127, 44)
        Me.mskDATA.Mask = "##/##/####"
        Me.mskDATA.Name = "mskDATA"
        Me.mskDATA.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA.TabIndex = 124
        Me.mskDATA.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA.ValidatingType = GetType(Date)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(13, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "Instrutor"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(13, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Data"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(194, 18)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Dados de Identificação"
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCANCELAR.Location = New System.Drawing.Point(102, 401)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 13
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(12, 401)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 12
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'mc
        '
        Me.mc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mc.Location = New System.Drawing.Point(290, -136)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 125
        Me.mc.Visible = False
        '
        'frmRESPOSTAS_ANAMNESE_DADOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(815, 433)
        Me.Controls.Add(Me.pnlDADOS)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.lblNOME)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.mc)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRESPOSTAS_ANAMNESE_DADOS"
        Me.Text = "Fichas de Anamnese"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDADOS.ResumeLayout(False)
        Me.pnlDADOS.PerformLayout()
        Me.pnlUSUARIOS.ResumeLayout(False)
        Me.pnlUSUARIOS.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNOME As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlDADOS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnDATA As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents mskDATA As Galnelia.ControlsNet.secMASKED
    Friend WithEvents mc As System.Windows.Forms.MonthCalendar
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnINSTRUTOR_LIMPAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnINSTRUTOR_PROCURAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents txtINSTRUTOR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents pnlQUESTOES As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlUSUARIOS As System.Windows.Forms.Panel
    Friend WithEvents txtALTERADO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtINCLUIDO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
End Class
