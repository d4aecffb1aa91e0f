Partial Class frmPRINCIPAL
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Friend WithEvents mnu2NIVEL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2LIBERACAO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2BLOQUEIOEXTRA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2AMBIENTE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2FINANCEIRO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2TIPOS_PRODUTOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2PRODUTOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2TIPOS_SERVICOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2SERVICOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2CONTAS_CORRENTES As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2BANCOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2REL_FINANCEIRO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2REL_CONTAS_RECEBER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2REL_PRODUTOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2REL_CONTAS_RECEBER_ATRASO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2BOLETOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu3LAYOUTS_BOLETOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu3IMPORTACAO_BOLETOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2TURMAS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BoletosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2ETIQUETAS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2FICHA_INSCRICAO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2CONTAS_PAGAR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu3REL_CONTAS_PAGAR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu3REL_FLUXO_CAIXA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2SERVICOS_ONLINE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu3AT_AUTO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu3_BAC_REMOTO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu3RESTRI_CADASTROS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2FICHA_ANAMNESE_QUESTOES As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnu2AVISOS_SISTEMA As ToolStripMenuItem
	Friend WithEvents mnu3VISU_ACESSOS As ToolStripMenuItem
	Friend WithEvents mnu2MOV_AGENDA As ToolStripMenuItem
	Friend WithEvents mnu3ULTIMO_ACESSO As ToolStripMenuItem
	Friend WithEvents imgPROPAGANDA As PictureBox
    Friend WithEvents ToolTipPrincipal As ToolTip
    Friend WithEvents mnu4LIBCATRACA As ToolStripMenuItem
    Friend WithEvents mnu2AVISOS_EMAILS As ToolStripMenuItem
    Friend WithEvents mnu2EXERCICIOS As ToolStripMenuItem
    Friend WithEvents mnu2FICHA_AVALIACAO_QUESTOES As ToolStripMenuItem
#End Region
End Class
