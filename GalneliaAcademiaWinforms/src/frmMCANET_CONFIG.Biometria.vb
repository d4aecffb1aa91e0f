' Queries the access device for its biometric reader type and enrolled-user count, then shows them
' in two text fields, or shows the error in a message box when communication fails.
Imports System.ServiceModel
Imports Galnelia.Comum

Partial Public Class frmMCANET_CONFIG
    Inherits System.Windows.Forms.Form

    Private Delegate Sub dlgCONTROLE_Ativar(ByVal Controle As Control, ByVal acao As Boolean)
    Private Delegate Sub dlgControleSetaTexto(ByRef Controle As ControlsNet.secTEXT, ByRef Texto As String)
    Private Delegate Sub dlgCHAMA_SUB_SIMPLES()
    Private Delegate Sub dlgPROCESSANDO_Ativar(ByVal visivel As Boolean, ByVal mensagem As String)
    Private Delegate Function dlgCONSISTE_DADOS() As Boolean

#Disable Warning IDE1006 ' Estilos de Nomenclatura
    Private Sub ProcessaVerificarInformacoesBiometria()
#Enable Warning IDE1006 ' Estilos de Nomenclatura
        Dim qtd As Int16
        Dim tipoBio As DigiconMCANet.TipoBiometria

        ' tipoBio and qtd start at their default values and are only read after this call, so what
        ' is displayed depends on what the call leaves in them.
        Dim stuRETORNO As Comum.stuRESPOSTA_OFFLINE = Me.objMCANET.ReceberInformacoesBiometria(Config, tipoBio, qtd)

        If stuRETORNO.ErroComunicacao = True Then
            MsgBox(stuRETORNO.MensagemErro, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        Else
            ' Only these two types update the fields; any other reader type leaves both fields as
            ' they were.
            If tipoBio = DigiconMCANet.TipoBiometria.Desativado Then
                Me.ControleSetaTexto(txtBIO_TIPO, DLLSessao.TraduzPalavra("Desativado", False, False))
                ' The user count is cleared because it has no meaning while biometrics are off.
                Me.ControleSetaTexto(txtBIO_QTD_USERS, "")
            ElseIf tipoBio = DigiconMCANet.TipoBiometria.Sagem Then
                Me.ControleSetaTexto(txtBIO_TIPO, "Sagem")
                Me.ControleSetaTexto(txtBIO_QTD_USERS, qtd.ToString)
            End If
        End If
    End Sub

End Class
