<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBOLETOS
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboCONTA_CORRENTE = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblQUANTIDADE = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblVALOR_TOTAL = New System.Windows.Forms.Label()
        Me.dgvGRADE = New System.Windows.Forms.DataGridView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCAMINHO = New Galnelia.ControlsNet.secTEXT()
        Me.btnCAMINHO = New Galnelia.ControlsNet.secFLATBOTAO()
        Me.btnGERAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.lnkHISTORICO = New System.Windows.Forms.LinkLabel()
        Me.pnlPROCESSANDO = New Galnelia.ControlsNet.secPANEL()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.prbPROC = New System.Windows.Forms.ProgressBar()
        Me.lblPROC_AVISO = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPROCESSANDO.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 18)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Boletos"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.ico_boleto_faturado
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Conta Corrente"
        '
        'cboCONTA_CORRENTE
        '
        Me.cboCONTA_CORRENTE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCONTA_CORRENTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCONTA_CORRENTE.FormattingEnabled = True
        Me.cboCONTA_CORRENTE.Location = New System.Drawing.Point(125, 63)
        Me.cboCONTA_CORRENTE.Name = "cboCONTA_CORRENTE"
        Me.cboCONTA_CORRENTE.Size = New System.Drawing.Size(260, 21)
        Me.cboCONTA_CORRENTE.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(400, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Boletos a enviar:"
        '
        'lblQUANTIDADE
        '
        Me.lblQUANTIDADE.AutoSize = True
        Me.lblQUANTIDADE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQUANTIDADE.Location = New System.Drawing.Point(520, 66)
        Me.lblQUANTIDADE.Name = "lblQUANTIDADE"
        Me.lblQUANTIDADE.Size = New System.Drawing.Size(14, 13)
        Me.lblQUANTIDADE.TabIndex = 6
        Me.lblQUANTIDADE.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(570, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Valor Total:"
        '
        'lblVALOR_TOTAL
        '
        Me.lblVALOR_TOTAL.AutoSize = True
        Me.lblVALOR_TOTAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVALOR_TOTAL.Location = New System.Drawing.Point(650, 66)
        Me.lblVALOR_TOTAL.Name = "lblVALOR_TOTAL"
        Me.lblVALOR_TOTAL.Size = New System.Drawing.Size(35, 13)
        Me.lblVALOR_TOTAL.TabIndex = 8
        Me.lblVALOR_TOTAL.Text = "0,00"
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGRADE.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvGRADE.GridColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.dgvGRADE.Location = New System.Drawing.Point(12, 95)
        Me.dgvGRADE.Name = "dgvGRADE"
        Me.dgvGRADE.ReadOnly = True
        Me.dgvGRADE.RowHeadersVisible = False
        Me.dgvGRADE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRADE.Size = New System.Drawing.Size(695, 300)
        Me.dgvGRADE.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 409)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Arquivo"
        '
        'txtCAMINHO
        '
        Me.txtCAMINHO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCAMINHO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCAMINHO.Location = New System.Drawing.Point(125, 406)
        Me.txtCAMINHO.MaxLength = 255
        Me.txtCAMINHO.Name = "txtCAMINHO"
        Me.txtCAMINHO.Size = New System.Drawing.Size(555, 21)
        Me.txtCAMINHO.TabIndex = 2
        '
        'btnCAMINHO
        '
        Me.btnCAMINHO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCAMINHO.BackColor = System.Drawing.Color.Transparent
        Me.btnCAMINHO.BackgroundImage = My.Resources.Resources.btABRIR
        Me.btnCAMINHO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCAMINHO.FlatAppearance.BorderSize = 0
        Me.btnCAMINHO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCAMINHO.Location = New System.Drawing.Point(686, 406)
        Me.btnCAMINHO.Name = "btnCAMINHO"
        Me.btnCAMINHO.Size = New System.Drawing.Size(21, 21)
        Me.btnCAMINHO.TabIndex = 3
        Me.btnCAMINHO.TabStop = False
        Me.btnCAMINHO.UseVisualStyleBackColor = False
        '
        'btnGERAR
        '
        Me.btnGERAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGERAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGERAR.Location = New System.Drawing.Point(539, 440)
        Me.btnGERAR.Name = "btnGERAR"
        Me.btnGERAR.Size = New System.Drawing.Size(81, 20)
        Me.btnGERAR.TabIndex = 4
        Me.btnGERAR.Text = "Gerar"
        Me.btnGERAR.UseVisualStyleBackColor = True
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.Location = New System.Drawing.Point(626, 440)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(81, 20)
        Me.btnFECHAR.TabIndex = 5
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'lnkHISTORICO
        '
        Me.lnkHISTORICO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkHISTORICO.AutoSize = True
        Me.lnkHISTORICO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkHISTORICO.Location = New System.Drawing.Point(12, 444)
        Me.lnkHISTORICO.Name = "lnkHISTORICO"
        Me.lnkHISTORICO.Size = New System.Drawing.Size(60, 13)
        Me.lnkHISTORICO.TabIndex = 6
        Me.lnkHISTORICO.TabStop = True
        Me.lnkHISTORICO.Text = "Histórico"
        '
        'pnlPROCESSANDO
        '
        Me.pnlPROCESSANDO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlPROCESSANDO.Controls.Add(Me.btnCANCELAR)
        Me.pnlPROCESSANDO.Controls.Add(Me.prbPROC)
        Me.pnlPROCESSANDO.Controls.Add(Me.lblPROC_AVISO)
        Me.pnlPROCESSANDO.Location = New System.Drawing.Point(207, 190)
        Me.pnlPROCESSANDO.Name = "pnlPROCESSANDO"
        Me.pnlPROCESSANDO.Size = New System.Drawing.Size(305, 108)
        Me.pnlPROCESSANDO.TabIndex = 78
        Me.pnlPROCESSANDO.Visible = False
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(212, 78)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnCANCELAR.TabIndex = 2
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'prbPROC
        '
        Me.prbPROC.Location = New System.Drawing.Point(12, 50)
        Me.prbPROC.Name = "prbPROC"
        Me.prbPROC.Size = New System.Drawing.Size(281, 20)
        Me.prbPROC.TabIndex = 1
        '
        'lblPROC_AVISO
        '
        Me.lblPROC_AVISO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPROC_AVISO.Location = New System.Drawing.Point(12, 10)
        Me.lblPROC_AVISO.Name = "lblPROC_AVISO"
        Me.lblPROC_AVISO.Size = New System.Drawing.Size(281, 35)
        Me.lblPROC_AVISO.TabIndex = 0
        '
        'frmBOLETOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(719, 472)
        Me.Controls.Add(Me.pnlPROCESSANDO)
        Me.Controls.Add(Me.lnkHISTORICO)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Controls.Add(Me.btnGERAR)
        Me.Controls.Add(Me.btnCAMINHO)
        Me.Controls.Add(Me.txtCAMINHO)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.dgvGRADE)
        Me.Controls.Add(Me.lblVALOR_TOTAL)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblQUANTIDADE)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboCONTA_CORRENTE)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Name = "frmBOLETOS"
        Me.Text = "Boletos"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPROCESSANDO.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboCONTA_CORRENTE As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblQUANTIDADE As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblVALOR_TOTAL As System.Windows.Forms.Label
    Friend WithEvents dgvGRADE As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCAMINHO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents btnCAMINHO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnGERAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents lnkHISTORICO As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlPROCESSANDO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents prbPROC As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPROC_AVISO As System.Windows.Forms.Label
End Class
