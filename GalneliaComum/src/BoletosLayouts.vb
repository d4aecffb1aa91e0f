' Manages boleto layouts kept in the boletos_layouts table: rows that share one nome form one
' layout, and each row holds a field kind (comando), a value, an order and a section. Every method
' builds its own database object from the session kept in minhaSESSAO, so calls share no
' connection state and can come in any order. Inserts and updates pass through ChecaDados before
' writing. CampoEnumToString and RetornaCampoPorNome convert between enum values and translated
' labels, which ImportarArquivoLayout uses to read layout text files. ExemploLayout turns one
' section into coloured placeholder text for a preview.
Imports System.IO
Imports System.Collections.Generic
Imports System.Drawing
Imports Galnelia.DBA
Public Class BoletosLayouts

#Region "Declares"

	''' <summary>
	''' Session passed to the constructor. Every method uses it to create database objects,
	''' translate labels and write logs, and several methods read its user ID to refuse work.
	''' </summary>
	Private minhaSESSAO As Sessao

	''' <summary>
	''' Kind of a layout row. It is stored in column comando as its Integer value, so adding or
	''' moving a member anywhere but the end would change the meaning of rows already saved. For
	''' example, PessoaNome is stored as 21.
	''' </summary>
	Public Enum TCampoLayout As Integer
		GeralContador
		GeralEspacos
		GeralTextoFixo
		ContaCorrenteAgencia
		ContaCorrenteAgenciaDigito
		ContaCorrenteNumeroConta
		ContaCorrenteNumeroContaDigito
		EmpresaNomeEmpresaPrincipal
		BancoNumeroBanco
		BancoNomeBanco
		GeralDataHora
		ContaCorrenteCodigoCedente
		ContaCorrenteCodigoCedenteDigito
		ContaCorrenteNumeroConvenio
		ContaReceberNumero
		ContaCorrenteVariacaoCarteira
		ContaCorrenteCarteira
		ContaReceberVencimentoTitulo
		ContaReceberValorInteiro
		ContaReceberValorDecimal
		PessoaCPF
		PessoaNome
		PessoaEndereco
		PessoaBairro
		PessoaCEP
		PessoaCidade
		PessoaUF
		ContaCorrenteInstrucoesBoleto
		GeralQuebraLinha
	End Enum

	''' <summary>
	''' Data type that RetornaTipoCampo reports for each TCampoLayout.
	''' </summary>
	Public Enum TDadosCampo As Byte
		Texto
		Numero
		Data
	End Enum

	''' <summary>
	''' Section of a layout, stored in column secao as its Byte value (Cabecalho 0, Detalhe 1,
	''' Rodape 2). Import files write it as the leading digit of each line.
	''' </summary>
	Public Enum TSecaoLayout As Byte
		Cabecalho
		Detalhe
		Rodape
	End Enum

	''' <summary>
	''' Result of both ExcluirLayout overloads. Ok means a row was deleted and logged.
	''' </summary>
	Public Enum ResultadoExclusaoLayout As Integer
		Ok = 0
		RegistrosEmContasCorrentes = 1
		RegistroNaoEncontrado = 2
		UsuarioNaoEncontrado = 3
	End Enum

	''' <summary>
	''' Result of ChecaDados, which IncluirLayout and AlterarLayout return unchanged when validation
	''' fails.
	''' </summary>
	Public Enum ResultadoGravacaoLayout As Integer
		Ok = 0
		NomeVazio = 1
		NomeCaracteresInvalidos = 2
		ValorVazio = 3
		ValorCaracteresInvalidos = 4
		OrdemJaExiste = 5
		RegistroNaoEncontrado = 6
		UsuarioNaoEncontrado = 7
	End Enum

	''' <summary>
	''' One row of a layout. Nome groups rows into a layout and Ordem places the row inside it.
	''' TextosEmMaiusculo is stored on every row, and AlteraTextosMaiusculo sets it for all rows of
	''' a name at once.
	''' </summary>
	Public Structure stuLAYOUT
		Dim Nome As String
		Dim Campo As TCampoLayout
		Dim Valor As String
		Dim Ordem As Integer
		Dim Secao As TSecaoLayout
		Dim TextosEmMaiusculo As Boolean
	End Structure

#End Region

#Region "Construtor"

	Public Sub New(ByVal DLLSessao As Sessao)
		' Armazena o objeto SESSAO (Imutável) 
		minhaSESSAO = DLLSessao

	End Sub

#End Region

#Region "Funções públicas"

#Region "Incluir, Alterar e Excluir"

	''' <summary>
	''' Validates through ChecaDados, which trims Nome and Valor in Dados, then refuses a second row
	''' with the same nome and ordem before inserting. When validation fails, the result already
	''' assigned to the function name is returned and nothing is written.
	''' </summary>
	Public Function IncluirLayout(ByVal Dados As stuLAYOUT) As ResultadoGravacaoLayout
		' Cria o objeto que acessa o banco de dados
		Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

		' Checa a consistência dos dados
		IncluirLayout = ChecaDados(Dados, xDB)

		If IncluirLayout = ResultadoGravacaoLayout.Ok Then
			' Testa se o código já existe
			If xDB.TemRegistros("select id from boletos_layouts where nome = '" + If(Dados.Nome, "").Replace("'", "''") + "' and ordem = " + Dados.Ordem.ToString, 0) Then
				Return ResultadoGravacaoLayout.OrdemJaExiste
			End If

			' Insere o registro
			xDB.Inicia_Insert("boletos_layouts")
			xDB.Insere_Campo("nome", Dados.Nome, TiposCampos.Texto)
			' The enum is written as its integer, so PessoaNome is saved as 21 and LoadData casts
			' it back.
			xDB.Insere_Campo("comando", CInt(Dados.Campo), TiposCampos.Inteiro)
			xDB.Insere_Campo("valor", Dados.Valor, TiposCampos.Texto)
			xDB.Insere_Campo("ordem", Dados.Ordem, TiposCampos.Inteiro)
			xDB.Insere_Campo("secao", CByte(Dados.Secao), TiposCampos.Inteiro)
			xDB.Insere_Campo("textos_maiusculo", Dados.TextosEmMaiusculo, TiposCampos.Logico)
			' Atualiza runs the prepared insert. The log that follows reads the new id through
			' RetornaUltimoID.
			xDB.Atualiza()

			' Log de inclusão
			GeraLog(minhaSESSAO, 159, "ID: " + xDB.RetornaUltimoID("boletos_layouts", "").ToString)

		End If

	End Function

	''' <summary>
	''' Runs the same validation as IncluirLayout, then overwrites all six columns of the row with
	''' id xID. Unlike IncluirLayout, it runs no duplicate query on nome and ordem.
	''' </summary>
	Public Function AlterarLayout(ByVal xID As Integer, ByVal Dados As stuLAYOUT) As ResultadoGravacaoLayout
		' Cria o objeto que acessa o banco de dados
		Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

		' Checa a consistência dos dados
		AlterarLayout = ChecaDados(Dados, xDB)

		If AlterarLayout = ResultadoGravacaoLayout.Ok Then
			' Altera o registro
			xDB.Inicia_Update("boletos_layouts")
			xDB.Insere_Campo("nome", Dados.Nome, TiposCampos.Texto)
			xDB.Insere_Campo("comando", CInt(Dados.Campo), TiposCampos.Inteiro)
			xDB.Insere_Campo("valor", Dados.Valor, TiposCampos.Texto)
			xDB.Insere_Campo("ordem", Dados.Ordem, TiposCampos.Inteiro)
			xDB.Insere_Campo("secao", CByte(Dados.Secao), TiposCampos.Inteiro)
			xDB.Insere_Campo("textos_maiusculo", Dados.TextosEmMaiusculo, TiposCampos.Logico)
			xDB.Insere_Where("id", xID, TiposCampos.Inteiro, "=")

			' Atualiza returns the affected row count. A count of 0 means no row had that id, so
			' RegistroNaoEncontrado is returned and no log is written.
			If xDB.Atualiza = 0 Then
				' Retorna que o registro não foi encontrado
				Return ResultadoGravacaoLayout.RegistroNaoEncontrado
			Else
				' Log de alteração
				GeraLog(minhaSESSAO, 160, "ID: " + xID.ToString)
			End If
		End If

	End Function

	''' <summary>
	''' Deletes a single row by id. Only the session user is checked here. The contas_correntes
	''' reference test is done only by the overload that takes a name.
	''' </summary>
	Public Function ExcluirLayout(ByVal xID As Integer) As ResultadoExclusaoLayout
		ExcluirLayout = ResultadoExclusaoLayout.Ok

		Dim xDB As IDBConnection

		' A user ID of 0 stops the delete before any database object is created.
		If minhaSESSAO.DadosUsuario.ID = 0 Then
			ExcluirLayout = ResultadoExclusaoLayout.UsuarioNaoEncontrado
		End If

		If ExcluirLayout = ResultadoExclusaoLayout.Ok Then
			xDB = Cria_Database(minhaSESSAO)
			xDB.Inicia_Delete("boletos_layouts")
			xDB.Insere_Where("id", xID, TiposCampos.Inteiro, "=")
			If xDB.Atualiza = 0 Then
				Return ResultadoExclusaoLayout.RegistroNaoEncontrado
			Else
				' Log de exclusão
				GeraLog(minhaSESSAO, 161, "ID: " + xID.ToString)
			End If
		End If
	End Function

	''' <summary>
	''' Deletes every row of the named layout. Both checks run one after the other, so the later one
	''' decides the result. For example, with user ID 0 and a layout that a contas_correntes row
	''' references, the result is RegistrosEmContasCorrentes.
	''' </summary>
	Public Function ExcluirLayout(ByVal Nome As String) As ResultadoExclusaoLayout
		' Cria o objeto que acessa o banco de dados
		Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

		ExcluirLayout = ResultadoExclusaoLayout.Ok

		If minhaSESSAO.DadosUsuario.ID = 0 Then
			ExcluirLayout = ResultadoExclusaoLayout.UsuarioNaoEncontrado
		End If

		If xDB.TemRegistros("select id from contas_correntes where layout_boleto = '" + If(Nome, "").Replace("'", "''") + "'", 0) Then
			ExcluirLayout = ResultadoExclusaoLayout.RegistrosEmContasCorrentes
		End If

		If ExcluirLayout = ResultadoExclusaoLayout.Ok Then
			' Exclui o registro
			xDB.Inicia_Delete("boletos_layouts")
			xDB.Insere_Where("nome", Nome, TiposCampos.Texto, "=")
			' 0 affected rows means no layout with that name exists.
			If xDB.Atualiza = 0 Then
				Return ResultadoExclusaoLayout.RegistroNaoEncontrado
			Else
				' Log de exclusão
				GeraLog(minhaSESSAO, 161, "Nome: " + Nome)
			End If
		End If

	End Function

	''' <summary>
	''' Sets the uppercase flag on every row of the layout. It makes no user check and returns
	''' nothing, and a name with no rows changes nothing.
	''' </summary>
	Public Sub AlteraTextosMaiusculo(ByVal NomeLayout As String, ByVal TextosMaiusculo As Boolean)
		' Cria o objeto que acessa o banco de dados
		Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

		xDB.Inicia_Update("boletos_layouts")
		xDB.Insere_Campo("textos_maiusculo", TextosMaiusculo, TiposCampos.Logico)
		xDB.Insere_Where("nome", NomeLayout, TiposCampos.Texto, "=")
		xDB.Atualiza()
	End Sub

	''' <summary>
	''' Renames a layout. It first points contas_correntes.layout_boleto at the new name, then
	''' renames the layout rows. It checks nothing about NovoNome; TestaNomeLayout runs the blank,
	''' character and duplicate tests for a name.
	''' </summary>
	Public Sub AlteraNome(ByVal NomeAntigo As String, ByVal NovoNome As String)
		' Cria o objeto que acessa o banco de dados
		Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

		' Conta correntes
		xDB.Inicia_Update("contas_correntes")
		xDB.Insere_Campo("layout_boleto", NovoNome, TiposCampos.Texto)
		xDB.Insere_Where("layout_boleto", NomeAntigo, TiposCampos.Texto, "=")
		xDB.Atualiza()

		' Layout
		xDB.Inicia_Update("boletos_layouts")
		xDB.Insere_Campo("nome", NovoNome, TiposCampos.Texto)
		xDB.Insere_Where("nome", NomeAntigo, TiposCampos.Texto, "=")
		xDB.Atualiza()
	End Sub

	''' <summary>
	''' Reads the row with id xID into Dados through LoadData. Returns False and leaves Dados
	''' untouched when no row matches.
	''' </summary>
	Public Function LocalizarLayout(ByVal xID As Integer, ByRef Dados As stuLAYOUT) As Boolean
		' Cria o acesso ao banco de dados
		Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

		LocalizarLayout = False

		Using dt As DataTable = xDB.RetornaTabela("select * from boletos_layouts where id = " + xID.ToString, 0)
			If dt.Rows.Count > 0 Then
				' Retorna os dados
				LoadData(dt.Rows(0), Dados)
				LocalizarLayout = True
			End If
		End Using
	End Function

#End Region

#Region "Funções de consulta"

	''' <summary>
	''' Returns the next ordem for a layout: the highest existing ordem plus one, or 1 for a name
	''' with no rows. For example, existing ordens 1, 2 and 5 give 6.
	''' </summary>
	Public Function NovaOrdem(ByVal Nome As String) As Integer
		' Cria o acesso ao banco de dados
		Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

		NovaOrdem = 1

		' Descending order puts the highest ordem in the first row, so only row 0 is read.
		Using dt As DataTable = xDB.RetornaTabela("select ordem from boletos_layouts where nome = '" + If(Nome, "").Replace("'", "''") + "' order by ordem desc", 0)
			If dt.Rows.Count > 0 Then
				NovaOrdem = CInt(dt.Rows(0)("ordem")) + 1
			End If
		End Using
	End Function

#End Region

#Region "Funções auxiliares"

	''' <summary>
	''' Returns the translated label of a field kind in the form "group - field".
	''' RetornaCampoPorNome matches import lines against these texts, so editing a label changes
	''' which lines it recognises. A value outside the enum returns an empty string.
	''' </summary>
	Public Function CampoEnumToString(ByVal Campo As TCampoLayout) As String
		CampoEnumToString = ""

		Select Case Campo
			Case TCampoLayout.GeralContador
				Return minhaSESSAO.TraduzPalavra("Geral - Contador", False, False)
			Case TCampoLayout.GeralEspacos
				Return minhaSESSAO.TraduzPalavra("Geral - Espaços", False, False)
			Case TCampoLayout.GeralTextoFixo
				Return minhaSESSAO.TraduzPalavra("Geral - Texto Fixo", False, False)
			Case TCampoLayout.ContaCorrenteAgencia
				Return minhaSESSAO.TraduzPalavra("Conta Corrente - Agência", False, False)
			Case TCampoLayout.ContaCorrenteAgenciaDigito
				Return minhaSESSAO.TraduzPalavra("Conta Corrente - Agência Dígito", False, False)
			Case TCampoLayout.ContaCorrenteNumeroConta
				Return minhaSESSAO.TraduzPalavra("Conta Corrente - Número Conta", False, False)
			Case TCampoLayout.ContaCorrenteNumeroContaDigito
				Return minhaSESSAO.TraduzPalavra("Conta Corrente - Número Conta Dígito", False, False)
			Case TCampoLayout.EmpresaNomeEmpresaPrincipal
				Return minhaSESSAO.TraduzPalavra("Empresa - Nome da Empresa Principal", False, False)
			Case TCampoLayout.BancoNumeroBanco
				Return minhaSESSAO.TraduzPalavra("Banco - Número do Banco", False, False)
			Case TCampoLayout.BancoNomeBanco
				Return minhaSESSAO.TraduzPalavra("Banco - Nome do Banco", False, False)
			Case TCampoLayout.GeralDataHora
				Return minhaSESSAO.TraduzPalavra("Geral - Data e Hora", False, False)
			Case TCampoLayout.ContaCorrenteCodigoCedente
				Return minhaSESSAO.TraduzPalavra("Conta Corrente - Código do Cedente", False, False)
			Case TCampoLayout.ContaCorrenteCodigoCedenteDigito
				Return minhaSESSAO.TraduzPalavra("Conta Corrente - Código do Cedente Dígito", False, False)
			Case TCampoLayout.ContaCorrenteNumeroConvenio
				Return minhaSESSAO.TraduzPalavra("Conta Corrente - Número do Convênio", False, False)
			Case TCampoLayout.ContaReceberNumero
				Return minhaSESSAO.TraduzPalavra("Conta a Receber - Número", False, False)
			Case TCampoLayout.ContaCorrenteVariacaoCarteira
				Return minhaSESSAO.TraduzPalavra("Conta Corrente - Variação da Carteira", False, False)
			Case TCampoLayout.ContaCorrenteCarteira
				Return minhaSESSAO.TraduzPalavra("Conta Corrente - Carteira", False, False)
			Case TCampoLayout.ContaReceberVencimentoTitulo
				Return minhaSESSAO.TraduzPalavra("Conta a Receber - Vencimento Título", False, False)
			Case TCampoLayout.ContaReceberValorInteiro
				Return minhaSESSAO.TraduzPalavra("Conta a Receber - Valor Inteiro", False, False)
			Case TCampoLayout.ContaReceberValorDecimal
				Return minhaSESSAO.TraduzPalavra("Conta a Receber - Valor Decimal", False, False)
			Case TCampoLayout.PessoaCPF
				Return minhaSESSAO.TraduzPalavra("Pessoa - CPF", False, False)
			Case TCampoLayout.PessoaNome
				Return minhaSESSAO.TraduzPalavra("Pessoa - Nome", False, False)
			Case TCampoLayout.PessoaEndereco
				Return minhaSESSAO.TraduzPalavra("Pessoa - Endereço", False, False)
			Case TCampoLayout.PessoaBairro
				Return minhaSESSAO.TraduzPalavra("Pessoa - Bairro", False, False)
			Case TCampoLayout.PessoaCEP
				Return minhaSESSAO.TraduzPalavra("Pessoa - CEP", False, False)
			Case TCampoLayout.PessoaCidade
				Return minhaSESSAO.TraduzPalavra("Pessoa - Cidade", False, False)
			Case TCampoLayout.PessoaUF
				Return minhaSESSAO.TraduzPalavra("Pessoa - UF", False, False)
			Case TCampoLayout.ContaCorrenteInstrucoesBoleto
				Return minhaSESSAO.TraduzPalavra("Conta Corrente - Instruções Boleto", False, False)
			Case TCampoLayout.GeralQuebraLinha
				Return minhaSESSAO.TraduzPalavra("Geral - Quebra de Linha", False, False)
		End Select
	End Function

	''' <summary>
	''' Appends one text and one colour per row of the chosen section, in ordem order. Cores(i) is
	''' the colour of Textos(i), and entries already in the lists are kept. Rows whose valor is
	''' null, or whose comando is not handled below, add nothing to either list.
	''' </summary>
	Public Sub ExemploLayout(ByVal NomeLayout As String, ByVal Secao As TSecaoLayout, ByRef Textos As List(Of String), ByRef Cores As List(Of Color))
		' Cria o objeto que acessa o banco de dados
		Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

		Using dt As DataTable = xDB.RetornaTabela("select comando, valor from boletos_layouts where nome = '" + If(NomeLayout, "").Replace("'", "''") + "' and secao = " + CByte(Secao).ToString + " order by ordem", 0)
			For Each dr As DataRow In dt.Rows
				If Not dr("valor") Is DBNull.Value Then
					Dim Valor As String = dr("valor").ToString
					Dim Qtd As Integer

					' Placeholders are sized in one of two ways. Some kinds repeat a letter once
					' per character of Valor, so "0000" for ContaCorrenteAgencia gives "aaaa".
					' Others read Valor as a count, so "40" for PessoaNome gives 40 n's. Fixed
					' text, date-time and due-date rows show Valor as it is.
					Select Case CInt(dr("comando"))
						Case TCampoLayout.GeralContador
							Textos.Add(StrDup(Valor.Length, "c"c))
							Cores.Add(Color.Green)
						Case TCampoLayout.GeralEspacos
							Qtd = 0
							' Text that is not a number, such as "abc", leaves Qtd at 0 and adds
							' an empty string, which keeps both lists aligned. A negative count
							' such as "-1" makes StrDup throw.
							Integer.TryParse(Valor, Qtd)
							Textos.Add(StrDup(Qtd, " "c))
							Cores.Add(Color.Black)
						Case TCampoLayout.GeralTextoFixo
							Textos.Add(Valor)
							Cores.Add(Color.Black)
						Case TCampoLayout.ContaCorrenteAgencia
							Textos.Add(StrDup(Valor.Length, "a"c))
							Cores.Add(Color.Blue)
						Case TCampoLayout.ContaCorrenteAgenciaDigito
							Qtd = 0
							Integer.TryParse(Valor, Qtd)
							Textos.Add(StrDup(Qtd, "a"c))
							Cores.Add(Color.Red)
						Case TCampoLayout.ContaCorrenteNumeroConta
							Textos.Add(StrDup(Valor.Length, "c"c))
							Cores.Add(Color.Blue)
						Case TCampoLayout.ContaCorrenteNumeroContaDigito
							Qtd = 0
							Integer.TryParse(Valor, Qtd)
							Textos.Add(StrDup(Qtd, "c"c))
							Cores.Add(Color.Red)
						Case TCampoLayout.EmpresaNomeEmpresaPrincipal
							Qtd = 0
							Integer.TryParse(Valor, Qtd)
							Textos.Add(StrDup(Qtd, "e"c))
							Cores.Add(Color.Blue)
						Case TCampoLayout.BancoNumeroBanco
							Textos.Add(StrDup(Valor.Length, "b"c))
							Cores.Add(Color.Red)
						Case TCampoLayout.BancoNomeBanco
							Qtd = 0
							Integer.TryParse(Valor, Qtd)
							Textos.Add(StrDup(Qtd, "b"c))
							Cores.Add(Color.Blue)
						Case TCampoLayout.GeralDataHora
							Textos.Add(Valor)
							Cores.Add(Color.Green)
						Case TCampoLayout.ContaCorrenteCodigoCedente
							Textos.Add(StrDup(Valor.Length, "c"c))
							Cores.Add(Color.Orange)
						Case TCampoLayout.ContaCorrenteCodigoCedenteDigito
							Qtd = 0
							Integer.TryParse(Valor, Qtd)
							Textos.Add(StrDup(Qtd, "c"c))
							Cores.Add(Color.Brown)
						Case TCampoLayout.ContaCorrenteNumeroConvenio
							Textos.Add(StrDup(Valor.Length, "n"c))
							Cores.Add(Color.Blue)
						Case TCampoLayout.ContaReceberNumero
							Textos.Add(StrDup(Valor.Length, "n"c))
							Cores.Add(Color.Green)
						Case TCampoLayout.ContaCorrenteVariacaoCarteira
							Textos.Add(StrDup(Valor.Length, "v"c))
							Cores.Add(Color.Blue)
						Case TCampoLayout.ContaCorrenteCarteira
							Textos.Add(StrDup(Valor.Length, "c"c))
							Cores.Add(Color.Purple)
						Case TCampoLayout.ContaReceberVencimentoTitulo
							Textos.Add(Valor)
							Cores.Add(Color.Red)
						Case TCampoLayout.ContaReceberValorInteiro
							Textos.Add(StrDup(Valor.Length, "i"c))
							Cores.Add(Color.Blue)
						Case TCampoLayout.ContaReceberValorDecimal
							Textos.Add(StrDup(Valor.Length, "d"c))
							Cores.Add(Color.Red)
						Case TCampoLayout.PessoaCPF
							Textos.Add(StrDup(Valor.Length, "c"c))
							Cores.Add(Color.Black)
						Case TCampoLayout.PessoaNome
							Qtd = 0
							Integer.TryParse(Valor, Qtd)
							Textos.Add(StrDup(Qtd, "n"c))
							Cores.Add(Color.Black)
						Case TCampoLayout.PessoaEndereco
							Qtd = 0
							Integer.TryParse(Valor, Qtd)
							Textos.Add(StrDup(Qtd, "e"c))
							Cores.Add(Color.Green)
						Case TCampoLayout.PessoaBairro
							Qtd = 0
							Integer.TryParse(Valor, Qtd)
							Textos.Add(StrDup(Qtd, "b"c))
							Cores.Add(Color.Green)
						Case TCampoLayout.PessoaCEP
							Textos.Add(StrDup(Valor.Length, "c"c))
							Cores.Add(Color.BlueViolet)
						Case TCampoLayout.PessoaCidade
							Qtd = 0
							Integer.TryParse(Valor, Qtd)
							Textos.Add(StrDup(Qtd, "c"c))
							Cores.Add(Color.DarkBlue)
						Case TCampoLayout.PessoaUF
							Qtd = 0
							Integer.TryParse(Valor, Qtd)
							Textos.Add(StrDup(Qtd, "u"c))
							Cores.Add(Color.Blue)
						Case TCampoLayout.ContaCorrenteInstrucoesBoleto
							Qtd = 0
							Integer.TryParse(Valor, Qtd)
							Textos.Add(StrDup(Qtd, "i"c))
							Cores.Add(Color.Green)
						Case TCampoLayout.GeralQuebraLinha
							Qtd = 0
							Integer.TryParse(Valor, Qtd)
							Textos.Add(StrDup(Qtd, vbNewLine))
							Cores.Add(Color.Black)
					End Select
				End If
			Next
		End Using
	End Sub

	''' <summary>
	''' Returns an empty string when Nome is acceptable, otherwise a translated message for the
	''' first failed check. The checks run in order: blank, invalid characters, unchanged name, then
	''' already used. Nome must not be Nothing, because Trim is called on it before any null test.
	''' </summary>
	Public Function TestaNomeLayout(ByVal NomeAntigo As String, ByVal Nome As String) As String
		Dim xSQL As New Consultas(minhaSESSAO)

		If Nome.Trim.Length = 0 Then
			Return minhaSESSAO.TraduzPalavra("Preencha o campo", False, False) & " '" & minhaSESSAO.TraduzPalavra("Nome", False, False) & "' " & minhaSESSAO.TraduzPalavra("corretamente", False, False)
		End If

		If xSQL.TestaAntiSQLInjection(Nome) Then
			Return minhaSESSAO.TraduzPalavra("O campo", False, False) & " '" & minhaSESSAO.TraduzPalavra("Nome", False, False) & "' " & minhaSESSAO.TraduzPalavra("possui caracteres inválidos", False, False)
		End If

		' When the name is unchanged, no query runs, so a layout renamed to its own name is not
		' reported as a duplicate. The comparison is case-sensitive, so "Abc" against "abc" still
		' goes to the query. Pass an empty NomeAntigo for a new layout.
		If Not String.IsNullOrEmpty(NomeAntigo) AndAlso NomeAntigo = Nome Then
			Return String.Empty
		End If

		If xSQL.TemRegistros("select id from boletos_layouts where nome = '" + If(Nome, "").Replace("'", "''") + "'", 0) Then
			Return minhaSESSAO.TraduzPalavra("Já existe um", False, False) & " '" & minhaSESSAO.TraduzPalavra("Layout", False, False) & "' " & minhaSESSAO.TraduzPalavra("cadastrado com este nome", False, False)
		End If

		Return String.Empty

	End Function

	''' <summary>
	''' Fixed mapping from field kind to data type. A value outside the enum falls through the
	''' Select and returns the default, Texto.
	''' </summary>
	Public Function RetornaTipoCampo(ByVal Campo As TCampoLayout) As TDadosCampo
		Select Case Campo
			Case TCampoLayout.GeralContador
				Return TDadosCampo.Numero
			Case TCampoLayout.GeralEspacos
				Return TDadosCampo.Texto
			Case TCampoLayout.GeralTextoFixo
				Return TDadosCampo.Texto
			Case TCampoLayout.ContaCorrenteAgencia
				Return TDadosCampo.Numero
			Case TCampoLayout.ContaCorrenteAgenciaDigito
				Return TDadosCampo.Texto
			Case TCampoLayout.ContaCorrenteNumeroConta
				Return TDadosCampo.Numero
			Case TCampoLayout.ContaCorrenteNumeroContaDigito
				Return TDadosCampo.Texto
			Case TCampoLayout.EmpresaNomeEmpresaPrincipal
				Return TDadosCampo.Texto
			Case TCampoLayout.BancoNumeroBanco
				Return TDadosCampo.Numero
			Case TCampoLayout.BancoNomeBanco
				Return TDadosCampo.Texto
			Case TCampoLayout.GeralDataHora
				Return TDadosCampo.Data
			Case TCampoLayout.ContaCorrenteCodigoCedente
				Return TDadosCampo.Numero
			Case TCampoLayout.ContaCorrenteCodigoCedenteDigito
				Return TDadosCampo.Texto
			Case TCampoLayout.ContaCorrenteNumeroConvenio
				Return TDadosCampo.Numero
			Case TCampoLayout.ContaReceberNumero
				Return TDadosCampo.Numero
			Case TCampoLayout.ContaCorrenteVariacaoCarteira
				Return TDadosCampo.Numero
			Case TCampoLayout.ContaCorrenteCarteira
				Return TDadosCampo.Numero
			Case TCampoLayout.ContaReceberVencimentoTitulo
				Return TDadosCampo.Data
			Case TCampoLayout.ContaReceberValorInteiro
				Return TDadosCampo.Numero
			Case TCampoLayout.ContaReceberValorDecimal
				Return TDadosCampo.Numero
			Case TCampoLayout.PessoaCPF
				Return TDadosCampo.Numero
			Case TCampoLayout.PessoaNome
				Return TDadosCampo.Texto
			Case TCampoLayout.PessoaEndereco
				Return TDadosCampo.Texto
			Case TCampoLayout.PessoaBairro
				Return TDadosCampo.Texto
			Case TCampoLayout.PessoaCEP
				Return TDadosCampo.Numero
			Case TCampoLayout.PessoaCidade
				Return TDadosCampo.Texto
			Case TCampoLayout.PessoaUF
				Return TDadosCampo.Texto
			Case TCampoLayout.ContaCorrenteInstrucoesBoleto
				Return TDadosCampo.Texto
			Case TCampoLayout.GeralQuebraLinha
				Return TDadosCampo.Texto
		End Select
	End Function

	''' <summary>
	''' Reads a text file whose first line is the layout name and second line the uppercase flag.
	''' Every later non-empty line is a section digit followed by "label=value", so "1Pessoa -
	''' Nome=40" becomes a Detalhe row for PessoaNome with value "40". On any failure the error is
	''' logged and False is returned. Nome is already set by then if the first line was read. The
	''' stored rows are replaced only after every line was read, so a line that fails leaves them.
	''' </summary>
	Public Function ImportarArquivoLayout(ByVal CaminhoArquivo As String, ByRef Nome As String, ByRef TextosMaiusculo As Boolean) As Boolean
		Try
			Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

			Dim Linha As String
			Dim Partes() As String
			' Numbers rows from 1 in file order. Blank lines are skipped without using up a
			' number, so the ordens have no gaps.
			Dim Ordem As Integer = 1
			Dim xINS As IDBConnection
			Dim Insercoes As New List(Of IDBConnection)

			Using arq As New StreamReader(CaminhoArquivo)
				' Lê o nome do layout
				Nome = arq.ReadLine
				' Text that CBool cannot convert throws, and the Catch returns False before
				' anything is deleted.
				TextosMaiusculo = CBool(arq.ReadLine)

				While Not arq.EndOfStream
					' Lê a linha do arquivo
					Linha = arq.ReadLine

					If Not String.IsNullOrEmpty(Linha) Then
						' Inicia a inserção. It is only prepared here and runs once the whole file
						' was read.
						xINS = Cria_Database(minhaSESSAO)
						xINS.Inicia_Insert("boletos_layouts")
						xINS.Insere_Campo("nome", Nome, TiposCampos.Texto)
						xINS.Insere_Campo("textos_maiusculo", TextosMaiusculo, TiposCampos.Logico)
						' The first character must be a digit. A letter makes CByte throw, which
						' is caught. A digit such as 7 is stored without any range check against
						' TSecaoLayout.
						xINS.Insere_Campo("secao", CByte(Linha.Substring(0, 1)), TiposCampos.Inteiro)
						xINS.Insere_Campo("ordem", Ordem, TiposCampos.Inteiro)

						' Separa as duas partes da linha
						Linha = Linha.Substring(1)
						' Only the text between the first and second "=" becomes the value, so
						' "2Geral - Texto Fixo=a=b" stores "a". A line with no "=" makes Partes(1)
						' throw before anything is deleted.
						Partes = Linha.Split("="c)

						' The label is translated and then matched. An unknown label is stored as
						' GeralTextoFixo instead of failing the import.
						xINS.Insere_Campo("comando", CInt(RetornaCampoPorNome(minhaSESSAO.TraduzPalavra(Partes(0), False, False))), TiposCampos.Inteiro)
						xINS.Insere_Campo("valor", Partes(1), TiposCampos.Texto)
						Insercoes.Add(xINS)

						Ordem += 1
					End If
				End While

				' Exclui todos os registros antigos referentes a este layout. This runs only after
				' every line was read, so a line that fails leaves the stored layout as it was.
				xDB.Inicia_Delete("boletos_layouts")
				xDB.Insere_Where("nome", Nome, TiposCampos.Texto, "=")
				' Deletes by the name read from the file, so an import replaces the whole layout
				' of that name rather than merging into it.
				xDB.Atualiza()

				' Runs the prepared inserts in file order. If one of them throws here, the delete
				' above and any earlier inserts have already run.
				For Each xINS In Insercoes
					xINS.Atualiza()
				Next

				arq.Close()
			End Using

			' Reached only after the delete and every insert have run.
			Return True

		Catch ex As Exception
			GravaErro(minhaSESSAO, ex)

		End Try

		Return False
	End Function

#End Region

#End Region

#Region "Funções auxiliares"

	''' <summary>
	''' Copies one database row into Dados. A null valor becomes an empty string; the other columns
	''' are converted directly, so a null in any of them throws.
	''' </summary>
	Private Sub LoadData(ByVal dr As DataRow, ByRef Dados As stuLAYOUT)
		Dados.Nome = dr("nome").ToString
		Dados.Campo = CType(CInt(dr("comando")), TCampoLayout)
		If dr("valor") Is DBNull.Value Then
			Dados.Valor = String.Empty
		Else
			Dados.Valor = dr("valor").ToString
		End If
		Dados.Ordem = CInt(dr("ordem"))
		Dados.Secao = CType(CByte(dr("secao")), TSecaoLayout)
		Dados.TextosEmMaiusculo = CBool(dr("textos_maiusculo"))
	End Sub

	''' <summary>
	''' Runs the checks in a fixed order and returns the first failure. Nome and Valor are trimmed
	''' inside the caller's structure, so the trimmed text is what gets saved. For example, a Valor
	''' of "   " becomes "" and returns ValorVazio, even for kinds that read Valor as a count.
	''' </summary>
	Private Function ChecaDados(ByRef Dados As stuLAYOUT, ByVal xDB As IDBConnection) As ResultadoGravacaoLayout
		If minhaSESSAO.DadosUsuario.ID = 0 Then
			Return ResultadoGravacaoLayout.UsuarioNaoEncontrado
		End If

		If Not String.IsNullOrEmpty(Dados.Nome) Then Dados.Nome = Dados.Nome.Trim
		If Not String.IsNullOrEmpty(Dados.Valor) Then Dados.Valor = Dados.Valor.Trim

		If String.IsNullOrEmpty(Dados.Nome) Then
			Return ResultadoGravacaoLayout.NomeVazio
		End If

		If xDB.AntiSQLIn(Dados.Nome) Then
			Return ResultadoGravacaoLayout.NomeCaracteresInvalidos
		End If

		If String.IsNullOrEmpty(Dados.Valor) Then
			Return ResultadoGravacaoLayout.ValorVazio
		End If

		If xDB.AntiSQLIn(Dados.Valor) Then
			Return ResultadoGravacaoLayout.ValorCaracteresInvalidos
		End If

		Return ResultadoGravacaoLayout.Ok
	End Function

	''' <summary>
	''' Compares NomeCampo with the translated label of each kind in enum order, ignoring case, and
	''' the first match wins. For example, "pessoa - nome" matches the PessoaNome label when the
	''' translation leaves it unchanged.
	''' </summary>
	Private Function RetornaCampoPorNome(ByVal NomeCampo As String) As TCampoLayout
		If NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.GeralContador).ToUpper Then
			Return TCampoLayout.GeralContador
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.GeralEspacos).ToUpper Then
			Return TCampoLayout.GeralEspacos
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.GeralTextoFixo).ToUpper Then
			Return TCampoLayout.GeralTextoFixo
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.ContaCorrenteAgencia).ToUpper Then
			Return TCampoLayout.ContaCorrenteAgencia
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.ContaCorrenteAgenciaDigito).ToUpper Then
			Return TCampoLayout.ContaCorrenteAgenciaDigito
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.ContaCorrenteNumeroConta).ToUpper Then
			Return TCampoLayout.ContaCorrenteNumeroConta
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.ContaCorrenteNumeroContaDigito).ToUpper Then
			Return TCampoLayout.ContaCorrenteNumeroContaDigito
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.EmpresaNomeEmpresaPrincipal).ToUpper Then
			Return TCampoLayout.EmpresaNomeEmpresaPrincipal
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.BancoNumeroBanco).ToUpper Then
			Return TCampoLayout.BancoNumeroBanco
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.BancoNomeBanco).ToUpper Then
			Return TCampoLayout.BancoNomeBanco
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.GeralDataHora).ToUpper Then
			Return TCampoLayout.GeralDataHora
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.ContaCorrenteCodigoCedente).ToUpper Then
			Return TCampoLayout.ContaCorrenteCodigoCedente
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.ContaCorrenteCodigoCedenteDigito).ToUpper Then
			Return TCampoLayout.ContaCorrenteCodigoCedenteDigito
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.ContaCorrenteNumeroConvenio).ToUpper Then
			Return TCampoLayout.ContaCorrenteNumeroConvenio
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.ContaReceberNumero).ToUpper Then
			Return TCampoLayout.ContaReceberNumero
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.ContaCorrenteVariacaoCarteira).ToUpper Then
			Return TCampoLayout.ContaCorrenteVariacaoCarteira
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.ContaCorrenteCarteira).ToUpper Then
			Return TCampoLayout.ContaCorrenteCarteira
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.ContaReceberVencimentoTitulo).ToUpper Then
			Return TCampoLayout.ContaReceberVencimentoTitulo
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.ContaReceberValorInteiro).ToUpper Then
			Return TCampoLayout.ContaReceberValorInteiro
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.ContaReceberValorDecimal).ToUpper Then
			Return TCampoLayout.ContaReceberValorDecimal
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.PessoaCPF).ToUpper Then
			Return TCampoLayout.PessoaCPF
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.PessoaNome).ToUpper Then
			Return TCampoLayout.PessoaNome
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.PessoaEndereco).ToUpper Then
			Return TCampoLayout.PessoaEndereco
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.PessoaBairro).ToUpper Then
			Return TCampoLayout.PessoaBairro
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.PessoaCEP).ToUpper Then
			Return TCampoLayout.PessoaCEP
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.PessoaCidade).ToUpper Then
			Return TCampoLayout.PessoaCidade
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.PessoaUF).ToUpper Then
			Return TCampoLayout.PessoaUF
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.ContaCorrenteInstrucoesBoleto).ToUpper Then
			Return TCampoLayout.ContaCorrenteInstrucoesBoleto
		ElseIf NomeCampo.ToUpper = CampoEnumToString(TCampoLayout.GeralQuebraLinha).ToUpper Then
			Return TCampoLayout.GeralQuebraLinha
		Else
			' With no match, the row becomes fixed text, so a mistyped label in an import file is
			' still imported rather than rejected.
			Return TCampoLayout.GeralTextoFixo
		End If
	End Function

#End Region


End Class
