''' <summary>
''' Registers, edits, deletes, finds and looks up banks in the bancos table for the session's user.
''' Include and alter share one order: the registration restriction check, then ChecaDados (which
''' trims and shortens the description in place), then a case-insensitive duplicate-description
''' test, then the write through the database abstraction and a log entry. Deletion is refused while
''' cheques or current accounts still point at the bank. Each public change reports its outcome as a
''' ResultadoGravacaoBanco or ResultadoExclusaoBanco value instead of throwing.
''' </summary>
Public Class Bancos
   Private minhaSESSAO As Sessao

   Public Enum ResultadoGravacaoBanco
      OK
      DescricaoVazia
      DescricaoJaExiste
      DescricaoCaracteresInvalidos
      NumeroCaracteresInvalidos
      RegistroNaoEncontrado
      UsuarioNaoEncontrado
   End Enum

   Public Enum ResultadoExclusaoBanco
      OK
      RegistrosEmContasCorrentes
      RegistrosEmCheques
      RegistroNaoEncontrado
      UsuarioNaoEncontrado
   End Enum

   Public Structure stuBANCO
      Dim ID As Integer
      Dim Descricao As String
      Dim Numero As String
   End Structure

   Sub New(ByVal DLLSessao As Sessao)
      minhaSESSAO = DLLSessao
   End Sub

