<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDVR_CAPTURAR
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSTATUS = New System.Windows.Forms.Label()
        Me.imgCAMERA = New System.Windows.Forms.PictureBox()
        Me.btnATUALIZAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCAPTURAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Câmera |"
        Me.Label1.AutoSize = True
        '
        'lblSTATUS
        '
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.Location = New System.Drawing.Point(130, 15)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(300, 13)
        Me.lblSTATUS.TabIndex = 1
        Me.lblSTATUS.Text = ""
        Me.lblSTATUS.AutoSize = True
        '
        'imgCAMERA
        '
        Me.imgCAMERA.Location = New System.Drawing.Point(20, 40)
        Me.imgCAMERA.Name = "imgCAMERA"
        Me.imgCAMERA.Size = New System.Drawing.Size(480, 360)
        Me.imgCAMERA.TabIndex = 2
        Me.imgCAMERA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgCAMERA.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgCAMERA.BackColor = System.Drawing.Color.Black
        '
        'btnATUALIZAR
        '
        Me.btnATUALIZAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnATUALIZAR.Location = New System.Drawing.Point(20, 410)
        Me.btnATUALIZAR.Name = "btnATUALIZAR"
        Me.btnATUALIZAR.Size = New System.Drawing.Size(81, 22)
        Me.btnATUALIZAR.TabIndex = 3
        Me.btnATUALIZAR.Text = "Atualizar"
        '
        'btnCAPTURAR
        '
        Me.btnCAPTURAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCAPTURAR.Location = New System.Drawing.Point(329, 410)
        Me.btnCAPTURAR.Name = "btnCAPTURAR"
        Me.btnCAPTURAR.Size = New System.Drawing.Size(81, 22)
        Me.btnCAPTURAR.TabIndex = 4
        Me.btnCAPTURAR.Text = "Capturar"
        Me.btnCAPTURAR.Visible = False
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.Location = New System.Drawing.Point(419, 410)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(81, 22)
        Me.btnFECHAR.TabIndex = 5
        Me.btnFECHAR.Text = "Fechar"
        '
        'frmDVR_CAPTURAR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(520, 445)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.imgCAMERA)
        Me.Controls.Add(Me.btnATUALIZAR)
        Me.Controls.Add(Me.btnCAPTURAR)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmDVR_CAPTURAR"
        Me.Text = "Câmera"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents imgCAMERA As System.Windows.Forms.PictureBox
    Friend WithEvents btnATUALIZAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCAPTURAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
End Class
