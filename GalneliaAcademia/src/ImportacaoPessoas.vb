' Imports people from a fixed-width text file into the database, using a stored layout that maps
' each numeric field id to a 1-based start column and a length. IncluirCampo, AlterarLayout and
' ExcluirLayout maintain the layout rows, and CamposLayout and RetornaDescricaoCampo supply the
' translated captions for the same ids. ImportarArquivo reads the file twice: first to count lines
' for the Processo progress event, then to cut each line into fields. It tries to match an
' existing person by NFolha, NIdentificador or RG, resolves lookup names to ids through the
' private helpers (which create missing rows), and inserts or updates through Pessoas. Lines the
' save refuses are collected with a translated reason, and CancelarImportacao sets a flag that the
' import checks once per line.
Imports System.IO
Imports System.Drawing
Imports Galnelia.Comum
Imports Galnelia.DBA

Public Class ImportacaoPessoas
    ''' <summary>
    ''' Session shared by every method here. It supplies the user id checked before layout writes,
    ''' the translations and configured captions, and the argument passed to every database, query
    ''' and entity class created in this file.
    ''' </summary>
    Dim minhaSESSAO As Sessao
    ''' <summary>
    ''' Keeps the caller's session object itself, so later changes to that object are seen by every
    ''' method of this instance.
    ''' </summary>
    Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Passo is the 1-based number of the line about to be read and Total is the line count from
    ''' the counting pass. A cancelled import sends one last event with 0 of 1 and the translated
    ''' "Cancelado" text.
    ''' </summary>
    Public Delegate Sub ProcessoEventHandler(ByVal Passo As Long, ByVal Total As Long, ByVal Mensagem As String)
    ''' <summary>
    ''' Raised synchronously from inside ImportarArquivo once per file line, so a handler runs on
    ''' the importing thread and may call CancelarImportacao to stop before that line is read.
    ''' </summary>
    Public Event Processo As ProcessoEventHandler

    ''' <summary>
    ''' Cancellation flag. ImportarArquivo clears it at the start of each run and polls it once per
    ''' line, and CancelarImportacao sets it.
    ''' </summary>
    Private xCANCELAR As Boolean

    ''' <summary>
    ''' Outcome of a layout write. UsuarioNaoEncontrado comes from Checa_Dados when the session user
    ''' id is 0, and RegistroNaoEncontrado only from AlterarLayout when no row has the given field
    ''' id.
    ''' </summary>
    Public Enum ResultadoGravacaoLayout As Byte
        OK
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum
    ''' <summary>
    ''' Outcome of ImportarArquivo. Only OK comes back with a rejected-lines table; every other
    ''' value returns Rejeitados as Nothing.
    ''' </summary>
    Public Enum TipoResposta As Integer
        OK
        ArquivoNaoEncontrado
        ErroAoAbrirArquivo
        ErroinesperadoDuranteImportacao
        ImportacaoCancelada
    End Enum
    ''' <summary>
    ''' One layout row. Campo is the field id used by CamposLayout and by the Select Case in
    ''' ImportarArquivo. Posicao is a 1-based start column and Tamanho a character count. For
    ''' example, Posicao 5 and Tamanho 3 read characters 5 to 7, which is Substring(4, 3). Posicao
    ''' must be at least 1, because the import subtracts 1 before calling Substring.
    ''' </summary>
    Structure stuLAYOUT
        Dim Campo As Integer
        Dim Posicao As Integer
        Dim Tamanho As Integer
    End Structure
    ''' <summary>
    ''' Rejeitados has the columns nro_linha, linha and motivo when Resposta is OK; otherwise it is
    ''' Nothing.
    ''' </summary>
    Structure stuRESPOSTA_IMPORTACAO
        Dim Resposta As TipoResposta
        Dim Rejeitados As DataTable
    End Structure

    ''' <summary>
    ''' Adds a layout row after the session user check. It does not look for an existing row with
    ''' the same Campo, so a second call for the same id adds another row. ImportarArquivo then
    ''' applies both rows, and the later assignment to that field wins.
    ''' </summary>
    Public Function IncluirCampo(ByVal DadosLayout As stuLAYOUT) As ResultadoGravacaoLayout
        Dim bCliente As IDBConnection
        Dim Resp As ResultadoGravacaoLayout

        Try
            ' The connection is created before the check because Checa_Dados takes it as an
            ' argument.
            bCliente = Galnelia.Comum.Cria_Database(minhaSESSAO)
            Resp = Checa_Dados(DadosLayout, bCliente)
            ' A failed check returns before any insert is prepared, so nothing is written.
            If Resp <> ResultadoGravacaoLayout.OK Then Return Resp

            bCliente.Inicia_Insert("Layout_Importacao_Pessoa")
            bCliente.Insere_Campo("Campo", DadosLayout.Campo, TiposCampos.Inteiro)
            bCliente.Insere_Campo("Posicao", DadosLayout.Posicao, TiposCampos.Inteiro)
            bCliente.Insere_Campo("Tamanho", DadosLayout.Tamanho, TiposCampos.Inteiro)

            ' Runs the prepared insert. Any database exception reaches the caller unchanged
            ' through the rethrow below.
            bCliente.Atualiza()
            Resp = ResultadoGravacaoLayout.OK
        Catch ex As Exception
            Throw
        End Try

        Return Resp
    End Function

    ''' <summary>
    ''' Changes the position and length of the layout row found by the Campo argument.
    ''' DadosLayout.Campo is not read, so the field id of a row cannot be changed here; to move a
    ''' field to another id, delete the row and add a new one.
    ''' </summary>
    Public Function AlterarLayout(ByVal Campo As Integer, ByVal DadosLayout As stuLAYOUT) As ResultadoGravacaoLayout
        Dim bCliente As IDBConnection
        Dim Resp As ResultadoGravacaoLayout

        Try
            bCliente = Galnelia.Comum.Cria_Database(minhaSESSAO)
            Resp = Checa_Dados(DadosLayout, bCliente)
            If Resp <> ResultadoGravacaoLayout.OK Then Return Resp
            ' Resp is still OK from Checa_Dados at this point, so it only changes when no row with
            ' this field id exists, which skips the update below.
            If Not bCliente.TemRegistros("SELECT id FROM Layout_Importacao_Pessoa WHERE campo = " & Campo, 0) Then
                Resp = ResultadoGravacaoLayout.RegistroNaoEncontrado
            End If

            If Resp = ResultadoGravacaoLayout.OK Then
                bCliente.Inicia_Update("Layout_Importacao_Pessoa")
                bCliente.Insere_Campo("Posicao", DadosLayout.Posicao, TiposCampos.Inteiro)
                bCliente.Insere_Campo("Tamanho", DadosLayout.Tamanho, TiposCampos.Inteiro)
                ' The WHERE is on the field id alone, so if duplicate rows exist for the id, all
                ' of them receive the new position and length.
                bCliente.Insere_Where("campo", Campo, TiposCampos.Inteiro, "=")

                bCliente.Atualiza()
                Resp = ResultadoGravacaoLayout.OK
            End If

        Catch ex As Exception
            Throw
        End Try

        Return Resp
    End Function
    ''' <summary>
    ''' Deletes every layout row with the given field id. It returns False only when the session has
    ''' no user; otherwise it returns True whether or not any row was removed. Database exceptions
    ''' are rethrown.
    ''' </summary>
    Public Function ExcluirLayout(ByVal Campo As Integer) As Boolean
        Dim bCliente As IDBConnection
        Dim ResAlteracao As Integer

        Try
            ' The connection is created before the user check, so a missing user still costs a
            ' connection object but issues no statement.
            bCliente = Galnelia.Comum.Cria_Database(minhaSESSAO)
            If minhaSESSAO.DadosUsuario.ID = 0 Then Return False

            bCliente.Inicia_Delete("Layout_Importacao_Pessoa")
            bCliente.Insere_Where("Campo", Campo, TiposCampos.Inteiro, "=")

            ResAlteracao = bCliente.Atualiza()

            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Builds the list of selectable fields as id/Nome pairs for the layout editor. Both columns
    ''' are added without a type, so DataTable gives them the String type and ids are stored as text
    ''' such as "0". Callers must convert the id before passing it as stuLAYOUT.Campo.
    ''' </summary>
    Public Function CamposLayout() As DataTable
        Dim lTable As New DataTable
        lTable.Columns.Add("id")
        lTable.Columns.Add("Nome")

        With lTable.Rows
            ' RetornaNomeCampo returns the configured caption for the key, falling back to the
            ' second argument.
            .Add(0, minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório"))
            .Add(1, minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório"))
            .Add(2, minhaSESSAO.TraduzPalavra("RG", False, False))
            .Add(3, minhaSESSAO.TraduzPalavra("CPF", False, False))
            .Add(4, minhaSESSAO.TraduzPalavra("Nome", False, False))
            ' Multi-word captions are built by translating each word separately and joining them
            ' with spaces, so the word order stays that of the source phrase in every language.
            .Add(5, minhaSESSAO.TraduzPalavra("CNPJ", False, False) & " " & minhaSESSAO.TraduzPalavra("da", False, False) & " " & minhaSESSAO.TraduzPalavra("Empresa", False, False))
            .Add(6, minhaSESSAO.TraduzPalavra("Nome", False, False) & " " & minhaSESSAO.TraduzPalavra("do", False, False) & " " & minhaSESSAO.TraduzPalavra("Horário", False, False))
            .Add(7, minhaSESSAO.TraduzPalavra("Nome", False, False) & " " & minhaSESSAO.TraduzPalavra("do", False, False) & " " & minhaSESSAO.TraduzPalavra("Nível", False, False))
            .Add(8, minhaSESSAO.TraduzPalavra("Estado", False, False))
            .Add(9, minhaSESSAO.TraduzPalavra("Classificação", False, False))
            .Add(10, minhaSESSAO.TraduzPalavra("Validade Início", False, False) & " " & minhaSESSAO.TraduzPalavra("Data", False, False))
            .Add(11, minhaSESSAO.TraduzPalavra("Validade Início", False, False) & " " & minhaSESSAO.TraduzPalavra("Hora", False, False))
            .Add(12, minhaSESSAO.TraduzPalavra("Validade Fim", False, False) & " " & minhaSESSAO.TraduzPalavra("Data", False, False))
            .Add(13, minhaSESSAO.TraduzPalavra("Validade Fim", False, False) & " " & minhaSESSAO.TraduzPalavra("Hora", False, False))
            .Add(14, minhaSESSAO.TraduzPalavra("OBS", False, False).ToUpper)
            ' Id 15 is left out of this list, though RetornaDescricaoCampo still has a caption for
            ' it and ImportarArquivo reads that field but does not store it.
            .Add(16, minhaSESSAO.TraduzPalavra("Email", False, False))
            .Add(17, minhaSESSAO.TraduzPalavra("RG", False, False) & " " & minhaSESSAO.TraduzPalavra("Expedição", False, False))
            .Add(18, minhaSESSAO.TraduzPalavra("RG", False, False) & " " & minhaSESSAO.TraduzPalavra("SSP", False, False))
            .Add(19, minhaSESSAO.TraduzPalavra(minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório"), False, False))
            .Add(20, minhaSESSAO.TraduzPalavra("Data", False, False) & " " & minhaSESSAO.TraduzPalavra(minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório").ToLower(), False, False) & " " & minhaSESSAO.TraduzPalavra("Início", False, False))
            .Add(21, minhaSESSAO.TraduzPalavra("Data", False, False) & " " & minhaSESSAO.TraduzPalavra(minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório").ToLower(), False, False) & " " & minhaSESSAO.TraduzPalavra("Fim", False, False))
            ' Filter ids 22 to 25 and 27 are offered only when their configured name is non-empty,
            ' so the set of rows returned depends on configuration.
            If minhaSESSAO.LerConfig("Nome_Filtro1") <> "" Then .Add(22, minhaSESSAO.LerConfig("Nome_Filtro1"))
            If minhaSESSAO.LerConfig("Nome_Filtro2") <> "" Then .Add(23, minhaSESSAO.LerConfig("Nome_Filtro2"))
            If minhaSESSAO.LerConfig("Nome_Filtro3") <> "" Then .Add(24, minhaSESSAO.LerConfig("Nome_Filtro3"))
            If minhaSESSAO.LerConfig("Nome_Filtro4") <> "" Then .Add(25, minhaSESSAO.LerConfig("Nome_Filtro4"))
            ' Photo (26) is always offered and sits between filter 4 and filter 5, so rows are in
            ' ascending id order but not contiguous.
            .Add(26, minhaSESSAO.TraduzPalavra("Foto", False, False))
            If minhaSESSAO.LerConfig("Nome_Filtro5") <> "" Then .Add(27, minhaSESSAO.LerConfig("Nome_Filtro5"))
        End With


        Return lTable
    End Function
    ''' <summary>
    ''' Returns the caption for a single field id using the same wording as CamposLayout, plus id
    ''' 15. For ids 22 to 25 and 27 it returns the configured filter name even when that name is
    ''' empty, and any id outside 0 to 27 falls through to an empty string.
    ''' </summary>
    Public Function RetornaDescricaoCampo(ByVal xCampo As Integer) As String
        Select Case xCampo
            Case 0 : Return minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório")
            Case 1 : Return minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")
            Case 2 : Return minhaSESSAO.TraduzPalavra("RG", False, False)
            Case 3 : Return minhaSESSAO.TraduzPalavra("CPF", False, False)
            Case 4 : Return minhaSESSAO.TraduzPalavra("Nome", False, False)
            Case 5 : Return minhaSESSAO.TraduzPalavra("CNPJ", False, False) & " " & minhaSESSAO.TraduzPalavra("da", False, False) & " " & minhaSESSAO.TraduzPalavra("Empresa", False, False)
            Case 6 : Return minhaSESSAO.TraduzPalavra("Nome", False, False) & " " & minhaSESSAO.TraduzPalavra("do", False, False) & " " & minhaSESSAO.TraduzPalavra("Horário", False, False)
            Case 7 : Return minhaSESSAO.TraduzPalavra("Nome", False, False) & " " & minhaSESSAO.TraduzPalavra("do", False, False) & " " & minhaSESSAO.TraduzPalavra("Nível", False, False)
            Case 8 : Return minhaSESSAO.TraduzPalavra("Estado", False, False)
            Case 9 : Return minhaSESSAO.TraduzPalavra("Classificação", False, False)
            Case 10 : Return minhaSESSAO.TraduzPalavra("Validade Início", False, False) & " " & minhaSESSAO.TraduzPalavra("Data", False, False)
            Case 11 : Return minhaSESSAO.TraduzPalavra("Validade Início", False, False) & " " & minhaSESSAO.TraduzPalavra("Hora", False, False)
            Case 12 : Return minhaSESSAO.TraduzPalavra("Validade Fim", False, False) & " " & minhaSESSAO.TraduzPalavra("Data", False, False)
            Case 13 : Return minhaSESSAO.TraduzPalavra("Validade Fim", False, False) & " " & minhaSESSAO.TraduzPalavra("Hora", False, False)
            Case 14 : Return minhaSESSAO.TraduzPalavra("OBS", False, False).ToUpper
            Case 15 : Return minhaSESSAO.TraduzPalavra("Código", False, False) & " " & minhaSESSAO.TraduzPalavra("da", False, False) & " " & minhaSESSAO.TraduzPalavra("Estrutura", False, False)
            Case 16 : Return minhaSESSAO.TraduzPalavra("Email", False, False)
            Case 17 : Return minhaSESSAO.TraduzPalavra("RG", False, False) & " " & minhaSESSAO.TraduzPalavra("Expedição", False, False)
            Case 18 : Return minhaSESSAO.TraduzPalavra("RG", False, False) & " " & minhaSESSAO.TraduzPalavra("SSP", False, False)
            Case 19 : Return minhaSESSAO.TraduzPalavra(minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório"), False, False)
            Case 20 : Return minhaSESSAO.TraduzPalavra("Data", False, False) & " " & minhaSESSAO.TraduzPalavra(minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório").ToLower(), False, False) & " " & minhaSESSAO.TraduzPalavra("Início", False, False)
            Case 21 : Return minhaSESSAO.TraduzPalavra("Data", False, False) & " " & minhaSESSAO.TraduzPalavra(minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório").ToLower(), False, False) & " " & minhaSESSAO.TraduzPalavra("Fim", False, False)
            Case 22 : Return minhaSESSAO.LerConfig("Nome_Filtro1")
            Case 23 : Return minhaSESSAO.LerConfig("Nome_Filtro2")
            Case 24 : Return minhaSESSAO.LerConfig("Nome_Filtro3")
            Case 25 : Return minhaSESSAO.LerConfig("Nome_Filtro4")
            Case 26 : Return minhaSESSAO.TraduzPalavra("Foto", False, False)
            Case 27 : Return minhaSESSAO.LerConfig("Nome_Filtro5")

        End Select
        Return ""

    End Function
    ''' <summary>
    ''' Runs the whole import and returns a status plus the rejected lines. Layout rows are loaded
    ''' once and applied to every non-blank line in ascending field-id order. Each line becomes one
    ''' Pessoas.stuPESSOA that is inserted when no match was found, or updated otherwise. Each line
    ''' is saved on its own as it is read, so a cancel or an exception part-way keeps earlier lines
    ''' in the database but drops the rejected table.
    ''' </summary>
    Public Function ImportarArquivo(ByVal NomeArquivo As String) As stuRESPOSTA_IMPORTACAO
        Dim ArquivoReader As StreamReader
        Dim linha As String
        Dim linha_contador As Long
        Dim campos As DataTable
        Dim lPessoaResp As Pessoas.stuPESSOA
        Dim consulta As New Galnelia.Comum.Consultas(minhaSESSAO)
        Dim arquivo_total_linhas As Long
        Dim ComandoSelect As New System.Text.StringBuilder
        Dim iPessoa As New Pessoas(minhaSESSAO)
        Dim CampoPosicao As Integer
        Dim CampoTamanho As Integer
        Dim Valor_Campo As String = ""
        Dim Tabela_Rejeitados As New DataTable
        Dim RejeitadoLinha As String = ""
        Dim Importa_Foto As String = ""
        Dim Resposta As stuRESPOSTA_IMPORTACAO

        ' Cleared here so that a cancel requested during an earlier run does not stop this one at
        ' its first line.
        xCANCELAR = False
        ' The rejected table is built before the early returns but is only handed back on the OK
        ' path.
        Tabela_Rejeitados.Columns.Add("nro_linha")
        Tabela_Rejeitados.Columns.Add("linha")
        Tabela_Rejeitados.Columns.Add("motivo")

        ' A missing file returns before the layout query or any read.
        If Not File.Exists(NomeArquivo) Then
            Resposta.Resposta = TipoResposta.ArquivoNaoEncontrado
            Resposta.Rejeitados = Nothing
            Return Resposta
        End If

        ComandoSelect.Append("SELECT campo, posicao, tamanho ")
        ComandoSelect.Append("FROM layout_importacao_pessoa ")
        ComandoSelect.Append("ORDER BY campo")
        ' ORDER BY campo puts NFolha (0), NIdentificador (1) and RG (2) first, which the matching
        ' logic below depends on. The loaded table is reused for every line.
        campos = consulta.RetornaTabela(ComandoSelect.ToString, 0, False)

        Try
            ' Opening can fail on sharing or permission errors even after File.Exists succeeded;
            ' that case is reported as ErroAoAbrirArquivo.
            ArquivoReader = New StreamReader(NomeArquivo)
        Catch ex As Exception
            Resposta.Resposta = TipoResposta.ErroAoAbrirArquivo
            Resposta.Rejeitados = Nothing
            Return Resposta
        End Try

        'Conta numero total de linhas do arquivo -----
        Do Until ArquivoReader.EndOfStream
            ' Counting pass. Blank lines are counted too, and they also advance linha_contador in
            ' the main loop, so Passo reaches exactly Total. For example, a 10-line file with 2
            ' blank lines gives Total 10 and a last event of 10 of 10.
            linha = ArquivoReader.ReadLine
            arquivo_total_linhas += 1
        Loop

        ArquivoReader.Close()
        ' The first pass consumed the stream, so the file is reopened to read again from the
        ' start.
        ArquivoReader = New StreamReader(NomeArquivo)

        'Importa as linhas comvertendo para o formato Pessoas.stuPESSOA-----
        linha_contador = 0
        Try
            Do Until ArquivoReader.EndOfStream
                linha_contador += 1
                ' The event fires before the cancel check and before the line is read, so a cancel
                ' requested from the handler stops before this line is processed.
                RaiseEvent Processo(linha_contador, arquivo_total_linhas, minhaSESSAO.TraduzPalavra("Lendo", False, False) & " " & minhaSESSAO.TraduzPalavra("arquivo", False, False).ToLower)
                ' On cancel, lines already saved stay in the database, and the rejections gathered
                ' so far are discarded because Rejeitados is returned as Nothing.
                If xCANCELAR Then
                    RaiseEvent Processo(0, 1, minhaSESSAO.TraduzPalavra("Cancelado", False, False))
                    Resposta.Rejeitados = Nothing
                    Resposta.Resposta = TipoResposta.ImportacaoCancelada
                    ArquivoReader.Close()
                    Return Resposta
                End If
                'LÊ LINHA -----
                linha = ArquivoReader.ReadLine
                ' Lines that are empty after Trim are skipped without a rejection entry, but they
                ' keep their place in the numbering used for nro_linha.
                If linha.Trim <> "" Then
                    ' Starting values for each line: every member is at its default, except
                    ' EstadoCivilID, which is set to Integer.MinValue, and Estado, which is set to
                    ' Bloqueado unless field 8 gives another state.
                    lPessoaResp = Nothing
                    lPessoaResp.EstadoCivilID = Integer.MinValue
                    lPessoaResp.Estado = TipoEstadoPessoa.Bloqueado
                    ' Reset per line so a photo path or rejection text from the previous line is
                    ' not carried over.
                    Importa_Foto = ""
                    RejeitadoLinha = ""
                    'PROCESSA CAMPOS DEFINIDOS NO LAYOUT -----
                    For Each registro As DataRow In campos.Rows
                        ' Converts the 1-based column stored in the layout into a 0-based
                        ' Substring index; the first column is 1.
                        CampoPosicao = CInt(registro.Item("posicao")) - 1 'PRIMEIRA POSICAO = ZERO
                        ' Implicit conversion from the row's object value, under the project's
                        ' Option Strict setting.
                        CampoTamanho = registro.Item("tamanho")
                        'VERIFICA TAMANHO DA LINHA -----
                        If linha.Length >= (CampoPosicao + CampoTamanho) Then
                            'Valor_campo recebe o valor ente a posicao inical e final -----
                            Valor_Campo = linha.Substring(CampoPosicao, CampoTamanho).Trim
                        Else
                            ' The line is shorter than the field needs. For example, with a
                            ' 10-character line, Posicao 8 and Tamanho 5, the index is 7 and 7 + 5
                            ' = 12 > 10, so the length becomes 3 and characters 8 to 10 are read.
                            ' With Posicao 12 the index is 11 and 10 <= 11, so the value is empty.
                            If linha.Length <= CampoPosicao Then
                                'Todos os caracteres foram cortados -----
                                Valor_Campo = ""
                            Else
                                'A string foi cortada -----
                                CampoTamanho = linha.Length - CampoPosicao
                                ' CampoTamanho is overwritten for this field only, because the
                                ' next layout row reads its own length again.
                                Valor_Campo = linha.Substring(CampoPosicao, CampoTamanho).Trim
                            End If
                        End If
                        ' Every value reaching here is already trimmed, so empty and all-space
                        ' fields both arrive as an empty string.
                        Select Case CInt(registro.Item("campo"))
                            'Verifica tipo de dado que será salvo em funçao do campo -----
                            Case 0 'NÚMERO DA FICHA -----
                                ' First match key. Because fields run in ascending id, this lookup
                                ' and the LocalizarPessoa call on the struct happen before any
                                ' later field of the line is assigned, so the line's values are
                                ' applied on top of whatever that call leaves in the struct.
                                lPessoaResp.NFolha = Valor_Campo
                                lPessoaResp.ID = iPessoa.RetornaID(Pessoas.CamposPesquisa.NFolha, lPessoaResp.NFolha)
                                If lPessoaResp.ID > 0 Then
                                    iPessoa.LocalizarPessoa(lPessoaResp.ID, lPessoaResp)
                                End If
                            Case 1 'NÚMERO IDENTIFICADOR -----
                                lPessoaResp.NIdentificador = Valor_Campo
                                ' NIdentificador is only used to match when NFolha did not already
                                ' find a person; when it did, the value is just stored on that
                                ' person.
                                If lPessoaResp.ID = 0 Then
                                    lPessoaResp.ID = iPessoa.RetornaID(Pessoas.CamposPesquisa.NIdentificador, lPessoaResp.NIdentificador)
                                    If lPessoaResp.ID > 0 Then
                                        iPessoa.LocalizarPessoa(lPessoaResp.ID, lPessoaResp)
                                    End If
                                End If
                            ' RG is the third and last match key and is tried only when neither
                            ' earlier key matched.
                            Case 2 'RG -----
                                lPessoaResp.RG = Valor_Campo
                                If lPessoaResp.ID = 0 Then
                                    lPessoaResp.ID = iPessoa.RetornaID(Pessoas.CamposPesquisa.RG, lPessoaResp.RG)
                                    If lPessoaResp.ID > 0 Then
                                        iPessoa.LocalizarPessoa(lPessoaResp.ID, lPessoaResp)
                                    End If
                                End If
                            ' CPF and the fields after it are only stored and are never used to
                            ' find an existing person.
                            Case 3 'CPF -----
                                lPessoaResp.CPF = Valor_Campo
                            Case 4 'Nome -----
                                lPessoaResp.Nome = Valor_Campo
                            Case 5 'EMPRESA -----
                                ' Empresa maps a CNPJ to an id, creating the company when none has
                                ' that CNPJ; an empty value picks the first company.
                                lPessoaResp.EmpresaID = Empresa(Valor_Campo)
                            Case 6 'HORÁRIO -----
                                ' Horario is called with the value as it stands, so an empty field
                                ' looks for, and may create, a schedule with an empty name; the
                                ' default of 1 below applies only when the result is 0.
                                lPessoaResp.HorarioID = Horario(Valor_Campo)
                            Case 7 'NÍVEL -----
                                lPessoaResp.NivelID = Nivel(Valor_Campo)
                            Case 8 'ESTADO -----
                                ' A numeric value is converted straight to the state byte, for
                                ' example "1" gives 1. A number above 255 such as "300" passes
                                ' IsNumeric but throws an OverflowException in CType, and the
                                ' outer Catch then ends the whole import.
                                If IsNumeric(Valor_Campo) Then
                                    'PODE CONTER NUMEROS VALIDOS -----
                                    lPessoaResp.Estado = CType(Valor_Campo, Byte)
                                Else
                                    ' Text is matched by prefix, ignoring case under the current
                                    ' culture, so "ATIVO" and "Ativos" both give Ativo. Text with
                                    ' none of the three prefixes leaves Estado unchanged.
                                    If Valor_Campo.StartsWith("ativo", StringComparison.CurrentCultureIgnoreCase) Then
                                        lPessoaResp.Estado = TipoEstadoPessoa.Ativo
                                    ElseIf Valor_Campo.StartsWith("bloqueado", StringComparison.CurrentCultureIgnoreCase) Then
                                        lPessoaResp.Estado = TipoEstadoPessoa.Bloqueado
                                    ElseIf Valor_Campo.StartsWith("livre", StringComparison.CurrentCultureIgnoreCase) Then
                                        lPessoaResp.Estado = TipoEstadoPessoa.Livre
                                    End If
                                End If
                            Case 9 'CLASSIFICAÇÃO -----
                                lPessoaResp.ClassificacaoID = Classificacao(Valor_Campo)
                            ' CDate parses with the current culture. Text that is not a date
                            ' throws, and the outer Catch ends the whole import rather than
                            ' rejecting this one line.
                            Case 10 'VALIDADE INICIAL DATA -----
                                If Valor_Campo <> "" Then
                                    lPessoaResp.ValidadeDataIni = CDate(Valor_Campo)
                                Else
                                    ' Nothing for a Date member is DateTime.MinValue, so an empty
                                    ' field clears the date, including on a matched existing
                                    ' person.
                                    lPessoaResp.ValidadeDataIni = Nothing
                                End If
                            Case 11 'VALIDADE INICIAL HORA -----
                                If Valor_Campo <> "" Then
                                    ' The hour is kept as text; it is checked only by Pessoas,
                                    ' whose ValidadeHoraIniCaracsInvalidos result becomes a
                                    ' rejection below.
                                    lPessoaResp.ValidadeHoraIni = Valor_Campo
                                Else
                                    lPessoaResp.ValidadeHoraIni = ""
                                End If
                            Case 12 'VALIDADE FINAL DATA -----
                                If Valor_Campo <> "" Then
                                    lPessoaResp.ValidadeDataFim = CDate(Valor_Campo)
                                Else
                                    lPessoaResp.ValidadeDataFim = Nothing
                                End If
                            Case 13 'VALIDADE FINAL HORA -----
                                If Valor_Campo <> "" Then
                                    lPessoaResp.ValidadeHoraFim = Valor_Campo
                                Else
                                    lPessoaResp.ValidadeHoraFim = ""
                                End If
                            Case 14 'OBS -----
                                lPessoaResp.Obs = Valor_Campo
                            ' The value cut for id 15 is read but not assigned to anything.
                            Case 15 'Código de Barras da Estrutura -----
                            Case 16 'Email -----
                                lPessoaResp.EMail = Valor_Campo
                            Case 17 'RG EXPEDIÇÃO -----
                                If Valor_Campo <> "" Then
                                    ' Same parsing rule as the validity dates: an empty field
                                    ' clears the value, and non-date text aborts the import.
                                    lPessoaResp.RGExped = CDate(Valor_Campo)
                                Else
                                    lPessoaResp.RGExped = Nothing
                                End If
                            Case 18 'RG SSP -----
                                lPessoaResp.RGSSP = Valor_Campo
                            Case 19 'Nº PROVISORIO -----
                                lPessoaResp.NProvisorio = Valor_Campo
                            Case 20 'NÚMERO PROVISÓRIO DATA INICIAL -----
                                If Valor_Campo <> "" Then
                                    lPessoaResp.ProvisorioInicio = CDate(Valor_Campo)
                                Else
                                    lPessoaResp.ProvisorioInicio = Nothing
                                End If
                            Case 21 'NÚMERO PROVISORIO DATA FINAL -----
                                If Valor_Campo <> "" Then
                                    lPessoaResp.ProvisorioFim = CDate(Valor_Campo)
                                Else
                                    lPessoaResp.ProvisorioFim = Nothing
                                End If
                            Case 22 'FILTRO1 -----
                                ' Each filter helper maps a description to an id and creates the
                                ' row when it is missing, so an empty field still yields an id for
                                ' an empty description.
                                lPessoaResp.Filtro1ID = Filtro1(Valor_Campo)
                            Case 23 'FILTRO2 -----
                                lPessoaResp.Filtro2ID = Filtro2(Valor_Campo)
                            Case 24 'FILTRO3 -----
                                lPessoaResp.Filtro3ID = Filtro3(Valor_Campo)
                            Case 25 'FILTRO4 -----
                                lPessoaResp.Filtro4ID = Filtro4(Valor_Campo)
                            Case 26 'Foto -----
                                ' Only the path is kept here; the image is loaded after the person
                                ' has been saved successfully, since it needs the person's id.
                                Importa_Foto = Valor_Campo
                            Case 27 'FILTRO5 -----
                                lPessoaResp.Filtro5ID = Filtro5(Valor_Campo)
                        End Select
                    Next

                    With lPessoaResp
                        ' Fallbacks applied after all fields, to new and matched people alike. A
                        ' level or schedule id of 0 becomes 1, a company id of 0 becomes the first
                        ' company (or a placeholder created by Empresa), and a classification id
                        ' of 0 becomes the translated "(Desconhecida)" entry.
                        If .NivelID = 0 Then .NivelID = 1
                        If .HorarioID = 0 Then .HorarioID = 1
                        If .EmpresaID = 0 Then .EmpresaID = Empresa("")
                        If .ClassificacaoID = 0 Then .ClassificacaoID = Classificacao("")
                    End With

                    'EXECUTA AÇÂO PARA CADASTRAR OU ALTERAR PESSOA -----
                    Dim Res As Pessoas.ResultadoGravacaoPessoa
                    ' An ID still 0 means none of the three keys matched, so the person is
                    ' inserted; otherwise the matched record is updated.
                    If lPessoaResp.ID = 0 Then
                        Res = iPessoa.IncluirPessoa(lPessoaResp)
                    Else
                        Res = iPessoa.AlterarPessoa(lPessoaResp.ID, lPessoaResp)
                    End If

                    ' Turns a refused save into a translated reason. A result that has no Case
                    ' here leaves RejeitadoLinha empty, so the line is not added to the rejected
                    ' table.
                    Select Case Res
                        ' Each message is assembled from separately translated words in the form
                        ' "O campo <field> possui caracteres inválidos" or "está vazio", with the
                        ' field word lower-cased where ToLower is applied.
                        Case Pessoas.ResultadoGravacaoPessoa.BairroCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("bairro", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.CargoCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("cargo", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.CelularCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("celular", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.CepCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("cep", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.CidadeCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("cidade", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.ClassificacaoIDVazia
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("classificação", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("está vazio", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.CPFCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("cpf", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.EmailCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("email", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.EmpresaFoneCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("telefone", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("da", False, False) & " " & minhaSESSAO.TraduzPalavra("empresa", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.EmpresaIDVazia
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("empresa", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("está vazio", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.EmpresaNomeCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("nome", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("da", False, False) & " " & minhaSESSAO.TraduzPalavra("empresa", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.EnderecoCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("endereço", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.EstadoCivilIDVazio
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("estado civil", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("está vazio", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.HorarioIDVazio
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("horário", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("está vazio", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.InconsistenciaDatasProvisorio
                            ' The provisional-number caption comes from configuration and is then
                            ' passed through translation, the same as the caption used for field
                            ' 19.
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("Inconsistências", False, False) & " " & minhaSESSAO.TraduzPalavra("nas", False, False) & " " & minhaSESSAO.TraduzPalavra("datas", False, False) & " " & minhaSESSAO.TraduzPalavra("do", False, False) & " " & minhaSESSAO.TraduzPalavra(minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório"), False, False).ToLower
                        Case Pessoas.ResultadoGravacaoPessoa.InconsistenciaDatasValidade
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("Inconsistências", False, False) & " " & minhaSESSAO.TraduzPalavra("nas", False, False) & " " & minhaSESSAO.TraduzPalavra("datas", False, False) & " " & minhaSESSAO.TraduzPalavra("de", False, False) & " " & minhaSESSAO.TraduzPalavra("validade", False, False).ToLower
                        Case Pessoas.ResultadoGravacaoPessoa.NaturalidadeCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("naturalidade", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.NFolhaCaracsInvalidos
                            ' The NFolha caption is the configured field name, used as it stands
                            ' without translation.
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório") & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.NFolhaJaExistente
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório") & " " & minhaSESSAO.TraduzPalavra("já está cadastrado para outra pessoa", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.NFolhaVazio
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório") & " " & minhaSESSAO.TraduzPalavra("está vazio", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.NIdentificadorCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório").ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.NIdentificadorJaExistenteEmNIdentificador
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("Já existe uma pessoa cadastrada com este", False, False) & " " & minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório").ToLower & " em " & minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")
                        Case Pessoas.ResultadoGravacaoPessoa.NIdentificadorJaExistenteEmNProvisorio
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("Já existe uma pessoa cadastrada com este", False, False) & " " & minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório").ToLower & " em " & minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório").ToLower
                        Case Pessoas.ResultadoGravacaoPessoa.NivelIDVazio
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("nível", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("está vazio", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.NomeCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("nome", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.NomeMaeCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("nome da mãe", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.NomePaiCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("nome do pai", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.NomeVazio
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("nome", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("está vazio", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.NProvisorioCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra(minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório"), False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.NProvisorioJaExistenteEmNIdentificador
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("Já existe uma pessoa cadastrada com este", False, False) & " " & minhaSESSAO.TraduzPalavra(minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório"), False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("em", False, False) & " " & minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")
                        Case Pessoas.ResultadoGravacaoPessoa.NProvisorioJaExistenteEmNProvisorio
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("Já existe uma pessoa cadastrada com este", False, False) & " " & minhaSESSAO.TraduzPalavra(minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório"), False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("em", False, False) & " " & minhaSESSAO.TraduzPalavra(minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório"), False, False).ToLower
                        Case Pessoas.ResultadoGravacaoPessoa.OBSCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("obs", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.PaisCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("país", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.RamalCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("ramal", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.RegistroNaoEncontrado
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("Registro não encontrado", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.RGCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("RG", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.RGJaExistente
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("Já existe uma pessoa cadastrada com este", False, False) & " " & minhaSESSAO.TraduzPalavra("RG", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.RGSSPCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("SSP", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.SenhaCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("senha", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.TelefoneCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("telefone", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.UFCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("UF", False, False) & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.UsuarioNaoEncontrado
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("Usuário não encontrado", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.ValidadeHoraFimCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("validade fim", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("hora", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.ValidadeHoraIniCaracsInvalidos
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("O campo", False, False) & " " & minhaSESSAO.TraduzPalavra("validade início", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("hora", False, False).ToLower & " " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
                        ' Returned when the update would empty NIdentificador while the person
                        ' still has registered fingerprints.
                        Case Pessoas.ResultadoGravacaoPessoa.PerigoDigitaisCadastradas
                            RejeitadoLinha = minhaSESSAO.TraduzPalavra("Não é possível limpar o campo", False, False) & " " & minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório") & " " & minhaSESSAO.TraduzPalavra("enquanto houver digitais cadastradas para esta pessoa.", False, False)
                        Case Pessoas.ResultadoGravacaoPessoa.OK
                            ' IncluirPessoa does not hand back the new id here, so after an insert
                            ' the id is looked up by NFolha after passing it through
                            ' TiraZerosEsquerda. A line whose insert succeeded without an NFolha
                            ' cannot be found this way, and its photo step then uses the id this
                            ' lookup returns.
                            If lPessoaResp.ID = 0 Then lPessoaResp.ID = iPessoa.RetornaID(Pessoas.CamposPesquisa.NFolha, TiraZerosEsquerda(lPessoaResp.NFolha))
                            'Inclui ou altera Foto -----
                            If Importa_Foto <> "" Then
                                ' A photo path that does not exist on disk is skipped silently. A
                                ' file that exists but is not a valid image makes Image.FromFile
                                ' throw, which the outer Catch turns into
                                ' ErroinesperadoDuranteImportacao for the whole run.
                                If File.Exists(Importa_Foto) Then
                                    ' Using disposes the image after saving, which releases the
                                    ' file lock Image.FromFile keeps on the source file.
                                    Using imgFoto As Image = Image.FromFile(Importa_Foto)
                                        iPessoa.SalvaFoto(lPessoaResp.ID, 1, imgFoto)
                                    End Using
                                End If
                            End If
                    End Select
                    'Faz backup em tabela em memória com as linhas não importadas -----
                    lPessoaResp = Nothing
                    ' Each rejected entry keeps the 1-based file line number, the raw untrimmed
                    ' line and the reason, so a user can fix the source file and import it again.
                    If RejeitadoLinha <> "" Then Tabela_Rejeitados.Rows.Add(linha_contador, linha, RejeitadoLinha)
                End If
            Loop
        Catch ex As Exception
            ' Any exception from parsing, lookups, saving or photo loading ends the run here after
            ' being logged. Lines saved earlier remain in the database and the rejected table is
            ' not returned.
            GravaErro(minhaSESSAO, ex)
            Resposta.Resposta = TipoResposta.ErroinesperadoDuranteImportacao
            ArquivoReader.Close()
            Resposta.Rejeitados = Nothing
            Return Resposta
        End Try

        ' The layout table is released here only on normal completion; the reader is also closed on cancellation and error.
        ArquivoReader.Close()
        ' Dispose after Close releases the reader's remaining resources.
        ArquivoReader.Dispose()
        campos.Dispose()

        ' OK only means the file was read to the end; every line may still have been rejected, so
        ' callers must inspect Rejeitados.Rows.Count.
        Resposta.Resposta = TipoResposta.OK
        Resposta.Rejeitados = Tabela_Rejeitados
        Return Resposta
    End Function
    ''' <summary>
    ''' Only sets the flag. ImportarArquivo notices it at its next line, before reading that line. A
    ''' call made while no import is running is cleared when the next import starts.
    ''' </summary>
    Public Sub CancelarImportacao()
        xCANCELAR = True
    End Sub
    ''' <summary>
    ''' The only check is that the session has a user id other than 0. Neither the layout values nor
    ''' the connection passed in are read, so Posicao and Tamanho are stored as given.
    ''' </summary>
    Private Function Checa_Dados(ByVal DadosLayout As stuLAYOUT, ByRef xDB As IDBConnection) As ResultadoGravacaoLayout
        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoLayout.UsuarioNaoEncontrado
        Return ResultadoGravacaoLayout.OK
    End Function
    ''' <summary>
    ''' Maps a CNPJ to a company id, creating companies as needed. An empty CNPJ picks the lowest
    ''' company id; if the table is empty, it first creates a placeholder named with the translated
    ''' "&lt;Nome da empresa&gt;" and CNPJ "1". A non-empty CNPJ is matched exactly, and if no
    ''' company has it, one is created whose name and CNPJ are both that value. The id is then read
    ''' back by querying again, and 0 is returned if that query still finds nothing.
    ''' </summary>
    Private Function Empresa(ByVal EmpresaCNPJ As String) As Integer
        Dim Resposta As Integer
        Dim dttEmpresas As DataTable
        Dim empresa_controle As New Empresas(minhaSESSAO, False, False)
        Dim seleciona As New Consultas(minhaSESSAO)
        Dim EmpresaPreenchimento As New Empresas.stuEMPRESA

        EmpresaPreenchimento = Nothing
        Resposta = 0
        If EmpresaCNPJ = "" Then
            'BUSCA PRIMEIRO REGISTRO DE EMPRESA -----
            Using dttPrimeira As DataTable = seleciona.RetornaTabela("select id from empresas order by id", 1, False)
                If dttPrimeira.Rows.Count > 0 Then
                    Resposta = dttPrimeira.Rows(0).Item("id")
                Else
                    'NAO HA NENHUMA EMPRESA -----
                    EmpresaPreenchimento.Nome = "<" & minhaSESSAO.TraduzPalavra("Nome", False, False) & " " & minhaSESSAO.TraduzPalavra("da", False, False) & " " & minhaSESSAO.TraduzPalavra("empresa", False, False).ToLower & ">"
                    EmpresaPreenchimento.CNPJ = "1"
                    empresa_controle.IncluirEmpresa(EmpresaPreenchimento)
                    ' The id is read back by querying again after the insert instead of being
                    ' taken from IncluirEmpresa.
                    dttEmpresas = seleciona.RetornaTabela("select id from empresas order by id", 1, False)
                    Using dttEmpresas
                        If dttEmpresas.Rows.Count > 0 Then
                            Resposta = dttEmpresas.Rows(0).Item("id")
                        End If
                    End Using
                End If
            End Using
        Else
            'BUSCA EMPRESA CASO NÃO SEJA ENCONTRADA -----
            Using dttBusca As DataTable = seleciona.RetornaTabela("select id from empresas where cnpj = '" & EmpresaCNPJ.Replace("'", "''") & "'", 0, False)
                If dttBusca.Rows.Count > 0 Then
                    Resposta = dttBusca.Rows(0).Item("id")
                Else
                    EmpresaPreenchimento.Nome = EmpresaCNPJ
                    EmpresaPreenchimento.CNPJ = EmpresaCNPJ
                    empresa_controle.IncluirEmpresa(EmpresaPreenchimento)
                    dttEmpresas = seleciona.RetornaTabela("select id from empresas where cnpj = '" & EmpresaCNPJ.Replace("'", "''") & "'", 0, False)
                    Using dttEmpresas
                        If dttEmpresas.Rows.Count > 0 Then
                            Resposta = dttEmpresas.Rows(0).Item("id")
                        End If
                    End Using
                End If
            End Using
        End If
        Return Resposta
    End Function
    ''' <summary>
    ''' Maps a schedule name to its id by exact match, creating the schedule when none has that name
    ''' and then reading the id back through RetornaID. An empty name is matched and created like
    ''' any other value.
    ''' </summary>
    Private Function Horario(ByVal HorarioNome As String) As Integer
        Dim Resposta As Integer
        Dim seleciona As New Consultas(minhaSESSAO)
        Dim HorarioPreenchimento As New Horarios.stuHORARIO
        Dim horario_controle As New Horarios(minhaSESSAO)

        HorarioPreenchimento = Nothing
        Resposta = 0
        'BUSCA HORARIO CASO NÃO SEJA ENCONTRADO -----
        Using dttHorarios As DataTable = seleciona.RetornaTabela("select id from horarios where nome = '" & HorarioNome.Replace("'", "''") & "'", 0, False)
            If dttHorarios.Rows.Count > 0 Then
                Resposta = dttHorarios.Rows(0).Item("id")
            Else
                HorarioPreenchimento.Nome = HorarioNome
                horario_controle.IncluirHorario(HorarioPreenchimento)
                Resposta = horario_controle.RetornaID(HorarioNome)
            End If
        End Using
        Return Resposta
    End Function
    ''' <summary>
    ''' Same lookup-or-create rule as Horario, matched on the level's descricao and created through
    ''' IncluirNivelDeAcesso.
    ''' </summary>
    Private Function Nivel(ByVal NivelNome As String) As Integer
        Dim Resposta As Integer
        Dim seleciona As New Consultas(minhaSESSAO)
        Dim NivelPreenchimento As New Niveis.stuNIVEL
        Dim nivel_controle As New Niveis(minhaSESSAO)

        NivelPreenchimento = Nothing
        Resposta = 0
        'BUSCA NIVEL CASO NÃO SEJA ENCONTRADO -----
        Using dttNiveis As DataTable = seleciona.RetornaTabela("select id from niveis where descricao = '" & NivelNome.Replace("'", "''") & "'", 0, False)
            If dttNiveis.Rows.Count > 0 Then
                Resposta = dttNiveis.Rows(0).Item("id")
            Else
                NivelPreenchimento.Descricao = NivelNome
                nivel_controle.IncluirNivelDeAcesso(NivelPreenchimento)
                Resposta = nivel_controle.RetornaID(NivelNome)
            End If
        End Using
        Return Resposta
    End Function
    ''' <summary>
    ''' Maps a classification description to its id, creating it when it is missing. An empty
    ''' description maps to a "(Desconhecida)" entry whose text is translated in the session
    ''' language. That entry is created only when RetornaID returns 0, so sessions in different
    ''' languages end up with one such entry per translation.
    ''' </summary>
    Private Function Classificacao(ByVal ClassificacaoNome As String) As Integer
        Dim Resposta As Integer
        Dim seleciona As New Consultas(minhaSESSAO)
        Dim ClassificacaoPreenchimento As New Classificacoes.stuCLASSIF
        Dim classificacao_controle As New Classificacoes(minhaSESSAO)

        ClassificacaoPreenchimento = Nothing
        Resposta = 0
        If ClassificacaoNome = "" Then
            Dim descricaoDesconhecida As String = "(" & minhaSESSAO.TraduzPalavra("Desconhecida", False, False) & ")"
            Resposta = classificacao_controle.RetornaID(descricaoDesconhecida)
            If Resposta = 0 Then
                'NAO HÁ -----
                ClassificacaoPreenchimento.Descricao = descricaoDesconhecida
                classificacao_controle.IncluirClassificacao(ClassificacaoPreenchimento)
                Resposta = classificacao_controle.RetornaID(descricaoDesconhecida)
            End If
        Else
            'BUSCA CLASSIFICACAO CASO NÃO SEJA ENCONTRADO -----
            Using dttClassificacoes As DataTable = seleciona.RetornaTabela("select id from classificacoes where descricao = '" & ClassificacaoNome.Replace("'", "''") & "'", 0, False)
                If dttClassificacoes.Rows.Count > 0 Then
                    Resposta = dttClassificacoes.Rows(0).Item("id")
                Else
                    ClassificacaoPreenchimento.Descricao = ClassificacaoNome
                    classificacao_controle.IncluirClassificacao(ClassificacaoPreenchimento)
                    Resposta = classificacao_controle.RetornaID(ClassificacaoNome)
                End If
            End Using
        End If
        Return Resposta
    End Function
    ''' <summary>
    ''' Lookup-or-create on table filtro1 by exact descricao. The new row's id is taken from
    ''' RetornaID on the same text, so the value returned is whatever that method finds for the
    ''' name.
    ''' </summary>
    Private Function Filtro1(ByVal Filtro1Nome As String) As Integer
        Dim Resposta As Integer
        Dim seleciona As New Consultas(minhaSESSAO)
        Dim Filtro1Preenchimento As New Filtro1.stuFILTRO1
        Dim Filtro1_controle As New Filtro1(minhaSESSAO)

        Filtro1Preenchimento = Nothing
        Resposta = 0
        'BUSCA FILTRO1 CASO NÃO SEJA ENCONTRADO -----
        Using dttFiltro1 As DataTable = seleciona.RetornaTabela("select id from filtro1 where descricao = '" & Filtro1Nome.Replace("'", "''") & "'", 0, False)
            If dttFiltro1.Rows.Count > 0 Then
                Resposta = dttFiltro1.Rows(0).Item("id")
            Else
                Filtro1Preenchimento.Descricao = Filtro1Nome
                Filtro1_controle.IncluirFiltro1(Filtro1Preenchimento)
                Resposta = Filtro1_controle.RetornaID(Filtro1Nome)
            End If
        End Using
        Return Resposta
    End Function
    ''' <summary>
    ''' Same lookup-or-create rule as Filtro1, on table filtro2 through the Filtro2 class.
    ''' </summary>
    Private Function Filtro2(ByVal Filtro2Nome As String) As Integer
        Dim Resposta As Integer
        Dim seleciona As New Consultas(minhaSESSAO)
        Dim Filtro2Preenchimento As New Filtro2.stuFILTRO2
        Dim Filtro2_controle As New Filtro2(minhaSESSAO)

        Filtro2Preenchimento = Nothing
        Resposta = 0
        'BUSCA FILTRO2 CASO NÃO SEJA ENCONTRADO -----
        Using dttFiltro2 As DataTable = seleciona.RetornaTabela("select id from filtro2 where descricao = '" & Filtro2Nome.Replace("'", "''") & "'", 0, False)
            If dttFiltro2.Rows.Count > 0 Then
                Resposta = dttFiltro2.Rows(0).Item("id")
            Else
                Filtro2Preenchimento.Descricao = Filtro2Nome
                Filtro2_controle.IncluirFiltro2(Filtro2Preenchimento)
                Resposta = Filtro2_controle.RetornaID(Filtro2Nome)
            End If
        End Using
        Return Resposta
    End Function
    ''' <summary>
    ''' Same lookup-or-create rule as Filtro1, on table filtro3 through the Filtro3 class.
    ''' </summary>
    Private Function Filtro3(ByVal Filtro3Nome As String) As Integer
        Dim Resposta As Integer
        Dim seleciona As New Consultas(minhaSESSAO)
        Dim Filtro3Preenchimento As New Filtro3.stuFILTRO3
        Dim Filtro3_controle As New Filtro3(minhaSESSAO)

        Filtro3Preenchimento = Nothing
        Resposta = 0
        'BUSCA FILTRO3 CASO NÃO SEJA ENCONTRADO -----
        Using dttFiltro3 As DataTable = seleciona.RetornaTabela("select id from filtro3 where descricao = '" & Filtro3Nome.Replace("'", "''") & "'", 0, False)
            If dttFiltro3.Rows.Count > 0 Then
                Resposta = dttFiltro3.Rows(0).Item("id")
            Else
                Filtro3Preenchimento.Descricao = Filtro3Nome
                Filtro3_controle.IncluirFiltro3(Filtro3Preenchimento)
                Resposta = Filtro3_controle.RetornaID(Filtro3Nome)
            End If
        End Using
        Return Resposta
    End Function
    ''' <summary>
    ''' Same lookup-or-create rule as Filtro1, on table filtro4 through the Filtro4 class.
    ''' </summary>
    Private Function Filtro4(ByVal Filtro4Nome As String) As Integer
        Dim Resposta As Integer
        Dim seleciona As New Consultas(minhaSESSAO)
        Dim Filtro4Preenchimento As New Filtro4.stuFILTRO4
        Dim Filtro4_controle As New Filtro4(minhaSESSAO)

        Filtro4Preenchimento = Nothing
        Resposta = 0
        'BUSCA FILTRO4 CASO NÃO SEJA ENCONTRADO -----
        Using dttFiltro4 As DataTable = seleciona.RetornaTabela("select id from filtro4 where descricao = '" & Filtro4Nome.Replace("'", "''") & "'", 0, False)
            If dttFiltro4.Rows.Count > 0 Then
                Resposta = dttFiltro4.Rows(0).Item("id")
            Else
                Filtro4Preenchimento.Descricao = Filtro4Nome
                Filtro4_controle.IncluirFiltro4(Filtro4Preenchimento)
                Resposta = Filtro4_controle.RetornaID(Filtro4Nome)
            End If
        End Using
        Return Resposta
    End Function
    ''' <summary>
    ''' Same lookup-or-create rule as Filtro1, on table filtro5 through the Filtro5 class; it backs
    ''' field id 27, which sits after the photo field in the id order.
    ''' </summary>
    Private Function Filtro5(ByVal Filtro5Nome As String) As Integer
        Dim Resposta As Integer
        Dim seleciona As New Consultas(minhaSESSAO)
        Dim Filtro5Preenchimento As New Filtro5.stuFILTRO5
        Dim Filtro5_controle As New Filtro5(minhaSESSAO)

        Filtro5Preenchimento = Nothing
        Resposta = 0
        'BUSCA FILTRO5 CASO NÃO SEJA ENCONTRADO -----
        Using dttFiltro5 As DataTable = seleciona.RetornaTabela("select id from filtro5 where descricao = '" & Filtro5Nome.Replace("'", "''") & "'", 0, False)
            If dttFiltro5.Rows.Count > 0 Then
                Resposta = dttFiltro5.Rows(0).Item("id")
            Else
                Filtro5Preenchimento.Descricao = Filtro5Nome
                Filtro5_controle.IncluirFiltro5(Filtro5Preenchimento)
                Resposta = Filtro5_controle.RetornaID(Filtro5Nome)
            End If
        End Using
        Return Resposta
    End Function
End Class