#Region "Inclusão / Alteração / Exclusão / Restrições"
   Public Function IncluirBanco(ByVal Dados As stuBANCO) As ResultadoGravacaoBanco
      With New RestricoesCadastros(minhaSESSAO)
         Dim DadosUsuario As Usuarios.stuUSUARIOS = minhaSESSAO.DadosUsuario
         ' When VerificaRestricaoCadastro returns True the method returns OK at once, so no
         ' validation or insert takes place.
         If .VerificaRestricaoCadastro(DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Bancos, RestricoesCadastros.TiposAcao.Incluir) = True Then
            Return ResultadoGravacaoBanco.OK
         End If
      End With

      Dim db As DBA.IDBConnection = Cria_Database(minhaSESSAO)

      ' ChecaDados takes Dados by reference, so the trimmed and shortened description it produces
      ' is the one tested for duplicates and inserted.
      Dim rResultado As ResultadoGravacaoBanco = ChecaDados(Dados, db)

      If rResultado <> ResultadoGravacaoBanco.OK Then
         Return rResultado
      End If

      ' Passing Nothing leaves the nullable ID empty, so every existing bank counts toward the
      ' duplicate test.
      If DescricaoJaCadastrada(Dados.Descricao, Nothing) = True Then
         Return ResultadoGravacaoBanco.DescricaoJaExiste
      End If

      db.Inicia_Insert("bancos")
      db.Insere_Campo("descricao", Dados.Descricao, DBA.TiposCampos.Texto)
      db.Insere_Campo("numero", Dados.Numero, DBA.TiposCampos.Texto)

      If db.Atualiza() > 0 Then
         ' The new ID is not returned by the insert, so it is looked up again by the exact stored
         ' description for the log text.
         GeraLog(minhaSESSAO, 144, "ID " & RetornaID(Dados.Descricao).ToString)
         Return ResultadoGravacaoBanco.OK
      Else
         Return ResultadoGravacaoBanco.RegistroNaoEncontrado
      End If
   End Function

   Public Function AlterarBanco(ByVal xID As Integer, ByVal Dados As stuBANCO) As ResultadoGravacaoBanco
      With New RestricoesCadastros(minhaSESSAO)
         Dim DadosUsuario As Usuarios.stuUSUARIOS = minhaSESSAO.DadosUsuario
         If .VerificaRestricaoCadastro(DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Bancos, RestricoesCadastros.TiposAcao.Alterar) = True Then
            Return ResultadoGravacaoBanco.OK
         End If
      End With

      Dim db As DBA.IDBConnection = Cria_Database(minhaSESSAO)

      Dim rResultado As ResultadoGravacaoBanco = ChecaDados(Dados, db)

      If rResultado <> ResultadoGravacaoBanco.OK Then
         Return rResultado
      End If

      ' The bank's own ID is excluded, so saving it with its current description is not reported
      ' as a duplicate.
      If DescricaoJaCadastrada(Dados.Descricao, xID) = True Then
         Return ResultadoGravacaoBanco.DescricaoJaExiste
      End If

      db.Inicia_Update("bancos")
      db.Insere_Campo("descricao", Dados.Descricao, DBA.TiposCampos.Texto)
      db.Insere_Campo("numero", Dados.Numero, DBA.TiposCampos.Texto)

      db.Insere_Where("id", xID, DBA.TiposCampos.INTEIRO, "=")

      ' Zero affected rows means no bank has xID, reported as RegistroNaoEncontrado.
      If db.Atualiza() > 0 Then
         GeraLog(minhaSESSAO, 145, "ID " & xID.ToString)
         Return ResultadoGravacaoBanco.OK
      Else
         Return ResultadoGravacaoBanco.RegistroNaoEncontrado
      End If
   End Function

   Public Function ExcluirBanco(ByVal xID As Integer) As ResultadoExclusaoBanco
      Dim DadosUsuario As Usuarios.stuUSUARIOS
      With New RestricoesCadastros(minhaSESSAO)
         DadosUsuario = minhaSESSAO.DadosUsuario
         If .VerificaRestricaoCadastro(DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Bancos, RestricoesCadastros.TiposAcao.Excluir) = True Then
            Return ResultadoExclusaoBanco.OK
         End If
      End With

      Dim db As DBA.IDBConnection = Cria_Database(minhaSESSAO)
      DadosUsuario = minhaSESSAO.DadosUsuario
      ' An ID of 0 in the session's user data is treated as no logged-in user.
      If DadosUsuario.ID = 0 Then
         Return ResultadoExclusaoBanco.UsuarioNaoEncontrado
      End If

      ' Cheques are checked before current accounts, so a bank used by both reports
      ' RegistrosEmCheques.
      If db.TemRegistros("select id from cheques where banco_id = <%bid%>".Replace("<%bid%>", xID.ToString), 0) = True Then
         Return ResultadoExclusaoBanco.RegistrosEmCheques
      End If

      If db.TemRegistros("select id from contas_correntes where banco_id = <%bid%>".Replace("<%bid%>", xID.ToString), 0) = True Then
         Return ResultadoExclusaoBanco.RegistrosEmContasCorrentes
      End If

      db.Inicia_Delete("bancos")
      db.Insere_Where("id", xID, DBA.TiposCampos.INTEIRO, "=")

      If db.Atualiza() > 0 Then
         GeraLog(minhaSESSAO, 146, "ID " & xID.ToString)
         Return ResultadoExclusaoBanco.OK
      Else
         Return ResultadoExclusaoBanco.RegistroNaoEncontrado
      End If
   End Function

   ''' <summary>
   ''' Uppercasing both the column (ucase) and the argument makes the match case-insensitive, so
   ''' "Banco X" and "BANCO X" collide.
   ''' </summary>
   Private Function DescricaoJaCadastrada(ByVal Descricao As String, ByVal IgnorarID As Integer?) As Boolean
      Dim dbConsulta As DBA.IDBConnection = Cria_Database(minhaSESSAO)
      If IgnorarID.HasValue Then
         dbConsulta.PreparaSelectComando("select id from bancos where ucase(descricao) = @descricao and id <> @id", DBA.DBAbstractions.ConexaoDB.Principal)
         dbConsulta.Insere_Parametro("@descricao", Descricao.ToUpper, DBA.TiposCampos.Texto)
         dbConsulta.Insere_Parametro("@id", IgnorarID.Value, DBA.TiposCampos.INTEIRO)
      Else
         dbConsulta.PreparaSelectComando("select id from bancos where ucase(descricao) = @descricao", DBA.DBAbstractions.ConexaoDB.Principal)
         dbConsulta.Insere_Parametro("@descricao", Descricao.ToUpper, DBA.TiposCampos.Texto)
      End If

      Dim Dt As DataTable = dbConsulta.RetornaSelectComando()
      Try
         Return Dt.Rows.Count > 0
      Finally
         If Dt IsNot Nothing Then
            Dt.Dispose()
         End If
      End Try
   End Function

   ''' <summary>
   ''' Checks run in a fixed order and the first failure is returned. Only the description is
   ''' trimmed and limited; "  Banco X  " becomes "Banco X", and a 60-character description is cut
   ''' to its first 50.
   ''' </summary>
   Private Function ChecaDados(ByRef Dados As stuBANCO, ByVal xDB As DBA.IDBConnection) As ResultadoGravacaoBanco
      If String.IsNullOrEmpty(Dados.Descricao) = False Then
         Dados.Descricao = Dados.Descricao.Trim
      End If

      If String.IsNullOrEmpty(Dados.Descricao) Then
         Return ResultadoGravacaoBanco.DescricaoVazia
      End If

      If xDB.AntiSQLIn(Dados.Descricao) Then
         Return ResultadoGravacaoBanco.DescricaoCaracteresInvalidos
      End If

      If xDB.AntiSQLIn(Dados.Numero) Then
         Return ResultadoGravacaoBanco.NumeroCaracteresInvalidos
      End If

      Dim DadosUsuario As Usuarios.stuUSUARIOS = minhaSESSAO.DadosUsuario
      If DadosUsuario.ID = 0 Then
         Return ResultadoGravacaoBanco.UsuarioNaoEncontrado
      End If

      If Dados.Descricao.Length > 50 Then
         Dados.Descricao = Dados.Descricao.Substring(0, 50)
      End If

      Return ResultadoGravacaoBanco.OK
   End Function
#End Region

#Region "Localizar"
   ''' <summary>
   ''' When no row matches, False is returned and Dados is left as the caller passed it.
   ''' </summary>
   Public Function LocalizarBanco(ByVal xID As Integer, ByRef Dados As stuBANCO) As Boolean
      Dim db As DBA.IDBConnection = Cria_Database(minhaSESSAO)
      Dim Dt As DataTable = db.RetornaTabela("select * from bancos where id = " & xID, 0)

      Try
         If Dt.Rows.Count = 0 Then
            Return False
         End If

         LoadData(Dt.Rows(0), Dados)

         Return True
      Finally
         If Dt IsNot Nothing Then
            Dt.Dispose()
         End If
      End Try
   End Function
