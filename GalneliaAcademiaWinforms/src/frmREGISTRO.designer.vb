<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmREGISTRO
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmREGISTRO))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvGRADE = New System.Windows.Forms.DataGridView()
        Me.btnREG_ONLINE = New Galnelia.ControlsNet.secBOTAO()
        Me.btnIMPRIMIR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnEMAIL = New Galnelia.ControlsNet.secBOTAO()
        Me.btnTEXTO = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCONFIG = New Galnelia.ControlsNet.secBOTAO()
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL()
        Me.txtINFO = New Galnelia.ControlsNet.secTEXT()
        Me.btnREGISTRAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCHAVE = New Galnelia.ControlsNet.secTEXT()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNREG = New Galnelia.ControlsNet.secTEXT()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNOME = New Galnelia.ControlsNet.secTEXT()
        Me.pnlCONFIG = New Galnelia.ControlsNet.secPANEL()
        Me.optMENSALIDADE = New System.Windows.Forms.RadioButton()
        Me.chkMINI_ACESSO = New System.Windows.Forms.CheckBox()
        Me.mc = New System.Windows.Forms.MonthCalendar()
        Me.btnVALIDADE_INICIO = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.mskDATA = New Galnelia.ControlsNet.secMASKED()
        Me.optT_REGISTRO_VALIDADE = New System.Windows.Forms.RadioButton()
        Me.optT_REGISTRO_NORMAL = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnCONFIG_CANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCONFIG_OK = New Galnelia.ControlsNet.secBOTAO()
        Me.txtEQUIPS = New Galnelia.ControlsNet.secTEXT()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboPESSOAS = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.pnlREGISTRO = New Galnelia.ControlsNet.secPANEL()
        Me.pnlAGUARDE = New Galnelia.ControlsNet.secPANEL()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.lblAGUARDE = New System.Windows.Forms.Label()
        Me.chkTROCA = New System.Windows.Forms.CheckBox()
        Me.cmdFECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.cmdOK = New Galnelia.ControlsNet.secBOTAO()
        Me.txtOBSERVACOES = New Galnelia.ControlsNet.secTEXT()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtCOPIA = New Galnelia.ControlsNet.secTEXT()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtSENHA = New Galnelia.ControlsNet.secTEXT()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtEMAIL = New Galnelia.ControlsNet.secTEXT()
        Me.Label9 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecPANEL1.SuspendLayout()
        Me.pnlCONFIG.SuspendLayout()
        Me.pnlREGISTRO.SuspendLayout()
        Me.pnlAGUARDE.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 18)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Registro do sistema |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iREGISTRO
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(254, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(593, 32)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Estas empresas ainda não estão registradas para o uso do sistema, confira os seus" & _
            " dados cadastrais e providencie o registro..."
        '
        'dgvGRADE
        '
        Me.dgvGRADE.AllowUserToAddRows = False
        Me.dgvGRADE.AllowUserToDeleteRows = False
        Me.dgvGRADE.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGRADE.BackgroundColor = System.Drawing.Color.White
        Me.dgvGRADE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvGRADE.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGRADE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGRADE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGRADE.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGRADE.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvGRADE.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvGRADE.Location = New System.Drawing.Point(18, 17)
        Me.dgvGRADE.MultiSelect = False
        Me.dgvGRADE.Name = "dgvGRADE"
        Me.dgvGRADE.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGRADE.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvGRADE.RowHeadersVisible = False
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADE.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvGRADE.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvGRADE.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dgvGRADE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRADE.Size = New System.Drawing.Size(701, 107)
        Me.dgvGRADE.TabIndex = 6
        '
        'btnREG_ONLINE
        '
        Me.btnREG_ONLINE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnREG_ONLINE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnREG_ONLINE.Location = New System.Drawing.Point(12, 66)
        Me.btnREG_ONLINE.Name = "btnREG_ONLINE"
        Me.btnREG_ONLINE.Size = New System.Drawing.Size(118, 20)
        Me.btnREG_ONLINE.TabIndex = 5
        Me.btnREG_ONLINE.Text = "Registro Online"
        Me.btnREG_ONLINE.UseVisualStyleBackColor = True
        '
        'btnIMPRIMIR
        '
        Me.btnIMPRIMIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIMPRIMIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnIMPRIMIR.Location = New System.Drawing.Point(12, 92)
        Me.btnIMPRIMIR.Name = "btnIMPRIMIR"
        Me.btnIMPRIMIR.Size = New System.Drawing.Size(118, 20)
        Me.btnIMPRIMIR.TabIndex = 7
        Me.btnIMPRIMIR.Text = "Imprimir"
        Me.btnIMPRIMIR.UseVisualStyleBackColor = True
        '
        'btnEMAIL
        '
        Me.btnEMAIL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEMAIL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnEMAIL.Location = New System.Drawing.Point(12, 118)
        Me.btnEMAIL.Name = "btnEMAIL"
        Me.btnEMAIL.Size = New System.Drawing.Size(118, 20)
        Me.btnEMAIL.TabIndex = 8
        Me.btnEMAIL.Text = "Email"
        Me.btnEMAIL.UseVisualStyleBackColor = True
        '
        'btnTEXTO
        '
        Me.btnTEXTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTEXTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnTEXTO.Location = New System.Drawing.Point(12, 144)
        Me.btnTEXTO.Name = "btnTEXTO"
        Me.btnTEXTO.Size = New System.Drawing.Size(118, 20)
        Me.btnTEXTO.TabIndex = 9
        Me.btnTEXTO.Text = "Texto"
        Me.btnTEXTO.UseVisualStyleBackColor = True
        '
        'btnCONFIG
        '
        Me.btnCONFIG.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONFIG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCONFIG.Location = New System.Drawing.Point(12, 170)
        Me.btnCONFIG.Name = "btnCONFIG"
        Me.btnCONFIG.Size = New System.Drawing.Size(118, 20)
        Me.btnCONFIG.TabIndex = 1
        Me.btnCONFIG.Text = "Configurar"
        Me.btnCONFIG.UseVisualStyleBackColor = True
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.txtINFO)
        Me.SecPANEL1.Controls.Add(Me.btnREGISTRAR)
        Me.SecPANEL1.Controls.Add(Me.Label5)
        Me.SecPANEL1.Controls.Add(Me.txtCHAVE)
        Me.SecPANEL1.Controls.Add(Me.Label4)
        Me.SecPANEL1.Controls.Add(Me.txtNREG)
        Me.SecPANEL1.Controls.Add(Me.Label3)
        Me.SecPANEL1.Controls.Add(Me.txtNOME)
        Me.SecPANEL1.Controls.Add(Me.dgvGRADE)
        Me.SecPANEL1.Location = New System.Drawing.Point(136, 66)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(737, 266)
        Me.SecPANEL1.TabIndex = 0
        '
        'txtINFO
        '
        Me.txtINFO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtINFO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtINFO.Location = New System.Drawing.Point(438, 139)
        Me.txtINFO.Multiline = True
        Me.txtINFO.Name = "txtINFO"
        Me.txtINFO.ReadOnly = True
        Me.txtINFO.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtINFO.Size = New System.Drawing.Size(281, 113)
        Me.txtINFO.TabIndex = 13
        '
        'btnREGISTRAR
        '
        Me.btnREGISTRAR.Enabled = False
        Me.btnREGISTRAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnREGISTRAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnREGISTRAR.Location = New System.Drawing.Point(21, 232)
        Me.btnREGISTRAR.Name = "btnREGISTRAR"
        Me.btnREGISTRAR.Size = New System.Drawing.Size(107, 20)
        Me.btnREGISTRAR.TabIndex = 0
        Me.btnREGISTRAR.Text = "Registrar"
        Me.btnREGISTRAR.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(18, 201)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(123, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Chave de registro"
        '
        'txtCHAVE
        '
        Me.txtCHAVE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCHAVE.Location = New System.Drawing.Point(160, 193)
        Me.txtCHAVE.Name = "txtCHAVE"
        Me.txtCHAVE.Size = New System.Drawing.Size(139, 21)
        Me.txtCHAVE.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 174)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Nº de Registro"
        '
        'txtNREG
        '
        Me.txtNREG.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNREG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNREG.Location = New System.Drawing.Point(160, 166)
        Me.txtNREG.Name = "txtNREG"
        Me.txtNREG.ReadOnly = True
        Me.txtNREG.Size = New System.Drawing.Size(247, 21)
        Me.txtNREG.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 147)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Nome"
        '
        'txtNOME
        '
        Me.txtNOME.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNOME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME.Location = New System.Drawing.Point(160, 139)
        Me.txtNOME.Name = "txtNOME"
        Me.txtNOME.ReadOnly = True
        Me.txtNOME.Size = New System.Drawing.Size(247, 21)
        Me.txtNOME.TabIndex = 7
        '
        'pnlCONFIG
        '
        Me.pnlCONFIG.Controls.Add(Me.optMENSALIDADE)
        Me.pnlCONFIG.Controls.Add(Me.chkMINI_ACESSO)
        Me.pnlCONFIG.Controls.Add(Me.mc)
        Me.pnlCONFIG.Controls.Add(Me.btnVALIDADE_INICIO)
        Me.pnlCONFIG.Controls.Add(Me.Label13)
        Me.pnlCONFIG.Controls.Add(Me.mskDATA)
        Me.pnlCONFIG.Controls.Add(Me.optT_REGISTRO_VALIDADE)
        Me.pnlCONFIG.Controls.Add(Me.optT_REGISTRO_NORMAL)
        Me.pnlCONFIG.Controls.Add(Me.Label11)
        Me.pnlCONFIG.Controls.Add(Me.Label8)
        Me.pnlCONFIG.Controls.Add(Me.btnCONFIG_CANCELAR)
        Me.pnlCONFIG.Controls.Add(Me.btnCONFIG_OK)
        Me.pnlCONFIG.Controls.Add(Me.txtEQUIPS)
        Me.pnlCONFIG.Controls.Add(Me.Label7)
        Me.pnlCONFIG.Controls.Add(Me.cboPESSOAS)
        Me.pnlCONFIG.Controls.Add(Me.Label6)
        Me.pnlCONFIG.Location = New System.Drawing.Point(70, 9)
        Me.pnlCONFIG.Name = "pnlCONFIG"
        Me.pnlCONFIG.Size = New System.Drawing.Size(861, 320)
        Me.pnlCONFIG.TabIndex = 12
        Me.pnlCONFIG.Visible = False
        '
        'optMENSALIDADE
        '
        Me.optMENSALIDADE.AutoSize = True
        Me.optMENSALIDADE.Location = New System.Drawing.Point(532, 161)
        Me.optMENSALIDADE.Name = "optMENSALIDADE"
        Me.optMENSALIDADE.Size = New System.Drawing.Size(95, 17)
        Me.optMENSALIDADE.TabIndex = 127
        Me.optMENSALIDADE.Text = "Mensalidade"
        Me.optMENSALIDADE.UseVisualStyleBackColor = True
        '
        'chkMINI_ACESSO
        '
        Me.chkMINI_ACESSO.AutoSize = True
        Me.chkMINI_ACESSO.Location = New System.Drawing.Point(77, 215)
        Me.chkMINI_ACESSO.Name = "chkMINI_ACESSO"
        Me.chkMINI_ACESSO.Size = New System.Drawing.Size(182, 17)
        Me.chkMINI_ACESSO.TabIndex = 126
        Me.chkMINI_ACESSO.Text = "Habilitar Mini Academia.Net"
        Me.chkMINI_ACESSO.UseVisualStyleBackColor = True
        '
        'mc
        '
        Me.mc.Location = New System.Drawing.Point(727, 275)
        Me.mc.Name = "mc"
        Me.mc.ShowWeekNumbers = True
        Me.mc.TabIndex = 124
        Me.mc.Visible = False
        '
        'btnVALIDADE_INICIO
        '
        Me.btnVALIDADE_INICIO.BackColor = System.Drawing.Color.Transparent
        Me.btnVALIDADE_INICIO.BackgroundImage = CType(resources.GetObject("btnVALIDADE_INICIO.BackgroundImage"), System.Drawing.Image)
        Me.btnVALIDADE_INICIO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVALIDADE_INICIO.FlatAppearance.BorderSize = 0
        Me.btnVALIDADE_INICIO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnVALIDADE_INICIO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnVALIDADE_INICIO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVALIDADE_INICIO.Location = New System.Drawing.Point(612, 224)
        Me.btnVALIDADE_INICIO.Name = "btnVALIDADE_INICIO"
        Me.btnVALIDADE_INICIO.Size = New System.Drawing.Size(21, 21)
        Me.btnVALIDADE_INICIO.TabIndex = 125
        Me.btnVALIDADE_INICIO.TabStop = False
        Me.btnVALIDADE_INICIO.UseVisualStyleBackColor = False
        Me.btnVALIDADE_INICIO.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(493, 204)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(122, 13)
        Me.Label13.TabIndex = 123
        Me.Label13.Text = "Validade do registro"
        Me.Label13.Visible = False
        '
        'mskDATA
        '
        Me.mskDATA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskDATA.Location = New System.Drawing.Point(532, 225)
        Me.mskDATA.Mask = "##/##/####"
        Me.mskDATA.Name = "mskDATA"
        Me.mskDATA.Size = New System.Drawing.Size(74, 21)
        Me.mskDATA.TabIndex = 122
        Me.mskDATA.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mskDATA.ValidatingType = GetType(Date)
        Me.mskDATA.Visible = False
        '
        'optT_REGISTRO_VALIDADE
        '
        Me.optT_REGISTRO_VALIDADE.AutoSize = True
        Me.optT_REGISTRO_VALIDADE.Location = New System.Drawing.Point(532, 133)
        Me.optT_REGISTRO_VALIDADE.Name = "optT_REGISTRO_VALIDADE"
        Me.optT_REGISTRO_VALIDADE.Size = New System.Drawing.Size(303, 17)
        Me.optT_REGISTRO_VALIDADE.TabIndex = 10
        Me.optT_REGISTRO_VALIDADE.Text = "Registro válido somente até uma data específica"
        Me.optT_REGISTRO_VALIDADE.UseVisualStyleBackColor = True
        '
        'optT_REGISTRO_NORMAL
        '
        Me.optT_REGISTRO_NORMAL.AutoSize = True
        Me.optT_REGISTRO_NORMAL.Checked = True
        Me.optT_REGISTRO_NORMAL.Location = New System.Drawing.Point(532, 105)
        Me.optT_REGISTRO_NORMAL.Name = "optT_REGISTRO_NORMAL"
        Me.optT_REGISTRO_NORMAL.Size = New System.Drawing.Size(117, 17)
        Me.optT_REGISTRO_NORMAL.TabIndex = 9
        Me.optT_REGISTRO_NORMAL.TabStop = True
        Me.optT_REGISTRO_NORMAL.Text = "Registro Normal"
        Me.optT_REGISTRO_NORMAL.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(493, 78)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(97, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Tipo de registro"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(18, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(208, 18)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Configuração do registro"
        '
        'btnCONFIG_CANCELAR
        '
        Me.btnCONFIG_CANCELAR.Location = New System.Drawing.Point(223, 284)
        Me.btnCONFIG_CANCELAR.Name = "btnCONFIG_CANCELAR"
        Me.btnCONFIG_CANCELAR.Size = New System.Drawing.Size(87, 20)
        Me.btnCONFIG_CANCELAR.TabIndex = 5
        Me.btnCONFIG_CANCELAR.Text = "Cancelar"
        Me.btnCONFIG_CANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONFIG_OK
        '
        Me.btnCONFIG_OK.Location = New System.Drawing.Point(124, 284)
        Me.btnCONFIG_OK.Name = "btnCONFIG_OK"
        Me.btnCONFIG_OK.Size = New System.Drawing.Size(87, 20)
        Me.btnCONFIG_OK.TabIndex = 4
        Me.btnCONFIG_OK.Text = "Confirmar"
        Me.btnCONFIG_OK.UseVisualStyleBackColor = True
        '
        'txtEQUIPS
        '
        Me.txtEQUIPS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtEQUIPS.Location = New System.Drawing.Point(124, 174)
        Me.txtEQUIPS.MaxLength = 3
        Me.txtEQUIPS.Name = "txtEQUIPS"
        Me.txtEQUIPS.Size = New System.Drawing.Size(100, 21)
        Me.txtEQUIPS.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(74, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(336, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Quantos equipamentos serão cadastrados neste sistema?"
        '
        'cboPESSOAS
        '
        Me.cboPESSOAS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPESSOAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPESSOAS.FormattingEnabled = True
        Me.cboPESSOAS.Location = New System.Drawing.Point(124, 105)
        Me.cboPESSOAS.Name = "cboPESSOAS"
        Me.cboPESSOAS.Size = New System.Drawing.Size(299, 21)
        Me.cboPESSOAS.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(74, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(302, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Quantas pessoas serão cadastradas neste sistema?"
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.Location = New System.Drawing.Point(12, 196)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(118, 20)
        Me.btnFECHAR.TabIndex = 13
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'pnlREGISTRO
        '
        Me.pnlREGISTRO.Controls.Add(Me.pnlAGUARDE)
        Me.pnlREGISTRO.Controls.Add(Me.chkTROCA)
        Me.pnlREGISTRO.Controls.Add(Me.cmdFECHAR)
        Me.pnlREGISTRO.Controls.Add(Me.cmdOK)
        Me.pnlREGISTRO.Controls.Add(Me.txtOBSERVACOES)
        Me.pnlREGISTRO.Controls.Add(Me.Label14)
        Me.pnlREGISTRO.Controls.Add(Me.txtCOPIA)
        Me.pnlREGISTRO.Controls.Add(Me.Label15)
        Me.pnlREGISTRO.Controls.Add(Me.txtSENHA)
        Me.pnlREGISTRO.Controls.Add(Me.Label10)
        Me.pnlREGISTRO.Controls.Add(Me.Label12)
        Me.pnlREGISTRO.Controls.Add(Me.txtEMAIL)
        Me.pnlREGISTRO.Controls.Add(Me.Label9)
        Me.pnlREGISTRO.Location = New System.Drawing.Point(879, 12)
        Me.pnlREGISTRO.Name = "pnlREGISTRO"
        Me.pnlREGISTRO.Size = New System.Drawing.Size(395, 260)
        Me.pnlREGISTRO.TabIndex = 14
        Me.pnlREGISTRO.Visible = False
        '
        'pnlAGUARDE
        '
        Me.pnlAGUARDE.Controls.Add(Me.ProgressBar1)
        Me.pnlAGUARDE.Controls.Add(Me.btnCANCELAR)
        Me.pnlAGUARDE.Controls.Add(Me.lblAGUARDE)
        Me.pnlAGUARDE.Location = New System.Drawing.Point(113, 79)
        Me.pnlAGUARDE.Name = "pnlAGUARDE"
        Me.pnlAGUARDE.Size = New System.Drawing.Size(268, 130)
        Me.pnlAGUARDE.TabIndex = 129
        Me.pnlAGUARDE.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 70)
        Me.ProgressBar1.MarqueeAnimationSpeed = 50
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(252, 20)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 128
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCANCELAR.Location = New System.Drawing.Point(81, 96)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(107, 20)
        Me.btnCANCELAR.TabIndex = 127
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'lblAGUARDE
        '
        Me.lblAGUARDE.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAGUARDE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblAGUARDE.Location = New System.Drawing.Point(3, 29)
        Me.lblAGUARDE.Name = "lblAGUARDE"
        Me.lblAGUARDE.Size = New System.Drawing.Size(262, 18)
        Me.lblAGUARDE.TabIndex = 125
        Me.lblAGUARDE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkTROCA
        '
        Me.chkTROCA.AutoSize = True
        Me.chkTROCA.Location = New System.Drawing.Point(136, 192)
        Me.chkTROCA.Name = "chkTROCA"
        Me.chkTROCA.Size = New System.Drawing.Size(185, 17)
        Me.chkTROCA.TabIndex = 128
        Me.chkTROCA.Text = "Troca (sujeito a aprovação)"
        Me.chkTROCA.UseVisualStyleBackColor = True
        '
        'cmdFECHAR
        '
        Me.cmdFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmdFECHAR.Location = New System.Drawing.Point(175, 221)
        Me.cmdFECHAR.Name = "cmdFECHAR"
        Me.cmdFECHAR.Size = New System.Drawing.Size(107, 20)
        Me.cmdFECHAR.TabIndex = 127
        Me.cmdFECHAR.Text = "Fechar"
        Me.cmdFECHAR.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmdOK.Location = New System.Drawing.Point(17, 221)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(149, 20)
        Me.cmdOK.TabIndex = 126
        Me.cmdOK.Text = "Registrar automático"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'txtOBSERVACOES
        '
        Me.txtOBSERVACOES.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOBSERVACOES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtOBSERVACOES.Location = New System.Drawing.Point(136, 123)
        Me.txtOBSERVACOES.MaxLength = 100
        Me.txtOBSERVACOES.Multiline = True
        Me.txtOBSERVACOES.Name = "txtOBSERVACOES"
        Me.txtOBSERVACOES.Size = New System.Drawing.Size(245, 63)
        Me.txtOBSERVACOES.TabIndex = 123
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(14, 131)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(81, 13)
        Me.Label14.TabIndex = 125
        Me.Label14.Text = "Observações"
        '
        'txtCOPIA
        '
        Me.txtCOPIA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCOPIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCOPIA.Location = New System.Drawing.Point(136, 96)
        Me.txtCOPIA.MaxLength = 0
        Me.txtCOPIA.Name = "txtCOPIA"
        Me.txtCOPIA.Size = New System.Drawing.Size(245, 21)
        Me.txtCOPIA.TabIndex = 122
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(14, 104)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(68, 13)
        Me.Label15.TabIndex = 124
        Me.Label15.Text = "Com cópia"
        '
        'txtSENHA
        '
        Me.txtSENHA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSENHA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSENHA.Location = New System.Drawing.Point(136, 66)
        Me.txtSENHA.MaxLength = 0
        Me.txtSENHA.Name = "txtSENHA"
        Me.txtSENHA.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSENHA.Size = New System.Drawing.Size(146, 21)
        Me.txtSENHA.TabIndex = 119
        Me.txtSENHA.UseSystemPasswordChar = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(14, 74)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 13)
        Me.Label10.TabIndex = 121
        Me.Label10.Text = "Senha"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(14, 47)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 13)
        Me.Label12.TabIndex = 120
        Me.Label12.Text = "Email"
        '
        'txtEMAIL
        '
        Me.txtEMAIL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEMAIL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtEMAIL.Location = New System.Drawing.Point(136, 39)
        Me.txtEMAIL.MaxLength = 0
        Me.txtEMAIL.Name = "txtEMAIL"
        Me.txtEMAIL.Size = New System.Drawing.Size(245, 21)
        Me.txtEMAIL.TabIndex = 118
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(7, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(133, 18)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Registro Online"
        '
        'frmREGISTRO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(885, 344)
        Me.Controls.Add(Me.pnlREGISTRO)
        Me.Controls.Add(Me.pnlCONFIG)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Controls.Add(Me.btnCONFIG)
        Me.Controls.Add(Me.btnTEXTO)
        Me.Controls.Add(Me.btnEMAIL)
        Me.Controls.Add(Me.btnREG_ONLINE)
        Me.Controls.Add(Me.btnIMPRIMIR)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmREGISTRO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro do sistema"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        Me.pnlCONFIG.ResumeLayout(False)
        Me.pnlCONFIG.PerformLayout()
        Me.pnlREGISTRO.ResumeLayout(False)
        Me.pnlREGISTRO.PerformLayout()
        Me.pnlAGUARDE.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvGRADE As System.Windows.Forms.DataGridView
    Friend WithEvents btnREG_ONLINE As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnIMPRIMIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnEMAIL As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnTEXTO As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONFIG As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnREGISTRAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCHAVE As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNREG As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNOME As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtINFO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents pnlCONFIG As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnCONFIG_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents txtEQUIPS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboPESSOAS As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnCONFIG_CANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlREGISTRO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdOK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents txtOBSERVACOES As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtCOPIA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtSENHA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEMAIL As Galnelia.ControlsNet.secTEXT
    Friend WithEvents cmdFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents chkTROCA As System.Windows.Forms.CheckBox
    Friend WithEvents pnlAGUARDE As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents lblAGUARDE As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents optT_REGISTRO_VALIDADE As System.Windows.Forms.RadioButton
    Friend WithEvents optT_REGISTRO_NORMAL As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnVALIDADE_INICIO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents mskDATA As Galnelia.ControlsNet.secMASKED
    Friend WithEvents mc As System.Windows.Forms.MonthCalendar
    Friend WithEvents chkMINI_ACESSO As System.Windows.Forms.CheckBox
    Friend WithEvents optMENSALIDADE As System.Windows.Forms.RadioButton
End Class
