' Buffers punch records in memory and writes them as fixed-layout text lines to a new timestamped
' file under the "Recebidos" folder of the session's application path. Callers add records with
' either InsereRegistro overload and then call SalvarArquivo, which writes every buffered record
' in insertion order and then empties the buffer. A process-wide lock on the class type serializes
' saves across all instances.
Imports System.IO

Public Class ArquivoDeBatidas
  ''' <summary>
  ''' One buffered record. A non-empty aviso replaces the function, master, denied, confirmed and
  ''' peripheral columns in the written line.
  ''' </summary>
  Private Structure sRegistro
    Public n_identificador As String
    Public data As Date
    Public hora As String
    Public saida As Boolean
    Public equipamento As Integer
    Public funcao As Byte
    Public master As Boolean
    Public negado As Boolean
    Public confirmado As Boolean
    Public tipoPeriferico As TiposPerifericos
    Public aviso As String
  End Structure

  Private mSessao As Sessao
  Private lstRegistros As New List(Of sRegistro)

  Public Sub New(ByVal sessao As Sessao)
    mSessao = sessao
  End Sub

  Public Sub InsereRegistro(ByVal n_identificador As String, ByVal data As DateTime, ByVal hora As String, ByVal saida As Boolean, ByVal equipamento As Integer, ByVal funcao As Byte, ByVal master As Boolean, ByVal negado As Boolean, ByVal confirmado As Boolean, ByVal Periferico As TiposPerifericos)
    lstRegistros.Add(New sRegistro() With {.n_identificador = n_identificador, .data = data, .hora = hora, .saida = saida, .equipamento = equipamento, .funcao = funcao, .master = master, .negado = negado, .confirmado = confirmado, .tipoPeriferico = Periferico})
  End Sub

  ''' <summary>
  ''' Notice overload: funcao, master, negado, confirmado and tipoPeriferico keep their default
  ''' values, and aviso supplies the tail of the written line.
  ''' </summary>
  Public Sub InsereRegistro(ByVal n_identificador As String, ByVal data As DateTime, ByVal hora As String, ByVal saida As Boolean, ByVal equipamento As Integer, ByVal aviso As String)
    lstRegistros.Add(New sRegistro() With {.n_identificador = n_identificador, .data = data, .hora = hora, .saida = saida, .equipamento = equipamento, .aviso = aviso})
  End Sub

  Public Sub LimparRegistros()
    lstRegistros.Clear()
  End Sub

  Public Sub SalvarArquivo()
    ' Locking on the type object rather than the instance keeps saves from separate instances from
    ' interleaving in the same file.
    SyncLock GetType(ArquivoDeBatidas)
      If Not Directory.Exists(mSessao.CaminhoApp & "Recebidos\") Then
        Directory.CreateDirectory(mSessao.CaminhoApp & "Recebidos\")
      End If

      Dim sw As System.Text.StringBuilder = New System.Text.StringBuilder()

      ' The file name has one-second resolution, and append mode is on, so two saves in the same
      ' second add to one file instead of overwriting it.
      Using arq As StreamWriter = New StreamWriter(mSessao.CaminhoApp & "Recebidos\" & Now.ToString("dd-MM-yyyy HH-mm-ss") & ".txt", True)
        For Each Registro As sRegistro In lstRegistros
          ' Clearing the builder here reuses one buffer for every line.
          sw.Length = 0
          Dim c As Char

          If IsNumeric(Registro.n_identificador) Then
            c = "0"c
          Else
            c = " "c
          End If

          ' Pads the identifier to 20 characters: zeros for numeric ids ("1234" becomes sixteen
          ' zeros followed by "1234"), spaces otherwise.
          sw.Append(StrDup(20 - Registro.n_identificador.Length, c))
          sw.Append(Registro.n_identificador)
          sw.Append(" ")
          sw.Append(Registro.data.ToString("dd/MM/yyyy"))
          sw.Append(" ")
          sw.Append(Registro.hora)
          sw.Append(" ")

          If Registro.saida Then
            sw.Append("S ")
          Else
            sw.Append("E ")
          End If

          sw.Append(Registro.equipamento.ToString("00000"))
          sw.Append(" ")

          If Not String.IsNullOrEmpty(Registro.aviso) Then
            sw.Append(Registro.aviso)
          Else
            ' A function of 255 writes four blanks, the same width as "000 ", so the columns that
            ' follow stay aligned.
            If Registro.funcao = 255 Then
              sw.Append(StrDup(4, " "c))
            Else
              sw.Append(Registro.funcao.ToString("000"))
              sw.Append(" ")
            End If

            If Registro.master Then
              sw.Append("1 ")
            Else
              sw.Append("0 ")
            End If

            If Registro.negado Then
              sw.Append("N ")
            Else
              sw.Append("L ")
            End If

            If Registro.confirmado Then
              sw.Append("1")
            Else
              sw.Append("0")
            End If

            sw.Append(" ")
            sw.Append(CType(Registro.tipoPeriferico, Byte).ToString)
          End If

          arq.WriteLine(sw.ToString)
        Next

        arq.Close()
      End Using

      ' Runs only after a successful write, so records stay buffered if writing throws.
      LimparRegistros()
    End SyncLock
  End Sub
End Class