#End Region

#Region "Retornos"
   ''' <summary>
   ''' Unlike the duplicate test, this match is exact and case-sensitive. The Boolean False returns
   ''' convert to 0, so a rejected description or no match both yield 0.
   ''' </summary>
   Public Function RetornaID(ByVal Descricao As String) As Integer
      Dim db As DBA.IDBConnection = Cria_Database(minhaSESSAO)

      If db.AntiSQLIn(Descricao) Then
         Return False
      End If

      db.PreparaSelectComando("select id from bancos where descricao = @descricao", DBA.DBAbstractions.ConexaoDB.Principal)
      db.Insere_Parametro("@descricao", Descricao, DBA.TiposCampos.Texto)
      Dim Dt As DataTable = db.RetornaSelectComando()

      Try
         If Dt.Rows.Count > 0 Then
            Return CInt(Dt.Rows(0)("id"))
         Else
            Return False
         End If
      Finally
         If Dt IsNot Nothing Then
            Dt.Dispose()
         End If
      End Try

   End Function

   ''' <summary>
   ''' Returns an empty string when no bank has BancoID; otherwise the first column of the first
   ''' row.
   ''' </summary>
   Public Function RetornaDescricao(ByVal BancoID As Integer) As String
      Try
         RetornaDescricao = ""

         Dim db As DBA.IDBConnection = Cria_Database(minhaSESSAO)
         db.PreparaSelectComando("SELECT descricao FROM bancos WHERE id = @id", DBA.DBAbstractions.ConexaoDB.Principal)
         db.Insere_Parametro("@id", BancoID, DBA.TiposCampos.Texto)

         Dim dt As DataTable = db.RetornaSelectComando()
         If dt.Rows.Count <> 0 Then
            RetornaDescricao = dt.Rows(0)(0)
         End If

         dt.Dispose()
      Catch ex As Exception
         Throw

      End Try
   End Function
#End Region

   ''' <summary>
   ''' A null numero leaves Data.Numero with whatever value it already held.
   ''' </summary>
   Private Sub LoadData(ByVal dr As DataRow, ByRef Data As stuBANCO)
      Data.ID = dr("id")
      Data.Descricao = dr("descricao").ToString
      If dr("numero") IsNot DBNull.Value Then
         Data.Numero = dr("numero").ToString
      End If
   End Sub

End Class
