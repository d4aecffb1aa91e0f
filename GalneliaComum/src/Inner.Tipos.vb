' Holds the type vocabulary of the Inner class (event delegates, configuration enums and
' structures) plus three private helpers. RetornaFormasEntradas reads a ConfigInner, optionally
' overridden by a TipoForcaLeitora, and folds its keyboard, reader and fingerprint switches into
' one byte code. InverteSentido flips an entry/exit direction in place. TestaTentativas meters
' retries through the shared counter nTENTATIVAS and pauses briefly on each allowed attempt.
Imports System.Threading
Imports System.Collections.Generic

Partial Public Class Inner
    Implements IEquipamentoOffline

#Region " Declarações "

    Public Delegate Sub MudouEstadoEventHandler(ByVal CodigoInner As String, ByVal Estado As EstadoOnline)
    Public Delegate Sub ReceberRegistrosOffEventHandler(ByVal Registros As List(Of stuDADOSOFFLINE))
    Public Delegate Sub RegistroOnlineEventHandler(ByVal Equipamento As Equipamentos.stuEQUIPAMENTO, ByVal Cracha As String, ByVal Tipo As TipoRegistroOnline, ByVal Master As Boolean, ByVal Funcao As Byte, ByVal GravarGiro As Boolean, ByVal Origem As TipoOrigemDados, ByVal Periferico As TiposPerifericos)
    Public Delegate Sub SalvarLogEventHandler(ByVal Tipo As TipoPacoteRegistro, ByVal Linha As String)

    ''' <summary>
    ''' Only RetornaFormasEntradas reads this. SomenteTeclado and Nenhum bypass the configuration
    ''' entirely, IncluirTeclado treats the keyboard as enabled even when HabilitarTeclado is False,
    ''' and NaoForcar leaves the configuration in charge.
    ''' </summary>
    Private Enum TipoForcaLeitora
        NaoForcar = 0
        SomenteTeclado = 1
        Nenhum = 2
        IncluirTeclado = 3
    End Enum

    Public Enum TipoOrigemDados
        Teclado
        Leitor1
        Leitor2
        Sensor1
        Sensor2
        Sensor3
        Biometrico
    End Enum

    ''' <summary>
    ''' Byte-backed and numbered from 1, so a zero value of this type matches none of the named
    ''' states.
    ''' </summary>
    Public Enum EstadoOnline As Byte
        Conectar = 1
        ConfigurarOff = 2
        ColetarOff = 3
        ConfigurarReconectar = 4
        ConfigurarOn = 5
        EnviarMensagemPadraoOnline = 6
        ConfigurarFormasDeEntrada = 7
        VerificarDados = 8
    End Enum

    Public Enum ModoComunicacao As Byte
        Offline = 0
        Online = 1
    End Enum

    'não alterar a sequencia!
    Public Enum TipoLeitor As Byte
        CodigoDeBarras = 0
        Magnetico = 1
        AbaTrack2 = 2
        Wiegand = 3
        SmartCard = 4
    End Enum

    Public Enum TipoAcesso As Byte
        Livre = 0
        ControlaTodos = 1
        ControlarCadastrados = 2
    End Enum

    Public Enum TipoRegistroDefault As Byte
        Manual = 0
        Funcao1 = 1
        Funcao2 = 2
        Funcao3 = 3
        Funcao4 = 4
        Funcao5 = 5
        Funcao6 = 6
        Funcao7 = 7
        Funcao8 = 8
        Funcao9 = 9
        Entrada = 10
        Saida = 11
        LiberaAmbosRegistraConformeGiro = 12
    End Enum

    Public Enum TipoModuloBiometrico As Byte
        PerguntaES = 0
        Entrada = 1
        Saida = 2
    End Enum

    ''' <summary>
    ''' RetornaFormasEntradas only tests for Desativado, so every other value, including the
    ''' inverted one, counts as an active reader there.
    ''' </summary>
    Public Enum ConfigLeitor As Byte
        Desativado = 0
        Entrada = 1
        Saida = 2
        EntradaESaida = 3
        EntradaESaidaInvertidas = 4
    End Enum

    Public Enum TipoRegistroNegado As Byte
        NaoRegistrar = 0
        AcessoNegado = 1
        DigitalInvalida = 2
        AcessoNegadoEDigitalInvalida = 3
    End Enum

    ''' <summary>
    ''' InverteSentido swaps only Entrada and Saida; the other three members pass through it
    ''' unchanged.
    ''' </summary>
    Public Enum TipoRegistroOnline As Byte
        Indefinido = 0
        Entrada = 1
        Saida = 2
        Funcao = 3
        LibAmbos = 4
    End Enum

    Public Enum TipoRele As Byte
        Desativado = 0
        EntradaOuSaida = 1
        Entrada = 2
        Saida = 3
        Sirene = 4
        Revista = 5
        SaidaLiberada = 6
        EntradaLiberada = 7
        LiberadaAmbos = 8
        LiberadaAmbosRegistraConformeGiro = 9
    End Enum

    Public Structure ConfigMensagem
        Dim MostrarData As Boolean
        Dim MensagemLinha1 As String
        Dim MensagemLinha2 As String
    End Structure

    Public Structure ConfigRele
        Dim Acionar As TipoRele
        Dim Tempo As Byte
    End Structure

    ''' <summary>
    ''' Being a structure, a ConfigInner is copied on assignment and when passed ByVal, as
    ''' RetornaFormasEntradas receives it, so changes made by a receiver never reach the caller's
    ''' copy.
    ''' </summary>
    Public Structure ConfigInner
        Dim ModoDeComunicao As ModoComunicacao

        Dim OnOff As Boolean
        Dim TipoDeLeitor As TipoLeitor
        Dim Leitor1 As ConfigLeitor
        Dim Leitor2 As ConfigLeitor
        Dim HabilitarTeclado As Boolean
        Dim HabilitarDigitais As Boolean
        Dim HabilitarDoisWiegand As Boolean
        Dim ExibirMsgLeitor2 As Boolean
        Dim Rele1 As ConfigRele
        Dim Rele2 As ConfigRele
        Dim AcionarRelesEmOn As Boolean
        Dim NaoAcionarSeFuncao As Boolean

        Dim Acesso As TipoAcesso
        Dim TipoRegistroProximidade As TipoRegistroDefault
        Dim TipoRegistroBiometria As TipoRegistroDefault
        Dim RegistrarNegados As TipoRegistroNegado

        Dim QuantidadeDigitos As Byte
        Dim PadraoTopdata As Boolean

        Dim CodigoEmpresa As Integer
        Dim Master As String
        Dim MasterLibera As Boolean

        Dim PorcentagemRevista As Byte
        Dim OcultarDigitos As Boolean

        Dim AvisarPassagemForcada As Boolean
        Dim AvisarMemoriaCheia As Boolean

        Dim MensagemPadraoOffline As ConfigMensagem
        Dim MensagemEntradaOffline As ConfigMensagem
        Dim MensagemSaidaOffline As ConfigMensagem

        Dim ModuloBimetrico As TipoModuloBiometrico
        Dim CatracaInvertida As Boolean
    End Structure

    Private Structure VariaveisOnline
        Dim master As Boolean
        Dim funcao As Byte
        Dim inicio As DateTime
        Dim tempo As Double
        Dim usou_funcao As Boolean
        Dim lado_prox As String
        Dim leitora_prox As Byte
        Dim inicio_msg As DateTime
        Dim espera_giro As Boolean
        Dim cartao_bio As String
        Dim forcar_uso_teclado As Boolean
        Dim PerifericoEntrada As TiposPerifericos
        Dim pausar As Boolean
        Dim nao_comunicar As Boolean
    End Structure

    ''' <summary>
    ''' Its fields match the parameters of RegistroOnlineEventHandler in name, type and order, so
    ''' one value holds exactly the arguments of one such call.
    ''' </summary>
    Private Structure stuREGONLINE
        Dim Equipamento As Equipamentos.stuEQUIPAMENTO
        Dim Cracha As String
        Dim Tipo As TipoRegistroOnline
        Dim Master As Boolean
        Dim Funcao As Byte
        Dim GravarGiro As Boolean
        Dim Origem As TipoOrigemDados
        Dim Periferico As TiposPerifericos
    End Structure

