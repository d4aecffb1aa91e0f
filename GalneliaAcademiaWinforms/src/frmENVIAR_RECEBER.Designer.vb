<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmENVIAR_RECEBER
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmENVIAR_RECEBER))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvGRADE = New System.Windows.Forms.DataGridView()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnCOMUNICAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnDESCONECTAR = New Galnelia.ControlsNet.secBOTAO()
        Me.pnlCOMU = New Galnelia.ControlsNet.secPANEL()
        Me.chkIGNORAR_BLOQUEADOS = New System.Windows.Forms.CheckBox()
        Me.chkSOMENTE_DIGITAIS = New System.Windows.Forms.CheckBox()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.prbPROC = New System.Windows.Forms.ProgressBar()
        Me.pnlDETALHES = New Galnelia.ControlsNet.secPANEL()
        Me.rtbCOMU = New System.Windows.Forms.RichTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnINICIAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCOMU_CANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.chkBATIDAS = New System.Windows.Forms.CheckBox()
        Me.chkPESSOAS = New System.Windows.Forms.CheckBox()
        Me.chkDATAHORA = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCOMU.SuspendLayout()
        Me.pnlDETALHES.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(215, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(293, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Selecione os equipamentos que deseja comunicar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Enviar e Receber |"
        '
        'dgvGRADE
        '
        Me.dgvGRADE.AllowUserToAddRows = False
        Me.dgvGRADE.AllowUserToDeleteRows = False
        Me.dgvGRADE.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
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
        Me.dgvGRADE.Location = New System.Drawing.Point(12, 50)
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
        Me.dgvGRADE.Size = New System.Drawing.Size(622, 350)
        Me.dgvGRADE.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iENVREC
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'btnCOMUNICAR
        '
        Me.btnCOMUNICAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCOMUNICAR.Location = New System.Drawing.Point(544, 406)
        Me.btnCOMUNICAR.Name = "btnCOMUNICAR"
        Me.btnCOMUNICAR.Size = New System.Drawing.Size(90, 20)
        Me.btnCOMUNICAR.TabIndex = 3
        Me.btnCOMUNICAR.Text = "Comunicar"
        Me.btnCOMUNICAR.UseVisualStyleBackColor = True
        '
        'btnDESCONECTAR
        '
        Me.btnDESCONECTAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDESCONECTAR.Location = New System.Drawing.Point(448, 406)
        Me.btnDESCONECTAR.Name = "btnDESCONECTAR"
        Me.btnDESCONECTAR.Size = New System.Drawing.Size(90, 20)
        Me.btnDESCONECTAR.TabIndex = 4
        Me.btnDESCONECTAR.Text = "Desconectar"
        Me.btnDESCONECTAR.UseVisualStyleBackColor = True
        Me.btnDESCONECTAR.Visible = False
        '
        'pnlCOMU
        '
        Me.pnlCOMU.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCOMU.Controls.Add(Me.chkIGNORAR_BLOQUEADOS)
        Me.pnlCOMU.Controls.Add(Me.chkSOMENTE_DIGITAIS)
        Me.pnlCOMU.Controls.Add(Me.btnCANCELAR)
        Me.pnlCOMU.Controls.Add(Me.prbPROC)
        Me.pnlCOMU.Controls.Add(Me.pnlDETALHES)
        Me.pnlCOMU.Controls.Add(Me.Label4)
        Me.pnlCOMU.Controls.Add(Me.btnINICIAR)
        Me.pnlCOMU.Controls.Add(Me.btnCOMU_CANCELAR)
        Me.pnlCOMU.Controls.Add(Me.chkBATIDAS)
        Me.pnlCOMU.Controls.Add(Me.chkPESSOAS)
        Me.pnlCOMU.Controls.Add(Me.chkDATAHORA)
        Me.pnlCOMU.Controls.Add(Me.Label3)
        Me.pnlCOMU.Location = New System.Drawing.Point(100, 31)
        Me.pnlCOMU.Name = "pnlCOMU"
        Me.pnlCOMU.Size = New System.Drawing.Size(456, 352)
        Me.pnlCOMU.TabIndex = 79
        Me.pnlCOMU.Visible = False
        '
        'chkIGNORAR_BLOQUEADOS
        '
        Me.chkIGNORAR_BLOQUEADOS.AutoSize = True
        Me.chkIGNORAR_BLOQUEADOS.Location = New System.Drawing.Point(63, 84)
        Me.chkIGNORAR_BLOQUEADOS.Name = "chkIGNORAR_BLOQUEADOS"
        Me.chkIGNORAR_BLOQUEADOS.Size = New System.Drawing.Size(271, 17)
        Me.chkIGNORAR_BLOQUEADOS.TabIndex = 17
        Me.chkIGNORAR_BLOQUEADOS.Text = "Não enviar pessoas com estado bloqueado"
        Me.chkIGNORAR_BLOQUEADOS.UseVisualStyleBackColor = True
        '
        'chkSOMENTE_DIGITAIS
        '
        Me.chkSOMENTE_DIGITAIS.AutoSize = True
        Me.chkSOMENTE_DIGITAIS.Location = New System.Drawing.Point(63, 107)
        Me.chkSOMENTE_DIGITAIS.Name = "chkSOMENTE_DIGITAIS"
        Me.chkSOMENTE_DIGITAIS.Size = New System.Drawing.Size(276, 17)
        Me.chkSOMENTE_DIGITAIS.TabIndex = 16
        Me.chkSOMENTE_DIGITAIS.Text = "Somente ""Não verificar biometria"" marcado"
        Me.chkSOMENTE_DIGITAIS.UseVisualStyleBackColor = True
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Enabled = False
        Me.btnCANCELAR.Location = New System.Drawing.Point(84, 166)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 15
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        Me.btnCANCELAR.Visible = False
        '
        'prbPROC
        '
        Me.prbPROC.Location = New System.Drawing.Point(15, 322)
        Me.prbPROC.MarqueeAnimationSpeed = 50
        Me.prbPROC.Name = "prbPROC"
        Me.prbPROC.Size = New System.Drawing.Size(423, 16)
        Me.prbPROC.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.prbPROC.TabIndex = 14
        Me.prbPROC.Visible = False
        '
        'pnlDETALHES
        '
        Me.pnlDETALHES.Controls.Add(Me.rtbCOMU)
        Me.pnlDETALHES.Location = New System.Drawing.Point(15, 209)
        Me.pnlDETALHES.Name = "pnlDETALHES"
        Me.pnlDETALHES.Size = New System.Drawing.Size(423, 127)
        Me.pnlDETALHES.TabIndex = 9
        '
        'rtbCOMU
        '
        Me.rtbCOMU.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbCOMU.BackColor = System.Drawing.SystemColors.Window
        Me.rtbCOMU.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbCOMU.Location = New System.Drawing.Point(1, 1)
        Me.rtbCOMU.Name = "rtbCOMU"
        Me.rtbCOMU.ReadOnly = True
        Me.rtbCOMU.Size = New System.Drawing.Size(421, 125)
        Me.rtbCOMU.TabIndex = 8
        Me.rtbCOMU.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 195)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(153, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Detalhes da comunicação"
        '
        'btnINICIAR
        '
        Me.btnINICIAR.Location = New System.Drawing.Point(264, 166)
        Me.btnINICIAR.Name = "btnINICIAR"
        Me.btnINICIAR.Size = New System.Drawing.Size(84, 20)
        Me.btnINICIAR.TabIndex = 6
        Me.btnINICIAR.Text = "Iniciar"
        Me.btnINICIAR.UseVisualStyleBackColor = True
        '
        'btnCOMU_CANCELAR
        '
        Me.btnCOMU_CANCELAR.Location = New System.Drawing.Point(354, 166)
        Me.btnCOMU_CANCELAR.Name = "btnCOMU_CANCELAR"
        Me.btnCOMU_CANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCOMU_CANCELAR.TabIndex = 5
        Me.btnCOMU_CANCELAR.Text = "Fechar"
        Me.btnCOMU_CANCELAR.UseVisualStyleBackColor = True
        '
        'chkBATIDAS
        '
        Me.chkBATIDAS.AutoSize = True
        Me.chkBATIDAS.Location = New System.Drawing.Point(25, 130)
        Me.chkBATIDAS.Name = "chkBATIDAS"
        Me.chkBATIDAS.Size = New System.Drawing.Size(194, 17)
        Me.chkBATIDAS.TabIndex = 4
        Me.chkBATIDAS.Text = "Receber registros de acessos"
        Me.chkBATIDAS.UseVisualStyleBackColor = True
        '
        'chkPESSOAS
        '
        Me.chkPESSOAS.AutoSize = True
        Me.chkPESSOAS.Location = New System.Drawing.Point(25, 61)
        Me.chkPESSOAS.Name = "chkPESSOAS"
        Me.chkPESSOAS.Size = New System.Drawing.Size(157, 17)
        Me.chkPESSOAS.TabIndex = 2
        Me.chkPESSOAS.Text = "Enviar lista de pessoas"
        Me.chkPESSOAS.UseVisualStyleBackColor = True
        '
        'chkDATAHORA
        '
        Me.chkDATAHORA.AutoSize = True
        Me.chkDATAHORA.Location = New System.Drawing.Point(25, 38)
        Me.chkDATAHORA.Name = "chkDATAHORA"
        Me.chkDATAHORA.Size = New System.Drawing.Size(132, 17)
        Me.chkDATAHORA.TabIndex = 1
        Me.chkDATAHORA.Text = "Enviar data e hora"
        Me.chkDATAHORA.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "O que deseja fazer?"
        '
        'frmENVIAR_RECEBER
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(646, 440)
        Me.Controls.Add(Me.pnlCOMU)
        Me.Controls.Add(Me.btnDESCONECTAR)
        Me.Controls.Add(Me.btnCOMUNICAR)
        Me.Controls.Add(Me.dgvGRADE)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmENVIAR_RECEBER"
        Me.Text = "Enviar e Receber"
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCOMU.ResumeLayout(False)
        Me.pnlCOMU.PerformLayout()
        Me.pnlDETALHES.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvGRADE As System.Windows.Forms.DataGridView
    Friend WithEvents btnCOMUNICAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnDESCONECTAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlCOMU As Galnelia.ControlsNet.secPANEL
    Friend WithEvents chkDATAHORA As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkPESSOAS As System.Windows.Forms.CheckBox
    Friend WithEvents chkBATIDAS As System.Windows.Forms.CheckBox
    Friend WithEvents btnINICIAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCOMU_CANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rtbCOMU As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlDETALHES As Galnelia.ControlsNet.secPANEL
    Friend WithEvents prbPROC As System.Windows.Forms.ProgressBar
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents chkIGNORAR_BLOQUEADOS As System.Windows.Forms.CheckBox
    Friend WithEvents chkSOMENTE_DIGITAIS As System.Windows.Forms.CheckBox
End Class
