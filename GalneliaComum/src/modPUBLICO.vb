' Shared helpers for the rest of the program: setting key names, per-customer flags and date
' formats, plus routines for report setup, time text, text cleanup, stored images, log files and
' access-level lookups. Minutos and Segundos parse time text, and HoraMinutos and HoraSegundos
' build it back. Dif_Horas measures spans through Segundos. Database work starts from a Sessao:
' GeraLog and the arquivo_fotos routines get a connection from Cria_Database, while the level
' lookups query through Consultas. ValidaPIS uses Somente_Numeros and TiraZerosEsquerda to
' normalize its input before checking it.
Imports System.Runtime.InteropServices
Imports Galnelia.DBA
Imports System.Globalization
Imports Stimulsoft.Report.Viewer
Imports Stimulsoft.Report

''' <summary>
''' Every constant, field and routine in a VB Module is shared, so other code can call it without
''' naming the module.
''' </summary>
Public Module modPUBLICO

#Region "Declarações Constantes"

    ''' <summary>
    ''' These are key names for settings; ServicoRodando and RetornaIPePortaServidorOnline pass two
    ''' of them to Sessao.LerConfig. The string value is what gets looked up, not the constant's
    ''' name, and some values differ from their names: CONFIG_Integracao_DVR_Sistema holds
    ''' "IntegracaoDRV_Sistema", and the CONFIG_Nome_Pessoas_ values keep a "CONFIG_" prefix.
    ''' Editing a value therefore changes which setting the code refers to.
    ''' </summary>
    Public Const CFG_EQUIP_HENRY As String = "EQUIP_HENRY"
    Public Const CFG_EQUIP_TOPDATA As String = "EQUIP_TOPDATA"
    Public Const CFG_EQUIP_DIGICON As String = "EQUIP_DIGICON"
    Public Const CFG_EQUIP_TRIX As String = "EQUIP_TRIX"
    Public Const CFG_EQUIP_TECNIBRA As String = "EQUIP_TECNIBRA"
    Public Const CFG_EQUIP_COMMBOX As String = "EQUIP_COMMBOX"
    Public Const CFG_EQUIP_IR As String = "EQUIP_IR"
    Public Const CFG_EQUIP_MAXTEL As String = "EQUIP_MAXTEL"
    Public Const CFG_EQUIP_VIRDI As String = "EQUIP_VIRDI"
    Public Const CFG_EQUIP_PROVEU As String = "EQUIP_PROVEU"
    Public Const CFG_EQUIP_ANVIZ As String = "EQUIP_ANVIZ"
    Public Const CFG_EQUIP_ANVIZ_BIOIT = "USAR_BIOIT"
    Public Const CONFIG_ArquivoAcessoPessoal As String = "ArquivoAcessoPessoal"
    Public Const CONFIG_Acomp_NRegistros As String = "Acomp_NRegistros"
    Public Const CONFIG_PastaFotos As String = "PastaFotos"
    Public Const CONFIG_PastaDigitais As String = "PastaDigitais"
    Public Const CONFIG_NIdentificadorAutomatico As String = "NIdentificadorAutomatico"
    Public Const CONFIG_Nome_Filtro1 As String = "Nome_Filtro1"
    Public Const CONFIG_Nome_Filtro1_Plural As String = "Nome_Filtro1_Plural"
    Public Const CONFIG_Nome_Filtro2 As String = "Nome_Filtro2"
    Public Const CONFIG_Nome_Filtro2_Plural As String = "Nome_Filtro2_Plural"
    Public Const CONFIG_Nome_Filtro3 As String = "Nome_Filtro3"
    Public Const CONFIG_Nome_Filtro3_Plural As String = "Nome_Filtro3_Plural"
    Public Const CONFIG_Nome_Filtro4 As String = "Nome_Filtro4"
    Public Const CONFIG_Nome_Filtro4_Plural As String = "Nome_Filtro4_Plural"
    Public Const CONFIG_Suporte_Nome As String = "SuporteNome"
    Public Const CONFIG_Suporte_Email As String = "SuporteEmail"
    Public Const CONFIG_Suporte_Endereco As String = "SuporteEndereco"
    Public Const CONFIG_Henry7x_Nivel_Seguranca As String = "Henry7x_Nivel_Seguranca"
    Public Const CONFIG_Henry7x_Tempo_Pesquisa As String = "Henry7x_Tempo_Pesquisa"
    Public Const CONFIG_Henry7x_Qualidade_Minima As String = "Henry7x_Qualidade_Minima"
    Public Const CONFIG_Henry7x_Minimo_Captura As String = "Henry7x_Minimo_Captura"
    Public Const CONFIG_Henry7x_Detectar_Centro_Dedo As String = "Henry7x_Detectar_Centro_Dedo"
    Public Const CONFIG_Henry7x_Usa_Leitora_Mesa_Mifare As String = "Henry7x_Usa_Leitora_Mesa_Mifare"
    Public Const CONFIG_Desativar_Provisorio As String = "Desativar_Provisorio"
    Public Const CONFIG_DVR_CAPTURAR_FOTO As String = "DVR_Capturar_Foto"
    Public Const CONFIG_HumamSMSConta As String = "HumamSMSConta"
    Public Const CONFIG_HumamSMSSenha As String = "HumamSMSSenha"
    Public Const CONFIG_ImpRegArquivo As String = "ImpRegArquivo"
    Public Const CONFIG_Config_Especial As String = "Config_Especial"
    Public Const CONFIG_IPServidorOnline As String = "IPServidorOnline"
    Public Const CONFIG_ServidorOnline_Ativo As String = "ServidorOnline_Ativo"
    Public Const CONFIG_ImpRegRenomear As String = "ImpRegRenomear"
    Public Const CONFIG_Pessoa_Master_Invisivel As String = "Pessoa_Master_Invisivel"
    Public Const CONFIG_OcultarMaster As String = "OcultarMaster"
    Public Const CONFIG_Integracao_DVR_Sistema As String = "IntegracaoDRV_Sistema"
    Public Const CONFIG_IPServidor_Manualmente As String = "IPServidor_Manualmente"
    Public Const CONFIG_Email_Endereco_Origem As String = "Email_Endereco_Origem"
    Public Const CONFIG_Email_Servidor_SMTP As String = "Email_Servidor_SMTP"
    Public Const CONFIG_Email_Credencial_Usuario As String = "Email_Credencial_Usuario"
    Public Const CONFIG_Email_Credencial_Senha As String = "Email_Credencial_Senha"
    Public Const CONFIG_Email_Usar_SSL As String = "Email_Usar_SSL"
    Public Const CONFIG_Email_Porta_SMTP As String = "Email_Porta_SMTP"
    Public Const CONFIG_Padroes_Pessoas As String = "Padroes_Pessoas"
    Public Const CONFIG_Recepcao_Campos_Obrigatorios As String = "Recepcao_Campos_Obrigatorios"
    Public Const CONFIG_EnviarReceber_SomenteSemDigitais As String = "EnviarReceber_SomenteSemDigitais"
    Public Const CONFIG_EnviarReceber_IgnorarBloqueados As String = "EnviarReceber_IgnorarBloqueados"
    Public Const CONFIG_EnviarReceber_SomenteMasters As String = "EnviarReceber_SomenteMasters"
    Public Const CONFIG_ImpPesArquivo As String = "ImpPesArquivo"
    Public Const CONFIG_SugestaoNIdentificador As String = "SugestaoNIdentificador"
    Public Const CONFIG_Habilitar_Dependentes As String = "HabilitarDependentes"
    Public Const CONFIG_SalvarImagensNoBancoDeDados As String = "SalvarImagensNoBancoDeDados"
    Public Const CONFIG_UsarMascaraNIdentificador As String = "UsarMascaraNIdentificador"
    Public Const CONFIG_ConfigDB As String = "ConfigDB"
    Public Const CONFIG_SisConfig As String = "SisConfig"
    Public Const CONFIG_RegMensalidade As String = "RegMensalidade"
    Public Const CONFIG_Lib_Acesso_Recepcao As String = "LibAcessoRecepcao"
    Public Const CONFIG_Backup_Caminho As String = "BackupCaminho"
    Public Const CONFIG_Backup_Agenda As String = "BackupAgenda"
    Public Const CONFIG_Backup_Pergunta As String = "BackupPergunta"
    Public Const CONFIG_Backup_Data As String = "BackupData"
    Public Const CONFIG_Nome_Filtro5 As String = "Nome_Filtro5"
    Public Const CONFIG_Nome_Filtro5_Plural As String = "Nome_Filtro5_Plural"
    Public Const CONFIG_Nao_exibir_aviso_pacote_com As String = "NaoExibirAvisoPacoteCom"
    Public Const CONFIG_Nome_Pessoas_NIdentificador As String = "CONFIG_Nome_Pessoas_NIdentificador"
    Public Const CONFIG_Nome_Pessoas_NProvisorio As String = "CONFIG_Nome_Pessoas_NProvisorio"
    Public Const CONFIG_Nome_Pessoas_NFolha As String = "CONFIG_Nome_Pessoas_NFolha"
    Public Const CONFIG_Gravar_Aviso_Bloq_Extra As String = "Gravar_Aviso_Bloq_Extra"
    Public Const CONFIG_caminho_geracao_boletos As String = "Caminho_Geracao_Boletos"
    Public Const CONFIG_Nao_Exibir_Aviso_Senha_Login As String = "Nao_Exibir_Aviso_Senha_Login"
    Public Const Config_Habilita_At_Auto As String = "HabilitaAtAuto"
    Public Const Config_Ultima_Versao_Baixada As String = "UltVersaoBaixada"
    Public Const Config_Caminho_Versao_Baixada As String = "UltCaminhoVersaoBaixada"
    Public Const Config_Habilita_Bac_Remoto As String = "HabilitaBacRemoto"
    Public Const Config_Bac_Remoto_Sem_Espaco As String = "BacRemotoSemEspaco"
    Public Const Config_Bac_Remoto_Arquivo_Existe As String = "BacRemotoArquivoExiste"
    Public Const Config_Backup_Erro As String = "BackupErro"
    Public Const CONFIG_Usar_Veiculos As String = "UsarControleVeiculos"
    Public Const CONFIG_Data_Ult_Geracao_Contas_Receber As String = "Data_Ult_Geracao_Contas_Receber"
    Public Const CONFIG_IHM_Qualidade_Minima As String = "IHM_Qualidade_Minima"
    Public Const CONFIG_IHM_Minimo_Cadastro As String = "IHM_Minimo_Cadastro"
    Public Const CONFIG_IHM_Nivel_Seguranca As String = "IHM_Nivel_Seguranca"
    Public Const CONFIG_IHM_Timeout_Identificacao As String = "IHM_Timeout_Identificacao"
    Public Const CONFIG_IHM_Bio_Ult_Equip_Sel As String = "IHM_Bio_Ult_Equip_Sel"
    Public Const CONFIG_TRIX_Qualidade_Minima As String = "TRIX_Qualidade_Minima"
    Public Const CONFIG_TRIX_Minimo_Captura As String = "TRIX_Minimo_Captura"
    Public Const CONFIG_TRIX_Detectar_Centro_Dedo As String = "TRIX_Detectar_Centro_Dedo"
    Public Const CONFIG_Permitir_Acessos_Via_Visualizador As String = "Permitir_Acessos_Via_Visualizador"

#End Region

#Region "Configurações empresa"

    ''' <summary>
    ''' Per-customer switches. They start as False and are only True once something sets them.
    ''' TemNivelEstruturaCargoSYTAVIO checks ESPECIAL_SYTAVIO.
    ''' </summary>
    Public ESPECIAL_CYLANEX As Boolean
    Public ESPECIAL_RALVIRO As Boolean
    Public ESPECIAL_GPR_ATLAS As Boolean
    Public ESPECIAL_TELDABEX As Boolean
    Public ESPECIAL_CF_BRASIL_EVNOZO As Boolean
    Public ESPECIAL_MILLENIUM_ZERO_HORA As Boolean
    Public ESPECIAL_MILLENIUM_TORRITIX As Boolean = False
    Public ESPECIAL_VELBEZA As Boolean
    Public ESPECIAL_GPR_ALPHAVILLE As Boolean
    Public ESPECIAL_VELNENOR_MELVILIA As Boolean
    Public ESPECIAL_PROC_SP As Boolean
    Public ESPECIAL_QUAVANOR_FLASH As Boolean
    Public ESPECIAL_TALNOREN_DALVIVIA As Boolean
    Public ESPECIAL_CONECTA_LIBERACAO As Boolean
    Public ESPECIAL_ANEEL As Boolean
    Public ESPECIAL_CF_BRASIL_UNESP As Boolean
    Public ESPECIAL_ELECTROLUX As Boolean
    Public ESPECIAL_LABORINFO_FIRJAN As Boolean
    Public ESPECIAL_MASTERSP_RAI As Boolean
    Public ESPECIAL_MIDATEC As Boolean
    Public ESPECIAL_MILLENIUM_DELL As Boolean
    Public ESPECIAL_MULTICARD_VIVALLE As Boolean
    Public ESPECIAL_SMARTPOINT_FLASH As Boolean
    Public ESPECIAL_SUBSEA7 As Boolean
    Public ESPECIAL_TRESP As Boolean
    Public ESPECIAL_UFES As Boolean
    Public UsaMiniAcesso As Boolean

#End Region

    Public Const CONFIG_UsarMascaraNFolha As String = "UsarMascaraNFolha"
    Public Const CONFIG_Anviz_Minimo_Captura As String = "Anviz_Minimo_Captura"
    Public ESPECIAL_SYTAVIO As Boolean
    Public ESPECIAL_MIVITIX_RAI As Boolean

#Region "Declarações Variáveis"
    ''' <summary>
    ''' These are custom .NET date/time patterns. HH is the 24-hour clock, so 14:05 stays "14:05",
    ''' and dates are written day first.
    ''' </summary>
    Public Const FORMATO_HORA As String = "HH:mm"
    Public Const FORMATO_DATA As String = "dd/MM/yyyy"
    Public Const FORMATO_DATAHORA_COMPLETA As String = "dd/MM/yyyy HH:mm:ss"
#End Region

#Region "Declaração APIS do Windows"
    ''' <summary>
    ''' Win32 volume query declared for Serial_HD. That caller passes a drive root such as "C:\" and
    ''' keeps only the serial number written back through lpVolumeSerialNumber.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="GetVolumeInformation")> _
    Public Function GetVolumeInformation(ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As System.Text.StringBuilder, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As Integer, ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As System.Text.StringBuilder, ByVal nFileSystemNameSize As Integer) As Boolean
    End Function
