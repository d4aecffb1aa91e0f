<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmONLINE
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmONLINE))
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL()
        Me.txtLIBERACAO = New Galnelia.ControlsNet.secTEXT()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.imgFOTO = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEQUIP = New Galnelia.ControlsNet.secTEXT()
        Me.txtCLASSIF = New Galnelia.ControlsNet.secTEXT()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtRG = New Galnelia.ControlsNet.secTEXT()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNOME = New Galnelia.ControlsNet.secTEXT()
        Me.txtN_IDENT = New Galnelia.ControlsNet.secTEXT()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblMSG = New System.Windows.Forms.Label()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.imgFOTO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.txtLIBERACAO)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.imgFOTO)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtEQUIP)
        Me.Panel1.Controls.Add(Me.txtCLASSIF)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtRG)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtNOME)
        Me.Panel1.Controls.Add(Me.txtN_IDENT)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(462, 222)
        Me.Panel1.TabIndex = 1
        '
        'txtLIBERACAO
        '
        Me.txtLIBERACAO.BackColor = System.Drawing.SystemColors.Window
        Me.txtLIBERACAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtLIBERACAO.Location = New System.Drawing.Point(129, 47)
        Me.txtLIBERACAO.Name = "txtLIBERACAO"
        Me.txtLIBERACAO.ReadOnly = True
        Me.txtLIBERACAO.Size = New System.Drawing.Size(167, 21)
        Me.txtLIBERACAO.TabIndex = 61
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(15, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 62
        Me.Label7.Text = "Liberação"
        '
        'imgFOTO
        '
        Me.imgFOTO.BackColor = System.Drawing.Color.White
        Me.imgFOTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgFOTO.Location = New System.Drawing.Point(312, 43)
        Me.imgFOTO.Name = "imgFOTO"
        Me.imgFOTO.Size = New System.Drawing.Size(132, 100)
        Me.imgFOTO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgFOTO.TabIndex = 60
        Me.imgFOTO.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 157)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Equipamento"
        '
        'txtEQUIP
        '
        Me.txtEQUIP.BackColor = System.Drawing.SystemColors.Window
        Me.txtEQUIP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtEQUIP.Location = New System.Drawing.Point(129, 155)
        Me.txtEQUIP.Name = "txtEQUIP"
        Me.txtEQUIP.ReadOnly = True
        Me.txtEQUIP.Size = New System.Drawing.Size(315, 21)
        Me.txtEQUIP.TabIndex = 41
        '
        'txtCLASSIF
        '
        Me.txtCLASSIF.BackColor = System.Drawing.SystemColors.Window
        Me.txtCLASSIF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtCLASSIF.Location = New System.Drawing.Point(129, 128)
        Me.txtCLASSIF.Name = "txtCLASSIF"
        Me.txtCLASSIF.ReadOnly = True
        Me.txtCLASSIF.Size = New System.Drawing.Size(167, 21)
        Me.txtCLASSIF.TabIndex = 39
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Classificação"
        '
        'txtRG
        '
        Me.txtRG.BackColor = System.Drawing.SystemColors.Window
        Me.txtRG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtRG.Location = New System.Drawing.Point(129, 101)
        Me.txtRG.Name = "txtRG"
        Me.txtRG.ReadOnly = True
        Me.txtRG.Size = New System.Drawing.Size(167, 21)
        Me.txtRG.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 103)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 13)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "RG"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(15, 184)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "Nome"
        '
        'txtNOME
        '
        Me.txtNOME.BackColor = System.Drawing.SystemColors.Window
        Me.txtNOME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtNOME.Location = New System.Drawing.Point(129, 182)
        Me.txtNOME.Name = "txtNOME"
        Me.txtNOME.ReadOnly = True
        Me.txtNOME.Size = New System.Drawing.Size(315, 21)
        Me.txtNOME.TabIndex = 1
        '
        'txtN_IDENT
        '
        Me.txtN_IDENT.BackColor = System.Drawing.SystemColors.Window
        Me.txtN_IDENT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtN_IDENT.Location = New System.Drawing.Point(129, 74)
        Me.txtN_IDENT.Name = "txtN_IDENT"
        Me.txtN_IDENT.ReadOnly = True
        Me.txtN_IDENT.Size = New System.Drawing.Size(167, 21)
        Me.txtN_IDENT.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "N. Identificador"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Comunicação online"
        '
        'lblMSG
        '
        Me.lblMSG.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMSG.Location = New System.Drawing.Point(12, 241)
        Me.lblMSG.Name = "lblMSG"
        Me.lblMSG.Size = New System.Drawing.Size(462, 18)
        Me.lblMSG.TabIndex = 8
        Me.lblMSG.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(393, 262)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnCANCELAR.TabIndex = 68
        Me.btnCANCELAR.Text = "Fechar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'frmONLINE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(486, 293)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.lblMSG)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmONLINE"
        Me.Text = "Comunicação online"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.imgFOTO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents imgFOTO As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblMSG As System.Windows.Forms.Label
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtRG As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtNOME As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtN_IDENT As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtCLASSIF As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtEQUIP As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtLIBERACAO As Galnelia.ControlsNet.secTEXT
End Class
