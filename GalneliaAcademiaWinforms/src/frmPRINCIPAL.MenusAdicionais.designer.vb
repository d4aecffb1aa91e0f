Partial Class frmPRINCIPAL
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnu3ESTATISTICAS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2CONFIG_ESPECIAIS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu2ACOMPANHAMENTOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu3INCONFORMIDADE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu1JANELA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2FECHAR_TODAS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu1AJUDA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2CONTEUDO_AJUDA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu2SOBRE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu4FUNCOES As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CópiaDeSegurançaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2IMPORTAR_BANCOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2PLANTA_BAIXA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2PROCESSOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2REL_IMAGENS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2IMPFUNC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu3STATUS_COMU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lnkMENSAGENS As System.Windows.Forms.LinkLabel
    Friend WithEvents imgMensagemAviso As System.Windows.Forms.PictureBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents mnu2REL_NUMEROS_PROVISORIOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu4MSGESPEC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2HISTORICO_CLASSIF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2VEICULOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2TELAS_PESSOAS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtratoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2REL_DIST_HORARIOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu3OPCOES_LIMPEZA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2REL_VEICULOS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2FILTROS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu3FILTRO1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu3FILTRO2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu3FILTRO3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu3FILTRO4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu3FILTRO5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2REL_BLOQEXTRA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2CONTAS_RECEBER As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2GERAR_CONTAS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2CONTROLE_ACESSO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu2HORARIO As System.Windows.Forms.ToolStripMenuItem
End Class
