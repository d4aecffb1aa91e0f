' Handles the Inner equipment's offline exchanges: pulling stored punch records, listing,
' deleting, downloading and uploading biometric templates, capturing a fingerprint from a Nitgen
' scanner, building a raw template buffer, and tracking equipment in online mode. Each
' equipment-facing method calls Conectar first, drives a request-then-receive sequence of
' low-level calls, records the first failure in a stuRESPOSTA_OFFLINE and calls Desconectar before
' returning. Punches pulled offline accumulate in the shared RegistrosOffline list until
' ApagaListaDadosOffline empties it. The online-mode methods use the position of an equipment in
' ListaInnersOnline as the index into variaveis_on and lstESTADOS, so all three must stay in the
' same order.
Imports Galnelia.Comum.Equipamentos
Imports Galnelia.Comum.ScannersDigitais.TiposBiometrias
Imports System.Threading
Imports System.IO
Imports Galnelia.Comum.PessoasDigitais
Imports Microsoft.VisualBasic.FileIO
Imports Suprema
Imports System.Data.SqlClient
Imports Galnelia.Comum.Traducao
Imports Comunicador
Imports System.Drawing.Imaging
Imports Galnelia.Comum.Arquivos
Imports System.Text

Partial Public Class Inner
    Implements IEquipamentoOffline

    ''' <summary>
    ''' Collects stored punches one ColetarBilhete call at a time, classifies each by its function
    ''' code, adds it to the punch file and to RegistrosOffline, then saves the file once. With
    ''' NaoConectar true the caller owns the connection, so this method neither connects nor
    ''' disconnects. The returned Resposta carries an error only when the connection fails;
    ''' receiving zero records is not an error.
    ''' </summary>
    Public Function RecebeRegistrosOffline(DadosEquip As Equipamentos.stuEQUIPAMENTO, Optional NaoConectar As Boolean = False) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeRegistrosOffline
        Dim Resposta As New stuRESPOSTA_OFFLINE

        If NaoConectar = False Then
            If Not Conectar(DadosEquip) Then
                Resposta.MensagemErro = mSessao.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
                Resposta.ErroComunicacao = True
                Return Resposta
            End If
        End If

        Dim Config = RetornaConfig(DadosEquip.Config)
        ' Card pattern and digit count are sent before the first ColetarBilhete call, so every
        ' record in this collection is read with this equipment's configuration.
        DefinirPadraoCartao(CByte(Not Config.PadraoTopdata))
        DefinirQuantidadeDigitosCartao(Config.QuantidadeDigitos)

        Dim resp_frame As New StringBuilder
        Dim DadosOffline As New stuDADOSOFFLINE
        Dim QtdRecebidos As UInteger = 0
        Dim InicioMetodo = Now()

        ' Records are buffered in ArquivoBatidas and written only once, by SalvarArquivo after the
        ' loop.
        Dim ArquivoBatidas As New ArquivoDeBatidas(mSessao)

        ' The loop compares Int of the elapsed seconds with this limit. With 15 it keeps retrying
        ' failed reads until 16 whole seconds have passed: at 15.9 s Int gives 15, which is still
        ' within the limit. With 0 it retries only during the first second.
        Dim TempoLimite = If(NaoConectar = True, 0, 15)

        Dim ResFunc, Fun, Mes, Dia, Ano, Hora, Min As Byte
        Dim cod_equip As Integer
        RaiseEvent Mensagem(mSessao.TraduzPalavra("Recebendo registros", False, False) & "...")

        ' The loop keeps going after every successful read, whatever the elapsed time. A failed
        ' read ends it only once the time limit has passed, so a slow device still gets retries
        ' until then.
        Do
            ResFunc = ColetarBilhete(DadosEquip.Codigo, Fun, Mes, Dia, Ano, Hora, Min, resp_frame)
            If ResFunc = RET_COMANDO_OK Then
                QtdRecebidos += 1
                ' The frame must hold at least 16 characters, because Substring(0, 16) throws on a
                ' shorter string.
                DadosOffline.Matricula = resp_frame.ToString.Substring(0, 16)
                ' ColetarBilhete fills its Dia argument into Mes and its Mes argument into Dia, so
                ' Mes holds the day and Dia the month, whatever the machine's culture. For example,
                ' Mes 3, Dia 7 and Ano 24 give 3 July 2024.
                DadosOffline.Data = New Date(2000 + Ano, Dia, Mes)
                ' Time is stored as a zero-padded "HH:mm" text; for example Hora 8 and Min 5 give
                ' "08:05".
                DadosOffline.Hora = Hora.ToString("00") & ":" & Min.ToString("00")
                DadosOffline.EquipamentoID = DadosEquip.ID
                DadosOffline.EquipamentoCodigo = DadosEquip.Codigo
                ' A non-numeric equipment code leaves cod_equip at 0, since TryParse writes 0 when
                ' it fails.
                Integer.TryParse(DadosOffline.EquipamentoCodigo, cod_equip)

                If Fun > 99 Then Fun -= LIMITE_HORARIOS

                ' &HFF marks "no function". It stays in place for entry and exit codes and for any
                ' code above 13.
                DadosOffline.Funcao = &HFF
                ' Codes 0-9 are function records and keep their code. Codes 10 and 12 are entries,
                ' and codes 11 and 13 are exits.
                If Fun < 10 Then
                    'Registro de funcao
                    DadosOffline.Funcao = Fun
                    DadosOffline.TipoRegistro = TiposRegistroAcesso.Registro
                ElseIf Fun = 10 Or Fun = 12 Then
                    'Entrada ou Entrada permitida
                    DadosOffline.TipoRegistro = TiposRegistroAcesso.Entrada
                ElseIf Fun = 11 Or Fun = 13 Then
                    'Saida ou Saida permitida
                    DadosOffline.TipoRegistro = TiposRegistroAcesso.Saida
                End If
                ' Any code above 11 is flagged as denied, so 12 and 13 count as denied entry and
                ' exit.
                DadosOffline.Negado = Fun > 11
                DadosOffline.Confirmado = True

                ' The exit flag is derived from TipoRegistro. Function records are passed with
                ' their own code, while entries and exits are passed with &HFF.
                ArquivoBatidas.InsereRegistro(DadosOffline.Matricula, DadosOffline.Data,
                    DadosOffline.Hora, DadosOffline.TipoRegistro = TiposRegistroAcesso.Saida,
                    cod_equip, CByte(DadosOffline.Funcao), False, False, True, TiposPerifericos.NaoInformado)

                ' RegistrosOffline is never cleared here, so records from repeated calls pile up
                ' until ApagaListaDadosOffline runs.
                RegistrosOffline.Add(DadosOffline)
            End If
        Loop While ResFunc = RET_COMANDO_OK Or Int((Now() - InicioMetodo).TotalSeconds) <= TempoLimite

        ' The file is saved even when no record arrived.
        ArquivoBatidas.SalvarArquivo()

        RaiseEvent Mensagem(
            QtdRecebidos.ToString _
            & " " & mSessao.TraduzPalavra("registros", False, False).ToLower _
            & " " & mSessao.TraduzPalavra("recebidos", False, False).ToLower)

        ' The connection is closed only when this method opened it.
        If NaoConectar = False Then
            Desconectar()
        End If

        Return Resposta
    End Function

    ''' <summary>
    ''' Returns the list object itself, so the caller sees later additions and the effect of
    ''' ApagaListaDadosOffline.
    ''' </summary>
    Public Function RetornaListaDadosOffline() As System.Collections.Generic.List(Of Comum.stuDADOSOFFLINE) Implements IEquipamentoOffline.RetornaListaDadosOffline
        Return RegistrosOffline
    End Function

    Public Sub ApagaListaDadosOffline() Implements IEquipamentoOffline.ApagaListaDadosOffline
        RegistrosOffline.Clear()
    End Sub

    ''' <summary>
    ''' Pages through the device's biometric user list and adds one Topdata row to lista for each
    ''' user received successfully. The received text goes in as both the first and the fifth
    ''' IncluirLinha argument. A failed list request ends the paging quietly, without setting an
    ''' error in Resposta.
    ''' </summary>
    Public Function RecebeListaDigitais(DadosEquip As Equipamentos.stuEQUIPAMENTO, ByRef lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
        Dim Resposta As New stuRESPOSTA_OFFLINE
        Dim cod_equip As Integer = DadosEquip.Codigo

        ''verifica se está conectado
        If Not Conectar(DadosEquip) Then
            Resposta.MensagemErro = mSessao.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Resposta.ErroComunicacao = True
            Return Resposta
        End If

        Dim mensagem As New Text.StringBuilder
        ' The collection must be initialised before TemProximoPacote is first asked whether
        ' packets remain.
        InicializarColetaListaUsuariosBio()

        Do While TemProximoPacote() <> 0
            Dim ret_func As Integer
            ' Each outer pass requests one packet. A non-OK request leaves the outer loop through
            ' Exit Do.
            ret_func = SolicitarListaUsuariosBio(cod_equip)
            If ret_func = RET_COMANDO_OK Then
                'Serve para pegar todos os usuarios de todos os pacotes sem que o inner pare de enviar os pacotes
                Dim data_hora_limite As DateTime = DateTime.Now.AddSeconds(21)

                Do
                    ret_func = ReceberPacoteListaUsuariosBio(cod_equip)
                    ' Users that fail to arrive are skipped; only OK results become rows.
                    Do While TemProximoUsuario() <> 0
                        ret_func = ReceberUsuarioLista(cod_equip, mensagem)
                        If ret_func = RET_COMANDO_OK Then
                            lista.IncluirLinha(mensagem.ToString, "", False, False, mensagem.ToString, ScannersDigitais.TiposBiometrias.Topdata)
                        End If
                    Loop

                Loop While ret_func <> RET_COMANDO_OK And DateTime.Now <= data_hora_limite
            Else
                Exit Do
            End If
        Loop

        ' Rows already added stay in lista even when paging stopped early.
        Desconectar()
        Return Resposta
    End Function

    ''' <summary>
    ''' Lists every biometric user identifier in the same way as RecebeListaDigitais, then asks the
    ''' device to delete each one. A failed request or a failed confirmation stops the deletions and
    ''' sets the error. Users deleted before that point stay deleted. An empty device gives an empty
    ''' list and no error.
    ''' </summary>
    Public Function ApagaDigitaisTodas(DadosEquip As stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE

        Dim Resposta As New stuRESPOSTA_OFFLINE
        Dim cod_equip As Integer = DadosEquip.Codigo

        ''verifica se está conectado
        If Not Conectar(DadosEquip) Then
            Resposta.MensagemErro = mSessao.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Resposta.ErroComunicacao = True
            Return Resposta
        End If

        Dim mensagem As New StringBuilder
        Dim lst_emp As New List(Of String)
        Dim ret_func As Integer
        Dim ctrl_usuario As Byte
        InicializarColetaListaUsuariosBio()

        Do While TemProximoPacote() <> 0
            ret_func = SolicitarListaUsuariosBio(cod_equip)
            If ret_func = 0 Then
                'Serve para pegar todos os usuarios de todos os pacotes sem que o inner pare de enviar os pacotes
                Dim data_hora_limite As DateTime = DateTime.Now.AddSeconds(21)

                Do
                    ret_func = ReceberPacoteListaUsuariosBio(cod_equip)
                    Do While TemProximoUsuario() <> 0
                        ret_func = ReceberUsuarioLista(cod_equip, mensagem)
                        If ret_func = 0 Then
                            lst_emp.Add(mensagem.ToString)
                        End If
                    Loop

                Loop While ret_func <> 0 And DateTime.Now <= data_hora_limite
            Else
                Exit Do
            End If
        Loop

        ' Deletion happens in two steps: SolicitarExclusaoUsuario issues the request, then
        ' UsuarioFoiExcluido must also return OK. The ctrl_usuario value it fills is not read.
        For Each Digital In lst_emp
            ret_func = SolicitarExclusaoUsuario(cod_equip, Digital)
            If ret_func = RET_COMANDO_OK Then
                ret_func = UsuarioFoiExcluido(cod_equip, ctrl_usuario)
                If ret_func <> RET_COMANDO_OK Then
                    Resposta.ErroComunicacao = True
                    Resposta.MensagemErro = mSessao.TraduzPalavra("Não foi possível excluir as digitais", False, False)
                    Exit For
                End If
            Else
                Resposta.ErroComunicacao = True
                Resposta.MensagemErro = mSessao.TraduzPalavra("Não foi possível excluir as digitais", False, False)
                Exit For
            End If
        Next

        Desconectar()
        Return Resposta
    End Function

    ''' <summary>
    ''' Deletes the given identifiers in array order and stops at the first failure, with the same
    ''' two-step request and confirmation used in ApagaDigitaisTodas. An empty array only connects
    ''' and disconnects, and returns no error.
    ''' </summary>
    Public Function ApagaDigitais(DadosEquip As stuEQUIPAMENTO, ListaDigitais() As String) As stuRESPOSTA_OFFLINE
        Dim Resposta As New stuRESPOSTA_OFFLINE
        Dim cod_equip As Integer = DadosEquip.Codigo

        ''verifica se está conectado
        If Not Conectar(DadosEquip) Then
            Resposta.MensagemErro = mSessao.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Resposta.ErroComunicacao = True
            Return Resposta
        End If

        Dim ret_func As Integer
        Dim ctrl_usuario As Byte
        For Each Digital In ListaDigitais
            ret_func = SolicitarExclusaoUsuario(cod_equip, Digital)
            If ret_func = RET_COMANDO_OK Then
                ret_func = UsuarioFoiExcluido(cod_equip, ctrl_usuario)
                If ret_func <> RET_COMANDO_OK Then
                    Resposta.ErroComunicacao = True
                    Resposta.MensagemErro = mSessao.TraduzPalavra("Não foi possível excluir as digitais", False, False)
                    Exit For
                End If
            Else
                Resposta.ErroComunicacao = True
                Resposta.MensagemErro = mSessao.TraduzPalavra("Não foi possível excluir as digitais", False, False)
                Exit For
            End If
        Next

        Desconectar()
        Return Resposta
    End Function

    ''' <summary>
    ''' For each grid row, requests the user by n_identificador and receives its template. The local
    ''' record for that template_codigo is then removed and rebuilt from the row's pessoa_id,
    ''' master, panico and tipo_biometria columns plus the received bytes. The first request or
    ''' receive failure stops the loop; rows processed before it remain stored.
    ''' </summary>
    Public Function RecebeDigitais(DadosEquip As stuEQUIPAMENTO, Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
        Dim Resposta As New stuRESPOSTA_OFFLINE
        Dim cod_equip As Integer = DadosEquip.Codigo
        Dim pessoas_digitais As New PessoasDigitais(mSessao)
        Dim contador_op, ret_func As Integer
        Dim dedo As Byte
        Dim digital As New PessoasDigitais.stuDIGITAL
        ' The 844-byte buffer (indexes 0 to 843) matches the layout CriaTemplateInner builds. The
        ' same array is refilled by every receive and assigned to every stuDIGITAL.
        Dim template_bio(843) As Byte

        ''verifica se está conectado
        If Not Conectar(DadosEquip) Then
            Resposta.MensagemErro = mSessao.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Resposta.ErroComunicacao = True
            Return Resposta
        End If

        For Each LinhaDoGrid As DataRow In Lista.Rows
            contador_op += 1
            RaiseEvent Mensagem(mSessao.TraduzPalavra("Recebendo", False, False) & " " & contador_op.ToString & " " & mSessao.TraduzPalavra("de", False, False) & " " & Lista.Rows.Count.ToString)
            'se foi possivel solicitar o usuario, recebe o pacote
            ret_func = SolicitarUsuarioCadastradoBio(cod_equip, LinhaDoGrid.Item("n_identificador").ToString)
            If ret_func = RET_COMANDO_OK Then
                ret_func = ReceberUsuarioCadastradoBio(cod_equip, dedo, template_bio)
                If ret_func = RET_COMANDO_OK Then
                    ''exclui a digital caso ela já exista
                    pessoas_digitais.ExcluirDigital(LinhaDoGrid.Item("template_codigo").ToString)

                    ''grava no banco de dados
                    digital = New stuDIGITAL
                    ' A DBNull pessoa_id is tested first, because CInt on DBNull.Value would
                    ' throw.
                    If Not LinhaDoGrid.Item("pessoa_id") Is DBNull.Value Then
                        digital.PessoaID = CInt(LinhaDoGrid.Item("pessoa_id"))
                    Else
                        digital.PessoaID = Nothing
                    End If
                    digital.MatriculaDigital = LinhaDoGrid.Item("n_identificador").ToString
                    digital.TemplateCodigo = LinhaDoGrid.Item("template_codigo").ToString
                    digital.Master = CBool(LinhaDoGrid.Item("master"))
                    digital.Panico = CBool(LinhaDoGrid.Item("panico"))
                    ' The finger number returned by the device in dedo is not used; every
                    ' downloaded template is stored as MinimoDireito.
                    digital.Dedo = TiposDeDedos.MinimoDireito
                    digital.Template = template_bio
                    ' The biometric type comes from the grid row, not from the device.
                    digital.TipoBiometria = CType(LinhaDoGrid.Item("tipo_biometria"), ScannersDigitais.TiposBiometrias)
                    pessoas_digitais.IncluirDigital(digital)
                    digital = Nothing
                Else
                    Resposta.ErroComunicacao = True
                    Resposta.MensagemErro = mSessao.TraduzPalavra("Não foi possível receber a digital", False, False)
                    Exit For
                End If
            Else
                Resposta.ErroComunicacao = True
                Resposta.MensagemErro = mSessao.TraduzPalavra("Não foi possível receber a digital", False, False)
                Exit For
            End If
        Next

        Desconectar()
        Return Resposta
    End Function

    ''' <summary>
    ''' Uploads templates: for each row it reads the stored template bytes by template_codigo,
    ''' deletes that identifier on the device, then sends the bytes and waits for confirmation. Any
    ''' failure, including a template missing from the local database, stops the loop with the same
    ''' error message. Rows sent before the failure remain on the device.
    ''' </summary>
    Public Function EnviaDigitais(DadosEquip As stuEQUIPAMENTO, Lista As DataTableListaDigitais) As stuRESPOSTA_OFFLINE
        Dim Resposta As New stuRESPOSTA_OFFLINE
        Dim SQL As New Consultas(mSessao)
        Dim cod_equip As Integer = DadosEquip.Codigo
        Dim dedo As Byte
        Dim ret_func, contador_op As Integer

        ''verifica se está conectado
        If Not Conectar(DadosEquip) Then
            Resposta.MensagemErro = mSessao.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Resposta.ErroComunicacao = True
            Return Resposta
        End If

        For Each linha_digital As DataRow In Lista.Rows
            contador_op += 1
            RaiseEvent Mensagem(mSessao.TraduzPalavra("Enviando", False, False) & " " & contador_op.ToString & " " & mSessao.TraduzPalavra("de", False, False) & " " & Lista.Rows.Count.ToString)
            Dim template As Byte()
            ' Single quotes are doubled so the code stays inside the SQL literal; for example O'X
            ' becomes 'O''X'.
            Using dttemplate As DataTable = SQL.RetornaTabela("select template from pessoas_digitais where template_codigo = '" & linha_digital.Item("template_codigo").ToString.Replace("'", "''") & "'", 0, False)
                ' When no local template exists for this template_codigo, the upload ends
                ' with an error response.
                If dttemplate.Rows.Count = 0 Then
                    Resposta.ErroComunicacao = True
                    Resposta.MensagemErro = mSessao.TraduzPalavra("Não foi possível enviar", False, False) & " " & mSessao.TraduzPalavra("a", False, False).ToLower & " " & mSessao.TraduzPalavra("digital", False, False).ToLower
                    Exit For
                End If
                ' If several rows share the template_codigo, only the first row's template is
                ' sent.
                template = dttemplate.Rows(0).Item("template")
            End Using

            'exclui a digital do inner para evitar duplicacao
            ret_func = SolicitarExclusaoUsuario(cod_equip, linha_digital.Item("template_codigo").ToString)
            If ret_func <> RET_COMANDO_OK Then
                Resposta.ErroComunicacao = True
                Resposta.MensagemErro = mSessao.TraduzPalavra("Não foi possível enviar", False, False) & " " & mSessao.TraduzPalavra("a", False, False).ToLower & " " & mSessao.TraduzPalavra("digital", False, False).ToLower
                Exit For
            End If

            ret_func = EnviarUsuarioBio(cod_equip, template)
            If ret_func = RET_COMANDO_OK Then
                ' The send counts as done only when UsuarioFoiEnviado also returns OK. The dedo
                ' value it fills is not read.
                ret_func = UsuarioFoiEnviado(cod_equip, dedo)
                If ret_func <> RET_COMANDO_OK Then
                    Resposta.ErroComunicacao = True
                    Resposta.MensagemErro = mSessao.TraduzPalavra("Não foi possível enviar", False, False) & " " & mSessao.TraduzPalavra("a", False, False).ToLower & " " & mSessao.TraduzPalavra("digital", False, False).ToLower
                    Exit For
                End If
            Else
                Resposta.ErroComunicacao = True
                Resposta.MensagemErro = mSessao.TraduzPalavra("Não foi possível enviar", False, False) & " " & mSessao.TraduzPalavra("a", False, False).ToLower & " " & mSessao.TraduzPalavra("digital", False, False).ToLower
                Exit For
            End If
        Next

        Desconectar()

        Return Resposta
    End Function

    ''' <summary>
    ''' Opens the first device found automatically and captures a fingerprint with no visible
    ''' window. When TemplateComparar is given, it converts that template from FIM01_HV and verifies
    ''' the capture against it. It then exports the capture as a FIM01_HV template, reads its
    ''' quality and converts the raw image to JPEG. Each step runs only after the previous step
    ''' returned 0. The first nonzero code is described in MensagemFalha and sets Falha, and every
    ''' later step is skipped.
    ''' </summary>
    Public Function CapturaScannerNitgen(Optional ByVal TemplateComparar() As Byte = Nothing) As ScannersDigitais.TemplateScanner
        Dim Captura As New ScannersDigitais.TemplateScanner

        With Captura
            Dim NBioAPI As New NITGEN.SDK.NBioBSP.NBioAPI()
            Dim Exports As New NITGEN.SDK.NBioBSP.NBioAPI.Export(NBioAPI)
            Dim wndOption As New NITGEN.SDK.NBioBSP.NBioAPI.Type.WINDOW_OPTION
            Dim CapturedFIR As New NITGEN.SDK.NBioBSP.NBioAPI.Type.HFIR
            Dim imagemHFIR As New NITGEN.SDK.NBioBSP.NBioAPI.Type.HFIR
            Dim NewFIR As New NITGEN.SDK.NBioBSP.NBioAPI.Type.HFIR
            Dim retorno As UInt32
            Dim vb6fir As NITGEN.SDK.NBioBSP.NBioAPI.Type.FIR_HEADER
            Dim exportData As NITGEN.SDK.NBioBSP.NBioAPI.Export.EXPORT_DATA
            Dim imageData As NITGEN.SDK.NBioBSP.NBioAPI.Export.EXPORT_AUDIT_DATA

            ' The JPEG encoder writes into this fixed 180000-byte buffer; JpgBufferSize receives
            ' the encoded length.
            Dim JpgBuffer(180000 - 1) As Byte
            Dim JpgBufferSize As Integer

            wndOption.WindowStyle = NITGEN.SDK.NBioBSP.NBioAPI.Type.WINDOW_STYLE.INVISIBLE
            wndOption.Option2 = New NITGEN.SDK.NBioBSP.NBioAPI.Type.WINDOW_OPTION_2

            retorno = NBioAPI.OpenDevice(NITGEN.SDK.NBioBSP.NBioAPI.Type.DEVICE_ID.AUTO)

            If retorno <> 0 Then
                .MensagemFalha = NITGEN.SDK.NBioBSP.NBioAPI.Error.GetErrorDescription(retorno)
                .Falha = True
            Else
                retorno = NBioAPI.Capture(NITGEN.SDK.NBioBSP.NBioAPI.Type.FIR_PURPOSE.VERIFY, CapturedFIR, -1, imagemHFIR, wndOption)

                If retorno <> 0 Then
                    ' The device is closed on the capture-failure path too, so it is not left open
                    ' before the error is reported.
                    NBioAPI.CloseDevice(NITGEN.SDK.NBioBSP.NBioAPI.Type.DEVICE_ID.AUTO)
                    .MensagemFalha = NITGEN.SDK.NBioBSP.NBioAPI.Error.GetErrorDescription(retorno)
                    .Falha = True
                Else
                    retorno = NBioAPI.CloseDevice(NITGEN.SDK.NBioBSP.NBioAPI.Type.DEVICE_ID.AUTO)

                    If retorno <> 0 Then
                        .MensagemFalha = NITGEN.SDK.NBioBSP.NBioAPI.Error.GetErrorDescription(retorno)
                        .Falha = True
                    Else

                        ' A mismatch sets Falha with a translated message while retorno stays 0.
                        ' That Falha skips the export, so no Template is returned for a print that
                        ' does not match.
                        If Not TemplateComparar Is Nothing Then
                            retorno = Exports.FDxToNBioBSP(TemplateComparar, NITGEN.SDK.NBioBSP.NBioAPI.Type.MINCONV_DATA_TYPE.MINCONV_TYPE_FIM01_HV, NITGEN.SDK.NBioBSP.NBioAPI.Type.FIR_PURPOSE.VERIFY, NewFIR)

                            If retorno <> 0 Then
                                .MensagemFalha = NITGEN.SDK.NBioBSP.NBioAPI.Error.GetErrorDescription(retorno)
                                .Falha = True
                            Else
                                Dim OutputObject As Boolean
                                retorno = NBioAPI.VerifyMatch(CapturedFIR, NewFIR, OutputObject, Nothing)

                                If retorno <> 0 Then
                                    .MensagemFalha = NITGEN.SDK.NBioBSP.NBioAPI.Error.GetErrorDescription(retorno)
                                    .Falha = True
                                ElseIf Not OutputObject Then
                                    .MensagemFalha = mSessao.TraduzPalavra("As digitais não conferem", False, False)
                                    .Falha = True
                                End If
                            End If
                        End If

                        If Not .Falha Then
                            retorno = Exports.NBioBSPToFDx(CapturedFIR, exportData, NITGEN.SDK.NBioBSP.NBioAPI.Type.MINCONV_DATA_TYPE.MINCONV_TYPE_FIM01_HV)

                            If retorno <> 0 Then
                                .MensagemFalha = NITGEN.SDK.NBioBSP.NBioAPI.Error.GetErrorDescription(retorno)
                                .Falha = True
                            Else
                                ' Only the first template of the first finger is kept.
                                .Template = exportData.FingerData(0).Template(0).Data

                                retorno = NBioAPI.GetHeaderFromHandle(CapturedFIR, vb6fir)

                                If retorno <> 0 Then
                                    .MensagemFalha = NITGEN.SDK.NBioBSP.NBioAPI.Error.GetErrorDescription(retorno)
                                    .Falha = True
                                Else
                                    .Qualidade = vb6fir.Quality

                                    retorno = Exports.NBioBSPToImage(imagemHFIR, imageData)

                                    If retorno <> 0 Then
                                        .MensagemFalha = NITGEN.SDK.NBioBSP.NBioAPI.Error.GetErrorDescription(retorno)
                                        .Falha = True
                                    Else
                                        ' The raw grey image is encoded at JPEG quality 75.
                                        retorno = NBioAPI_ImgConvRawToJpgBuf(imageData.AuditData(0).Image(0).Data, imageData.ImageWidth, imageData.ImageHeight, 75, JpgBuffer, JpgBufferSize)

                                        If retorno <> 0 Then
                                            .MensagemFalha = NITGEN.SDK.NBioBSP.NBioAPI.Error.GetErrorDescription(retorno)
                                            .Falha = True
                                        Else

                                            ' The MemoryStream is left open, because GDI+ requires
                                            ' the source stream to stay open for as long as an
                                            ' Image loaded from it is used.
                                            Dim jpgstream As New MemoryStream(JpgBuffer)
                                            .Imagem = Image.FromStream(jpgstream)

                                        End If
                                    End If
                                End If

                            End If
                        End If

                    End If

                End If

            End If

            wndOption = Nothing
            Exports = Nothing
            NBioAPI = Nothing

            ' retorno holds the code of the step that failed, or 0 when every step succeeded, so
            ' this flag reflects only that final code.
            If retorno = 515 Then
                .OcorreuTimeout = True
            End If
        End With

        Return Captura
    End Function

    ''' <summary>
    ''' Builds an 844-byte record: byte 0 is zero, and bytes 1-10 hold the identifier as character
    ''' codes. Bytes 11-27 are left zero. Bytes 28-431 and 432-835 take the first 404 bytes of
    ''' Template1 and Template2, bytes 836-842 hold the current date and time, and byte 843 is zero.
    ''' Each template must hold at least 404 bytes, or the copy goes out of range.
    ''' </summary>
    Public Function CriaTemplateInner(ByVal NIdentificador As String, ByVal Template1() As Byte, ByVal Template2() As Byte) As Byte()
        Dim x As Integer
        Dim Buf(843) As Byte
        Dim data As Date

        Buf(0) = 0
        ' Identifiers longer than 10 characters keep their first 10. Shorter ones are left-padded
        ' with zeros; for example "1234" becomes "0000001234".
        If NIdentificador.Length > 10 Then NIdentificador = NIdentificador.Substring(0, 10)
        NIdentificador = NIdentificador.PadLeft(10, "0"c)
        For x = 1 To 10
            Buf(x) = Asc(NIdentificador.Chars(x - 1))
        Next x

        For x = 28 To 431
            Buf(x) = Template1(x - 28)
        Next x

        For x = 432 To 835
            Buf(x) = Template2(x - 432)
        Next x

        data = Now

        ' The year is split into a quotient and a remainder by LIMITE_HORARIOS. Buf(836) times
        ' LIMITE_HORARIOS plus Buf(837) gives the year back.
        Buf(836) = data.Year \ LIMITE_HORARIOS
        Buf(837) = data.Year Mod LIMITE_HORARIOS
        Buf(838) = data.Month
        Buf(839) = data.Day
        Buf(840) = data.Hour
        Buf(841) = data.Minute
        Buf(842) = data.Second
        Buf(843) = 0

        Return Buf
    End Function

    ''' <summary>
    ''' The equipment's position in ListaInnersOnline becomes its index into variaveis_on and
    ''' lstESTADOS. A TempoMsg of 0 is replaced by 3 before the equipment is stored.
    ''' </summary>
    Public Sub InsereInnerOnline(ByVal Equip As Equipamentos.stuEQUIPAMENTO)
        If Equip.TempoMsg = 0 Then Equip.TempoMsg = 3

        ListaInnersOnline.Add(Equip)
    End Sub

    Public Function TotalInnersOnline() As Integer
        Return ListaInnersOnline.Count
    End Function

    ''' <summary>
    ''' Finds the first online equipment with this ID and clears both its pause and its
    ''' no-communication flags. It does nothing when the ID is absent or variaveis_on has not been
    ''' created.
    ''' </summary>
    Public Sub DespausarComunicacao(ByVal EquipamentoID As Integer)
        Dim i, index As Integer
        index = -1
        For i = 0 To ListaInnersOnline.Count - 1
            If ListaInnersOnline.Item(i).ID = EquipamentoID Then
                index = i
                Exit For
            End If
        Next

        If index <> -1 Then
            If Not variaveis_on Is Nothing Then
                variaveis_on(index).nao_comunicar = False
                variaveis_on(index).pausar = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the equipment as paused and sets its state to ConfigurarOff. It then polls
    ''' nao_comunicar every 250 ms, at most 20 times, so it waits up to about 5 seconds. It returns
    ''' early once the flag is true, and immediately when the ID is not in the list. When
    ''' variaveis_on is Nothing the flag can never be read, so the full 5 seconds always elapse.
    ''' </summary>
    Public Sub PausarComunicacao(ByVal EquipamentoID As Integer)
        Dim i, index, j As Integer
        index = -1
        For i = 0 To ListaInnersOnline.Count - 1
            If ListaInnersOnline.Item(i).ID = EquipamentoID Then
                index = i
                Exit For
            End If
        Next

        If index <> -1 Then
            If Not variaveis_on Is Nothing Then
                variaveis_on(index).pausar = True
            End If

            If Not lstESTADOS Is Nothing Then
                lstESTADOS(index) = EstadoOnline.ConfigurarOff
            End If

            For j = 1 To 20
                If variaveis_on IsNot Nothing AndAlso variaveis_on(index).nao_comunicar Then
                    Exit For
                End If

                Thread.Sleep(250)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Resets the online state at index to its idle values. variaveis_on must exist and index must
    ''' be a valid position shared with ListaInnersOnline. The entry modes are re-sent only when a
    ''' function or a biometric card was used and the caller did not pass NaoEnviarFormasEntrada.
    ''' The tempo field is reset in every case.
    ''' </summary>
    Private Sub LimparVariaveis(ByVal index As Integer, Optional ByVal NaoEnviarFormasEntrada As Boolean = False)
        'NaoEnviarFormasEntrada: Utilizar esse parametro quando não tiver ninguem com o cartao

        variaveis_on(index).funcao = &HFF
        variaveis_on(index).master = False
        variaveis_on(index).lado_prox = ""
        variaveis_on(index).forcar_uso_teclado = False
        variaveis_on(index).PerifericoEntrada = TiposPerifericos.NaoInformado

        If variaveis_on(index).usou_funcao Or Not String.IsNullOrEmpty(variaveis_on(index).cartao_bio) Then
            'Caso tenha enviado alguma função ou digital, manda as formas de entrada para restaurar
            If Not NaoEnviarFormasEntrada Then
                'Enviar formas de entrada
                Dim Config = RetornaConfig(ListaInnersOnline(index).Config)
                Dim HabilitarTeclado As Byte = CByte(Config.HabilitarTeclado)

                ' A keyboard setting of 1 becomes 2 when digits are to be hidden. For example,
                ' HabilitarTeclado 1 with OcultarDigitos true sends 2, while 0 is sent unchanged.
                If HabilitarTeclado = 1 AndAlso Config.OcultarDigitos Then
                    HabilitarTeclado = 2
                End If

                ' Integer.Parse throws a FormatException when the equipment code is not numeric,
                ' so this call requires a numeric Codigo.
                EnviarFormasEntradasOnLine(Integer.Parse(ListaInnersOnline(index).Codigo),
                                           Config.QuantidadeDigitos,
                                           HabilitarTeclado,
                                           RetornaFormasEntradas(Config),
                                           10, 17)
            End If

            ' The card and function markers are cleared only inside this branch, because outside
            ' it they are already empty or false.
            variaveis_on(index).cartao_bio = ""
            variaveis_on(index).usou_funcao = False

        End If

        variaveis_on(index).tempo = 0
    End Sub

End Class