#End Region

#Region " Métodos "
    ''' <summary>
    ''' Past the two early returns, the keyboard counts as on when HabilitarTeclado is True or
    ''' Forcar is IncluirTeclado, and each reader counts as on unless Desativado. Without
    ''' fingerprints the codes are: keyboard alone 1, reader 1 alone 2, reader 2 alone 3, keyboard
    ''' plus reader 1 4, keyboard plus reader 2 5, both readers 6, all three 7. With fingerprints:
    ''' keyboard 10, reader 1 11, keyboard plus reader 1 12, both readers 13, keyboard plus both 14.
    ''' </summary>
    Private Function RetornaFormasEntradas(ByVal Config As ConfigInner, ByVal Forcar As TipoForcaLeitora) As Byte
        ' Stays the result for any combination no branch covers, such as nothing enabled at all,
        ' fingerprints alone, or fingerprints with reader 2 but not reader 1.
        RetornaFormasEntradas = 0

        ' These two overrides return before the configuration is read, so SomenteTeclado always
        ' gives 1 even with readers or fingerprints enabled.
        If Forcar = TipoForcaLeitora.SomenteTeclado Then
            Return 1
        ElseIf Forcar = TipoForcaLeitora.Nenhum Then
            Return 0
        End If

        ' Each branch states the keyboard, both readers and the fingerprint flag in full, so the
        ' branches are mutually exclusive and their order does not change the result.
        If (Config.HabilitarTeclado Or Forcar = TipoForcaLeitora.IncluirTeclado) And Config.Leitor1 = ConfigLeitor.Desativado And Config.Leitor2 = ConfigLeitor.Desativado And Config.HabilitarDigitais = False Then
            RetornaFormasEntradas = 1
        ElseIf Config.HabilitarTeclado = False And Forcar <> TipoForcaLeitora.IncluirTeclado And Config.Leitor1 <> ConfigLeitor.Desativado And Config.Leitor2 = ConfigLeitor.Desativado And Config.HabilitarDigitais = False Then
            RetornaFormasEntradas = 2
        ElseIf Config.HabilitarTeclado = False And Forcar <> TipoForcaLeitora.IncluirTeclado And Config.Leitor1 = ConfigLeitor.Desativado And Config.Leitor2 <> ConfigLeitor.Desativado And Config.HabilitarDigitais = False Then
            RetornaFormasEntradas = 3
        ElseIf (Config.HabilitarTeclado Or Forcar = TipoForcaLeitora.IncluirTeclado) And Config.Leitor1 <> ConfigLeitor.Desativado And Config.Leitor2 = ConfigLeitor.Desativado And Config.HabilitarDigitais = False Then
            RetornaFormasEntradas = 4
        ElseIf (Config.HabilitarTeclado Or Forcar = TipoForcaLeitora.IncluirTeclado) And Config.Leitor1 = ConfigLeitor.Desativado And Config.Leitor2 <> ConfigLeitor.Desativado And Config.HabilitarDigitais = False Then
            RetornaFormasEntradas = 5
        ElseIf Config.HabilitarTeclado = False And Forcar <> TipoForcaLeitora.IncluirTeclado And Config.Leitor1 <> ConfigLeitor.Desativado And Config.Leitor2 <> ConfigLeitor.Desativado And Config.HabilitarDigitais = False Then
            RetornaFormasEntradas = 6
        ElseIf (Config.HabilitarTeclado Or Forcar = TipoForcaLeitora.IncluirTeclado) And Config.Leitor1 <> ConfigLeitor.Desativado And Config.Leitor2 <> ConfigLeitor.Desativado And Config.HabilitarDigitais = False Then
            RetornaFormasEntradas = 7
        ElseIf (Config.HabilitarTeclado Or Forcar = TipoForcaLeitora.IncluirTeclado) And Config.Leitor1 = ConfigLeitor.Desativado And Config.Leitor2 = ConfigLeitor.Desativado And Config.HabilitarDigitais = True Then
            RetornaFormasEntradas = 10
        ElseIf Config.HabilitarTeclado = False And Forcar <> TipoForcaLeitora.IncluirTeclado And Config.Leitor1 <> ConfigLeitor.Desativado And Config.Leitor2 = ConfigLeitor.Desativado And Config.HabilitarDigitais = True Then
            RetornaFormasEntradas = 11
        ElseIf (Config.HabilitarTeclado Or Forcar = TipoForcaLeitora.IncluirTeclado) And Config.Leitor1 <> ConfigLeitor.Desativado And Config.Leitor2 = ConfigLeitor.Desativado And Config.HabilitarDigitais = True Then
            RetornaFormasEntradas = 12
        ElseIf Config.HabilitarTeclado = False And Forcar <> TipoForcaLeitora.IncluirTeclado And Config.Leitor1 <> ConfigLeitor.Desativado And Config.Leitor2 <> ConfigLeitor.Desativado And Config.HabilitarDigitais = True Then
            RetornaFormasEntradas = 13
        ElseIf (Config.HabilitarTeclado Or Forcar = TipoForcaLeitora.IncluirTeclado) And Config.Leitor1 <> ConfigLeitor.Desativado And Config.Leitor2 <> ConfigLeitor.Desativado And Config.HabilitarDigitais = True Then
            RetornaFormasEntradas = 14
        End If
    End Function
    ''' <summary>
    ''' ByRef means the caller's own variable is rewritten. Indefinido, Funcao and LibAmbos are left
    ''' as they are, so calling it twice restores the original direction.
    ''' </summary>
    Private Sub InverteSentido(ByRef Sentido As TipoRegistroOnline)
        If Sentido = TipoRegistroOnline.Entrada Then
            Sentido = TipoRegistroOnline.Saida
        ElseIf Sentido = TipoRegistroOnline.Saida Then
            Sentido = TipoRegistroOnline.Entrada
        End If
    End Sub
    ''' <summary>
    ''' Each call that finds nTENTATIVAS at 3 or below increments it, waits 5 ms and returns True.
    ''' Starting from 0, that allows four True results (0→1, 1→2, 2→3, 3→4) before the fifth call
    ''' sees 4 and returns False. Nothing here lowers the counter, so False repeats until the
    ''' counter is set back to 3 or less.
    ''' </summary>
    Private Function TestaTentativas() As Boolean
        If nTENTATIVAS > 3 Then
            Return False
        Else
            nTENTATIVAS += 1
            Thread.Sleep(5)
            Return True
        End If
    End Function
#End Region

End Class
