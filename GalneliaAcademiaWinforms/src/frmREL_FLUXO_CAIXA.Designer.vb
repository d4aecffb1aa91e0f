<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmREL_FLUXO_CAIXA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmREL_FLUXO_CAIXA))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblSUBTITULO = New System.Windows.Forms.Label
        Me.lblTITULO = New System.Windows.Forms.Label
        Me.pnlFILTROS = New Galnelia.ControlsNet.secPANEL
        Me.btnIMPRIMIR = New Galnelia.ControlsNet.secBOTAO
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.mc = New System.Windows.Forms.MonthCalendar
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboTIPO_PERIODO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label3 = New System.Windows.Forms.Label
        Me.mskDATA_INI = New Galnelia.ControlsNet.secMASKED
        Me.btnDATA_INI = New Galnelia.ControlsNet.secFLATBOTAO
        Me.lblATE_DATA = New System.Windows.Forms.Label
        Me.mskDATA_FIM = New Galnelia.ControlsNet.secMASKED
        Me.btnDATA_FIM = New Galnelia.ControlsNet.secFLATBOTAO
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboCONTA_CORRENTE = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label11 = New System.Windows.Forms.Label
        Me.cboMOVIMENTACAO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboMODELO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.chkBOM_PARA = New System.Windows.Forms.CheckBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFILTROS.SuspendLayout()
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
        Me.PictureBox1.TabStop = False
        '
        'lblSUBTITULO
        '
        Me.lblSUBTITULO.AutoSize = True
        Me.lblSUBTITULO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSUBTITULO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblSUBTITULO.Location = New System.Drawing.Point(157, 31)
        Me.lblSUBTITULO.Name = "lblSUBTITULO"
        Me.lblSUBTITULO.Text = "Fluxo de Caixa"
        '
        'lblTITULO
        '
        Me.lblTITULO.AutoSize = True
        Me.lblTITULO.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTITULO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblTITULO.Location = New System.Drawing.Point(56, 26)
        Me.lblTITULO.Name = "lblTITULO"
        Me.lblTITULO.Text = "Relatório |"
        '
        'pnlFILTROS
        '
        Me.pnlFILTROS.BackColor = System.Drawing.Color.White
        Me.pnlFILTROS.Controls.Add(Me.Label1)
        Me.pnlFILTROS.Controls.Add(Me.cboTIPO_PERIODO)
        Me.pnlFILTROS.Controls.Add(Me.Label3)
        Me.pnlFILTROS.Controls.Add(Me.mskDATA_INI)
        Me.pnlFILTROS.Controls.Add(Me.btnDATA_INI)
        Me.pnlFILTROS.Controls.Add(Me.lblATE_DATA)
        Me.pnlFILTROS.Controls.Add(Me.mskDATA_FIM)
        Me.pnlFILTROS.Controls.Add(Me.btnDATA_FIM)
        Me.pnlFILTROS.Controls.Add(Me.Label9)
        Me.pnlFILTROS.Controls.Add(Me.cboCONTA_CORRENTE)
        Me.pnlFILTROS.Controls.Add(Me.Label11)
        Me.pnlFILTROS.Controls.Add(Me.cboMOVIMENTACAO)
        Me.pnlFILTROS.Controls.Add(Me.Label13)
        Me.pnlFILTROS.Controls.Add(Me.cboMODELO)
        Me.pnlFILTROS.Controls.Add(Me.chkBOM_PARA)
        Me.pnlFILTROS.Location = New System.Drawing.Point(12, 59)
        Me.pnlFILTROS.Name = "pnlFILTROS"
        Me.pnlFILTROS.Size = New System.Drawing.Size(446, 181)
        Me.pnlFILTROS.TabIndex = 0
        '
        'btnIMPRIMIR
        '
        Me.btnIMPRIMIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIMPRIMIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnIMPRIMIR.Location = New System.Drawing.Point(12, 257)
        Me.btnIMPRIMIR.Name = "btnIMPRIMIR"
        Me.btnIMPRIMIR.Size = New System.Drawing.Size(84, 20)
        Me.btnIMPRIMIR.TabIndex = 200
        Me.btnIMPRIMIR.Text = "Imprimir"
        Me.btnIMPRIMIR.UseVisualStyleBackColor = True
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnFECHAR.Location = New System.Drawing.Point(102, 257)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnFECHAR.TabIndex = 201
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Tipo"
        '
        'cboTIPO_PERIODO
        '
        Me.cboTIPO_PERIODO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTIPO_PERIODO.FormattingEnabled = True
        Me.cboTIPO_PERIODO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTIPO_PERIODO.Location = New System.Drawing.Point(160, 15)
        Me.cboTIPO_PERIODO.Name = "cboTIPO_PERIODO"
        Me.cboTIPO_PERIODO.Size = New System.Drawing.Size(150, 21)
        Me.cboTIPO_PERIODO.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Período"
        '
        'mskDATA_INI
        '
        Me.mskDATA_INI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_INI.Location = New System.Drawing.Point(160, 42)
        Me.mskDATA_INI.Mask = "##/##/####"
        Me.mskDATA_INI.Name = "mskDATA_INI"
        Me.mskDATA_INI.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_INI.TabIndex = 4
        Me.mskDATA_INI.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_INI.ValidatingType = GetType(Date)
        '
        'btnDATA_INI
        '
        Me.btnDATA_INI.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_INI.BackgroundImage = My.Resources.Resources.btCAL
        Me.btnDATA_INI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_INI.FlatAppearance.BorderSize = 0
        Me.btnDATA_INI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_INI.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDATA_INI.TabStop = False
        Me.btnDATA_INI.UseVisualStyleBackColor = False
        Me.btnDATA_INI.Location = New System.Drawing.Point(237, 42)
        Me.btnDATA_INI.Name = "btnDATA_INI"
        Me.btnDATA_INI.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_INI.TabIndex = 5
        '
        'lblATE_DATA
        '
        Me.lblATE_DATA.AutoSize = True
        Me.lblATE_DATA.Location = New System.Drawing.Point(268, 46)
        Me.lblATE_DATA.Name = "lblATE_DATA"
        Me.lblATE_DATA.TabIndex = 6
        Me.lblATE_DATA.Text = "até"
        '
        'mskDATA_FIM
        '
        Me.mskDATA_FIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA_FIM.Location = New System.Drawing.Point(300, 42)
        Me.mskDATA_FIM.Mask = "##/##/####"
        Me.mskDATA_FIM.Name = "mskDATA_FIM"
        Me.mskDATA_FIM.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA_FIM.TabIndex = 7
        Me.mskDATA_FIM.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA_FIM.ValidatingType = GetType(Date)
        '
        'btnDATA_FIM
        '
        Me.btnDATA_FIM.BackColor = System.Drawing.Color.Transparent
        Me.btnDATA_FIM.BackgroundImage = My.Resources.Resources.btCAL
        Me.btnDATA_FIM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDATA_FIM.FlatAppearance.BorderSize = 0
        Me.btnDATA_FIM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDATA_FIM.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDATA_FIM.TabStop = False
        Me.btnDATA_FIM.UseVisualStyleBackColor = False
        Me.btnDATA_FIM.Location = New System.Drawing.Point(377, 42)
        Me.btnDATA_FIM.Name = "btnDATA_FIM"
        Me.btnDATA_FIM.Size = New System.Drawing.Size(21, 21)
        Me.btnDATA_FIM.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Conta Corrente"
        '
        'cboCONTA_CORRENTE
        '
        Me.cboCONTA_CORRENTE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCONTA_CORRENTE.FormattingEnabled = True
        Me.cboCONTA_CORRENTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCONTA_CORRENTE.Location = New System.Drawing.Point(160, 69)
        Me.cboCONTA_CORRENTE.Name = "cboCONTA_CORRENTE"
        Me.cboCONTA_CORRENTE.Size = New System.Drawing.Size(260, 21)
        Me.cboCONTA_CORRENTE.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 100)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Movimentação"
        '
        'cboMOVIMENTACAO
        '
        Me.cboMOVIMENTACAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMOVIMENTACAO.FormattingEnabled = True
        Me.cboMOVIMENTACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboMOVIMENTACAO.Location = New System.Drawing.Point(160, 96)
        Me.cboMOVIMENTACAO.Name = "cboMOVIMENTACAO"
        Me.cboMOVIMENTACAO.Size = New System.Drawing.Size(220, 21)
        Me.cboMOVIMENTACAO.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 127)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Modelo"
        '
        'cboMODELO
        '
        Me.cboMODELO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMODELO.FormattingEnabled = True
        Me.cboMODELO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboMODELO.Location = New System.Drawing.Point(160, 123)
        Me.cboMODELO.Name = "cboMODELO"
        Me.cboMODELO.Size = New System.Drawing.Size(150, 21)
        Me.cboMODELO.TabIndex = 14
        '
        'chkBOM_PARA
        '
        Me.chkBOM_PARA.AutoSize = True
        Me.chkBOM_PARA.UseVisualStyleBackColor = True
        Me.chkBOM_PARA.Location = New System.Drawing.Point(160, 150)
        Me.chkBOM_PARA.Name = "chkBOM_PARA"
        Me.chkBOM_PARA.TabIndex = 15
        Me.chkBOM_PARA.Text = "Usar a data ""Bom Para"" dos cheques"
        '
        'mc
        '
        Me.mc.Location = New System.Drawing.Point(160, 21)
        Me.mc.Name = "mc"
        Me.mc.TabIndex = 300
        Me.mc.Visible = False
        '
        'frmREL_FLUXO_CAIXA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(470, 289)
        Me.Controls.Add(Me.mc)
        Me.Controls.Add(Me.pnlFILTROS)
        Me.Controls.Add(Me.btnIMPRIMIR)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblSUBTITULO)
        Me.Controls.Add(Me.lblTITULO)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmREL_FLUXO_CAIXA"
        Me.Text = "Relatório de Fluxo de Caixa"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFILTROS.ResumeLayout(False)
        Me.pnlFILTROS.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSUBTITULO As System.Windows.Forms.Label
    Friend WithEvents lblTITULO As System.Windows.Forms.Label
    Friend WithEvents pnlFILTROS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnIMPRIMIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents mc As System.Windows.Forms.MonthCalendar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_PERIODO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mskDATA_INI As Galnelia.ControlsNet.secMASKED
    Friend WithEvents btnDATA_INI As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents lblATE_DATA As System.Windows.Forms.Label
    Friend WithEvents mskDATA_FIM As Galnelia.ControlsNet.secMASKED
    Friend WithEvents btnDATA_FIM As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboCONTA_CORRENTE As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboMOVIMENTACAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboMODELO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents chkBOM_PARA As System.Windows.Forms.CheckBox
End Class
