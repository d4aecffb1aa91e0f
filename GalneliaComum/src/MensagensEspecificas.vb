''' <summary>
''' Creates, changes, deletes and looks up person-specific messages in the "mensagens" table, all
''' through the session passed to the constructor. Each write first checks for a logged-in user,
''' then the registration restriction, and only then opens a connection, validates with ChecaDados
''' and runs the statement. A successful write is logged with a code: 120 for insert, 121 for
''' update, 122 for delete. The equipment list is stored as semicolon-delimited text by
''' EquipsToString and parsed back by LoadData. RetornaID searches that text for a ";id;" token.
''' </summary>
Public Class MensagensEspecificas

    ''' <summary>
    ''' Supplies the current user's ID and is passed to every database, query and log helper.
    ''' </summary>
    Private minhaSESSAO As Sessao

    ''' <summary>
    ''' RegistroNaoEncontrado is returned whenever Atualiza reports zero affected rows, even for an
    ''' insert.
    ''' </summary>
    Public Enum ResultadoGravacaoMensagem
        OK = 0
        MensagemVazia
        MensagemCaracsInvalidos
        MensagemPopupCaracsInvalidos
        PessoaIDVazio
        UsuarioNaoEncontrado
        RegistroNaoEncontrado
    End Enum

    Public Enum ResultadoExclusaoMensagem
        OK = 0
        UsuarioNaoEncontrado
        RegistroNaoEncontrado
    End Enum

    ''' <summary>
    ''' Data left at its default is written as NULL, and RetornaID uses undated rows as the fallback
    ''' message for any day.
    ''' </summary>
    Public Structure stuMensagemEspecifica
        Public ID As Integer
        Public PessoaID As Integer
        Public Data As DateTime
        Public Mensagem As String
        Public MensagemPopup As String
        Public Equipamentos As List(Of Integer)
    End Structure

    Sub New(ByVal DLLSessao As Sessao)
        minhaSESSAO = DLLSessao
    End Sub

    Public Function IncluirMensagem(ByVal Dados As stuMensagemEspecifica) As ResultadoGravacaoMensagem
        Dim xDB As Galnelia.DBA.IDBConnection
        Dim xRet As ResultadoGravacaoMensagem

        ' A user ID of 0 means no logged-in user, and nothing else is attempted.
        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoMensagem.UsuarioNaoEncontrado
        End If

        Dim restricoes As New RestricoesCadastros(minhaSESSAO)
        ' When the restriction check returns True, OK is returned without writing or logging
        ' anything.
        If restricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.MensagensEspecificas, RestricoesCadastros.TiposAcao.Incluir) Then
            Return ResultadoGravacaoMensagem.OK
        End If

        xDB = Cria_Database(minhaSESSAO)
        ' Validation runs before Inicia_Insert, so rejected data never starts a statement.
        xRet = ChecaDados(Dados, xDB)
        If xRet = ResultadoGravacaoMensagem.OK Then
            xDB.Inicia_Insert("mensagens")
            If Dados.PessoaID = 0 Then
                xDB.Insere_Campo("pessoa_id", Nothing, Galnelia.DBA.TiposCampos.Inteiro)
            Else
                xDB.Insere_Campo("pessoa_id", Dados.PessoaID, Galnelia.DBA.TiposCampos.Inteiro)
            End If

            ' Comparing a DateTime with Nothing tests for its default value, i.e. a date the
            ' caller never set.
            If Dados.Data = Nothing Then
                xDB.Insere_Campo("data", Nothing, Galnelia.DBA.TiposCampos.Data)
            Else
                xDB.Insere_Campo("data", Dados.Data, Galnelia.DBA.TiposCampos.Data)
            End If

            xDB.Insere_Campo("mensagem", Dados.Mensagem, Galnelia.DBA.TiposCampos.Texto)
            xDB.Insere_Campo("mensagem_popup", Dados.MensagemPopup, Galnelia.DBA.TiposCampos.Texto)
            ' For example, {3, 7} becomes ";3;7;", while an empty or Nothing list becomes an empty
            ' string.
            xDB.Insere_Campo("equipamentos", EquipsToString(Dados.Equipamentos), Galnelia.DBA.TiposCampos.Texto)

            If xDB.Atualiza = 0 Then
                xRet = ResultadoGravacaoMensagem.RegistroNaoEncontrado
            Else
                ' The log entry takes the highest id in the table as the id of the row just
                ' inserted.
                GeraLog(minhaSESSAO, 120, "ID " & xDB.RetornaTabela("select id from mensagens order by id desc", 1).Rows(0).Item("id").ToString)
            End If
        End If

        Return xRet
    End Function

    Public Function AlterarMensagem(ByVal ID As Integer, ByVal Dados As stuMensagemEspecifica) As ResultadoGravacaoMensagem
        Dim xDB As Galnelia.DBA.IDBConnection
        Dim xRet As ResultadoGravacaoMensagem

        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoGravacaoMensagem.UsuarioNaoEncontrado
        End If

        Dim restricoes As New RestricoesCadastros(minhaSESSAO)
        If restricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.MensagensEspecificas, RestricoesCadastros.TiposAcao.Alterar) Then
            Return ResultadoGravacaoMensagem.OK
        End If

        xDB = Cria_Database(minhaSESSAO)
        xRet = ChecaDados(Dados, xDB)
        If xRet = ResultadoGravacaoMensagem.OK Then
            xDB.Inicia_Update("mensagens")
            If Dados.PessoaID = 0 Then
                xDB.Insere_Campo("pessoa_id", Nothing, Galnelia.DBA.TiposCampos.Inteiro)
            Else
                xDB.Insere_Campo("pessoa_id", Dados.PessoaID, Galnelia.DBA.TiposCampos.Inteiro)
            End If

            If Dados.Data = Nothing Then
                xDB.Insere_Campo("data", Nothing, Galnelia.DBA.TiposCampos.Data)
            Else
                xDB.Insere_Campo("data", Dados.Data, Galnelia.DBA.TiposCampos.Data)
            End If

            xDB.Insere_Campo("mensagem", Dados.Mensagem, Galnelia.DBA.TiposCampos.Texto)
            xDB.Insere_Campo("mensagem_popup", Dados.MensagemPopup, Galnelia.DBA.TiposCampos.Texto)
            xDB.Insere_Campo("equipamentos", EquipsToString(Dados.Equipamentos), Galnelia.DBA.TiposCampos.Texto)

            ' A nonexistent ID affects zero rows and comes back as RegistroNaoEncontrado.
            xDB.Insere_Where("id", ID, Galnelia.DBA.TiposCampos.Inteiro, "=")

            If xDB.Atualiza = 0 Then
                xRet = ResultadoGravacaoMensagem.RegistroNaoEncontrado
            Else
                GeraLog(minhaSESSAO, 121, "ID " & ID.ToString)
            End If
        End If

        Return xRet
    End Function

    Public Function ExcluirMensagem(ByVal ID As Integer) As ResultadoExclusaoMensagem
        Dim xDB As Galnelia.DBA.IDBConnection

        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoMensagem.UsuarioNaoEncontrado
        End If

        Dim restricoes As New RestricoesCadastros(minhaSESSAO)
        If restricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.MensagensEspecificas, RestricoesCadastros.TiposAcao.Excluir) Then
            Return ResultadoExclusaoMensagem.OK
        End If

        xDB = Cria_Database(minhaSESSAO)
        ' Deletion skips ChecaDados; only the user and restriction checks guard it.
        xDB.Inicia_Delete("mensagens")
        xDB.Insere_Where("id", ID, Galnelia.DBA.TiposCampos.Inteiro, "=")

        If xDB.Atualiza = 0 Then
            Return ResultadoExclusaoMensagem.RegistroNaoEncontrado
        Else
            GeraLog(minhaSESSAO, 122, "ID " & ID.ToString)
        End If

        Return ResultadoExclusaoMensagem.OK
    End Function

    Public Function LocalizarMensagem(ByVal ID As Integer, ByRef Dados As stuMensagemEspecifica) As Boolean
        Dim xDB As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)
        ' The Finally block disposes the table on both the early False return and the normal path.
        Dim Tab As DataTable = xDB.RetornaTabela("select * from mensagens where id = " & ID.ToString, 0)

        Try
            If Tab.Rows.Count = 0 Then
                Return False
            End If

            ' Dados is ByRef, and LoadData skips NULL columns, so those fields keep whatever the
            ' caller already had in them.
            LoadData(Tab.Rows(0), Dados)
            Return True
        Finally
            If Tab IsNot Nothing Then
                Tab.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns the ID of the message for this person and equipment, preferring one dated today over
    ''' an undated one, or 0 if none fits.
    ''' </summary>
    Public Function RetornaID(ByVal PessoaID As Integer, ByVal EquipamentoID As Integer, ByVal IsPopup As Boolean) As Integer
        Dim Comando As New Consultas(minhaSESSAO)
        Dim Tab As DataTable
        Dim xRet As Integer = 0
        Dim Okay As Boolean = True

        With Comando
            .PreparaSelectComando("select id, data, equipamentos, mensagem_popup from mensagens where pessoa_id = @id", 0)
            .Insere_Parametro("@id", PessoaID, Galnelia.DBA.TiposCampos.Inteiro)
            Tab = .RetornaSelectComando()
        End With

        Try
            If Tab.Rows.Count > 0 Then
                ' Only the first row of each filtered view is examined. A NULL equipment list
                ' leaves Okay True, so that message applies to every piece of equipment.
                Tab.DefaultView.RowFilter = "data = '" & DateTime.Now.Date.ToString("dd/MM/yyyy") & "'"
                If Tab.DefaultView.Count > 0 Then
                    If Tab.DefaultView(0).Item("equipamentos") IsNot DBNull.Value Then
                        ' The delimiters keep IDs from matching partially: searching ";1;" in
                        ' ";12;5;" fails, while ";5;" succeeds.
                        Okay = Tab.DefaultView(0).Item("equipamentos").ToString.Contains(";" & EquipamentoID.ToString & ";")
                    End If
                Else
                    ' With no row dated today, control falls through to the undated search.
                    Okay = False
                End If

                If Not Okay Then
                    ' If there are no undated rows either, Okay stays False, the view is empty and
                    ' the result is 0.
                    Tab.DefaultView.RowFilter = "data is null"
                    If Tab.DefaultView.Count > 0 Then
                        Okay = True
                        If Tab.DefaultView(0).Item("equipamentos") IsNot DBNull.Value Then
                            Okay = Tab.DefaultView(0).Item("equipamentos").ToString.Contains(";" & EquipamentoID.ToString & ";")
                        End If
                    End If
                End If

                ' The view still holds whichever filter matched last, so the popup test applies to
                ' that same row.
                If Okay And IsPopup Then
                    Okay = Tab.DefaultView(0).Item("mensagem_popup") IsNot DBNull.Value
                End If

                If Okay Then xRet = Tab.DefaultView(0).Item("id")
            End If
        Finally
            If Tab IsNot Nothing Then
                Tab.Dispose()
            End If
        End Try

        Return xRet
    End Function

    ''' <summary>
    ''' Returns the largest id in the table, or 0 when the table is empty.
    ''' </summary>
    Public Function RetornaUltimoID() As Integer
        Dim xDB As Galnelia.DBA.IDBConnection = Cria_Database(minhaSESSAO)
        Dim xRet As Integer = 0
        Dim Tab As DataTable = xDB.RetornaTabela("select id from mensagens order by id desc", 1)

        Try
            If Tab.Rows.Count > 0 Then xRet = Tab.Rows(0).Item("id")
        Finally
            If Tab IsNot Nothing Then
                Tab.Dispose()
            End If
        End Try

        Return xRet
    End Function

    Private Function ChecaDados(ByVal Dados As stuMensagemEspecifica, ByVal xDB As Galnelia.DBA.IDBConnection) As ResultadoGravacaoMensagem
        ' Whitespace-only text counts as empty.
        If String.IsNullOrEmpty(Dados.Mensagem) OrElse Dados.Mensagem.Trim.Equals("") Then
            Return ResultadoGravacaoMensagem.MensagemVazia
        End If

        ' The message is tested before the popup text, so only the first failing field is
        ' reported.
        If xDB.AntiSQLIn(Dados.Mensagem) Then Return ResultadoGravacaoMensagem.MensagemCaracsInvalidos
        If xDB.AntiSQLIn(Dados.MensagemPopup) Then Return ResultadoGravacaoMensagem.MensagemPopupCaracsInvalidos

        If Dados.PessoaID = 0 Then
            Return ResultadoGravacaoMensagem.PessoaIDVazio
        End If

        Return ResultadoGravacaoMensagem.OK
    End Function

    Private Sub LoadData(ByVal dr As DataRow, ByRef Dados As stuMensagemEspecifica)
        Dados.ID = dr.Item("id")
        If dr.Item("data") IsNot DBNull.Value Then Dados.Data = dr.Item("data")
        If dr.Item("pessoa_id") IsNot DBNull.Value Then Dados.PessoaID = dr.Item("pessoa_id")
        If dr.Item("mensagem") IsNot DBNull.Value Then Dados.Mensagem = dr.Item("mensagem").ToString
        If dr.Item("mensagem_popup") IsNot DBNull.Value Then Dados.MensagemPopup = dr.Item("mensagem_popup").ToString

        If dr.Item("equipamentos") IsNot DBNull.Value Then
            Dim listaEquips As New List(Of Integer)
            Dim strList As String = dr.Item("equipamentos").ToString
            ' Splitting ";3;7;" yields "", "3", "7", ""; IsNumeric drops the blank entries.
            Dim listaDados() As String = strList.Split(";"c)
            Dim xVal As String

            For Each xVal In listaDados
                If IsNumeric(xVal) Then
                    listaEquips.Add(CInt(xVal))
                End If
            Next

            Dados.Equipamentos = listaEquips
        End If
    End Sub

    Private Function EquipsToString(ByVal Equips As List(Of Integer)) As String
        Dim xRet As New Text.StringBuilder
        Dim Equip As Integer

        If Equips IsNot Nothing Then
            For Each Equip In Equips
                xRet.Append(";"c)
                xRet.Append(Equip.ToString)
            Next
        End If

        ' Every ID therefore ends up wrapped in ";" on both sides, which RetornaID's Contains
        ' search depends on. An empty list gets no lone delimiter.
        If xRet.Length > 0 Then xRet.Append(";")

        Return xRet.ToString
    End Function

End Class
