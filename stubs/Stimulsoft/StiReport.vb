' Stand-in for the Stimulsoft Reports.Net engine, which no registry serves: StiReport and StiConfig
' (Stimulsoft.Report). No report engine and no layout: the report keeps what the code gives it (the
' template bytes, the registered data, the variables, the components it touches) and Show, Print and
' ExportDocument write that as plain text (report name, variables, components, then each registered
' table with its columns and rows) to the file asked for, or else to
' <program folder>/relatorios/<ReportName or "relatorio">_<timestamp>.txt.
' A template that is Stimulsoft XML (.mrt) gives the report its name, pages, component names and types
' and variable names; any other bytes are only kept.

Imports System.Data
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Xml.Linq
Imports Stimulsoft.Report.Components
Imports Stimulsoft.Report.Dictionary

Namespace Stimulsoft.Report

    Public Class StiReport
        Implements IDisposable

        Private mModelo As Byte()

        Public Property ReportName As String = ""
        Public Property ReportAuthor As String = ""
        Public ReadOnly Property Dictionary As New StiDictionary
        Public ReadOnly Property Pages As New StiPagesCollection

        Public Sub New()
            Pages.Add(New StiPage With {.Name = "Page1"})
        End Sub

#Region "Modelo e dados"

        ''' <summary>Keeps the template; a Stimulsoft XML template also gives pages, components and variables.</summary>
        Public Sub Load(ByVal modelo As Byte())
            mModelo = modelo
            Dictionary.Variables.Clear()
            Dictionary.DataSources.Clear()
            Pages.Clear()
            LeModeloXml(modelo)
            If Pages.Count = 0 Then Pages.Add(New StiPage With {.Name = "Page1"})
        End Sub

        ''' <summary>Registers a table (or view, list, binding source) under a name; the same name again replaces it.</summary>
        Public Sub RegData(ByVal nome As String, ByVal dados As Object)
            For Each fonte As StiDataSource In Dictionary.DataSources
                If String.Equals(fonte.Name, nome, StringComparison.OrdinalIgnoreCase) Then
                    fonte.Dados = dados
                    Exit Sub
                End If
            Next
            Dictionary.DataSources.Add(New StiDataSource With {.Name = nome, .Alias = nome, .Dados = dados})
        End Sub

        ''' <summary>Every component of every page, looked up by name (see StiComponentsCollection).</summary>
        Public Function GetComponents() As StiComponentsCollection
            Dim todos As New StiComponentsCollection(Pages(0))
            For Each pagina As StiPage In Pages
                todos.Add(pagina)
                JuntaComponentes(pagina, todos)
            Next
            Return todos
        End Function

        Public Function GetComponentByName(ByVal nome As String) As StiComponent
            Return GetComponents()(nome)
        End Function

        Private Shared Sub JuntaComponentes(ByVal container As StiContainer, ByVal todos As StiComponentsCollection)
            For Each componente As StiComponent In container.Components
                todos.Add(componente)
                If TypeOf componente Is StiContainer Then JuntaComponentes(CType(componente, StiContainer), todos)
            Next
        End Sub

#End Region

#Region "Saída"

        ''' <summary>
        ''' Empty here, unlike Stimulsoft, where Compile turns the report's script and expressions
        ''' into an assembly before rendering.
        ''' </summary>
        Public Sub Compile()
        End Sub

        ''' <summary>
        ''' Empty here, so no pages are ever rendered, unlike Stimulsoft, where Render builds the
        ''' report pages from the template and the registered data.
        ''' </summary>
        Public Sub Render()
        End Sub

        Public Sub Render(ByVal mostrarProgresso As Boolean)
        End Sub

        ''' <summary>
        ''' Writes the text dump to a new file and returns, unlike Stimulsoft, where Show opens the
        ''' report preview window; the overload below ignores its modal flag.
        ''' </summary>
        Public Sub Show()
            EscreveTexto(Nothing, "Visualização", True)
        End Sub

        Public Sub Show(ByVal modal As Boolean)
            Show()
        End Sub

        ''' <summary>
        ''' Writes the text dump to a file, unlike Stimulsoft, where Print sends the rendered pages
        ''' to a printer.
        ''' </summary>
        Public Sub Print()
            EscreveTexto(Nothing, "Impressão", False)
        End Sub

        ''' <summary>
        ''' The dialog flag is ignored, and the printer settings only supply the name written into
        ''' the dump; nothing is printed.
        ''' </summary>
        Public Sub Print(ByVal mostrarDialogo As Boolean, ByVal impressora As PrinterSettings)
            Dim nomeImpressora As String = ""
            If impressora IsNot Nothing Then nomeImpressora = impressora.PrinterName
            EscreveTexto(Nothing, "Impressão (impressora: " & nomeImpressora & ")", False)
        End Sub

        ''' <summary>
        ''' The file always gets the plain text dump, whatever export service is passed, unlike a
        ''' Stimulsoft export, which writes the service's format; the flag to open the file
        ''' afterwards is ignored.
        ''' </summary>
        Public Sub ExportDocument(ByVal servico As Stimulsoft.Report.Export.StiExportService, ByVal arquivo As String, Optional ByVal abrirDepois As Boolean = False)
            EscreveTexto(arquivo, "Exportação (" & servico.GetType().Name & ", gravada como texto)", False)
        End Sub

        ''' <summary>Writes the text dump to Arquivo, or when none is given to the program's relatorios folder.</summary>
        Private Sub EscreveTexto(ByVal arquivo As String, ByVal saida As String, ByVal visualizacao As Boolean)
            If String.IsNullOrEmpty(arquivo) Then
                Dim pasta As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "relatorios")
                Directory.CreateDirectory(pasta)
                Dim nome As String = If(String.IsNullOrEmpty(ReportName), "relatorio", ReportName)
                For Each c As Char In Path.GetInvalidFileNameChars()
                    nome = nome.Replace(c, "_"c)
                Next
                Dim baseNome As String = Path.Combine(pasta, nome & "_" & Date.Now.ToString("yyyyMMdd_HHmmss_fff"))
                arquivo = baseNome & ".txt"
                Dim n As Integer = 2
                While File.Exists(arquivo)
                    arquivo = baseNome & "_" & n.ToString() & ".txt"
                    n += 1
                End While
            Else
                Dim pasta As String = Path.GetDirectoryName(arquivo)
                If Not String.IsNullOrEmpty(pasta) Then Directory.CreateDirectory(pasta)
            End If
            File.WriteAllText(arquivo, MontaTexto(saida, visualizacao), Encoding.UTF8)
        End Sub

        Private Function MontaTexto(ByVal saida As String, ByVal visualizacao As Boolean) As String
            Dim sb As New StringBuilder
            sb.AppendLine("Relatório: " & ReportName)
            sb.AppendLine("Autor: " & ReportAuthor)
            sb.AppendLine("Gerado em: " & Date.Now.ToString("dd/MM/yyyy HH:mm:ss"))
            sb.AppendLine("Saída: " & saida)
            sb.AppendLine("Modelo: " & If(mModelo Is Nothing, 0, mModelo.Length).ToString() & " bytes")
            If visualizacao Then
                Dim visualizador As Stimulsoft.Report.Viewer.StiViewerConfigService =
                    CType(StiConfig.Services.GetService(GetType(Stimulsoft.Report.Viewer.StiViewerConfigService)), Stimulsoft.Report.Viewer.StiViewerConfigService)
                sb.AppendLine("Visualizador: imprimir=" & SimNao(visualizador.PrintEnabled) &
                              ", salvar=" & SimNao(visualizador.SaveEnabled AndAlso visualizador.SaveDocumentFileEnabled) &
                              ", enviar por e-mail=" & SimNao(visualizador.SendEMailEnabled AndAlso visualizador.SendEMailDocumentFileEnabled))
            End If

            sb.AppendLine()
            sb.AppendLine("Variáveis:")
            For Each variavel As StiVariable In Dictionary.Variables
                sb.AppendLine("  " & variavel.Name & " = " & TextoValor(variavel.ValueObject))
            Next

            Dim componentes As StiComponentsCollection = GetComponents()
            Dim linhasComponentes As New List(Of String)
            For Each componente As StiComponent In componentes
                If TypeOf componente Is StiPage Then Continue For
                Dim linha As String = "  " & componente.Name & " (" & componente.GetType().Name & ")"
                If componente.Conteudo() <> "" Then linha &= " = " & componente.Conteudo()
                If Not componente.Enabled Then linha &= " [desativado]"
                linhasComponentes.Add(linha)
            Next
            If linhasComponentes.Count > 0 Then
                sb.AppendLine()
                sb.AppendLine("Componentes:")
                For Each linha As String In linhasComponentes
                    sb.AppendLine(linha)
                Next
            End If

            For Each fonte As StiDataSource In Dictionary.DataSources
                Dim tabela As DataTable = TabelaDe(fonte.Dados)
                sb.AppendLine()
                sb.AppendLine("Dados: " & fonte.Name & " (" & tabela.Rows.Count.ToString() & " linhas)")
                Dim colunas As New List(Of String)
                For Each coluna As DataColumn In tabela.Columns
                    colunas.Add(coluna.ColumnName)
                Next
                sb.AppendLine("  " & String.Join(" | ", colunas))
                For Each linha As DataRow In tabela.Rows
                    Dim valores As New List(Of String)
                    For Each valor As Object In linha.ItemArray
                        valores.Add(TextoValor(valor))
                    Next
                    sb.AppendLine("  " & String.Join(" | ", valores))
                Next
            Next
            Return sb.ToString()
        End Function

        Private Shared Function SimNao(ByVal valor As Boolean) As String
            Return If(valor, "Sim", "Não")
        End Function

        Private Shared Function TextoValor(ByVal valor As Object) As String
            If valor Is Nothing OrElse TypeOf valor Is DBNull Then Return ""
            If TypeOf valor Is Byte() Then Return "[" & CType(valor, Byte()).Length.ToString() & " bytes]"
            If TypeOf valor Is Image Then
                Dim imagem As Image = CType(valor, Image)
                Return "[imagem " & imagem.Width.ToString() & "x" & imagem.Height.ToString() & "]"
            End If
            Return Convert.ToString(valor, CultureInfo.CurrentCulture).Replace(vbCrLf, " / ").Replace(vbLf, " / ").Replace(vbCr, " / ")
        End Function

        ''' <summary>The registered data as a table: a DataTable, DataView, DataSet (its first table), binding source or list of objects.</summary>
        Private Shared Function TabelaDe(ByVal dados As Object) As DataTable
            If TypeOf dados Is DataTable Then Return CType(dados, DataTable)
            If TypeOf dados Is DataView Then Return CType(dados, DataView).ToTable()
            If TypeOf dados Is DataSet Then
                If CType(dados, DataSet).Tables.Count > 0 Then Return CType(dados, DataSet).Tables(0)
                Return New DataTable
            End If
            If TypeOf dados Is BindingSource Then Return TabelaDe(CType(dados, BindingSource).List)
            If TypeOf dados Is System.ComponentModel.IListSource Then Return TabelaDe(CType(dados, System.ComponentModel.IListSource).GetList())
            Dim tabela As New DataTable
            If TypeOf dados Is IEnumerable AndAlso Not TypeOf dados Is String Then
                Dim propriedades As System.Reflection.PropertyInfo() = Nothing
                For Each item As Object In CType(dados, IEnumerable)
                    If item Is Nothing Then Continue For
                    If TypeOf item Is DataRowView Then
                        If tabela.Columns.Count = 0 Then tabela = CType(item, DataRowView).Row.Table.Clone()
                        tabela.ImportRow(CType(item, DataRowView).Row)
                        Continue For
                    End If
                    If propriedades Is Nothing Then
                        propriedades = item.GetType().GetProperties()
                        For Each propriedade As System.Reflection.PropertyInfo In propriedades
                            tabela.Columns.Add(propriedade.Name, GetType(Object))
                        Next
                    End If
                    Dim linha As DataRow = tabela.NewRow()
                    For Each propriedade As System.Reflection.PropertyInfo In propriedades
                        If propriedade.GetIndexParameters().Length = 0 Then linha(propriedade.Name) = propriedade.GetValue(item, Nothing)
                    Next
                    tabela.Rows.Add(linha)
                Next
            End If
            Return tabela
        End Function