#End Region

#Region "Rotinas Públicas"

    ''' <summary>
    ''' Prepares a Stimulsoft report for display by filling its logo variable and author, then
    ''' setting the viewer's buttons. A caller-supplied logo goes into LogoEmpresa only when the
    ''' report declares that variable. Without one, the first of two fixed files found under
    ''' DiretorioPersona is loaded into LogoAcessoNet instead.
    ''' </summary>
    Public Sub ConfiguraRelatorio(ByRef Report As StiReport, _
                                  ByVal LogoEmpresa As Image, _
                                  ByVal DiretorioPersona As String, _
                                  ByVal ReportAuthor As String, _
                                  Optional ByVal BloquearImpressao As Boolean = False)
        ' Adding the backslash lets the file names below be joined by plain concatenation, so
        ' "C:\Persona" becomes "C:\Persona\".
        If Not DiretorioPersona.EndsWith("\") Then
            DiretorioPersona = DiretorioPersona + "\"
        End If
        If Not LogoEmpresa Is Nothing Then
            If Report.Dictionary.Variables.Contains("LogoEmpresa") Then
                Report.Dictionary.Variables("LogoEmpresa").ValueObject = LogoEmpresa
            End If
        Else
            ' JCM.LGT is tried before the JPEG, so when both exist it wins. A Bitmap built from a
            ' path keeps that file open for as long as the image lives.
            If System.IO.File.Exists(DiretorioPersona & "JCM.LGT") Then
                Report.Dictionary.Variables("LogoAcessoNet").ValueObject = New Bitmap(DiretorioPersona & "JCM.LGT")
            ElseIf System.IO.File.Exists(DiretorioPersona & "imagens\imgICONE_especial.jpg") Then
                Report.Dictionary.Variables("LogoAcessoNet").ValueObject = New Bitmap(DiretorioPersona & "imagens\imgICONE_especial.jpg")
            End If
        End If
        Report.ReportAuthor = ReportAuthor

        ' The viewer options are set on StiConfig, Stimulsoft's global configuration, not on this
        ' report, so they also govern viewers opened later until another call changes them.
        ' Opening files is always turned off. Printing, saving and e-mailing are turned off
        ' together when BloquearImpressao is True.
        StiConfig.Load()
        Dim serviceViewer As StiViewerConfigService
        serviceViewer = TryCast(StiConfig.Services.GetService(GetType(StiViewerConfigService)), StiViewerConfigService)
        serviceViewer.OpenEnabled = False
        serviceViewer.PrintEnabled = Not BloquearImpressao
        serviceViewer.SaveEnabled = Not BloquearImpressao
        serviceViewer.SaveDocumentFileEnabled = Not BloquearImpressao
        serviceViewer.SendEMailDocumentFileEnabled = Not BloquearImpressao
        serviceViewer.SendEMailEnabled = Not BloquearImpressao
        StiConfig.Save()

    End Sub

    ''' <summary>
    ''' Passes the fixed texts of a report through the session's language. Texts holding an
    ''' expression ({...}) are filled from data and are left as they are.
    ''' </summary>
    Public Sub TraduzRelatorio(ByVal Report As StiReport, ByVal DLLSessao As Sessao)
        If Report Is Nothing Or DLLSessao Is Nothing Then Exit Sub

        For Each Componente As Stimulsoft.Report.Components.StiComponent In Report.GetComponents()
            If TypeOf Componente Is Stimulsoft.Report.Components.StiSimpleText Then
                Dim Texto As Stimulsoft.Report.Components.StiSimpleText = DirectCast(Componente, Stimulsoft.Report.Components.StiSimpleText)
                ' "Total" is replaced by its translation, while "Page {PageNumber}" keeps its text
                ' because it contains a brace.
                If Not String.IsNullOrEmpty(Texto.Text) AndAlso Not Texto.Text.Contains("{") Then
                    Texto.Text = DLLSessao.TraduzPalavra(Texto.Text)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    '''   Retorna o país local
    ''' </summary>
    ''' <returns>Nome do país</returns>
    Public Function RetornaPais() As String
        ' NativeName is the region's name in its own language, and the region follows the current
        ' culture, so a pt-BR setting yields "Brasil".
        Return System.Globalization.RegionInfo.CurrentRegion.NativeName
    End Function

    ''' <summary>
    ''' Trims the text, then returns it from the first character that is not '0'. "007" gives "7".
    ''' "0", "000", "" and Nothing all give "", because the loop never finds a non-zero character.
    ''' Only leading zeros go, so "0A0" gives "A0".
    ''' </summary>
    Public Function TiraZerosEsquerda(ByVal texto As String) As String
        Dim i As Integer
        Dim par As String = ""
        If Not texto Is Nothing Then
            texto = texto.Trim()
            For i = 0 To texto.Length - 1
                If Not texto.Chars(i) = "0" Then
                    par = texto.Substring(i)
                    Exit For
                End If
            Next
        End If
        Return par
    End Function
    ''' <summary>
    ''' Converts "H:mm" or "HH:mm" text to total minutes: the hours before the first colon times 60,
    ''' plus exactly the two characters after it. "08:30" gives 8*60+30 = 510. "8:05:59" gives 485,
    ''' since seconds are ignored. Empty text, or text not starting with a digit, gives 0.
    ''' </summary>
    Public Function Minutos(ByVal Hora As String) As Integer
        Dim Mins As Integer = 0
        Dim pos As Integer = Hora.IndexOf(":"c)
        If Not Hora = "" Then
            If IsNumeric(Hora.Substring(0, 1)) Then
                Mins = CType(Hora.Substring(0, pos), Integer) * 60

                Mins = Mins + CType(Hora.Substring(pos + 1, 2), Integer)
            End If
        End If
        Return Mins
    End Function
    ''' <summary>
    ''' Converts "H:mm" or "H:mm:ss" to total seconds. The part before the first colon counts 3600
    ''' each, the part up to a second colon counts 60, and the rest counts 1; with no second colon,
    ''' seconds are 0. "01:02:03" gives 3600+120+3 = 3723, and "01:30" gives 5400. Empty text or a
    ''' non-digit first character gives 0.
    ''' </summary>
    Public Function Segundos(ByVal Hora As String) As Integer
        Dim Secs As Integer = 0
        Dim pos As Integer = Hora.IndexOf(":"c)
        Dim strMinutos As String
        Dim strSegundos As String
        Dim Pos2 As Integer = Hora.IndexOf(":"c, pos + 1)
        If Not Hora = "" Then
            If IsNumeric(Hora.Substring(0, 1)) Then
                Secs = CType(Hora.Substring(0, pos), Integer) * 3600
                If Pos2 = -1 Then
                    strMinutos = Hora.Substring(pos + 1)
                    strSegundos = "0"
                Else
                    strMinutos = Hora.Substring(pos + 1, Pos2 - (pos + 1))
                    strSegundos = Hora.Substring(Pos2 + 1)
                End If
                Secs = Secs + CInt(strMinutos) * 60
                Secs = Secs + CInt(strSegundos)
            End If
        End If
        Return Secs
    End Function

    ''' <summary>
    ''' Formats a minute count as hours and minutes, each padded to at least two digits; this is the
    ''' reverse of Minutos. 510 gives "08:30". Hours do not wrap at 24, so 1500 gives "25:00".
    ''' </summary>
    Public Function HoraMinutos(ByVal Minutos As Integer) As String
        Dim horas As Integer
        Dim mins As Integer
        Dim Sai As New Text.StringBuilder()
        ' Int floors the division, so for non-negative input the minutes left below are always 0
        ' to 59.
        horas = Int(Minutos / 60)

        Sai.Append(horas.ToString("00"))
        Sai.Append(":")
        mins = Minutos - (horas * 60)
        Sai.Append(mins.ToString("00"))
        Return Sai.ToString()
    End Function

    ''' <summary>
    ''' The seconds counterpart of HoraMinutos and the reverse of Segundos. 3723 splits into 1 hour,
    ''' 2 minutes and 3 seconds, giving "01:02:03". Hours are not capped at 24.
    ''' </summary>
    Public Function HoraSegundos(ByVal Segundos As Integer) As String
        Dim horas As Integer
        Dim mins As Integer
        Dim Sai As New Text.StringBuilder()
        horas = Int(Segundos / 3600)
        Segundos = Segundos - (horas * 3600)
        mins = Int(Segundos / 60)
        Segundos = Segundos - (mins * 60)
        Sai.Append(horas.ToString("00"))
        Sai.Append(":")

        Sai.Append(mins.ToString("00"))
        Sai.Append(":")
        Sai.Append(Segundos.ToString("00"))
        Return Sai.ToString()
    End Function

    ''' <summary>
    ''' Returns the seconds from xHORA_INI to xHORA_FIM, both read through Segundos. An end earlier
    ''' than the start is taken to cross midnight, and a day (86400 s) is added. For example,
    ''' 23:00:00 to 01:00:00 gives 3600 + 86400 - 82800 = 7200. Equal times give 0, never a full
    ''' day.
    ''' </summary>
    Public Function Dif_Horas(ByVal xHORA_INI As String, ByVal xHORA_FIM As String) As Integer
        If Segundos(xHORA_FIM) >= Segundos(xHORA_INI) Then
            Return Segundos(xHORA_FIM) - Segundos(xHORA_INI)
        Else
            Return (Segundos(xHORA_FIM) + 86400) - Segundos(xHORA_INI)
        End If
    End Function

    ''' <summary>
    ''' Returns the three-letter Portuguese day code. A number is used directly as the day index. A
    ''' date becomes "fer" when Feriados reports a holiday; otherwise it becomes its weekday,
    ''' counted from Sunday = 1. Anything else, and any number outside 1 to 9, returns "".
    ''' </summary>
    Public Function Horario_semana(ByVal Data As Object, ByRef SessaoAtual As Galnelia.Comum.Sessao) As String
        Dim Sai As String = ""
        Dim Dia As Integer
        Dim objFeriados As New Galnelia.Comum.Feriados(SessaoAtual)
        If IsNumeric(Data) Then
            Dia = CInt(Data)
        ElseIf IsDate(Data) Then
            ' The holiday test runs before the weekday, so a holiday falling on a Monday gives
            ' "fer", not "seg".
            If objFeriados.EFeriado(CDate(Data), 0) Then
                Dia = 9
            Else
                Dia = Weekday(CDate(Data), vbSunday)
            End If
        Else
            Return Sai
        End If
        Select Case Dia
            Case 1
                Sai = "dom"
            Case 2
                Sai = "seg"
            Case 3
                Sai = "ter"
            Case 4
                Sai = "qua"
            Case 5
                Sai = "qui"
            Case 6
                Sai = "sex"
            Case 7
                Sai = "sab"
            ' Index 8 is accepted as a second code for Sunday, alongside 1.
            Case 8
                Sai = "dom"
            Case 9
                Sai = "fer"
        End Select
        Return Sai
    End Function
    ''' <summary>
    '''   Retira acentuação de uma determinada string.
    ''' </summary>
    ''' <param name="Palavra">String que será feita a operação.</param>
    ''' <returns>String com acentuação removida.</returns>
    Public Function Tira_Acentos(ByVal Palavra As String) As String
        ' The arrays have 36 slots, but only 0 to 32 are filled. The last three hold Char zero in
        ' both arrays, so their pass replaces that character with itself and changes nothing.
        Dim Acentos(35) As Char
        Dim Naoacento(35) As Char
        Dim i As Integer
        Acentos(0) = "à"
        Acentos(1) = "À"
        Acentos(2) = "º"
        Acentos(3) = "Ã"
        Acentos(4) = "Â"
        Acentos(5) = "Á"
        Acentos(6) = "Ä"
        Acentos(7) = "Ç"
        Acentos(8) = "É"
        Acentos(9) = "Í"
        Acentos(10) = "Ñ"
        Acentos(11) = "Ì"
        Acentos(12) = "Ó"
        Acentos(13) = "Ô"
        Acentos(14) = "Õ"
        Acentos(15) = "Ö"
        Acentos(16) = "Ú"
        Acentos(17) = "Ü"
        Acentos(18) = "á"
        Acentos(19) = "â"
        Acentos(20) = "ñ"
        Acentos(21) = "ä"
        Acentos(22) = "ç"
        Acentos(23) = "é"
        Acentos(24) = "ê"
        Acentos(25) = "ë"
        Acentos(26) = "í"
        Acentos(27) = "ó"
        Acentos(28) = "ô"
        Acentos(29) = "õ"
        Acentos(30) = "ö"
        Acentos(31) = "ú"
        Acentos(32) = "ã"
        Naoacento(0) = "a"
        Naoacento(1) = "A"
        Naoacento(2) = "o"
        Naoacento(3) = "A"
        Naoacento(4) = "A"
        Naoacento(5) = "A"
        Naoacento(6) = "A"
        Naoacento(7) = "C"
        Naoacento(8) = "E"
        Naoacento(9) = "I"
        Naoacento(10) = "N"
        Naoacento(11) = "I"
        Naoacento(12) = "O"
        Naoacento(13) = "O"
        Naoacento(14) = "O"
        Naoacento(15) = "O"
        Naoacento(16) = "U"
        Naoacento(17) = "U"
        Naoacento(18) = "a"
        Naoacento(19) = "a"
        Naoacento(20) = "n"
        Naoacento(21) = "a"
        Naoacento(22) = "c"
        Naoacento(23) = "e"
        Naoacento(24) = "e"
        Naoacento(25) = "e"
        Naoacento(26) = "i"
        Naoacento(27) = "o"
        Naoacento(28) = "o"
        Naoacento(29) = "o"
        Naoacento(30) = "o"
        Naoacento(31) = "u"
        Naoacento(32) = "a"
        ' Pairs are matched by index, so any entry added to Acentos needs its replacement at the
        ' same index in Naoacento.
        For i = 0 To Acentos.Length - 1
            If Not Palavra.IndexOf(Acentos(i)) = -1 Then
                Palavra = Palavra.Replace(Acentos(i), Naoacento(i))
            End If
        Next
        Return Palavra
    End Function
    ''' <summary>
    ''' Loads an image without holding its file. The bytes are read into memory and the file stream
    ''' is closed before the Bitmap is built, so the file can be moved or rewritten while the image
    ''' is in use. A missing file, or any read or decode error, gives Nothing instead of an
    ''' exception.
    ''' </summary>
    Public Function AbrirImagem(ByVal Caminho As String) As Bitmap
        If Not System.IO.File.Exists(Caminho) Then
            Return Nothing
        Else
            Dim ByteBuffer As Byte()
            Dim SourceStream As System.IO.FileStream
            Dim MemoryStream As System.IO.MemoryStream
            Try
                SourceStream = New System.IO.FileStream(Caminho, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                ' ReDim takes the upper bound, hence Length - 1 for a buffer of exactly Length
                ' bytes.
                ReDim ByteBuffer(SourceStream.Length - 1)
                SourceStream.Read(ByteBuffer, 0, SourceStream.Length)
                SourceStream.Close()
                ' This MemoryStream is left open, because a Bitmap built from a stream needs that
                ' stream for as long as the Bitmap lives.
                MemoryStream = New System.IO.MemoryStream(ByteBuffer)
                Return New System.Drawing.Bitmap(MemoryStream)
            Catch ex As Exception
                Return Nothing
            End Try
        End If
    End Function
    ''' <summary>
    ''' Rewrites a number written with either '.' or ',' as text in the current culture with two
    ''' decimals. Only digits, '-' and the last separator survive, and that separator becomes the
    ''' culture's decimal mark. Text that still fails to parse gives 0 formatted with two decimals.
    ''' </summary>
    Public Function AcertaSeparador(ByVal valor As Object) As String
        Dim Sai As New System.Text.StringBuilder()
        Dim sp As Char
        ' Converting the text "8.7" yields 8.7 where '.' is the decimal mark, but 87 where '.' is
        ' a group separator, as under pt-BR. A result above 10 therefore means the culture uses a
        ' comma.
        Dim vb As Double = "8.7"
        If vb > 10 Then sp = "," Else sp = "."
        Dim temp As String = valor.ToString()
        ' With no separator, ultimo is -1 and every digit is kept. Grouped input loses its
        ' grouping: "1.234,56" keeps only the comma and parses to 1234.56.
        Dim ultimo As Integer = temp.LastIndexOfAny(New Char() {"."c, ","c})
        Dim i As Integer
        For i = 0 To temp.Length - 1
            ' The last '.' or ',' becomes the separator and earlier ones are dropped, so "3.5"
            ' under a comma culture becomes "3,5", which parses to 3.5 and is returned as "3,50".
            If (temp.Chars(i) = "." Or temp.Chars(i) = ",") Then
                If i = ultimo Then Sai.Append(sp)
            ElseIf Char.IsNumber(temp.Chars(i)) Then
                Sai.Append(temp.Chars(i))
            ElseIf temp.Chars(i) = "-" Then
                Sai.Append(temp.Chars(i))
            End If
        Next
        If Not Double.TryParse(Sai.ToString(), vb) Then
            vb = 0
        End If
        Return vb.ToString("0.00")
    End Function
    ''' <summary>
    ''' Returns the serial number of the volume holding Caminho as ten zero-padded digits. Only the
    ''' first three characters are passed, so Caminho must begin with a drive root such as "C:\";
    ''' anything shorter than three characters throws. When the lookup fails, serial stays 0 and the
    ''' result is "0000000000". The serial arrives as a signed Integer, so one with the top bit set
    ''' prints with a leading minus sign.
    ''' </summary>
    Public Function Serial_HD(ByVal Caminho As String) As String
        Dim flags As Integer
        Dim namelen As Integer
        Dim buf As New System.Text.StringBuilder(256)
        Dim ReturnedBuffer As New System.Text.StringBuilder(256)
        Dim serial As Integer = 0
        Try
            Dim res As Boolean = GetVolumeInformation(Caminho.Substring(0, 3), buf, 256, serial, namelen, flags, ReturnedBuffer, 256)
        Catch ex As TypeLoadException ' the call is not to be had (DllNotFound/EntryPointNotFound): serial 0, as a failed lookup
        End Try
        Return serial.ToString("0000000000")
    End Function
    ''' <summary>
    '''   Retorna uma string contendo somente números da string passada
    ''' </summary>
    ''' <param name="campo">Objeto que será retornado como string</param>
    Public Function Somente_Numeros(ByVal campo As Object) As String
        Dim temp As String = campo.ToString()
        Dim x As New Text.StringBuilder()
        Dim i As Integer
        For i = 0 To temp.Length - 1
            If Char.IsNumber(temp.Chars(i)) Then
                x.Append(temp.Chars(i))
            End If
        Next
        If x.Length = 0 Then x.Append("0")
        Return x.ToString()
    End Function
    ''' <summary>
    ''' Writes a non-negative number in base 34, most significant digit first. Digits 0 to 9 stand
    ''' for themselves, and 10 to 33 map to letters from 'A' onward. The exceptions are 21, written
    ''' 'Y' instead of 'L', and 24, written 'Z' instead of 'O'. For example, 35 = 1*34 + 1 gives
    ''' "11", and 21 gives "Y". 0 gives an empty string, because the loop never runs.
    ''' </summary>
    Public Function ConverteBaseGalnelia(ByVal valor As Integer) As String
        Dim cociente As Integer
        Dim resto As Integer
        Dim S As New System.Text.StringBuilder()
        While (valor <> 0)
            cociente = valor \ 34
            resto = valor - (cociente * 34)
            If resto >= 0 And resto <= 9 Then
                S.Insert(0, resto.ToString())
            Else
                resto = resto + 55
                If resto = 76 Then
                    S.Insert(0, "Y")
                ElseIf resto = 79 Then
                    S.Insert(0, "Z")
                Else
                    S.Insert(0, Chr(resto))
                End If
            End If
            valor = cociente
        End While
        Return S.ToString
    End Function
    ''' <summary>
    '''   Retorna o valor do IP local sem qualquer caracteres
    '''   além do valor IP.
    ''' </summary>
    ''' <returns>IP da máquina.</returns>
    Public Function RetornaIPLocal() As String
        Dim Resultado As String = ""
        Dim u As System.Text.RegularExpressions.Match
        Dim i As Integer
        Try
            Dim host As String = System.Net.Dns.GetHostName()
            Dim ipadds() As System.Net.IPAddress = System.Net.Dns.GetHostAddresses(host)
            For i = 0 To ipadds.Length - 1
                u = System.Text.RegularExpressions.Regex.Match(ipadds(i).ToString, "\b\d{1,3}\.\d{1,3}\.\d{1,3}\.\d{1,3}\b")
                If u.Length = 0 Then
                    'Não é IP v4
                Else
                    Resultado = ipadds(i).ToString
                    Exit For
                End If
            Next
            Return Resultado
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Stores, replaces or deletes an image in table arquivo_fotos, keyed by the file name without
    ''' its folder, so "C:\fotos\123.jpg" and "D:\x\123.jpg" share the key "123.jpg". Nothing as
    ''' Imagem deletes the row. Otherwise the row is updated if the key exists, or inserted if not,
    ''' with the image encoded as Formato (JPEG when omitted). Any exception gives False.
    ''' </summary>
    Public Function IncluirImagemBD(ByVal minhaSESSAO As Sessao, ByVal NomeArquivo As String, ByVal Imagem As Image, Optional ByVal Formato As System.Drawing.Imaging.ImageFormat = Nothing) As Boolean
        If Formato Is Nothing Then Formato = Imaging.ImageFormat.Jpeg
        Dim pos As Integer
        pos = NomeArquivo.LastIndexOf("\"c)
        If Not pos = -1 Then
            NomeArquivo = NomeArquivo.Substring(pos + 1)
        End If
        Try
            Dim Database As IDBConnection = Cria_Database(minhaSESSAO)
            If IsNothing(Imagem) Then
                Database.Inicia_Delete("arquivo_fotos")
                Database.Insere_Where("chave", NomeArquivo, TiposCampos.Texto, "=")
                Database.Atualiza()
            Else
                ' The key is embedded in the SQL with its quotes doubled, so a name such as
                ' "d'água.jpg" still matches itself.
                If Database.TemRegistros("SELECT chave FROM arquivo_fotos WHERE chave = '" & NomeArquivo.Replace("'", "''") & "'", 0) Then
                    Database.Inicia_Update("arquivo_fotos")
                    Database.Insere_Where("chave", NomeArquivo, TiposCampos.Texto, "=")
                Else
                    Database.Inicia_Insert("arquivo_fotos")
                    Database.Insere_Campo("chave", NomeArquivo, TiposCampos.Texto)
                End If
                Dim mStream As New System.IO.MemoryStream
                Imagem.Save(mStream, Formato)
                ' The encoded bytes are added as the "dados" field of the update or insert started
                ' above, and Atualiza then runs the statement.
                Database.Insere_Campo("dados", mStream.ToArray, TiposCampos.Imagem)
                Database.Atualiza()
                mStream.Close()
                mStream.Dispose()
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads back an image stored by IncluirImagemBD, stripping the folder from NomeArquivo the
    ''' same way so both sides use the same key. A missing row or a null dados column gives Nothing.
    ''' Unlike IncluirImagemBD, errors are not turned into a result; the Catch rethrows them
    ''' unchanged.
    ''' </summary>
    Public Function RetornaImagemBD(ByVal minhaSESSAO As Sessao, ByVal NomeArquivo As String) As Bitmap
        Try
            Dim pos As Integer
            Dim tabela As DataTable
            Dim Database As IDBConnection
            Dim ImagemArray As Byte()
            Dim Imagem As Bitmap
            pos = NomeArquivo.LastIndexOf("\"c)

            If Not pos = -1 Then
                NomeArquivo = NomeArquivo.Substring(pos + 1)
            End If

            Imagem = Nothing
            Database = Cria_Database(minhaSESSAO)
            tabela = Database.RetornaTabela("SELECT dados FROM arquivo_fotos WHERE chave = '" + NomeArquivo.Replace("'", "''") + "'", 0)
            If tabela.Rows.Count <> 0 Then
                With tabela
                    If Not IsDBNull(.Rows(0).Item("dados")) Then
                        ImagemArray = CType(.Rows(0).Item("dados"), Byte())
                        ' The stream stays open, because the Bitmap reads from it for its whole
                        ' lifetime.
                        Dim memStream As New System.IO.MemoryStream(ImagemArray)
                        Imagem = New System.Drawing.Bitmap(memStream)
                    End If
                End With
                tabela.Dispose()
            End If
            Return Imagem
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    '''   Oculta uma coluna de um DataTable
    ''' </summary>
    ''' <param name="xDT">O DataTable que será percorrido</param>
    ''' <param name="NomeColuna">Nome da coluna que será ocultada.</param>
    Public Sub OcultaColuna(ByRef xDT As DataTable, ByRef NomeColuna As String)
        Dim aLinha As DataRow
        xDT.Columns.Item(NomeColuna).ReadOnly = False
        For Each aLinha In xDT.Rows
            If Not aLinha.Item(NomeColuna) Is DBNull.Value Then
                aLinha.Item(NomeColuna) = StrDup(aLinha.Item(NomeColuna).ToString().Length, "*")
            End If
        Next
    End Sub
    ''' <summary>
    ''' Centers the trimmed text by padding both sides with the same number of spaces, rounded up,
    ''' then cuts the result to 16 characters whatever Tamanho is. With "ABC" and Tamanho 16: 13
    ''' spare gives 7 spaces each side, for 17 characters, cut to 16. Text already at or above
    ''' Tamanho gets no padding but is still cut to 16.
    ''' </summary>
    Public Function CentralizaTexto(ByVal Texto As String, ByVal Tamanho As Integer) As String
        Dim TamanhoEsquerdo As Integer
        Texto = Texto.Trim()
        TamanhoEsquerdo = Tamanho - Texto.Length
        If TamanhoEsquerdo > 0 Then
            TamanhoEsquerdo = CInt(Math.Ceiling(TamanhoEsquerdo / 2))
            Texto = StrDup(TamanhoEsquerdo, " "c) + Texto + StrDup(TamanhoEsquerdo, " "c)
        End If
        If Texto.Length > 16 Then
            Texto = Texto.Substring(0, 16)
        End If
        Return Texto
    End Function

    ''' <summary>
    ''' Reads from the stream until Buffer holds Quantidade bytes, since a TCP reply may arrive in
    ''' more than one segment. Throws an IOException when the connection closes first.
    ''' </summary>
    Public Sub LeBytes(ByVal Stream As System.IO.Stream, ByVal Buffer() As Byte, ByVal Quantidade As Integer)
        Dim Lidos As Integer = 0
        Dim N As Integer
        ' Buffer must hold at least Quantidade bytes from index 0. A Quantidade of 0 or less
        ' returns at once without reading.
        Do While Lidos < Quantidade
            N = Stream.Read(Buffer, Lidos, Quantidade - Lidos)
            If N = 0 Then Throw New System.IO.IOException("Conexão encerrada")
            Lidos += N
        Loop
    End Sub

    ''' <summary>
    ''' Maps the session's database type to the matching IDBConnection class, built from the
    ''' session's connection string; ADONet maps to clsACCESS. An unlisted type gives Nothing.
    ''' GeraLog, IncluirImagemBD and RetornaImagemBD all get their connection here.
    ''' </summary>
    Public Function Cria_Database(ByRef xSESSAO As Sessao) As IDBConnection
        Select Case xSESSAO.TipoBancoDeDados

            Case TiposBancoDeDados.ADONet

                Cria_Database = New clsACCESS(xSESSAO.ConexaoBancoDeDados)
            Case TiposBancoDeDados.SQLServer
                Cria_Database = New clsSQLSERVER(xSESSAO.ConexaoBancoDeDados)
            Case TiposBancoDeDados.NativeOracle10
                Cria_Database = New clsORACLE(xSESSAO.ConexaoBancoDeDados)
            Case TiposBancoDeDados.OracleMS
                Cria_Database = New clsMS_ORACLE(xSESSAO.ConexaoBancoDeDados)
            Case TiposBancoDeDados.FirebirdServer
                Cria_Database = New clsFIREBIRD(xSESSAO.ConexaoBancoDeDados)
            Case TiposBancoDeDados.SQLServerCE
                Cria_Database = New clsSQLCE(xSESSAO.ConexaoBancoDeDados)
            Case Else
                Cria_Database = Nothing
        End Select
        ' Connections opened for the system named "Comunicação online" get a response timeout of
        ' 9. The name comparison is exact, including case and accents.
        If xSESSAO.NomeSistema = "Comunicação online" And Not Cria_Database Is Nothing Then Cria_Database.TimeOutResposta = 9
    End Function

    ''' <summary>
    '''   Gera um log de auditoria no banco de dados através desta procedure.
    '''   a sessão do usuário deve ser criada para esta procedure funcionar.
    ''' </summary>
    ''' <param name="SessaoAtual">Sessão que contém os dados do usuário</param>
    ''' <param name="AcaoID">Tabela AcoesLogs no arquivo de ajuda</param>
    ''' <param name="Obs">Alguma informação reles sobre a ação tomada.</param>
    Public Sub GeraLog(ByRef SessaoAtual As Sessao, _
                       ByVal AcaoID As Integer, _
                       Optional ByVal Obs As String = "")
        ' With user ID 0, the call returns without writing, so actions taken before a user is set
        ' are not logged.
        If SessaoAtual.DadosUsuario.ID = 0 Then
            Return
        End If
        Dim banco As IDBConnection

        banco = Cria_Database(SessaoAtual)
        ' Each call writes one row to table logs with the user, the action code and the free text;
        ' no date column is filled here.
        banco.Inicia_Insert("logs")
        banco.Insere_Campo("usuario_id", SessaoAtual.DadosUsuario.ID, TiposCampos.Inteiro)
        banco.Insere_Campo("acao_id", AcaoID, TiposCampos.Inteiro)
        banco.Insere_Campo("obs", Obs, TiposCampos.Texto)
        banco.Atualiza()

    End Sub
    Public Sub CriaDiretorioFotos(ByRef DLLSessao As Sessao)
        ' CaminhoApp is joined to "fotos" with no separator, so it must end in a backslash for the
        ' folder to land inside it.
        If Not System.IO.Directory.Exists(DLLSessao.CaminhoApp & "fotos") Then
            System.IO.Directory.CreateDirectory(DLLSessao.CaminhoApp & "fotos")
        End If
    End Sub
    ''' <summary>
    ''' Appends an entry to Log-Erros.txt: a dashed line, the time, the message, the inner exception
    ''' (or a blank line), the source and the stack trace. Another writer may hold the file, so
    ''' opening it is tried up to ten times, 500 ms apart. After the tenth failure the entry is
    ''' dropped without an error, so at most about 5 seconds are spent waiting.
    ''' </summary>
    Public Sub GravaErro(ByRef DLLSessao As Sessao, ByVal e As Exception)
        Dim x As New System.Text.StringBuilder
        Dim i As Integer
        x.AppendLine(StrDup(30, "-"c))
        x.AppendLine(System.DateTime.Now.ToString)
        x.AppendLine(e.Message)
        If IsNothing(e.InnerException) Then
            x.AppendLine("")
        Else
            x.AppendLine(e.InnerException.ToString)
        End If

        x.AppendLine(e.Source)
        x.AppendLine(e.StackTrace)
        For i = 1 To 10
            Try
                Dim Arq As New System.IO.StreamWriter(DLLSessao.CaminhoApp & "\Log-Erros.txt", True)
                ' WriteLine(Object) writes the builder's text, which already ends in a line break,
                ' so entries end up separated by a blank line.
                Arq.WriteLine(x)
                Arq.Close()
                Arq.Dispose()
            Catch ex As Exception
                System.Threading.Thread.Sleep(500)
                Continue For
            End Try
            ' This is reached only after a successful write; a failed attempt goes through
            ' Continue For and tries again.
            Exit For
        Next

    End Sub

    ''' <summary>
    ''' Uses the same retry pattern as GravaErro, writing to Log-diversos.txt: the time on one line,
    ''' then the message on the next, indented by two spaces.
    ''' </summary>
    Public Sub Gravalog(ByRef DLLSessao As Sessao, ByVal e As String)
        Dim x As New System.Text.StringBuilder
        Dim i As Integer

        x.AppendLine(System.DateTime.Now.ToString)
        x.Append("  ").Append(e)

        For i = 1 To 10
            Try
                Dim Arq As New System.IO.StreamWriter(DLLSessao.CaminhoApp & "\Log-diversos.txt", True)
                Arq.WriteLine(x)
                Arq.Close()
                Arq.Dispose()
            Catch ex As Exception
                System.Threading.Thread.Sleep(500)
                Continue For
            End Try
            Exit For
        Next
    End Sub

    ''' <summary>
    ''' Returns the first level that belongs to the person and includes the equipment, or 0 when
    ''' none does. RetornaListaNiveisPessoaEquipamento puts the person's main level first, so that
    ''' level is chosen whenever it qualifies.
    ''' </summary>
    Public Function RetornaNivelIDPorPessoaEquipamento(ByVal PessoaID As Integer, ByVal EquipamentoID As Integer, ByVal DLLSessao As Sessao) As Integer

        Dim cons As New Consultas(DLLSessao)
        Dim lista As New List(Of Integer)
        Dim nivelid As Integer = 0

        lista = RetornaListaNiveisPessoaEquipamento(PessoaID, EquipamentoID, DLLSessao)

        If lista.Count > 0 Then
            nivelid = lista(0)
        End If

        Return nivelid

    End Function
    ''' <summary>
    ''' Collects the person's levels that include the equipment, in order: first the nivel_id on the
    ''' person's own row, then each level linked in pessoas_niveis. A level counts only if
    ''' niveis_itens pairs it with EquipamentoID. The list is not deduplicated, so a level found in
    ''' both sources appears twice. An unknown person, or no match, gives an empty list.
    ''' </summary>
    Public Function RetornaListaNiveisPessoaEquipamento(ByVal PessoaID As Integer, ByVal EquipamentoID As Integer, ByVal DLLSessao As Sessao) As List(Of Integer)

        Dim cons As New Consultas(DLLSessao)
        Dim tabela As DataTable
        Dim tabela3 As DataTable
        Dim linha As DataRow
        Dim lista As New List(Of Integer)

        ' The IDs are Integers turned into text, so they go into the SQL without quoting.
        tabela = cons.RetornaTabela("select nivel_id from pessoas where id = " & PessoaID.ToString, 0, False)

        Try

            If tabela.Rows.Count > 0 AndAlso tabela.Rows(0)("nivel_id") IsNot DBNull.Value Then


                If cons.TemRegistros("select id from niveis_itens where nivel_id = " + tabela.Rows(0)("nivel_id").ToString + " and equipamento_id = " + EquipamentoID.ToString, 0) Then
                    lista.Add(tabela.Rows(0)("nivel_id"))
                End If


            End If

        Finally

            If tabela IsNot Nothing Then
                tabela.Dispose()
            End If

        End Try

        tabela3 = cons.RetornaTabela("select nivel_id from pessoas_niveis where pessoa_id = " & PessoaID.ToString, 0, False)

        Try

            For Each linha In tabela3.Rows
                If cons.TemRegistros("select id from niveis_itens where nivel_id = " + linha("nivel_id").ToString + " and equipamento_id = " + EquipamentoID.ToString, 0) Then
                    lista.Add(CType(linha("nivel_id"), Integer))
                End If
            Next

        Finally
            If tabela3 IsNot Nothing Then
                tabela3.Dispose()
            End If

        End Try

        Return lista

    End Function

    ''' <summary>
    ''' Finds the levels that reach the person through two routes: the person's structure
    ''' (niveis_estruturas by estrutura_id) and the person's job title (niveis_cargos, matched on
    ''' the cargo text). Each route is joined to niveis_itens, so only levels that include the
    ''' equipment come back. Structure levels come first, then title levels, and a level found twice
    ''' is kept once.
    ''' </summary>
    Public Function RetornaListaNiveisPessoaEquipamentoSytavio(ByVal PessoaID As Integer, ByVal EquipamentoID As Integer, ByVal DLLSessao As Sessao) As List(Of Integer)

        Dim cons As New Consultas(DLLSessao)
        Dim tabela As DataTable
        Dim tabela2 As DataTable
        Dim linha As DataRow
        Dim linha2 As DataRow
        Dim lista As New List(Of Integer)
        Dim sql As New System.Text.StringBuilder()

        sql.Append("SELECT ne.nivel_id ")
        sql.Append("FROM niveis_estruturas ne ")
        sql.Append("INNER JOIN pessoas p ON p.estrutura_id = ne.estrutura_id ")
        sql.Append("INNER JOIN niveis_itens ni ON ni.nivel_id = ne.nivel_id ")
        sql.Append("AND ni.equipamento_id = ")
        sql.Append(EquipamentoID)
        sql.Append(" WHERE p.id = ")
        sql.Append(PessoaID)

        tabela = cons.RetornaTabela(sql.ToString(), 0, False)

        For Each linha In tabela.Rows
            If Not lista.Contains(CType(linha("nivel_id"), Integer)) Then
                lista.Add(CType(linha("nivel_id"), Integer))
            End If
        Next

        ' Setting Length to 0 empties the builder so it can hold the second query.
        sql.Length = 0
        sql.Append("SELECT nc.nivel_id ")
        sql.Append("FROM niveis_cargos nc ")
        sql.Append("INNER JOIN pessoas p ON p.cargo = nc.cargo_descricao ")
        sql.Append("INNER JOIN niveis_itens ni ON ni.nivel_id = nc.nivel_id ")
        sql.Append("AND ni.equipamento_id = ")
        sql.Append(EquipamentoID)
        sql.Append(" WHERE p.id = ")
        sql.Append(PessoaID)

        tabela2 = cons.RetornaTabela(sql.ToString(), 0, False)

        For Each linha2 In tabela2.Rows
            If Not lista.Contains(CType(linha2("nivel_id"), Integer)) Then
                lista.Add(CType(linha2("nivel_id"), Integer))
            End If
        Next

        Return lista

    End Function

    ''' <summary>
    ''' Reports whether any level is tied to the given structure or job title, without looking at
    ''' equipment. The structure is checked first, and a match there skips the title query.
    ''' </summary>
    Public Function TemNivelEstruturaCargoSYTAVIO(ByVal DLLSessao As Sessao,
                                                     ByVal EstruturaID As Integer,
                                                     ByVal Cargo As String) As Boolean

        ' Always False unless ESPECIAL_SYTAVIO is set. A structure ID of 0 or less and an empty
        ' cargo are not queried.
        If Not ESPECIAL_SYTAVIO Then Return False

        Dim cons As New Consultas(DLLSessao)

        If EstruturaID > 0 Then
            If cons.TemRegistros("select nivel_id from niveis_estruturas where estrutura_id = " & EstruturaID, 0) Then
                Return True
            End If
        End If

        If Not String.IsNullOrEmpty(Cargo) Then
            If cons.TemRegistros("select nivel_id from niveis_cargos where cargo_descricao = '" & Cargo.Replace("'", "''") & "'", 0) Then
                Return True
            End If
        End If

        Return False

    End Function

    ''' <summary>
    ''' Applies only to SQL Server Compact sessions; for other database types it returns False and
    ''' leaves QuantidadeAtual unchanged. It counts people whose estado is not 3, stores the count
    ''' in QuantidadeAtual, and returns True when the count is above 600. So 600 is still within the
    ''' limit and 601 is over it.
    ''' </summary>
    Public Function UltrapassaLimitePessoasSQLCE(ByVal DllSessao As Sessao, ByRef QuantidadeAtual As Integer) As Boolean

        If DllSessao.TipoBancoDeDados <> Galnelia.Comum.TiposBancoDeDados.SQLServerCE Then Return False

        Dim cons As New Consultas(DllSessao)
        Dim tabela As DataTable = cons.RetornaTabela("select COUNT(id) from pessoas where estado <> 3", 0, False)

        If tabela.Rows.Count > 0 Then
            QuantidadeAtual = CInt(tabela.Rows(0)(0))
            Return CInt(tabela.Rows(0)(0)) > 600
        End If

        QuantidadeAtual = 0
        Return False

    End Function

    ''' <summary>
    ''' Reads the default Firebird server instance folder from the machine-wide registry and returns
    ''' its bin subfolder with a trailing backslash, so "C:\FB" gives "C:\FB\bin\". A missing key or
    ''' value gives "", with no "bin\" added.
    ''' </summary>
    Public Function RetornaCaminhoFB() As String
        Dim CaminhoFirebird As String = Convert.ToString(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Firebird Project\Firebird Server\Instances", "DefaultInstance", ""))
        If Not String.IsNullOrEmpty(CaminhoFirebird) Then
            If Not CaminhoFirebird.EndsWith("\") Then
                CaminhoFirebird += "\"
            End If
            CaminhoFirebird += "bin\"
        End If
        Return CaminhoFirebird
    End Function

    ''' <summary>
    ''' With Inteiro True, returns the whole part rounded down: 3.75 gives 3, and -3.25 gives -4.
    ''' Otherwise it returns the two digits after the point of the value rounded to two places. For
    ''' example, 3.456 formats as "3.46" and gives 46, 3.5 gives 50, and 2.999 rounds to "3.00" and
    ''' gives 0.
    ''' </summary>
    Public Function RetornaInteiroDecimal(ByVal Valor As Double, ByVal Inteiro As Boolean) As Integer
        If Inteiro Then Return Math.Floor(Valor)
        ' Replacing ',' with '.' lets the search below work whatever the culture's decimal mark
        ' is.
        Dim Str As String = Valor.ToString("0.00").Replace(","c, "."c)
        Dim i As Integer
        ' The loop stops at the length of the unformatted text. For a whole number such as 5, that
        ' text is "5", so the '.' in "5.00" is never reached and the result is 0, which equals its
        ' two decimals.
        For i = 0 To Valor.ToString().Trim().Length - 1
            If Str.Substring(i, 1) = "." Then
                Str = Str.Substring(i + 1)
                Return CInt(Str)
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' For 1 to 12, translates the Portuguese month name through the session's language and
    ''' lowercases it. Any other number gives an empty string.
    ''' </summary>
    Public Function RetornaMesExtenso(ByVal DLLSessao As Sessao, ByVal Mes As Integer) As String
        Dim mesPorExtenso As String = String.Empty
        Select Case Mes
            Case 1
                mesPorExtenso = DLLSessao.TraduzPalavra("janeiro", False, False).ToLower
            Case 2
                mesPorExtenso = DLLSessao.TraduzPalavra("fevereiro", False, False).ToLower
            Case 3
                mesPorExtenso = DLLSessao.TraduzPalavra("março", False, False).ToLower
            Case 4
                mesPorExtenso = DLLSessao.TraduzPalavra("abril", False, False).ToLower
            Case 5
                mesPorExtenso = DLLSessao.TraduzPalavra("maio", False, False).ToLower
            Case 6
                mesPorExtenso = DLLSessao.TraduzPalavra("junho", False, False).ToLower
            Case 7
                mesPorExtenso = DLLSessao.TraduzPalavra("julho", False, False).ToLower
            Case 8
                mesPorExtenso = DLLSessao.TraduzPalavra("agosto", False, False).ToLower
            Case 9
                mesPorExtenso = DLLSessao.TraduzPalavra("setembro", False, False).ToLower
            Case 10
                mesPorExtenso = DLLSessao.TraduzPalavra("outubro", False, False).ToLower
            Case 11
                mesPorExtenso = DLLSessao.TraduzPalavra("novembro", False, False).ToLower
            Case 12
                mesPorExtenso = DLLSessao.TraduzPalavra("dezembro", False, False).ToLower
        End Select
        Return mesPorExtenso
    End Function

    ''' <summary>
    ''' Verifies a PIS number's check digit. Non-digits and leading zeros are removed, and the
    ''' digits are padded back to 12 with zeros; more than 12 digits, or all zeros, fail. The first
    ''' eleven digits are weighted 4,3,2,9,8,7,6,5,4,3,2. The check digit is 11 minus the sum mod
    ''' 11, with 10 or 11 becoming 0. For example, "12345678900" pads to "012345678900" and sums to
    ''' 231. Since 231 mod 11 = 0, the result is 11, which becomes 0 and matches the last digit.
    ''' </summary>
    Public Function ValidaPIS(ByVal NPis As String) As Boolean
        Dim PisCalculado, PisAtual As Integer
        Dim TempPis As String = TiraZerosEsquerda(Somente_Numeros(NPis))
        If TempPis.Length < 12 Then
            TempPis = TempPis.PadLeft(12, "0")
            If TiraZerosEsquerda(TempPis) = "" Then Return False
        ElseIf TempPis.Length > 12 Then
            Return False
        End If
        PisAtual = CInt(TempPis.Substring(TempPis.Length - 1, 1))
        Dim ArLocal As Integer = CInt(TempPis.Substring(0, 1)) * 4 + CInt(TempPis.Substring(1, 1)) * 3 + _
        CInt(TempPis.Substring(2, 1)) * 2 + _
        CInt(TempPis.Substring(3, 1)) * 9 + CInt(TempPis.Substring(4, 1)) * 8 + CInt(TempPis.Substring(5, 1)) * 7 + _
        CInt(TempPis.Substring(6, 1)) * 6 + CInt(TempPis.Substring(7, 1)) * 5 + CInt(TempPis.Substring(8, 1)) * 4 + _
        CInt(TempPis.Substring(9, 1)) * 3 + _
        CInt(TempPis.Substring(10, 1)) * 2
        ' Mod binds tighter than subtraction, so this is 11 - (ArLocal Mod 11), a value from 1 to
        ' 11.
        PisCalculado = 11 - ArLocal Mod 11
        If PisCalculado >= 10 Then PisCalculado = 0
        Return (PisCalculado = PisAtual)
    End Function

    ''' <summary>
    ''' Returns True for years 1900 through 2079, the span of SQL Server's smalldatetime type; only
    ''' the year is compared.
    ''' </summary>
    Public Function TestaPeriodoSmallDate(ByVal Data As Date) As Boolean
        If Data.Year < 1900 Then Return False
        If Data.Year > 2079 Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Removes, rather than escapes, characters that carry meaning in DataView.RowFilter text: '[',
    ''' the '%' and '*' wildcards, and the single quote. "d'água" becomes "dágua", so a filter built
    ''' from it matches the stripped text.
    ''' </summary>
    Public Function CorrigeCharsRowFilter(ByVal texto As String) As String
        texto = texto.Replace("[", "")
        texto = texto.Replace("%", "")
        texto = texto.Replace("*", "")
        texto = texto.Replace("'", "")
        Return texto
    End Function

    ''' <summary>
    ''' Returns three strings for the region of the current UI culture: [0] the currency's native
    ''' name in lower case, [1] its plural, and [2] its symbol. The plural is "reais" when the
    ''' native name is exactly "Real"; otherwise it is the lower-case name plus "s".
    ''' </summary>
    Public Function RetornaMoedaLocal() As String()

        Dim Saida(2) As String
        Dim ri = New RegionInfo(Threading.Thread.CurrentThread.CurrentUICulture.LCID)
        Saida(0) = ri.CurrencyNativeName.ToLower
        If ri.CurrencyNativeName = "Real" Then
            Saida(1) = "reais"
        Else
            Saida(1) = ri.CurrencyNativeName.ToLower & "s"
        End If
        Saida(2) = ri.CurrencySymbol
        Return Saida
    End Function

    Public Function ServicoRodando(ByVal DLLSessao As Sessao) As Boolean
        ' The result is True only when the setting reads exactly "True". Equals is case-sensitive,
        ' so "true" or an empty value gives False.
        If DLLSessao.LerConfig(CONFIG_ServidorOnline_Ativo).Equals("True") Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Reads the online server setting as "host" or "host:port" and splits it at the first colon,
    ''' so "servidor:5000" gives IPServidor "servidor" and Porta "5000". An empty setting gives
    ''' "localhost". Porta is written only when a colon follows at least one character; otherwise it
    ''' keeps the caller's value.
    ''' </summary>
    Public Sub RetornaIPePortaServidorOnline(ByRef IPServidor As String, ByRef Porta As String, ByVal DLLSessao As Sessao)
        IPServidor = DLLSessao.LerConfig(CONFIG_IPServidorOnline)
        If IPServidor.Length = 0 Then
            IPServidor = "localhost"
        ElseIf IPServidor.IndexOf(":") > 0 Then
            Porta = IPServidor.Substring(IPServidor.IndexOf(":") + 1)
            IPServidor = IPServidor.Substring(0, IPServidor.IndexOf(":"))
        End If
    End Sub


#End Region


End Module
