Imports System.Data
Imports System.Drawing
Imports Galnelia.DBA
Imports System.Text
<Serializable()> _
Public Class PessoasDigitais

    ''' <summary>
    ''' Armazena o ponteiro da tabela da Sessao
    ''' </summary>
    Private minhaSESSAO As Sessao

    ''' <summary>
    ''' Construtor Inicializa o objeto
    ''' </summary>
    Public Sub New(ByRef SessaoAtual As Sessao)
        ' Only the reference is kept, so no connection or query state survives between calls.
        minhaSESSAO = SessaoAtual
    End Sub

    <Serializable()> _
    Public Structure stuDIGITAL
        Dim ID As Integer

        Dim PessoaID As Integer
        Dim MatriculaDigital As String
        Dim TemplateCodigo As String

        Dim Template As Byte()
        ''' <summary>
        ''' Integer.MinValue means "no quality". It is written as NULL, and LoadData reads NULL back
        ''' as Integer.MinValue.
        ''' </summary>
        Dim TemplateQualidade As Integer

        Dim Dedo As TiposDeDedos

        Dim Master As Boolean
        Dim Panico As Boolean

        ''' <summary>
        ''' These images are not stored in the database. The image at index i is saved as the file
        ''' "&lt;ID&gt;-&lt;i&gt;.png".
        ''' </summary>
        Dim ImagensDigitais As Image()

        Dim ControleReg As ControleDeRegistro

        ''' <summary>
        ''' NaoInformado is written as NULL and searched with "is null" in every query that filters
        ''' on this column.
        ''' </summary>
        Dim TipoBiometria As ScannersDigitais.TiposBiometrias
    End Structure


    ''' <summary>
    ''' Checa_Dados returns the first failing check in a fixed order, so callers see only one reason
    ''' at a time.
    ''' </summary>
    Public Enum ResultadoGravacaoDigital As Byte
        OK
        MatriculaDigitalVazia
        DigitalJaExiste
        TemplateCodigoCaracsInvalidos
        MatriculaDigitalCaracsInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Public Enum ResultadoExclusaoDigital As Byte
        OK
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Validates the data, rejects duplicates, inserts the row, recovers the new ID by template
    ''' code, writes the images and logs. Any exception is rethrown to the caller.
    ''' </summary>
    Public Function IncluirDigital(ByVal DadosDigital As stuDIGITAL) As ResultadoGravacaoDigital
        Try
            Dim xDB As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

            ' Validation runs before any query is built from MatriculaDigital, so text rejected by
            ' AntiSQLIn is never concatenated into SQL here.
            Dim TestarResultado As ResultadoGravacaoDigital = Checa_Dados(DadosDigital, xDB)
            If TestarResultado <> ResultadoGravacaoDigital.OK Then Return TestarResultado

            ' A duplicate means the same matricula, finger and biometry type. The NULL case needs
            ' "is null" because "= NULL" never matches in SQL. For example, NaoInformado with
            ' finger 2 produces "... AND dedo = 2 and tipo_biometria is null".
            If xDB.TemRegistros("SELECT ID FROM pessoas_digitais WHERE " & _
                            "matricula_digital = '" & DadosDigital.MatriculaDigital & _
                            "' AND dedo = " & CType(DadosDigital.Dedo, Byte) & _
                            " and tipo_biometria" & If(DadosDigital.TipoBiometria = ScannersDigitais.TiposBiometrias.NaoInformado, " is null", " = " & CType(DadosDigital.TipoBiometria, Short)), 0) Then Return ResultadoGravacaoDigital.DigitalJaExiste

            ' Inicia_Insert starts the field list. The Insere_Campo calls that follow fill it, and
            ' nothing is executed until Atualiza.
            xDB.Inicia_Insert("pessoas_digitais")

            ' A PessoaID of 0 means the fingerprint is not linked to a person. The column is left
            ' out of the insert, unlike AlterarDigital, which writes NULL.
            If DadosDigital.PessoaID <> 0 Then
                xDB.Insere_Campo("pessoa_id", DadosDigital.PessoaID, TiposCampos.Inteiro)
            End If

            xDB.Insere_Campo("matricula_digital", DadosDigital.MatriculaDigital, TiposCampos.Texto)
            xDB.Insere_Campo("template_codigo", DadosDigital.TemplateCodigo, TiposCampos.Texto)
            xDB.Insere_Campo("template", DadosDigital.Template, TiposCampos.Imagem)

            If DadosDigital.TemplateQualidade = Integer.MinValue Then
                xDB.Insere_Campo("template_qualidade", DBNull.Value, TiposCampos.Inteiro)
            Else
                xDB.Insere_Campo("template_qualidade", DadosDigital.TemplateQualidade, TiposCampos.Inteiro)
            End If

            xDB.Insere_Campo("dedo", CType(DadosDigital.Dedo, Byte), TiposCampos.Inteiro)
            xDB.Insere_Campo("master", DadosDigital.Master, TiposCampos.Logico)
            xDB.Insere_Campo("panico", DadosDigital.Panico, TiposCampos.Logico)

            If DadosDigital.TipoBiometria = ScannersDigitais.TiposBiometrias.NaoInformado Then
                xDB.Insere_Campo("tipo_biometria", DBNull.Value, TiposCampos.Inteiro)
            Else
                xDB.Insere_Campo("tipo_biometria", CType(DadosDigital.TipoBiometria, Short), TiposCampos.Inteiro)
            End If

            ' The creator's ID and the current time are written as audit fields. LoadData reads
            ' them back into ControleReg.
            xDB.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
            xDB.Insere_Campo("criacao_data", Now, TiposCampos.DataHora)

            xDB.Atualiza()

            ' The new ID is looked up by template code, using the first matching row, or 0 if none
            ' matches. Only the local copy of the structure changes.
            DadosDigital.ID = RetornaID(DadosDigital.TemplateCodigo)
            ' Images are written only after the ID is known, because the file names start with it.
            SalvaImagem(DadosDigital.ID, DadosDigital.ImagensDigitais)

            IncluirDigital = ResultadoGravacaoDigital.OK
            GeraLog(minhaSESSAO, 40, "ID " & DadosDigital.ID)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Same flow as IncluirDigital, but TestarResultado carries the first failure through the later
    ''' steps. The update and image save run only while it is still OK.
    ''' </summary>
    Public Function AlterarDigital(ByVal DigitalID As Integer, ByVal DadosDigital As stuDIGITAL) As ResultadoGravacaoDigital
        Try
            Dim xDB As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

            Dim TestarResultado As ResultadoGravacaoDigital = Checa_Dados(DadosDigital, xDB)
            If TestarResultado <> ResultadoGravacaoDigital.OK Then Return TestarResultado

            ' A missing ID turns the result into RegistroNaoEncontrado, so the duplicate check and
            ' the update are both skipped.
            If Not xDB.TemRegistros("SELECT ID FROM pessoas_digitais WHERE ID = " & DigitalID, 0) Then
                TestarResultado = ResultadoGravacaoDigital.RegistroNaoEncontrado
            End If

            If TestarResultado = ResultadoGravacaoDigital.OK Then
                ' The duplicate check leaves out the record being edited, so saving it with
                ' unchanged keys does not count as a duplicate.
                If xDB.TemRegistros("SELECT ID FROM pessoas_digitais WHERE " & _
                                "ID <> " & DigitalID & " AND " & _
                                "matricula_digital = '" & DadosDigital.MatriculaDigital & _
                                "' AND dedo = " & CType(DadosDigital.Dedo, Byte) & _
                                " and tipo_biometria" & If(DadosDigital.TipoBiometria = ScannersDigitais.TiposBiometrias.NaoInformado, " is null", " = " & CType(DadosDigital.TipoBiometria, Short)), 0) Then
                    TestarResultado = ResultadoGravacaoDigital.DigitalJaExiste
                End If
            End If

            If TestarResultado = ResultadoGravacaoDigital.OK Then
                xDB.Inicia_Update("pessoas_digitais")

                ' Here a PessoaID of 0 actively clears the link by writing NULL, instead of
                ' leaving the column out.
                If DadosDigital.PessoaID = 0 Then
                    xDB.Insere_Campo("pessoa_id", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("pessoa_id", DadosDigital.PessoaID, TiposCampos.Inteiro)
                End If

                xDB.Insere_Campo("matricula_digital", DadosDigital.MatriculaDigital, TiposCampos.Texto)
                xDB.Insere_Campo("template_codigo", DadosDigital.TemplateCodigo, TiposCampos.Texto)
                xDB.Insere_Campo("template", DadosDigital.Template, TiposCampos.Imagem)

                If DadosDigital.TemplateQualidade = Integer.MinValue Then
                    xDB.Insere_Campo("template_qualidade", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("template_qualidade", DadosDigital.TemplateQualidade, TiposCampos.Inteiro)
                End If

                xDB.Insere_Campo("dedo", CType(DadosDigital.Dedo, Byte), TiposCampos.Inteiro)
                xDB.Insere_Campo("master", DadosDigital.Master, TiposCampos.Logico)
                xDB.Insere_Campo("panico", DadosDigital.Panico, TiposCampos.Logico)

                xDB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                xDB.Insere_Campo("alteracao_data", Now, TiposCampos.DataHora)

                If DadosDigital.TipoBiometria = ScannersDigitais.TiposBiometrias.NaoInformado Then
                    xDB.Insere_Campo("tipo_biometria", DBNull.Value, TiposCampos.Inteiro)
                Else
                    xDB.Insere_Campo("tipo_biometria", CType(DadosDigital.TipoBiometria, Short), TiposCampos.Inteiro)
                End If

                ' The WHERE on id limits the update to one record. It must be added before
                ' Atualiza runs the statement.
                xDB.Insere_Where("id", DigitalID, TiposCampos.Inteiro, "=")
                xDB.Atualiza()

                ' SalvaImagem deletes this ID's existing files before writing the new ones. If
                ' ImagensDigitais is Nothing, the existing files are kept.
                SalvaImagem(DigitalID, DadosDigital.ImagensDigitais)
                GeraLog(minhaSESSAO, 41, "ID " & DigitalID)
                TestarResultado = ResultadoGravacaoDigital.OK
            End If

            AlterarDigital = TestarResultado
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Deletes one fingerprint by ID: first the image files, then its send records, then the row
    ''' itself.
    ''' </summary>
    Public Function ExcluirDigital(ByVal DigitalID As Integer) As ResultadoExclusaoDigital
        Try
            Dim xDB As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

            ' Nothing is touched unless a user is logged in, meaning the user ID is not 0.
            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return ResultadoExclusaoDigital.UsuarioNaoEncontrado
            End If

            ' A configured PastaDigitais is used as given. When it is empty, the folder falls back
            ' to CaminhoApp & "digitais", which is created if missing and given a trailing
            ' backslash.
            Dim Pasta As String = minhaSESSAO.LerConfig("PastaDigitais")
            If Pasta = "" Then
                Pasta = minhaSESSAO.CaminhoApp & "digitais"
                If Not System.IO.Directory.Exists(Pasta) Then
                    System.IO.Directory.CreateDirectory(Pasta)
                End If
                Pasta &= "\"
            End If

            ' The pattern puts a hyphen right after the ID. For example, ID 12 matches 12-0.png
            ' and 12-1.png but not 120-0.png.
            For Each filename In My.Computer.FileSystem.GetFiles(Pasta, FileIO.SearchOption.SearchTopLevelOnly, DigitalID.ToString & "-*.png")
                My.Computer.FileSystem.DeleteFile(filename)
            Next

            ' The send records for this ID are removed before the main row, so no envios row is
            ' left pointing at the deleted ID.
            xDB.Inicia_Delete("pessoas_digitais_envios")
            xDB.Insere_Where("digital_id", DigitalID, TiposCampos.Inteiro, "=")
            xDB.Atualiza()

            xDB.Inicia_Delete("pessoas_digitais")
            xDB.Insere_Where("id", DigitalID, TiposCampos.Inteiro, "=")
            ' Atualiza returns the affected row count. A count of 0 reports RegistroNaoEncontrado,
            ' but by then the files and send records for that ID have already been removed.
            Dim RegistrosAfetados As Integer = xDB.Atualiza()

            If RegistrosAfetados = 0 Then
                Return ResultadoExclusaoDigital.RegistroNaoEncontrado
            End If

            GeraLog(minhaSESSAO, 42, "ID " & DigitalID)

            Return ResultadoExclusaoDigital.OK
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Loads every fingerprint ID for the person and deletes each one through
    ''' ExcluirDigital(Integer). A person with no rows gets RegistroNaoEncontrado.
    ''' </summary>
    Public Function ExcluirDigitaisPessoa(ByVal PessoaID As Integer) As ResultadoExclusaoDigital
        Try
            Dim xDB As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return ResultadoExclusaoDigital.UsuarioNaoEncontrado
            End If

            Dim Tabela As DataTable = xDB.RetornaTabela("select id from pessoas_digitais where pessoa_id = " & PessoaID.ToString, 0)
            If Tabela.Rows.Count = 0 Then
                Return ResultadoExclusaoDigital.RegistroNaoEncontrado
            End If

            For I As Integer = 0 To Tabela.Rows.Count - 1
                ' The result of each call is ignored. An exception stops the loop, and the records
                ' deleted before it stay deleted.
                Me.ExcluirDigital(CInt(Tabela.Rows(I).Item(0)))
            Next

            Tabela.Dispose()
            Return ResultadoExclusaoDigital.OK
        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>
    ''' Deletes by template code. The parameterized lookup finds the ID that the file and
    ''' send-record cleanup need.
    ''' </summary>
    Public Function ExcluirDigital(ByVal TemplateCodigo As String) As ResultadoExclusaoDigital
        Try
            Dim xDB As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return ResultadoExclusaoDigital.UsuarioNaoEncontrado
            End If

            Dim Consultas As New Consultas(minhaSESSAO)
            Consultas.PreparaSelectComando("select id from pessoas_digitais where template_codigo = @template_codigo", 0)
            Consultas.Insere_Parametro("@template_codigo", TemplateCodigo, TiposCampos.Texto)
            Dim Tabela As DataTable = Consultas.RetornaSelectComando()
            If Tabela.Rows.Count = 0 Then
                Return ResultadoExclusaoDigital.RegistroNaoEncontrado
            End If
            ' Only the first matching row's ID is used for the file and send-record cleanup.
            Dim ID As Integer = CInt(Tabela.Rows(0)(0))

            Dim Pasta As String = minhaSESSAO.LerConfig("PastaDigitais")
            If Pasta = "" Then
                Pasta = minhaSESSAO.CaminhoApp & "digitais"
                If Not System.IO.Directory.Exists(Pasta) Then
                    System.IO.Directory.CreateDirectory(Pasta)
                End If
                Pasta &= "\"
            End If

            For Each filename In My.Computer.FileSystem.GetFiles(Pasta, FileIO.SearchOption.SearchTopLevelOnly, ID.ToString & "-*.png")
                My.Computer.FileSystem.DeleteFile(filename)
            Next

            xDB.Inicia_Delete("pessoas_digitais_envios")
            ' RetornaID repeats the same lookup, so it resolves to the same first ID found above.
            xDB.Insere_Where("digital_id", RetornaID(TemplateCodigo), TiposCampos.Inteiro, "=")
            xDB.Atualiza()

            xDB.Inicia_Delete("pessoas_digitais")
            ' This delete matches on template_code itself, so it removes every row that carries
            ' the code.
            xDB.Insere_Where("template_codigo", TemplateCodigo, TiposCampos.Texto, "=")
            Dim RegistrosAfetados As Integer = xDB.Atualiza()

            If RegistrosAfetados = 0 Then
                Return ResultadoExclusaoDigital.RegistroNaoEncontrado
            End If

            GeraLog(minhaSESSAO, 42, "Template: " & TemplateCodigo)

            Return ResultadoExclusaoDigital.OK
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Rewrites the matricula of all of a person's fingerprints to a new number. Where the template
    ''' code embeds that number, the code is rebuilt according to the biometry type.
    ''' </summary>
    Public Sub AlterarNumeroTemplates(pessoaId As Integer, numero As String)
        Dim xDB As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)
        Dim Henry7x As New Henry7x(minhaSESSAO)

        ' A Nothing or empty number becomes "0", so the matricula is never left blank.
        If numero Is Nothing Then numero = String.Empty
        If numero.Length = 0 Then numero = "0"

        Using tabela = xDB.RetornaTabela("select id, tipo_biometria, template_codigo, dedo, master from pessoas_digitais where pessoa_id = " & pessoaId, 0)
            For Each linha As DataRow In tabela.Rows
                ' Rows with a NULL biometry type are skipped entirely, and their matricula stays
                ' unchanged.
                If IsDBNull(linha("tipo_biometria")) Then
                    Continue For
                End If

                ' Each row gets its own update. Every row that is not skipped has its matricula
                ' replaced, even when its type has no template-code rule below.
                xDB.Inicia_Update("pessoas_digitais")
                xDB.Insere_Campo("matricula_digital", numero, TiposCampos.Texto)

                ' For these types the code is dash-separated and starts with the number. For
                ' example, "123-4" with numero "77" becomes "77-4". A code without a dash is
                ' replaced entirely by the number.
                If CShort(linha("tipo_biometria")) = ScannersDigitais.TiposBiometrias.DigiconSagem Or CShort(linha("tipo_biometria")) = ScannersDigitais.TiposBiometrias.TrixXTM Or CShort(linha("tipo_biometria")) = ScannersDigitais.TiposBiometrias.PrimmeArgos Or CShort(linha("tipo_biometria")) = ScannersDigitais.TiposBiometrias.Galnelia Then
                    Dim template_codigo As String() = linha("template_codigo").ToString().Split("-"c)
                    template_codigo(0) = numero
                    xDB.Insere_Campo("template_codigo", String.Join("-", template_codigo), TiposCampos.Texto)

                ElseIf CShort(linha("tipo_biometria")) = ScannersDigitais.TiposBiometrias.Topdata Then
                    ' For Topdata the template code is the number itself.
                    xDB.Insere_Campo("template_codigo", numero, TiposCampos.Texto)

                ElseIf CShort(linha("tipo_biometria")) = ScannersDigitais.TiposBiometrias.Henry7x Then
                    ' For Henry7x the code is built by the Henry7x class from the number, the
                    ' finger and the master flag.
                    xDB.Insere_Campo("template_codigo", Henry7x.RetornaTemplateCodigo7x(numero, CByte(linha("dedo")), CBool(linha("master"))), TiposCampos.Texto)

                End If

                ' The WHERE on the row's own id keeps each update to a single record.
                xDB.Insere_Where("id", CInt(linha("id")), TiposCampos.Inteiro, "=")
                xDB.Atualiza()
            Next
        End Using

    End Sub

    ''' <summary>
    ''' Returns the ID of the first fingerprint found for the person, finger and biometry type, or 0
    ''' when none exists. NaoInformado is searched as NULL.
    ''' </summary>
    Public Function RetornaID(ByVal PessoaID As Integer, ByVal Dedo As TiposDeDedos, ByVal TipoBiometria As ScannersDigitais.TiposBiometrias) As Integer
        Try
            Dim Resultado As New StringBuilder
            Dim RetornoOK As Integer = 0

            Dim xDB As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

            Resultado.Append("SELECT id FROM pessoas_digitais WHERE pessoa_id = ")
            Resultado.Append(PessoaID)
            Resultado.Append(" AND dedo = ")
            Resultado.Append(CType(Dedo, Byte))
            Resultado.Append(" AND tipo_biometria")
            If TipoBiometria = ScannersDigitais.TiposBiometrias.NaoInformado Then
                Resultado.Append(" is null")
            Else
                Resultado.Append(" = ")
                Resultado.Append(CType(TipoBiometria, Short))
            End If

            Dim Digitais As DataTable = xDB.RetornaTabela(Resultado.ToString(), 0)

            If Digitais.Rows.Count <> 0 Then
                RetornoOK = CInt(Digitais.Rows(0)(0))
            End If

            Digitais.Dispose()

            Return RetornoOK
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Looks up the ID by template code through a parameterized query. It returns the first match,
    ''' or 0 when nothing matches.
    ''' </summary>
    Public Function RetornaID(ByVal TemplateCodigo As String) As Integer
        Try
            Dim RetornoOK As Integer = 0

            Dim Consultas As New Consultas(minhaSESSAO)
            Consultas.PreparaSelectComando("SELECT ID FROM pessoas_digitais WHERE " & _
                            "template_codigo = @template_codigo", 0)
            Consultas.Insere_Parametro("@template_codigo", TemplateCodigo, TiposCampos.Texto)
            Dim Digitais As DataTable = Consultas.RetornaSelectComando()

            If Digitais.Rows.Count <> 0 Then
                RetornoOK = CInt(Digitais.Rows(0)(0))
            End If

            Digitais.Dispose()

            Return RetornoOK
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Appends the person's fingerprints to the caller's list, ordered by finger. It returns True
    ''' once a row is loaded, and keeps the default False when the person has none.
    ''' </summary>
    Public Function LocalizarDigital(ByVal PessoaID As Integer, ByRef DadosDigital As List(Of stuDIGITAL)) As Boolean
        Try
            Dim xDB As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

            Dim Digitais As DataTable = xDB.RetornaTabela("SELECT * FROM pessoas_digitais WHERE PESSOA_ID = " & PessoaID.ToString & " order by dedo", 0)

            For xI As Integer = 0 To Digitais.Rows.Count - 1
                If Digitais.Rows.Count <> 0 Then
                    DadosDigital.Add(New stuDIGITAL)
                    ' The list element is passed ByRef through the indexer, so VB copies the
                    ' filled structure back into the list after LoadData returns.
                    LoadData(Digitais.Rows(xI), DadosDigital(DadosDigital.Count - 1))

                    LocalizarDigital = True
                    Digitais.Dispose()
                Else
                    LocalizarDigital = False
                End If
            Next xI
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Fills DadosDigital from the row with the given ID. It returns False, leaving the structure
    ''' untouched, when no row matches.
    ''' </summary>
    Public Function LocalizarDigital(ByVal DigitalID As Integer, ByRef DadosDigital As stuDIGITAL) As Boolean
        Try
            Dim RetornoOK As Boolean
            Dim xDB As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

            Dim Digitais As DataTable = xDB.RetornaTabela("SELECT * FROM pessoas_digitais WHERE ID = " & DigitalID, 0)

            If Digitais.Rows.Count <> 0 Then
                LoadData(Digitais.Rows(0), DadosDigital)

                RetornoOK = True
                Digitais.Dispose()
            Else
                RetornoOK = False
            End If

            Return RetornoOK
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Counts the person's fingerprints whose type is NULL, -1 or the requested type, and uses that
    ''' count as the next finger index. For example, two stored fingers return 2.
    ''' </summary>
    Public Function ProximoDedoDisponivel(ByVal IDPessoa As Integer, ByVal TipoBiometria As ScannersDigitais.TiposBiometrias) As Integer
        Try
            Dim RetornoOK As Integer

            Dim xDB As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

            Dim Tabela As DataTable = xDB.RetornaTabela("SELECT count(id) FROM pessoas_digitais WHERE (tipo_biometria is null or tipo_biometria = -1 or tipo_biometria = " & CType(TipoBiometria, Short).ToString & ") and pessoa_id = " & IDPessoa, 0)

            If Tabela.Rows.Count <> 0 Then
                RetornoOK = CInt(Tabela.Rows(0)(0))
            End If

            Tabela.Dispose()

            Return RetornoOK
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Inserts or updates the send date for a fingerprint on a device. If the fingerprint row does
    ''' not exist, nothing is written.
    ''' </summary>
    Public Function AtualizaDataEnvio(DigitalID As Integer, EquipamentoID As Integer, DataEnvio As Date) As Boolean
        Dim xDB As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)

        Try
            ' An existing fingerprint/device pair is updated through WHERE clauses. Otherwise the
            ' fingerprint must exist before a new pair is inserted.
            If xDB.TemRegistros("select digital_id from pessoas_digitais_envios where digital_id = " & DigitalID.ToString & " and equipamento_id = " & EquipamentoID.ToString, 1) Then
                xDB.Inicia_Update("pessoas_digitais_envios")
                xDB.Insere_Where("digital_id", DigitalID, TiposCampos.Inteiro, "=")
                xDB.Insere_Where("equipamento_id", EquipamentoID, TiposCampos.Inteiro, "=")
            Else
                If Not xDB.TemRegistros("select id from pessoas_digitais where id = " & DigitalID.ToString, 1) Then
                    Return False
                End If

                xDB.Inicia_Insert("pessoas_digitais_envios")
                xDB.Insere_Campo("digital_id", DigitalID, TiposCampos.Inteiro)
                xDB.Insere_Campo("equipamento_id", EquipamentoID, TiposCampos.Inteiro)
            End If

            ' A date of DateTime.MinValue or earlier passes Nothing instead of a date.
            If DataEnvio > DateTime.MinValue Then
                xDB.Insere_Campo("data_envio", DataEnvio, TiposCampos.DataHora)
            Else
                xDB.Insere_Campo("data_envio", Nothing, TiposCampos.DataHora)
            End If

            ' Returns True when Atualiza affects at least one row. Unlike the other methods,
            ' errors here are logged through GravaErro and reported as False instead of being
            ' rethrown.
            Return xDB.Atualiza > 0
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds one row per device whose type UsaDigital accepts, holding its code, description and
    ''' the fingerprint's last send date. Devices of type 19 are left out by the query.
    ''' </summary>
    Public Function RetornaDatasEnvio(DigitalID As Integer) As DataTable
        Dim retorno As New DataTable
        Dim linha As DataRow
        Dim Consultas As New Consultas(minhaSESSAO)
        Dim ListaEquipamentosDisponiveis As New ListaEquipamentosDisponiveis(minhaSESSAO, False)
        retorno.Columns.Add("codigo", GetType(String))
        retorno.Columns.Add("descricao", GetType(String))
        retorno.Columns.Add("data_envio", GetType(DateTime))

        Using Equipamentos As DataTable = Consultas.RetornaTabela("select id, codigo, descricao, tipo from equipamentos where tipo <> 19 order by codigo", 0, False)
            For Each equipamento As DataRow In Equipamentos.Rows
                If ListaEquipamentosDisponiveis.UsaDigital(CInt(equipamento("tipo"))) Then
                    linha = retorno.NewRow
                    linha("codigo") = equipamento("codigo")
                    linha("descricao") = equipamento("descricao")
                    ' The command and parameters are prepared again on each pass, because
                    ' Consultas holds only one prepared command at a time.
                    Consultas.PreparaSelectComando("select data_envio from pessoas_digitais_envios where digital_id = @digital_id  and equipamento_id = @equipamento_id", 0)
                    Consultas.Insere_Parametro("@digital_id", DigitalID, TiposCampos.Inteiro)
                    Consultas.Insere_Parametro("@equipamento_id", equipamento("id"), TiposCampos.Inteiro)
                    Using envio As DataTable = Consultas.RetornaSelectComando()
                        If envio.Rows.Count > 0 Then
                            linha("data_envio") = envio.Rows(0)("data_envio")
                        Else
                            ' A device that never received this fingerprint gets DBNull.
                            linha("data_envio") = DBNull.Value
                        End If
                    End Using
                    retorno.Rows.Add(linha)
                End If
            Next
        End Using
        Return retorno
    End Function

    ''' <summary>
    ''' Lists the fingerprints of the given biometry type to be maintained on a device. Each row
    ''' carries the person's data and the last send date to that device. Filters on new items and
    ''' released people are optional.
    ''' </summary>
    Public Function RetornaListaManutencaoDigitais(EquipamentoID As Integer, TipoBiometria As ScannersDigitais.TiposBiometrias, SomenteNovas As Boolean, SomenteLiberadas As Boolean) As DataTable
        Dim Consultas As New Consultas(minhaSESSAO)
        Dim String_SQL As New StringBuilder
        Dim LimiteEstado As New StringBuilder
        Dim Complemento As New StringBuilder

        With String_SQL
            .Append("SELECT d.id, d.pessoa_id, d.dedo, d.master, d.panico, d.criacao_usu_id, ")
            .Append("d.criacao_data, d.alteracao_usu_id, d.alteracao_data, d.template_codigo, ")
            .Append("d.matricula_digital as n_identificador, p.nome, pde.data_envio ultimo_envio, ")
            ' "data" is the last change date, or the creation date when the record was never
            ' changed. The SomenteNovas filter compares this column with the last send.
            .Append(vbTab & "CASE ")
            .Append(vbTab & "WHEN d.alteracao_data IS NULL THEN d.criacao_data")
            .Append(vbTab & "ELSE d.alteracao_data")
            .Append(vbTab & "END AS data,")
            ' Maps finger 0–9 to the letters A–J, and treats NULL as A.
            .Append(vbTab & "CASE ")
            .Append(vbTab & "WHEN d.dedo IS NULL THEN 'A'")
            .Append(vbTab & "WHEN d.dedo = 0 THEN 'A'")
            .Append(vbTab & "WHEN d.dedo = 1 THEN 'B'")
            .Append(vbTab & "WHEN d.dedo = 2 THEN 'C'")
            .Append(vbTab & "WHEN d.dedo = 3 THEN 'D'")
            .Append(vbTab & "WHEN d.dedo = 4 THEN 'E'")
            .Append(vbTab & "WHEN d.dedo = 5 THEN 'F'")
            .Append(vbTab & "WHEN d.dedo = 6 THEN 'G'")
            .Append(vbTab & "WHEN d.dedo = 7 THEN 'H'")
            .Append(vbTab & "WHEN d.dedo = 8 THEN 'I'")
            .Append(vbTab & "WHEN d.dedo = 9 THEN 'J'")
            .Append(vbTab & "END AS dedo_nome ")
            .Append(", p.horario_id, p.estado ")
            .Append("from pessoas_digitais d ")
            .Append("left join pessoas p on d.pessoa_id = p.id ")
            .Append("left join ( ")
            ' The join attaches only this device's send date, so fingerprints never sent there get
            ' a NULL ultimo_envio.
            .Append(" select digital_id, data_envio from pessoas_digitais_envios where equipamento_id = ").Append(EquipamentoID)
            .Append(") pde on d.id = pde.digital_id ")
            .Append("where ")
            ' Records with a NULL type are always included along with the requested type.
            .Append("(tipo_biometria is null or tipo_biometria = ").Append(CType(TipoBiometria, Short)).Append(")")
        End With

        ' Ativo and Livre are always accepted, and Bloqueado is added only when SomenteLiberadas
        ' is False. A NULL state is accepted too, which covers fingerprints without a person
        ' through the left join.
        With LimiteEstado
            .Append(" AND (estado in (").Append(CInt(TipoEstadoPessoa.Ativo))
            If Not SomenteLiberadas Then
                .Append(",").Append(CInt(TipoEstadoPessoa.Bloqueado))
            End If
            .Append(",").Append(CInt(TipoEstadoPessoa.Livre))
            .Append(") or estado is null) ")
        End With

        ' With SomenteNovas, the state filter and the "changed since last send, or never sent"
        ' test run in the inner query. The outer query then returns all fingerprints of each
        ' person found there, so one new finger brings that person's whole set.
        If SomenteNovas Then
            With Complemento
                .Append(String_SQL)
                .Append(" AND pessoa_id in (")
                .Append("SELECT DISTINCT PESSOA_ID from (")
                .Append(String_SQL)
                .Append(LimiteEstado)
                .Append(") consulta ")
                .Append(" where (ultimo_envio < data) or (ultimo_envio is null) ")
                .Append(") ")
            End With
        Else
            With Complemento
                .Append(String_SQL)
                .Append(LimiteEstado)
            End With
        End If
        ' Results are ordered by identifier, then by finger.
        Complemento.Append(" order by n_identificador, dedo")

        Dim Tabela As DataTable = Consultas.RetornaTabela(Complemento.ToString, 0, False)
        Dim Linha As DataRow
        Dim Locais As New List(Of Integer)

        ' With SomenteLiberadas, an active person with horario_id 1 is dropped when their level
        ' has no niveis_itens entry for this device.
        If SomenteLiberadas Then
            For Each Linha In Tabela.Rows
                If Linha("estado") IsNot System.DBNull.Value AndAlso CInt(Linha("estado")) = TipoEstadoPessoa.Ativo AndAlso CInt(Linha("horario_id")) = 1 Then
                    If Not Consultas.TemRegistros("select equipamento_id from niveis_itens where equipamento_id = " & EquipamentoID.ToString & " and nivel_id = " & RetornaNivelIDPorPessoaEquipamento(CInt(Linha("pessoa_id")), EquipamentoID, minhaSESSAO).ToString, 0) Then
                        Locais.Add(CInt(Linha("id")))
                    End If
                End If
            Next
        End If

        ' For each collected ID, only the first row with that ID is removed.
        For Each Local As Integer In Locais
            For I As Integer = 0 To Tabela.Rows.Count - 1
                If CInt(Tabela.Rows(I)("id")) = Local Then
                    Tabela.Rows.RemoveAt(I)
                    Exit For
                End If
            Next
        Next

        ' The view is sorted the same way as the SQL, for callers that bind to DefaultView.
        Tabela.DefaultView.Sort = "n_identificador, dedo"
        Return Tabela
    End Function

    ''' <summary>
    ''' Copies one pessoas_digitais row into the structure and loads its PNG images from disk.
    ''' Nullable columns are guarded, and the fields without a guard must not be NULL in the row.
    ''' </summary>
    Private Sub LoadData(ByRef linha As DataRow, ByRef Data As stuDIGITAL)
        Dim ListaImagens As New List(Of Bitmap)

        With linha
            Data.ID = CInt(.Item("id"))

            If Not IsDBNull(.Item("pessoa_id")) Then
                Data.PessoaID = CInt(.Item("pessoa_id"))
            End If

            If Not IsDBNull(.Item("template_codigo")) Then
                Data.TemplateCodigo = CStr(.Item("template_codigo"))
            End If

            ' Matricula, template, finger, master and panico are converted without a DBNull check,
            ' so a NULL in any of them raises an exception.
            Data.MatriculaDigital = CStr(.Item("matricula_digital"))
            Data.Template = CType(.Item("template"), Byte())
            Data.Dedo = CType(CInt(.Item("dedo")), TiposDeDedos)
            If Not IsDBNull(.Item("template_qualidade")) Then
                Data.TemplateQualidade = CInt(.Item("template_qualidade"))
            Else
                ' A NULL quality becomes Integer.MinValue, matching the sentinel the writers turn
                ' back into NULL.
                Data.TemplateQualidade = Integer.MinValue
            End If
            Data.Master = CBool(.Item("master"))
            Data.Panico = CBool(.Item("panico"))

            If Not IsDBNull(.Item("tipo_biometria")) Then
                Data.TipoBiometria = CType(CShort(.Item("tipo_biometria")), ScannersDigitais.TiposBiometrias)
            Else
                Data.TipoBiometria = ScannersDigitais.TiposBiometrias.NaoInformado
            End If

            If Not IsDBNull(.Item("criacao_usu_id")) Then
                Data.ControleReg.CriacaoIDUsuario = CInt(.Item("criacao_usu_id"))
            End If

            If Not IsDBNull(.Item("criacao_data")) Then
                Data.ControleReg.CriacaoData = CDate(.Item("criacao_data"))
            End If

            If Not IsDBNull(.Item("alteracao_usu_id")) Then
                Data.ControleReg.AlteracaoIDUsuario = CInt(.Item("alteracao_usu_id"))
            End If

            If Not IsDBNull(.Item("alteracao_data")) Then
                Data.ControleReg.AlteracaoData = CDate(.Item("alteracao_data"))
            End If

            ' The folder is resolved as in the delete methods. Here a trailing backslash is added
            ' in both cases before the file search.
            Dim Pasta As String = minhaSESSAO.LerConfig("PastaDigitais")
            If Pasta = "" Then
                Pasta = minhaSESSAO.CaminhoApp & "digitais"
                If Not System.IO.Directory.Exists(Pasta) Then
                    System.IO.Directory.CreateDirectory(Pasta)
                End If
            End If

            If Not Pasta.EndsWith("\") Then
                Pasta &= "\"
            End If


            ' Errors while reading images are swallowed. In that case ImagensDigitais keeps
            ' whatever value it had, which is Nothing for a new structure.
            Try
                For Each filename In My.Computer.FileSystem.GetFiles(Pasta, FileIO.SearchOption.SearchTopLevelOnly, Data.ID.ToString & "-*.png")
                    ListaImagens.Add(AbrirImagem(filename))
                Next

                If ListaImagens.Count <> 0 Then
                    Data.ImagensDigitais = ListaImagens.ToArray()
                End If
            Catch ex As Exception

            End Try
        End With
    End Sub

    ''' <summary>
    ''' Checks run in order: empty or whitespace matricula, text rejected by AntiSQLIn in the
    ''' matricula, then in the template code, then no logged-in user. The first failure is returned.
    ''' </summary>
    Private Function Checa_Dados(ByVal DadosDigital As stuDIGITAL, ByRef xDB As Galnelia.DBA.IDBConnection) As ResultadoGravacaoDigital
        If String.IsNullOrEmpty(DadosDigital.MatriculaDigital) OrElse DadosDigital.MatriculaDigital.Trim().Equals("") Then
            Return ResultadoGravacaoDigital.MatriculaDigitalVazia
        End If

        If xDB.AntiSQLIn(DadosDigital.MatriculaDigital) Then
            Return ResultadoGravacaoDigital.MatriculaDigitalCaracsInvalidos
        End If

        If xDB.AntiSQLIn(DadosDigital.TemplateCodigo) Then
            Return ResultadoGravacaoDigital.TemplateCodigoCaracsInvalidos
        End If

        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoDigital.UsuarioNaoEncontrado
        End If

        Return ResultadoGravacaoDigital.OK
    End Function

    ''' <summary>
    ''' Replaces the images stored for an ID. Nothing keeps the existing files, while an empty array
    ''' deletes them and writes none.
    ''' </summary>
    Private Sub SalvaImagem(ByVal xID As Integer, ByVal imagens As Image())
        If IsNothing(imagens) Then
            Exit Sub
        End If

        Dim Caminho As String

        Caminho = minhaSESSAO.LerConfig("PastaDigitais")
        If Caminho = "" Then
            Caminho = minhaSESSAO.CaminhoApp & "digitais"
            If Not System.IO.Directory.Exists(Caminho) Then
                System.IO.Directory.CreateDirectory(Caminho)
            End If
        End If

        If Not Caminho.EndsWith("\") Then
            Caminho &= "\"
        End If

        GC.Collect()
        For Each filename In My.Computer.FileSystem.GetFiles(Caminho, FileIO.SearchOption.SearchTopLevelOnly, xID & "-*.png")
            System.IO.File.Delete(filename)
        Next
        Dim CaminhoFinal As String
        For I As Integer = 0 To imagens.Length - 1
            ' The file number comes from the array position, so a Nothing entry leaves a gap. For
            ' example, three images with the middle one Nothing produce "-0.png" and "-2.png".
            CaminhoFinal = Caminho & xID & "-" & I & ".png"

            ' A failed save is ignored, and the remaining images are still written.
            Try
                If Not IsNothing(imagens(I)) Then
                    imagens(I).Save(CaminhoFinal, System.Drawing.Imaging.ImageFormat.Png)
                End If
            Catch ex As Exception

            End Try


        Next
    End Sub

End Class
