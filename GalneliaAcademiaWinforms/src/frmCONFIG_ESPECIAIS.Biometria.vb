' Manages biometric settings on the special-configuration form: it restores values to numeric
' fields left empty, installs a license key for the Galnelia biometry, and opens the Griaule
' license manager. The handlers run independently and share only DLLSessao, which supplies the
' application path, stored configuration and the biometry session.
Imports System.ServiceModel
Imports Galnelia.Comum.Biometria
Imports Galnelia.Comum
Partial Public Class frmCONFIG_ESPECIAIS
    Inherits System.Windows.Forms.Form

    Private Sub nudSECBIO_ROTACAO_MAXIMA_Leave(sender As Object, e As EventArgs) Handles nudSECBIO_ROTACAO_MAXIMA.Leave
        ' An emptied field shows blank text while Value keeps its last number, so the text is
        ' checked and both are reset to 90.
        If nudSECBIO_ROTACAO_MAXIMA.Controls(1).Text = "" Then
            nudSECBIO_ROTACAO_MAXIMA.Controls(1).Text = "90"
            nudSECBIO_ROTACAO_MAXIMA.Value = 90
        End If
    End Sub

#Region "GALNELIA BIOMETRIA"

    Private Sub lnkREGISTRAR_BIO_GALNELIA_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkREGISTRAR_BIO_GALNELIA.LinkClicked
        Dim biometria As New BiometriaGalnelia(DLLSessao)
        biometria.InstalarLicenca(txtSECBIO_CHAVELICENCA.Text)
    End Sub

#End Region

    Private Sub lnkGERENCIADOR_GRIAULE_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGERENCIADOR_GRIAULE.LinkClicked
        Dim StartInfo As New ProcessStartInfo
        Try
            StartInfo.FileName = DLLSessao.CaminhoApp & "GriauleLicenseManager.exe"
            ' Windows major version 6 or later requests elevation through the "runas" verb.
            If Environment.OSVersion.Version.Major >= 6 Then StartInfo.Verb = "runas"
            Process.Start(StartInfo)
        Catch ex As Exception
        End Try
    End Sub

#Region "ANVIZ"

    Private Sub nudANVIZ_MIN_DIGITAIS_LostFocus(sender As Object, e As EventArgs) Handles nudANVIZ_MIN_DIGITAIS.LostFocus
        ' Non-numeric text is replaced by the stored Anviz_Minimo_Captura setting, or 0 when that
        ' setting is empty.
        If Not IsNumeric(nudANVIZ_MIN_DIGITAIS.Text) Then
            Dim minCaptura As String = DLLSessao.LerConfig("Anviz_Minimo_Captura")
            minCaptura = If(minCaptura = "", "0", minCaptura)
            nudANVIZ_MIN_DIGITAIS.Text = minCaptura
            nudANVIZ_MIN_DIGITAIS.Value = CInt(minCaptura)
        End If
    End Sub

#End Region

End Class
