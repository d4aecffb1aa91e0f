<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFILTRO4_DADOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFILTRO4_DADOS))
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.Panel1 = New Galnelia.ControlsNet.secPANEL
        Me.txtDESCRICAO = New Galnelia.ControlsNet.secTEXT
        Me.lnkPROCESSOS = New System.Windows.Forms.LinkLabel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblSUBTITULO = New System.Windows.Forms.Label
        Me.lblTITULO = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.pnlPROCESSO = New Galnelia.ControlsNet.secPANEL
        Me.cboPROC_LIBERADO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label66 = New System.Windows.Forms.Label
        Me.cboPROC_NEGADO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label67 = New System.Windows.Forms.Label
        Me.cmdPROC_FECHAR = New Galnelia.ControlsNet.secBOTAO
        Me.Label65 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPROCESSO.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(100, 194)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(81, 20)
        Me.btnCANCELAR.TabIndex = 19
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(13, 194)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(81, 20)
        Me.btnCONCLUIR.TabIndex = 18
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.txtDESCRICAO)
        Me.Panel1.Controls.Add(Me.lnkPROCESSOS)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(694, 117)
        Me.Panel1.TabIndex = 17
        '
        'txtDESCRICAO
        '
        Me.txtDESCRICAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDESCRICAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtDESCRICAO.Location = New System.Drawing.Point(114, 61)
        Me.txtDESCRICAO.MaxLength = 50
        Me.txtDESCRICAO.Name = "txtDESCRICAO"
        Me.txtDESCRICAO.Size = New System.Drawing.Size(343, 21)
        Me.txtDESCRICAO.TabIndex = 0
        '
        'lnkPROCESSOS
        '
        Me.lnkPROCESSOS.AutoSize = True
        Me.lnkPROCESSOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPROCESSOS.Location = New System.Drawing.Point(511, 69)
        Me.lnkPROCESSOS.Name = "lnkPROCESSOS"
        Me.lnkPROCESSOS.Size = New System.Drawing.Size(64, 13)
        Me.lnkPROCESSOS.TabIndex = 163
        Me.lnkPROCESSOS.TabStop = True
        Me.lnkPROCESSOS.Text = "Processos"
        Me.lnkPROCESSOS.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Descrição"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Dados de Identificação"
        '
        'lblSUBTITULO
        '
        Me.lblSUBTITULO.AutoSize = True
        Me.lblSUBTITULO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSUBTITULO.Location = New System.Drawing.Point(100, 31)
        Me.lblSUBTITULO.Name = "lblSUBTITULO"
        Me.lblSUBTITULO.Size = New System.Drawing.Size(89, 13)
        Me.lblSUBTITULO.TabIndex = 22
        Me.lblSUBTITULO.Text = "Incluir - Editar"
        '
        'lblTITULO
        '
        Me.lblTITULO.AutoSize = True
        Me.lblTITULO.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTITULO.Location = New System.Drawing.Point(50, 26)
        Me.lblTITULO.Name = "lblTITULO"
        Me.lblTITULO.Size = New System.Drawing.Size(34, 18)
        Me.lblTITULO.TabIndex = 21
        Me.lblTITULO.Text = "# |"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.iCLASSIF
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 20
        Me.PictureBox1.TabStop = False
        '
        'pnlPROCESSO
        '
        Me.pnlPROCESSO.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlPROCESSO.Controls.Add(Me.cboPROC_LIBERADO)
        Me.pnlPROCESSO.Controls.Add(Me.Label66)
        Me.pnlPROCESSO.Controls.Add(Me.cboPROC_NEGADO)
        Me.pnlPROCESSO.Controls.Add(Me.Label67)
        Me.pnlPROCESSO.Controls.Add(Me.cmdPROC_FECHAR)
        Me.pnlPROCESSO.Controls.Add(Me.Label65)
        Me.pnlPROCESSO.Location = New System.Drawing.Point(679, 12)
        Me.pnlPROCESSO.Name = "pnlPROCESSO"
        Me.pnlPROCESSO.Size = New System.Drawing.Size(318, 211)
        Me.pnlPROCESSO.TabIndex = 164
        Me.pnlPROCESSO.Visible = False
        '
        'cboPROC_LIBERADO
        '
        Me.cboPROC_LIBERADO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPROC_LIBERADO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPROC_LIBERADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPROC_LIBERADO.FormattingEnabled = True
        Me.cboPROC_LIBERADO.Location = New System.Drawing.Point(12, 72)
        Me.cboPROC_LIBERADO.MaxLength = 50
        Me.cboPROC_LIBERADO.Name = "cboPROC_LIBERADO"
        Me.cboPROC_LIBERADO.Size = New System.Drawing.Size(289, 21)
        Me.cboPROC_LIBERADO.TabIndex = 59
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(8, 54)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(100, 13)
        Me.Label66.TabIndex = 62
        Me.Label66.Text = "Acesso Liberado"
        '
        'cboPROC_NEGADO
        '
        Me.cboPROC_NEGADO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPROC_NEGADO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPROC_NEGADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPROC_NEGADO.FormattingEnabled = True
        Me.cboPROC_NEGADO.Location = New System.Drawing.Point(12, 129)
        Me.cboPROC_NEGADO.MaxLength = 50
        Me.cboPROC_NEGADO.Name = "cboPROC_NEGADO"
        Me.cboPROC_NEGADO.Size = New System.Drawing.Size(289, 21)
        Me.cboPROC_NEGADO.TabIndex = 60
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(8, 111)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(94, 13)
        Me.Label67.TabIndex = 61
        Me.Label67.Text = "Acesso Negado"
        '
        'cmdPROC_FECHAR
        '
        Me.cmdPROC_FECHAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPROC_FECHAR.Location = New System.Drawing.Point(218, 181)
        Me.cmdPROC_FECHAR.Name = "cmdPROC_FECHAR"
        Me.cmdPROC_FECHAR.Size = New System.Drawing.Size(87, 20)
        Me.cmdPROC_FECHAR.TabIndex = 28
        Me.cmdPROC_FECHAR.Text = "Fechar"
        Me.cmdPROC_FECHAR.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(8, 9)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(316, 34)
        Me.Label65.TabIndex = 27
        Me.Label65.Text = "Selecione o processo que deve ser executado para cada evento"
        '
        'frmFILTRO4_DADOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(720, 228)
        Me.Controls.Add(Me.pnlPROCESSO)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblSUBTITULO)
        Me.Controls.Add(Me.lblTITULO)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmFILTRO4_DADOS"
        Me.Text = "Cadastro de"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPROCESSO.ResumeLayout(False)
        Me.pnlPROCESSO.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Panel1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents txtDESCRICAO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSUBTITULO As System.Windows.Forms.Label
    Friend WithEvents lblTITULO As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lnkPROCESSOS As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlPROCESSO As Galnelia.ControlsNet.secPANEL
    Friend WithEvents cboPROC_LIBERADO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents cboPROC_NEGADO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents cmdPROC_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label65 As System.Windows.Forms.Label
End Class
