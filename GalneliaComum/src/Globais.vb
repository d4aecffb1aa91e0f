' Declares the shared vocabulary for the access-control devices: enums for actions, card states,
' models, directions, message modes and communication results, and structures for cards, users,
' device settings, schedules and online access events. HenrySF then implements the same
' offline-device interface by running the external MSuper.exe and exchanging text files with it.
' To send the clock, it runs the program with a leading "5" and expects a per-device file to
' appear, overwrites that file with the current time, and runs it again with "4". To collect
' punches, it runs with "1", parses RegistrosSF.txt into ListaDadosOffline and an
' ArquivoDeBatidas, and then runs with "2". ListaDadosOffline keeps growing across calls until
' ApagaListaDadosOffline clears it.
Partial Public Class HenryPrimmeAcesso
  Implements IEquipamentoOffline

  ''' <summary>
  ''' None of these enums set explicit values, so each member's number is its position from zero.
  ''' Inserting or reordering members changes the numbers of every member after it.
  ''' </summary>
  Public Enum TipoAcao As Integer
    Inclusao
    Alteracao
    Exclusao
    LimparLista
  End Enum
  ''' <summary>
  ''' Stored as Byte, so these enums range from 0 to 3.
  ''' </summary>
  Public Enum TiposValidacoes As Byte
    Offline
    Online
    OnOff
    ModoAcessoProx
  End Enum

  Public Enum TipoEstadoCartao As Integer
    Livre
    Ativo
    Bloqueado
  End Enum

  Public Enum TiposGravacaoRegistro As Byte
    Todos
    Nenhum
    Negados
    Liberados
  End Enum

  Public Enum TiposLuminosidade As Byte
    Interna
    Externa
  End Enum

  Public Enum PosicaoCartao As Integer
    Fora
    Dentro
    MantemUltimoEstado
  End Enum

  Public Enum TiposStatus As Byte
    QtdeDigitais
    QtdeUsuarios
    QtdeRegistrosTotais
    QtdeRegistrosNaoColetados
    QtdeCartoesCadastrados
    EquipamentoBloqueado
  End Enum

  Public Enum TiposModelo As Byte
    PRIMMEACESSO
    PRIMME
    PRIMME2
    ARGOS
    PRISMA2
  End Enum

  Public Enum TipoCartao As Integer
    Empregado
    Terceiro
    Parceiro
    Visitante
    Provisorio
    CrachMestre
    Outros
    CrachMestreNivel1
    CrachMestreNivel2
    CrachMestreNivel3
    RelogiosColetores
  End Enum
  ''' <summary>
  ''' The trailing comments give the positional value of each member. Personalizada (2) is the mode
  ''' paired with the ...Personalizada text fields in sDadosConfigs.
  ''' </summary>
  Public Enum TipoMensagensPadrao As Byte
    Desativada '0
    Matricula '1
    Personalizada '2
    Saudacao '3
    DataHora '4
    NomeDoEmpregado '5
  End Enum
  Public Enum TipoAcessoUsuario As Byte
    BloquearNaoCadastrados
    LivreNaoCadastrados
    LivreTodos
  End Enum

  ''' <summary>
  ''' Same member order as the first three members of TipoAcao, but a separate type, so converting
  ''' between the two needs an explicit cast.
  ''' </summary>
  Public Enum TiposAcaoUsuario As Integer
    Inclusao
    Alteracao
    Exclusao
  End Enum

  Public Enum TiposDirecoes As Byte
    Bloqueado
    Ambos
    Entrada
    Saida
  End Enum

  Public Enum TiposComunicacao As Byte
    Serial
    Serial485
    TCPIP
    Wifi
    GPRS
  End Enum

  Public Enum ResultadosComunicacao As Byte
    OK
    NaoConectado
    FalhaAoEnviarDados
    FalhaAoReceberDados
    DadosRecebidosForamInsuficientes
    HouveErroComunicacao
    RespostaNaComunicacaoInvalida
    HouveErroDecodificar
    NumeroMaximoDeEnvioDeUsuarios
    UsuarioNaoEncontrandoNoEquipamento
  End Enum

  Public Enum ResultadoConectar As Byte
    OK
    IPNaoInformado
    PortaNaoInformada
    FalhaAoConectar
  End Enum

  ''' <summary>
  ''' One card as the device sees it. Horários and escalas are held as a count string plus a
  ''' references string, not as lists, so the two must be kept consistent by whoever fills them.
  ''' </summary>
  Public Structure sCartao
    Public Acao As TipoAcao
    Public Indice As String
    Public NumeroCartao As String
    Public ValidadeInicio As DateTime
    Public ValidadeFim As DateTime
    Public Estado As TipoEstadoCartao
    Public Tipo As TipoCartao
    Public VerificaDigital As Boolean
    Public Senha As String
    Public SenhaPanico As String
    Public Rele1 As Boolean
    Public Rele2 As Boolean
    Public Rele3 As Boolean
    Public SequenciaDeAcesso As String
    Public Posicao As PosicaoCartao
    Public QuantidadesDeHorariosExistentesNoCartao As String
    Public ReferenciasDeHorarios As String
    Public QuantidadesDeEscalasExistentesNoCartao As String
    Public ReferenciasDeEscalas As String
    Public SenhaSegura As Boolean
  End Structure

  ''' <summary>
  ''' QuantReferencias is an Integer count, while Referencias holds the items as one string. The
  ''' card travels embedded as a value copy, so changing the Cartao of a copy does not affect the
  ''' original.
  ''' </summary>
  Public Structure sDadosUsuario
    Public Acao As TiposAcaoUsuario
    Public Indice As String
    Public Nome As String
    Public QuantReferencias As Integer
    Public Referencias As String
    Public Cartao As sCartao
  End Structure

  ''' <summary>
  ''' Holds the complete device configuration in one value type. It combines network, serial,
  ''' biometric, reader, relay and display settings, and each line of the entry and exit messages
  ''' has a TipoMensagensPadrao mode plus a text that goes with the Personalizada mode.
  ''' </summary>
  Public Structure sDadosConfigs
    Public NumeroEquipamento As Byte
    Public MensagemDisplay As String
    Public BeepTeclado As Boolean
    Public Volume As Byte
    Public GerenciamentoInteligente As Boolean
    Public SenhaMenu As String
    Public LayoutTeclado As ConfiguracoesLayoutTeclado
    Public LeitorVerificaBiometria As Boolean
    Public Modelo As TiposModelo
    Public LeitorCartao As ConfiguracoesLeitores
    Public VersaoProduto As String
    Public VersaoProtocolo As String
    Public CadastroAutomatico As Boolean
    Public TipoValida As TiposValidacoes
    Public RegistrosGravados As TiposGravacaoRegistro
    Public ValidacaoOff As Boolean
    Public TimeoutOn As Integer
    Public LatenciaOff As UInt16
    Public TempoPassBack As UInteger
    Public DirecaoPassBack As Boolean
    Public VerificaValidade As Boolean
    Public VerificaHorarios As Boolean
    Public GravacaoCiclica As Boolean
    Public AcessoUsuario As TipoAcessoUsuario
    Public AtivaMaster As Boolean
    Public IP As String
    Public MascaraSubRede As String
    Public DNS As String
    Public GateWay As String
    Public MAC As String
    Public PortaTCP As UInt16
    Public VelocidadeSerial As Integer
    Public TipoComunicacao As TiposComunicacao
    Public ConexaoSegura As Boolean
    Public IPConexaoSegura As String
    Public CriptografiaAtivida As Boolean
    Public CriptografiaChave As String
    Public DHCP As Boolean
    Public DesativarICMP As Boolean
    Public DSPSensibilidade As Byte
    Public DSPSeguranca As Byte
    Public DSPQualidadeImagem As Byte
    Public DSPModoRapido As Byte
    Public QualidadeMinimaCadastro As Byte
    Public AutoOn As Boolean
    Public Bio1N As Boolean
    Public Luminosidade As TiposLuminosidade
    Public Leitor1 As sConfigLeitor
    Public Leitor2 As sConfigLeitor
    Public LeitorBiometria As sConfigLeitorBio
    Public DirecaoTeclado As sConfigDirecaoTeclado
    Public ConfigEntradaDigital1 As sConfigEntradaDig
    Public ConfigEntradaDigital2 As sConfigEntradaDig
    Public Rele1 As sConfigRele
    Public Rele2 As sConfigRele
    Public Rele3 As sConfigRele
    Public TamperExterno As ConfiguracoesTamper
    Public HorariosVerao As sDadosDataHora
    Public MensagemEntradaLinha1 As TipoMensagensPadrao
    Public MensagemEntradaLinha1Personalizada As String
    Public MensagemEntradaLinha2 As TipoMensagensPadrao
    Public MensagemEntradaLinha2Personalizada As String
    Public MensagemSaidaLinha1 As TipoMensagensPadrao
    Public MensagemSaidaLinha1Personalizada As String
    Public MensagemSaidaLinha2 As TipoMensagensPadrao
    Public MensagemSaidaLinha2Personalizada As String
    ''' <summary>
    ''' The only Long in the structure. It holds the last punch index, so it can grow past what the
    ''' smaller numeric fields could hold.
    ''' </summary>
    Public UltimoIndiceBatidas As Long
  End Structure

  Public Structure sDadosDataHora
    Public DataHora As DateTime
    Public VeraoInicio As DateTime
    Public VeraoFim As DateTime
  End Structure

  ''' <summary>
  ''' Private to the class; pairs an error flag with the raw bytes of a read.
  ''' </summary>
  Private Structure sDadosLeitura
    Public Erro As Boolean
    Public BufferComu As Byte()
  End Structure
  Public Structure sDadosPeriodo
    Public Acao As TipoAcao
    Public Indice As UInteger
    Public HoraInicial As DateTime
    Public HoraFinal As DateTime
    Public Dias As Dias
  End Structure

  ''' <summary>
  ''' Periodos is a reference field, so in a freshly declared structure it is Nothing until a caller
  ''' creates the list. QtdePeriodos is stored separately and is not derived from Periodos.Count.
  ''' </summary>
  Public Structure sDadosHorario
    Public ID_Interno As Integer
    Public Acao As TipoAcao
    Public Indice As UInteger
    Public Titulo As String
    Public QtdePeriodos As Integer
    Public Periodos As List(Of sDadosPeriodo)
  End Structure

  Public Structure sDadosEmpregador
    Public Nome As String
    Public Documento As String
    Public Local As String
  End Structure

  ''' <summary>
  ''' One access event reported live. EhSaida and EhMaster are flags, and Periferico tells which
  ''' input produced the event.
  ''' </summary>
  Public Structure sAcessoOnline
    Public Matricula As String
    Public DataHora As DateTime
    Public EhSaida As Boolean
    Public EhMaster As Boolean
    Public Periferico As TiposPerifericos
    Public EquipamentoID As Integer
  End Structure

  ''' <summary>
  ''' Signature for handlers that receive each online access as a value copy.
  ''' </summary>
  Public Delegate Sub RegistroOnlineEventHandler(ByVal registro As sAcessoOnline)

End Class


Partial Public Class HenrySF
  Implements IEquipamentoOffline

  ''' <summary>
  ''' Supplies the application folder where MSuper.exe and its files live, and the TraduzPalavra
  ''' translations used in every message.
  ''' </summary>
  Private minhaSessao As Sessao
  ''' <summary>
  ''' Created with the instance and shared by RecebeRegistrosOffline, RetornaListaDadosOffline and
  ''' ApagaListaDadosOffline.
  ''' </summary>
  Private ListaDadosOffline As New List(Of stuDADOSOFFLINE)

  Public Event Mensagem(ByVal Pacote As String) Implements IEquipamentoOffline.Mensagem

  Public Sub New(ByVal DLLSessao As Sessao)
    minhaSessao = DLLSessao
  End Sub

  Public Function EnviaConfiguracoes(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaConfiguracoes
    Throw New NotImplementedException
  End Function

  Public Function RecebeConfiguracoes(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeConfiguracoes
    Throw New NotImplementedException
  End Function

  ''' <summary>
  ''' Works only over serial. Every other communication type returns at once with ErroComunicacao
  ''' set and does not start any process.
  ''' </summary>
  Public Function EnviaDataHora(ByRef DadosEquip As Equipamentos.stuEQUIPAMENTO) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.EnviaDataHora
    Dim Resposta As New stuRESPOSTA_OFFLINE

    If DadosEquip.TipoComunicacao = TipoComunicacao.Serial Then
      Dim Arquivo As String
      Dim ArquivoCompleto As String
      Dim NomePrograma As String
      Dim Processo As Process
      Dim Args As String

      ' The file name pads the code to three digits (code 7 gives "007DataHora.txt"). The command
      ' line further down appends the code unpadded.
      Arquivo = CType(DadosEquip.Codigo, Integer).ToString("000") & "DataHora.txt"
      ' Old copies in both possible folders are deleted first, so the existence check after the
      ' run only finds a file produced by this run.
      If IO.File.Exists(minhaSessao.CaminhoApp & Arquivo) Then
        IO.File.Delete(minhaSessao.CaminhoApp & Arquivo)
      End If
      If IO.File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\MSuper\" & Arquivo) Then
        IO.File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\MSuper\" & Arquivo)
      End If

      NomePrograma = minhaSessao.CaminhoApp & "MSuper.exe"
      Processo = New Process
      ' For code 7 on COM3, Args becomes " 4 NONE 0 7 COM3", and the first run receives "5 4 NONE
      ' 0 7 COM3".
      Args = " 4 NONE 0 "
      Args &= DadosEquip.Codigo
      Args &= " COM"
      Args &= DadosEquip.PortaCOM.ToString()
      Processo.StartInfo = New ProcessStartInfo(NomePrograma, "5" & Args)
      Processo.Start()
      ' Polls every 200 ms with no timeout, so the calling thread stays blocked for as long as
      ' MSuper.exe keeps running.
      While Processo.HasExited = False
        System.Threading.Thread.Sleep(200)
      End While

      ' The application folder takes priority. The MSuper folder under the user's Documents is the
      ' fallback.
      If IO.File.Exists(minhaSessao.CaminhoApp & Arquivo) Then
        ArquivoCompleto = minhaSessao.CaminhoApp & Arquivo
      ElseIf IO.File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\MSuper\" & Arquivo) Then
        ArquivoCompleto = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\MSuper\" & Arquivo
      Else
        ArquivoCompleto = ""
      End If

      ' An empty path means neither folder holds the file after the first run, and that is
      ' reported as a communication failure.
      If Not String.IsNullOrEmpty(ArquivoCompleto) Then
        ' False overwrites the file instead of appending. It ends up with the current date as
        ' dd/MM/yy, the time as HH:mm, and a fixed suffix written unchanged.
        Using Str As New IO.StreamWriter(ArquivoCompleto, False)
          Str.Write(Date.Now.ToString("dd/MM/yy HH:mm") & " 01/01/06 00 01/01/06 01")
          Str.Close()
        End Using

        ' Same Args as the first run, with only the leading digit changed to "4"; this run reads
        ' the file just written.
        Processo.StartInfo = New ProcessStartInfo(NomePrograma, "4" & Args)
        Processo.Start()
        While Processo.HasExited = False
          System.Threading.Thread.Sleep(200)
        End While

        ' Removed after the second run so it does not linger for the next call.
        IO.File.Delete(ArquivoCompleto)
      Else
        Resposta.MensagemErro = minhaSessao.TraduzPalavra("Houve uma falha") & " " & minhaSessao.TraduzPalavra("na comunicação")
        Resposta.ErroComunicacao = True
      End If
    Else
      Resposta.MensagemErro = minhaSessao.TraduzPalavra("Para enviar data e hora ao Super Fácil, é necessário que seja usada a comunicação Serial.")
      Resposta.ErroComunicacao = True
    End If

    Return Resposta
  End Function

  ''' <summary>
  ''' NaoConectar is accepted but does not change the steps below.
  ''' </summary>
  Public Function RecebeRegistrosOffline(ByVal DadosEquip As Equipamentos.stuEQUIPAMENTO, Optional ByVal NaoConectar As Boolean = False) As stuRESPOSTA_OFFLINE Implements IEquipamentoOffline.RecebeRegistrosOffline
    Dim Resposta As New stuRESPOSTA_OFFLINE

    Dim ArquivoCompleto As String
    Dim NomePrograma As String
    Dim Processo As New Process
    Dim ArquivoDeBatidasTemp As New ArquivoDeBatidas(minhaSessao)
    Dim Args As String

    NomePrograma = minhaSessao.CaminhoApp & "MSuper.exe"

    ' Picks the second argument: " 3" for TCP/IP, " 4" for serial, and the port number itself for
    ' USB. Any other type leaves it empty, so Args starts with " NONE".
    Select Case DadosEquip.TipoComunicacao
      Case TipoComunicacao.TCPIP
        Args = " 3"
      Case TipoComunicacao.Serial
        Args = " 4"
      Case TipoComunicacao.USB
        Args = " " & DadosEquip.PortaCOM.ToString
      Case Else
        Args = ""
    End Select
    Args &= " NONE 0 "
    Args &= DadosEquip.Codigo

    ' Only serial adds the COM port. For code 12 on COM1, the first run receives "1 4 NONE 0 12
    ' COM1".
    If DadosEquip.TipoComunicacao = TipoComunicacao.Serial Then
      Args &= " COM" & DadosEquip.PortaCOM.ToString()
    End If

    Processo.StartInfo = New ProcessStartInfo(NomePrograma, "1" & Args)
    Processo.Start()
    While Processo.HasExited = False
      System.Threading.Thread.Sleep(200)
    End While

    ' Uses the same two-folder lookup as EnviaDataHora. If the file is in neither place, nothing
    ' is parsed and no error is flagged, so the caller just sees zero records processed.
    If IO.File.Exists(minhaSessao.CaminhoApp & "RegistrosSF.txt") Then
      ArquivoCompleto = minhaSessao.CaminhoApp & "RegistrosSF.txt"
    ElseIf IO.File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\MSuper\RegistrosSF.txt") Then
      ArquivoCompleto = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\MSuper\RegistrosSF.txt"
    Else
      ArquivoCompleto = ""
    End If

    If Not String.IsNullOrEmpty(ArquivoCompleto) Then
      Dim RegistroAtual As stuDADOSOFFLINE
      Dim Str As String
      Dim TipoRegistro As String

      Using Arquivo As New IO.StreamReader(ArquivoCompleto)
        While Arquivo.EndOfStream = False
          Str = Arquivo.ReadLine()

          RegistroAtual = New stuDADOSOFFLINE

          ' Each line is fixed-width: date in columns 0 to 9, parsed by CDate under the current
          ' culture; time in 11 to 15; matrícula in 17 to 30, kept with any padding; type letter
          ' in column 34. A line shorter than 35 characters makes Substring throw, which leaves
          ' the file in place.
          RegistroAtual.Data = CDate(Str.Substring(0, 10))
          RegistroAtual.Hora = Str.Substring(11, 5)
          RegistroAtual.Matricula = Str.Substring(17, 14)
          TipoRegistro = Str.Substring(34, 1)
          ' Only "E" and "S" map to entry and exit. Any other letter becomes a generic Registro,
          ' which InsereRegistro below receives as not-exit.
          If TipoRegistro = "E" Then
            RegistroAtual.TipoRegistro = TiposRegistroAcesso.Entrada
          ElseIf TipoRegistro = "S" Then
            RegistroAtual.TipoRegistro = TiposRegistroAcesso.Saida
          Else
            RegistroAtual.TipoRegistro = TiposRegistroAcesso.Registro
          End If
          RegistroAtual.EquipamentoID = DadosEquip.ID
          RegistroAtual.EquipamentoCodigo = DadosEquip.Codigo
          ' Every record from this device gets function 255 and is marked as released and
          ' confirmed, because the file carries no such fields.
          RegistroAtual.Funcao = 255
          RegistroAtual.Negado = False
          RegistroAtual.Confirmado = True

          ' Appended to the shared list as well as the punch file, so records from earlier calls
          ' stay there until ApagaListaDadosOffline is called.
          Me.ListaDadosOffline.Add(RegistroAtual)

          ArquivoDeBatidasTemp.InsereRegistro(RegistroAtual.Matricula, _
                                              RegistroAtual.Data, _
                                              RegistroAtual.Hora, _
                                              RegistroAtual.TipoRegistro = TiposRegistroAcesso.Saida, _
                                              RegistroAtual.EquipamentoCodigo, _
                                              RegistroAtual.Funcao, _
                                              False, _
                                              RegistroAtual.Negado, _
                                              RegistroAtual.Confirmado, _
                                              0)

          RegistroAtual = Nothing

          Resposta.RegistrosProcessados += 1
        End While
      End Using

      ' Deleting the file after a full read keeps the next call from importing the same lines
      ' twice.
      IO.File.Delete(ArquivoCompleto)
    End If

    ' The punch file is saved and the message is raised only when at least one line was read; for
    ' 5 lines the message is "5" followed by the translated word in lower case.
    If Resposta.RegistrosProcessados > 0 Then
      ArquivoDeBatidasTemp.SalvarArquivo()
      RaiseEvent Mensagem(Resposta.RegistrosProcessados.ToString() & " " & minhaSessao.TraduzPalavra("recebidos").ToLower)
    End If

    ' Runs with "2" whether or not any records were read.
    Processo.StartInfo = New ProcessStartInfo(NomePrograma, "2" & Args)
    Processo.Start()
    While Processo.HasExited = False
      System.Threading.Thread.Sleep(200)
    End While

    ' USB alone gets a third run, with "3".
    If DadosEquip.TipoComunicacao = TipoComunicacao.USB Then
      Processo.StartInfo = New ProcessStartInfo(NomePrograma, "3" & Args)
      Processo.Start()
      While Processo.HasExited = False
        System.Threading.Thread.Sleep(200)
      End While
    End If

    Return Resposta
  End Function

  ''' <summary>
  ''' Returns the internal list itself, not a copy, so a caller's changes and a later Clear both
  ''' show up through the same reference.
  ''' </summary>
  Public Function RetornaListaDadosOffline() As System.Collections.Generic.List(Of stuDADOSOFFLINE) Implements IEquipamentoOffline.RetornaListaDadosOffline
    Return Me.ListaDadosOffline
  End Function

  Public Sub ApagaListaDadosOffline() Implements IEquipamentoOffline.ApagaListaDadosOffline
    Me.ListaDadosOffline.Clear()
  End Sub
End Class
