' Stores a fixed-column layout for access-record text files as one backslash-separated config
' value, and imports such files with it. SalvarConfigLayout writes the layout under "ImpRegConfig"
' and RetornaLayout reads it back by position, so both must keep the same order of values.
' ImportarArquivo loads that layout and reads the file twice, once to count lines for progress and
' once to parse them. It splits the lines into accepted records and rejections and hands both to
' ComunicacaoOffline. Progress from the parsing loop and from ComunicacaoOffline leaves through
' the same Processo event.
Imports Galnelia.Comum
Imports Galnelia.DBA

Public Class ArquivoImportacao

  Private minhaSESSAO As Sessao

  Public Sub New(ByRef SessaoAtual As Sessao)
    minhaSESSAO = SessaoAtual
  End Sub

#Region "Configuracoes"

#Region "Gravar"

  Public Enum ResultadoGravacaoLayout As Byte
    OK
    SentidoSaidaCaracsInvalido
    SentidoEntradaCaracsInvalido
    UsuarioNaoEncontrado
  End Enum

  ''' <summary>
  ''' Checks the user first, then the entry code, then the exit code, and returns at the first
  ''' failure without saving. It writes 17 values in a fixed order, each followed by a backslash, so
  ''' the stored string ends with a separator.
  ''' </summary>
  Public Function SalvarConfigLayout(ByVal DadosLayout As stuLAYOUT) As ResultadoGravacaoLayout

    Dim strArmazena As System.Text.StringBuilder
    Dim db As IDBConnection = Cria_Database(minhaSESSAO)

    With minhaSESSAO.DadosUsuario()

      If .ID = 0 Then Return ResultadoGravacaoLayout.UsuarioNaoEncontrado

      ' A True from AntiSQLIn rejects the code. An empty or Nothing code skips the check and is
      ' stored as an empty field.
      If Not String.IsNullOrEmpty(DadosLayout.SentidoEntrada) AndAlso db.AntiSQLIn(DadosLayout.SentidoEntrada) Then Return ResultadoGravacaoLayout.SentidoEntradaCaracsInvalido

      If Not String.IsNullOrEmpty(DadosLayout.SentidoSaida) AndAlso db.AntiSQLIn(DadosLayout.SentidoSaida) Then Return ResultadoGravacaoLayout.SentidoSaidaCaracsInvalido

      strArmazena = New System.Text.StringBuilder

      With strArmazena
        .Append(DadosLayout.DataInicio)
        .Append("\"c)
        .Append(DadosLayout.DataTamanho)
        .Append("\"c)
        ' The format is stored as its enum number (DiaMesAno 0, MesDiaAno 1, AnoMesDia 2), which
        ' RetornaLayout casts back.
        .Append(CInt(DadosLayout.DataFormato))

        .Append("\"c)
        .Append(DadosLayout.HoraInicio)
        .Append("\"c)
        .Append(DadosLayout.HoraTamanho)

        .Append("\"c)
        .Append(DadosLayout.MatriculaInicio)
        .Append("\"c)
        .Append(DadosLayout.MatriculaTamanho)

        .Append("\"c)
        .Append(DadosLayout.EquipamentoInicio)
        .Append("\"c)
        .Append(DadosLayout.EquipamentoTamanho)

        .Append("\"c)
        .Append(DadosLayout.Hora2Inicio)
        .Append("\"c)
        .Append(DadosLayout.Hora2Tamanho)

        .Append("\"c)
        .Append(DadosLayout.SentidoInicio)
        .Append("\"c)
        .Append(DadosLayout.SentidoTamanho)

        .Append("\"c)
        ' Exit comes before entry here, and RetornaLayout reads index 13 as exit and 14 as entry,
        ' so both sides must change together.
        .Append(DadosLayout.SentidoSaida)
        .Append("\"c)
        .Append(DadosLayout.SentidoEntrada)

        .Append("\"c)
        .Append(DadosLayout.FuncaoInicio)
        .Append("\"c)
        .Append(DadosLayout.FuncaoTamanho)

        .Append("\"c)
      End With  'Apend

      minhaSESSAO.SalvarConfig("ImpRegConfig", strArmazena.ToString())

    End With 'minha sessao 

    GeraLog(minhaSESSAO, 80, "")

    Return ResultadoGravacaoLayout.OK

  End Function

#End Region 'Gravar

  Public Enum TipoFormatoDataImportacao As Byte
    DiaMesAno
    MesDiaAno
    AnoMesDia
  End Enum

  Public Structure stuLAYOUT
    Public DataInicio, DataTamanho As Integer
    Public DataFormato As TipoFormatoDataImportacao
    Public HoraInicio, HoraTamanho As Integer
    Public MatriculaInicio, MatriculaTamanho As Integer
    Public EquipamentoInicio, EquipamentoTamanho As Integer
    Public Hora2Inicio, Hora2Tamanho As Integer
    Public SentidoInicio, SentidoTamanho As Integer
    Public SentidoSaida, SentidoEntrada As String
    Public FuncaoInicio, FuncaoTamanho As Integer
  End Structure

  ''' <summary>
  ''' With nothing saved it returns a layout of zeros, which ImportarArquivo rejects as
  ''' LayoutIncompleto. A value that fails to parse becomes 0, because TryParse writes 0 on failure.
  ''' </summary>
  Public Function RetornaLayout() As stuLAYOUT

    Dim strArmazena() As String
    Dim msg As String
    Dim lLayout As stuLAYOUT
    Dim aux As Integer

    lLayout = Nothing

    msg = minhaSESSAO.LerConfig("ImpRegConfig")

    If msg.Length = 0 Then Return lLayout

    strArmazena = msg.Split(CType("\", Char))

    With minhaSESSAO

      Integer.TryParse(strArmazena(0), lLayout.DataInicio)
      Integer.TryParse(strArmazena(1), lLayout.DataTamanho)
      Integer.TryParse(strArmazena(2), aux)
      lLayout.DataFormato = CType(aux, TipoFormatoDataImportacao)
      Integer.TryParse(strArmazena(3), lLayout.HoraInicio)
      Integer.TryParse(strArmazena(4), lLayout.HoraTamanho)
      Integer.TryParse(strArmazena(5), lLayout.MatriculaInicio)
      Integer.TryParse(strArmazena(6), lLayout.MatriculaTamanho)
      Integer.TryParse(strArmazena(7), lLayout.EquipamentoInicio)
      Integer.TryParse(strArmazena(8), lLayout.EquipamentoTamanho)
      Integer.TryParse(strArmazena(9), lLayout.Hora2Inicio)
      Integer.TryParse(strArmazena(10), lLayout.Hora2Tamanho)

      Integer.TryParse(strArmazena(11), lLayout.SentidoInicio)
      Integer.TryParse(strArmazena(12), lLayout.SentidoTamanho)
      lLayout.SentidoSaida = strArmazena(13)
      lLayout.SentidoEntrada = strArmazena(14)

      ' A string from SalvarConfigLayout splits into 18 parts, and the last one is empty because
      ' of the trailing separator. A string holding only the first 15 values plus that separator
      ' splits into 16 parts, so the function fields stay 0 and no function column is used.
      If strArmazena.Length > 16 Then
        Integer.TryParse(strArmazena(15), lLayout.FuncaoInicio)
        Integer.TryParse(strArmazena(16), lLayout.FuncaoTamanho)
      End If

    End With

    Return lLayout

  End Function

#End Region 'Configuracoes

  Public Enum TipoResposta
    OK
    ArquivoNaoEncontrado
    ErroAoAbrirArquivo
    LayoutIncompleto
    ErroinesperadoDuranteImportacao
    TabelaEquipamentosVazia
  End Enum

  Public Structure stuRESPOSTA_IMPORTACAO
    Public Resposta As TipoResposta
    Public RegistrosProcessados As Long
    Public Rejeitados As DataTable
  End Structure

#Region "Importar"

  ''' <summary>
  ''' Resposta stays OK, the enum's zero, unless a check fails. Lines whose date, time or equipment
  ''' can't be read are rejected. The other lines and the rejections go to ProcessaRegistrosOffline.
  ''' Unless NaoRenomearAposLeitura is set, the file is then renamed to mark it as read.
  ''' </summary>
  Public Function ImportarArquivo(ByVal NomeArquivo As String, ByVal NaoRenomearAposLeitura As Boolean) As stuRESPOSTA_IMPORTACAO

    Dim TotalLinhas, TotalLinhasProcessadas As Long
    Dim MotivoRejeicao As DataTableRejeitados.TiposMotivos
    Dim dados As stuDADOSOFFLINE
    Dim vDataOff As String
    Dim DT_Equipamentos As System.Data.DataTable
    Dim Rejeitado As DataTableRejeitados
    Dim Hora, NomeArquivoNovo As String
    Dim equipamento As Integer
    Dim str1 As String
    Dim TotalLidas As Long
    Dim lstOffline As List(Of stuDADOSOFFLINE)
    Dim Layout As stuLAYOUT
    Dim rejeita As Boolean
    Dim resp As New stuRESPOSTA_IMPORTACAO
    Dim CulturaData As Globalization.CultureInfo

    lstOffline = New List(Of stuDADOSOFFLINE)
    ' One structure is reused for every line, so any field that isn't set again keeps the previous
    ' line's value, such as EquipamentoID after a failed lookup.
    dados = Nothing

    Layout = Nothing

    Rejeitado = New DataTableRejeitados
    Dim eqCodigoRegPad As String = ""

    Dim cons As New Consultas(minhaSESSAO)

    ' Created anew on each call. Because the field is WithEvents, its Processo events reach
    ' xCOM_OFF_Processo.
    xCOM_OFF = New ComunicacaoOffline(minhaSESSAO)

    If IO.File.Exists(NomeArquivo) = False Then
      resp.Resposta = TipoResposta.ArquivoNaoEncontrado
      Return resp
    End If

    Layout = RetornaLayout()

    ' Date, time and registration columns are required, while equipment, direction and function
    ' columns are optional.
    If Layout.MatriculaInicio = 0 Or Layout.MatriculaTamanho = 0 Or Layout.DataInicio = 0 Or Layout.DataTamanho = 0 _
        Or Layout.HoraInicio = 0 Or Layout.HoraTamanho = 0 Then

      resp.Resposta = TipoResposta.LayoutIncompleto
      Return resp

    End If

    ' The dates are read in the order of day, month and year saved as DataFormato.
    CulturaData = CType(Globalization.CultureInfo.CurrentCulture.Clone(), Globalization.CultureInfo)
    ' Case Else also covers DiaMesAno and any stored number outside the enum.
    Select Case Layout.DataFormato
      Case TipoFormatoDataImportacao.MesDiaAno
        CulturaData.DateTimeFormat.ShortDatePattern = "MM/dd/yyyy"
      Case TipoFormatoDataImportacao.AnoMesDia
        CulturaData.DateTimeFormat.ShortDatePattern = "yyyy/MM/dd"
      Case Else
        CulturaData.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
    End Select

    Dim leitor As IO.StreamReader

    Try
      leitor = New IO.StreamReader(NomeArquivo)
    Catch ex As Exception
      resp.Resposta = TipoResposta.ErroAoAbrirArquivo
      Return resp
    End Try

    ' With no equipment column, the first row of the equipment table is used for every line and
    ' equipamento holds its id. Otherwise equipamento stays 0, so each line looks up its own code.
    If Layout.EquipamentoInicio = 0 And Layout.EquipamentoTamanho = 0 Then

      DT_Equipamentos = cons.RetornaTabela("select id, codigo from equipamentos", 1, False)

      If DT_Equipamentos.Rows.Count = 0 Then
        resp.Resposta = TipoResposta.TabelaEquipamentosVazia
        leitor.Close()
        Return resp
      End If

      equipamento = CInt(DT_Equipamentos.Rows(0)("id"))
      eqCodigoRegPad = CType(DT_Equipamentos.Rows(0)("codigo"), String)

    Else

      'Busca todos os equipamentos
      DT_Equipamentos = cons.RetornaTabela("select id, codigo from equipamentos", 0, False)

    End If

    Try

      ' This pass only counts lines, so the progress event can report a total.
      Do While leitor.EndOfStream = False
        leitor.ReadLine()
        TotalLinhas += 1
      Loop

      ' Reopens so that the second pass reads from the first line again.
      leitor.Close()
      leitor = New IO.StreamReader(NomeArquivo)
      TotalLidas = 0

      Do While leitor.EndOfStream = False

        TotalLidas += 1

        RaiseEvent Processo(TotalLidas, TotalLinhas, minhaSESSAO.TraduzPalavra("Lendo", False, False) & " " & minhaSESSAO.TraduzPalavra("arquivo", False, False).ToLower())

        str1 = leitor.ReadLine()

        rejeita = False

        ' Positions are 1-based. With DataInicio 3, DataTamanho 8 and a 20-character line, 3 <= 20
        ' and 2 + 8 <= 20, so Substring(2, 8) is taken. A line too short for the column gives an
        ' empty value and a DataInvalida rejection.
        If (Layout.DataInicio <= str1.Length) And (Layout.DataInicio - 1 + Layout.DataTamanho <= str1.Length) Then
          vDataOff = str1.Substring(Layout.DataInicio - 1, Layout.DataTamanho)
        Else
          vDataOff = ""
        End If

        If String.IsNullOrEmpty(vDataOff) Then
          dados.Data = Nothing
          MotivoRejeicao = DataTableRejeitados.TiposMotivos.DataInvalida
          rejeita = True
        Else

          vDataOff = vDataOff.Replace("-", "/")

          ' Dates without separators are split into 2/2/2 digits for 6 characters, or 2/2/4 digits
          ' (4/2/2 when the year comes first) for 8 characters. Other lengths are passed on unchanged.
          If vDataOff.IndexOf("/") = -1 Then

            Select Case vDataOff.Length

              Case 6
                vDataOff = vDataOff.Substring(0, 2) & "/" & vDataOff.Substring(2, 2) & "/" & vDataOff.Substring(4, 2)
              Case 8
                If Layout.DataFormato = TipoFormatoDataImportacao.AnoMesDia Then
                  ' "20200102" becomes "2020/01/02". With the other formats, "01022020" becomes
                  ' "01/02/2020" and the 6-digit "010220" becomes "01/02/20".
                  vDataOff = vDataOff.Substring(0, 4) & "/" & vDataOff.Substring(4, 2) & "/" & vDataOff.Substring(6, 2)
                Else
                  vDataOff = vDataOff.Substring(0, 2) & "/" & vDataOff.Substring(2, 2) & "/" & vDataOff.Substring(4, 4)
                End If

            End Select
          End If


          ' Date.TryParse follows the layout's order of day, month and year.
          If Date.TryParse(vDataOff, CulturaData, Globalization.DateTimeStyles.None, dados.Data) = False Then
            ' On a failed parse the rejection table receives the minimum date.
            dados.Data = Nothing
            MotivoRejeicao = DataTableRejeitados.TiposMotivos.DataInvalida
            rejeita = True
          End If

        End If  'If vDataOff.Length = 0

        If (Layout.HoraInicio <= str1.Length) And (Layout.HoraInicio - 1 + Layout.HoraTamanho <= str1.Length) Then
          Hora = str1.Substring(Layout.HoraInicio - 1, Layout.HoraTamanho)
        Else
          Hora = ""
        End If

        ' Eight characters are kept as given. Five get seconds appended, so "08:30" becomes
        ' "08:30:00". Four are split in two, so "0830" becomes "08:30:00". Anything else must
        ' parse as a date, otherwise the line gets HoraInvalida. A later failing check overwrites
        ' MotivoRejeicao, so the reason recorded is the last one found.
        If Hora.Length = 8 Then
          dados.Hora = Hora
        ElseIf Hora.Length = 5 Then
          dados.Hora = Hora & ":00"
        ElseIf Hora.Length = 4 Then
          dados.Hora = Hora.Substring(0, 2) & ":" & Hora.Substring(2, 2) & ":00"
        ElseIf IsDate(Hora) Then
          dados.Hora = CDate(Hora).ToString("HH:mm:ss")
        Else
          dados.Hora = ""
          rejeita = True
          MotivoRejeicao = DataTableRejeitados.TiposMotivos.HoraInvalida
        End If

        If equipamento = 0 Then

          If (Layout.EquipamentoInicio <= str1.Length) And (Layout.EquipamentoInicio - 1 + Layout.EquipamentoTamanho <= str1.Length) Then

            eqCodigoRegPad = str1.Substring(Layout.EquipamentoInicio - 1, Layout.EquipamentoTamanho).Trim()
            eqCodigoRegPad = TiraZerosEsquerda(eqCodigoRegPad)

            ' Apostrophes are doubled so that a code containing one stays a single literal in the
            ' RowFilter expression.
            DT_Equipamentos.DefaultView.RowFilter = ("codigo = '" & eqCodigoRegPad.Replace("'", "''") & "'")

          Else
            DT_Equipamentos.DefaultView.RowFilter = ("codigo = ''")
          End If

          dados.EquipamentoCodigo = eqCodigoRegPad

          ' With no match, the line is rejected and the code is cleared, so the rejection shows an
          ' empty equipment.
          If DT_Equipamentos.DefaultView.Count = 0 Then
            MotivoRejeicao = DataTableRejeitados.TiposMotivos.EquipamentoNaoEncontrado
            rejeita = True
            dados.EquipamentoCodigo = ""
          Else
            dados.EquipamentoID = CInt(DT_Equipamentos.DefaultView.Item(0)("id"))
          End If

        Else
          dados.EquipamentoID = equipamento
          dados.EquipamentoCodigo = eqCodigoRegPad
        End If

        If (Layout.MatriculaInicio <= str1.Length) And (Layout.MatriculaInicio - 1 + Layout.MatriculaTamanho <= str1.Length) Then
          dados.Matricula = str1.Substring(Layout.MatriculaInicio - 1, Layout.MatriculaTamanho).Trim()
        Else
          dados.Matricula = ""
        End If

        'Tratamento do sentido da Entrada/Saida das Marcações OFF

        If Layout.SentidoInicio = 0 Then
          dados.TipoRegistro = TiposRegistroAcesso.Registro
        Else

          If (Layout.SentidoInicio <= str1.Length) And (Layout.SentidoInicio - 1 + Layout.SentidoTamanho <= str1.Length) Then
            ' Hora is reused for the direction text. Entry is compared first, so if both codes are
            ' equal the record counts as an entry. Text that matches neither code gives a
            ' Registro.
            Hora = str1.Substring(Layout.SentidoInicio - 1, Layout.SentidoTamanho).Trim()
          Else
            Hora = ""
          End If

          Select Case Hora
            Case Layout.SentidoEntrada
              dados.TipoRegistro = TiposRegistroAcesso.Entrada
            Case Layout.SentidoSaida
              dados.TipoRegistro = TiposRegistroAcesso.Saida
            Case Else
              dados.TipoRegistro = TiposRegistroAcesso.Registro
          End Select

        End If

        ' Kept unless the function column exists and its trimmed text is numeric.
        dados.Funcao = 255 'Valor Padrão - "Não Utilizado"

        If Layout.FuncaoInicio > 0 AndAlso ((Layout.FuncaoInicio <= str1.Length) And (Layout.FuncaoInicio - 1 + Layout.FuncaoTamanho <= str1.Length)) Then

          Hora = str1.Substring(Layout.FuncaoInicio - 1, Layout.FuncaoTamanho).Trim()

          If IsNumeric(Hora) Then
            Integer.TryParse(Hora, dados.Funcao)
          End If

        End If

        dados.Negado = False
        dados.Confirmado = True

        If rejeita Then

          Rejeitado.IncluirLinha(dados.Matricula, dados.Data.ToString("dd/MM/yyyy"), dados.Hora, dados.EquipamentoCodigo, MotivoRejeicao)

        Else 'OK!

          ' dados is a structure, so Add stores a copy that later lines don't change.
          lstOffline.Add(dados)

        End If

      Loop

    Catch ex As Exception
      resp.Resposta = TipoResposta.ErroinesperadoDuranteImportacao
      leitor.Close()
      Return resp
    End Try

    leitor.Close()
    leitor.Dispose()

    'Grava as marcacoes do arquivo!
    xCOM_OFF.ProcessaRegistrosOffline(lstOffline, Rejeitado)

    DT_Equipamentos.Dispose()

    GC.Collect()

    If Not NaoRenomearAposLeitura Then

      ' The suffix goes four characters from the end, before a three-letter extension.
      ' "C:\dados\reg.txt" becomes "C:\dados\reg-lido{0}.txt", and the loop picks the first free
      ' number, such as reg-lido1.txt.
      NomeArquivoNovo = NomeArquivo.Insert((NomeArquivo.Length - 4), "-lido{0}")

      Dim idx As Integer = 1
      Do While IO.File.Exists(String.Format(NomeArquivoNovo, idx))
        idx += 1
      Loop

      ' The file is copied first and then deleted. Any failure is ignored, so the original may
      ' remain while the response still reports the import.
      Try

        IO.File.Copy(NomeArquivo, String.Format(NomeArquivoNovo, idx))
        IO.File.Delete(NomeArquivo)

      Catch ex As Exception

      End Try

    End If

    resp.Rejeitados = Rejeitado
    resp.RegistrosProcessados = lstOffline.Count
    Return resp

  End Function

  '-----------------------------------------------------------

  Public Event Processo(ByVal Passo As Long, ByVal Total As Long, ByVal Mensagem As String)
  Private WithEvents xCOM_OFF As ComunicacaoOffline

  ''' <summary>
  ''' Forwards progress from ComunicacaoOffline, so callers listen to a single event for both
  ''' reading and saving.
  ''' </summary>
  Private Sub xCOM_OFF_Processo(ByVal Passo As Long, ByVal Total As Long, ByVal Mensagem As String) Handles xCOM_OFF.Processo
    RaiseEvent Processo(Passo, Total, Mensagem)
  End Sub

#End Region 'Importar

End Class
