<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmINNERCONFIG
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
        Me.tbcGERAL = New System.Windows.Forms.TabControl()
        Me.tbpGERAL = New System.Windows.Forms.TabPage()
        Me.tbpACESSO = New System.Windows.Forms.TabPage()
        Me.tbpMENSAGENS = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMODO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.chkONOFF = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboTIPO_LEITOR = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboLEITOR1 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboLEITOR2 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboBIOMETRICO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.chkTECLADO = New System.Windows.Forms.CheckBox()
        Me.chkDIGITAIS = New System.Windows.Forms.CheckBox()
        Me.chkDOIS_WIEGAND = New System.Windows.Forms.CheckBox()
        Me.chkMSG_LEITOR2 = New System.Windows.Forms.CheckBox()
        Me.chkINVERTIDA = New System.Windows.Forms.CheckBox()
        Me.chkOCULTAR = New System.Windows.Forms.CheckBox()
        Me.chkPASSAGEM_FORCADA = New System.Windows.Forms.CheckBox()
        Me.chkMEMORIA_CHEIA = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboACESSO = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboREG_PROXIMIDADE = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboREG_BIOMETRIA = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboREG_NEGADOS = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudDIGITOS = New System.Windows.Forms.NumericUpDown()
        Me.chkPADRAO_TOPDATA = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtEMPRESA = New Galnelia.ControlsNet.secTEXT()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtMASTER = New Galnelia.ControlsNet.secTEXT()
        Me.chkMASTER_LIBERA = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudREVISTA = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboRELE1 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.nudTEMPO_RELE1 = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboRELE2 = New Galnelia.ControlsNet.secCOMBOBOX()
        Me.nudTEMPO_RELE2 = New System.Windows.Forms.NumericUpDown()
        Me.chkRELES_ON = New System.Windows.Forms.CheckBox()
        Me.chkNAO_ACIONAR_FUNCAO = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkPADRAO_DATA = New System.Windows.Forms.CheckBox()
        Me.txtPADRAO_L1 = New Galnelia.ControlsNet.secTEXT()
        Me.txtPADRAO_L2 = New Galnelia.ControlsNet.secTEXT()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.chkENTRADA_DATA = New System.Windows.Forms.CheckBox()
        Me.txtENTRADA_L1 = New Galnelia.ControlsNet.secTEXT()
        Me.txtENTRADA_L2 = New Galnelia.ControlsNet.secTEXT()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.chkSAIDA_DATA = New System.Windows.Forms.CheckBox()
        Me.txtSAIDA_L1 = New Galnelia.ControlsNet.secTEXT()
        Me.txtSAIDA_L2 = New Galnelia.ControlsNet.secTEXT()
        Me.btnENVIAR = New Galnelia.ControlsNet.secBOTAO()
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
        Me.Label1.Text = "Topdata Inner |"
        Me.Label1.AutoSize = True
        '
        'lblSTATUS
        '
        Me.lblSTATUS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.Location = New System.Drawing.Point(160, 15)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(120, 13)
        Me.lblSTATUS.TabIndex = 1
        Me.lblSTATUS.Text = "Configurações"
        Me.lblSTATUS.AutoSize = True
        '
        'tbcGERAL
        '
        Me.tbcGERAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbcGERAL.Location = New System.Drawing.Point(12, 40)
        Me.tbcGERAL.Name = "tbcGERAL"
        Me.tbcGERAL.Size = New System.Drawing.Size(520, 330)
        Me.tbcGERAL.TabIndex = 2
        '
        'tbpGERAL
        '
        Me.tbpGERAL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpGERAL.Location = New System.Drawing.Point(4, 22)
        Me.tbpGERAL.Name = "tbpGERAL"
        Me.tbpGERAL.Size = New System.Drawing.Size(512, 304)
        Me.tbpGERAL.TabIndex = 3
        Me.tbpGERAL.Text = "Geral"
        '
        'tbpACESSO
        '
        Me.tbpACESSO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpACESSO.Location = New System.Drawing.Point(4, 22)
        Me.tbpACESSO.Name = "tbpACESSO"
        Me.tbpACESSO.Size = New System.Drawing.Size(512, 304)
        Me.tbpACESSO.TabIndex = 4
        Me.tbpACESSO.Text = "Acesso"
        '
        'tbpMENSAGENS
        '
        Me.tbpMENSAGENS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpMENSAGENS.Location = New System.Drawing.Point(4, 22)
        Me.tbpMENSAGENS.Name = "tbpMENSAGENS"
        Me.tbpMENSAGENS.Size = New System.Drawing.Size(512, 304)
        Me.tbpMENSAGENS.TabIndex = 5
        Me.tbpMENSAGENS.Text = "Mensagens"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Modo de comunicação"
        Me.Label2.AutoSize = True
        '
        'cboMODO
        '
        Me.cboMODO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMODO.Location = New System.Drawing.Point(190, 15)
        Me.cboMODO.Name = "cboMODO"
        Me.cboMODO.Size = New System.Drawing.Size(180, 21)
        Me.cboMODO.TabIndex = 7
        Me.cboMODO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'chkONOFF
        '
        Me.chkONOFF.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkONOFF.Location = New System.Drawing.Point(190, 40)
        Me.chkONOFF.Name = "chkONOFF"
        Me.chkONOFF.Size = New System.Drawing.Size(250, 17)
        Me.chkONOFF.TabIndex = 8
        Me.chkONOFF.Text = "Trabalhar offline quando desconectado"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Tipo de leitor"
        Me.Label3.AutoSize = True
        '
        'cboTIPO_LEITOR
        '
        Me.cboTIPO_LEITOR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTIPO_LEITOR.Location = New System.Drawing.Point(190, 65)
        Me.cboTIPO_LEITOR.Name = "cboTIPO_LEITOR"
        Me.cboTIPO_LEITOR.Size = New System.Drawing.Size(180, 21)
        Me.cboTIPO_LEITOR.TabIndex = 10
        Me.cboTIPO_LEITOR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Leitor 1"
        Me.Label4.AutoSize = True
        '
        'cboLEITOR1
        '
        Me.cboLEITOR1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLEITOR1.Location = New System.Drawing.Point(190, 92)
        Me.cboLEITOR1.Name = "cboLEITOR1"
        Me.cboLEITOR1.Size = New System.Drawing.Size(180, 21)
        Me.cboLEITOR1.TabIndex = 12
        Me.cboLEITOR1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(15, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Leitor 2"
        Me.Label5.AutoSize = True
        '
        'cboLEITOR2
        '
        Me.cboLEITOR2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLEITOR2.Location = New System.Drawing.Point(190, 119)
        Me.cboLEITOR2.Name = "cboLEITOR2"
        Me.cboLEITOR2.Size = New System.Drawing.Size(180, 21)
        Me.cboLEITOR2.TabIndex = 14
        Me.cboLEITOR2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 149)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Módulo biométrico"
        Me.Label6.AutoSize = True
        '
        'cboBIOMETRICO
        '
        Me.cboBIOMETRICO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBIOMETRICO.Location = New System.Drawing.Point(190, 146)
        Me.cboBIOMETRICO.Name = "cboBIOMETRICO"
        Me.cboBIOMETRICO.Size = New System.Drawing.Size(180, 21)
        Me.cboBIOMETRICO.TabIndex = 16
        Me.cboBIOMETRICO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'chkTECLADO
        '
        Me.chkTECLADO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTECLADO.Location = New System.Drawing.Point(15, 178)
        Me.chkTECLADO.Name = "chkTECLADO"
        Me.chkTECLADO.Size = New System.Drawing.Size(200, 17)
        Me.chkTECLADO.TabIndex = 17
        Me.chkTECLADO.Text = "Habilitar teclado"
        '
        'chkDIGITAIS
        '
        Me.chkDIGITAIS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDIGITAIS.Location = New System.Drawing.Point(15, 200)
        Me.chkDIGITAIS.Name = "chkDIGITAIS"
        Me.chkDIGITAIS.Size = New System.Drawing.Size(200, 17)
        Me.chkDIGITAIS.TabIndex = 18
        Me.chkDIGITAIS.Text = "Habilitar digitais"
        '
        'chkDOIS_WIEGAND
        '
        Me.chkDOIS_WIEGAND.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDOIS_WIEGAND.Location = New System.Drawing.Point(15, 222)
        Me.chkDOIS_WIEGAND.Name = "chkDOIS_WIEGAND"
        Me.chkDOIS_WIEGAND.Size = New System.Drawing.Size(200, 17)
        Me.chkDOIS_WIEGAND.TabIndex = 19
        Me.chkDOIS_WIEGAND.Text = "Habilitar dois Wiegand"
        '
        'chkMSG_LEITOR2
        '
        Me.chkMSG_LEITOR2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMSG_LEITOR2.Location = New System.Drawing.Point(250, 178)
        Me.chkMSG_LEITOR2.Name = "chkMSG_LEITOR2"
        Me.chkMSG_LEITOR2.Size = New System.Drawing.Size(230, 17)
        Me.chkMSG_LEITOR2.TabIndex = 20
        Me.chkMSG_LEITOR2.Text = "Exibir mensagem no leitor 2"
        '
        'chkINVERTIDA
        '
        Me.chkINVERTIDA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkINVERTIDA.Location = New System.Drawing.Point(250, 200)
        Me.chkINVERTIDA.Name = "chkINVERTIDA"
        Me.chkINVERTIDA.Size = New System.Drawing.Size(230, 17)
        Me.chkINVERTIDA.TabIndex = 21
        Me.chkINVERTIDA.Text = "Catraca invertida"
        '
        'chkOCULTAR
        '
        Me.chkOCULTAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCULTAR.Location = New System.Drawing.Point(250, 222)
        Me.chkOCULTAR.Name = "chkOCULTAR"
        Me.chkOCULTAR.Size = New System.Drawing.Size(230, 17)
        Me.chkOCULTAR.TabIndex = 22
        Me.chkOCULTAR.Text = "Ocultar dígitos"
        '
        'chkPASSAGEM_FORCADA
        '
        Me.chkPASSAGEM_FORCADA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPASSAGEM_FORCADA.Location = New System.Drawing.Point(15, 244)
        Me.chkPASSAGEM_FORCADA.Name = "chkPASSAGEM_FORCADA"
        Me.chkPASSAGEM_FORCADA.Size = New System.Drawing.Size(230, 17)
        Me.chkPASSAGEM_FORCADA.TabIndex = 23
        Me.chkPASSAGEM_FORCADA.Text = "Avisar passagem forçada"
        '
        'chkMEMORIA_CHEIA
        '
        Me.chkMEMORIA_CHEIA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMEMORIA_CHEIA.Location = New System.Drawing.Point(250, 244)
        Me.chkMEMORIA_CHEIA.Name = "chkMEMORIA_CHEIA"
        Me.chkMEMORIA_CHEIA.Size = New System.Drawing.Size(230, 17)
        Me.chkMEMORIA_CHEIA.TabIndex = 24
        Me.chkMEMORIA_CHEIA.Text = "Avisar memória cheia"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(15, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Controle de acesso"
        Me.Label7.AutoSize = True
        '
        'cboACESSO
        '
        Me.cboACESSO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboACESSO.Location = New System.Drawing.Point(190, 15)
        Me.cboACESSO.Name = "cboACESSO"
        Me.cboACESSO.Size = New System.Drawing.Size(180, 21)
        Me.cboACESSO.TabIndex = 26
        Me.cboACESSO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(15, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(150, 13)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Registro da proximidade"
        Me.Label8.AutoSize = True
        '
        'cboREG_PROXIMIDADE
        '
        Me.cboREG_PROXIMIDADE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboREG_PROXIMIDADE.Location = New System.Drawing.Point(190, 42)
        Me.cboREG_PROXIMIDADE.Name = "cboREG_PROXIMIDADE"
        Me.cboREG_PROXIMIDADE.Size = New System.Drawing.Size(180, 21)
        Me.cboREG_PROXIMIDADE.TabIndex = 28
        Me.cboREG_PROXIMIDADE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(15, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(150, 13)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Registro da biometria"
        Me.Label9.AutoSize = True
        '
        'cboREG_BIOMETRIA
        '
        Me.cboREG_BIOMETRIA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboREG_BIOMETRIA.Location = New System.Drawing.Point(190, 69)
        Me.cboREG_BIOMETRIA.Name = "cboREG_BIOMETRIA"
        Me.cboREG_BIOMETRIA.Size = New System.Drawing.Size(180, 21)
        Me.cboREG_BIOMETRIA.TabIndex = 30
        Me.cboREG_BIOMETRIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(15, 99)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(150, 13)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Registrar negados"
        Me.Label10.AutoSize = True
        '
        'cboREG_NEGADOS
        '
        Me.cboREG_NEGADOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboREG_NEGADOS.Location = New System.Drawing.Point(190, 96)
        Me.cboREG_NEGADOS.Name = "cboREG_NEGADOS"
        Me.cboREG_NEGADOS.Size = New System.Drawing.Size(180, 21)
        Me.cboREG_NEGADOS.TabIndex = 32
        Me.cboREG_NEGADOS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 126)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(150, 13)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Quantidade de dígitos"
        Me.Label11.AutoSize = True
        '
        'nudDIGITOS
        '
        Me.nudDIGITOS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDIGITOS.Location = New System.Drawing.Point(190, 123)
        Me.nudDIGITOS.Name = "nudDIGITOS"
        Me.nudDIGITOS.Size = New System.Drawing.Size(60, 20)
        Me.nudDIGITOS.TabIndex = 34
        Me.nudDIGITOS.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDIGITOS.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudDIGITOS.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'chkPADRAO_TOPDATA
        '
        Me.chkPADRAO_TOPDATA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPADRAO_TOPDATA.Location = New System.Drawing.Point(270, 125)
        Me.chkPADRAO_TOPDATA.Name = "chkPADRAO_TOPDATA"
        Me.chkPADRAO_TOPDATA.Size = New System.Drawing.Size(200, 17)
        Me.chkPADRAO_TOPDATA.TabIndex = 35
        Me.chkPADRAO_TOPDATA.Text = "Padrão Topdata"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(15, 153)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(150, 13)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "Código da empresa"
        Me.Label12.AutoSize = True
        '
        'txtEMPRESA
        '
        Me.txtEMPRESA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEMPRESA.Location = New System.Drawing.Point(190, 150)
        Me.txtEMPRESA.Name = "txtEMPRESA"
        Me.txtEMPRESA.Size = New System.Drawing.Size(80, 20)
        Me.txtEMPRESA.TabIndex = 37
        Me.txtEMPRESA.MaxLength = 9
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(15, 180)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(150, 13)
        Me.Label13.TabIndex = 38
        Me.Label13.Text = "Cartão master"
        Me.Label13.AutoSize = True
        '
        'txtMASTER
        '
        Me.txtMASTER.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMASTER.Location = New System.Drawing.Point(190, 177)
        Me.txtMASTER.Name = "txtMASTER"
        Me.txtMASTER.Size = New System.Drawing.Size(120, 20)
        Me.txtMASTER.TabIndex = 39
        Me.txtMASTER.MaxLength = 20
        '
        'chkMASTER_LIBERA
        '
        Me.chkMASTER_LIBERA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMASTER_LIBERA.Location = New System.Drawing.Point(320, 179)
        Me.chkMASTER_LIBERA.Name = "chkMASTER_LIBERA"
        Me.chkMASTER_LIBERA.Size = New System.Drawing.Size(180, 17)
        Me.chkMASTER_LIBERA.TabIndex = 40
        Me.chkMASTER_LIBERA.Text = "Master libera acesso"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(15, 207)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(150, 13)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "Revista (%)"
        Me.Label14.AutoSize = True
        '
        'nudREVISTA
        '
        Me.nudREVISTA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudREVISTA.Location = New System.Drawing.Point(190, 204)
        Me.nudREVISTA.Name = "nudREVISTA"
        Me.nudREVISTA.Size = New System.Drawing.Size(60, 20)
        Me.nudREVISTA.TabIndex = 42
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(15, 234)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(150, 13)
        Me.Label15.TabIndex = 43
        Me.Label15.Text = "Relé 1 / tempo (s)"
        Me.Label15.AutoSize = True
        '
        'cboRELE1
        '
        Me.cboRELE1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRELE1.Location = New System.Drawing.Point(190, 231)
        Me.cboRELE1.Name = "cboRELE1"
        Me.cboRELE1.Size = New System.Drawing.Size(180, 21)
        Me.cboRELE1.TabIndex = 44
        Me.cboRELE1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'nudTEMPO_RELE1
        '
        Me.nudTEMPO_RELE1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudTEMPO_RELE1.Location = New System.Drawing.Point(380, 231)
        Me.nudTEMPO_RELE1.Name = "nudTEMPO_RELE1"
        Me.nudTEMPO_RELE1.Size = New System.Drawing.Size(50, 20)
        Me.nudTEMPO_RELE1.TabIndex = 45
        Me.nudTEMPO_RELE1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(15, 261)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(150, 13)
        Me.Label16.TabIndex = 46
        Me.Label16.Text = "Relé 2 / tempo (s)"
        Me.Label16.AutoSize = True
        '
        'cboRELE2
        '
        Me.cboRELE2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRELE2.Location = New System.Drawing.Point(190, 258)
        Me.cboRELE2.Name = "cboRELE2"
        Me.cboRELE2.Size = New System.Drawing.Size(180, 21)
        Me.cboRELE2.TabIndex = 47
        Me.cboRELE2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'nudTEMPO_RELE2
        '
        Me.nudTEMPO_RELE2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudTEMPO_RELE2.Location = New System.Drawing.Point(380, 258)
        Me.nudTEMPO_RELE2.Name = "nudTEMPO_RELE2"
        Me.nudTEMPO_RELE2.Size = New System.Drawing.Size(50, 20)
        Me.nudTEMPO_RELE2.TabIndex = 48
        Me.nudTEMPO_RELE2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'chkRELES_ON
        '
        Me.chkRELES_ON.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRELES_ON.Location = New System.Drawing.Point(15, 283)
        Me.chkRELES_ON.Name = "chkRELES_ON"
        Me.chkRELES_ON.Size = New System.Drawing.Size(220, 17)
        Me.chkRELES_ON.TabIndex = 49
        Me.chkRELES_ON.Text = "Acionar relés em online"
        '
        'chkNAO_ACIONAR_FUNCAO
        '
        Me.chkNAO_ACIONAR_FUNCAO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNAO_ACIONAR_FUNCAO.Location = New System.Drawing.Point(250, 283)
        Me.chkNAO_ACIONAR_FUNCAO.Name = "chkNAO_ACIONAR_FUNCAO"
        Me.chkNAO_ACIONAR_FUNCAO.Size = New System.Drawing.Size(240, 17)
        Me.chkNAO_ACIONAR_FUNCAO.TabIndex = 50
        Me.chkNAO_ACIONAR_FUNCAO.Text = "Não acionar relés se usar função"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(15, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(150, 13)
        Me.Label17.TabIndex = 51
        Me.Label17.Text = "Mensagem padrão"
        Me.Label17.AutoSize = True
        '
        'chkPADRAO_DATA
        '
        Me.chkPADRAO_DATA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPADRAO_DATA.Location = New System.Drawing.Point(190, 16)
        Me.chkPADRAO_DATA.Name = "chkPADRAO_DATA"
        Me.chkPADRAO_DATA.Size = New System.Drawing.Size(150, 17)
        Me.chkPADRAO_DATA.TabIndex = 52
        Me.chkPADRAO_DATA.Text = "Mostrar data"
        '
        'txtPADRAO_L1
        '
        Me.txtPADRAO_L1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPADRAO_L1.Location = New System.Drawing.Point(15, 38)
        Me.txtPADRAO_L1.Name = "txtPADRAO_L1"
        Me.txtPADRAO_L1.Size = New System.Drawing.Size(240, 20)
        Me.txtPADRAO_L1.TabIndex = 53
        Me.txtPADRAO_L1.MaxLength = 16
        '
        'txtPADRAO_L2
        '
        Me.txtPADRAO_L2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPADRAO_L2.Location = New System.Drawing.Point(265, 38)
        Me.txtPADRAO_L2.Name = "txtPADRAO_L2"
        Me.txtPADRAO_L2.Size = New System.Drawing.Size(240, 20)
        Me.txtPADRAO_L2.TabIndex = 54
        Me.txtPADRAO_L2.MaxLength = 16
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(15, 78)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(150, 13)
        Me.Label18.TabIndex = 55
        Me.Label18.Text = "Mensagem de entrada"
        Me.Label18.AutoSize = True
        '
        'chkENTRADA_DATA
        '
        Me.chkENTRADA_DATA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkENTRADA_DATA.Location = New System.Drawing.Point(190, 76)
        Me.chkENTRADA_DATA.Name = "chkENTRADA_DATA"
        Me.chkENTRADA_DATA.Size = New System.Drawing.Size(150, 17)
        Me.chkENTRADA_DATA.TabIndex = 56
        Me.chkENTRADA_DATA.Text = "Mostrar data"
        '
        'txtENTRADA_L1
        '
        Me.txtENTRADA_L1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtENTRADA_L1.Location = New System.Drawing.Point(15, 98)
        Me.txtENTRADA_L1.Name = "txtENTRADA_L1"
        Me.txtENTRADA_L1.Size = New System.Drawing.Size(240, 20)
        Me.txtENTRADA_L1.TabIndex = 57
        Me.txtENTRADA_L1.MaxLength = 16
        '
        'txtENTRADA_L2
        '
        Me.txtENTRADA_L2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtENTRADA_L2.Location = New System.Drawing.Point(265, 98)
        Me.txtENTRADA_L2.Name = "txtENTRADA_L2"
        Me.txtENTRADA_L2.Size = New System.Drawing.Size(240, 20)
        Me.txtENTRADA_L2.TabIndex = 58
        Me.txtENTRADA_L2.MaxLength = 16
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(15, 138)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(150, 13)
        Me.Label19.TabIndex = 59
        Me.Label19.Text = "Mensagem de saída"
        Me.Label19.AutoSize = True
        '
        'chkSAIDA_DATA
        '
        Me.chkSAIDA_DATA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSAIDA_DATA.Location = New System.Drawing.Point(190, 136)
        Me.chkSAIDA_DATA.Name = "chkSAIDA_DATA"
        Me.chkSAIDA_DATA.Size = New System.Drawing.Size(150, 17)
        Me.chkSAIDA_DATA.TabIndex = 60
        Me.chkSAIDA_DATA.Text = "Mostrar data"
        '
        'txtSAIDA_L1
        '
        Me.txtSAIDA_L1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSAIDA_L1.Location = New System.Drawing.Point(15, 158)
        Me.txtSAIDA_L1.Name = "txtSAIDA_L1"
        Me.txtSAIDA_L1.Size = New System.Drawing.Size(240, 20)
        Me.txtSAIDA_L1.TabIndex = 61
        Me.txtSAIDA_L1.MaxLength = 16
        '
        'txtSAIDA_L2
        '
        Me.txtSAIDA_L2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSAIDA_L2.Location = New System.Drawing.Point(265, 158)
        Me.txtSAIDA_L2.Name = "txtSAIDA_L2"
        Me.txtSAIDA_L2.Size = New System.Drawing.Size(240, 20)
        Me.txtSAIDA_L2.TabIndex = 62
        Me.txtSAIDA_L2.MaxLength = 16
        '
        'btnENVIAR
        '
        Me.btnENVIAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnENVIAR.Location = New System.Drawing.Point(12, 380)
        Me.btnENVIAR.Name = "btnENVIAR"
        Me.btnENVIAR.Size = New System.Drawing.Size(81, 22)
        Me.btnENVIAR.TabIndex = 63
        Me.btnENVIAR.Text = "Enviar"
        '
        'btnCONCLUIR
        '
        Me.btnCONCLUIR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCONCLUIR.Location = New System.Drawing.Point(360, 380)
        Me.btnCONCLUIR.Name = "btnCONCLUIR"
        Me.btnCONCLUIR.Size = New System.Drawing.Size(81, 22)
        Me.btnCONCLUIR.TabIndex = 64
        Me.btnCONCLUIR.Text = "Concluir"
        '
        'btnCANCELAR
        '
        Me.btnCANCELAR.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCELAR.Location = New System.Drawing.Point(450, 380)
        Me.btnCANCELAR.Name = "btnCANCELAR"
        Me.btnCANCELAR.Size = New System.Drawing.Size(81, 22)
        Me.btnCANCELAR.TabIndex = 65
        Me.btnCANCELAR.Text = "Cancelar"
        '
        'frmINNERCONFIG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(545, 415)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.tbcGERAL)
        Me.Controls.Add(Me.btnENVIAR)
        Me.Controls.Add(Me.btnCONCLUIR)
        Me.Controls.Add(Me.btnCANCELAR)
        Me.tbcGERAL.Controls.Add(Me.tbpGERAL)
        Me.tbcGERAL.Controls.Add(Me.tbpACESSO)
        Me.tbcGERAL.Controls.Add(Me.tbpMENSAGENS)
        Me.tbpGERAL.Controls.Add(Me.Label2)
        Me.tbpGERAL.Controls.Add(Me.cboMODO)
        Me.tbpGERAL.Controls.Add(Me.chkONOFF)
        Me.tbpGERAL.Controls.Add(Me.Label3)
        Me.tbpGERAL.Controls.Add(Me.cboTIPO_LEITOR)
        Me.tbpGERAL.Controls.Add(Me.Label4)
        Me.tbpGERAL.Controls.Add(Me.cboLEITOR1)
        Me.tbpGERAL.Controls.Add(Me.Label5)
        Me.tbpGERAL.Controls.Add(Me.cboLEITOR2)
        Me.tbpGERAL.Controls.Add(Me.Label6)
        Me.tbpGERAL.Controls.Add(Me.cboBIOMETRICO)
        Me.tbpGERAL.Controls.Add(Me.chkTECLADO)
        Me.tbpGERAL.Controls.Add(Me.chkDIGITAIS)
        Me.tbpGERAL.Controls.Add(Me.chkDOIS_WIEGAND)
        Me.tbpGERAL.Controls.Add(Me.chkMSG_LEITOR2)
        Me.tbpGERAL.Controls.Add(Me.chkINVERTIDA)
        Me.tbpGERAL.Controls.Add(Me.chkOCULTAR)
        Me.tbpGERAL.Controls.Add(Me.chkPASSAGEM_FORCADA)
        Me.tbpGERAL.Controls.Add(Me.chkMEMORIA_CHEIA)
        Me.tbpACESSO.Controls.Add(Me.Label7)
        Me.tbpACESSO.Controls.Add(Me.cboACESSO)
        Me.tbpACESSO.Controls.Add(Me.Label8)
        Me.tbpACESSO.Controls.Add(Me.cboREG_PROXIMIDADE)
        Me.tbpACESSO.Controls.Add(Me.Label9)
        Me.tbpACESSO.Controls.Add(Me.cboREG_BIOMETRIA)
        Me.tbpACESSO.Controls.Add(Me.Label10)
        Me.tbpACESSO.Controls.Add(Me.cboREG_NEGADOS)
        Me.tbpACESSO.Controls.Add(Me.Label11)
        Me.tbpACESSO.Controls.Add(Me.nudDIGITOS)
        Me.tbpACESSO.Controls.Add(Me.chkPADRAO_TOPDATA)
        Me.tbpACESSO.Controls.Add(Me.Label12)
        Me.tbpACESSO.Controls.Add(Me.txtEMPRESA)
        Me.tbpACESSO.Controls.Add(Me.Label13)
        Me.tbpACESSO.Controls.Add(Me.txtMASTER)
        Me.tbpACESSO.Controls.Add(Me.chkMASTER_LIBERA)
        Me.tbpACESSO.Controls.Add(Me.Label14)
        Me.tbpACESSO.Controls.Add(Me.nudREVISTA)
        Me.tbpACESSO.Controls.Add(Me.Label15)
        Me.tbpACESSO.Controls.Add(Me.cboRELE1)
        Me.tbpACESSO.Controls.Add(Me.nudTEMPO_RELE1)
        Me.tbpACESSO.Controls.Add(Me.Label16)
        Me.tbpACESSO.Controls.Add(Me.cboRELE2)
        Me.tbpACESSO.Controls.Add(Me.nudTEMPO_RELE2)
        Me.tbpACESSO.Controls.Add(Me.chkRELES_ON)
        Me.tbpACESSO.Controls.Add(Me.chkNAO_ACIONAR_FUNCAO)
        Me.tbpMENSAGENS.Controls.Add(Me.Label17)
        Me.tbpMENSAGENS.Controls.Add(Me.chkPADRAO_DATA)
        Me.tbpMENSAGENS.Controls.Add(Me.txtPADRAO_L1)
        Me.tbpMENSAGENS.Controls.Add(Me.txtPADRAO_L2)
        Me.tbpMENSAGENS.Controls.Add(Me.Label18)
        Me.tbpMENSAGENS.Controls.Add(Me.chkENTRADA_DATA)
        Me.tbpMENSAGENS.Controls.Add(Me.txtENTRADA_L1)
        Me.tbpMENSAGENS.Controls.Add(Me.txtENTRADA_L2)
        Me.tbpMENSAGENS.Controls.Add(Me.Label19)
        Me.tbpMENSAGENS.Controls.Add(Me.chkSAIDA_DATA)
        Me.tbpMENSAGENS.Controls.Add(Me.txtSAIDA_L1)
        Me.tbpMENSAGENS.Controls.Add(Me.txtSAIDA_L2)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmINNERCONFIG"
        Me.Text = "Topdata Inner - Configurações"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label
    Friend WithEvents tbcGERAL As System.Windows.Forms.TabControl
    Friend WithEvents tbpGERAL As System.Windows.Forms.TabPage
    Friend WithEvents tbpACESSO As System.Windows.Forms.TabPage
    Friend WithEvents tbpMENSAGENS As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMODO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents chkONOFF As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboTIPO_LEITOR As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboLEITOR1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboLEITOR2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboBIOMETRICO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents chkTECLADO As System.Windows.Forms.CheckBox
    Friend WithEvents chkDIGITAIS As System.Windows.Forms.CheckBox
    Friend WithEvents chkDOIS_WIEGAND As System.Windows.Forms.CheckBox
    Friend WithEvents chkMSG_LEITOR2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkINVERTIDA As System.Windows.Forms.CheckBox
    Friend WithEvents chkOCULTAR As System.Windows.Forms.CheckBox
    Friend WithEvents chkPASSAGEM_FORCADA As System.Windows.Forms.CheckBox
    Friend WithEvents chkMEMORIA_CHEIA As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboACESSO As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboREG_PROXIMIDADE As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboREG_BIOMETRIA As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboREG_NEGADOS As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudDIGITOS As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkPADRAO_TOPDATA As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEMPRESA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtMASTER As Galnelia.ControlsNet.secTEXT
    Friend WithEvents chkMASTER_LIBERA As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nudREVISTA As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cboRELE1 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents nudTEMPO_RELE1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboRELE2 As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents nudTEMPO_RELE2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkRELES_ON As System.Windows.Forms.CheckBox
    Friend WithEvents chkNAO_ACIONAR_FUNCAO As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkPADRAO_DATA As System.Windows.Forms.CheckBox
    Friend WithEvents txtPADRAO_L1 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtPADRAO_L2 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents chkENTRADA_DATA As System.Windows.Forms.CheckBox
    Friend WithEvents txtENTRADA_L1 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtENTRADA_L2 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents chkSAIDA_DATA As System.Windows.Forms.CheckBox
    Friend WithEvents txtSAIDA_L1 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents txtSAIDA_L2 As Galnelia.ControlsNet.secTEXT
    Friend WithEvents btnENVIAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCONCLUIR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnCANCELAR As Galnelia.ControlsNet.secBOTAO
End Class
