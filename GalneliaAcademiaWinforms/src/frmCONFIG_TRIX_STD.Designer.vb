Imports Galnelia.ControlsNet

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCONFIG_TRIX_STD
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCONFIG_TRIX_STD))
        Me.btnCONCLUIR = New Galnelia.ControlsNet.secBOTAO
        Me.btnCancelar = New Galnelia.ControlsNet.secBOTAO
        Me.lnkEnviarPrograma = New System.Windows.Forms.LinkLabel
        Me.lnkCfgPadrao = New System.Windows.Forms.LinkLabel
        Me.Label11 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.chkHABILITAR_OFF_DESCONECTAR = New System.Windows.Forms.CheckBox
        Me.cboCONTROLE_ACESSO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboVERSAO_FIRMWARE = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblVERSOES = New System.Windows.Forms.Label
        Me.txtPORTA = New Galnelia.ControlsNet.secTEXT
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtSENHATECNICA = New Galnelia.ControlsNet.secTEXT
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtMSGPADRAO = New Galnelia.ControlsNet.secTEXT
        Me.Label8 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.chkLEITORASNAOVERIFICAMDIGITAIS = New System.Windows.Forms.CheckBox
        Me.chk11 = New System.Windows.Forms.CheckBox
        Me.cboPadraoMag = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboMag = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboPadraoBarras = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboBarras = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboBIO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblLeitor2 = New System.Windows.Forms.Label
        Me.cboTECLADO = New Galnelia.ControlsNet.secCOMBOBOX
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboTipoLeitor2 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblTipoLeitor2 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.pnlPADRAO_CATRACA = New System.Windows.Forms.Panel
        Me.chkNAO_USAR_PADRAO_CATRACA = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTEMPO2 = New System.Windows.Forms.TextBox
        Me.txtTEMPO1 = New System.Windows.Forms.TextBox
        Me.cboRELE2 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboRELE1 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblRELE2 = New System.Windows.Forms.Label
        Me.lblRELE1 = New System.Windows.Forms.Label
        Me.cboSENSOR2 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.cboSENSOR1 = New Galnelia.ControlsNet.secCOMBOBOX
        Me.lblSENSOR2 = New System.Windows.Forms.Label
        Me.lblSENSOR1 = New System.Windows.Forms.Label
        Me.btnABRIR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnENVIAR = New Galnelia.ControlsNet.secFLATBOTAO
        Me.btnCOPIAR_OK = New Galnelia.ControlsNet.secBOTAO
        Me.btnCOPIAR_CANC = New Galnelia.ControlsNet.secBOTAO
        Me.Label21 = New System.Windows.Forms.Label
        Me.cboEQUIPAMENTO = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.pnlCOPIAR_ABRIR = New Galnelia.ControlsNet.secPANEL
        Me.SecBOTAO1 = New Galnelia.ControlsNet.secBOTAO
        Me.SecBOTAO2 = New Galnelia.ControlsNet.secBOTAO
        Me.Label15 = New System.Windows.Forms.Label
        Me.cboOUTRASCFGS = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.SecBOTAO3 = New Galnelia.ControlsNet.secBOTAO
        Me.SecBOTAO4 = New Galnelia.ControlsNet.secBOTAO
        Me.cboPADROES = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.pnlPADRAO_CATRACA.SuspendLayout()
        Me.pnlCOPIAR_ABRIR.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(12, 387)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(84, 20)
        Me.btnCONCLUIR.TabIndex = 1
        Me.btnCONCLUIR.Text = "Concluir"
        Me.btnCONCLUIR.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(102, 387)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(84, 20)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'lnkEnviarPrograma
        '
        Me.lnkEnviarPrograma.AutoSize = True
        Me.lnkEnviarPrograma.Location = New System.Drawing.Point(6, 234)
        Me.lnkEnviarPrograma.Name = "lnkEnviarPrograma"
        Me.lnkEnviarPrograma.Size = New System.Drawing.Size(160, 13)
        Me.lnkEnviarPrograma.TabIndex = 6
        Me.lnkEnviarPrograma.TabStop = True
        Me.lnkEnviarPrograma.Text = "Enviar programa residente"
        '
        'lnkCfgPadrao
        '
        Me.lnkCfgPadrao.AutoSize = True
        Me.lnkCfgPadrao.Location = New System.Drawing.Point(172, 234)
        Me.lnkCfgPadrao.Name = "lnkCfgPadrao"
        Me.lnkCfgPadrao.Size = New System.Drawing.Size(196, 13)
        Me.lnkCfgPadrao.TabIndex = 7
        Me.lnkCfgPadrao.TabStop = True
        Me.lnkCfgPadrao.Text = "Restaurar configurações padrões"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(50, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(260, 18)
        Me.Label11.TabIndex = 120
        Me.Label11.Text = "Configurações do Equipamento"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.iEQUIPS
        Me.PictureBox2.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 119
        Me.PictureBox2.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 55)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(515, 326)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chkHABILITAR_OFF_DESCONECTAR)
        Me.TabPage1.Controls.Add(Me.cboCONTROLE_ACESSO)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.cboVERSAO_FIRMWARE)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.lblVERSOES)
        Me.TabPage1.Controls.Add(Me.txtPORTA)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.txtSENHATECNICA)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.lnkCfgPadrao)
        Me.TabPage1.Controls.Add(Me.txtMSGPADRAO)
        Me.TabPage1.Controls.Add(Me.lnkEnviarPrograma)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(507, 300)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Principal"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chkHABILITAR_OFF_DESCONECTAR
        '
        Me.chkHABILITAR_OFF_DESCONECTAR.AutoSize = True
        Me.chkHABILITAR_OFF_DESCONECTAR.Location = New System.Drawing.Point(175, 192)
        Me.chkHABILITAR_OFF_DESCONECTAR.Name = "chkHABILITAR_OFF_DESCONECTAR"
        Me.chkHABILITAR_OFF_DESCONECTAR.Size = New System.Drawing.Size(240, 17)
        Me.chkHABILITAR_OFF_DESCONECTAR.TabIndex = 5
        Me.chkHABILITAR_OFF_DESCONECTAR.Text = "Habilitar offline quando desconectado"
        Me.chkHABILITAR_OFF_DESCONECTAR.UseVisualStyleBackColor = True
        Me.chkHABILITAR_OFF_DESCONECTAR.Visible = False
        '
        'cboCONTROLE_ACESSO
        '
        Me.cboCONTROLE_ACESSO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCONTROLE_ACESSO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboCONTROLE_ACESSO.FormattingEnabled = True
        Me.cboCONTROLE_ACESSO.Location = New System.Drawing.Point(175, 160)
        Me.cboCONTROLE_ACESSO.Name = "cboCONTROLE_ACESSO"
        Me.cboCONTROLE_ACESSO.Size = New System.Drawing.Size(196, 21)
        Me.cboCONTROLE_ACESSO.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(35, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 13)
        Me.Label3.TabIndex = 122
        Me.Label3.Text = "Controle de Acesso"
        '
        'cboVERSAO_FIRMWARE
        '
        Me.cboVERSAO_FIRMWARE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVERSAO_FIRMWARE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboVERSAO_FIRMWARE.FormattingEnabled = True
        Me.cboVERSAO_FIRMWARE.Location = New System.Drawing.Point(175, 133)
        Me.cboVERSAO_FIRMWARE.Name = "cboVERSAO_FIRMWARE"
        Me.cboVERSAO_FIRMWARE.Size = New System.Drawing.Size(73, 21)
        Me.cboVERSAO_FIRMWARE.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(35, 141)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 13)
        Me.Label20.TabIndex = 120
        Me.Label20.Text = "Versão de firmware"
        '
        'lblVERSOES
        '
        Me.lblVERSOES.BackColor = System.Drawing.SystemColors.Info
        Me.lblVERSOES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVERSOES.Location = New System.Drawing.Point(6, 254)
        Me.lblVERSOES.Name = "lblVERSOES"
        Me.lblVERSOES.Size = New System.Drawing.Size(495, 22)
        Me.lblVERSOES.TabIndex = 118
        Me.lblVERSOES.Text = "Para comunicação TCP IP, utilize versão 1.0.1 ou superior do programa residente"
        Me.lblVERSOES.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVERSOES.Visible = False
        '
        'txtPORTA
        '
        Me.txtPORTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtPORTA.Location = New System.Drawing.Point(175, 52)
        Me.txtPORTA.MaxLength = 5
        Me.txtPORTA.Name = "txtPORTA"
        Me.txtPORTA.Size = New System.Drawing.Size(70, 21)
        Me.txtPORTA.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(35, 60)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(81, 13)
        Me.Label19.TabIndex = 117
        Me.Label19.Text = "Porta TCP-IP"
        '
        'txtSENHATECNICA
        '
        Me.txtSENHATECNICA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtSENHATECNICA.Location = New System.Drawing.Point(175, 106)
        Me.txtSENHATECNICA.MaxLength = 16
        Me.txtSENHATECNICA.Name = "txtSENHATECNICA"
        Me.txtSENHATECNICA.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSENHATECNICA.Size = New System.Drawing.Size(196, 21)
        Me.txtSENHATECNICA.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(35, 114)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 13)
        Me.Label9.TabIndex = 115
        Me.Label9.Text = "Senha Técnica"
        '
        'txtMSGPADRAO
        '
        Me.txtMSGPADRAO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMSGPADRAO.Location = New System.Drawing.Point(175, 79)
        Me.txtMSGPADRAO.MaxLength = 16
        Me.txtMSGPADRAO.Name = "txtMSGPADRAO"
        Me.txtMSGPADRAO.Size = New System.Drawing.Size(196, 21)
        Me.txtMSGPADRAO.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(35, 87)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 13)
        Me.Label8.TabIndex = 113
        Me.Label8.Text = "Mensagem Padrão"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chkLEITORASNAOVERIFICAMDIGITAIS)
        Me.TabPage2.Controls.Add(Me.chk11)
        Me.TabPage2.Controls.Add(Me.cboPadraoMag)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.cboMag)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.cboPadraoBarras)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.cboBarras)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.cboBIO)
        Me.TabPage2.Controls.Add(Me.lblLeitor2)
        Me.TabPage2.Controls.Add(Me.cboTECLADO)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.cboTipoLeitor2)
        Me.TabPage2.Controls.Add(Me.lblTipoLeitor2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(507, 300)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Entrada de Dados"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkLEITORASNAOVERIFICAMDIGITAIS
        '
        Me.chkLEITORASNAOVERIFICAMDIGITAIS.AutoSize = True
        Me.chkLEITORASNAOVERIFICAMDIGITAIS.Location = New System.Drawing.Point(151, 125)
        Me.chkLEITORASNAOVERIFICAMDIGITAIS.Name = "chkLEITORASNAOVERIFICAMDIGITAIS"
        Me.chkLEITORASNAOVERIFICAMDIGITAIS.Size = New System.Drawing.Size(197, 17)
        Me.chkLEITORASNAOVERIFICAMDIGITAIS.TabIndex = 7
        Me.chkLEITORASNAOVERIFICAMDIGITAIS.Text = "Leitoras não verificam digitais"
        Me.chkLEITORASNAOVERIFICAMDIGITAIS.UseVisualStyleBackColor = True
        Me.chkLEITORASNAOVERIFICAMDIGITAIS.Visible = False
        '
        'chk11
        '
        Me.chk11.AutoSize = True
        Me.chk11.Location = New System.Drawing.Point(353, 100)
        Me.chk11.Name = "chk11"
        Me.chk11.Size = New System.Drawing.Size(79, 17)
        Me.chk11.TabIndex = 6
        Me.chk11.TabStop = False
        Me.chk11.Text = "Modo 1:1"
        Me.chk11.UseVisualStyleBackColor = True
        Me.chk11.Visible = False
        '
        'cboPadraoMag
        '
        Me.cboPadraoMag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPadraoMag.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPadraoMag.FormattingEnabled = True
        Me.cboPadraoMag.Items.AddRange(New Object() {"Modo auto-discriminativo", "Trilha 1 (alfanumérica)", "Trilha 2(numérica)", "Modo auto-discriminativo + especiais", "Especial no. 1 (trilha 2 hexadecimal)"})
        Me.cboPadraoMag.Location = New System.Drawing.Point(151, 256)
        Me.cboPadraoMag.Name = "cboPadraoMag"
        Me.cboPadraoMag.Size = New System.Drawing.Size(196, 21)
        Me.cboPadraoMag.TabIndex = 15
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(35, 264)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(108, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Padrão Magnético"
        '
        'cboMag
        '
        Me.cboMag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMag.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboMag.FormattingEnabled = True
        Me.cboMag.Items.AddRange(New Object() {"Desativado", "Entrada", "Saída", "Pergunta E/S"})
        Me.cboMag.Location = New System.Drawing.Point(151, 229)
        Me.cboMag.Name = "cboMag"
        Me.cboMag.Size = New System.Drawing.Size(196, 21)
        Me.cboMag.TabIndex = 13
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(34, 237)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Magnético"
        '
        'cboPadraoBarras
        '
        Me.cboPadraoBarras.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPadraoBarras.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboPadraoBarras.FormattingEnabled = True
        Me.cboPadraoBarras.Items.AddRange(New Object() {"Modo auto-discriminativo", "Código 25", "Código 25 intercalado", "Código 39", "Código 39 com dígito de verificação tipo A", "Código 39 com dígito de verificação tipo B", "Códigos EAN-13/UPC-A", "Códigos EAN-8", "Códigos EAN-13/UPC-A/EAN-8", "Códigos EAN-13/UPC-A/UPC-E", "Códigos EAN-13/UPC-A/EAN-8/UPC-E", "Código 128", "Modo auto-discriminativo + códigos especiais", "Código especial no. 1", "Código especial no. 2"})
        Me.cboPadraoBarras.Location = New System.Drawing.Point(151, 187)
        Me.cboPadraoBarras.Name = "cboPadraoBarras"
        Me.cboPadraoBarras.Size = New System.Drawing.Size(196, 21)
        Me.cboPadraoBarras.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(35, 195)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Padrão Barras"
        '
        'cboBarras
        '
        Me.cboBarras.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarras.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboBarras.FormattingEnabled = True
        Me.cboBarras.Items.AddRange(New Object() {"Desativado", "Entrada", "Saída", "Pergunta E/S"})
        Me.cboBarras.Location = New System.Drawing.Point(151, 160)
        Me.cboBarras.Name = "cboBarras"
        Me.cboBarras.Size = New System.Drawing.Size(196, 21)
        Me.cboBarras.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(35, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Barras"
        '
        'cboBIO
        '
        Me.cboBIO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboBIO.FormattingEnabled = True
        Me.cboBIO.Items.AddRange(New Object() {"Entrada", "Saída", "Pergunta E/S"})
        Me.cboBIO.Location = New System.Drawing.Point(151, 98)
        Me.cboBIO.Name = "cboBIO"
        Me.cboBIO.Size = New System.Drawing.Size(196, 21)
        Me.cboBIO.TabIndex = 5
        '
        'lblLeitor2
        '
        Me.lblLeitor2.AutoSize = True
        Me.lblLeitor2.Location = New System.Drawing.Point(35, 104)
        Me.lblLeitor2.Name = "lblLeitor2"
        Me.lblLeitor2.Size = New System.Drawing.Size(39, 13)
        Me.lblLeitor2.TabIndex = 4
        Me.lblLeitor2.Text = "Leitor"
        '
        'cboTECLADO
        '
        Me.cboTECLADO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTECLADO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTECLADO.FormattingEnabled = True
        Me.cboTECLADO.Items.AddRange(New Object() {"Desativado", "Entrada", "Saída", "Pergunta E/S"})
        Me.cboTECLADO.Location = New System.Drawing.Point(151, 29)
        Me.cboTECLADO.Name = "cboTECLADO"
        Me.cboTECLADO.Size = New System.Drawing.Size(196, 21)
        Me.cboTECLADO.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(35, 37)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Teclado"
        '
        'cboTipoLeitor2
        '
        Me.cboTipoLeitor2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoLeitor2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboTipoLeitor2.FormattingEnabled = True
        Me.cboTipoLeitor2.Items.AddRange(New Object() {"Desativado", "Biometria", "Proximidade"})
        Me.cboTipoLeitor2.Location = New System.Drawing.Point(151, 71)
        Me.cboTipoLeitor2.Name = "cboTipoLeitor2"
        Me.cboTipoLeitor2.Size = New System.Drawing.Size(196, 21)
        Me.cboTipoLeitor2.TabIndex = 3
        Me.cboTipoLeitor2.Visible = False
        '
        'lblTipoLeitor2
        '
        Me.lblTipoLeitor2.AutoSize = True
        Me.lblTipoLeitor2.Location = New System.Drawing.Point(35, 79)
        Me.lblTipoLeitor2.Name = "lblTipoLeitor2"
        Me.lblTipoLeitor2.Size = New System.Drawing.Size(67, 13)
        Me.lblTipoLeitor2.TabIndex = 2
        Me.lblTipoLeitor2.Text = "Tipo Leitor"
        Me.lblTipoLeitor2.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.pnlPADRAO_CATRACA)
        Me.TabPage3.Controls.Add(Me.txtTEMPO2)
        Me.TabPage3.Controls.Add(Me.txtTEMPO1)
        Me.TabPage3.Controls.Add(Me.cboRELE2)
        Me.TabPage3.Controls.Add(Me.cboRELE1)
        Me.TabPage3.Controls.Add(Me.lblRELE2)
        Me.TabPage3.Controls.Add(Me.lblRELE1)
        Me.TabPage3.Controls.Add(Me.cboSENSOR2)
        Me.TabPage3.Controls.Add(Me.cboSENSOR1)
        Me.TabPage3.Controls.Add(Me.lblSENSOR2)
        Me.TabPage3.Controls.Add(Me.lblSENSOR1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(507, 300)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Controladores de Acesso"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'pnlPADRAO_CATRACA
        '
        Me.pnlPADRAO_CATRACA.BackColor = System.Drawing.SystemColors.Info
        Me.pnlPADRAO_CATRACA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPADRAO_CATRACA.Controls.Add(Me.chkNAO_USAR_PADRAO_CATRACA)
        Me.pnlPADRAO_CATRACA.Controls.Add(Me.Label4)
        Me.pnlPADRAO_CATRACA.Location = New System.Drawing.Point(37, 163)
        Me.pnlPADRAO_CATRACA.Name = "pnlPADRAO_CATRACA"
        Me.pnlPADRAO_CATRACA.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlPADRAO_CATRACA.Size = New System.Drawing.Size(310, 95)
        Me.pnlPADRAO_CATRACA.TabIndex = 120
        '
        'chkNAO_USAR_PADRAO_CATRACA
        '
        Me.chkNAO_USAR_PADRAO_CATRACA.AutoSize = True
        Me.chkNAO_USAR_PADRAO_CATRACA.Checked = True
        Me.chkNAO_USAR_PADRAO_CATRACA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNAO_USAR_PADRAO_CATRACA.Location = New System.Drawing.Point(8, 67)
        Me.chkNAO_USAR_PADRAO_CATRACA.Name = "chkNAO_USAR_PADRAO_CATRACA"
        Me.chkNAO_USAR_PADRAO_CATRACA.Size = New System.Drawing.Size(246, 17)
        Me.chkNAO_USAR_PADRAO_CATRACA.TabIndex = 121
        Me.chkNAO_USAR_PADRAO_CATRACA.TabStop = False
        Me.chkNAO_USAR_PADRAO_CATRACA.Text = "Alterar configurações de catraca manualmente"
        Me.chkNAO_USAR_PADRAO_CATRACA.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Location = New System.Drawing.Point(5, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(298, 59)
        Me.Label4.TabIndex = 120
        Me.Label4.Text = "As configurações de acionamento e sensores foram configurados automaticamente para" & _
            " uso de catracas. Caso queira alterar as configurações manualmente, use a opçã" & _
            "o abaixo."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTEMPO2
        '
        Me.txtTEMPO2.Location = New System.Drawing.Point(305, 122)
        Me.txtTEMPO2.Name = "txtTEMPO2"
        Me.txtTEMPO2.Size = New System.Drawing.Size(42, 21)
        Me.txtTEMPO2.TabIndex = 5
        '
        'txtTEMPO1
        '
        Me.txtTEMPO1.Location = New System.Drawing.Point(305, 94)
        Me.txtTEMPO1.Name = "txtTEMPO1"
        Me.txtTEMPO1.Size = New System.Drawing.Size(42, 21)
        Me.txtTEMPO1.TabIndex = 3
        '
        'cboRELE2
        '
        Me.cboRELE2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRELE2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboRELE2.FormattingEnabled = True
        Me.cboRELE2.Items.AddRange(New Object() {"Desativado", "Entrada", "Saida", "Ambos", "Acionado"})
        Me.cboRELE2.Location = New System.Drawing.Point(151, 122)
        Me.cboRELE2.Name = "cboRELE2"
        Me.cboRELE2.Size = New System.Drawing.Size(143, 21)
        Me.cboRELE2.TabIndex = 4
        '
        'cboRELE1
        '
        Me.cboRELE1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRELE1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboRELE1.FormattingEnabled = True
        Me.cboRELE1.Items.AddRange(New Object() {"Desativado", "Entrada", "Saida", "Ambos", "Acionado"})
        Me.cboRELE1.Location = New System.Drawing.Point(151, 95)
        Me.cboRELE1.Name = "cboRELE1"
        Me.cboRELE1.Size = New System.Drawing.Size(143, 21)
        Me.cboRELE1.TabIndex = 2
        '
        'lblRELE2
        '
        Me.lblRELE2.AutoSize = True
        Me.lblRELE2.Location = New System.Drawing.Point(34, 130)
        Me.lblRELE2.Name = "lblRELE2"
        Me.lblRELE2.Size = New System.Drawing.Size(32, 13)
        Me.lblRELE2.TabIndex = 107
        Me.lblRELE2.Text = "Relé"
        '
        'lblRELE1
        '
        Me.lblRELE1.AutoSize = True
        Me.lblRELE1.Location = New System.Drawing.Point(34, 102)
        Me.lblRELE1.Name = "lblRELE1"
        Me.lblRELE1.Size = New System.Drawing.Size(32, 13)
        Me.lblRELE1.TabIndex = 106
        Me.lblRELE1.Text = "Relé"
        '
        'cboSENSOR2
        '
        Me.cboSENSOR2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSENSOR2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSENSOR2.FormattingEnabled = True
        Me.cboSENSOR2.Items.AddRange(New Object() {"Desativado", "Controla Entrada", "Controla Saida", "Relé 1", "Relé 2"})
        Me.cboSENSOR2.Location = New System.Drawing.Point(151, 56)
        Me.cboSENSOR2.Name = "cboSENSOR2"
        Me.cboSENSOR2.Size = New System.Drawing.Size(196, 21)
        Me.cboSENSOR2.TabIndex = 1
        '
        'cboSENSOR1
        '
        Me.cboSENSOR1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSENSOR1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboSENSOR1.FormattingEnabled = True
        Me.cboSENSOR1.Items.AddRange(New Object() {"Desativado", "Controla Entrada", "Controla Saida", "Relé 1", "Relé 2"})
        Me.cboSENSOR1.Location = New System.Drawing.Point(151, 29)
        Me.cboSENSOR1.Name = "cboSENSOR1"
        Me.cboSENSOR1.Size = New System.Drawing.Size(196, 21)
        Me.cboSENSOR1.TabIndex = 0
        '
        'lblSENSOR2
        '
        Me.lblSENSOR2.AutoSize = True
        Me.lblSENSOR2.Location = New System.Drawing.Point(34, 64)
        Me.lblSENSOR2.Name = "lblSENSOR2"
        Me.lblSENSOR2.Size = New System.Drawing.Size(47, 13)
        Me.lblSENSOR2.TabIndex = 1
        Me.lblSENSOR2.Text = "Sensor"
        '
        'lblSENSOR1
        '
        Me.lblSENSOR1.AutoSize = True
        Me.lblSENSOR1.Location = New System.Drawing.Point(34, 36)
        Me.lblSENSOR1.Name = "lblSENSOR1"
        Me.lblSENSOR1.Size = New System.Drawing.Size(47, 13)
        Me.lblSENSOR1.TabIndex = 0
        Me.lblSENSOR1.Text = "Sensor"
        '
        'btnABRIR
        '
        Me.btnABRIR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnABRIR.FlatAppearance.BorderSize = 0
        Me.btnABRIR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnABRIR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnABRIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnABRIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnABRIR.Image = My.Resources.Resources.abrir
        Me.btnABRIR.Location = New System.Drawing.Point(312, 12)
        Me.btnABRIR.Name = "btnABRIR"
        Me.btnABRIR.Size = New System.Drawing.Size(104, 32)
        Me.btnABRIR.TabIndex = 171
        Me.btnABRIR.TabStop = False
        Me.btnABRIR.Text = "Abrir"
        Me.btnABRIR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnABRIR.UseVisualStyleBackColor = True
        '
        'btnENVIAR
        '
        Me.btnENVIAR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnENVIAR.FlatAppearance.BorderSize = 0
        Me.btnENVIAR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnENVIAR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnENVIAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnENVIAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnENVIAR.Image = My.Resources.Resources.enviar
        Me.btnENVIAR.Location = New System.Drawing.Point(422, 12)
        Me.btnENVIAR.Name = "btnENVIAR"
        Me.btnENVIAR.Size = New System.Drawing.Size(104, 32)
        Me.btnENVIAR.TabIndex = 170
        Me.btnENVIAR.TabStop = False
        Me.btnENVIAR.Text = "Enviar"
        Me.btnENVIAR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnENVIAR.UseVisualStyleBackColor = True
        '
        'btnCOPIAR_OK
        '
        Me.btnCOPIAR_OK.Location = New System.Drawing.Point(136, 93)
        Me.btnCOPIAR_OK.Name = "btnCOPIAR_OK"
        Me.btnCOPIAR_OK.Size = New System.Drawing.Size(84, 20)
        Me.btnCOPIAR_OK.TabIndex = 16
        Me.btnCOPIAR_OK.Text = "OK"
        Me.btnCOPIAR_OK.UseVisualStyleBackColor = True
        '
        'btnCOPIAR_CANC
        '
        Me.btnCOPIAR_CANC.Location = New System.Drawing.Point(226, 93)
        Me.btnCOPIAR_CANC.Name = "btnCOPIAR_CANC"
        Me.btnCOPIAR_CANC.Size = New System.Drawing.Size(84, 20)
        Me.btnCOPIAR_CANC.TabIndex = 15
        Me.btnCOPIAR_CANC.Text = "Cancelar"
        Me.btnCOPIAR_CANC.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(22, 40)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(69, 13)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "Equipamento"
        '
        'cboEQUIPAMENTO
        '
        Me.cboEQUIPAMENTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEQUIPAMENTO.FormattingEnabled = True
        Me.cboEQUIPAMENTO.Location = New System.Drawing.Point(23, 56)
        Me.cboEQUIPAMENTO.Name = "cboEQUIPAMENTO"
        Me.cboEQUIPAMENTO.Size = New System.Drawing.Size(266, 21)
        Me.cboEQUIPAMENTO.TabIndex = 13
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(3, 12)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(299, 22)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "Abrir configurações de outro equipamento"
        '
        'pnlCOPIAR_ABRIR
        '
        Me.pnlCOPIAR_ABRIR.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.SecBOTAO1)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.SecBOTAO2)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.Label15)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.cboOUTRASCFGS)
        Me.pnlCOPIAR_ABRIR.Controls.Add(Me.Label16)
        Me.pnlCOPIAR_ABRIR.Location = New System.Drawing.Point(204, 377)
        Me.pnlCOPIAR_ABRIR.Name = "pnlCOPIAR_ABRIR"
        Me.pnlCOPIAR_ABRIR.Size = New System.Drawing.Size(333, 124)
        Me.pnlCOPIAR_ABRIR.TabIndex = 172
        Me.pnlCOPIAR_ABRIR.Visible = False
        '
        'SecBOTAO1
        '
        Me.SecBOTAO1.Location = New System.Drawing.Point(136, 93)
        Me.SecBOTAO1.Name = "SecBOTAO1"
        Me.SecBOTAO1.Size = New System.Drawing.Size(84, 20)
        Me.SecBOTAO1.TabIndex = 16
        Me.SecBOTAO1.Text = "OK"
        Me.SecBOTAO1.UseVisualStyleBackColor = True
        '
        'SecBOTAO2
        '
        Me.SecBOTAO2.Location = New System.Drawing.Point(226, 93)
        Me.SecBOTAO2.Name = "SecBOTAO2"
        Me.SecBOTAO2.Size = New System.Drawing.Size(84, 20)
        Me.SecBOTAO2.TabIndex = 15
        Me.SecBOTAO2.Text = "Cancelar"
        Me.SecBOTAO2.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(22, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(81, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Equipamento"
        '
        'cboOUTRASCFGS
        '
        Me.cboOUTRASCFGS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOUTRASCFGS.FormattingEnabled = True
        Me.cboOUTRASCFGS.Location = New System.Drawing.Point(23, 56)
        Me.cboOUTRASCFGS.Name = "cboOUTRASCFGS"
        Me.cboOUTRASCFGS.Size = New System.Drawing.Size(266, 21)
        Me.cboOUTRASCFGS.TabIndex = 13
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(3, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(299, 22)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Abrir configurações de outro equipamento"
        '
        'SecBOTAO3
        '
        Me.SecBOTAO3.Location = New System.Drawing.Point(115, 82)
        Me.SecBOTAO3.Name = "SecBOTAO3"
        Me.SecBOTAO3.Size = New System.Drawing.Size(84, 20)
        Me.SecBOTAO3.TabIndex = 16
        Me.SecBOTAO3.Text = "OK"
        Me.SecBOTAO3.UseVisualStyleBackColor = True
        '
        'SecBOTAO4
        '
        Me.SecBOTAO4.Location = New System.Drawing.Point(205, 82)
        Me.SecBOTAO4.Name = "SecBOTAO4"
        Me.SecBOTAO4.Size = New System.Drawing.Size(84, 20)
        Me.SecBOTAO4.TabIndex = 15
        Me.SecBOTAO4.Text = "Cancelar"
        Me.SecBOTAO4.UseVisualStyleBackColor = True
        '
        'cboPADROES
        '
        Me.cboPADROES.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPADROES.FormattingEnabled = True
        Me.cboPADROES.Items.AddRange(New Object() {"Padrão Relógio Ponto", "Padrão Catraca"})
        Me.cboPADROES.Location = New System.Drawing.Point(0, 0)
        Me.cboPADROES.Name = "cboPADROES"
        Me.cboPADROES.Size = New System.Drawing.Size(266, 21)
        Me.cboPADROES.TabIndex = 13
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(3, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(299, 22)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "Restauarar padrões para... "
        '
        'frmCONFIG_TRIX_STD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(538, 419)
        Me.Controls.Add(Me.pnlCOPIAR_ABRIR)
        Me.Controls.Add(Me.btnABRIR)
        Me.Controls.Add(Me.btnENVIAR)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCONFIG_TRIX_STD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurações"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.pnlPADRAO_CATRACA.ResumeLayout(False)
        Me.pnlPADRAO_CATRACA.PerformLayout()
        Me.pnlCOPIAR_ABRIR.ResumeLayout(False)
        Me.pnlCOPIAR_ABRIR.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCancelar As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents lnkEnviarPrograma As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCfgPadrao As System.Windows.Forms.LinkLabel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSENHATECNICA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtMSGPADRAO As Galnelia.ControlsNet.secTEXT
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cboBIO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblLeitor2 As System.Windows.Forms.Label
    Friend WithEvents cboTECLADO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboTipoLeitor2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblTipoLeitor2 As System.Windows.Forms.Label
    Friend WithEvents cboPadraoBarras As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboBarras As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboPadraoMag As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboMag As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents chk11 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSENSOR2 As System.Windows.Forms.Label
    Friend WithEvents lblSENSOR1 As System.Windows.Forms.Label
    Friend WithEvents cboSENSOR2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboSENSOR1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboRELE2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents cboRELE1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblRELE2 As System.Windows.Forms.Label
    Friend WithEvents lblRELE1 As System.Windows.Forms.Label
    Friend WithEvents txtTEMPO2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTEMPO1 As System.Windows.Forms.TextBox
    Friend WithEvents btnABRIR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnENVIAR As Galnelia.ControlsNet.secFLATBOTAO
    Friend WithEvents btnCOPIAR_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCOPIAR_CANC As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cboEQUIPAMENTO As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents pnlCOPIAR_ABRIR As Galnelia.ControlsNet.secPANEL
    Friend WithEvents SecBOTAO1 As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents SecBOTAO2 As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cboOUTRASCFGS As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents SecBOTAO3 As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents SecBOTAO4 As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents cboPADROES As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtPORTA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblVERSOES As System.Windows.Forms.Label
    Friend WithEvents cboVERSAO_FIRMWARE As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cboCONTROLE_ACESSO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlPADRAO_CATRACA As System.Windows.Forms.Panel
    Friend WithEvents chkNAO_USAR_PADRAO_CATRACA As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkHABILITAR_OFF_DESCONECTAR As System.Windows.Forms.CheckBox
    Friend WithEvents chkLEITORASNAOVERIFICAMDIGITAIS As System.Windows.Forms.CheckBox
End Class
