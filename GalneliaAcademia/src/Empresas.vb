' Manages company records in the empresas table: adding, changing, deleting and looking them up,
' along with a logo image tied to each company. Insert and update first run Checa_Dados, which
' trims and fills fields and reports the first invalid one. They then look for duplicate names and
' CNPJs before writing through an IDBConnection from Cria_Database. Logos are keyed by a path
' built from the photo folder and the company ID. LoadData reads that logo and Save_Logo writes or
' clears it, either as a file or through the image database helpers, depending on the
' SalvarImagensNoBancoDeDados setting. The session given to the constructor supplies the user ID,
' settings and application path that the methods read.
Imports System.Drawing
Imports System.IO
Imports Galnelia.Comum
Imports Galnelia.DBA

Public Class Empresas

#Region "Interest Structures"
    ''' <summary>
    ''' Outcome of IncluirEmpresa and AlterarEmpresa; OK is 0, and every other value names the first
    ''' check that failed, returned before anything is written.
    ''' </summary>
    Public Enum ResultadoGravacaoEmpresa As Byte
        OK = 0
        NomeVazio
        NomeJaExistente
        NomeCaracsInvalidos
        InscricaoCaracsInvalidos
        CNPJJaExistente
        CNPJCaracsInvalidos
        EnderecoCaracsInvalidos
        BairroCaracsInvalidos
        CidadeCaracsInvalidos
        CepCaracsInvalidos
        UFCaracsInvalidos
        TelefoneCaracsInvalidos
        FaxCaracsInvalidos
        OBSCaracsInvalidos
        ResponsavelCaracsInvalidos
        PaisVazio
        PaisCaracsInvalidos
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
    End Enum

    ''' <summary>
    ''' Outcome of ExcluirEmpresa; any value but OK is returned before a row is deleted or when no
    ''' row matched.
    ''' </summary>
    Public Enum ResultadoExclusaoEmpresa As Byte
        OK = 0
        RegistrosEmPessoas
        RegistrosEmContasPagar
        RegistroNaoEncontrado
        UsuarioNaoEncontrado
        EmpresaPrincipal
    End Enum

#End Region

#Region "Estruturas"
    '===========================================================================
    Public Structure stuEMPRESA
        ''' <summary>
        ''' Set from the id column by LoadData; IncluirEmpresa fills it only in its own ByVal copy,
        ''' so a caller wanting the new ID uses RetornaID.
        ''' </summary>
        Public ID As Integer
        Public Nome As String
        Public Inscricao As String
        Public CNPJ As String
        Public Endereco As String
        Public Bairro As String
        Public Cidade As String
        Public CEP As String
        Public UF As String
        Public Telefone As String
        Public Fax As String
        Public Obs As String
        Public Responsavel As String
        Public Pais As String
        ''' <summary>
        ''' Loaded by LoadData only when logos are not disabled; in file storage, saving Nothing
        ''' here removes the existing logo file.
        ''' </summary>
        Public Logo As Bitmap
        Public ControleReg As ControleDeRegistro
    End Structure
#End Region

#Region "Privates"
    '=======================================================================================================================================
    Private minhaSESSAO As Sessao
    ''' <summary>
    ''' Set from NaoCarregaLogos; when True, LoadData leaves Logo untouched and Save_Logo returns
    ''' before writing or deleting any image.
    ''' </summary>
    Private xN_CARREGA_FOTO As Boolean
    ''' <summary>
    ''' When True, Checa_Dados rejects an empty country with PaisVazio; when False, an empty country
    ''' is filled from RetornaPais.
    ''' </summary>
    Private ObrigaCadastroPais As Boolean

#End Region

