<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPROCURA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPROCURA))
        Me.optPROXIMO = New System.Windows.Forms.RadioButton
        Me.optPRIMEIRA = New System.Windows.Forms.RadioButton
        Me.txtPROCURA = New System.Windows.Forms.TextBox
        Me.btnPROCURAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.SuspendLayout()
        '
        'optPROXIMO
        '
        Me.optPROXIMO.AutoSize = True
        Me.optPROXIMO.Checked = True
        Me.optPROXIMO.Location = New System.Drawing.Point(12, 38)
        Me.optPROXIMO.Name = "optPROXIMO"
        Me.optPROXIMO.Size = New System.Drawing.Size(72, 17)
        Me.optPROXIMO.TabIndex = 4
        Me.optPROXIMO.TabStop = True
        Me.optPROXIMO.Text = "Próximo"
        Me.optPROXIMO.UseVisualStyleBackColor = True
        '
        'optPRIMEIRA
        '
        Me.optPRIMEIRA.AutoSize = True
        Me.optPRIMEIRA.Location = New System.Drawing.Point(12, 61)
        Me.optPRIMEIRA.Name = "optPRIMEIRA"
        Me.optPRIMEIRA.Size = New System.Drawing.Size(73, 17)
        Me.optPRIMEIRA.TabIndex = 5
        Me.optPRIMEIRA.TabStop = True
        Me.optPRIMEIRA.Text = "Primeiro"
        Me.optPRIMEIRA.UseVisualStyleBackColor = True
        '
        'txtPROCURA
        '
        Me.txtPROCURA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPROCURA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPROCURA.Location = New System.Drawing.Point(12, 12)
        Me.txtPROCURA.Name = "txtPROCURA"
        Me.txtPROCURA.Size = New System.Drawing.Size(273, 21)
        Me.txtPROCURA.TabIndex = 3
        '
        'btnPROCURAR
        '
        Me.btnPROCURAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPROCURAR.Location = New System.Drawing.Point(129, 76)
        Me.btnPROCURAR.Name = "btnPROCURAR"
        Me.btnPROCURAR.Size = New System.Drawing.Size(75, 20)
        Me.btnPROCURAR.TabIndex = 26
        Me.btnPROCURAR.Text = "Procurar"
        Me.btnPROCURAR.UseVisualStyleBackColor = True
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR.Location = New System.Drawing.Point(210, 76)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnFECHAR.TabIndex = 25
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'frmPROCURA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(297, 103)
        Me.Controls.Add(Me.btnPROCURAR)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Controls.Add(Me.optPROXIMO)
        Me.Controls.Add(Me.optPRIMEIRA)
        Me.Controls.Add(Me.txtPROCURA)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPROCURA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Buscar"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents optPROXIMO As System.Windows.Forms.RadioButton
    Friend WithEvents optPRIMEIRA As System.Windows.Forms.RadioButton
    Friend WithEvents txtPROCURA As System.Windows.Forms.TextBox
    Friend WithEvents btnPROCURAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
End Class
