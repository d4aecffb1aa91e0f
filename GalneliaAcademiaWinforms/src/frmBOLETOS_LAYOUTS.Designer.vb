<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBOLETOS_LAYOUTS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBOLETOS_LAYOUTS))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstLAYOUTS = New System.Windows.Forms.ListBox
        Me.btnNOVO = New Galnelia.ControlsNet.secBOTAO
        Me.btnRENOMEAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnEXCLUIR_LAYOUT = New Galnelia.ControlsNet.secBOTAO
        Me.btnIMPORTAR = New Galnelia.ControlsNet.secBOTAO
        Me.chkMAIUSCULO = New System.Windows.Forms.CheckBox
        Me.dgvGRADE = New System.Windows.Forms.DataGridView
        Me.pnlCOMANDO = New Galnelia.ControlsNet.secPANEL
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboSECAO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboCAMPO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtVALOR = New Galnelia.ControlsNet.secTEXT
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtORDEM = New Galnelia.ControlsNet.secTEXT
        Me.btnINCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.btnSALVAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnEXCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.Label7 = New System.Windows.Forms.Label
        Me.rtbEXEMPLO = New System.Windows.Forms.RichTextBox
        Me.pnlNOME = New Galnelia.ControlsNet.secPANEL
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtNOME = New Galnelia.ControlsNet.secTEXT
        Me.btnNOME_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnNOME_CANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCOMANDO.SuspendLayout()
        Me.pnlNOME.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iLAYOUTS
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Layouts de Exportação de Boletos"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Layouts"
        '
        'lstLAYOUTS
        '
        Me.lstLAYOUTS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLAYOUTS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstLAYOUTS.Location = New System.Drawing.Point(12, 75)
        Me.lstLAYOUTS.Name = "lstLAYOUTS"
        Me.lstLAYOUTS.Size = New System.Drawing.Size(180, 210)
        Me.lstLAYOUTS.TabIndex = 3
        '
        'btnNOVO
        '
        Me.btnNOVO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNOVO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnNOVO.Location = New System.Drawing.Point(12, 291)
        Me.btnNOVO.Name = "btnNOVO"
        Me.btnNOVO.Size = New System.Drawing.Size(87, 20)
        Me.btnNOVO.TabIndex = 4
        Me.btnNOVO.Text = "Novo"
        Me.btnNOVO.UseVisualStyleBackColor = True
        '
        'btnRENOMEAR
        '
        Me.btnRENOMEAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRENOMEAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnRENOMEAR.Location = New System.Drawing.Point(105, 291)
        Me.btnRENOMEAR.Name = "btnRENOMEAR"
        Me.btnRENOMEAR.Size = New System.Drawing.Size(87, 20)
        Me.btnRENOMEAR.TabIndex = 5
        Me.btnRENOMEAR.Text = "Renomear"
        Me.btnRENOMEAR.UseVisualStyleBackColor = True
        '
        'btnEXCLUIR_LAYOUT
        '
        Me.btnEXCLUIR_LAYOUT.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEXCLUIR_LAYOUT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnEXCLUIR_LAYOUT.Location = New System.Drawing.Point(12, 317)
        Me.btnEXCLUIR_LAYOUT.Name = "btnEXCLUIR_LAYOUT"
        Me.btnEXCLUIR_LAYOUT.Size = New System.Drawing.Size(87, 20)
        Me.btnEXCLUIR_LAYOUT.TabIndex = 6
        Me.btnEXCLUIR_LAYOUT.Text = "Excluir"
        Me.btnEXCLUIR_LAYOUT.UseVisualStyleBackColor = True
        '
        'btnIMPORTAR
        '
        Me.btnIMPORTAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIMPORTAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnIMPORTAR.Location = New System.Drawing.Point(105, 317)
        Me.btnIMPORTAR.Name = "btnIMPORTAR"
        Me.btnIMPORTAR.Size = New System.Drawing.Size(87, 20)
        Me.btnIMPORTAR.TabIndex = 7
        Me.btnIMPORTAR.Text = "Importar"
        Me.btnIMPORTAR.UseVisualStyleBackColor = True
        '
        'chkMAIUSCULO
        '
        Me.chkMAIUSCULO.AutoSize = True
        Me.chkMAIUSCULO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMAIUSCULO.Location = New System.Drawing.Point(12, 345)
        Me.chkMAIUSCULO.Name = "chkMAIUSCULO"
        Me.chkMAIUSCULO.TabIndex = 8
        Me.chkMAIUSCULO.Text = "Textos em maiúsculo"
        '
        'dgvGRADE
        '
        Me.dgvGRADE.AllowUserToAddRows = False
        Me.dgvGRADE.AllowUserToDeleteRows = False
        Me.dgvGRADE.BackgroundColor = System.Drawing.Color.White
        Me.dgvGRADE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGRADE.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvGRADE.ColumnHeadersDefaultCellStyle.BackColor = System.Drawing.Color.Navy
        Me.dgvGRADE.ColumnHeadersDefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.dgvGRADE.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvGRADE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGRADE.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvGRADE.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADE.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvGRADE.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADE.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvGRADE.ReadOnly = True
        Me.dgvGRADE.RowHeadersVisible = False
        Me.dgvGRADE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRADE.Location = New System.Drawing.Point(200, 75)
        Me.dgvGRADE.Name = "dgvGRADE"
        Me.dgvGRADE.Size = New System.Drawing.Size(578, 150)
        Me.dgvGRADE.TabIndex = 9
        '
        'pnlCOMANDO
        '
        Me.pnlCOMANDO.Controls.Add(Me.Label3)
        Me.pnlCOMANDO.Controls.Add(Me.cboSECAO)
        Me.pnlCOMANDO.Controls.Add(Me.Label4)
        Me.pnlCOMANDO.Controls.Add(Me.cboCAMPO)
        Me.pnlCOMANDO.Controls.Add(Me.Label5)
        Me.pnlCOMANDO.Controls.Add(Me.txtVALOR)
        Me.pnlCOMANDO.Controls.Add(Me.Label6)
        Me.pnlCOMANDO.Controls.Add(Me.txtORDEM)
        Me.pnlCOMANDO.Controls.Add(Me.btnINCLUIR)
        Me.pnlCOMANDO.Controls.Add(Me.btnSALVAR)
        Me.pnlCOMANDO.Controls.Add(Me.btnEXCLUIR)
        Me.pnlCOMANDO.BackColor = System.Drawing.Color.White
        Me.pnlCOMANDO.Location = New System.Drawing.Point(200, 231)
        Me.pnlCOMANDO.Name = "pnlCOMANDO"
        Me.pnlCOMANDO.Size = New System.Drawing.Size(578, 84)
        Me.pnlCOMANDO.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Seção"
        '
        'cboSECAO
        '
        Me.cboSECAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSECAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSECAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSECAO.FormattingEnabled = True
        Me.cboSECAO.Location = New System.Drawing.Point(8, 25)
        Me.cboSECAO.Name = "cboSECAO"
        Me.cboSECAO.Size = New System.Drawing.Size(110, 21)
        Me.cboSECAO.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(126, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Campo"
        '
        'cboCAMPO
        '
        Me.cboCAMPO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCAMPO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCAMPO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCAMPO.FormattingEnabled = True
        Me.cboCAMPO.Location = New System.Drawing.Point(126, 25)
        Me.cboCAMPO.Name = "cboCAMPO"
        Me.cboCAMPO.Size = New System.Drawing.Size(250, 21)
        Me.cboCAMPO.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(384, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Valor"
        '
        'txtVALOR
        '
        Me.txtVALOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVALOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtVALOR.Location = New System.Drawing.Point(384, 25)
        Me.txtVALOR.Name = "txtVALOR"
        Me.txtVALOR.Size = New System.Drawing.Size(120, 20)
        Me.txtVALOR.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(512, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Ordem"
        '
        'txtORDEM
        '
        Me.txtORDEM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtORDEM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtORDEM.Location = New System.Drawing.Point(512, 25)
        Me.txtORDEM.Name = "txtORDEM"
        Me.txtORDEM.Size = New System.Drawing.Size(55, 20)
        Me.txtORDEM.TabIndex = 18
        '
        'btnINCLUIR
        '
        Me.btnINCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINCLUIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnINCLUIR.Location = New System.Drawing.Point(8, 56)
        Me.btnINCLUIR.Name = "btnINCLUIR"
        Me.btnINCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnINCLUIR.TabIndex = 19
        Me.btnINCLUIR.Text = "Incluir"
        Me.btnINCLUIR.UseVisualStyleBackColor = True
        '
        'btnSALVAR
        '
        Me.btnSALVAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSALVAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnSALVAR.Location = New System.Drawing.Point(98, 56)
        Me.btnSALVAR.Name = "btnSALVAR"
        Me.btnSALVAR.Size = New System.Drawing.Size(84, 20)
        Me.btnSALVAR.TabIndex = 20
        Me.btnSALVAR.Text = "Salvar"
        Me.btnSALVAR.UseVisualStyleBackColor = True
        '
        'btnEXCLUIR
        '
        Me.btnEXCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEXCLUIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnEXCLUIR.Location = New System.Drawing.Point(188, 56)
        Me.btnEXCLUIR.Name = "btnEXCLUIR"
        Me.btnEXCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnEXCLUIR.TabIndex = 21
        Me.btnEXCLUIR.Text = "Excluir"
        Me.btnEXCLUIR.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(200, 321)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Exemplo"
        '
        'rtbEXEMPLO
        '
        Me.rtbEXEMPLO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbEXEMPLO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.rtbEXEMPLO.ReadOnly = True
        Me.rtbEXEMPLO.WordWrap = False
        Me.rtbEXEMPLO.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbEXEMPLO.Location = New System.Drawing.Point(200, 339)
        Me.rtbEXEMPLO.Name = "rtbEXEMPLO"
        Me.rtbEXEMPLO.Size = New System.Drawing.Size(578, 75)
        Me.rtbEXEMPLO.TabIndex = 23
        '
        'pnlNOME
        '
        Me.pnlNOME.Controls.Add(Me.Label8)
        Me.pnlNOME.Controls.Add(Me.txtNOME)
        Me.pnlNOME.Controls.Add(Me.btnNOME_OK)
        Me.pnlNOME.Controls.Add(Me.btnNOME_CANCELAR)
        Me.pnlNOME.BackColor = System.Drawing.Color.White
        Me.pnlNOME.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNOME.Visible = False
        Me.pnlNOME.Location = New System.Drawing.Point(200, 120)
        Me.pnlNOME.Name = "pnlNOME"
        Me.pnlNOME.Size = New System.Drawing.Size(360, 90)
        Me.pnlNOME.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Nome do layout"
        '
        'txtNOME
        '
        Me.txtNOME.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNOME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME.Location = New System.Drawing.Point(8, 28)
        Me.txtNOME.Name = "txtNOME"
        Me.txtNOME.Size = New System.Drawing.Size(340, 20)
        Me.txtNOME.TabIndex = 26
        '
        'btnNOME_OK
        '
        Me.btnNOME_OK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNOME_OK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnNOME_OK.Location = New System.Drawing.Point(8, 58)
        Me.btnNOME_OK.Name = "btnNOME_OK"
        Me.btnNOME_OK.Size = New System.Drawing.Size(84, 20)
        Me.btnNOME_OK.TabIndex = 27
        Me.btnNOME_OK.Text = "OK"
        Me.btnNOME_OK.UseVisualStyleBackColor = True
        '
        'btnNOME_CANCELAR
        '
        Me.btnNOME_CANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNOME_CANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnNOME_CANCELAR.Location = New System.Drawing.Point(98, 58)
        Me.btnNOME_CANCELAR.Name = "btnNOME_CANCELAR"
        Me.btnNOME_CANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnNOME_CANCELAR.TabIndex = 28
        Me.btnNOME_CANCELAR.Text = "Cancelar"
        Me.btnNOME_CANCELAR.UseVisualStyleBackColor = True
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnFECHAR.Location = New System.Drawing.Point(12, 420)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(84, 20)
        Me.btnFECHAR.TabIndex = 29
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'frmBOLETOS_LAYOUTS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(790, 450)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Controls.Add(Me.pnlNOME)
        Me.Controls.Add(Me.rtbEXEMPLO)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.pnlCOMANDO)
        Me.Controls.Add(Me.dgvGRADE)
        Me.Controls.Add(Me.chkMAIUSCULO)
        Me.Controls.Add(Me.btnIMPORTAR)
        Me.Controls.Add(Me.btnEXCLUIR_LAYOUT)
        Me.Controls.Add(Me.btnRENOMEAR)
        Me.Controls.Add(Me.btnNOVO)
        Me.Controls.Add(Me.lstLAYOUTS)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBOLETOS_LAYOUTS"
        Me.Text = "Layouts de Exportação"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCOMANDO.ResumeLayout(False)
        Me.pnlCOMANDO.PerformLayout()
        Me.pnlNOME.ResumeLayout(False)
        Me.pnlNOME.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstLAYOUTS As System.Windows.Forms.ListBox
    Friend WithEvents btnNOVO As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnRENOMEAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnEXCLUIR_LAYOUT As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnIMPORTAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents chkMAIUSCULO As System.Windows.Forms.CheckBox
    Friend WithEvents dgvGRADE As System.Windows.Forms.DataGridView
    Friend WithEvents pnlCOMANDO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboSECAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboCAMPO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtVALOR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtORDEM As Galnelia.ControlsNet.secTEXT
    Friend WithEvents btnINCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnSALVAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnEXCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents rtbEXEMPLO As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlNOME As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNOME As Galnelia.ControlsNet.secTEXT
    Friend WithEvents btnNOME_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnNOME_CANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
End Class
