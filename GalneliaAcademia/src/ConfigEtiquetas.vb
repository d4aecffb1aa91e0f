' Keeps label sheet layouts in the database and turns them into printable Stimulsoft reports. A
' layout row in etiquetas holds the paper, margins, label size, grid counts and orientation, and
' rows in etiquetas_itens place fields inside one label. Public methods open their own connection
' through the session, so the instance's only shared state is that session. Item styling is packed
' into a pipe-delimited config string by RetornaConfig and unpacked by PreencheConfig, so both
' must keep the same field order. For printing, MontaTabelaImpressao builds the data rows and
' MontaRelatorioEtiqueta lays out the data band, binding that table under the name "datatable"
' that every field expression refers to.
Imports System.Text
Imports Galnelia.Comum
Imports Galnelia.DBA
Imports Stimulsoft.Report.Components
Imports Stimulsoft.Report.Components.Table
Imports Stimulsoft.Report.Export
Imports Stimulsoft.Report.BarCodes
Imports Stimulsoft.Report.Dictionary
Imports Stimulsoft.Base.Drawing
Imports Stimulsoft.Report

Public Class ConfigEtiquetas

#Region "Declarações"

  ''' <summary>
  ''' Session passed to every connection, log entry and translation call; its DadosUsuario.ID is the
  ''' user check used before writes and deletes.
  ''' </summary>
  Dim minhaSESSAO As Galnelia.Comum.Sessao

  ''' <summary>
  ''' Stored as a byte in tipo_folha. Only Personalizado makes LoadData, ChecaDados and
  ''' MontaRelatorioEtiqueta use FolhaAltura and FolhaLargura.
  ''' </summary>
  Enum TFolha As Byte
    Carta = 0
    A4 = 1
    Personalizado = 2
  End Enum

  ''' <summary>
  ''' The numeric values are what tipo_campo stores, so renumbering a member would change the
  ''' meaning of layouts already saved.
  ''' </summary>
  Enum TCampoEtiqueta As Byte
    LogoEmpresaPrincipal = 0
    Foto = 1
    NIdentificador = 2
    Nome = 3
    Empresa = 4
    RG = 5
    CPF = 6
    Obs = 7
    TextoFixo = 8
    ImagemFixa = 9
    CodigoDeBarras = 10
    Endereco = 11
    Bairro = 12
    Cidade = 13
    UF = 14
    CEP = 15
  End Enum

  ''' <summary>
  ''' One row of the etiquetas table, filled by LoadData and written by IncluirEtiqueta and
  ''' AlterarEtiqueta.
  ''' </summary>
  Structure stuETIQUETA
    Public ID As Integer
    Public Nome As String
    Public TipoFolha As TFolha
    Public FolhaAltura As Double
    Public FolhaLargura As Double
    Public MargemSuperior As Double
    Public MargemEsquerda As Double
    Public EtiquetaAltura As Double
    Public EtiquetaLargura As Double
    ''' <summary>
    ''' Byte counts allow 0 to 255; ChecaDados rejects 0. Only EtiquetasHorizontais is used when
    ''' printing, as the column count.
    ''' </summary>
    Public EtiquetasHorizontais As Byte
    Public EtiquetasVerticais As Byte
    Public Paisagem As Boolean
  End Structure

  ''' <summary>
  ''' One field placed inside a label, relative to the label's top-left corner. Which members matter
  ''' depends on TipoCampo: font and colour for text fields, Texto only for TextoFixo, Imagem only
  ''' for ImagemFixa, and QuantidadeDigitos only for CodigoDeBarras.
  ''' </summary>
  Structure stuETIQUETA_ITEM
    Public EtiquetaID As Integer
    Public TipoCampo As TCampoEtiqueta
    Public Topo As Double
    Public Esquerda As Double
    Public Altura As Double
    Public Largura As Double

    'Configuração dos campos
    Public CorFonte As Color
    Public Fonte As Font

    'Campos de Texto 
    Public Texto As String

    'Campos de Imagem
    Public Imagem As Image

    'Código de Barras
    Public QuantidadeDigitos As Byte
  End Structure

#End Region

#Region "Construtor"

  ''' <summary>
  ''' Keeps the caller's session; nothing is read from the database until a method is called.
  ''' </summary>
  Public Sub New(SessaoAtual As Sessao)
    minhaSESSAO = SessaoAtual
  End Sub

#End Region