#Region "Métodos Publicos"

    ''' <summary>
    ''' Only stores the session and both flags; nothing is read from the database here.
    ''' </summary>
    Public Sub New(ByRef SessaoAtual As Sessao, Optional ByVal ObrigaPais As Boolean = False, Optional ByVal NaoCarregaLogos As Boolean = False)

        xN_CARREGA_FOTO = NaoCarregaLogos
        'minha seção
        minhaSESSAO = SessaoAtual
        ObrigaCadastroPais = ObrigaPais

    End Sub

#Region "Inclusão"
    ''' <summary>
    ''' Adds a company and its logo. Steps run as validation, duplicate checks, insert, ID lookup by
    ''' name, logo save, then log entry, and OK comes back only after the insert.
    ''' </summary>
    Public Function IncluirEmpresa(ByVal DadosEmpresa As stuEMPRESA) As ResultadoGravacaoEmpresa
        Try
            Dim objRestricoes As New RestricoesCadastros(minhaSESSAO)
            If objRestricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Empresas, RestricoesCadastros.TiposAcao.Incluir) Then
                Return ResultadoGravacaoEmpresa.OK
            End If


            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim xRET As ResultadoGravacaoEmpresa

            ' Checa_Dados takes the structure ByRef, so the trimmed name and any default country
            ' it sets are what the insert below writes.
            xRET = Checa_Dados(DadosEmpresa, xDB)
            If xRET <> ResultadoGravacaoEmpresa.OK Then
                Return xRET
            End If

            ' Both duplicate checks run before returning; when the name and the CNPJ are both
            ' taken, the CNPJ result overwrites the name result and CNPJJaExistente is returned.
            If xDB.TemRegistros("SELECT ID FROM empresas WHERE nome = '" & DadosEmpresa.Nome & "'") Then
                xRET = ResultadoGravacaoEmpresa.NomeJaExistente
            End If

            ' An empty CNPJ is never checked for duplicates, so any number of companies may have
            ' none.
            If DadosEmpresa.CNPJ <> "" Then
                If xDB.TemRegistros("SELECT ID FROM empresas WHERE CNPJ = '" & DadosEmpresa.CNPJ & "'") Then xRET = ResultadoGravacaoEmpresa.CNPJJaExistente
            End If

            If xRET <> ResultadoGravacaoEmpresa.OK Then Return xRET

            ' The column list matches the one in AlterarEmpresa and the columns LoadData reads
            ' back.
            xDB.Inicia_Insert("empresas")
            xDB.Insere_Campo("nome", DadosEmpresa.Nome)
            xDB.Insere_Campo("inscricao", DadosEmpresa.Inscricao)
            xDB.Insere_Campo("cnpj", DadosEmpresa.CNPJ)
            xDB.Insere_Campo("endereco", DadosEmpresa.Endereco)
            xDB.Insere_Campo("bairro", DadosEmpresa.Bairro)
            xDB.Insere_Campo("cidade", DadosEmpresa.Cidade)
            xDB.Insere_Campo("cep", DadosEmpresa.CEP)
            xDB.Insere_Campo("UF", DadosEmpresa.UF)
            xDB.Insere_Campo("telefone", DadosEmpresa.Telefone)
            xDB.Insere_Campo("fax", DadosEmpresa.Fax)
            xDB.Insere_Campo("obs", DadosEmpresa.Obs)
            xDB.Insere_Campo("responsavel", DadosEmpresa.Responsavel)
            xDB.Insere_Campo("pais", DadosEmpresa.Pais)

            ' Creation audit columns; AlterarEmpresa fills the alteracao columns instead, and
            ' LoadData reads both pairs into ControleReg.
            xDB.Insere_Campo("criacao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
            xDB.Insere_Campo("criacao_data", Now, TiposCampos.Data)
            xDB.Atualiza()

            '-------------------------------------------------
            xRET = ResultadoGravacaoEmpresa.OK
            ' The new ID is found by name, which relies on names being unique as the duplicate
            ' checks here and in AlterarEmpresa require. The logo is saved after this because its
            ' file name contains the ID.
            DadosEmpresa.ID = RetornaID(DadosEmpresa.Nome)
            Save_Logo(DadosEmpresa.ID, DadosEmpresa.Logo)
            GeraLog(minhaSESSAO, 10, "ID " & RetornaID(DadosEmpresa.Nome))
            Return xRET
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "Alteração"
    ''' <summary>
    ''' Shorthand that always saves the logo, so a Logo of Nothing clears the stored one.
    ''' </summary>
    Public Function AlterarEmpresa(ByVal EmpresaID As Integer, ByVal DadosEmpresa As stuEMPRESA) As ResultadoGravacaoEmpresa
        Return AlterarEmpresa(EmpresaID, DadosEmpresa, True)
    End Function
    ''' <summary>
    ''' Updates the company with the given ID after validation. Only a found row is checked for
    ''' duplicates, and those checks exclude the row itself, so keeping the same name or CNPJ is no
    ''' conflict.
    ''' </summary>
    Public Function AlterarEmpresa(ByVal EmpresaID As Integer, ByVal DadosEmpresa As stuEMPRESA, AlterarLogo As Boolean) As ResultadoGravacaoEmpresa
        Try
            Dim objRestricoes As New RestricoesCadastros(minhaSESSAO)
            If objRestricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Empresas, RestricoesCadastros.TiposAcao.Alterar) Then
                Return ResultadoGravacaoEmpresa.OK
            End If


            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim xRET As ResultadoGravacaoEmpresa

            xRET = Checa_Dados(DadosEmpresa, xDB)
            If xRET <> ResultadoGravacaoEmpresa.OK Then
                Return xRET
            End If

            ' A missing ID gives RegistroNaoEncontrado and skips both duplicate checks.
            If Not xDB.TemRegistros("SELECT ID FROM empresas WHERE ID = " & EmpresaID) Then
                xRET = ResultadoGravacaoEmpresa.RegistroNaoEncontrado
            End If

            If xRET = ResultadoGravacaoEmpresa.OK Then
                If xDB.TemRegistros("SELECT ID FROM empresas WHERE ID <> " & EmpresaID & " AND nome = '" & DadosEmpresa.Nome & "'") Then
                    xRET = ResultadoGravacaoEmpresa.NomeJaExistente
                End If

                If DadosEmpresa.CNPJ <> "" Then
                    If xDB.TemRegistros("SELECT ID FROM empresas WHERE ID <> " & EmpresaID & " AND CNPJ = '" & DadosEmpresa.CNPJ & "'") Then xRET = ResultadoGravacaoEmpresa.CNPJJaExistente
                End If

            End If

            If xRET <> ResultadoGravacaoEmpresa.OK Then Return xRET


            xDB.Inicia_Update("empresas")
            xDB.Insere_Campo("nome", DadosEmpresa.Nome)
            xDB.Insere_Campo("inscricao", DadosEmpresa.Inscricao)
            xDB.Insere_Campo("cnpj", DadosEmpresa.CNPJ)
            xDB.Insere_Campo("endereco", DadosEmpresa.Endereco)
            xDB.Insere_Campo("bairro", DadosEmpresa.Bairro)
            xDB.Insere_Campo("cidade", DadosEmpresa.Cidade)
            xDB.Insere_Campo("cep", DadosEmpresa.CEP)
            xDB.Insere_Campo("UF", DadosEmpresa.UF)
            xDB.Insere_Campo("telefone", DadosEmpresa.Telefone)
            xDB.Insere_Campo("fax", DadosEmpresa.Fax)
            xDB.Insere_Campo("obs", DadosEmpresa.Obs)
            xDB.Insere_Campo("responsavel", DadosEmpresa.Responsavel)
            xDB.Insere_Campo("pais", DadosEmpresa.Pais)

            xDB.Insere_Campo("alteracao_usu_id", minhaSESSAO.DadosUsuario.ID, TiposCampos.Inteiro)
            xDB.Insere_Campo("alteracao_data", Now, TiposCampos.Data)

            xDB.Insere_Where("id", EmpresaID, TiposCampos.Inteiro, "=")
            xDB.Atualiza()

            ' With AlterarLogo False the stored logo is kept whatever DadosEmpresa.Logo holds.
            If AlterarLogo Then
                Save_Logo(EmpresaID, DadosEmpresa.Logo)
            End If

            '--------------------------------------------------------------
            GeraLog(minhaSESSAO, 11, "ID " & EmpresaID)
            xRET = ResultadoGravacaoEmpresa.OK

            Return xRET
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region "Exclusão"
    ''' <summary>
    ''' Deletes a company. Checks run as user ID 0, company 1, restriction check, contas_pagar rows,
    ''' then pessoas rows, and the first that applies decides the result. A company with both kinds
    ''' of dependents therefore reports RegistrosEmContasPagar.
    ''' </summary>
    Public Function ExcluirEmpresa(ByVal EmpresaID As Integer) As ResultadoExclusaoEmpresa

        If minhaSESSAO.DadosUsuario.ID = 0 Then
            Return ResultadoExclusaoEmpresa.UsuarioNaoEncontrado
        End If

        ' Company ID 1 is refused as EmpresaPrincipal before any database access.
        If EmpresaID = 1 Then
            Return ResultadoExclusaoEmpresa.EmpresaPrincipal
        End If

        Dim objRestricoes As New RestricoesCadastros(minhaSESSAO)
        If objRestricoes.VerificaRestricaoCadastro(minhaSESSAO.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.Empresas, RestricoesCadastros.TiposAcao.Excluir) Then
            Return ResultadoExclusaoEmpresa.OK
        End If

        Try
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

            If xDB.TemRegistros("select id from contas_pagar where empresa_id = " & EmpresaID.ToString) Then
                Return ResultadoExclusaoEmpresa.RegistrosEmContasPagar
            End If
            If xDB.TemRegistros("select id from pessoas where empresa_id = " & EmpresaID.ToString) Then
                Return ResultadoExclusaoEmpresa.RegistrosEmPessoas
            End If

            xDB.Inicia_Delete("empresas")
            xDB.Insere_Where("id", EmpresaID, TiposCampos.Inteiro, "=")
            Dim xATU As Integer
            ' Atualiza returns the affected row count; 0 means no company had this ID.
            xATU = xDB.Atualiza
            If xATU = 0 Then
                Return ResultadoExclusaoEmpresa.RegistroNaoEncontrado
            End If

            ' The logo is cleared only after the row is gone; in file storage, passing Nothing
            ' deletes the file.
            Save_Logo(EmpresaID, Nothing)

            '--------------------------------------------------------------
            GeraLog(minhaSESSAO, 12, "ID " & EmpresaID)

            Return ResultadoExclusaoEmpresa.OK
        Catch ex As Exception
            Throw
        End Try

    End Function
