<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEQUIP_ESP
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
        Me.btnINCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnEXCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnFECHAR = New Galnelia.ControlsNet.secBOTAO()
        Me.dgvGRADE = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCODIGO = New Galnelia.ControlsNet.secTEXT()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDESCRICAO = New Galnelia.ControlsNet.secTEXT()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboTIPO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboCOMUNICACAO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.lblIP = New System.Windows.Forms.Label()
        Me.txtIP = New Galnelia.ControlsNet.secTEXT()
        Me.lblPORTA = New System.Windows.Forms.Label()
        Me.txtPORTA = New Galnelia.ControlsNet.secTEXT()
        Me.lblVELOCIDADE = New System.Windows.Forms.Label()
        Me.cboVELOCIDADE = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.lnkCONFIG = New System.Windows.Forms.LinkLabel()
        Me.btnSALVAR = New Galnelia.ControlsNet.secBOTAO()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(250, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Equipamentos Especiais |"
        Me.Label1.AutoSize = True
        '
        'lblSTATUS
        '
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.Location = New System.Drawing.Point(280, 23)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(120, 13)
        Me.lblSTATUS.TabIndex = 1
        Me.lblSTATUS.Text = ""
        Me.lblSTATUS.AutoSize = True
        '
        'btnINCLUIR
        '
        Me.btnINCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnINCLUIR.Location = New System.Drawing.Point(12, 59)
        Me.btnINCLUIR.Name = "btnINCLUIR"
        Me.btnINCLUIR.Size = New System.Drawing.Size(81, 20)
        Me.btnINCLUIR.TabIndex = 2
        Me.btnINCLUIR.Text = "Incluir"
        '
        'btnEXCLUIR
        '
        Me.btnEXCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEXCLUIR.Location = New System.Drawing.Point(12, 85)
        Me.btnEXCLUIR.Name = "btnEXCLUIR"
        Me.btnEXCLUIR.Size = New System.Drawing.Size(81, 20)
        Me.btnEXCLUIR.TabIndex = 3
        Me.btnEXCLUIR.Text = "Excluir"
        '
        'btnFECHAR
        '
        Me.btnFECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFECHAR.Location = New System.Drawing.Point(12, 111)
        Me.btnFECHAR.Name = "btnFECHAR"
        Me.btnFECHAR.Size = New System.Drawing.Size(81, 20)
        Me.btnFECHAR.TabIndex = 4
        Me.btnFECHAR.Text = "Fechar"
        '
        'dgvGRADE
        '
        Me.dgvGRADE.Location = New System.Drawing.Point(103, 59)
        Me.dgvGRADE.Name = "dgvGRADE"
        Me.dgvGRADE.Size = New System.Drawing.Size(520, 200)
        Me.dgvGRADE.TabIndex = 5
        Me.dgvGRADE.AllowUserToAddRows = False
        Me.dgvGRADE.AllowUserToDeleteRows = False
        Me.dgvGRADE.ReadOnly = True
        Me.dgvGRADE.RowHeadersVisible = False
        Me.dgvGRADE.MultiSelect = False
        Me.dgvGRADE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGRADE.BackgroundColor = System.Drawing.Color.White
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(103, 275)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Código"
        Me.Label2.AutoSize = True
        '
        'txtCODIGO
        '
        Me.txtCODIGO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCODIGO.Location = New System.Drawing.Point(200, 272)
        Me.txtCODIGO.Name = "txtCODIGO"
        Me.txtCODIGO.Size = New System.Drawing.Size(100, 20)
        Me.txtCODIGO.TabIndex = 7
        Me.txtCODIGO.MaxLength = 10
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(103, 302)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Descrição"
        Me.Label3.AutoSize = True
        '
        'txtDESCRICAO
        '
        Me.txtDESCRICAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDESCRICAO.Location = New System.Drawing.Point(200, 299)
        Me.txtDESCRICAO.Name = "txtDESCRICAO"
        Me.txtDESCRICAO.Size = New System.Drawing.Size(250, 20)
        Me.txtDESCRICAO.TabIndex = 9
        Me.txtDESCRICAO.MaxLength = 50
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(103, 329)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Tipo"
        Me.Label4.AutoSize = True
        '
        'cboTIPO
        '
        Me.cboTIPO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTIPO.Location = New System.Drawing.Point(200, 326)
        Me.cboTIPO.Name = "cboTIPO"
        Me.cboTIPO.Size = New System.Drawing.Size(250, 21)
        Me.cboTIPO.TabIndex = 11
        Me.cboTIPO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(103, 356)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Comunicação"
        Me.Label5.AutoSize = True
        '
        'cboCOMUNICACAO
        '
        Me.cboCOMUNICACAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCOMUNICACAO.Location = New System.Drawing.Point(200, 353)
        Me.cboCOMUNICACAO.Name = "cboCOMUNICACAO"
        Me.cboCOMUNICACAO.Size = New System.Drawing.Size(150, 21)
        Me.cboCOMUNICACAO.TabIndex = 13
        Me.cboCOMUNICACAO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblIP
        '
        Me.lblIP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIP.Location = New System.Drawing.Point(103, 383)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.Size = New System.Drawing.Size(90, 13)
        Me.lblIP.TabIndex = 14
        Me.lblIP.Text = "Endereço IP"
        Me.lblIP.AutoSize = True
        '
        'txtIP
        '
        Me.txtIP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIP.Location = New System.Drawing.Point(200, 380)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(150, 20)
        Me.txtIP.TabIndex = 15
        '
        'lblPORTA
        '
        Me.lblPORTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPORTA.Location = New System.Drawing.Point(360, 383)
        Me.lblPORTA.Name = "lblPORTA"
        Me.lblPORTA.Size = New System.Drawing.Size(70, 13)
        Me.lblPORTA.TabIndex = 16
        Me.lblPORTA.Text = "Porta COM"
        Me.lblPORTA.AutoSize = True
        '
        'txtPORTA
        '
        Me.txtPORTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPORTA.Location = New System.Drawing.Point(440, 380)
        Me.txtPORTA.Name = "txtPORTA"
        Me.txtPORTA.Size = New System.Drawing.Size(50, 20)
        Me.txtPORTA.TabIndex = 17
        Me.txtPORTA.MaxLength = 3
        '
        'lblVELOCIDADE
        '
        Me.lblVELOCIDADE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVELOCIDADE.Location = New System.Drawing.Point(103, 410)
        Me.lblVELOCIDADE.Name = "lblVELOCIDADE"
        Me.lblVELOCIDADE.Size = New System.Drawing.Size(90, 13)
        Me.lblVELOCIDADE.TabIndex = 18
        Me.lblVELOCIDADE.Text = "Velocidade"
        Me.lblVELOCIDADE.AutoSize = True
        '
        'cboVELOCIDADE
        '
        Me.cboVELOCIDADE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVELOCIDADE.Location = New System.Drawing.Point(200, 407)
        Me.cboVELOCIDADE.Name = "cboVELOCIDADE"
        Me.cboVELOCIDADE.Size = New System.Drawing.Size(100, 21)
        Me.cboVELOCIDADE.TabIndex = 19
        Me.cboVELOCIDADE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lnkCONFIG
        '
        Me.lnkCONFIG.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCONFIG.Location = New System.Drawing.Point(200, 437)
        Me.lnkCONFIG.Name = "lnkCONFIG"
        Me.lnkCONFIG.Size = New System.Drawing.Size(120, 13)
        Me.lnkCONFIG.TabIndex = 20
        Me.lnkCONFIG.Text = "Configurações"
        Me.lnkCONFIG.AutoSize = True
        '
        'btnSALVAR
        '
        Me.btnSALVAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSALVAR.Location = New System.Drawing.Point(542, 432)
        Me.btnSALVAR.Name = "btnSALVAR"
        Me.btnSALVAR.Size = New System.Drawing.Size(81, 22)
        Me.btnSALVAR.TabIndex = 21
        Me.btnSALVAR.Text = "Salvar"
        '
        'frmEQUIP_ESP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(640, 470)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.btnINCLUIR)
        Me.Controls.Add(Me.btnEXCLUIR)
        Me.Controls.Add(Me.btnFECHAR)
        Me.Controls.Add(Me.dgvGRADE)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCODIGO)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDESCRICAO)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboTIPO)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboCOMUNICACAO)
        Me.Controls.Add(Me.lblIP)
        Me.Controls.Add(Me.txtIP)
        Me.Controls.Add(Me.lblPORTA)
        Me.Controls.Add(Me.txtPORTA)
        Me.Controls.Add(Me.lblVELOCIDADE)
        Me.Controls.Add(Me.cboVELOCIDADE)
        Me.Controls.Add(Me.lnkCONFIG)
        Me.Controls.Add(Me.btnSALVAR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmEQUIP_ESP"
        Me.Text = "Equipamentos Especiais"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents btnINCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnEXCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnFECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents dgvGRADE As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCODIGO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDESCRICAO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboCOMUNICACAO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblIP As System.Windows.Forms.Label
    Friend WithEvents txtIP As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lblPORTA As System.Windows.Forms.Label
    Friend WithEvents txtPORTA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents lblVELOCIDADE As System.Windows.Forms.Label
    Friend WithEvents cboVELOCIDADE As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lnkCONFIG As System.Windows.Forms.LinkLabel
    Friend WithEvents btnSALVAR As Galnelia.ControlsNet.secBOTAO
End Class
