' Holds the application-wide session and the shared helpers of a WinForms program: startup and
' shutdown, error logging, form opening, and lookups in combos, tables and grids. Inicia_APP must
' run before anything else, because it creates DLLSessao and fills it in order: system type from
' the command line, language file, database connection from conexao_db.ini, registration check,
' then the title. Nearly every other routine reads DLLSessao for translations, paths or the
' database type. Finaliza_APP logs out and releases it.
Imports System.IO
Imports Galnelia.Comum

Module modPRINCIPAL

    ''' <summary>
    ''' Created by Inicia_APP and set to Nothing by Finaliza_APP; helpers that touch it need it to
    ''' exist.
    ''' </summary>
    Public DLLSessao As Galnelia.Comum.Sessao

    ''' <summary>
    ''' Inicia_APP replaces this with the configured "tipo" title when that title differs from the
    ''' short name.
    ''' </summary>
    Public NomePrograma As String = "Galnelia Academia.Net"
    Public Const NomeCurtoPrograma As String = "Academia.Net"

    Public Sub Finaliza_APP()

        ' An ID of 0 is treated as no logged-in user, so logout runs only after a login.
        If DLLSessao.DadosUsuario.ID <> 0 Then
            DLLSessao.FazerLogout()
        End If

        DLLSessao = Nothing
        GC.Collect()

        Application.Exit()

    End Sub

    Public Sub Inicia_APP()

        DLLSessao = New Galnelia.Comum.Sessao()
        DLLSessao.TipoSistema = TiposSistema.SistemaPrincipal

        Dim argumento As String
        ' Any argument beginning with "-con", in any case (e.g. "-CONSUMO"), switches to the
        ' consumption module; without one, the main system type stays.
        For Each argumento In My.Application.CommandLineArgs
            If argumento.ToLower.StartsWith("-con") Then
                DLLSessao.TipoSistema = TiposSistema.ModuloConsumo
            End If
        Next

        DLLSessao.CaminhoApp = My.Application.Info.DirectoryPath & "\"

        DLLSessao.LerArquivoIdioma()

        If DLLSessao.TipoSistema <> Comum.TiposSistema.ModuloConsultasAcademiaNet Then

            ' The splash is shown and kept painted for about 1.5 seconds (three 500 ms sleeps,
            ' each preceded by DoEvents so the form can render).
            frmSPLASH.Show()

            For pausa As Integer = 1 To 3
                Application.DoEvents()
                Threading.Thread.Sleep(500)
            Next
        End If

        If DLLSessao.TipoSistema = TiposSistema.SistemaPrincipal Then
            DLLSessao.NomeSistema = "Sistema Principal"
        ElseIf DLLSessao.TipoSistema = TiposSistema.ModuloConsumo Then
            DLLSessao.NomeSistema = "Módulo Consumo"
        End If

        ' Without the connection file, startup cannot continue: the splash closes, the
        ' configurator is launched and End stops the process at once.
        If Not File.Exists(DLLSessao.CaminhoApp & "conexao_db.ini") Then
            frmSPLASH.DoClose()

            MsgBox("A conexão com o banco de dados ainda não foi configurada. O sistema irá abrir o configurador de banco de dados agora.", MsgBoxStyle.Critical)

            Process.Start(DLLSessao.CaminhoApp & "ConfiguradorBancoDeDados.exe")

            End
        End If

        Dim classeConexao As New Galnelia.Comum.ConexaoBancoDeDados(DLLSessao)
        Dim dadosConexao = classeConexao.CarregaArquivo(DLLSessao.CaminhoApp & "conexao_db.ini")

        DLLSessao.TipoBancoDeDados = dadosConexao.TipoBancoDados
        DLLSessao.ConexaoBancoDeDados = classeConexao.RetornaStringConexao(dadosConexao)

        ' A UNC path (starting with "\\") marks execution over the network, which the next check
        ' refuses when the database is SQL Server CE.
        If DLLSessao.CaminhoApp.StartsWith("\\") Then
            DLLSessao.ExecutandoViaRede = True
        End If

        If DLLSessao.ExecutandoViaRede And DLLSessao.TipoBancoDeDados = Galnelia.Comum.TiposBancoDeDados.SQLServerCE Then
            MsgBox(DLLSessao.TraduzPalavra("Não é possível executar o sistema através de um computador remoto utilizando SQL Server Compact Edition", False), MsgBoxStyle.Exclamation)
            End
        End If

        If File.Exists(DLLSessao.CaminhoApp & "Stimulsoft.Localization.xml") Then
            Stimulsoft.Report.StiConfig.LoadLocalization(DLLSessao.CaminhoApp & "Stimulsoft.Localization.xml")
        End If

        DLLSessao.TestaRegistroSistema()

        DLLSessao.TituloAplicacao = DLLSessao.LerConfig("tipo")

        ' An empty title, or one equal to the short name ignoring case, keeps the default; any
        ' other value also becomes the program name.
        If DLLSessao.TituloAplicacao.ToUpper = NomeCurtoPrograma.ToUpper Or String.IsNullOrEmpty(DLLSessao.TituloAplicacao) Then
            DLLSessao.TituloAplicacao = NomeCurtoPrograma
        Else
            NomePrograma = DLLSessao.TituloAplicacao
        End If

        DLLSessao.IniciaEspeciais()

    End Sub

    ''' <summary>
    ''' Appends a dashed separator, timestamp, message, inner exception (or a blank line), source
    ''' and stack trace to Log-Erros.txt in the startup folder.
    ''' </summary>
    Public Sub GravaErro(ByVal e As Exception)

        Dim Erro As New System.Text.StringBuilder

        Erro.AppendLine(StrDup(30, "-"))
        Erro.AppendLine(Now.ToString)

        Erro.AppendLine(e.Message)

        If IsNothing(e.InnerException) Then
            Erro.AppendLine("")
        Else
            Erro.AppendLine(e.InnerException.ToString)
        End If

        Erro.AppendLine(e.Source)
        Erro.AppendLine(e.StackTrace)

        ' Up to 10 attempts, 500 ms apart, so a log file locked for a moment does not lose the
        ' entry; if every attempt fails, the entry is dropped without notice.
        For tentativa As Integer = 1 To 10

            Try
                Dim escrever As New System.IO.StreamWriter(Application.StartupPath & "\Log-Erros.txt", True)
                escrever.WriteLine(Erro)
                escrever.Close()
                escrever.Dispose()
            Catch ex As Exception
                Threading.Thread.Sleep(500)
                Continue For
            End Try

            Exit For
        Next

    End Sub

    Public Sub Abre_Form(ByVal xFORM As Form)

        ' Only the main system opens forms as MDI children of frmPRINCIPAL; other system types
        ' show them as separate windows.
        If DLLSessao.TipoSistema = TiposSistema.SistemaPrincipal Then
            xFORM.MdiParent = frmPRINCIPAL
        End If

        xFORM.Show()

    End Sub

    ''' <summary>
    ''' Builds a translated, multi-line warning that lists the SQL keywords and characters the user
    ''' should look for in the input.
    ''' </summary>
    Public Function MsgCaracteresInvalidos() As String

        Dim texto As New System.Text.StringBuilder

        texto.AppendLine(DLLSessao.TraduzPalavra("Verifique a existência destas palavras/letras: ", False))
        texto.AppendLine("FROM, ")
        texto.AppendLine("SELECT, ")
        texto.AppendLine("INSERT, ")
        texto.AppendLine("DELETE, ")
        texto.AppendLine("DROP, ")
        texto.AppendLine("; (" & DLLSessao.TraduzPalavra("ponto-vírgula", False) & "), ")
        texto.AppendLine("' (" & DLLSessao.TraduzPalavra("aspas simples", False) & "), ")
        texto.AppendLine("* (" & DLLSessao.TraduzPalavra("asterisco", False) & "), ")
        texto.AppendLine("-- (" & DLLSessao.TraduzPalavra("hífens", False) & ")")

        Return texto.ToString
    End Function

    Public Function Procura_Item_Combo(ByRef xCOMBO As Galnelia.ControlsNet.secCOMBOBOX, ByVal xTEXTO As String) As Boolean

        ' Clears the selection first, so a failed search leaves nothing selected. Each item is
        ' cast to DataRowView, and the first column of its row is compared exactly.
        xCOMBO.SelectedIndex = -1

        Dim linha As DataRowView

        For i As Integer = 0 To xCOMBO.Items.Count - 1
            linha = xCOMBO.Items(i)

            If linha.Row.Item(0).ToString = xTEXTO Then
                xCOMBO.SelectedIndex = i
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Opens the search form modally and returns whatever PESSOA_ID the form holds after it closes;
    ''' the three options are passed through unchanged.
    ''' </summary>
    Public Function AbrePessoasProcura(Optional ByVal SemVisitantes As Boolean = False, Optional ByVal SomenteVisitantes As Boolean = False, Optional ByVal ClassificacaoID As Integer = 0) As Integer

        Dim form As New frmPESSOA_BUSCA

        form.SemVisitantes = SemVisitantes
        form.SomenteVisitante = SomenteVisitantes
        form.ClassificacaoID = ClassificacaoID

        form.ShowDialog()

        Return form.PESSOA_ID
    End Function

    ''' <summary>
    ''' Returns the index of the first row whose column matches the value after both are trimmed (so
    ''' " 12 " matches "12"). DBNull cells are skipped, and -1 means no match.
    ''' </summary>
    Public Function Procura_Item_Datatable(ByRef xDT As DataTable, ByVal xCOLUNA As String, ByVal xVALOR As String) As Integer

        Dim identificador As Integer = -1

        For i As Integer = 0 To xDT.Rows.Count - 1

            If Not IsDBNull(xDT.Rows(i).Item(xCOLUNA)) AndAlso CStr(xDT.Rows(i).Item(xCOLUNA)).Trim = xVALOR.Trim Then
                identificador = i
                Exit For
            End If

        Next

        Return identificador

    End Function

    ''' <summary>
    ''' Compares the cell's string form with the value's string form exactly, with no trimming, and
    ''' returns the first matching row index or -1.
    ''' </summary>
    Public Function Procura_Item_Datagrid(ByRef xGRID As DataGridView, ByVal xCOLUNA As String, ByVal xVALOR As Object) As Integer

        For i As Integer = 0 To xGRID.Rows.Count - 1

            If xGRID.Rows(i).Cells(xCOLUNA).Value.ToString = xVALOR.ToString Then
                Return i
            End If

        Next

        Return -1

    End Function

    Public Sub CentralizaObjeto(ByVal controle As Control, ByVal pai As Control)

        Dim altura As Integer = pai.Height

        ' When the parent's direct base type is Form, 34 pixels are removed from its height.
        ' Example: a 600-high form and a 100-high control give 566 \ 2 - 50 = 233 for Y.
        If pai.GetType.BaseType Is GetType(Form) Then altura -= 34

        Try
            With controle
                ' Any exception while setting the location is swallowed, and the control stays
                ' where it was.
                .Location = New Point((pai.Width \ 2) - (.Width \ 2), (altura \ 2) - (.Height \ 2))
            End With
        Catch ex As Exception
        End Try

    End Sub

    Public Function Testa_Senha(ByVal tipo As Usuarios.TipoSenha) As Boolean
        Dim Senha As New frmSENHA_USUARIO

        ' If InformarTipoSenha returns False, no prompt is shown and the check counts as passed.
        If Senha.InformarTipoSenha(tipo) Then
            Senha.ShowDialog()
            Testa_Senha = Senha.LoginSucceeded
        Else
            Testa_Senha = True
        End If

        Senha.Dispose()
        Senha = Nothing
    End Function

    Public Function VerificaFormAberto(ByVal form As String) As Boolean
        For Each formAberto As Form In Application.OpenForms
            If formAberto.Name = form Then Return True
        Next

        Return False
    End Function

    Public Sub TestaFecharSplash()

        ' Closes only the first open form named frmSPLASH, through its own DoClose.
        For i As Integer = 0 To Application.OpenForms.Count - 1

            If Application.OpenForms(i).Name = "frmSPLASH" Then
                CType(Application.OpenForms(i), frmSPLASH).DoClose()
                Exit For
            End If

        Next

    End Sub

    Public Sub ExecutarPrograma(ByVal programa As String, Optional ByVal parametro As String = "")

        ' A bare file name, with no backslash, is resolved against the application folder.
        If programa.IndexOf("\") = -1 Then
            programa = DLLSessao.CaminhoApp & programa
        End If

        If Not System.IO.File.Exists(programa) Then
            MsgBox("Arquivo não encontrado" & vbNewLine & programa, MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' When a parameter is given, the path is quoted so that spaces in it survive, and the
        ' parameter is appended after a space.
        If parametro <> "" Then programa = """" & programa & """ " & parametro

        Shell(programa, AppWinStyle.NormalFocus)

    End Sub

    Public Function CharsPermitidos(ByVal key As Char) As Boolean
        ' Digits and control keys such as Backspace return True; any other key falls through to
        ' the default False.
        If Char.IsDigit(key) Or Char.IsControl(key) Then Return True
    End Function

    Public Sub AddColunaCheckBox(ByRef grid As DataGridView, ByVal nome_coluna As String)

        ' Applies only to SQL Server, Firebird Server and Oracle. It adds a checkbox column bound
        ' to the same data property, copies header text, width, display order and header
        ' alignment, then hides the original column.
        If DLLSessao.TipoBancoDeDados = Comum.TiposBancoDeDados.SQLServer Or DLLSessao.TipoBancoDeDados = Comum.TiposBancoDeDados.FirebirdServer Or DLLSessao.TipoBancoDeDados = Comum.TiposBancoDeDados.NativeOracle10 Then

            Dim coluna As New DataGridViewCheckBoxColumn With _
            {
            .DataPropertyName = nome_coluna
            }

            With coluna
                .HeaderText = grid.Columns(nome_coluna).HeaderText
                .Width = grid.Columns(nome_coluna).Width
                .DisplayIndex = grid.Columns(nome_coluna).DisplayIndex
                .HeaderCell.Style.Alignment = grid.Columns(nome_coluna).HeaderCell.Style.Alignment
            End With

            grid.Columns.Add(coluna)

            grid.Columns(nome_coluna).Visible = False

        End If

    End Sub

    Public Sub MsgTestaSistemaRegistrado()
        If Not DLLSessao.EhSistemaRegistrado Then
            MsgBox(DLLSessao.TraduzPalavra("Esse sistema ainda não está registrado!", False) & vbNewLine & DLLSessao.TraduzPalavra("Registre o programa para continuar o uso.", False), MsgBoxStyle.Information)
        End If
    End Sub

    Public Sub ProcessaClickPropaganda(ByVal id_e_link As String)
        ' Expects "id;link", as in "7;<link>": it opens the link, then records a click for the
        ' numeric id.
        Dim dadosId As String() = id_e_link.Split(New Char() {";"c})
        System.Diagnostics.Process.Start(dadosId(1))

        Dim servicos As New ServicosOnline(DLLSessao)
        servicos.SalvaClickPropaganda(CInt(dadosId(0)))

    End Sub

    Public Function EhPersonalizado() As Boolean
        ' True when a configured title replaced the short name, that is, the installation is
        ' customised.
        Return Not (DLLSessao.TituloAplicacao = NomeCurtoPrograma)
    End Function

End Module
