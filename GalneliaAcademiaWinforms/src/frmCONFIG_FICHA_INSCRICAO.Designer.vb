<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCONFIG_FICHA_INSCRICAO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCONFIG_FICHA_INSCRICAO))
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SecPANEL1 = New Galnelia.ControlsNet.secPANEL
        Me.SecPANEL2 = New Galnelia.ControlsNet.secPANEL
        Me.txtEXEMPLO = New System.Windows.Forms.RichTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnlDICA = New Galnelia.ControlsNet.secPANEL
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnCANCELAR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnARQUIVO = New Galnelia.ControlsNet.secFLATBOTAO
        Me.lblNOME_PESSOA = New System.Windows.Forms.Label
        Me.lblNOME_EMPRESA = New System.Windows.Forms.Label
        Me.lblCIDADE_EMPRESA = New System.Windows.Forms.Label
        Me.lblDIA_CORRENTE = New System.Windows.Forms.Label
        Me.lblMES_CORRENTE = New System.Windows.Forms.Label
        Me.lblANO_CORRENTE = New System.Windows.Forms.Label
        Me.lblENDERECO_PESSOA = New System.Windows.Forms.Label
        Me.lblBAIRRO_PESSOA = New System.Windows.Forms.Label
        Me.lblCIDADE_PESSOA = New System.Windows.Forms.Label
        Me.lblEMAIL_PESSOA = New System.Windows.Forms.Label
        Me.lblRG_PESSOA = New System.Windows.Forms.Label
        Me.lblCPF_PESSOA = New System.Windows.Forms.Label
        Me.lblFILIACAO_PAI = New System.Windows.Forms.Label
        Me.lblFILIACAO_MAE = New System.Windows.Forms.Label
        Me.lblFONE_PESSOA = New System.Windows.Forms.Label
        Me.lblCELULAR_PESSOA = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecPANEL1.SuspendLayout()
        Me.SecPANEL2.SuspendLayout()
        Me.pnlDICA.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 18)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Ficha de Inscrição"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.Galnelia.AcademiaWinforms.My.Resources.Resources.iESTADOCIVIL
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'SecPANEL1
        '
        Me.SecPANEL1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL1.BackColor = System.Drawing.Color.White
        Me.SecPANEL1.Controls.Add(Me.SecPANEL2)
        Me.SecPANEL1.Controls.Add(Me.Label3)
        Me.SecPANEL1.Controls.Add(Me.pnlDICA)
        Me.SecPANEL1.Location = New System.Drawing.Point(12, 59)
        Me.SecPANEL1.Name = "SecPANEL1"
        Me.SecPANEL1.Size = New System.Drawing.Size(649, 424)
        Me.SecPANEL1.TabIndex = 7
        '
        'SecPANEL2
        '
        Me.SecPANEL2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecPANEL2.Controls.Add(Me.txtEXEMPLO)
        Me.SecPANEL2.Location = New System.Drawing.Point(17, 26)
        Me.SecPANEL2.Name = "SecPANEL2"
        Me.SecPANEL2.Padding = New System.Windows.Forms.Padding(3)
        Me.SecPANEL2.Size = New System.Drawing.Size(613, 227)
        Me.SecPANEL2.TabIndex = 136
        '
        'txtEXEMPLO
        '
        Me.txtEXEMPLO.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEXEMPLO.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEXEMPLO.Location = New System.Drawing.Point(6, 6)
        Me.txtEXEMPLO.Name = "txtEXEMPLO"
        Me.txtEXEMPLO.Size = New System.Drawing.Size(601, 215)
        Me.txtEXEMPLO.TabIndex = 11
        Me.txtEXEMPLO.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 13)
        Me.Label3.TabIndex = 135
        Me.Label3.Text = "Conteúdo do arquivo"
        '
        'pnlDICA
        '
        Me.pnlDICA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDICA.BackColor = System.Drawing.SystemColors.Info
        Me.pnlDICA.Controls.Add(Me.lblCELULAR_PESSOA)
        Me.pnlDICA.Controls.Add(Me.lblFONE_PESSOA)
        Me.pnlDICA.Controls.Add(Me.lblFILIACAO_MAE)
        Me.pnlDICA.Controls.Add(Me.lblFILIACAO_PAI)
        Me.pnlDICA.Controls.Add(Me.lblCPF_PESSOA)
        Me.pnlDICA.Controls.Add(Me.lblRG_PESSOA)
        Me.pnlDICA.Controls.Add(Me.lblEMAIL_PESSOA)
        Me.pnlDICA.Controls.Add(Me.lblCIDADE_PESSOA)
        Me.pnlDICA.Controls.Add(Me.lblBAIRRO_PESSOA)
        Me.pnlDICA.Controls.Add(Me.lblENDERECO_PESSOA)
        Me.pnlDICA.Controls.Add(Me.lblANO_CORRENTE)
        Me.pnlDICA.Controls.Add(Me.lblMES_CORRENTE)
        Me.pnlDICA.Controls.Add(Me.lblDIA_CORRENTE)
        Me.pnlDICA.Controls.Add(Me.lblCIDADE_EMPRESA)
        Me.pnlDICA.Controls.Add(Me.lblNOME_EMPRESA)
        Me.pnlDICA.Controls.Add(Me.lblNOME_PESSOA)
        Me.pnlDICA.Controls.Add(Me.Label2)
        Me.pnlDICA.Location = New System.Drawing.Point(17, 259)
        Me.pnlDICA.Name = "pnlDICA"
        Me.pnlDICA.Padding = New System.Windows.Forms.Padding(3)
        Me.pnlDICA.Size = New System.Drawing.Size(613, 153)
        Me.pnlDICA.TabIndex = 134
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(607, 18)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Tags que podem ser utilizadas no arquivo"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(102, 489)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(84, 20)
        Me.btnCANCELAR.TabIndex = 9
        Me.btnCANCELAR.Text = "Fechar"
        Me.btnCANCELAR.UseVisualStyleBackColor = True
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(12, 489)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 8
        Me.btnCONCLUIR.Text = "Salvar"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'btnARQUIVO
        '
        Me.btnARQUIVO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnARQUIVO.FlatAppearance.BorderSize = 0
        Me.btnARQUIVO.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnARQUIVO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnARQUIVO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnARQUIVO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnARQUIVO.Image = Global.Galnelia.AcademiaWinforms.My.Resources.Resources.abrir
        Me.btnARQUIVO.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnARQUIVO.Location = New System.Drawing.Point(504, 20)
        Me.btnARQUIVO.Name = "btnARQUIVO"
        Me.btnARQUIVO.Size = New System.Drawing.Size(157, 32)
        Me.btnARQUIVO.TabIndex = 10
        Me.btnARQUIVO.TabStop = False
        Me.btnARQUIVO.Text = " Selecionar arquivo"
        Me.btnARQUIVO.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnARQUIVO.UseVisualStyleBackColor = True
        '
        'lblNOME_PESSOA
        '
        Me.lblNOME_PESSOA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNOME_PESSOA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblNOME_PESSOA.Location = New System.Drawing.Point(3, 31)
        Me.lblNOME_PESSOA.Name = "lblNOME_PESSOA"
        Me.lblNOME_PESSOA.Size = New System.Drawing.Size(251, 13)
        Me.lblNOME_PESSOA.TabIndex = 86
        Me.lblNOME_PESSOA.Text = "<NOME> Nome da pessoa"
        Me.lblNOME_PESSOA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNOME_EMPRESA
        '
        Me.lblNOME_EMPRESA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNOME_EMPRESA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblNOME_EMPRESA.Location = New System.Drawing.Point(3, 44)
        Me.lblNOME_EMPRESA.Name = "lblNOME_EMPRESA"
        Me.lblNOME_EMPRESA.Size = New System.Drawing.Size(251, 13)
        Me.lblNOME_EMPRESA.TabIndex = 87
        Me.lblNOME_EMPRESA.Text = "<EMPRESA> Nome da empresa principal"
        Me.lblNOME_EMPRESA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCIDADE_EMPRESA
        '
        Me.lblCIDADE_EMPRESA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCIDADE_EMPRESA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblCIDADE_EMPRESA.Location = New System.Drawing.Point(3, 57)
        Me.lblCIDADE_EMPRESA.Name = "lblCIDADE_EMPRESA"
        Me.lblCIDADE_EMPRESA.Size = New System.Drawing.Size(251, 13)
        Me.lblCIDADE_EMPRESA.TabIndex = 88
        Me.lblCIDADE_EMPRESA.Text = "<CIDADE> Cidade da empresa principal"
        Me.lblCIDADE_EMPRESA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDIA_CORRENTE
        '
        Me.lblDIA_CORRENTE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDIA_CORRENTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblDIA_CORRENTE.Location = New System.Drawing.Point(3, 70)
        Me.lblDIA_CORRENTE.Name = "lblDIA_CORRENTE"
        Me.lblDIA_CORRENTE.Size = New System.Drawing.Size(251, 13)
        Me.lblDIA_CORRENTE.TabIndex = 89
        Me.lblDIA_CORRENTE.Text = "<DIA> Dia corrente"
        Me.lblDIA_CORRENTE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMES_CORRENTE
        '
        Me.lblMES_CORRENTE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMES_CORRENTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblMES_CORRENTE.Location = New System.Drawing.Point(3, 83)
        Me.lblMES_CORRENTE.Name = "lblMES_CORRENTE"
        Me.lblMES_CORRENTE.Size = New System.Drawing.Size(251, 13)
        Me.lblMES_CORRENTE.TabIndex = 90
        Me.lblMES_CORRENTE.Text = "<MES> Mês corrente"
        Me.lblMES_CORRENTE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblANO_CORRENTE
        '
        Me.lblANO_CORRENTE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblANO_CORRENTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblANO_CORRENTE.Location = New System.Drawing.Point(3, 96)
        Me.lblANO_CORRENTE.Name = "lblANO_CORRENTE"
        Me.lblANO_CORRENTE.Size = New System.Drawing.Size(251, 13)
        Me.lblANO_CORRENTE.TabIndex = 91
        Me.lblANO_CORRENTE.Text = "<ANO> Ano corrente"
        Me.lblANO_CORRENTE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblENDERECO_PESSOA
        '
        Me.lblENDERECO_PESSOA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblENDERECO_PESSOA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblENDERECO_PESSOA.Location = New System.Drawing.Point(3, 109)
        Me.lblENDERECO_PESSOA.Name = "lblENDERECO_PESSOA"
        Me.lblENDERECO_PESSOA.Size = New System.Drawing.Size(251, 13)
        Me.lblENDERECO_PESSOA.TabIndex = 92
        Me.lblENDERECO_PESSOA.Text = "<ENDERECO> Endereço da pessoa"
        Me.lblENDERECO_PESSOA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBAIRRO_PESSOA
        '
        Me.lblBAIRRO_PESSOA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBAIRRO_PESSOA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblBAIRRO_PESSOA.Location = New System.Drawing.Point(3, 122)
        Me.lblBAIRRO_PESSOA.Name = "lblBAIRRO_PESSOA"
        Me.lblBAIRRO_PESSOA.Size = New System.Drawing.Size(251, 13)
        Me.lblBAIRRO_PESSOA.TabIndex = 93
        Me.lblBAIRRO_PESSOA.Text = "<BAIRRO> Bairro da pessoa"
        Me.lblBAIRRO_PESSOA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCIDADE_PESSOA
        '
        Me.lblCIDADE_PESSOA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCIDADE_PESSOA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblCIDADE_PESSOA.Location = New System.Drawing.Point(335, 31)
        Me.lblCIDADE_PESSOA.Name = "lblCIDADE_PESSOA"
        Me.lblCIDADE_PESSOA.Size = New System.Drawing.Size(251, 13)
        Me.lblCIDADE_PESSOA.TabIndex = 94
        Me.lblCIDADE_PESSOA.Text = "<CIDADE_PESSOA> Cidade da pessoa"
        Me.lblCIDADE_PESSOA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEMAIL_PESSOA
        '
        Me.lblEMAIL_PESSOA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEMAIL_PESSOA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblEMAIL_PESSOA.Location = New System.Drawing.Point(335, 44)
        Me.lblEMAIL_PESSOA.Name = "lblEMAIL_PESSOA"
        Me.lblEMAIL_PESSOA.Size = New System.Drawing.Size(251, 13)
        Me.lblEMAIL_PESSOA.TabIndex = 95
        Me.lblEMAIL_PESSOA.Text = "<EMAIL> E-mail da pessoa"
        Me.lblEMAIL_PESSOA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRG_PESSOA
        '
        Me.lblRG_PESSOA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRG_PESSOA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblRG_PESSOA.Location = New System.Drawing.Point(335, 57)
        Me.lblRG_PESSOA.Name = "lblRG_PESSOA"
        Me.lblRG_PESSOA.Size = New System.Drawing.Size(251, 13)
        Me.lblRG_PESSOA.TabIndex = 96
        Me.lblRG_PESSOA.Text = "<RG> RG da pessoa"
        Me.lblRG_PESSOA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCPF_PESSOA
        '
        Me.lblCPF_PESSOA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCPF_PESSOA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblCPF_PESSOA.Location = New System.Drawing.Point(335, 70)
        Me.lblCPF_PESSOA.Name = "lblCPF_PESSOA"
        Me.lblCPF_PESSOA.Size = New System.Drawing.Size(251, 13)
        Me.lblCPF_PESSOA.TabIndex = 97
        Me.lblCPF_PESSOA.Text = "<CPF> CPF da pessoa"
        Me.lblCPF_PESSOA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFILIACAO_PAI
        '
        Me.lblFILIACAO_PAI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILIACAO_PAI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblFILIACAO_PAI.Location = New System.Drawing.Point(335, 83)
        Me.lblFILIACAO_PAI.Name = "lblFILIACAO_PAI"
        Me.lblFILIACAO_PAI.Size = New System.Drawing.Size(251, 13)
        Me.lblFILIACAO_PAI.TabIndex = 98
        Me.lblFILIACAO_PAI.Text = "<FILIACAO_PAI> Nome do pai da pessoa"
        Me.lblFILIACAO_PAI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFILIACAO_MAE
        '
        Me.lblFILIACAO_MAE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILIACAO_MAE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblFILIACAO_MAE.Location = New System.Drawing.Point(335, 96)
        Me.lblFILIACAO_MAE.Name = "lblFILIACAO_MAE"
        Me.lblFILIACAO_MAE.Size = New System.Drawing.Size(264, 13)
        Me.lblFILIACAO_MAE.TabIndex = 99
        Me.lblFILIACAO_MAE.Text = "<FILIACAO_MAE> Nome da mãe da pessoa"
        Me.lblFILIACAO_MAE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFONE_PESSOA
        '
        Me.lblFONE_PESSOA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFONE_PESSOA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblFONE_PESSOA.Location = New System.Drawing.Point(335, 109)
        Me.lblFONE_PESSOA.Name = "lblFONE_PESSOA"
        Me.lblFONE_PESSOA.Size = New System.Drawing.Size(264, 13)
        Me.lblFONE_PESSOA.TabIndex = 100
        Me.lblFONE_PESSOA.Text = "<FONE> Telefone da pessoa"
        Me.lblFONE_PESSOA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCELULAR_PESSOA
        '
        Me.lblCELULAR_PESSOA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCELULAR_PESSOA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblCELULAR_PESSOA.Location = New System.Drawing.Point(335, 122)
        Me.lblCELULAR_PESSOA.Name = "lblCELULAR_PESSOA"
        Me.lblCELULAR_PESSOA.Size = New System.Drawing.Size(264, 13)
        Me.lblCELULAR_PESSOA.TabIndex = 101
        Me.lblCELULAR_PESSOA.Text = "<CELULAR> Celular da pessoa"
        Me.lblCELULAR_PESSOA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmCONFIG_FICHA_INSCRICAO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(673, 521)
        Me.Controls.Add(Me.btnARQUIVO)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.SecPANEL1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(681, 531)
        Me.Name = "frmCONFIG_FICHA_INSCRICAO"
        Me.Text = "Ficha de Inscrição"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecPANEL1.ResumeLayout(False)
        Me.SecPANEL1.PerformLayout()
        Me.SecPANEL2.ResumeLayout(False)
        Me.pnlDICA.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents SecPANEL1 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pnlDICA As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnARQUIVO As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents SecPANEL2 As Galnelia.ControlsNet.secPANEL
    Friend WithEvents txtEXEMPLO As System.Windows.Forms.RichTextBox
    Friend WithEvents lblCELULAR_PESSOA As System.Windows.Forms.Label
    Friend WithEvents lblFONE_PESSOA As System.Windows.Forms.Label
    Friend WithEvents lblFILIACAO_MAE As System.Windows.Forms.Label
    Friend WithEvents lblFILIACAO_PAI As System.Windows.Forms.Label
    Friend WithEvents lblCPF_PESSOA As System.Windows.Forms.Label
    Friend WithEvents lblRG_PESSOA As System.Windows.Forms.Label
    Friend WithEvents lblEMAIL_PESSOA As System.Windows.Forms.Label
    Friend WithEvents lblCIDADE_PESSOA As System.Windows.Forms.Label
    Friend WithEvents lblBAIRRO_PESSOA As System.Windows.Forms.Label
    Friend WithEvents lblENDERECO_PESSOA As System.Windows.Forms.Label
    Friend WithEvents lblANO_CORRENTE As System.Windows.Forms.Label
    Friend WithEvents lblMES_CORRENTE As System.Windows.Forms.Label
    Friend WithEvents lblDIA_CORRENTE As System.Windows.Forms.Label
    Friend WithEvents lblCIDADE_EMPRESA As System.Windows.Forms.Label
    Friend WithEvents lblNOME_EMPRESA As System.Windows.Forms.Label
    Friend WithEvents lblNOME_PESSOA As System.Windows.Forms.Label
End Class
