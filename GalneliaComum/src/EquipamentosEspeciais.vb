Imports Galnelia.DBA
Imports Galnelia.Comum.CommboxMIO

Public Class EquipamentosEspeciais

#Region "Estrutura com Dados Cadastrais"

    ''' <summary>
    ''' Carries one equips_especiais row between callers and the database. LoadData fills it from a
    ''' query, and the insert and update methods write every field except ID and ControleReg back to
    ''' matching columns.
    ''' </summary>
    Structure stuEQUIPESP
        Dim ID As Integer
        Dim Codigo As String
        Dim Descricao As String
        Dim Tipo As Integer
        ''' <summary>
        ''' Zero means not set. Insert and update store 0 as null, and LoadData leaves this field
        ''' untouched when the column is null, so the caller's starting value survives.
        ''' </summary>
        Dim Velocidade As Integer
        Dim PortaCOM As Short
        Dim TipoComunicacao As TipoComunicacao
        Dim IP As String
        Dim Config As String
        Dim ControleReg As ControleDeRegistro
    End Structure

#End Region

#Region "Public"

    ''' <summary>
    ''' Each database method builds its own connection from this session. Permission checks,
    ''' validation and the control columns all read the current user's ID from it.
    ''' </summary>
    Private minhaSESSAO As Sessao

    Public Sub New(ByRef SessaoAtual As Sessao)
        MyBase.New()
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' Gets the relay count from the stored Tipo and, for Tipo 2, from the model held in the Config
    ''' text. Any other Tipo or unlisted model gives 0.
    ''' </summary>
    Public Function QuantidadeReles(IDEquip As Integer) As Integer

        Dim EquipESP As EquipamentosEspeciais = New EquipamentosEspeciais(minhaSESSAO)
        Dim DADOSEQUIPESP As stuEQUIPESP = Nothing

        ' The Boolean result is ignored. When no row has this ID the structure stays at its
        ' Nothing defaults, Tipo is 0, and the method falls through to Return 0.
        EquipESP.LocalizarEquipEsp(IDEquip, DADOSEQUIPESP)

        Select Case DADOSEQUIPESP.Tipo

            Case 1

                Return 3

            Case 2

                Dim Config As stuConfiguracoes = New stuConfiguracoes()

                Dim pCoreBio As CommboxMIO = New CommboxMIO()

                ' The stored Config string is parsed by CommboxMIO into a configuration structure
                ' whose Modelo picks the count below.
                Config = pCoreBio.RetornaEstruturaConfig(DADOSEQUIPESP.Config)

                ' Example: a Tipo 2 device whose Config parses to MIO0824 returns 24, and one
                ' parsing to MIO2408 returns 8.
                Select Case Config.Modelo

                    Case CommboxMIO.Modelo.MIO100
                        Return 1
                    Case CommboxMIO.Modelo.MIO400
                        Return 4
                    Case CommboxMIO.Modelo.MIO800
                        Return 8
                    Case CommboxMIO.Modelo.MIO401
                        Return 1
                    Case CommboxMIO.Modelo.MIO801
                        Return 1
                    Case CommboxMIO.Modelo.MIO0824
                        Return 24
                    Case CommboxMIO.Modelo.MIO2408
                        Return 8

                End Select

        End Select

        Return 0

    End Function

    ''' <summary>
    ''' Steps run in a fixed order: permission, field validation, duplicate description, insert,
    ''' then log. Any failing step returns its code before the table is touched.
    ''' </summary>
    Public Function IncluirEquipEsp(ByVal DadosEquipamento As stuEQUIPESP) As ResultadoGravacaoEquipEsp

        Try
            ' VerificaRestricaoCadastro returning True means the user is restricted for this
            ' screen and action.
            If (New RestricoesCadastros(minhaSESSAO).VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.EquipamentosEspeciais, RestricoesCadastros.TiposAcao.Incluir)) Then Return ResultadoGravacaoEquipEsp.AcaoNaoPermitida

            Dim DB As IDBConnection = Cria_Database(minhaSESSAO)

            ' Checa_Dados takes the structure ByRef. The trimmed description and any port, speed
            ' or IP it overwrites for the chosen communication type are what the insert below
            ' writes.
            Dim ResGrav As ResultadoGravacaoEquipEsp = Checa_Dados(DadosEquipamento, DB)

            If ResGrav <> ResultadoGravacaoEquipEsp.OK Then Return ResGrav

            ' Descriptions are kept unique by this check. RetornaID relies on that to find the new
            ' row after the insert.
            If DB.TemRegistros("SELECT ID FROM equips_especiais WHERE descricao = '" & DadosEquipamento.Descricao & "'") Then

                Return ResultadoGravacaoEquipEsp.DescricaoJaExistente

            End If

            'grava o cadastro
            DB.Inicia_Insert("equips_especiais")

            DB.Insere_Campo("codigo", DadosEquipamento.Codigo)
            DB.Insere_Campo("descricao", DadosEquipamento.Descricao)
            DB.Insere_Campo("tipo", DadosEquipamento.Tipo, TiposCampos.Inteiro)

            ' Only exactly 0 becomes null. The minimum values that Checa_Dados assigns for TCP/IP,
            ' modem or USB are not 0, so they are written as numbers.
            If DadosEquipamento.Velocidade = 0 Then
                DB.Insere_Campo("velocidade", DBNull.Value, TiposCampos.Inteiro)
            Else
                DB.Insere_Campo("velocidade", DadosEquipamento.Velocidade, TiposCampos.Inteiro)
            End If

            If DadosEquipamento.PortaCOM = 0 Then
                DB.Insere_Campo("porta_com", DBNull.Value, TiposCampos.Inteiro)
            Else
                DB.Insere_Campo("porta_com", DadosEquipamento.PortaCOM, TiposCampos.Inteiro)
            End If

            DB.Insere_Campo("tipo_com", DadosEquipamento.TipoComunicacao, TiposCampos.Inteiro)
            DB.Insere_Campo("ip", DadosEquipamento.IP)
            DB.Insere_Campo("config", DadosEquipamento.Config)

            'Controle
            DB.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
            DB.Insere_Campo("criacao_data", Now, TiposCampos.Data)
            DB.Atualiza()

            ' The result is set before logging. An exception from GeraLog is still rethrown by the
            ' Catch.
            IncluirEquipEsp = ResultadoGravacaoEquipEsp.OK

            ' The new ID is not returned by the insert, so it is looked up again by description.
            ' RetornaID gives 0 if that lookup finds nothing.
            GeraLog(minhaSESSAO, 101, "ID " & RetornaID(DadosEquipamento.Descricao))

        Catch ex As Exception

            Throw

        End Try

    End Function

    ''' <summary>
    ''' Same order as IncluirEquipEsp, but the existence check comes before the duplicate check. A
    ''' missing ID therefore reports RegistroNaoEncontrado even when the description is also taken.
    ''' </summary>
    Public Function AlterarEquipEsp(ByVal EquipEspID As Integer, ByVal DadosEquipamento As stuEQUIPESP) As ResultadoGravacaoEquipEsp

        Try
            If (New RestricoesCadastros(minhaSESSAO).VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.EquipamentosEspeciais, RestricoesCadastros.TiposAcao.Alterar)) Then Return ResultadoGravacaoEquipEsp.AcaoNaoPermitida

            Dim DB As IDBConnection = Cria_Database(minhaSESSAO)

            Dim ResGrav As ResultadoGravacaoEquipEsp = Checa_Dados(DadosEquipamento, DB)

            If ResGrav <> ResultadoGravacaoEquipEsp.OK Then Return ResGrav

            If Not DB.TemRegistros("SELECT ID FROM equips_especiais WHERE ID = " & EquipEspID) Then
                ResGrav = ResultadoGravacaoEquipEsp.RegistroNaoEncontrado
            End If

            If ResGrav = ResultadoGravacaoEquipEsp.OK Then
                ' Rows with this same ID are excluded, so saving a record under its own unchanged
                ' description is allowed.
                If DB.TemRegistros("SELECT ID FROM equips_especiais WHERE ID <> " & EquipEspID & " AND descricao = '" & DadosEquipamento.Descricao & "'") Then
                    ResGrav = ResultadoGravacaoEquipEsp.DescricaoJaExistente
                End If
            End If

            If ResGrav = ResultadoGravacaoEquipEsp.OK Then

                'grava o cadastro
                DB.Inicia_Update("equips_especiais")

                DB.Insere_Campo("codigo", DadosEquipamento.Codigo)
                DB.Insere_Campo("descricao", DadosEquipamento.Descricao)
                DB.Insere_Campo("tipo", DadosEquipamento.Tipo, TiposCampos.Inteiro)

                If DadosEquipamento.Velocidade = 0 Then
                    DB.Insere_Campo("velocidade", DBNull.Value, TiposCampos.Inteiro)
                Else
                    DB.Insere_Campo("velocidade", DadosEquipamento.Velocidade, TiposCampos.Inteiro)
                End If

                If DadosEquipamento.PortaCOM = 0 Then
                    DB.Insere_Campo("porta_com", DBNull.Value, TiposCampos.Inteiro)
                Else
                    DB.Insere_Campo("porta_com", DadosEquipamento.PortaCOM, TiposCampos.Inteiro)
                End If

                DB.Insere_Campo("tipo_com", DadosEquipamento.TipoComunicacao, TiposCampos.Inteiro)
                DB.Insere_Campo("ip", DadosEquipamento.IP)
                DB.Insere_Campo("config", DadosEquipamento.Config)

                'Controle
                DB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
                DB.Insere_Campo("alteracao_data", Now, TiposCampos.Data)
                ' The update touches only the row with this ID. The existence check above ensured
                ' it was present when checked.
                DB.Insere_Where("id", EquipEspID, TiposCampos.Inteiro)
                DB.Atualiza()

                GeraLog(minhaSESSAO, 102, "ID " & EquipEspID)

                ResGrav = ResultadoGravacaoEquipEsp.OK

            End If

            Return ResGrav

        Catch ex As Exception

            Throw

        End Try

    End Function

    ''' <summary>
    ''' Removes one row by ID after the permission and logged-in-user checks. There is no field
    ''' validation here.
    ''' </summary>
    Public Function ExcluirEquipEsp(ByVal EquipEspID As Integer) As ResultadoExclusaoEquipEsp

        Try
            If (New RestricoesCadastros(minhaSESSAO).VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.EquipamentosEspeciais, RestricoesCadastros.TiposAcao.Excluir)) Then Return ResultadoExclusaoEquipEsp.AcaoNaoPermitida

            Dim DB As IDBConnection = Cria_Database(minhaSESSAO)
            If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoExclusaoEquipEsp.UsuarioNaoEncontrado

            DB.Inicia_Delete("equips_especiais")
            DB.Insere_Where("id", EquipEspID, TiposCampos.Inteiro)

            ' Atualiza returns the number of affected rows. Zero means no row had this ID, and
            ' then nothing is logged.
            Dim Reg As Integer = DB.Atualiza()

            If Reg = 0 Then Return ResultadoExclusaoEquipEsp.RegistroNaoEncontrado

            GeraLog(minhaSESSAO, 103, "ID " & EquipEspID)

            Return ResultadoExclusaoEquipEsp.OK

        Catch ex As Exception

            Throw

        End Try

    End Function

    ''' <summary>
    ''' Looks a record up by exact description. It returns False when AntiSQLIn rejects the text or
    ''' no row matches.
    ''' </summary>
    Public Function LocalizarEquipEsp(ByVal Descricao As String, ByRef DadosEquipamento As stuEQUIPESP) As Boolean

        Try
            Dim data_table As DataTable
            Dim DB As IDBConnection = Cria_Database(minhaSESSAO)

            If DB.AntiSQLIn(Descricao) Then Return False

            data_table = DB.RetornaTabela("SELECT * FROM equips_especiais WHERE descricao = '" & Descricao & "'")

            If data_table.Rows.Count <> 0 Then
                LoadData(data_table, DadosEquipamento)
                ' Assigning to the function name sets the return value. Without this the function
                ' would return the default False even after loading data.
                LocalizarEquipEsp = True
                data_table.Dispose()
            Else
                Return False
            End If

        Catch ex As Exception

            Throw

        End Try

    End Function

    ''' <summary>
    ''' Returns 0 both when AntiSQLIn rejects the description and when no row matches. Only the
    ''' first row's ID is read.
    ''' </summary>
    Public Function RetornaID(ByVal Descricao As String) As Integer

        Try
            Dim data_table As DataTable
            Dim RetornoID As Integer = 0
            Dim DB As IDBConnection = Cria_Database(minhaSESSAO)

            If DB.AntiSQLIn(Descricao) Then Return 0

            data_table = DB.RetornaTabela("SELECT ID FROM equips_especiais WHERE descricao = '" & Descricao & "'")

            If data_table.Rows.Count <> 0 Then
                RetornoID = CInt(data_table.Rows(0).Item(0))
            End If
            data_table.Dispose()

            Return RetornoID

        Catch ex As Exception

            Throw

        End Try

    End Function

    ''' <summary>
    ''' Returns an empty string when no row has this ID.
    ''' </summary>
    Public Function RetornaDescricao(ByVal EquipEspID As Integer) As String

        Try
            Dim Retorno As String = ""

            Dim DB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim data_table As DataTable

            data_table = DB.RetornaTabela("SELECT Descricao FROM equips_especiais WHERE id = " & EquipEspID)

            If data_table.Rows.Count <> 0 Then
                Retorno = CStr(data_table.Rows(0).Item(0))
            End If
            data_table.Dispose()

            Return Retorno

        Catch ex As Exception

            Throw

        End Try

    End Function

    ''' <summary>
    ''' Same as the description overload but keyed by ID. LoadData copies only the first returned
    ''' row.
    ''' </summary>
    Public Function LocalizarEquipEsp(ByVal EquipEspID As Integer, ByRef DadosEquipamento As stuEQUIPESP) As Boolean

        Try
            Dim DB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim DataTable As DataTable
            DataTable = DB.RetornaTabela("SELECT * FROM equips_especiais WHERE ID = " & EquipEspID)

            If DataTable.Rows.Count <> 0 Then
                LoadData(DataTable, DadosEquipamento)
                LocalizarEquipEsp = True
                DataTable.Dispose()
            Else
                Return False
            End If

        Catch ex As Exception

            Throw

        End Try

    End Function

    ''' <summary>
    ''' Returns an empty string when the row is missing or its config column is null, so callers
    ''' never receive Nothing.
    ''' </summary>
    Public Function RetornaConfig(ByVal EquipEspID As Integer) As String

        Try
            Dim DB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim DataTable As DataTable
            Dim Retorno As String = ""

            DataTable = DB.RetornaTabela("SELECT config FROM equips_especiais WHERE id = " & EquipEspID)

            If DataTable.Rows.Count <> 0 Then
                If Not IsDBNull(DataTable.Rows(0).Item(0)) Then
                    Retorno = CStr(DataTable.Rows(0).Item(0))
                End If
            End If
            DataTable.Dispose()

            Return Retorno

        Catch ex As Exception

            Throw

        End Try

    End Function

    ''' <summary>
    ''' Updates only the config column plus the alteration control columns, and logs under the same
    ''' code as AlterarEquipEsp. There is no permission or validation check beyond AntiSQLIn.
    ''' </summary>
    Public Function SalvaConfig(ByVal EquipEspID As Integer, ByVal Config As String) As Boolean

        Try
            Dim DB As IDBConnection = Cria_Database(minhaSESSAO)
            If DB.AntiSQLIn(Config) Then Return False

            DB.Inicia_Update("equips_especiais")
            DB.Insere_Campo("Config", Config)

            DB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
            DB.Insere_Campo("alteracao_data", Now, TiposCampos.Data)

            DB.Insere_Where("id", EquipEspID, TiposCampos.Inteiro)
            ' The row count from Atualiza is not checked, so True is returned whenever AntiSQLIn
            ' accepts the text and no exception occurs.
            DB.Atualiza()

            GeraLog(minhaSESSAO, 102, "ID " & EquipEspID)

            Return True

        Catch ex As Exception

            Throw

        End Try

    End Function

    ''' <summary>
    ''' Stored as Byte. OK is the first member, so it equals 0.
    ''' </summary>
    Public Enum ResultadoExclusaoEquipEsp As Byte
        OK
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
        AcaoNaoPermitida
    End Enum

    ''' <summary>
    ''' OK is 0. Checa_Dados returns at most one of the validation codes, the first rule that fails.
    ''' </summary>
    Public Enum ResultadoGravacaoEquipEsp As Byte
        OK
        CodigoVazio
        CodigoCaracsInvalidos
        DescricaoVazia
        DescricaoJaExistente
        DescricaoCaracsInvalidos
        TipoVazio
        IPCaracsInvalidos
        ConfigCaracsInvalidos
        IPVazio
        PortaComVazia
        VelocidadeVazia
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
        AcaoNaoPermitida
    End Enum

    ''' <summary>
    ''' Reads only row 0, so callers must pass a table that has at least one row. Nullable text
    ''' columns become empty strings.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuEQUIPESP)
        With xDT
            Data.ID = CInt(.Rows(0).Item("id"))

            If IsDBNull(.Rows(0).Item("codigo")) Then
                Data.Codigo = ""
            Else
                Data.Codigo = CStr(.Rows(0).Item("codigo"))
            End If

            Data.Descricao = CStr(.Rows(0).Item("descricao"))
            ' The value goes through CByte, so a stored tipo above 255 raises an OverflowException
            ' here.
            Data.Tipo = CByte(.Rows(0).Item("tipo"))

            ' When velocidade or porta_com is null, the field is left as it came in rather than
            ' reset to 0.
            If Not IsDBNull(.Rows(0).Item("velocidade")) Then
                Data.Velocidade = CInt(.Rows(0).Item("velocidade"))
            End If

            If Not IsDBNull(.Rows(0).Item("porta_com")) Then
                Data.PortaCOM = CShort(.Rows(0).Item("porta_com"))
            End If

            ' tipo_com is read without a null check and converted straight to the enum.
            Data.TipoComunicacao = CType(CInt(.Rows(0).Item("tipo_com")), TipoComunicacao)

            If IsDBNull(.Rows(0).Item("ip")) Then
                Data.IP = ""
            Else
                Data.IP = CStr(.Rows(0).Item("ip"))
            End If

            If IsDBNull(.Rows(0).Item("config")) Then
                Data.Config = ""
            Else
                Data.Config = CStr(.Rows(0).Item("config"))
            End If

            'Controle
            If Not IsDBNull(.Rows(0).Item("criacao_usu_id")) Then
                Data.ControleReg.CriacaoIDUsuario = CInt(.Rows(0).Item("criacao_usu_id"))
            End If

            If Not IsDBNull(.Rows(0).Item("criacao_data")) Then
                Data.ControleReg.CriacaoData = CDate(.Rows(0).Item("criacao_data"))
            End If

            If Not IsDBNull(.Rows(0).Item("alteracao_usu_id")) Then
                Data.ControleReg.AlteracaoIDUsuario = CInt(.Rows(0).Item("alteracao_usu_id"))
            End If

            If Not IsDBNull(.Rows(0).Item("alteracao_data")) Then
                Data.ControleReg.AlteracaoData = CDate(.Rows(0).Item("alteracao_data"))
            End If

        End With
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and the first failure is returned. Because the structure is
    ''' ByRef, the normalizations below change the caller's copy.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosEquipamento As stuEQUIPESP, ByRef xDB As IDBConnection) As ResultadoGravacaoEquipEsp

        ' The trim happens before the emptiness test, so a description of only spaces becomes
        ' empty and is rejected as DescricaoVazia.
        If Not String.IsNullOrEmpty(DadosEquipamento.Descricao) Then DadosEquipamento.Descricao = DadosEquipamento.Descricao.Trim()

        'Tem que informar uma descrição
        If String.IsNullOrEmpty(DadosEquipamento.Descricao) Then Return ResultadoGravacaoEquipEsp.DescricaoVazia

        'Não pode ter caracteres inválidos
        If xDB.AntiSQLIn(DadosEquipamento.Descricao) Then Return ResultadoGravacaoEquipEsp.DescricaoCaracsInvalidos

        'Não pode ter caracteres inválidos
        If xDB.AntiSQLIn(DadosEquipamento.Codigo) Then Return ResultadoGravacaoEquipEsp.CodigoCaracsInvalidos

        'Tem que informar um tipo
        If DadosEquipamento.Tipo = 0 Then Return ResultadoGravacaoEquipEsp.TipoVazio

        If xDB.AntiSQLIn(DadosEquipamento.IP) Then Return ResultadoGravacaoEquipEsp.IPCaracsInvalidos

        If xDB.AntiSQLIn(DadosEquipamento.Config) Then Return ResultadoGravacaoEquipEsp.ConfigCaracsInvalidos

        ' A session whose user ID is 0 fails here, after all field checks have passed.
        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoEquipEsp.UsuarioNaoEncontrado

        ' Each communication type requires its own fields and overwrites the ones it does not use.
        ' A type not listed here passes with the fields as given.
        Select Case DadosEquipamento.TipoComunicacao

            'IP
            Case Galnelia.Comum.TipoComunicacao.TcpIP

                ' An empty or blank IP is accepted only when Tipo is 5.
                If (String.IsNullOrEmpty(DadosEquipamento.IP) OrElse DadosEquipamento.IP.Trim().Equals("")) And (DadosEquipamento.Tipo <> 5) Then
                    Return ResultadoGravacaoEquipEsp.IPVazio
                End If

                ' Port and speed are set to the minimum Short and Integer values, which the Serial
                ' and Modem checks treat as empty.
                DadosEquipamento.PortaCOM = -32768
                DadosEquipamento.Velocidade = -2147483648

                'RS-232/422/485
            Case Galnelia.Comum.TipoComunicacao.Serial

                ' Example: PortaCOM = -32768 left over from an earlier TCP/IP save fails here with
                ' PortaComVazia.
                If DadosEquipamento.PortaCOM = 0 Or DadosEquipamento.PortaCOM = -32768 Then Return ResultadoGravacaoEquipEsp.PortaComVazia
                If DadosEquipamento.Velocidade = 0 Or DadosEquipamento.Velocidade = -2147483648 Then Return ResultadoGravacaoEquipEsp.VelocidadeVazia

                DadosEquipamento.IP = ""

                'TCP
            Case Galnelia.Comum.TipoComunicacao.Modem

                ' Modem needs both an IP and a port. Speed is then overwritten with the minimum
                ' Integer value.
                If String.IsNullOrEmpty(DadosEquipamento.IP) OrElse DadosEquipamento.IP.Trim().Equals("") Then Return ResultadoGravacaoEquipEsp.IPVazio
                If DadosEquipamento.PortaCOM = 0 Or DadosEquipamento.PortaCOM = -32768 Then Return ResultadoGravacaoEquipEsp.PortaComVazia

                DadosEquipamento.Velocidade = -2147483648

            ' USB needs no address fields, so IP is cleared and port and speed get the minimum
            ' values.
            Case Galnelia.Comum.TipoComunicacao.USB

                DadosEquipamento.IP = ""
                DadosEquipamento.PortaCOM = -32768
                DadosEquipamento.Velocidade = -2147483648

        End Select

        Return ResultadoGravacaoEquipEsp.OK

    End Function

#End Region

End Class
