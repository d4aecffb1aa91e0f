' Stores and reads messages between users in the usuarios_mensagens table, with each method
' opening its own connection from the session passed to the constructor. IncluirMensagem runs
' ChecaDados before inserting and stamps the time and unread flag itself, so callers cannot set
' them. LocalizarMensagem and LoadData turn a row back into the structure. MarcarLido and
' QuantidadeMensagensPendentes work the lido flag: the count includes only messages still marked
' unread.
Imports Galnelia.DBA

Public Class UsuariosMensagens

    Private mSessao As Sessao

    Sub New(ByVal minhaSessao As Sessao)
        mSessao = minhaSessao
    End Sub

#Region "Enuns e Structs"

    Enum ResultadoGravacaoMensagem
        OK
        RemetenteIDVazio
        DestinoIDVazio
        AssuntoVazio
        AssuntoCaracsInvalidos
        TextoVazio
        TextoCaracsInvalidos
    End Enum

    Structure stUsuarioMensagem
        Dim ID As Integer
        Dim RemetenteID As Integer
        Dim DestinoID As Integer
        Dim Data As Date
        Dim Assunto As String
        Dim Texto As String
        Dim Lido As Boolean

    End Structure

#End Region


    ''' <summary>
    ''' The function variable holds ChecaDados' result, so after a successful insert it still holds
    ''' OK. The insert ignores dados.ID, dados.Data and dados.Lido and stores the current time with
    ''' lido False.
    ''' </summary>
    Public Function IncluirMensagem(ByVal dados As stUsuarioMensagem) As ResultadoGravacaoMensagem
        Dim xDB As IDBConnection = Cria_Database(mSessao)

        IncluirMensagem = ChecaDados(dados, xDB)

        If IncluirMensagem <> ResultadoGravacaoMensagem.OK Then Exit Function

        xDB.Inicia_Insert("usuarios_mensagens")
        xDB.Insere_Campo("remetente_id", dados.RemetenteID, TiposCampos.Inteiro)
        xDB.Insere_Campo("destino_id", dados.DestinoID, TiposCampos.Inteiro)
        xDB.Insere_Campo("data", Date.Now, TiposCampos.Data)
        xDB.Insere_Campo("assunto", dados.Assunto, TiposCampos.Texto)
        xDB.Insere_Campo("texto", dados.Texto, TiposCampos.Texto)
        xDB.Insere_Campo("lido", False, TiposCampos.Logico)

        xDB.Atualiza()
    End Function

    Public Function LocalizarMensagem(ByVal ID As Integer, ByRef dados As stUsuarioMensagem) As Boolean
        Dim xDB As IDBConnection = Cria_Database(mSessao)
        ' The Finally block below disposes the table on both exits, including the early False when
        ' no row matches.
        Dim dt As DataTable = xDB.RetornaTabela("select * from usuarios_mensagens where id = " & ID.ToString)

        Try
            If dt.Rows.Count = 0 Then
                Return False
            End If

            LoadData(dt.Rows(0), dados)

            Return True
        Finally
            If Not dt Is Nothing Then dt.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns True when Atualiza reports at least one affected row, so an ID with no message gives
    ''' False.
    ''' </summary>
    Public Function MarcarLido(ByVal ID As Integer) As Boolean
        Dim xDB As IDBConnection = Cria_Database(mSessao)

        xDB.Inicia_Update("usuarios_mensagens")
        xDB.Insere_Campo("lido", True, TiposCampos.Logico)
        xDB.Insere_Where("id", ID, TiposCampos.Inteiro)

        Return xDB.Atualiza > 0
    End Function

    Public Function QuantidadeMensagensPendentes(ByVal UsuarioDestinoID As Integer) As Integer
        Dim xDB As IDBConnection = Cria_Database(mSessao)
        Dim dt As DataTable

        Try
            xDB.PreparaSelectComando("select count(id) as c from usuarios_mensagens where destino_id = @pdestino and lido = @plido")
            xDB.Insere_Parametro("@pdestino", UsuarioDestinoID, TiposCampos.Inteiro)
            xDB.Insere_Parametro("@plido", False, TiposCampos.Logico)
            dt = xDB.RetornaSelectComando

            ' A COUNT aggregate gives exactly one row even when nothing matches, so Rows(0) exists
            ' and yields 0 for a user with no unread messages.
            QuantidadeMensagensPendentes = CInt(dt.Rows(0)("c"))

            dt.Dispose()
        Catch ex As Exception
            Throw
        End Try
    End Function

#Region "funções privadas"

    ''' <summary>
    ''' Only the two text columns go through ToString, which turns a DBNull into an empty string;
    ''' the other columns are assigned directly and cannot take DBNull.
    ''' </summary>
    Private Sub LoadData(ByVal dr As DataRow, ByRef dados As stUsuarioMensagem)
        dados.ID = dr("id")
        dados.RemetenteID = dr("remetente_id")
        dados.DestinoID = dr("destino_id")
        dados.Data = dr("data")
        dados.Assunto = dr("assunto").ToString
        dados.Texto = dr("texto").ToString
        dados.Lido = dr("lido")
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and the first failure is returned. For example, RemetenteID 0
    ''' with an empty Assunto returns RemetenteIDVazio. A subject of only spaces counts as empty,
    ''' because the trimmed value is compared with "".
    ''' </summary>
    Private Function ChecaDados(ByVal dados As stUsuarioMensagem, ByVal xDB As IDBConnection) As ResultadoGravacaoMensagem
        If dados.RemetenteID < 1 Then Return ResultadoGravacaoMensagem.RemetenteIDVazio
        If dados.DestinoID < 1 Then Return ResultadoGravacaoMensagem.DestinoIDVazio
        If (String.IsNullOrEmpty(dados.Assunto) OrElse dados.Assunto.Trim.Equals("")) Then Return ResultadoGravacaoMensagem.AssuntoVazio
        If xDB.AntiSQLIn(dados.Assunto) Then Return ResultadoGravacaoMensagem.AssuntoCaracsInvalidos
        If (String.IsNullOrEmpty(dados.Texto) OrElse dados.Texto.Trim.Equals("")) Then Return ResultadoGravacaoMensagem.TextoVazio
        If xDB.AntiSQLIn(dados.Texto) Then Return ResultadoGravacaoMensagem.TextoCaracsInvalidos
        Return ResultadoGravacaoMensagem.OK
    End Function

#End Region

End Class
