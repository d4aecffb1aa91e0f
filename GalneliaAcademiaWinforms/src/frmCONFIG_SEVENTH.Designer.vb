<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCONFIG_SEVENTH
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSERVIDOR = New Galnelia.ControlsNet.secTEXT()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPORTA = New Galnelia.ControlsNet.secTEXT()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtUSUARIO = New Galnelia.ControlsNet.secTEXT()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSENHA = New Galnelia.ControlsNet.secTEXT()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCAMERA = New Galnelia.ControlsNet.secTEXT()
        Me.lnkCAMERAS = New System.Windows.Forms.LinkLabel()
        Me.lnkTESTAR = New System.Windows.Forms.LinkLabel()
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Seventh |"
        Me.Label1.AutoSize = True
        '
        'lblSTATUS
        '
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.Location = New System.Drawing.Point(130, 15)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(120, 13)
        Me.lblSTATUS.TabIndex = 1
        Me.lblSTATUS.Text = "Configurações"
        Me.lblSTATUS.AutoSize = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Servidor"
        Me.Label2.AutoSize = True
        '
        'txtSERVIDOR
        '
        Me.txtSERVIDOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSERVIDOR.Location = New System.Drawing.Point(110, 52)
        Me.txtSERVIDOR.Name = "txtSERVIDOR"
        Me.txtSERVIDOR.Size = New System.Drawing.Size(220, 20)
        Me.txtSERVIDOR.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Porta"
        Me.Label3.AutoSize = True
        '
        'txtPORTA
        '
        Me.txtPORTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPORTA.Location = New System.Drawing.Point(110, 82)
        Me.txtPORTA.Name = "txtPORTA"
        Me.txtPORTA.Size = New System.Drawing.Size(70, 20)
        Me.txtPORTA.TabIndex = 5
        Me.txtPORTA.MaxLength = 5
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Usuário"
        Me.Label4.AutoSize = True
        '
        'txtUSUARIO
        '
        Me.txtUSUARIO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUSUARIO.Location = New System.Drawing.Point(110, 112)
        Me.txtUSUARIO.Name = "txtUSUARIO"
        Me.txtUSUARIO.Size = New System.Drawing.Size(150, 20)
        Me.txtUSUARIO.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Senha"
        Me.Label5.AutoSize = True
        '
        'txtSENHA
        '
        Me.txtSENHA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSENHA.Location = New System.Drawing.Point(110, 142)
        Me.txtSENHA.Name = "txtSENHA"
        Me.txtSENHA.Size = New System.Drawing.Size(150, 20)
        Me.txtSENHA.TabIndex = 9
        Me.txtSENHA.UseSystemPasswordChar = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(20, 175)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Câmera"
        Me.Label6.AutoSize = True
        '
        'txtCAMERA
        '
        Me.txtCAMERA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAMERA.Location = New System.Drawing.Point(110, 172)
        Me.txtCAMERA.Name = "txtCAMERA"
        Me.txtCAMERA.Size = New System.Drawing.Size(220, 20)
        Me.txtCAMERA.TabIndex = 11
        '
        'lnkCAMERAS
        '
        Me.lnkCAMERAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCAMERAS.Location = New System.Drawing.Point(110, 200)
        Me.lnkCAMERAS.Name = "lnkCAMERAS"
        Me.lnkCAMERAS.Size = New System.Drawing.Size(150, 13)
        Me.lnkCAMERAS.TabIndex = 12
        Me.lnkCAMERAS.Text = "Listar câmeras do servidor"
        Me.lnkCAMERAS.AutoSize = True
        '
        'lnkTESTAR
        '
        Me.lnkTESTAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkTESTAR.Location = New System.Drawing.Point(270, 200)
        Me.lnkTESTAR.Name = "lnkTESTAR"
        Me.lnkTESTAR.Size = New System.Drawing.Size(100, 13)
        Me.lnkTESTAR.TabIndex = 13
        Me.lnkTESTAR.Text = "Testar conexão"
        Me.lnkTESTAR.AutoSize = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(110, 235)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(81, 22)
        Me.btnCONCLUIR.TabIndex = 14
        Me.btnCONCLUIR.Text = "Concluir"
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(200, 235)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(81, 22)
        Me.btnCANCELAR.TabIndex = 15
        Me.btnCANCELAR.Text = "Cancelar"
        '
        'frmCONFIG_SEVENTH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(400, 275)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtSERVIDOR)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtPORTA)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtUSUARIO)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtSENHA)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtCAMERA)
        Me.Controls.Add(Me.lnkCAMERAS)
        Me.Controls.Add(Me.lnkTESTAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmCONFIG_SEVENTH"
        Me.Text = "Seventh - Configurações"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSERVIDOR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPORTA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtUSUARIO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSENHA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCAMERA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lnkCAMERAS As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkTESTAR As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
End Class
