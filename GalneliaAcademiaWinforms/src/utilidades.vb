' Declares a callback delegate that receives one stuDADOSONLINE record, and two structures that
' each pair a Panel with its configuration and an apagado flag.
Imports Microsoft.Win32
Imports System.Security
Imports Galnelia.Comum
Imports Galnelia.Comum.PlantasBaixas
Imports System.Security.Cryptography

Public Delegate Sub dlgDADOSONLINE(ByVal DadoRegistro As Galnelia.Academia.ComunicacaoOnline.stuDADOSONLINE)

Public Structure sPL_EQUIP
    Dim apagado As Boolean
    Dim controle As Panel
    Dim config As stuPLANTA_CONFIG_EQUIP
    Dim ctl_lista As RichTextBox
    Dim ultimo_acesso_negado As Boolean
    Dim catraca As Boolean
    Dim nome As String
End Structure

''' <summary>
''' Same layout as sPL_EQUIP, minus the RichTextBox, the status flags and the name.
''' </summary>
Public Structure sPL_CAMERA
    Dim apagado As Boolean
    Dim controle As Panel
    Dim config As stuPLANTA_CONFIG_CAMERA
End Structure
