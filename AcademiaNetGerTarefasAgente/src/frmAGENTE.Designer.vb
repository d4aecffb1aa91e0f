<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAGENTE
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAGENTE))
        Me.lblSTATUS = New System.Windows.Forms.Label
        Me.imgSTATUS = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCONFIG = New Galnelia.ControlsNet.secBOTAO
        Me.btnPARAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnINICIAR = New Galnelia.ControlsNet.secBOTAO
        Me.pnlCONFIG = New Galnelia.ControlsNet.secPANEL
        Me.btnCONFIG_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbINICIAR = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label2 = New System.Windows.Forms.Label
        Me.mTimer = New System.Windows.Forms.Timer(Me.components)
        Me.mNotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.mServiceController = New System.ServiceProcess.ServiceController
        CType(Me.imgSTATUS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCONFIG.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSTATUS
        '
        Me.lblSTATUS.AutoSize = True
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.Location = New System.Drawing.Point(130, 76)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(125, 18)
        Me.lblSTATUS.TabIndex = 6
        Me.lblSTATUS.Text = "Verificando..."
        '
        'imgSTATUS
        '
        Me.imgSTATUS.Image = My.Resources.servico_aguarde
        Me.imgSTATUS.Location = New System.Drawing.Point(30, 38)
        Me.imgSTATUS.Name = "imgSTATUS"
        Me.imgSTATUS.Size = New System.Drawing.Size(94, 94)
        Me.imgSTATUS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgSTATUS.TabIndex = 5
        Me.imgSTATUS.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Status"
        '
        'btnCONFIG
        '
        Me.btnCONFIG.Location = New System.Drawing.Point(184, 167)
        Me.btnCONFIG.Name = "btnCONFIG"
        Me.btnCONFIG.Size = New System.Drawing.Size(80, 20)
        Me.btnCONFIG.TabIndex = 9
        Me.btnCONFIG.Text = "Configurar"
        Me.btnCONFIG.UseVisualStyleBackColor = True
        '
        'btnPARAR
        '
        Me.btnPARAR.Location = New System.Drawing.Point(98, 167)
        Me.btnPARAR.Name = "btnPARAR"
        Me.btnPARAR.Size = New System.Drawing.Size(80, 20)
        Me.btnPARAR.TabIndex = 8
        Me.btnPARAR.Text = "Parar"
        Me.btnPARAR.UseVisualStyleBackColor = True
        '
        'btnINICIAR
        '
        Me.btnINICIAR.Location = New System.Drawing.Point(12, 167)
        Me.btnINICIAR.Name = "btnINICIAR"
        Me.btnINICIAR.Size = New System.Drawing.Size(80, 20)
        Me.btnINICIAR.TabIndex = 7
        Me.btnINICIAR.Text = "Iniciar"
        Me.btnINICIAR.UseVisualStyleBackColor = True
        '
        'pnlCONFIG
        '
        Me.pnlCONFIG.Controls.Add(Me.btnCONFIG_FECHAR)
        Me.pnlCONFIG.Controls.Add(Me.Label3)
        Me.pnlCONFIG.Controls.Add(Me.cmbINICIAR)
        Me.pnlCONFIG.Controls.Add(Me.Label2)
        Me.pnlCONFIG.Location = New System.Drawing.Point(270, 12)
        Me.pnlCONFIG.Name = "pnlCONFIG"
        Me.pnlCONFIG.Size = New System.Drawing.Size(256, 175)
        Me.pnlCONFIG.TabIndex = 10
        Me.pnlCONFIG.Visible = False
        '
        'btnCONFIG_FECHAR
        '
        Me.btnCONFIG_FECHAR.Location = New System.Drawing.Point(167, 144)
        Me.btnCONFIG_FECHAR.Name = "btnCONFIG_FECHAR"
        Me.btnCONFIG_FECHAR.Size = New System.Drawing.Size(75, 20)
        Me.btnCONFIG_FECHAR.TabIndex = 6
        Me.btnCONFIG_FECHAR.Text = "Fechar"
        Me.btnCONFIG_FECHAR.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(184, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Tipo de inicializaçao do serviço"
        '
        'cmbINICIAR
        '
        Me.cmbINICIAR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbINICIAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbINICIAR.FormattingEnabled = True
        Me.cmbINICIAR.Location = New System.Drawing.Point(12, 70)
        Me.cmbINICIAR.Name = "cmbINICIAR"
        Me.cmbINICIAR.Size = New System.Drawing.Size(225, 21)
        Me.cmbINICIAR.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Configurações"
        '
        'mTimer
        '
        Me.mTimer.Interval = 500
        '
        'mNotifyIcon
        '
        Me.mNotifyIcon.Text = "NotifyIcon1"
        Me.mNotifyIcon.Visible = True
        '
        'frmAGENTE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(280, 199)
        Me.Controls.Add(Me.pnlCONFIG)
        Me.Controls.Add(Me.btnCONFIG)
        Me.Controls.Add(Me.btnPARAR)
        Me.Controls.Add(Me.btnINICIAR)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.imgSTATUS)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmAGENTE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Agente do Gerenciador de Tarefas - AcademiaNet"
        CType(Me.imgSTATUS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCONFIG.ResumeLayout(False)
        Me.pnlCONFIG.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents imgSTATUS As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCONFIG As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnPARAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnINICIAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents pnlCONFIG As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnCONFIG_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbINICIAR As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mTimer As System.Windows.Forms.Timer
    Friend WithEvents mNotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents mServiceController As System.ServiceProcess.ServiceController

End Class
