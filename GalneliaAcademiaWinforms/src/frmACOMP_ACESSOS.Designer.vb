<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmACOMP_ACESSOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmACOMP_ACESSOS))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblSUBTITULO = New System.Windows.Forms.Label
        Me.lblTITULO = New System.Windows.Forms.Label
        Me.pnlFILTROS = New Galnelia.ControlsNet.secPANEL
        Me.btnATUALIZAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtREGISTROS = New Galnelia.ControlsNet.secTEXT
        Me.chkNAO_LIBERADOS = New System.Windows.Forms.CheckBox
        Me.chkATUALIZAR = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lstEQUIPAMENTOS = New System.Windows.Forms.CheckedListBox
        Me.lblAMBIENTES = New System.Windows.Forms.Label
        Me.lstAMBIENTES = New System.Windows.Forms.CheckedListBox
        Me.dgvGRADE = New System.Windows.Forms.DataGridView
        Me.lblAVISO = New System.Windows.Forms.Label
        Me.tmrATUALIZA = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblSUBTITULO.Text = "Acompanhamentos"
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
        Me.pnlFILTROS.Controls.Add(Me.txtREGISTROS)
        Me.pnlFILTROS.Controls.Add(Me.chkNAO_LIBERADOS)
        Me.pnlFILTROS.Controls.Add(Me.chkATUALIZAR)
        Me.pnlFILTROS.Controls.Add(Me.Label5)
        Me.pnlFILTROS.Controls.Add(Me.lstEQUIPAMENTOS)
        Me.pnlFILTROS.Controls.Add(Me.lblAMBIENTES)
        Me.pnlFILTROS.Controls.Add(Me.lstAMBIENTES)
        Me.pnlFILTROS.Location = New System.Drawing.Point(12, 59)
        Me.pnlFILTROS.Name = "pnlFILTROS"
        Me.pnlFILTROS.Size = New System.Drawing.Size(736, 188)
        Me.pnlFILTROS.TabIndex = 0
        '
        'btnATUALIZAR
        '
        Me.btnATUALIZAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnATUALIZAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnATUALIZAR.Location = New System.Drawing.Point(12, 264)
        Me.btnATUALIZAR.Name = "btnATUALIZAR"
        Me.btnATUALIZAR.Size = New System.Drawing.Size(84, 20)
        Me.btnATUALIZAR.TabIndex = 200
        Me.btnATUALIZAR.Text = "Atualizar"
        Me.btnATUALIZAR.UseVisualStyleBackColor = True
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnFECHAR.Location = New System.Drawing.Point(102, 264)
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
        Me.Label1.Text = "Nº de registros"
        '
        'txtREGISTROS
        '
        Me.txtREGISTROS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtREGISTROS.Location = New System.Drawing.Point(160, 15)
        Me.txtREGISTROS.MaxLength = 4
        Me.txtREGISTROS.Name = "txtREGISTROS"
        Me.txtREGISTROS.Size = New System.Drawing.Size(60, 21)
        Me.txtREGISTROS.TabIndex = 2
        '
        'chkNAO_LIBERADOS
        '
        Me.chkNAO_LIBERADOS.AutoSize = True
        Me.chkNAO_LIBERADOS.UseVisualStyleBackColor = True
        Me.chkNAO_LIBERADOS.Location = New System.Drawing.Point(160, 42)
        Me.chkNAO_LIBERADOS.Name = "chkNAO_LIBERADOS"
        Me.chkNAO_LIBERADOS.TabIndex = 3
        Me.chkNAO_LIBERADOS.Text = "Somente acessos não liberados"
        '
        'chkATUALIZAR
        '
        Me.chkATUALIZAR.AutoSize = True
        Me.chkATUALIZAR.UseVisualStyleBackColor = True
        Me.chkATUALIZAR.Location = New System.Drawing.Point(160, 65)
        Me.chkATUALIZAR.Name = "chkATUALIZAR"
        Me.chkATUALIZAR.TabIndex = 4
        Me.chkATUALIZAR.Text = "Atualizar automaticamente"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Equipamentos"
        '
        'lstEQUIPAMENTOS
        '
        Me.lstEQUIPAMENTOS.CheckOnClick = True
        Me.lstEQUIPAMENTOS.FormattingEnabled = True
        Me.lstEQUIPAMENTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstEQUIPAMENTOS.Location = New System.Drawing.Point(160, 88)
        Me.lstEQUIPAMENTOS.Name = "lstEQUIPAMENTOS"
        Me.lstEQUIPAMENTOS.Size = New System.Drawing.Size(200, 84)
        Me.lstEQUIPAMENTOS.TabIndex = 6
        '
        'lblAMBIENTES
        '
        Me.lblAMBIENTES.AutoSize = True
        Me.lblAMBIENTES.Location = New System.Drawing.Point(380, 92)
        Me.lblAMBIENTES.Name = "lblAMBIENTES"
        Me.lblAMBIENTES.TabIndex = 7
        Me.lblAMBIENTES.Text = "Ambientes"
        '
        'lstAMBIENTES
        '
        Me.lstAMBIENTES.CheckOnClick = True
        Me.lstAMBIENTES.FormattingEnabled = True
        Me.lstAMBIENTES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstAMBIENTES.Location = New System.Drawing.Point(480, 88)
        Me.lstAMBIENTES.Name = "lstAMBIENTES"
        Me.lstAMBIENTES.Size = New System.Drawing.Size(200, 84)
        Me.lstAMBIENTES.TabIndex = 8
        '
        'dgvGRADE
        '
        Me.dgvGRADE.AllowUserToAddRows = False
        Me.dgvGRADE.AllowUserToDeleteRows = False
        Me.dgvGRADE.AllowUserToResizeRows = False
        Me.dgvGRADE.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvGRADE.BackgroundColor = System.Drawing.Color.White
        Me.dgvGRADE.Location = New System.Drawing.Point(12, 292)
        Me.dgvGRADE.Name = "dgvGRADE"
        Me.dgvGRADE.ReadOnly = True
        Me.dgvGRADE.RowHeadersVisible = False
        Me.dgvGRADE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRADE.Size = New System.Drawing.Size(736, 300)
        Me.dgvGRADE.TabIndex = 210
        '
        'lblAVISO
        '
        Me.lblAVISO.AutoSize = True
        Me.lblAVISO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAVISO.ForeColor = System.Drawing.Color.DarkRed
        Me.lblAVISO.Location = New System.Drawing.Point(200, 268)
        Me.lblAVISO.Name = "lblAVISO"
        Me.lblAVISO.TabIndex = 211
        '
        'tmrATUALIZA
        '
        Me.tmrATUALIZA.Interval = 3000
        '
        'frmACOMP_ACESSOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(760, 606)
        Me.Controls.Add(Me.dgvGRADE)
        Me.Controls.Add(Me.lblAVISO)
        Me.Controls.Add(Me.pnlFILTROS)
        Me.Controls.Add(Me.btnATUALIZAR)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblSUBTITULO)
        Me.Controls.Add(Me.lblTITULO)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmACOMP_ACESSOS"
        Me.Text = "Acompanhamento de Acessos"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGRADE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFILTROS.ResumeLayout(False)
        Me.pnlFILTROS.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSUBTITULO As System.Windows.Forms.Label
    Friend WithEvents lblTITULO As System.Windows.Forms.Label
    Friend WithEvents pnlFILTROS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnATUALIZAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtREGISTROS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkNAO_LIBERADOS As System.Windows.Forms.CheckBox
    Friend WithEvents chkATUALIZAR As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lstEQUIPAMENTOS As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblAMBIENTES As System.Windows.Forms.Label
    Friend WithEvents lstAMBIENTES As System.Windows.Forms.CheckedListBox
    Friend WithEvents dgvGRADE As System.Windows.Forms.DataGridView
    Friend WithEvents lblAVISO As System.Windows.Forms.Label
    Friend WithEvents tmrATUALIZA As System.Windows.Forms.Timer
End Class