#Region "Funcoes Publicas"

  ''' <summary>
  ''' Result of IncluirEtiqueta and AlterarEtiqueta. Most values come from ChecaDados, which reports
  ''' only the first failed rule.
  ''' </summary>
  Enum ResultadoGravacaoEtiqueta
    OK
    NomeVazio
    NomeJaExiste
    NomeCaracsInvalidos
    FolhaAlturaMenorSeis
    FolhaLarguraMenorIgualZero
    MargemSuperiorMenorZero
    MargemEsquerdaMenorZero
    AlturaMenorIgualZero
    LarguraMenorIgualZero
    NumeroEtiquetasVerticalMenorIgualZero
    NumeroEtiquetasHorizontalMenorIgualZero
    RegistroNaoEncontrado
    UsuarioNaoEncontrado
  End Enum
  ''' <summary>
  ''' Validates, rejects a duplicate name, inserts the row and logs the new id. Returns OK only
  ''' because the OK value from ChecaDados stays in the function's result variable until the end.
  ''' </summary>
  Public Function IncluirEtiqueta(Dados As stuETIQUETA) As ResultadoGravacaoEtiqueta
    Dim xDB As IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

    'Verifica dados
    IncluirEtiqueta = ChecaDados(Dados, xDB)
    If IncluirEtiqueta <> ResultadoGravacaoEtiqueta.OK Then
      Exit Function
    End If

    'Verifica se nome já existe
    Dim SQL As String = "select id from etiquetas where ucase(nome) = '" + Dados.Nome.ToUpper + "'"
    If xDB.TemRegistros(SQL, 0) Then
      Return ResultadoGravacaoEtiqueta.NomeJaExiste
    End If

    xDB.Inicia_Insert("etiquetas")
    xDB.Insere_Campo("nome", Dados.Nome, TiposCampos.Texto)
    xDB.Insere_Campo("tipo_folha", CByte(Dados.TipoFolha), TiposCampos.Inteiro)
    ' Sheet dimensions are written only when both are positive, otherwise both become NULL.
    ' LoadData reads them back only for Personalizado, and ChecaDados requires positive values for
    ' that type.
    If Dados.FolhaAltura > 0 And Dados.FolhaLargura > 0 Then
      xDB.Insere_Campo("folha_altura", Dados.FolhaAltura, TiposCampos.Cifrao)
      xDB.Insere_Campo("folha_largura", Dados.FolhaLargura, TiposCampos.Cifrao)
    Else
      xDB.Insere_Campo("folha_altura", DBNull.Value, TiposCampos.Cifrao)
      xDB.Insere_Campo("folha_largura", DBNull.Value, TiposCampos.Cifrao)
    End If
    xDB.Insere_Campo("margem_superior", Dados.MargemSuperior, TiposCampos.Cifrao)
    xDB.Insere_Campo("margem_esquerda", Dados.MargemEsquerda, TiposCampos.Cifrao)
    xDB.Insere_Campo("etiqueta_altura", Dados.EtiquetaAltura, TiposCampos.Cifrao)
    xDB.Insere_Campo("etiqueta_largura", Dados.EtiquetaLargura, TiposCampos.Cifrao)
    xDB.Insere_Campo("etiquetas_horizontais", Dados.EtiquetasHorizontais, TiposCampos.Inteiro)
    xDB.Insere_Campo("etiquetas_verticais", Dados.EtiquetasVerticais, TiposCampos.Inteiro)
    xDB.Insere_Campo("paisagem", Dados.Paisagem, TiposCampos.Logico)
    xDB.Atualiza()

    ' RetornaUltimoID is called right after the insert, so the logged id is the row just created.
    Comum.modPUBLICO.GeraLog(minhaSESSAO, TiposLog.EtiquetasInclusao, "ID: " + xDB.RetornaUltimoID("etiquetas", "").ToString)
  End Function

  ''' <summary>
  ''' Same validation and field set as IncluirEtiqueta, but the duplicate-name check excludes this
  ''' id, so saving a layout under its own name passes.
  ''' </summary>
  Public Function AlterarEtiqueta(xID As Integer, Dados As stuETIQUETA) As ResultadoGravacaoEtiqueta
    Dim xDB As IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

    'Verifica dados
    AlterarEtiqueta = ChecaDados(Dados, xDB)
    If AlterarEtiqueta <> ResultadoGravacaoEtiqueta.OK Then
      Exit Function
    End If

    'Verifica se nome já existe
    Dim SQL As String = "select id from etiquetas where ucase(nome) = '" + Dados.Nome.ToUpper + "' and id <> " + xID.ToString
    If xDB.TemRegistros(SQL, 0) Then
      Return ResultadoGravacaoEtiqueta.NomeJaExiste
    End If

    xDB.Inicia_Update("etiquetas")
    xDB.Insere_Campo("nome", Dados.Nome, TiposCampos.Texto)
    xDB.Insere_Campo("tipo_folha", CByte(Dados.TipoFolha), TiposCampos.Inteiro)
    If Dados.FolhaAltura > 0 And Dados.FolhaLargura > 0 Then
      xDB.Insere_Campo("folha_altura", Dados.FolhaAltura, TiposCampos.Cifrao)
      xDB.Insere_Campo("folha_largura", Dados.FolhaLargura, TiposCampos.Cifrao)
    Else
      xDB.Insere_Campo("folha_altura", DBNull.Value, TiposCampos.Cifrao)
      xDB.Insere_Campo("folha_largura", DBNull.Value, TiposCampos.Cifrao)
    End If
    xDB.Insere_Campo("margem_superior", Dados.MargemSuperior, TiposCampos.Cifrao)
    xDB.Insere_Campo("margem_esquerda", Dados.MargemEsquerda, TiposCampos.Cifrao)
    xDB.Insere_Campo("etiqueta_altura", Dados.EtiquetaAltura, TiposCampos.Cifrao)
    xDB.Insere_Campo("etiqueta_largura", Dados.EtiquetaLargura, TiposCampos.Cifrao)
    xDB.Insere_Campo("etiquetas_horizontais", Dados.EtiquetasHorizontais, TiposCampos.Inteiro)
    xDB.Insere_Campo("etiquetas_verticais", Dados.EtiquetasVerticais, TiposCampos.Inteiro)
    xDB.Insere_Campo("paisagem", Dados.Paisagem, TiposCampos.Logico)
    xDB.Insere_Where("id", xID, TiposCampos.Inteiro, "=")
    ' A zero from Atualiza means no row had this id, and nothing is logged then.
    If xDB.Atualiza() = 0 Then
      Return ResultadoGravacaoEtiqueta.RegistroNaoEncontrado
    End If

    Comum.modPUBLICO.GeraLog(minhaSESSAO, TiposLog.EtiquetasAlteracao, "ID: " + xID.ToString)
  End Function

  Enum ResultadoExclusaoEtiqueta
    OK
    RegistroNaoEncontrado
    UsuarioNaoEncontrado
  End Enum
  ''' <summary>
  ''' Checks the user before opening a connection. Items are deleted before the header, so a
  ''' layout's items are removed even when the header delete then reports RegistroNaoEncontrado.
  ''' </summary>
  Public Function ExcluirEtiqueta(xID As Integer) As ResultadoExclusaoEtiqueta
    If minhaSESSAO.DadosUsuario.ID = 0 Then
      Return ResultadoExclusaoEtiqueta.UsuarioNaoEncontrado
    End If

    Dim xDB As IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

    'Exclui na tabela etiquetas_itens
    xDB.Inicia_Delete("etiquetas_itens")
    xDB.Insere_Where("etiqueta_id", xID, TiposCampos.Inteiro, "=")
    xDB.Atualiza()

    'Exclui registro
    xDB.Inicia_Delete("etiquetas")
    xDB.Insere_Where("id", xID, TiposCampos.Inteiro, "=")
    If xDB.Atualiza() = 0 Then
      Return ResultadoExclusaoEtiqueta.RegistroNaoEncontrado
    End If

    Comum.modPUBLICO.GeraLog(minhaSESSAO, TiposLog.EtiquetasExclusao, "ID: " + xID.ToString)
    Return ResultadoExclusaoEtiqueta.OK
  End Function
  ''' <summary>
  ''' Fills Dados from the first matching row and returns True; when no row exists it returns False
  ''' and leaves Dados as the caller passed it.
  ''' </summary>
  Public Function LocalizarEtiqueta(xID As Integer, ByRef Dados As stuETIQUETA) As Boolean
    Dim xDB As IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

    Dim SQL As String = "select * from etiquetas where id = " + xID.ToString

    Using dt As DataTable = xDB.RetornaTabela(SQL, 0)
      If dt.Rows.Count > 0 Then
        LoadData(dt.Rows(0), Dados)
        Return True
      End If
    End Using
    Return False
  End Function

  ''' <summary>
  ''' Looks up a layout id by exact name, as the database compares it. Nothing is treated as an
  ''' empty name and single quotes are doubled for the literal. Returns 0 when there is no match.
  ''' </summary>
  Public Function RetornaID(Nome As String) As Integer
    Dim xDB As IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

    RetornaID = 0
    Dim SQL As String = "select id from etiquetas where nome = '" + If(Nome, "").Replace("'", "''") + "'"
    Using dt As DataTable = xDB.RetornaTabela(SQL, 0)
      If dt.Rows.Count > 0 Then
        Return CInt(dt.Rows(0)("id"))
      End If
    End Using
  End Function

  ''' <summary>
  ''' The etiqueta_id written comes from DadosItem.EtiquetaID, so the caller must set it in the
  ''' structure.
  ''' </summary>
  Public Sub IncluirItemEtiqueta(EtiquetaID As Integer, DadosItem As stuETIQUETA_ITEM)
    Dim xDB As IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

    xDB.Inicia_Insert("etiquetas_itens")
    xDB.Insere_Campo("etiqueta_id", DadosItem.EtiquetaID, TiposCampos.Inteiro)
    xDB.Insere_Campo("tipo_campo", CByte(DadosItem.TipoCampo), TiposCampos.Inteiro)
    xDB.Insere_Campo("topo", DadosItem.Topo, TiposCampos.Cifrao)
    xDB.Insere_Campo("esquerda", DadosItem.Esquerda, TiposCampos.Cifrao)
    xDB.Insere_Campo("altura", DadosItem.Altura, TiposCampos.Cifrao)
    xDB.Insere_Campo("largura", DadosItem.Largura, TiposCampos.Cifrao)
    ' RetornaConfig returns Nothing for image fields, so their config column is stored empty.
    xDB.Insere_Campo("config", RetornaConfig(DadosItem), TiposCampos.Texto)
    ' Only a fixed image has its bytes stored, saved in the image's own RawFormat. Imagem must be
    ' set for this type. Photos and logos are filled per person at print time instead.
    If DadosItem.TipoCampo = TCampoEtiqueta.ImagemFixa Then
      Dim Ms As New IO.MemoryStream
      DadosItem.Imagem.Save(Ms, DadosItem.Imagem.RawFormat)
      xDB.Insere_Campo("imagem", Ms.ToArray, TiposCampos.Imagem)
      Ms.Close()
      Ms.Dispose()
    End If

    xDB.Atualiza()
  End Sub

  ''' <summary>
  ''' Deletes every item row of the layout and leaves the etiquetas row untouched, the same step
  ''' ExcluirEtiqueta runs before removing the header.
  ''' </summary>
  Public Sub ApagarItensEtiqueta(EtiquetaID As Integer)
    Dim xDB As IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
    xDB.Inicia_Delete("etiquetas_itens")
    xDB.Insere_Where("etiqueta_id", EtiquetaID, TiposCampos.Inteiro, "=")
    xDB.Atualiza()
  End Sub

  ''' <summary>
  ''' Rebuilds the items in id order, which is the order they were inserted, and that order sets the
  ''' component names in MontaRelatorioEtiqueta.
  ''' </summary>
  Public Function RetornaItensEtiqueta(EtiquetaID As Integer) As stuETIQUETA_ITEM()
    Dim xLista As List(Of stuETIQUETA_ITEM) = New List(Of stuETIQUETA_ITEM)
    Dim xDB As IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)
    Dim SQL As String = "select * from etiquetas_itens where etiqueta_id = " + EtiquetaID.ToString + " order by id"
    Using dt As DataTable = xDB.RetornaTabela(SQL, 0)
      For Each item As DataRow In dt.Rows
        Dim DadosItem As New stuETIQUETA_ITEM
        DadosItem.EtiquetaID = EtiquetaID
        DadosItem.TipoCampo = CType(CByte(item.Item("tipo_campo")), TCampoEtiqueta)
        DadosItem.Topo = CDbl(item.Item("topo"))
        DadosItem.Esquerda = CDbl(item.Item("esquerda"))
        DadosItem.Altura = CDbl(item.Item("altura"))
        DadosItem.Largura = CDbl(item.Item("largura"))
        ' Image fields have no config, so PreencheConfig is skipped and Fonte stays Nothing for
        ' them.
        If (item.Item("config") IsNot DBNull.Value) Then
          PreencheConfig(DadosItem, item.Item("config").ToString())
        End If
        If DadosItem.TipoCampo = TCampoEtiqueta.ImagemFixa Then
          ' The MemoryStream is left open because an Image created with Image.FromStream needs its
          ' stream for as long as the image lives.
          Dim vetorImage As Byte() = CType(item.Item("imagem"), Byte())
          Dim msImage As New IO.MemoryStream(vetorImage)
          DadosItem.Imagem = Image.FromStream(msImage)
        End If
        xLista.Add(DadosItem)
      Next
    End Using
    Return xLista.ToArray()
  End Function

  ''' <summary>
  ''' True for Foto, LogoEmpresaPrincipal and ImagemFixa. CodigoDeBarras is not an image field and
  ''' is handled separately when printing.
  ''' </summary>
  Public Function EhCampoImagem(Tipo As TCampoEtiqueta) As Boolean
    If (Tipo = TCampoEtiqueta.Foto) Or (Tipo = TCampoEtiqueta.LogoEmpresaPrincipal) Or (Tipo = TCampoEtiqueta.ImagemFixa) Then
      Return True
    End If
    Return False
  End Function

  ''' <summary>
  ''' id/descricao pairs for every field type, with translated descriptions. The identifier entry
  ''' uses the name configured in the session, defaulting to "Nº Provisório".
  ''' </summary>
  Public Function RetornaDtTiposCampos() As DataTable
    Dim dt As New DataTable
    dt.Columns.Add("id", GetType(Integer))
    dt.Columns.Add("descricao", GetType(String))
    dt.Rows.Add(CInt(TCampoEtiqueta.LogoEmpresaPrincipal), minhaSESSAO.TraduzPalavra("Logotipo Empresa Principal", False, False))
    dt.Rows.Add(CInt(TCampoEtiqueta.Foto), minhaSESSAO.TraduzPalavra("Foto da Pessoa", False, False))
    dt.Rows.Add(CInt(TCampoEtiqueta.NIdentificador), minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório") + " " + minhaSESSAO.TraduzPalavra("da Pessoa", False, False))
    dt.Rows.Add(CInt(TCampoEtiqueta.Nome), minhaSESSAO.TraduzPalavra("Nome da Pessoa", False, False))
    dt.Rows.Add(CInt(TCampoEtiqueta.Empresa), minhaSESSAO.TraduzPalavra("Empresa da Pessoa", False, False))
    dt.Rows.Add(CInt(TCampoEtiqueta.RG), minhaSESSAO.TraduzPalavra("RG da Pessoa", False, False))
    dt.Rows.Add(CInt(TCampoEtiqueta.CPF), minhaSESSAO.TraduzPalavra("CPF da Pessoa", False, False))
    dt.Rows.Add(CInt(TCampoEtiqueta.Obs), minhaSESSAO.TraduzPalavra("Observação da Pessoa", False, False))
    dt.Rows.Add(CInt(TCampoEtiqueta.TextoFixo), minhaSESSAO.TraduzPalavra("Texto Fixo", False, False))
    dt.Rows.Add(CInt(TCampoEtiqueta.ImagemFixa), minhaSESSAO.TraduzPalavra("Imagem Fixa", False, False))
    dt.Rows.Add(CInt(TCampoEtiqueta.CodigoDeBarras), minhaSESSAO.TraduzPalavra("Código de Barras do Nº da Pessoa", False, False))
    dt.Rows.Add(CInt(TCampoEtiqueta.Endereco), minhaSESSAO.TraduzPalavra("Endereço da Pessoa", False, False))
    dt.Rows.Add(CInt(TCampoEtiqueta.Bairro), minhaSESSAO.TraduzPalavra("Bairro da Pessoa", False, False))
    dt.Rows.Add(CInt(TCampoEtiqueta.Cidade), minhaSESSAO.TraduzPalavra("Cidade da Pessoa", False, False))
    dt.Rows.Add(CInt(TCampoEtiqueta.UF), minhaSESSAO.TraduzPalavra("Estado da Pessoa", False, False))
    dt.Rows.Add(CInt(TCampoEtiqueta.CEP), minhaSESSAO.TraduzPalavra("CEP da Pessoa", False, False))
    Return dt
  End Function


  ''' <summary>
  ''' Translated hint for the chosen field type: image fields mention resizing by the borders, text
  ''' fields right-click for colour and font, the barcode right-click for digit count. Unknown
  ''' values give "".
  ''' </summary>
  Public Function RetornaAjuda(TipoCampo As TCampoEtiqueta) As String
    Select Case TipoCampo
      Case TCampoEtiqueta.LogoEmpresaPrincipal
        Return minhaSESSAO.TraduzPalavra("Insere um campo que irá representar o logotipo da empresa principal", False, False) + ". " + minhaSESSAO.TraduzPalavra("Utilize as bordas para redimensionar a imagem", False, False) + "."
      Case TCampoEtiqueta.Foto
        Return minhaSESSAO.TraduzPalavra("Insere um campo que irá representar a foto da pessoa", False, False) + ". " + minhaSESSAO.TraduzPalavra("Utilize as bordas para redimensionar a imagem", False, False) + "."
      Case TCampoEtiqueta.NIdentificador
        Return minhaSESSAO.TraduzPalavra("Insere um campo que irá representar o", False, False) + " " + minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório") + " " + minhaSESSAO.TraduzPalavra("da pessoa", False, False) + ". " + minhaSESSAO.TraduzPalavra("Utilize o botão direito para alterar cor e fonte", False, False) + "."
      Case TCampoEtiqueta.Nome
        Return minhaSESSAO.TraduzPalavra("Insere um campo que irá representar o nome da pessoa", False, False) + ". " + minhaSESSAO.TraduzPalavra("Utilize o botão direito para alterar cor e fonte", False, False) + "."
      Case TCampoEtiqueta.Empresa
        Return minhaSESSAO.TraduzPalavra("Insere um campo que irá representar a empresa da pessoa", False, False) + ". " + minhaSESSAO.TraduzPalavra("Utilize o botão direito para alterar cor e fonte", False, False) + "."
      Case TCampoEtiqueta.RG
        Return minhaSESSAO.TraduzPalavra("Insere um campo que irá representar o RG da pessoa", False, False) + ". " + minhaSESSAO.TraduzPalavra("Utilize o botão direito para alterar cor e fonte", False, False) + "."
      Case TCampoEtiqueta.CPF
        Return minhaSESSAO.TraduzPalavra("Insere um campo que irá representar o CPF da pessoa", False, False) + ". " + minhaSESSAO.TraduzPalavra("Utilize o botão direito para alterar cor e fonte", False, False) + "."
      Case TCampoEtiqueta.Obs
        Return minhaSESSAO.TraduzPalavra("Insere um campo que irá representar o campo observações da pessoa", False, False) + ". " + minhaSESSAO.TraduzPalavra("Utilize o botão direito para alterar cor e fonte", False, False) + "."
      Case TCampoEtiqueta.TextoFixo
        Return minhaSESSAO.TraduzPalavra("Insere um campo que irá representar um texto fixo", False, False) + ". " + minhaSESSAO.TraduzPalavra("Utilize o botão direito para alterar cor e fonte", False, False) + "."
      Case TCampoEtiqueta.ImagemFixa
        Return minhaSESSAO.TraduzPalavra("Insere um campo que irá representar uma imagem fixa", False, False) + ". " + minhaSESSAO.TraduzPalavra("Utilize as bordas para redimensionar a imagem", False, False) + "."
      Case TCampoEtiqueta.CodigoDeBarras
        Return minhaSESSAO.TraduzPalavra("Insere um campo que irá representar o", False, False) + " " + minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório") + " " + minhaSESSAO.TraduzPalavra("da pessoa em código de barras", False, False) + ". " + minhaSESSAO.TraduzPalavra("Utilize o botão direito para alterar a quantidade de dígitos", False, False) + "."
      Case TCampoEtiqueta.Endereco
        Return minhaSESSAO.TraduzPalavra("Insere um campo que irá representar o endereço da pessoa", False, False) + ". " + minhaSESSAO.TraduzPalavra("Utilize o botão direito para alterar cor e fonte", False, False) + "."
      Case TCampoEtiqueta.Bairro
        Return minhaSESSAO.TraduzPalavra("Insere um campo que irá representar o bairro da pessoa", False, False) + ". " + minhaSESSAO.TraduzPalavra("Utilize o botão direito para alterar cor e fonte", False, False) + "."
      Case TCampoEtiqueta.Cidade
        Return minhaSESSAO.TraduzPalavra("Insere um campo que irá representar a cidade da pessoa", False, False) + ". " + minhaSESSAO.TraduzPalavra("Utilize o botão direito para alterar cor e fonte", False, False) + "."
      Case TCampoEtiqueta.UF
        Return minhaSESSAO.TraduzPalavra("Insere um campo que irá representar o estado da pessoa", False, False) + ". " + minhaSESSAO.TraduzPalavra("Utilize o botão direito para alterar cor e fonte", False, False) + "."
      Case TCampoEtiqueta.CEP
        Return minhaSESSAO.TraduzPalavra("Insere um campo que irá representar o CEP da pessoa", False, False) + ". " + minhaSESSAO.TraduzPalavra("Utilize o botão direito para alterar cor e fonte", False, False) + "."
      Case Else
        Return ""
    End Select
  End Function

  ''' <summary>
  ''' Placeholder caption shown as "&lt; name &gt;". TextoFixo, ImagemFixa and CodigoDeBarras fall
  ''' to Case Else and get "".
  ''' </summary>
  Public Function RetornaDescricaoControle(Tipo As TCampoEtiqueta) As String
    Select Case Tipo
      Case TCampoEtiqueta.LogoEmpresaPrincipal
        Return "< " + minhaSESSAO.TraduzPalavra("Logotipo Empresa", False, False) + " >"
      Case TCampoEtiqueta.Foto
        Return "< " + minhaSESSAO.TraduzPalavra("Foto", False, False) + " >"
      Case TCampoEtiqueta.NIdentificador
        Return "< " + minhaSESSAO.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório") + " >"
      Case TCampoEtiqueta.Nome
        Return "< " + minhaSESSAO.TraduzPalavra("Nome", False, False) + " >"
      Case TCampoEtiqueta.Empresa
        Return "< " + minhaSESSAO.TraduzPalavra("Empresa", False, False) + " >"
      Case TCampoEtiqueta.RG
        Return "< " + minhaSESSAO.TraduzPalavra("RG", False, False) + " >"
      Case TCampoEtiqueta.CPF
        Return "< " + minhaSESSAO.TraduzPalavra("CPF", False, False) + " >"
      Case TCampoEtiqueta.Obs
        Return "< " + minhaSESSAO.TraduzPalavra("OBS", False, False) + " >"
      Case TCampoEtiqueta.Endereco
        Return "< " + minhaSESSAO.TraduzPalavra("Endereço", False, False) + " >"
      Case TCampoEtiqueta.Bairro
        Return "< " + minhaSESSAO.TraduzPalavra("Bairro", False, False) + " >"
      Case TCampoEtiqueta.Cidade
        Return "< " + minhaSESSAO.TraduzPalavra("Cidade", False, False) + " >"
      Case TCampoEtiqueta.UF
        Return "< " + minhaSESSAO.TraduzPalavra("Estado", False, False) + " >"
      Case TCampoEtiqueta.CEP
        Return "< " + minhaSESSAO.TraduzPalavra("CEP", False, False) + " >"
      Case Else
        Return ""
    End Select
  End Function

  ''' <summary>
  ''' Column names must match the {datatable.xxx} expressions built in MontaRelatorioEtiqueta.
  ''' nao_vazio tells real rows apart from filler rows.
  ''' </summary>
  Public Function MontaTabelaImpressao(Pessoas As List(Of Integer), IniciarEm As Integer) As DataTable
    Dim Tabela As New DataTable

    With Tabela.Columns
      .Add("logo_empresa", GetType(System.Drawing.Image))
      .Add("foto", GetType(System.Drawing.Image))
      .Add("n_identificador", GetType(String))
      .Add("nome", GetType(String))
      .Add("empresa", GetType(String))
      .Add("rg", GetType(String))
      .Add("cpf", GetType(String))
      .Add("obs", GetType(String))
      .Add("nao_vazio", GetType(Boolean))
      .Add("endereco", GetType(String))
      .Add("bairro", GetType(String))
      .Add("cidade", GetType(String))
      .Add("uf", GetType(String))
      .Add("cep", GetType(String))
    End With

    ' Adds IniciarEm - 1 empty rows so printing starts at a given position on a partly used sheet.
    ' With IniciarEm = 4, three filler rows go first and the first person takes the fourth label.
    ' A value of 1 or less adds none.
    For i As Integer = 1 To IniciarEm - 1
      Tabela.Rows.Add(DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, False, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value)
    Next

    ' With an empty list the query is skipped, since "in ()" is not valid SQL, and only filler
    ' rows are returned.
    If Pessoas.Count > 0 Then
      Dim n As New Consultas(minhaSESSAO)
      Dim sql As New StringBuilder
      Dim Modelo As New Pessoas(minhaSESSAO)
      Dim EMP As New Empresas(minhaSESSAO, False, False)

      ' Loaded once and placed in every person row.
      Dim logoEmpresa As Image = EMP.RetornaLogo(1)

      sql.Append("select p.id, p.n_identificador, p.nome, e.nome as empresa, p.rg, p.cpf, p.obs, p.endereco, p.bairro, p.cidade, p.uf, p.cep ")
      sql.Append("from pessoas p ")
      sql.Append("inner join empresas e on e.id = p.empresa_id ")
      sql.Append("where p.id in (")
      ' The ids are integers, so they are appended directly. For [7, 12] the clause is "where p.id
      ' in (7, 12)".
      For i As Integer = 0 To Pessoas.Count - 1
        If i > 0 Then
          sql.Append(", ")
        End If
        sql.Append(Pessoas.Item(i).ToString)
      Next
      ' Rows come out in name order, not list order. Because of the inner join, an id with no
      ' pessoa or no matching empresa produces no row.
      sql.Append(") order by p.nome")

      Using tbl As DataTable = n.RetornaTabela(sql.ToString, 0, False)
        For Each dr As DataRow In tbl.Rows
          Dim novaLinha As DataRow = Tabela.NewRow()
          novaLinha.Item("logo_empresa") = logoEmpresa
          novaLinha.Item("foto") = Modelo.AbreFoto(CInt(dr.Item("id")), 1)
          novaLinha.Item("n_identificador") = dr.Item("n_identificador")
          novaLinha.Item("nome") = dr.Item("nome")
          novaLinha.Item("empresa") = dr.Item("empresa")
          novaLinha.Item("rg") = dr.Item("rg")
          novaLinha.Item("cpf") = dr.Item("cpf")
          novaLinha.Item("obs") = dr.Item("obs")
          ' Marks a real person row. The TextoFixo and ImagemFixa expressions test this flag so
          ' filler rows print blank.
          novaLinha.Item("nao_vazio") = True
          novaLinha.Item("endereco") = dr.Item("endereco")
          novaLinha.Item("bairro") = dr.Item("bairro")
          novaLinha.Item("cidade") = dr.Item("cidade")
          novaLinha.Item("uf") = dr.Item("uf")
          novaLinha.Item("cep") = dr.Item("cep")
          Tabela.Rows.Add(novaLinha)
        Next
      End Using
    End If

    Return Tabela
  End Function

  ''' <summary>
  ''' Needs page 0 of Report to hold a StiDataBand named "DataBand1". If the layout id is not found,
  ''' the report is left untouched and no data is registered.
  ''' </summary>
  Public Sub MontaRelatorioEtiqueta(LayoutID As Integer, ByRef Report As StiReport, Dados As DataTable)
    Dim Config As New stuETIQUETA
    If LocalizarEtiqueta(LayoutID, Config) Then
      With Report.Pages(0)
        If Config.Paisagem Then
          .Orientation = StiPageOrientation.Landscape
        Else
          .Orientation = StiPageOrientation.Portrait
        End If
        ' Page width and height are set only for a custom sheet; Letter and A4 take their size
        ' from PaperSize.
        If Config.TipoFolha = ConfigEtiquetas.TFolha.Carta Then
          .PaperSize = System.Drawing.Printing.PaperKind.Letter
        ElseIf Config.TipoFolha = ConfigEtiquetas.TFolha.A4 Then
          .PaperSize = System.Drawing.Printing.PaperKind.A4
        ElseIf Config.TipoFolha = ConfigEtiquetas.TFolha.Personalizado Then
          .PaperSize = System.Drawing.Printing.PaperKind.Custom
          .PageWidth = Config.FolhaLargura
          .PageHeight = Config.FolhaAltura
        End If
        ' Left and top margins come from the layout; right and bottom are zero.
        .Margins = New StiMargins(Config.MargemEsquerda, 0, Config.MargemSuperior, 0)
      End With

      ' The band is one label tall, and with Columns and ColumnWidth each data row becomes one
      ' label, flowing across EtiquetasHorizontais columns. For example, 3 columns of width 60
      ' fill the row before the next band starts. EtiquetasVerticais is not used here.
      Dim DataBand As StiDataBand = CType(Report.Pages(0).Components("DataBand1"), StiDataBand)
      DataBand.Parent = Report.Pages(0).Page
      With DataBand
        .ClientRectangle = New RectangleD(0, 0, Config.EtiquetaLargura, Config.EtiquetaAltura)
        .Columns = Config.EtiquetasHorizontais
        .ColumnWidth = Config.EtiquetaLargura
      End With

      Dim Itens As stuETIQUETA_ITEM() = RetornaItensEtiqueta(LayoutID)
      For Each Item As stuETIQUETA_ITEM In Itens
        If Item.TipoCampo = ConfigEtiquetas.TCampoEtiqueta.CodigoDeBarras Then
          Dim Codigo As New StiBarCode
          With Codigo
            ' Names use the band's current component count, so each is unique within the band.
            ' After two text fields a barcode becomes "BarCode2".
            .Name = "BarCode" & DataBand.Components.Count.ToString
            .ClientRectangle = New RectangleD(Item.Esquerda, Item.Topo, Item.Largura, Item.Altura)
            .BarCodeType = New StiInterleaved2of5BarCodeType
            ' Left-pads n_identificador with zeros to QuantidadeDigitos and yields "" when it is
            ' null. With 6 digits, 123 prints as 000123.
            .Code = New Stimulsoft.Report.Components.StiBarCodeExpression("{IIf(datatable.n_identificador Is DBNull.Value, """", CStr(datatable.n_identificador).PadLeft(" & Item.QuantidadeDigitos.ToString & ", ""0""c))}")
            .AutoScale = True
            .ShowLabelText = False
            .Page = Report.Pages(0).Page
            .Parent = DataBand
          End With
          DataBand.Components.Add(Codigo)
        Else
          If Not EhCampoImagem(Item.TipoCampo) Then
            Dim Etiqueta As New StiText
            With Etiqueta
              .Name = "Label" & DataBand.Components.Count.ToString
              .Margins = New Stimulsoft.Report.Components.StiMargins(0, 0, 0, 0)
              ' The 200 by 200 box is only a starting size. AutoWidth, CanGrow and CanShrink let
              ' the text set its own size, so the stored Largura and Altura are not used for text
              ' fields.
              .ClientRectangle = New RectangleD(Item.Esquerda, Item.Topo, 200, 200)
              .AutoWidth = True
              .CanBreak = True
              .CanGrow = True
              .CanShrink = True
              .Font = Item.Fonte
              .Brush = New StiSolidBrush(Color.Transparent)
              .TextBrush = New StiSolidBrush(Item.CorFonte)
              .Page = Report.Pages(0).Page
              .Parent = DataBand
            End With
            Select Case Item.TipoCampo
              Case TCampoEtiqueta.CPF
                Etiqueta.Text = "{datatable.cpf}"
              Case TCampoEtiqueta.Nome
                Etiqueta.Text = "{datatable.nome}"
              Case TCampoEtiqueta.NIdentificador
                Etiqueta.Text = "{datatable.n_identificador}"
              Case TCampoEtiqueta.Empresa
                Etiqueta.Text = "{datatable.empresa}"
              Case TCampoEtiqueta.Obs
                Etiqueta.Text = "{datatable.obs}"
              Case TCampoEtiqueta.RG
                Etiqueta.Text = "{datatable.rg}"
              Case TCampoEtiqueta.TextoFixo
                ' The fixed text becomes a string literal inside the expression, with embedded
                ' double quotes doubled. Say "hi" becomes "Say ""hi""". It prints only when
                ' nao_vazio is True.
                Etiqueta.Text = "{IIf(datatable.nao_vazio, """ & If(Item.Texto, "").Replace("""", """""") & """, Nothing)}"
              Case TCampoEtiqueta.Endereco
                Etiqueta.Text = "{datatable.endereco}"
              Case TCampoEtiqueta.Bairro
                Etiqueta.Text = "{datatable.bairro}"
              Case TCampoEtiqueta.Cidade
                Etiqueta.Text = "{datatable.cidade}"
              Case TCampoEtiqueta.UF
                Etiqueta.Text = "{datatable.uf}"
              Case TCampoEtiqueta.CEP
                Etiqueta.Text = "{datatable.cep}"
            End Select
            DataBand.Components.Add(Etiqueta)
          Else
            Dim Imagem As New StiImage
            With Imagem
              .Name = "Image" & DataBand.Components.Count.ToString
              .ClientRectangle = New RectangleD(Item.Esquerda, Item.Topo, Item.Largura, Item.Altura)
              If Item.TipoCampo = ConfigEtiquetas.TCampoEtiqueta.Foto Then
                .ImageData = New Stimulsoft.Report.Components.StiImageDataExpression("{datatable.foto}")
              ElseIf Item.TipoCampo = ConfigEtiquetas.TCampoEtiqueta.LogoEmpresaPrincipal Then
                .ImageData = New Stimulsoft.Report.Components.StiImageDataExpression("{datatable.logo_empresa}")
              ElseIf Item.TipoCampo = ConfigEtiquetas.TCampoEtiqueta.ImagemFixa Then
                ' Each fixed image is registered as a dictionary variable named from the current
                ' variable count, such as "Variavel0" for the first one. The expression refers to
                ' it by that name.
                Dim Variavel As String = "Variavel" + Report.Dictionary.Variables.Count.ToString
                Report.Dictionary.Variables.Add(Variavel, Item.Imagem)
                .ImageData = New Stimulsoft.Report.Components.StiImageDataExpression("{IIf(datatable.nao_vazio, " + Variavel + ", Nothing)}")
              End If
              .Stretch = True
              .Page = Report.Pages(0).Page
              .Parent = DataBand
            End With
            DataBand.Components.Add(Imagem)
          End If
        End If
      Next

      ' Registers the table under the name used in every expression, then Synchronize updates the
      ' report dictionary to match.
      Report.RegData("datatable", Dados)
      Report.Dictionary.Synchronize()
    End If
  End Sub

#End Region

#Region "Funções Auxiliares"

  ''' <summary>
  ''' Sheet dimensions are read only for Personalizado, because other types may store NULL there.
  ''' For other types those fields are not assigned.
  ''' </summary>
  Private Sub LoadData(dr As DataRow, ByRef Dados As stuETIQUETA)
    Dados.ID = CInt(dr("id"))
    Dados.Nome = dr("nome").ToString
    Dados.TipoFolha = CType(CByte(dr("tipo_folha")), TFolha)
    If Dados.TipoFolha = TFolha.Personalizado Then
      Dados.FolhaAltura = CDbl(dr("folha_altura"))
      Dados.FolhaLargura = CDbl(dr("folha_largura"))
    End If
    Dados.MargemSuperior = CDbl(dr("margem_superior"))
    Dados.MargemEsquerda = CDbl(dr("margem_esquerda"))
    Dados.EtiquetaAltura = CDbl(dr("etiqueta_altura"))
    Dados.EtiquetaLargura = CDbl(dr("etiqueta_largura"))
    Dados.EtiquetasHorizontais = CByte(dr("etiquetas_horizontais"))
    Dados.EtiquetasVerticais = CByte(dr("etiquetas_verticais"))
    Dados.Paisagem = CBool(dr("paisagem"))
  End Sub

  ''' <summary>
  ''' Checks run in order and the first failure is returned. Dados is passed ByRef, so the trimmed
  ''' name is what the caller then checks and saves. A custom sheet with FolhaAltura 5 returns
  ''' FolhaAlturaMenorSeis before the margins are checked.
  ''' </summary>
  Private Function ChecaDados(ByRef Dados As stuETIQUETA, xDB As IDBConnection) As ResultadoGravacaoEtiqueta
    If Not String.IsNullOrEmpty(Dados.Nome) Then
      Dados.Nome = Dados.Nome.Trim
    End If

    If String.IsNullOrEmpty(Dados.Nome) Then
      Return ResultadoGravacaoEtiqueta.NomeVazio
    End If
    ' A True result from AntiSQLIn rejects the name.
    If xDB.AntiSQLIn(Dados.Nome) Then
      Return ResultadoGravacaoEtiqueta.NomeCaracsInvalidos
    End If

    If Dados.TipoFolha = TFolha.Personalizado Then
      ' A custom sheet must be at least 6 high, while its width only has to be positive.
      If Dados.FolhaAltura < 6 Then
        Return ResultadoGravacaoEtiqueta.FolhaAlturaMenorSeis
      End If
      If Dados.FolhaLargura <= 0 Then
        Return ResultadoGravacaoEtiqueta.FolhaLarguraMenorIgualZero
      End If
    End If

    If Dados.MargemSuperior < 0 Then
      Return ResultadoGravacaoEtiqueta.MargemSuperiorMenorZero
    End If
    If Dados.MargemEsquerda < 0 Then
      Return ResultadoGravacaoEtiqueta.MargemEsquerdaMenorZero
    End If

    If Dados.EtiquetaAltura <= 0 Then
      Return ResultadoGravacaoEtiqueta.AlturaMenorIgualZero
    End If
    If Dados.EtiquetaLargura <= 0 Then
      Return ResultadoGravacaoEtiqueta.LarguraMenorIgualZero
    End If

    ' These are bytes, so the "<= 0" tests catch only 0.
    If Dados.EtiquetasHorizontais <= 0 Then
      Return ResultadoGravacaoEtiqueta.NumeroEtiquetasHorizontalMenorIgualZero
    End If
    If Dados.EtiquetasVerticais <= 0 Then
      Return ResultadoGravacaoEtiqueta.NumeroEtiquetasVerticalMenorIgualZero
    End If

    ' The user check comes last, so data errors are reported before a missing user.
    If minhaSESSAO.DadosUsuario.ID = 0 Then
      Return ResultadoGravacaoEtiqueta.UsuarioNaoEncontrado
    End If

    Return ResultadoGravacaoEtiqueta.OK
  End Function

  ''' <summary>
  ''' Packs an item's settings. A barcode gives the digit count, such as "8". A text field gives
  ''' colour|bold|italic|underline|strikeout|font|size|text, with "0" in the last slot for non-fixed
  ''' text. Black regular Verdana 8.5 gives "-16777216|False|False|False|False|Verdana|8.50|0".
  ''' Image fields give Nothing.
  ''' </summary>
  Private Function RetornaConfig(Item As stuETIQUETA_ITEM) As String
    Dim Config As New List(Of String)
    If Item.TipoCampo = ConfigEtiquetas.TCampoEtiqueta.CodigoDeBarras Then
      Config.Add(Item.QuantidadeDigitos.ToString)
    Else
      If Not EhCampoImagem(Item.TipoCampo) Then
        ' Item is passed ByVal, so these defaults affect only the stored string, not the caller's
        ' structure.
        If Item.CorFonte.IsEmpty Then
          Item.CorFonte = Color.Black
        End If
        If Item.Fonte Is Nothing Then
          Item.Fonte = New Font("Verdana", 8.5F)
        End If

        Config.Add(Item.CorFonte.ToArgb.ToString)
        Config.Add(Item.Fonte.Bold.ToString)
        Config.Add(Item.Fonte.Italic.ToString)
        Config.Add(Item.Fonte.Underline.ToString)
        Config.Add(Item.Fonte.Strikeout.ToString)
        Config.Add(Item.Fonte.Name)
        ' Formatted with the current culture, and PreencheConfig reads it back with CSng in the
        ' current culture, so the decimal separator depends on that setting.
        Config.Add(Item.Fonte.Size.ToString("0.00"))

        If Item.TipoCampo = ConfigEtiquetas.TCampoEtiqueta.TextoFixo Then
          ' The text goes last so the split limit in PreencheConfig keeps any "|" inside it.
          Config.Add(Item.Texto)
        Else
          Config.Add("0")
        End If
      End If
    End If

    If Config.Count = 0 Then
      Return Nothing
    Else
      Return String.Join("|", Config.ToArray)
    End If
  End Function

  ''' <summary>
  ''' Reverses RetornaConfig for text and barcode items. Splitting into at most 8 parts leaves the
  ''' eighth part with the rest of the string, so "a|b" in a fixed text survives. The flags are
  ''' compared case-insensitively with "TRUE", which matches Boolean.ToString output "True".
  ''' </summary>
  Private Sub PreencheConfig(ByRef Item As stuETIQUETA_ITEM, Config As String)
    If Item.TipoCampo = ConfigEtiquetas.TCampoEtiqueta.CodigoDeBarras Then
      Item.QuantidadeDigitos = CByte(Config)
    Else
      Dim PartesConfig As String() = Config.Split(New Char() {"|"c}, 8)
      Item.CorFonte = Color.FromArgb(CInt(PartesConfig(0)))
      Dim Estilos As FontStyle = FontStyle.Regular
      If PartesConfig(1).ToUpper.Equals("TRUE") Then
        Estilos = Estilos Or FontStyle.Bold
      End If
      If PartesConfig(2).ToUpper.Equals("TRUE") Then
        Estilos = Estilos Or FontStyle.Italic
      End If
      If PartesConfig(3).ToUpper.Equals("TRUE") Then
        Estilos = Estilos Or FontStyle.Underline
      End If
      If PartesConfig(4).ToUpper.Equals("TRUE") Then
        Estilos = Estilos Or FontStyle.Strikeout
      End If
      Item.Fonte = New Font(PartesConfig(5), CSng(PartesConfig(6)), Estilos)
      If Item.TipoCampo = ConfigEtiquetas.TCampoEtiqueta.TextoFixo Then
        Item.Texto = PartesConfig(7)
      End If
    End If
  End Sub

#End Region

End Class
