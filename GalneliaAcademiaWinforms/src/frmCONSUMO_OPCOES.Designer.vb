<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCONSUMO_OPCOES
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCONSUMO_OPCOES))
        Me.pnlGERAL = New Galnelia.ControlsNet.secPANEL()
        Me.cboFORMA_PAGTO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkPERGUNTAR_VISTA_PRAZO = New System.Windows.Forms.CheckBox()
        Me.chkIMPRIMIR_TICKET = New System.Windows.Forms.CheckBox()
        Me.chkEXIBIR_LOCALIZAR_DIGITAL = New System.Windows.Forms.CheckBox()
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO()
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO()
        Me.pnlGERAL.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlGERAL
        '
        Me.pnlGERAL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlGERAL.BackColor = System.Drawing.Color.White
        Me.pnlGERAL.Controls.Add(Me.cboFORMA_PAGTO)
        Me.pnlGERAL.Controls.Add(Me.Label2)
        Me.pnlGERAL.Controls.Add(Me.chkPERGUNTAR_VISTA_PRAZO)
        Me.pnlGERAL.Controls.Add(Me.chkIMPRIMIR_TICKET)
        Me.pnlGERAL.Controls.Add(Me.chkEXIBIR_LOCALIZAR_DIGITAL)
        Me.pnlGERAL.Location = New System.Drawing.Point(12, 12)
        Me.pnlGERAL.Name = "pnlGERAL"
        Me.pnlGERAL.Size = New System.Drawing.Size(413, 242)
        Me.pnlGERAL.TabIndex = 2
        '
        'cboFORMA_PAGTO
        '
        Me.cboFORMA_PAGTO.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFORMA_PAGTO.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFORMA_PAGTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFORMA_PAGTO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboFORMA_PAGTO.FormattingEnabled = True
        Me.cboFORMA_PAGTO.Location = New System.Drawing.Point(224, 178)
        Me.cboFORMA_PAGTO.Name = "cboFORMA_PAGTO"
        Me.cboFORMA_PAGTO.Size = New System.Drawing.Size(127, 21)
        Me.cboFORMA_PAGTO.TabIndex = 168
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 186)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(173, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Forma de pagamento padrão"
        '
        'chkPERGUNTAR_VISTA_PRAZO
        '
        Me.chkPERGUNTAR_VISTA_PRAZO.AutoSize = True
        Me.chkPERGUNTAR_VISTA_PRAZO.Location = New System.Drawing.Point(35, 83)
        Me.chkPERGUNTAR_VISTA_PRAZO.Name = "chkPERGUNTAR_VISTA_PRAZO"
        Me.chkPERGUNTAR_VISTA_PRAZO.Size = New System.Drawing.Size(201, 17)
        Me.chkPERGUNTAR_VISTA_PRAZO.TabIndex = 2
        Me.chkPERGUNTAR_VISTA_PRAZO.Text = "Perguntar 'a prazo' ou 'à vista'"
        Me.chkPERGUNTAR_VISTA_PRAZO.UseVisualStyleBackColor = True
        '
        'chkIMPRIMIR_TICKET
        '
        Me.chkIMPRIMIR_TICKET.AutoSize = True
        Me.chkIMPRIMIR_TICKET.Location = New System.Drawing.Point(35, 125)
        Me.chkIMPRIMIR_TICKET.Name = "chkIMPRIMIR_TICKET"
        Me.chkIMPRIMIR_TICKET.Size = New System.Drawing.Size(208, 17)
        Me.chkIMPRIMIR_TICKET.TabIndex = 1
        Me.chkIMPRIMIR_TICKET.Text = "Imprimir ticket ao fechar venda"
        Me.chkIMPRIMIR_TICKET.UseVisualStyleBackColor = True
        '
        'chkEXIBIR_LOCALIZAR_DIGITAL
        '
        Me.chkEXIBIR_LOCALIZAR_DIGITAL.AutoSize = True
        Me.chkEXIBIR_LOCALIZAR_DIGITAL.Location = New System.Drawing.Point(35, 41)
        Me.chkEXIBIR_LOCALIZAR_DIGITAL.Name = "chkEXIBIR_LOCALIZAR_DIGITAL"
        Me.chkEXIBIR_LOCALIZAR_DIGITAL.Size = New System.Drawing.Size(205, 17)
        Me.chkEXIBIR_LOCALIZAR_DIGITAL.TabIndex = 0
        Me.chkEXIBIR_LOCALIZAR_DIGITAL.Text = "Exibir 'Localizar com Biometria'"
        Me.chkEXIBIR_LOCALIZAR_DIGITAL.UseVisualStyleBackColor = True
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(99, 260)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 65
        Me.btnCANCELAR.Text = "Cancelar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(12, 260)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 64
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'frmCONSUMO_OPCOES
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(437, 292)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.pnlGERAL)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCONSUMO_OPCOES"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Opções"
        Me.pnlGERAL.ResumeLayout(False)
        Me.pnlGERAL.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlGERAL As Galnelia.ControlsNet.secPANEL
    Friend WithEvents chkEXIBIR_LOCALIZAR_DIGITAL As System.Windows.Forms.CheckBox
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents chkPERGUNTAR_VISTA_PRAZO As System.Windows.Forms.CheckBox
    Friend WithEvents chkIMPRIMIR_TICKET As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboFORMA_PAGTO As Galnelia.ControlsNet.secCOMBOBOX
End Class