#End Region

#Region "Leitura do modelo XML"

        Private Sub LeModeloXml(ByVal modelo As Byte())
            If modelo Is Nothing OrElse modelo.Length = 0 Then Exit Sub
            Dim raiz As XElement
            Try
                Using ms As New MemoryStream(modelo)
                    raiz = XDocument.Load(ms).Root
                End Using
            Catch ex As Exception
                Exit Sub
            End Try
            If raiz Is Nothing Then Exit Sub

            Dim nome As XElement = raiz.Element("ReportName")
            If nome IsNot Nothing Then ReportName = nome.Value

            Dim dicionario As XElement = raiz.Element("Dictionary")
            If dicionario IsNot Nothing AndAlso dicionario.Element("Variables") IsNot Nothing Then
                ' Each variable is a comma-separated line: category, name, alias, type, value, ...
                For Each valor As XElement In dicionario.Element("Variables").Elements()
                    Dim partes As String() = valor.Value.Split(","c)
                    If partes.Length > 1 AndAlso partes(1) <> "" Then Dictionary.Variables.Add(partes(1), Nothing)
                Next
            End If

            Dim paginas As XElement = raiz.Element("Pages")
            If paginas Is Nothing Then Exit Sub
            For Each elemento As XElement In paginas.Elements()
                Dim pagina As New StiPage With {.Name = NomeElemento(elemento)}
                Pages.Add(pagina)
                LeComponentes(elemento, pagina, pagina)
            Next
        End Sub

        Private Shared Sub LeComponentes(ByVal elemento As XElement, ByVal container As StiContainer, ByVal pagina As StiPage)
            Dim lista As XElement = elemento.Element("Components")
            If lista Is Nothing Then Exit Sub
            For Each filho As XElement In lista.Elements()
                Dim tipo As String = If(CStr(filho.Attribute("type")), "")
                tipo = tipo.Substring(tipo.LastIndexOf("."c) + 1)
                If tipo.StartsWith("Sti") Then tipo = tipo.Substring(3)
                Dim componente As StiComponent
                Select Case tipo
                    Case "Text", "SimpleText"
                        componente = New StiText
                    Case "DataBand"
                        componente = New StiDataBand
                    Case "Image"
                        componente = New StiImage
                    Case "BarCode"
                        componente = New Stimulsoft.Report.BarCodes.StiBarCode
                    Case "Chart"
                        Dim grafico As New Stimulsoft.Report.Chart.StiChart
                        If filho.Element("Series") IsNot Nothing Then
                            For Each serie As XElement In filho.Element("Series").Elements()
                                grafico.Series.Add(serie.Name.LocalName)
                            Next
                        End If
                        componente = grafico
                    Case Else
                        If filho.Element("Components") IsNot Nothing Then
                            componente = New StiContainer
                        Else
                            componente = New StiComponent
                        End If
                End Select
                componente.Name = NomeElemento(filho)
                componente.Parent = container
                componente.Page = pagina
                container.Components.Add(componente)
                If TypeOf componente Is StiContainer Then LeComponentes(filho, CType(componente, StiContainer), pagina)
            Next
        End Sub

        Private Shared Function NomeElemento(ByVal elemento As XElement) As String
            If elemento.Element("Name") IsNot Nothing Then Return elemento.Element("Name").Value
            Return elemento.Name.LocalName
        End Function

#End Region

        Public Sub Dispose() Implements IDisposable.Dispose
            mModelo = Nothing
        End Sub

    End Class

    Public Class StiPagesCollection
        Inherits System.Collections.ObjectModel.Collection(Of StiPage)
    End Class

    ''' <summary>The engine's shared settings: the service container and the localisation file.</summary>
    Public Class StiConfig
        Private Shared mArquivoLocalizacao As String = ""

        Public Shared ReadOnly Property Services As New Stimulsoft.Base.StiServiceContainer

        ''' <summary>
        ''' Empty here, unlike Stimulsoft, where StiConfig.Load reads the engine's saved
        ''' configuration; Save below likewise writes nothing.
        ''' </summary>
        Public Shared Sub Load()
        End Sub

        Public Shared Sub Save()
        End Sub

        ''' <summary>
        ''' Only keeps the path, unlike Stimulsoft, where LoadLocalization reads the file and
        ''' translates the engine's user interface.
        ''' </summary>
        Public Shared Sub LoadLocalization(ByVal arquivo As String)
            mArquivoLocalizacao = arquivo
        End Sub
    End Class

End Namespace
