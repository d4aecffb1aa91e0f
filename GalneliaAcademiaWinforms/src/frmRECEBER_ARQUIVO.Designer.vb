<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRECEBER_ARQUIVO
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtARQUIVO = New Galnelia.ControlsNet.secTEXT()
        Me.btnPROCURAR = New Galnelia.ControlsNet.secBOTAO()
        Me.chkNAO_RENOMEAR = New System.Windows.Forms.CheckBox()
        Me.lnkLAYOUT = New System.Windows.Forms.LinkLabel()
        Me.prbPROCESSO = New System.Windows.Forms.ProgressBar()
        Me.lblPROCESSO = New System.Windows.Forms.Label()
        Me.btnRECEBER = New Galnelia.ControlsNet.secBOTAO()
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
        Me.Label1.Text = "Receber de Arquivo |"
        Me.Label1.AutoSize = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Arquivo"
        Me.Label2.AutoSize = True
        '
        'txtARQUIVO
        '
        Me.txtARQUIVO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtARQUIVO.Location = New System.Drawing.Point(90, 52)
        Me.txtARQUIVO.Name = "txtARQUIVO"
        Me.txtARQUIVO.Size = New System.Drawing.Size(330, 20)
        Me.txtARQUIVO.TabIndex = 2
        '
        'btnPROCURAR
        '
        Me.btnPROCURAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPROCURAR.Location = New System.Drawing.Point(430, 51)
        Me.btnPROCURAR.Name = "btnPROCURAR"
        Me.btnPROCURAR.Size = New System.Drawing.Size(81, 22)
        Me.btnPROCURAR.TabIndex = 3
        Me.btnPROCURAR.Text = "Procurar"
        '
        'chkNAO_RENOMEAR
        '
        Me.chkNAO_RENOMEAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNAO_RENOMEAR.Location = New System.Drawing.Point(90, 80)
        Me.chkNAO_RENOMEAR.Name = "chkNAO_RENOMEAR"
        Me.chkNAO_RENOMEAR.Size = New System.Drawing.Size(330, 17)
        Me.chkNAO_RENOMEAR.TabIndex = 4
        Me.chkNAO_RENOMEAR.Text = "Não renomear o arquivo após a leitura"
        '
        'lnkLAYOUT
        '
        Me.lnkLAYOUT.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkLAYOUT.Location = New System.Drawing.Point(90, 105)
        Me.lnkLAYOUT.Name = "lnkLAYOUT"
        Me.lnkLAYOUT.Size = New System.Drawing.Size(200, 13)
        Me.lnkLAYOUT.TabIndex = 5
        Me.lnkLAYOUT.Text = "Configurar layout do arquivo"
        Me.lnkLAYOUT.AutoSize = True
        '
        'prbPROCESSO
        '
        Me.prbPROCESSO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.prbPROCESSO.Location = New System.Drawing.Point(90, 130)
        Me.prbPROCESSO.Name = "prbPROCESSO"
        Me.prbPROCESSO.Size = New System.Drawing.Size(420, 18)
        Me.prbPROCESSO.TabIndex = 6
        '
        'lblPROCESSO
        '
        Me.lblPROCESSO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPROCESSO.Location = New System.Drawing.Point(90, 152)
        Me.lblPROCESSO.Name = "lblPROCESSO"
        Me.lblPROCESSO.Size = New System.Drawing.Size(420, 13)
        Me.lblPROCESSO.TabIndex = 7
        Me.lblPROCESSO.Text = ""
        Me.lblPROCESSO.AutoSize = True
        '
        'btnRECEBER
        '
        Me.btnRECEBER.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRECEBER.Location = New System.Drawing.Point(340, 180)
        Me.btnRECEBER.Name = "btnRECEBER"
        Me.btnRECEBER.Size = New System.Drawing.Size(81, 22)
        Me.btnRECEBER.TabIndex = 8
        Me.btnRECEBER.Text = "Receber"
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.Location = New System.Drawing.Point(430, 180)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(81, 22)
        Me.btnFECHAR.TabIndex = 9
        Me.btnFECHAR.Text = "Fechar"
        '
        'frmRECEBER_ARQUIVO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(530, 215)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtARQUIVO)
        Me.Controls.Add(Me.btnPROCURAR)
        Me.Controls.Add(Me.chkNAO_RENOMEAR)
        Me.Controls.Add(Me.lnkLAYOUT)
        Me.Controls.Add(Me.prbPROCESSO)
        Me.Controls.Add(Me.lblPROCESSO)
        Me.Controls.Add(Me.btnRECEBER)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmRECEBER_ARQUIVO"
        Me.Text = "Receber de Arquivo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtARQUIVO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents btnPROCURAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents chkNAO_RENOMEAR As System.Windows.Forms.CheckBox
    Friend WithEvents lnkLAYOUT As System.Windows.Forms.LinkLabel
    Friend WithEvents prbPROCESSO As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPROCESSO As System.Windows.Forms.Label
    Friend WithEvents btnRECEBER As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
End Class
