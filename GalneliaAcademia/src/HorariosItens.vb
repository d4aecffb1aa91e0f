' Reads and writes the items of a schedule (rows of horarios_itens) and their links to equipment
' (rows of horarios_itens_equips). Every method opens its own connection through Cria_Database
' with the stored session, and item writes go through Checa_Dados first. A structure carries one
' item between the caller and the table, and zero in the optional numeric fields stands for a NULL
' column. Deletions remove an item's equipment links before the item rows themselves, both for a
' single item and for every item of a schedule.
Imports Galnelia.Comum.modPUBLICO
Imports Galnelia.DBA

Public Class HorariosItens
    ''' <summary>
    ''' Stored as its Byte value in t_minimo_sentido, so the numbers given here are what the column
    ''' holds.
    ''' </summary>
    Enum TSentidoTempoMinimo As Byte
        QualquerSentido = 0
        EntradaSaida = 1
        SaidaEntrada = 2
    End Enum

    ''' <summary>
    ''' Stored as its Short value in the liberar column; a NULL liberar is read back as Ambos.
    ''' </summary>
    Enum TipoLiberar As Short
        Ambos = 0
        Entrada = 1 ' liberar entrada mas bloquear saída
        Saida = 2 ' liberar saída mas bloquear entrada
    End Enum

    ' Liberar = 2 precisa de um horário anterior com Liberar = 1 para que se possa determinar a periodicidade e os alertas. Para Liberer = 0 (ambos) não precisa

    Structure stuHORARIOITENS
        ''' <summary>
        ''' Filled from the id column on read; the insert and update methods never write it, and
        ''' AlterarItemHorario takes the target id as a separate argument.
        ''' </summary>
        Dim ID As Integer ' id no banco
        Dim HorarioID As Integer ' id do horario cadastrado
        ''' <summary>
        ''' Checa_Dados rejects any value whose length is not exactly 5, so "8:00" fails where
        ''' "08:00" passes.
        ''' </summary>
        Dim Inicio As String  ' formato hh:nn
        Dim Fim As String   ' formato hh:nn
        Dim Segunda As Boolean
        Dim Terca As Boolean
        Dim Quarta As Boolean
        Dim Quinta As Boolean
        Dim Sexta As Boolean
        Dim Sabado As Boolean
        Dim Domingo As Boolean
        Dim Feriado As Boolean
        Dim TipoLimite As Comum.TipoLimiteItemHorario
        ''' <summary>
        ''' Zero is written as NULL, and a NULL column leaves this field untouched on read, so a
        ''' fresh structure round-trips 0 as 0.
        ''' </summary>
        Dim LimiteAcessos As Short
        ''' <summary>
        ''' Same zero-to-NULL rule as LimiteAcessos.
        ''' </summary>
        Dim DiasEscala As Short
        Dim Ciclo As Short
        Dim Liberar As TipoLiberar
        Dim TMinimoSentido As TSentidoTempoMinimo
        Dim TMinimoForaFaixa As Boolean
        ''' <summary>
        ''' Same zero-to-NULL rule: a value of 0 writes NULL to t_minimo_tempo.
        ''' </summary>
        Dim TMinimoTempo As UInteger
    End Structure

    ''' <summary>
    ''' Members take the values 0 upward in declaration order, so OK is 0 and callers can test for
    ''' success against zero.
    ''' </summary>
    Enum ResultadoGravacaoItensHorario As Byte
        OK
        InicioCaracsInvalidos
        InicioVazio
        FimCaracsInvalidos
        FimVazio
        InicioMaiorQueFim
        NomeCaracsInvalidos
        HorarioIDVazio
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    Enum ResultadoExclusaoItensHorario As Byte
        OK
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Shared by every method: passed to Cria_Database for each call, and its DadosUsuario.ID is
    ''' checked before any write or delete.
    ''' </summary>
    Private minhaSESSAO As Comum.Sessao

    Sub New(ByRef SessaoAtual As Comum.Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Validates first and returns the first failing code without touching the table; on success,
    ''' inserts one row and returns OK. Database errors are rethrown to the caller unchanged.
    ''' </summary>
    Function IncluirItemHorario(ByVal DadosHorario As stuHORARIOITENS) As ResultadoGravacaoItensHorario
        Try
            Dim Banco As IDBConnection
            Banco = Cria_Database(minhaSESSAO)
            Dim tVal As ResultadoGravacaoItensHorario = Checa_Dados(DadosHorario, Banco)
            If tVal <> ResultadoGravacaoItensHorario.OK Then
                Return tVal
            End If
            Banco.Inicia_Insert("horarios_itens")
            Banco.Insere_Campo("horario_id", DadosHorario.HorarioID, TiposCampos.Inteiro)
            ' Inicio and Fim are sent with the Data field type even though the structure holds
            ' them as hh:nn text.
            Banco.Insere_Campo("inicio", DadosHorario.Inicio, TiposCampos.Data)
            Banco.Insere_Campo("fim", DadosHorario.Fim, TiposCampos.Data)
            Banco.Insere_Campo("seg", DadosHorario.Segunda, TiposCampos.Logico)
            Banco.Insere_Campo("ter", DadosHorario.Terca, TiposCampos.Logico)
            Banco.Insere_Campo("qua", DadosHorario.Quarta, TiposCampos.Logico)
            Banco.Insere_Campo("qui", DadosHorario.Quinta, TiposCampos.Logico)
            Banco.Insere_Campo("sex", DadosHorario.Sexta, TiposCampos.Logico)
            Banco.Insere_Campo("sab", DadosHorario.Sabado, TiposCampos.Logico)
            Banco.Insere_Campo("dom", DadosHorario.Domingo, TiposCampos.Logico)
            Banco.Insere_Campo("fer", DadosHorario.Feriado, TiposCampos.Logico)
            ' Enum members are converted to plain numbers for storage, matching how LoadData
            ' assigns them back from the row.
            Banco.Insere_Campo("tipo_limite", CInt(DadosHorario.TipoLimite), TiposCampos.Inteiro)
            ' Zero means "no value" for this and the next two optional numbers, so a NULL is
            ' stored instead of 0.
            If DadosHorario.LimiteAcessos = 0 Then
                Banco.Insere_Campo("limite_acessos", DBNull.Value, TiposCampos.Inteiro)
            Else
                Banco.Insere_Campo("limite_acessos", DadosHorario.LimiteAcessos, TiposCampos.Inteiro)
            End If
            If DadosHorario.DiasEscala = 0 Then
                Banco.Insere_Campo("dias_escala", DBNull.Value, TiposCampos.Inteiro)
            Else
                Banco.Insere_Campo("dias_escala", DadosHorario.DiasEscala, TiposCampos.Inteiro)
            End If
            Banco.Insere_Campo("ciclo", DadosHorario.Ciclo, TiposCampos.Inteiro)
            Banco.Insere_Campo("liberar", CShort(DadosHorario.Liberar), TiposCampos.Inteiro)
            ' A minimum time of 0 is stored as NULL, the same way as the access limit and scale
            ' days.
            If DadosHorario.TMinimoTempo = 0 Then
                Banco.Insere_Campo("t_minimo_tempo", DBNull.Value, TiposCampos.Inteiro)
            Else
                Banco.Insere_Campo("t_minimo_tempo", DadosHorario.TMinimoTempo, TiposCampos.Inteiro)
            End If
            Banco.Insere_Campo("t_minimo_fora_faixa", DadosHorario.TMinimoForaFaixa, TiposCampos.Logico)
            Banco.Insere_Campo("t_minimo_sentido", CByte(DadosHorario.TMinimoSentido), TiposCampos.Inteiro)
            Banco.Atualiza()
            tVal = ResultadoGravacaoItensHorario.OK
            Return tVal
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Writes the same set of columns as IncluirItemHorario, but as an update of the row whose id
    ''' equals ItemHorarioID. The HorarioID in the structure is also written, so the item is moved
    ''' to whatever schedule it names.
    ''' </summary>
    Function AlterarItemHorario(ByVal ItemHorarioID As Integer, ByVal DadosHorario As stuHORARIOITENS) As ResultadoGravacaoItensHorario
        Try
            Dim Banco As IDBConnection
            Banco = Cria_Database(minhaSESSAO)
            Dim tVal As ResultadoGravacaoItensHorario = Checa_Dados(DadosHorario, Banco)
            If tVal <> ResultadoGravacaoItensHorario.OK Then
                Return tVal
            End If
            ' Always true at this point, because any other code has already been returned above.
            If tVal = ResultadoGravacaoItensHorario.OK Then
                Banco.Inicia_Update("horarios_itens")
                Banco.Insere_Campo("horario_id", DadosHorario.HorarioID, TiposCampos.Inteiro)
                Banco.Insere_Campo("inicio", DadosHorario.Inicio, TiposCampos.Data)
                Banco.Insere_Campo("fim", DadosHorario.Fim, TiposCampos.Data)
                Banco.Insere_Campo("seg", DadosHorario.Segunda, TiposCampos.Logico)
                Banco.Insere_Campo("ter", DadosHorario.Terca, TiposCampos.Logico)
                Banco.Insere_Campo("qua", DadosHorario.Quarta, TiposCampos.Logico)
                Banco.Insere_Campo("qui", DadosHorario.Quinta, TiposCampos.Logico)
                Banco.Insere_Campo("sex", DadosHorario.Sexta, TiposCampos.Logico)
                Banco.Insere_Campo("sab", DadosHorario.Sabado, TiposCampos.Logico)
                Banco.Insere_Campo("dom", DadosHorario.Domingo, TiposCampos.Logico)
                Banco.Insere_Campo("fer", DadosHorario.Feriado, TiposCampos.Logico)
                Banco.Insere_Campo("tipo_limite", CInt(DadosHorario.TipoLimite), TiposCampos.Inteiro)
                If DadosHorario.LimiteAcessos = 0 Then
                    Banco.Insere_Campo("limite_acessos", DBNull.Value, TiposCampos.Inteiro)
                Else
                    Banco.Insere_Campo("limite_acessos", DadosHorario.LimiteAcessos, TiposCampos.Inteiro)
                End If
                If DadosHorario.DiasEscala = 0 Then
                    Banco.Insere_Campo("dias_escala", DBNull.Value, TiposCampos.Inteiro)
                Else
                    Banco.Insere_Campo("dias_escala", DadosHorario.DiasEscala, TiposCampos.Inteiro)
                End If
                Banco.Insere_Campo("ciclo", DadosHorario.Ciclo, TiposCampos.Inteiro)
                Banco.Insere_Campo("liberar", CShort(DadosHorario.Liberar), TiposCampos.Inteiro)
                If DadosHorario.TMinimoTempo = 0 Then
                    Banco.Insere_Campo("t_minimo_tempo", DBNull.Value, TiposCampos.Inteiro)
                Else
                    Banco.Insere_Campo("t_minimo_tempo", DadosHorario.TMinimoTempo, TiposCampos.Inteiro)
                End If
                Banco.Insere_Campo("t_minimo_fora_faixa", DadosHorario.TMinimoForaFaixa, TiposCampos.Logico)
                Banco.Insere_Campo("t_minimo_sentido", CByte(DadosHorario.TMinimoSentido), TiposCampos.Inteiro)
                ' The where clause limits the update to a single item; the structure's own ID
                ' field plays no part here.
                Banco.Insere_Where("id", ItemHorarioID, TiposCampos.Inteiro, "=")
                Banco.Atualiza()
                tVal = ResultadoGravacaoItensHorario.OK
            End If
            Return tVal
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns UsuarioNaoEncontrado when the session has no user id, RegistroNaoEncontrado when no
    ''' row had that id, and OK otherwise.
    ''' </summary>
    Function ExcluirItemHorario(ByVal ItemHorarioID As Integer) As ResultadoExclusaoItensHorario
        Try
            Dim Banco As IDBConnection
            Banco = Cria_Database(minhaSESSAO)
            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return ResultadoExclusaoItensHorario.UsuarioNaoEncontrado 'We don't know who you are, so don't try to delete
            End If

            ' The equipment links go first, so no link row is left naming an item that was
            ' removed; its False result, meaning no links, is ignored.
            ApagaItensEquipamentos(ItemHorarioID)

            Banco.Inicia_Delete("horarios_itens")
            Banco.Insere_Where("id", ItemHorarioID, TiposCampos.Inteiro, "=")
            ' Atualiza's value is taken as the number of rows deleted; 0 means the id did not
            ' exist.
            Dim tVal As Integer = Banco.Atualiza()
            If tVal = 0 Then
                Return ResultadoExclusaoItensHorario.RegistroNaoEncontrado
            End If
            Return ResultadoExclusaoItensHorario.OK
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Deletes every item belonging to one schedule. First it looks up the item ids so their
    ''' equipment links can be removed one by one, then it removes all the items in a single delete
    ''' by horario_id.
    ''' </summary>
    Function ExcluirItemHorarioGrupo(ByVal HorarioID As Integer) As ResultadoExclusaoItensHorario
        Try
            Dim Banco As IDBConnection
            Banco = Cria_Database(minhaSESSAO)
            If minhaSESSAO.DadosUsuario.ID = 0 Then
                Return ResultadoExclusaoItensHorario.UsuarioNaoEncontrado 'We don't know who you are, so don't try to delete
            End If
            Dim Temp_DT As DataTable
            Dim X As Integer
            ' The ids are gathered before the delete because the link rows are keyed by item id,
            ' not by schedule id.
            Banco.PreparaSelectComando("select id from horarios_itens where horario_id = @horario_id", 0)
            Banco.Insere_Parametro("@horario_id", HorarioID, TiposCampos.Inteiro)
            Temp_DT = Banco.RetornaSelectComando
            For X = 0 To Temp_DT.Rows.Count - 1
                ApagaItensEquipamentos(Temp_DT.Rows(X)(0))
            Next
            Temp_DT.Dispose()

            Banco.Inicia_Delete("horarios_itens")
            Banco.Insere_Where("horario_id", HorarioID, TiposCampos.Inteiro, "=")
            ' A schedule with no items deletes nothing and is reported as RegistroNaoEncontrado,
            ' even though its links loop ran zero times.
            Dim tVal As Integer = Banco.Atualiza()
            If tVal = 0 Then
                Return ResultadoExclusaoItensHorario.RegistroNaoEncontrado
            End If
            Return ResultadoExclusaoItensHorario.OK
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns True and fills DadosHorario from the first matching row when the id exists.
    ''' Otherwise it returns False and leaves the caller's structure as it was.
    ''' </summary>
    Function LocalizarItemHorario(ByVal ItemHorarioID As Integer, ByRef DadosHorario As stuHORARIOITENS) As Boolean
        Try
            Dim tVal As Boolean
            Dim Banco As IDBConnection
            Dim DetailDataTable As DataTable
            Banco = Cria_Database(minhaSESSAO)
            Banco.PreparaSelectComando("SELECT * FROM horarios_itens WHERE ID = @id", 0)
            Banco.Insere_Parametro("@id", ItemHorarioID, TiposCampos.Inteiro)
            DetailDataTable = Banco.RetornaSelectComando
            If DetailDataTable.Rows.Count <> 0 Then
                ' LoadData reads only row 0, which is enough since the lookup is by id.
                LoadData(DetailDataTable, DadosHorario)
                tVal = True
                DetailDataTable.Dispose()
            Else
                tVal = False
            End If
            Return tVal
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Links one equipment to one item; True when Atualiza reports at least one row written.
    ''' </summary>
    Function IncluiItensEquipamentos(ByVal HorarioItemID As Integer, ByVal EquipamentoID As Integer) As Boolean
        Dim banco As IDBConnection = Cria_Database(minhaSESSAO)
        banco.Inicia_Insert("horarios_itens_equips")
        banco.Insere_Campo("horario_item_id", HorarioItemID, TiposCampos.Inteiro)
        banco.Insere_Campo("equipamento_id", EquipamentoID, TiposCampos.Inteiro)
        Dim Val As Integer = banco.Atualiza()
        If Val = 0 Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Removes only the link between this item and this equipment; False when no such pair existed.
    ''' </summary>
    Function ApagaItensEquipamentos(ByVal HorarioItemID As Integer, ByVal EquipamentoID As Integer) As Boolean
        Dim banco As IDBConnection = Cria_Database(minhaSESSAO)

        banco.Inicia_Delete("horarios_itens_equips")
        banco.Insere_Where("horario_item_id", HorarioItemID, TiposCampos.Inteiro, "=")
        banco.Insere_Where("equipamento_id", EquipamentoID, TiposCampos.Inteiro, "=")
        Dim Val As Integer = banco.Atualiza()

        If Val = 0 Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Removes every equipment link of the item; False simply means the item had none, which the
    ''' delete methods above treat as normal.
    ''' </summary>
    Function ApagaItensEquipamentos(ByVal HorarioItemID As Integer) As Boolean
        Dim banco As IDBConnection = Cria_Database(minhaSESSAO)

        banco.Inicia_Delete("horarios_itens_equips")
        banco.Insere_Where("horario_item_id", HorarioItemID, TiposCampos.Inteiro, "=")
        Dim Val As Integer = banco.Atualiza()

        If Val = 0 Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Builds a text list of the item's equipment ids for display or for use in a query. With links
    ''' to 3 and 7 the result is "(3, 7)", and with no links it is an empty string, not "()".
    ''' </summary>
    Function RetornaLigacoesEquipamentos(ByVal HorarioItemID As Integer) As String
        Dim valLigacoes As New System.Text.StringBuilder
        Dim Val As Integer
        Dim Banco As IDBConnection = Cria_Database(minhaSESSAO)
        Banco.PreparaSelectComando("SELECT equipamento_id FROM horarios_itens_equips WHERE horario_item_id = @item_id", 0)
        Banco.Insere_Parametro("@item_id", HorarioItemID, TiposCampos.Inteiro)
        Dim Temp_DT As DataTable = Banco.RetornaSelectComando
        If Temp_DT.Rows.Count <> 0 Then
            valLigacoes.Append("(")
            For Val = 0 To Temp_DT.Rows.Count - 1
                valLigacoes.Append(CStr(Temp_DT.Rows(Val)(0)))
                ' The separator is skipped after the last id so the list closes cleanly with ")".
                If Val <> (Temp_DT.Rows.Count - 1) Then
                    valLigacoes.Append(", ")
                End If
            Next
            valLigacoes.Append(")")
        End If

        Return valLigacoes.ToString
    End Function

#Region " Support Routines "
    ''' <summary>
    ''' Copies the first row of xDT into Data. Because Data is passed ByRef, any optional column
    ''' that is NULL leaves the caller's existing value in place, except liberar, which is forced to
    ''' Ambos.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuHORARIOITENS)
        With xDT
            Data.ID = .Rows(0)("id")
            Data.HorarioID = .Rows(0)("horario_id")
            Data.Inicio = .Rows(0)("inicio")
            Data.Fim = .Rows(0)("fim")
            Data.Segunda = .Rows(0)("seg")
            Data.Terca = .Rows(0)("ter")
            Data.Quarta = .Rows(0)("qua")
            Data.Quinta = .Rows(0)("qui")
            Data.Sexta = .Rows(0)("sex")
            Data.Sabado = .Rows(0)("sab")
            Data.Domingo = .Rows(0)("dom")
            Data.Feriado = .Rows(0)("fer")
            If Not IsDBNull(.Rows(0)("tipo_limite")) Then
                ' Assigned straight from the column value, relying on the conversion of the stored
                ' integer back to the enum.
                Data.TipoLimite = .Rows(0)("tipo_limite")
            End If
            If Not IsDBNull(.Rows(0)("limite_acessos")) Then
                Data.LimiteAcessos = .Rows(0)("limite_acessos")
            End If
            If Not IsDBNull(.Rows(0)("dias_escala")) Then
                Data.DiasEscala = .Rows(0)("dias_escala")
            End If
            If Not IsDBNull(.Rows(0)("ciclo")) Then
                Data.Ciclo = .Rows(0)("ciclo")
            End If
            If Not IsDBNull(.Rows(0)("liberar")) Then
                Data.Liberar = .Rows(0)("liberar")
            Else ' garante que não sera afetado na desserialização
                Data.Liberar = TipoLiberar.Ambos
            End If
            If Not IsDBNull(.Rows(0)("t_minimo_tempo")) Then
                Data.TMinimoTempo = .Rows(0)("t_minimo_tempo")
            End If
            ' These two columns are read without a NULL check, unlike the optional ones above.
            Data.TMinimoSentido = .Rows(0)("t_minimo_sentido")
            Data.TMinimoForaFaixa = .Rows(0)("t_minimo_fora_faixa")
        End With
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and the first failure decides the returned code. For example, an
    ''' empty Inicio returns InicioVazio before Fim is looked at, and a valid pair with HorarioID 0
    ''' returns HorarioIDVazio.
    ''' </summary>
    Private Function Checa_Dados(ByVal DadosHorario As stuHORARIOITENS, ByRef xDB As IDBConnection) As ResultadoGravacaoItensHorario

        ' Both an empty value and a wrong length give InicioVazio; the length test is the only
        ' format check made here.
        If String.IsNullOrEmpty(DadosHorario.Inicio) OrElse DadosHorario.Inicio.Length <> 5 Then Return ResultadoGravacaoItensHorario.InicioVazio

        ' A True result from AntiSQLIn on the text is reported as invalid characters.
        If xDB.AntiSQLIn(DadosHorario.Inicio) Then Return ResultadoGravacaoItensHorario.InicioCaracsInvalidos

        If String.IsNullOrEmpty(DadosHorario.Fim) OrElse DadosHorario.Fim.Length <> 5 Then Return ResultadoGravacaoItensHorario.FimVazio
        If xDB.AntiSQLIn(DadosHorario.Fim) Then Return ResultadoGravacaoItensHorario.FimCaracsInvalidos

        ' Only a strictly greater start is rejected, so an item whose start and end are equal
        ' passes this check.
        If Minutos(DadosHorario.Inicio) > Minutos(DadosHorario.Fim) Then Return ResultadoGravacaoItensHorario.InicioMaiorQueFim

        If DadosHorario.HorarioID = 0 Then Return ResultadoGravacaoItensHorario.HorarioIDVazio

        ' Checked last, so invalid times are reported ahead of a missing user; the delete methods
        ' instead check the user before anything else.
        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoItensHorario.UsuarioNaoEncontrado
        Return ResultadoGravacaoItensHorario.OK

    End Function

#End Region

End Class
