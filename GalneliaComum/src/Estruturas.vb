''' <summary>
''' Plain data structures: ControleDeRegistro records who created and who last changed a record, and
''' when, as user IDs and dates. stuINTEGRACAO_CONFIG bundles the settings for integrating with an
''' external system.
''' </summary>
<Serializable()>
Public Structure ControleDeRegistro

    Public CriacaoIDUsuario As Integer
    Public CriacaoData As Date
    Public AlteracaoIDUsuario As Integer
    Public AlteracaoData As Date

End Structure

''' <summary>
''' Unlike ControleDeRegistro, this structure is not marked Serializable.
''' </summary>
Public Structure stuINTEGRACAO_CONFIG

    Public Sistema As TiposSistemaIntegracao
    Public BancoTipo As TiposBancoDeDados
    Public BancoServidor As String
    Public BancoNome As String
    Public BancoUsuario As String
    Public BancoSenha As String
    Public PessoasExportacao As TiposExportacaoPessoas
    Public PessoasClassifs As String()
    Public AcessosExportacao As TiposExportacaoAcessos
    Public AcessosFuncao As Integer
    Public AcessosEnquadramento As TiposEnquadramentos
    Public Ativar As Boolean
    Public CampoIntegracao As TipoCampoIntegracao
    Public SQLServerAutenticacaoWindows As Boolean

End Structure
