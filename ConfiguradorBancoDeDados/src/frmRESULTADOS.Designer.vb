<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRESULTADOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRESULTADOS))
        Me.dgvRESULTADO = New System.Windows.Forms.DataGridView
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO
        CType(Me.dgvRESULTADO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvRESULTADO
        '
        Me.dgvRESULTADO.AllowUserToAddRows = False
        Me.dgvRESULTADO.AllowUserToDeleteRows = False
        Me.dgvRESULTADO.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRESULTADO.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRESULTADO.Location = New System.Drawing.Point(14, 12)
        Me.dgvRESULTADO.Name = "dgvRESULTADO"
        Me.dgvRESULTADO.ReadOnly = True
        Me.dgvRESULTADO.RowHeadersVisible = False
        Me.dgvRESULTADO.Size = New System.Drawing.Size(805, 329)
        Me.dgvRESULTADO.TabIndex = 0
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFECHAR.Location = New System.Drawing.Point(732, 347)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(87, 20)
        Me.btnFECHAR.TabIndex = 125
        Me.btnFECHAR.Text = "Fechar"
        Me.btnFECHAR.UseVisualStyleBackColor = True
        '
        'frmRESULTADOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(833, 373)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Controls.Add(Me.dgvRESULTADO)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRESULTADOS"
        Me.Text = "Resultados"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgvRESULTADO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvRESULTADO As System.Windows.Forms.DataGridView
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
End Class
