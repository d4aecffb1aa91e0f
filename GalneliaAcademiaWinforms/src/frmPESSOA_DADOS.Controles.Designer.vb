Imports Galnelia.ControlsNet

Partial Class frmPESSOA_DADOS
    Inherits System.Windows.Forms.Form

    Friend WithEvents optFOTO_ARQUIVO As System.Windows.Forms.RadioButton
    Friend WithEvents optFOTO_WEBCAM As System.Windows.Forms.RadioButton
    Friend WithEvents lblFILTRO4 As System.Windows.Forms.Label
    Friend WithEvents lblFILTRO3 As System.Windows.Forms.Label
    Friend WithEvents lblFILTRO2 As System.Windows.Forms.Label
    Friend WithEvents lblFILTRO1 As System.Windows.Forms.Label
    Friend WithEvents cboFILTRO4 As secCOMBOBOX
    Friend WithEvents cboFILTRO3 As secCOMBOBOX
    Friend WithEvents cboFILTRO2 As secCOMBOBOX
    Friend WithEvents cboFILTRO1 As secCOMBOBOX
    Friend WithEvents lnkFUNCOES_HORARIOS As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlFUNCOES_HORARIOS As secPANEL
    Friend WithEvents dgvFUNCOES_HORARIOS As System.Windows.Forms.DataGridView
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents btnFUNCOES_HORARIOS_FECHAR As secBOTAO
    Friend WithEvents pnlHENRY7X As System.Windows.Forms.Panel
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents chk7XRELE1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents chk7XRELE3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk7XRELE2 As System.Windows.Forms.CheckBox
    Friend WithEvents lnkUSAR_SUGESTAO As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPROCESSOS As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlPROCESSO As secPANEL
    Friend WithEvents cmdPROC_FECHAR As secBOTAO
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents cboPROC_LIBERADO As secCOMBOBOX
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents cboPROC_NEGADO As secCOMBOBOX
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents pnlMIFARE As secPANEL
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents lnkGRAVAR_MIFARE As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkLER_MIFARE As System.Windows.Forms.LinkLabel
    Friend WithEvents cboFILTRO5 As secCOMBOBOX
    Friend WithEvents lblFILTRO5 As System.Windows.Forms.Label
    Friend WithEvents pnlOUTROS_NIVEIS As secPANEL
    Friend WithEvents chkOUTROS_NIVEIS As System.Windows.Forms.CheckBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents lstOUTROS_NIVEIS As System.Windows.Forms.ListBox
    Friend WithEvents btnOUTROS_NIVEIS_FECHAR As secBOTAO
    Friend WithEvents btnREMOVER_NIVEL As secFLATBOTAO
    Friend WithEvents btnADICIONAR_NIVEL As secFLATBOTAO
    Friend WithEvents btnOUTROS_NIVEIS As secFLATBOTAO
    Friend WithEvents pnlADD_OUTRO_NIVEL As secPANEL
    Friend WithEvents btnADD_OUTRO_NIVEL_OK As secBOTAO
    Friend WithEvents cboADD_OUTRO_NIVEL As secCOMBOBOX
    Friend WithEvents btnADD_OUTRO_NIVEL_FECHAR As secBOTAO
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents lblN_FOLHA As System.Windows.Forms.Label
    Friend WithEvents txtFOLHA As secTEXT
    Friend WithEvents cboEMPRESA As secCOMBOBOX
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lnkSERVICOS As System.Windows.Forms.LinkLabel
    Friend WithEvents chkNAO_UTILIZAR_TECLADO As System.Windows.Forms.CheckBox

End Class
