Imports System.Runtime.InteropServices

Partial Public Class TrixXTM

  ''' <summary>
  ''' Captures one finger on the Suprema desktop scanner through Henry7x, which holds the scanner
  ''' code.
  ''' </summary>
  Public Function CapturaScannerSuprema(ByVal TemplateComparar() As Byte) As ScannersDigitais.TemplateScanner
    Return New Henry7x(minhaSessao).CapturaScannerSuprema(TemplateComparar)
  End Function

#Region "XPCOM32.DLL"

  ''' <summary>
  ''' One field of a file layout for the XP Basic conversions: its type (4 = text) and length.
  ''' </summary>
  <StructLayout(LayoutKind.Sequential)>
  Public Structure CONVFIELD
    Public [cType] As Integer
    Public cLength As Integer
  End Structure

  ''' <summary>
  ''' The layout passed to FXPBasicConvFromText: cFields fields described in Field, which holds
  ''' room for ten.
  ''' </summary>
  <StructLayout(LayoutKind.Sequential)>
  Public Structure CONVFILEFORMAT
    Public cFields As Integer
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=10)>
    Public Field() As CONVFIELD
  End Structure

  ' Communication with the terminals (channel = serial port or TCP/IP address set by ComSetAddress).
  ' Every function returns 0 on success.
  Private Declare Function XPnetmOpen Lib "XPCOM32.DLL" (ByVal Canal As Integer, ByVal Velocidade As Integer, ByVal TamanhoRx As Integer, ByVal TamanhoTx As Integer, ByVal TipoComunicacao As Integer, ByVal Tentativas As Integer) As Integer
  Private Declare Function XPnetmClose Lib "XPCOM32.DLL" (ByVal Canal As Integer) As Integer
  Private Declare Function ComSetAddress Lib "XPCOM32.DLL" (ByVal Canal As Integer, ByVal Intervalo As Integer, ByVal Endereco As String, ByVal Porta As Integer) As Integer
  Private Declare Function XPnetmWaitCom Lib "XPCOM32.DLL" (ByVal Canal As Integer) As Integer

  ' Messages while polling: XPnetmRxMsgBytes gives the size of the waiting message, XPnetmRxMsg
  ' copies it into the buffer.
  Private Declare Function XPnetmPollStart Lib "XPCOM32.DLL" (ByVal Canal As Integer, ByVal Intervalo As Integer) As Integer
  Private Declare Function XPnetmPollStop Lib "XPCOM32.DLL" (ByVal Canal As Integer) As Integer
  Private Declare Function XPnetmPollTerm Lib "XPCOM32.DLL" (ByVal Canal As Integer, ByVal Equipamento As Integer, ByVal Tentativas As Integer) As Integer
  Private Declare Function XPnetmTxMsg Lib "XPCOM32.DLL" (ByVal Canal As Integer, ByVal Equipamento As Integer, ByVal Mensagem As String, ByVal Tamanho As Integer) As Integer
  Private Declare Function XPnetmRxMsg Lib "XPCOM32.DLL" (ByVal Canal As Integer, ByVal Mensagem() As Byte) As Integer
  Private Declare Function XPnetmRxMsgBytes Lib "XPCOM32.DLL" (ByVal Canal As Integer) As Integer

  ' Remote mode: commands, program, files and clock.
  Private Declare Function XPnetmRemote Lib "XPCOM32.DLL" (ByVal Janela As IntPtr, ByVal Canal As Integer, ByVal Equipamento As Integer, ByVal Remoto As Boolean) As Integer
  Private Declare Function XPnetmTxCmd Lib "XPCOM32.DLL" (ByVal Janela As IntPtr, ByVal Canal As Integer, ByVal Equipamento As Integer, ByVal Comando As String) As Integer
  Private Declare Function XPnetmTxProg Lib "XPCOM32.DLL" (ByVal Janela As IntPtr, ByVal Canal As Integer, ByVal Equipamento As Integer, ByVal Arquivo As String) As Integer
  Private Declare Function XPnetmTxFile Lib "XPCOM32.DLL" (ByVal Janela As IntPtr, ByVal Canal As Integer, ByVal Equipamento As Integer, ByVal Arquivo As String, ByVal NumeroArquivo As Integer) As Integer
  Private Declare Function XPnetmRxFile Lib "XPCOM32.DLL" (ByVal Janela As IntPtr, ByVal Canal As Integer, ByVal Equipamento As Integer, ByVal Arquivo As String, ByVal NumeroArquivo As Integer) As Integer
  Private Declare Function XPnetmTxClock Lib "XPCOM32.DLL" (ByVal Janela As IntPtr, ByVal Canal As Integer, ByVal Equipamento As Integer) As Integer

  ' XP Basic data files: text to .xpb with a field layout, and .xpb back to text.
  Private Declare Function FXPBasicConvFromText Lib "XPCOM32.DLL" (ByVal ArquivoTexto As String, ByVal ArquivoXpb As String, ByRef Formato As CONVFILEFORMAT) As Integer
  Private Declare Function FXPBasicConvToText Lib "XPCOM32.DLL" (ByVal ArquivoXpb As String, ByVal ArquivoTexto As String, ByVal TipoQuebraLinha As Integer) As Integer

#End Region

End Class