#End Region

#Region "Pesquisa"
    ''' <summary>
    ''' Fills DadosEmpresa from the first row whose name matches exactly and returns True. A name
    ''' rejected by AntiSQLIn, or one with no match, returns False and leaves the structure as it
    ''' was. LoadData assigns only non-null columns, so a reused structure keeps its old values in
    ''' null fields.
    ''' </summary>
    Public Function LocalizarEmpresa(ByVal Nome As String, ByRef DadosEmpresa As stuEMPRESA) As Boolean
        Try
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim ATUDT As DataTable

            If xDB.AntiSQLIn(Nome) Then Return False

            ATUDT = xDB.RetornaTabela("SELECT * FROM Empresas WHERE nome = '" & Nome & "'")

            ' Rows.Count converts to Boolean, so any nonzero count means found.
            If ATUDT.Rows.Count Then
                LoadData(ATUDT, DadosEmpresa)
                LocalizarEmpresa = True
                ATUDT.Dispose()
            Else
                LocalizarEmpresa = False
            End If
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Returns the ID of the first company with this exact name, or 0 when the name fails AntiSQLIn
    ''' or no row matches.
    ''' </summary>
    Public Function RetornaID(ByVal Nome As String) As Integer
        Try
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim ATUDT As DataTable
            Dim xRET As Integer = 0

            If xDB.AntiSQLIn(Nome) Then Return 0

            ATUDT = xDB.RetornaTabela("SELECT ID FROM Empresas WHERE nome = '" & Nome & "'")

            If ATUDT.Rows.Count Then
                xRET = ATUDT.Rows(0)(0)
            End If
            ATUDT.Dispose()
            Return xRET
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Returns the name for the ID, or an empty string when no row matches.
    ''' </summary>
    Public Function RetornaNome(ByVal EmpresaID As Integer) As String
        Try
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim ATUDT As DataTable
            Dim xRET As String = ""

            ATUDT = xDB.RetornaTabela("SELECT nome FROM Empresas WHERE id = " & EmpresaID)

            If ATUDT.Rows.Count Then
                xRET = ATUDT.Rows(0)(0)
            End If
            ATUDT.Dispose()
            Return xRET
        Catch ex As Exception
            Throw
        End Try

    End Function
    ''' <summary>
    ''' Goes through the full ID lookup. It returns Nothing when the company is missing or when the
    ''' class was built with NaoCarregaLogos True.
    ''' </summary>
    Public Function RetornaLogo(ByVal EmpresaID As Integer) As Image
        Dim xRET As Image = Nothing
        Dim ATUEMP As stuEMPRESA = Nothing
        If LocalizarEmpresa(EmpresaID, ATUEMP) Then
            xRET = ATUEMP.Logo
        End If
        Return xRET
    End Function
    ''' <summary>
    ''' Same as the name overload but keyed by ID, with no AntiSQLIn check since the ID is an
    ''' Integer.
    ''' </summary>
    Public Function LocalizarEmpresa(ByVal EmpresaID As Integer, ByRef DadosEmpresa As stuEMPRESA) As Boolean
        Try
            Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
            Dim ATUDT As DataTable

            ATUDT = xDB.RetornaTabela("SELECT * FROM Empresas WHERE ID = " & EmpresaID)

            If ATUDT.Rows.Count Then
                LoadData(ATUDT, DadosEmpresa)
                LocalizarEmpresa = True
                ATUDT.Dispose()
            Else
                LocalizarEmpresa = False
            End If
        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#End Region

#Region "Métodos Privados"

    ''' <summary>
    ''' Copies the first row of xDT into Data. id and nome are read directly, every other column
    ''' only when not DBNull, so null columns keep whatever Data held before.
    ''' </summary>
    Private Sub LoadData(ByRef xDT As DataTable, ByRef Data As stuEMPRESA)
        Dim xSalvarNoDB As Boolean = False

        ' The setting must equal the exact string True; any other value means file storage.
        If minhaSESSAO.LerConfig("SalvarImagensNoBancoDeDados") = "True" Then xSalvarNoDB = True

        With xDT
            Data.ID = .Rows(0)("id")
            Data.Nome = .Rows(0)("nome")
            If Not IsDBNull(.Rows(0)("inscricao")) Then Data.Inscricao = .Rows(0)("inscricao")
            If Not IsDBNull(.Rows(0)("cnpj")) Then Data.CNPJ = .Rows(0)("cnpj")
            If Not IsDBNull(.Rows(0)("endereco")) Then Data.Endereco = .Rows(0)("endereco")
            If Not IsDBNull(.Rows(0)("bairro")) Then Data.Bairro = .Rows(0)("bairro")
            If Not IsDBNull(.Rows(0)("cidade")) Then Data.Cidade = .Rows(0)("cidade")
            If Not IsDBNull(.Rows(0)("cep")) Then Data.CEP = .Rows(0)("cep")
            If Not IsDBNull(.Rows(0)("uf")) Then Data.UF = .Rows(0)("uf")
            If Not IsDBNull(.Rows(0)("telefone")) Then Data.Telefone = .Rows(0)("telefone")
            If Not IsDBNull(.Rows(0)("fax")) Then Data.Fax = .Rows(0)("fax")
            If Not IsDBNull(.Rows(0)("obs")) Then Data.Obs = .Rows(0)("obs")
            If Not IsDBNull(.Rows(0)("responsavel")) Then Data.Responsavel = .Rows(0)("responsavel")

            If Not IsDBNull(.Rows(0)("pais")) Then Data.Pais = .Rows(0)("pais")

            'posiciona os dados de controle de registro
            If Not IsDBNull(.Rows(0)("criacao_usu_id")) Then Data.ControleReg.CriacaoIDUsuario = .Rows(0)("criacao_usu_id")
            If Not IsDBNull(.Rows(0)("criacao_data")) Then Data.ControleReg.CriacaoData = .Rows(0)("criacao_data")
            If Not IsDBNull(.Rows(0)("alteracao_usu_id")) Then Data.ControleReg.AlteracaoIDUsuario = .Rows(0)("alteracao_usu_id")
            If Not IsDBNull(.Rows(0)("alteracao_data")) Then Data.ControleReg.AlteracaoData = .Rows(0)("alteracao_data")

            'deixou pra carregar todas as fotos (pois sao normalmente poucas)
            Dim xCRIA As String
            If Not xN_CARREGA_FOTO Then
                xCRIA = minhaSESSAO.LerConfig("PastaFotos")
                ' With no PastaFotos setting the folder is the application path plus fotos\. A
                ' configured folder is used as given, so the file name is appended with no
                ' separator added.
                If xCRIA = "" Then
                    CriaDiretorioFotos(minhaSESSAO)
                    xCRIA = minhaSESSAO.CaminhoApp & "fotos\"
                End If
                ' The logo name is l followed by the ID and .jpg, so ID 7 gives ...fotos\l7.jpg.
                ' Save_Logo builds the same name, and the two must stay in step.
                xCRIA = xCRIA & "l" & Data.ID & ".jpg"

                ' In database mode the same path string serves as the key for RetornaImagemBD.
                If xSalvarNoDB Then
                    Data.Logo = RetornaImagemBD(minhaSESSAO, xCRIA)
                Else
                    Data.Logo = AbrirImagem(xCRIA)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Validates and normalises the structure in place, returning the first problem found. The
    ''' trimmed name must be non-empty, then each text field must pass AntiSQLIn in order, then the
    ''' country is checked, and last the session user must be non-zero. For example, an empty name
    ''' with user ID 0 returns NomeVazio, because the user check comes last.
    ''' </summary>
    Private Function Checa_Dados(ByRef DadosEmpresa As stuEMPRESA, ByRef xDB As IDBConnection) As ResultadoGravacaoEmpresa

        If Not String.IsNullOrEmpty(DadosEmpresa.Nome) Then DadosEmpresa.Nome = DadosEmpresa.Nome.Trim()

        If String.IsNullOrEmpty(DadosEmpresa.Nome) Then Return ResultadoGravacaoEmpresa.NomeVazio
        If xDB.AntiSQLIn(DadosEmpresa.Nome) Then Return ResultadoGravacaoEmpresa.NomeCaracsInvalidos

        If xDB.AntiSQLIn(DadosEmpresa.Inscricao) Then Return ResultadoGravacaoEmpresa.InscricaoCaracsInvalidos

        If xDB.AntiSQLIn(DadosEmpresa.CNPJ) Then Return ResultadoGravacaoEmpresa.CNPJCaracsInvalidos

        If xDB.AntiSQLIn(DadosEmpresa.Endereco) Then Return ResultadoGravacaoEmpresa.EnderecoCaracsInvalidos
        If xDB.AntiSQLIn(DadosEmpresa.Bairro) Then Return ResultadoGravacaoEmpresa.BairroCaracsInvalidos
        If xDB.AntiSQLIn(DadosEmpresa.Cidade) Then Return ResultadoGravacaoEmpresa.CidadeCaracsInvalidos
        If xDB.AntiSQLIn(DadosEmpresa.CEP) Then Return ResultadoGravacaoEmpresa.CepCaracsInvalidos
        If xDB.AntiSQLIn(DadosEmpresa.UF) Then Return ResultadoGravacaoEmpresa.UFCaracsInvalidos
        If xDB.AntiSQLIn(DadosEmpresa.Telefone) Then Return ResultadoGravacaoEmpresa.TelefoneCaracsInvalidos
        If xDB.AntiSQLIn(DadosEmpresa.Fax) Then Return ResultadoGravacaoEmpresa.FaxCaracsInvalidos
        If xDB.AntiSQLIn(DadosEmpresa.Obs) Then Return ResultadoGravacaoEmpresa.OBSCaracsInvalidos
        If xDB.AntiSQLIn(DadosEmpresa.Responsavel) Then Return ResultadoGravacaoEmpresa.ResponsavelCaracsInvalidos

        If Not String.IsNullOrEmpty(DadosEmpresa.Pais) Then DadosEmpresa.Pais = DadosEmpresa.Pais.Trim()

        ' An empty or all-space country is either rejected or replaced by RetornaPais. The result,
        ' default included, still goes through AntiSQLIn.
        If String.IsNullOrEmpty(DadosEmpresa.Pais) Then
            If ObrigaCadastroPais Then
                Return ResultadoGravacaoEmpresa.PaisVazio
            Else
                DadosEmpresa.Pais = RetornaPais()
            End If

        End If
        If xDB.AntiSQLIn(DadosEmpresa.Pais) Then Return ResultadoGravacaoEmpresa.PaisCaracsInvalidos


        If minhaSESSAO.DadosUsuario.ID = 0 Then Return ResultadoGravacaoEmpresa.UsuarioNaoEncontrado

        Return ResultadoGravacaoEmpresa.OK


    End Function

    ''' <summary>
    ''' Writes or clears the logo for company xID under the same path LoadData reads. In file mode
    ''' any existing file is deleted first, then the image is saved as JPEG if one was given, so
    ''' Nothing just removes the file. The path, and possibly the folder, is built before the
    ''' NaoCarregaLogos exit.
    ''' </summary>
    Private Sub Save_Logo(ByVal xID As Integer, ByVal xPHOTO As Image)
        Dim xCRIA As String
        Dim xSalvarNoBD As Boolean

        If minhaSESSAO.LerConfig("SalvarImagensNoBancoDeDados") = "True" Then xSalvarNoBD = True

        xCRIA = minhaSESSAO.LerConfig("PastaFotos")
        If xCRIA = "" Then
            CriaDiretorioFotos(minhaSESSAO)
            xCRIA = minhaSESSAO.CaminhoApp & "fotos\"
            ' The folder is created here only for file storage; database storage uses the path
            ' only as a key.
            If Not xSalvarNoBD AndAlso Not Directory.Exists(minhaSESSAO.CaminhoApp & "fotos") Then
                Directory.CreateDirectory(minhaSESSAO.CaminhoApp & "fotos")
            End If
        End If
        xCRIA = xCRIA & "l" & xID & ".jpg"

        If xN_CARREGA_FOTO Then Exit Sub
        ' Errors while storing are caught and not passed on, so the company row written by the
        ' caller stands even if the logo is not saved.
        Try
            System.GC.Collect()

            If xSalvarNoBD Then
                IncluirImagemBD(minhaSESSAO, xCRIA, xPHOTO, Nothing)
            Else
                If File.Exists(xCRIA) Then File.Delete(xCRIA)
                If Not IsNothing(xPHOTO) Then xPHOTO.Save(xCRIA, Imaging.ImageFormat.Jpeg)
            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
