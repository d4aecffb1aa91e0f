''' <summary>
''' Keeps a text log of communication traffic in a "LogComunicacao" folder under the session's
''' application path. The constructor makes sure the folder exists and fixes the file name from the
''' minute the instance is created, so every line that instance writes goes to the same file. The
''' first SalvarLinha stamps a line with the time and a direction marker and appends it. The second
''' builds a fixed-width record from access-event fields and hands it to the first as received data.
''' Folder creation and each append run under a lock on the class type, which all instances share.
''' </summary>
Public Class LogComunicacao

    Private mSessao As Sessao
    Private nome_arquivo As String


    Public Sub New(ByVal sessao As Sessao)
        mSessao = sessao

        ' The lock is on the type, not on the instance, so instances created at the same time do
        ' not race on the existence check and the creation.
        SyncLock GetType(LogComunicacao)
            If Not IO.Directory.Exists(sessao.CaminhoApp & "LogComunicacao\") Then
                IO.Directory.CreateDirectory(sessao.CaminhoApp & "LogComunicacao\")
            End If
        End SyncLock

        ' The name goes only down to the minute, so two instances created in the same minute write
        ' to one file. The shared lock in SalvarLinha keeps their lines from interleaving.
        nome_arquivo = "log-comu " & Now.ToString("dd-MM-yyyy HH-mm") & ".txt"
    End Sub

    Public Sub SalvarLinha(ByVal tipo As TipoPacoteRegistro, ByVal dados As String)
        Dim sb As New System.Text.StringBuilder
        sb.Append(Now.ToString("dd/MM/yyyy HH:mm:ss"))
        ' Any other value gets no direction marker: the line goes straight from the time to the
        ' data.
        Select Case tipo
            Case TipoPacoteRegistro.Recebidos
                sb.Append(" - IN  > ")
            Case TipoPacoteRegistro.Enviados
                sb.Append(" - OUT > ")
            Case TipoPacoteRegistro.Evento
                sb.Append(" - EVT > ")
        End Select
        sb.Append(dados)

        SyncLock GetType(LogComunicacao)
            ' Passing True opens the file in append mode and creates it if it is missing. The file
            ' is opened and closed for every line, so nothing stays open between calls.
            Using sw As New IO.StreamWriter(mSessao.CaminhoApp & "LogComunicacao\" & nome_arquivo, True)
                sw.WriteLine(sb)
                sw.Close()
            End Using
        End SyncLock
    End Sub

    Public Sub SalvarLinha(ByVal n_identificador As String, ByVal data As Date, ByVal hora As String, ByVal EquipamentoCodigo As String, ByVal master As Boolean, ByVal funcao As Byte, ByVal negado As Boolean, ByVal saida As Boolean, ByVal confirmado As Boolean, ByVal EquipamentoID As Integer, Optional ByVal Henry7xIndex As Integer = 0, Optional ByVal TipoPeriferico As TiposPerifericos = TiposPerifericos.NaoInformado, Optional ByVal Obs As String = "")
        Dim dados As New Text.StringBuilder
        ' The equipment ID is zero-padded to five digits, so 42 becomes "00042" and the columns
        ' line up.
        dados.Append(EquipamentoID.ToString("00000"))
        dados.Append(" "c)
        Dim replaceChar As Char
        If IsNumeric(n_identificador) Then
            replaceChar = "0"c
        Else
            replaceChar = " "c
        End If
        ' This left-pads the identifier to 20 characters, with zeros when it is numeric and spaces
        ' otherwise. For example, "123" becomes seventeen zeros followed by 123.
        dados.Append(StrDup(20 - n_identificador.Length, replaceChar))
        dados.Append(n_identificador)
        dados.Append(" "c)
        dados.Append(data.ToString("dd/MM/yyyy"))
        dados.Append(" "c)
        dados.Append(hora)
        dados.Append(" "c)
        If saida Then
            dados.Append("S ")
        Else
            dados.Append("E ")
        End If
        dados.Append(EquipamentoCodigo.PadRight(5))
        dados.Append(" "c)
        ' A function of 255 means none. Four spaces take the place of the three digits and their
        ' separator, so the later columns stay aligned.
        If funcao = 255 Then
            dados.Append(StrDup(4, " "c))
        Else
            dados.Append(funcao.ToString("000"))
            dados.Append(" "c)
        End If
        If master Then
            dados.Append("1 ")
        Else
            dados.Append("0 ")
        End If
        If negado Then
            dados.Append("N ")
        Else
            dados.Append("L ")
        End If
        If confirmado Then
            dados.Append("1")
        Else
            dados.Append("0")
        End If
        dados.Append(" "c)
        dados.Append(Henry7xIndex.ToString("000"))
        dados.Append(" "c)
        dados.Append(CType(TipoPeriferico, Byte).ToString)
        dados.Append(" "c)
        dados.Append(Obs)
        ' Every record built here is logged with the IN marker.
        SalvarLinha(TipoPacoteRegistro.Recebidos, dados.ToString)
    End Sub
End Class
