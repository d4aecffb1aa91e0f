Partial Class frmUSUARIOS_DADOS
    Inherits System.Windows.Forms.Form

    Friend WithEvents lnkRESTRI_CONTA_RECEBER As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlRESTRI_CONTAS As Galnelia.ControlsNet.secPANEL
    Friend WithEvents lnkSENHA_EXCLUIR_PAGTO As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSENHA_ALTERAR_PAGTO As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSENHA_INCLUIR_PAGTO As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSENHA_EXCLUIR_CONTA As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSENHA_ALTERAR_CONTA As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSENHA_INCLUIR_CONTA As System.Windows.Forms.LinkLabel
    Friend WithEvents chkEXCLUIR_PAGTOS As System.Windows.Forms.CheckBox
    Friend WithEvents chkALTERAR_PAGTOS As System.Windows.Forms.CheckBox
    Friend WithEvents chkINCLUIR_PAGTOS As System.Windows.Forms.CheckBox
    Friend WithEvents chkEXCLUIR_CONTA As System.Windows.Forms.CheckBox
    Friend WithEvents chkALTERAR_CONTA As System.Windows.Forms.CheckBox
    Friend WithEvents chkINCLUIR_CONTA As System.Windows.Forms.CheckBox
    Friend WithEvents btnRESTRI_CONTA_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents pnlALTERAR_SENHA As Galnelia.ControlsNet.secPANEL
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtALT_SENHA_CONFIRMAR As Galnelia.ControlsNet.secTEXT
    Friend WithEvents btnALT_SENHA_OK As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents btnALT_SENHA_FECHAR As Galnelia.ControlsNet.secBOTAO
    Friend WithEvents txtALT_SENHA_NOVA As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtALT_SENHA_ATUAL As Galnelia.ControlsNet.secTEXT
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents pnlADMIN As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkSOLICITAR_SENHA As System.Windows.Forms.CheckBox
    Friend WithEvents cboCONTA_CORRENTE As Galnelia.ControlsNet.secCOMBOBOX
    Friend WithEvents lblCONTACORRENTE As System.Windows.Forms.Label
    Friend WithEvents chkCONTA_CORRENTE As System.Windows.Forms.CheckBox
    Friend WithEvents lblCONTA_CORRENTE As System.Windows.Forms.Label
End Class
