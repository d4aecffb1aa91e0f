<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCONFIG_AVISOS_EMAIL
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCONFIG_AVISOS_EMAIL))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpATRASO = New System.Windows.Forms.GroupBox
        Me.chkATRASO = New System.Windows.Forms.CheckBox
        Me.txtATRASO_DIAS = New Galnelia.ControlsNet.secTEXT
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtATRASO_ASSUNTO = New Galnelia.ControlsNet.secTEXT
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtATRASO_TEXTO = New Galnelia.ControlsNet.secTEXT
        Me.grpSEM_ACESSO = New System.Windows.Forms.GroupBox
        Me.chkSEM_ACESSO = New System.Windows.Forms.CheckBox
        Me.txtSEM_ACESSO_DIAS = New Galnelia.ControlsNet.secTEXT
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtSEM_ACESSO_ASSUNTO = New Galnelia.ControlsNet.secTEXT
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtSEM_ACESSO_TEXTO = New Galnelia.ControlsNet.secTEXT
        Me.grpAGENDA = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboMOMENTO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label9 = New System.Windows.Forms.Label
        Me.dtpDATA = New System.Windows.Forms.DateTimePicker
        Me.Label10 = New System.Windows.Forms.Label
        Me.mskHORA = New Galnelia.ControlsNet.secMASKED
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnENVIAR_AGORA = New Galnelia.ControlsNet.secBOTAO
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpATRASO.SuspendLayout()
        Me.grpSEM_ACESSO.SuspendLayout()
        Me.grpAGENDA.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iEMAILS
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Emails de Aviso"
        '
        'grpATRASO
        '
        Me.grpATRASO.Controls.Add(Me.chkATRASO)
        Me.grpATRASO.Controls.Add(Me.txtATRASO_DIAS)
        Me.grpATRASO.Controls.Add(Me.Label2)
        Me.grpATRASO.Controls.Add(Me.Label3)
        Me.grpATRASO.Controls.Add(Me.txtATRASO_ASSUNTO)
        Me.grpATRASO.Controls.Add(Me.Label4)
        Me.grpATRASO.Controls.Add(Me.txtATRASO_TEXTO)
        Me.grpATRASO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpATRASO.Location = New System.Drawing.Point(12, 52)
        Me.grpATRASO.Name = "grpATRASO"
        Me.grpATRASO.Size = New System.Drawing.Size(536, 140)
        Me.grpATRASO.TabIndex = 2
        Me.grpATRASO.Text = "Pagamentos em atraso"
        '
        'chkATRASO
        '
        Me.chkATRASO.AutoSize = True
        Me.chkATRASO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkATRASO.Location = New System.Drawing.Point(12, 20)
        Me.chkATRASO.Name = "chkATRASO"
        Me.chkATRASO.TabIndex = 3
        Me.chkATRASO.Text = "Enviar e-mail às pessoas com pagamentos atrasados há mais de"
        '
        'txtATRASO_DIAS
        '
        Me.txtATRASO_DIAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtATRASO_DIAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtATRASO_DIAS.Location = New System.Drawing.Point(420, 18)
        Me.txtATRASO_DIAS.Name = "txtATRASO_DIAS"
        Me.txtATRASO_DIAS.Size = New System.Drawing.Size(40, 20)
        Me.txtATRASO_DIAS.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(465, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "dias"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Assunto"
        '
        'txtATRASO_ASSUNTO
        '
        Me.txtATRASO_ASSUNTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtATRASO_ASSUNTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtATRASO_ASSUNTO.Location = New System.Drawing.Point(90, 45)
        Me.txtATRASO_ASSUNTO.Name = "txtATRASO_ASSUNTO"
        Me.txtATRASO_ASSUNTO.Size = New System.Drawing.Size(430, 20)
        Me.txtATRASO_ASSUNTO.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Texto"
        '
        'txtATRASO_TEXTO
        '
        Me.txtATRASO_TEXTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtATRASO_TEXTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtATRASO_TEXTO.Multiline = True
        Me.txtATRASO_TEXTO.Location = New System.Drawing.Point(90, 71)
        Me.txtATRASO_TEXTO.Name = "txtATRASO_TEXTO"
        Me.txtATRASO_TEXTO.Size = New System.Drawing.Size(430, 60)
        Me.txtATRASO_TEXTO.TabIndex = 9
        '
        'grpSEM_ACESSO
        '
        Me.grpSEM_ACESSO.Controls.Add(Me.chkSEM_ACESSO)
        Me.grpSEM_ACESSO.Controls.Add(Me.txtSEM_ACESSO_DIAS)
        Me.grpSEM_ACESSO.Controls.Add(Me.Label5)
        Me.grpSEM_ACESSO.Controls.Add(Me.Label6)
        Me.grpSEM_ACESSO.Controls.Add(Me.txtSEM_ACESSO_ASSUNTO)
        Me.grpSEM_ACESSO.Controls.Add(Me.Label7)
        Me.grpSEM_ACESSO.Controls.Add(Me.txtSEM_ACESSO_TEXTO)
        Me.grpSEM_ACESSO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSEM_ACESSO.Location = New System.Drawing.Point(12, 196)
        Me.grpSEM_ACESSO.Name = "grpSEM_ACESSO"
        Me.grpSEM_ACESSO.Size = New System.Drawing.Size(536, 140)
        Me.grpSEM_ACESSO.TabIndex = 10
        Me.grpSEM_ACESSO.Text = "Pessoas sem acesso"
        '
        'chkSEM_ACESSO
        '
        Me.chkSEM_ACESSO.AutoSize = True
        Me.chkSEM_ACESSO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSEM_ACESSO.Location = New System.Drawing.Point(12, 20)
        Me.chkSEM_ACESSO.Name = "chkSEM_ACESSO"
        Me.chkSEM_ACESSO.TabIndex = 11
        Me.chkSEM_ACESSO.Text = "Enviar e-mail às pessoas sem acesso há mais de"
        '
        'txtSEM_ACESSO_DIAS
        '
        Me.txtSEM_ACESSO_DIAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSEM_ACESSO_DIAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSEM_ACESSO_DIAS.Location = New System.Drawing.Point(420, 18)
        Me.txtSEM_ACESSO_DIAS.Name = "txtSEM_ACESSO_DIAS"
        Me.txtSEM_ACESSO_DIAS.Size = New System.Drawing.Size(40, 20)
        Me.txtSEM_ACESSO_DIAS.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(465, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "dias"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Assunto"
        '
        'txtSEM_ACESSO_ASSUNTO
        '
        Me.txtSEM_ACESSO_ASSUNTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSEM_ACESSO_ASSUNTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSEM_ACESSO_ASSUNTO.Location = New System.Drawing.Point(90, 45)
        Me.txtSEM_ACESSO_ASSUNTO.Name = "txtSEM_ACESSO_ASSUNTO"
        Me.txtSEM_ACESSO_ASSUNTO.Size = New System.Drawing.Size(430, 20)
        Me.txtSEM_ACESSO_ASSUNTO.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Texto"
        '
        'txtSEM_ACESSO_TEXTO
        '
        Me.txtSEM_ACESSO_TEXTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSEM_ACESSO_TEXTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSEM_ACESSO_TEXTO.Multiline = True
        Me.txtSEM_ACESSO_TEXTO.Location = New System.Drawing.Point(90, 71)
        Me.txtSEM_ACESSO_TEXTO.Name = "txtSEM_ACESSO_TEXTO"
        Me.txtSEM_ACESSO_TEXTO.Size = New System.Drawing.Size(430, 60)
        Me.txtSEM_ACESSO_TEXTO.TabIndex = 17
        '
        'grpAGENDA
        '
        Me.grpAGENDA.Controls.Add(Me.Label8)
        Me.grpAGENDA.Controls.Add(Me.cboMOMENTO)
        Me.grpAGENDA.Controls.Add(Me.Label9)
        Me.grpAGENDA.Controls.Add(Me.dtpDATA)
        Me.grpAGENDA.Controls.Add(Me.Label10)
        Me.grpAGENDA.Controls.Add(Me.mskHORA)
        Me.grpAGENDA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAGENDA.Location = New System.Drawing.Point(12, 340)
        Me.grpAGENDA.Name = "grpAGENDA"
        Me.grpAGENDA.Size = New System.Drawing.Size(536, 52)
        Me.grpAGENDA.TabIndex = 18
        Me.grpAGENDA.Text = "Envio"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Executar"
        '
        'cboMOMENTO
        '
        Me.cboMOMENTO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMOMENTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboMOMENTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMOMENTO.FormattingEnabled = True
        Me.cboMOMENTO.Location = New System.Drawing.Point(90, 19)
        Me.cboMOMENTO.Name = "cboMOMENTO"
        Me.cboMOMENTO.Size = New System.Drawing.Size(140, 21)
        Me.cboMOMENTO.TabIndex = 20
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(240, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "a partir de"
        '
        'dtpDATA
        '
        Me.dtpDATA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDATA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.dtpDATA.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpDATA.Location = New System.Drawing.Point(320, 19)
        Me.dtpDATA.Name = "dtpDATA"
        Me.dtpDATA.Size = New System.Drawing.Size(100, 20)
        Me.dtpDATA.TabIndex = 22
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(428, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "às"
        '
        'mskHORA
        '
        Me.mskHORA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskHORA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.mskHORA.Mask = "00:00"
        Me.mskHORA.Location = New System.Drawing.Point(455, 19)
        Me.mskHORA.Name = "mskHORA"
        Me.mskHORA.Size = New System.Drawing.Size(50, 20)
        Me.mskHORA.TabIndex = 24
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(20, 405)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 25
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnCANCELAR.Location = New System.Drawing.Point(110, 405)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 26
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnENVIAR_AGORA
        '
        Me.btnENVIAR_AGORA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnENVIAR_AGORA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnENVIAR_AGORA.Location = New System.Drawing.Point(400, 405)
        Me.btnENVIAR_AGORA.Name = "btnENVIAR_AGORA"
        Me.btnENVIAR_AGORA.Size = New System.Drawing.Size(148, 20)
        Me.btnENVIAR_AGORA.TabIndex = 27
        Me.btnENVIAR_AGORA.Text = "Enviar agora"
        Me.btnENVIAR_AGORA.UseVisualStyleBackColor = True
        '
        'frmCONFIG_AVISOS_EMAIL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(560, 450)
        Me.Controls.Add(Me.btnENVIAR_AGORA)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.grpAGENDA)
        Me.Controls.Add(Me.grpSEM_ACESSO)
        Me.Controls.Add(Me.grpATRASO)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCONFIG_AVISOS_EMAIL"
        Me.Text = "Emails de Aviso"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpATRASO.ResumeLayout(False)
        Me.grpATRASO.PerformLayout()
        Me.grpSEM_ACESSO.ResumeLayout(False)
        Me.grpSEM_ACESSO.PerformLayout()
        Me.grpAGENDA.ResumeLayout(False)
        Me.grpAGENDA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpATRASO As System.Windows.Forms.GroupBox
    Friend WithEvents chkATRASO As System.Windows.Forms.CheckBox
    Friend WithEvents txtATRASO_DIAS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtATRASO_ASSUNTO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtATRASO_TEXTO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents grpSEM_ACESSO As System.Windows.Forms.GroupBox
    Friend WithEvents chkSEM_ACESSO As System.Windows.Forms.CheckBox
    Friend WithEvents txtSEM_ACESSO_DIAS As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSEM_ACESSO_ASSUNTO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSEM_ACESSO_TEXTO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents grpAGENDA As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboMOMENTO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtpDATA As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents mskHORA As Galnelia.ControlsNet.secMASKED
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnENVIAR_AGORA As Galnelia.ControlsNet.secBOTAO
End Class
