<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCAMERAS_DADOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCAMERAS_DADOS))
        Me.lblSTATUS = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL()
        Me.lblFABRICANTE = New System.Windows.Forms.Label()
        Me.cboFABRICANTE = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.lnkSERVIDOR_DVR = New System.Windows.Forms.LinkLabel()
        Me.txtNUMERO = New Galnelia.ControlsNet.secTEXT()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDESCRICAO = New Galnelia.ControlsNet.secTEXT()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlSERVIDOR_DVR = New Galnelia.ControlsNet.secPANEL()
        Me.lnkTESTAR_CONN = New System.Windows.Forms.LinkLabel()
        Me.txtPORTA = New Galnelia.ControlsNet.secTEXT()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtIP = New Galnelia.ControlsNet.secTEXT()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.btnDVR_FECHAR = New Galnelia.ControlsNet.secBOTAO()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlSERVIDOR_DVR.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.Location = New System.Drawing.Point(150, 31)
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
        Me.Label1.Size = New System.Drawing.Size(94, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Câmeras |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iCAMERA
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
        Me.btnCANCELAR.Location = New System.Drawing.Point(102, 240)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 2
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(12, 240)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 0
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lblFABRICANTE)
        Me.Panel1.Controls.Add(Me.cboFABRICANTE)
        Me.Panel1.Controls.Add(Me.lnkSERVIDOR_DVR)
        Me.Panel1.Controls.Add(Me.txtNUMERO)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtDESCRICAO)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(696, 170)
        Me.Panel1.TabIndex = 0
        '
        'lblFABRICANTE
        '
        Me.lblFABRICANTE.AutoSize = True
        Me.lblFABRICANTE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFABRICANTE.Location = New System.Drawing.Point(13, 116)
        Me.lblFABRICANTE.Name = "lblFABRICANTE"
        Me.lblFABRICANTE.Size = New System.Drawing.Size(111, 13)
        Me.lblFABRICANTE.TabIndex = 117
        Me.lblFABRICANTE.Text = "Sistema DVR/NVR"
        '
        'cboFABRICANTE
        '
        Me.cboFABRICANTE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFABRICANTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFABRICANTE.FormattingEnabled = True
        Me.cboFABRICANTE.Location = New System.Drawing.Point(141, 108)
        Me.cboFABRICANTE.Name = "cboFABRICANTE"
        Me.cboFABRICANTE.Size = New System.Drawing.Size(295, 21)
        Me.cboFABRICANTE.TabIndex = 2
        '
        'lnkSERVIDOR_DVR
        '
        Me.lnkSERVIDOR_DVR.AutoSize = True
        Me.lnkSERVIDOR_DVR.Location = New System.Drawing.Point(138, 138)
        Me.lnkSERVIDOR_DVR.Name = "lnkSERVIDOR_DVR"
        Me.lnkSERVIDOR_DVR.Size = New System.Drawing.Size(89, 13)
        Me.lnkSERVIDOR_DVR.TabIndex = 116
        Me.lnkSERVIDOR_DVR.TabStop = True
        Me.lnkSERVIDOR_DVR.Text = "Configurações"
        '
        'txtNUMERO
        '
        Me.txtNUMERO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNUMERO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNUMERO.Location = New System.Drawing.Point(141, 81)
        Me.txtNUMERO.MaxLength = 3
        Me.txtNUMERO.Name = "txtNUMERO"
        Me.txtNUMERO.Size = New System.Drawing.Size(93, 21)
        Me.txtNUMERO.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Nº da câmera"
        '
        'txtDESCRICAO
        '
        Me.txtDESCRICAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDESCRICAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDESCRICAO.Location = New System.Drawing.Point(141, 54)
        Me.txtDESCRICAO.MaxLength = 50
        Me.txtDESCRICAO.Name = "txtDESCRICAO"
        Me.txtDESCRICAO.Size = New System.Drawing.Size(295, 21)
        Me.txtDESCRICAO.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Descrição"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Dados de Identificação"
        '
        'pnlSERVIDOR_DVR
        '
        Me.pnlSERVIDOR_DVR.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlSERVIDOR_DVR.Controls.Add(Me.lnkTESTAR_CONN)
        Me.pnlSERVIDOR_DVR.Controls.Add(Me.txtPORTA)
        Me.pnlSERVIDOR_DVR.Controls.Add(Me.Label6)
        Me.pnlSERVIDOR_DVR.Controls.Add(Me.Label5)
        Me.pnlSERVIDOR_DVR.Controls.Add(Me.txtIP)
        Me.pnlSERVIDOR_DVR.Controls.Add(Me.Label55)
        Me.pnlSERVIDOR_DVR.Controls.Add(Me.btnDVR_FECHAR)
        Me.pnlSERVIDOR_DVR.Location = New System.Drawing.Point(341, 206)
        Me.pnlSERVIDOR_DVR.Name = "pnlSERVIDOR_DVR"
        Me.pnlSERVIDOR_DVR.Size = New System.Drawing.Size(309, 167)
        Me.pnlSERVIDOR_DVR.TabIndex = 153
        Me.pnlSERVIDOR_DVR.Visible = False
        '
        'lnkTESTAR_CONN
        '
        Me.lnkTESTAR_CONN.AutoSize = True
        Me.lnkTESTAR_CONN.Location = New System.Drawing.Point(137, 102)
        Me.lnkTESTAR_CONN.Name = "lnkTESTAR_CONN"
        Me.lnkTESTAR_CONN.Size = New System.Drawing.Size(95, 13)
        Me.lnkTESTAR_CONN.TabIndex = 115
        Me.lnkTESTAR_CONN.TabStop = True
        Me.lnkTESTAR_CONN.Text = "Testar conexão"
        '
        'txtPORTA
        '
        Me.txtPORTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPORTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPORTA.Location = New System.Drawing.Point(140, 69)
        Me.txtPORTA.MaxLength = 5
        Me.txtPORTA.Name = "txtPORTA"
        Me.txtPORTA.Size = New System.Drawing.Size(75, 21)
        Me.txtPORTA.TabIndex = 114
        Me.txtPORTA.Text = "4199"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 113
        Me.Label6.Text = "Porta"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 13)
        Me.Label5.TabIndex = 112
        Me.Label5.Text = "IP / Nome na rede"
        '
        'txtIP
        '
        Me.txtIP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtIP.Location = New System.Drawing.Point(140, 42)
        Me.txtIP.MaxLength = 100
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(142, 21)
        Me.txtIP.TabIndex = 111
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(12, 13)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(92, 13)
        Me.Label55.TabIndex = 27
        Me.Label55.Text = "Servidor DVR"
        '
        'btnDVR_FECHAR
        '
        Me.btnDVR_FECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDVR_FECHAR.Location = New System.Drawing.Point(207, 131)
        Me.btnDVR_FECHAR.Name = "btnDVR_FECHAR"
        Me.btnDVR_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnDVR_FECHAR.TabIndex = 2
        Me.btnDVR_FECHAR.Text = "Fechar"
        Me.btnDVR_FECHAR.UseVisualStyleBackColor = True
        '
        'frmCAMERAS_DADOS
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(720, 274)
        Me.Controls.Add(Me.pnlSERVIDOR_DVR)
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
        Me.Name = "frmCAMERAS_DADOS"
        Me.Text = "Cadastro de"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlSERVIDOR_DVR.ResumeLayout(False)
        Me.pnlSERVIDOR_DVR.PerformLayout()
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
    Friend WithEvents Panel1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents txtDESCRICAO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtNUMERO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlSERVIDOR_DVR As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents btnDVR_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents lnkTESTAR_CONN As System.Windows.Forms.LinkLabel
    Friend WithEvents txtPORTA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtIP As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lnkSERVIDOR_DVR As System.Windows.Forms.LinkLabel
    Friend WithEvents cboFABRICANTE As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblFABRICANTE As System.Windows.Forms.Label
End Class
