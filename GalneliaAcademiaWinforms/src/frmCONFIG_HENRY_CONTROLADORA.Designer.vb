<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCONFIG_HENRY_CONTROLADORA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCONFIG_HENRY_CONTROLADORA))
        Me.cmdCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.cmdCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.SecFLATBOTAO1 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnADD_PROCESSO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.cmbPROCESSO_FECHADO1 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbPROCESSO_ABERTO1 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbESTADO1 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.SecFLATBOTAO2 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.SecFLATBOTAO3 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.cmbPROCESSO_FECHADO2 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbPROCESSO_ABERTO2 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbESTADO2 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.SecFLATBOTAO4 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.SecFLATBOTAO5 = New Galnelia.ControlsNet.secFLATBOTAO
        Me.cmbPROCESSO_FECHADO3 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbPROCESSO_ABERTO3 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbESTADO3 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label9 = New System.Windows.Forms.Label
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCONCLUIR
        '
        Me.cmdCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCONCLUIR.Location = New System.Drawing.Point(12, 261)
        Me.cmdCONCLUIR.Name = "cmdCONCLUIR"
        Me.cmdCONCLUIR.Size = New System.Drawing.Size(80, 20)
        Me.cmdCONCLUIR.TabIndex = 2
        Me.cmdCONCLUIR.Text = "Concluir"
        Me.cmdCONCLUIR.UseVisualStyleBackColor = True
        '
        'cmdCANCELAR
        '
        Me.cmdCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCANCELAR.Location = New System.Drawing.Point(98, 261)
        Me.cmdCANCELAR.Name = "cmdCANCELAR"
        Me.cmdCANCELAR.Size = New System.Drawing.Size(80, 20)
        Me.cmdCANCELAR.TabIndex = 4
        Me.cmdCANCELAR.Text = "Cancelar"
        Me.cmdCANCELAR.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(398, 230)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SecFLATBOTAO1)
        Me.TabPage1.Controls.Add(Me.btnADD_PROCESSO)
        Me.TabPage1.Controls.Add(Me.cmbPROCESSO_FECHADO1)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.cmbPROCESSO_ABERTO1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.cmbESTADO1)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(390, 204)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Sensor 1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SecFLATBOTAO1
        '
        Me.SecFLATBOTAO1.BackColor = System.Drawing.Color.Transparent
        Me.SecFLATBOTAO1.BackgroundImage = My.Resources.Resources.adicionar
        Me.SecFLATBOTAO1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SecFLATBOTAO1.FlatAppearance.BorderSize = 0
        Me.SecFLATBOTAO1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SecFLATBOTAO1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.SecFLATBOTAO1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SecFLATBOTAO1.Location = New System.Drawing.Point(282, 144)
        Me.SecFLATBOTAO1.Name = "SecFLATBOTAO1"
        Me.SecFLATBOTAO1.Size = New System.Drawing.Size(21, 21)
        Me.SecFLATBOTAO1.TabIndex = 125
        Me.SecFLATBOTAO1.TabStop = False
        Me.ToolTip.SetToolTip(Me.SecFLATBOTAO1, "Atalho para inclusão de um novo processo")
        Me.SecFLATBOTAO1.UseVisualStyleBackColor = False
        '
        'btnADD_PROCESSO
        '
        Me.btnADD_PROCESSO.BackColor = System.Drawing.Color.Transparent
        Me.btnADD_PROCESSO.BackgroundImage = My.Resources.Resources.adicionar
        Me.btnADD_PROCESSO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnADD_PROCESSO.FlatAppearance.BorderSize = 0
        Me.btnADD_PROCESSO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnADD_PROCESSO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnADD_PROCESSO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnADD_PROCESSO.Location = New System.Drawing.Point(282, 92)
        Me.btnADD_PROCESSO.Name = "btnADD_PROCESSO"
        Me.btnADD_PROCESSO.Size = New System.Drawing.Size(21, 21)
        Me.btnADD_PROCESSO.TabIndex = 124
        Me.btnADD_PROCESSO.TabStop = False
        Me.ToolTip.SetToolTip(Me.btnADD_PROCESSO, "Atalho para inclusão de um novo processo")
        Me.btnADD_PROCESSO.UseVisualStyleBackColor = False
        '
        'cmbPROCESSO_FECHADO1
        '
        Me.cmbPROCESSO_FECHADO1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPROCESSO_FECHADO1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPROCESSO_FECHADO1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbPROCESSO_FECHADO1.FormattingEnabled = True
        Me.cmbPROCESSO_FECHADO1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbPROCESSO_FECHADO1.Location = New System.Drawing.Point(21, 144)
        Me.cmbPROCESSO_FECHADO1.Name = "cmbPROCESSO_FECHADO1"
        Me.cmbPROCESSO_FECHADO1.Size = New System.Drawing.Size(255, 21)
        Me.cmbPROCESSO_FECHADO1.TabIndex = 22
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(18, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(283, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Processo quando estado mudar para desativado"
        '
        'cmbPROCESSO_ABERTO1
        '
        Me.cmbPROCESSO_ABERTO1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPROCESSO_ABERTO1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPROCESSO_ABERTO1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbPROCESSO_ABERTO1.FormattingEnabled = True
        Me.cmbPROCESSO_ABERTO1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbPROCESSO_ABERTO1.Location = New System.Drawing.Point(21, 92)
        Me.cmbPROCESSO_ABERTO1.Name = "cmbPROCESSO_ABERTO1"
        Me.cmbPROCESSO_ABERTO1.Size = New System.Drawing.Size(255, 21)
        Me.cmbPROCESSO_ABERTO1.TabIndex = 20
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(263, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Processo quando estado mudar para ativado"
        '
        'cmbESTADO1
        '
        Me.cmbESTADO1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbESTADO1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbESTADO1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbESTADO1.FormattingEnabled = True
        Me.cmbESTADO1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbESTADO1.Location = New System.Drawing.Point(21, 40)
        Me.cmbESTADO1.Name = "cmbESTADO1"
        Me.cmbESTADO1.Size = New System.Drawing.Size(126, 21)
        Me.cmbESTADO1.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Estado normal"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SecFLATBOTAO2)
        Me.TabPage2.Controls.Add(Me.SecFLATBOTAO3)
        Me.TabPage2.Controls.Add(Me.cmbPROCESSO_FECHADO2)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.cmbPROCESSO_ABERTO2)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.cmbESTADO2)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(390, 204)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Sensor 2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'SecFLATBOTAO2
        '
        Me.SecFLATBOTAO2.BackColor = System.Drawing.Color.Transparent
        Me.SecFLATBOTAO2.BackgroundImage = My.Resources.Resources.adicionar
        Me.SecFLATBOTAO2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SecFLATBOTAO2.FlatAppearance.BorderSize = 0
        Me.SecFLATBOTAO2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SecFLATBOTAO2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.SecFLATBOTAO2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SecFLATBOTAO2.Location = New System.Drawing.Point(282, 144)
        Me.SecFLATBOTAO2.Name = "SecFLATBOTAO2"
        Me.SecFLATBOTAO2.Size = New System.Drawing.Size(21, 21)
        Me.SecFLATBOTAO2.TabIndex = 133
        Me.SecFLATBOTAO2.TabStop = False
        Me.ToolTip.SetToolTip(Me.SecFLATBOTAO2, "Atalho para inclusão de um novo processo")
        Me.SecFLATBOTAO2.UseVisualStyleBackColor = False
        '
        'SecFLATBOTAO3
        '
        Me.SecFLATBOTAO3.BackColor = System.Drawing.Color.Transparent
        Me.SecFLATBOTAO3.BackgroundImage = My.Resources.Resources.adicionar
        Me.SecFLATBOTAO3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SecFLATBOTAO3.FlatAppearance.BorderSize = 0
        Me.SecFLATBOTAO3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SecFLATBOTAO3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.SecFLATBOTAO3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SecFLATBOTAO3.Location = New System.Drawing.Point(282, 92)
        Me.SecFLATBOTAO3.Name = "SecFLATBOTAO3"
        Me.SecFLATBOTAO3.Size = New System.Drawing.Size(21, 21)
        Me.SecFLATBOTAO3.TabIndex = 132
        Me.SecFLATBOTAO3.TabStop = False
        Me.ToolTip.SetToolTip(Me.SecFLATBOTAO3, "Atalho para inclusão de um novo processo")
        Me.SecFLATBOTAO3.UseVisualStyleBackColor = False
        '
        'cmbPROCESSO_FECHADO2
        '
        Me.cmbPROCESSO_FECHADO2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPROCESSO_FECHADO2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPROCESSO_FECHADO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbPROCESSO_FECHADO2.FormattingEnabled = True
        Me.cmbPROCESSO_FECHADO2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbPROCESSO_FECHADO2.Location = New System.Drawing.Point(21, 144)
        Me.cmbPROCESSO_FECHADO2.Name = "cmbPROCESSO_FECHADO2"
        Me.cmbPROCESSO_FECHADO2.Size = New System.Drawing.Size(255, 21)
        Me.cmbPROCESSO_FECHADO2.TabIndex = 131
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(283, 13)
        Me.Label2.TabIndex = 130
        Me.Label2.Text = "Processo quando estado mudar para desativado"
        '
        'cmbPROCESSO_ABERTO2
        '
        Me.cmbPROCESSO_ABERTO2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPROCESSO_ABERTO2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPROCESSO_ABERTO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbPROCESSO_ABERTO2.FormattingEnabled = True
        Me.cmbPROCESSO_ABERTO2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbPROCESSO_ABERTO2.Location = New System.Drawing.Point(21, 92)
        Me.cmbPROCESSO_ABERTO2.Name = "cmbPROCESSO_ABERTO2"
        Me.cmbPROCESSO_ABERTO2.Size = New System.Drawing.Size(255, 21)
        Me.cmbPROCESSO_ABERTO2.TabIndex = 129
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(263, 13)
        Me.Label4.TabIndex = 128
        Me.Label4.Text = "Processo quando estado mudar para ativado"
        '
        'cmbESTADO2
        '
        Me.cmbESTADO2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbESTADO2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbESTADO2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbESTADO2.FormattingEnabled = True
        Me.cmbESTADO2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbESTADO2.Location = New System.Drawing.Point(21, 40)
        Me.cmbESTADO2.Name = "cmbESTADO2"
        Me.cmbESTADO2.Size = New System.Drawing.Size(126, 21)
        Me.cmbESTADO2.TabIndex = 127
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(18, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 13)
        Me.Label6.TabIndex = 126
        Me.Label6.Text = "Estado normal"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.SecFLATBOTAO4)
        Me.TabPage3.Controls.Add(Me.SecFLATBOTAO5)
        Me.TabPage3.Controls.Add(Me.cmbPROCESSO_FECHADO3)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.cmbPROCESSO_ABERTO3)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.cmbESTADO3)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(390, 204)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Sensor 3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'SecFLATBOTAO4
        '
        Me.SecFLATBOTAO4.BackColor = System.Drawing.Color.Transparent
        Me.SecFLATBOTAO4.BackgroundImage = My.Resources.Resources.adicionar
        Me.SecFLATBOTAO4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SecFLATBOTAO4.FlatAppearance.BorderSize = 0
        Me.SecFLATBOTAO4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SecFLATBOTAO4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.SecFLATBOTAO4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SecFLATBOTAO4.Location = New System.Drawing.Point(282, 144)
        Me.SecFLATBOTAO4.Name = "SecFLATBOTAO4"
        Me.SecFLATBOTAO4.Size = New System.Drawing.Size(21, 21)
        Me.SecFLATBOTAO4.TabIndex = 141
        Me.SecFLATBOTAO4.TabStop = False
        Me.ToolTip.SetToolTip(Me.SecFLATBOTAO4, "Atalho para inclusão de um novo processo")
        Me.SecFLATBOTAO4.UseVisualStyleBackColor = False
        '
        'SecFLATBOTAO5
        '
        Me.SecFLATBOTAO5.BackColor = System.Drawing.Color.Transparent
        Me.SecFLATBOTAO5.BackgroundImage = My.Resources.Resources.adicionar
        Me.SecFLATBOTAO5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SecFLATBOTAO5.FlatAppearance.BorderSize = 0
        Me.SecFLATBOTAO5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SecFLATBOTAO5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.SecFLATBOTAO5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SecFLATBOTAO5.Location = New System.Drawing.Point(282, 92)
        Me.SecFLATBOTAO5.Name = "SecFLATBOTAO5"
        Me.SecFLATBOTAO5.Size = New System.Drawing.Size(21, 21)
        Me.SecFLATBOTAO5.TabIndex = 140
        Me.SecFLATBOTAO5.TabStop = False
        Me.ToolTip.SetToolTip(Me.SecFLATBOTAO5, "Atalho para inclusão de um novo processo")
        Me.SecFLATBOTAO5.UseVisualStyleBackColor = False
        '
        'cmbPROCESSO_FECHADO3
        '
        Me.cmbPROCESSO_FECHADO3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPROCESSO_FECHADO3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPROCESSO_FECHADO3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbPROCESSO_FECHADO3.FormattingEnabled = True
        Me.cmbPROCESSO_FECHADO3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbPROCESSO_FECHADO3.Location = New System.Drawing.Point(21, 144)
        Me.cmbPROCESSO_FECHADO3.Name = "cmbPROCESSO_FECHADO3"
        Me.cmbPROCESSO_FECHADO3.Size = New System.Drawing.Size(255, 21)
        Me.cmbPROCESSO_FECHADO3.TabIndex = 139
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(18, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(283, 13)
        Me.Label7.TabIndex = 138
        Me.Label7.Text = "Processo quando estado mudar para desativado"
        '
        'cmbPROCESSO_ABERTO3
        '
        Me.cmbPROCESSO_ABERTO3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPROCESSO_ABERTO3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPROCESSO_ABERTO3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbPROCESSO_ABERTO3.FormattingEnabled = True
        Me.cmbPROCESSO_ABERTO3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbPROCESSO_ABERTO3.Location = New System.Drawing.Point(21, 92)
        Me.cmbPROCESSO_ABERTO3.Name = "cmbPROCESSO_ABERTO3"
        Me.cmbPROCESSO_ABERTO3.Size = New System.Drawing.Size(255, 21)
        Me.cmbPROCESSO_ABERTO3.TabIndex = 137
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(18, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(263, 13)
        Me.Label8.TabIndex = 136
        Me.Label8.Text = "Processo quando estado mudar para ativado"
        '
        'cmbESTADO3
        '
        Me.cmbESTADO3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbESTADO3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbESTADO3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cmbESTADO3.FormattingEnabled = True
        Me.cmbESTADO3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbESTADO3.Location = New System.Drawing.Point(21, 40)
        Me.cmbESTADO3.Name = "cmbESTADO3"
        Me.cmbESTADO3.Size = New System.Drawing.Size(126, 21)
        Me.cmbESTADO3.TabIndex = 135
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(18, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 13)
        Me.Label9.TabIndex = 134
        Me.Label9.Text = "Estado normal"
        '
        'frmCONFIG_HENRY_CONTROLADORA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(422, 290)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdCANCELAR)
        Me.Controls.Add(Me.cmdCONCLUIR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCONFIG_HENRY_CONTROLADORA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurar Controladora Henry"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents cmdCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents cmbPROCESSO_FECHADO1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbPROCESSO_ABERTO1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbESTADO1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents SecFLATBOTAO1 As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnADD_PROCESSO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents SecFLATBOTAO2 As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents SecFLATBOTAO3 As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents cmbPROCESSO_FECHADO2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbPROCESSO_ABERTO2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbESTADO2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents SecFLATBOTAO4 As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents SecFLATBOTAO5 As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents cmbPROCESSO_FECHADO3 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbPROCESSO_ABERTO3 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbESTADO3 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
