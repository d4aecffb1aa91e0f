' Shows a splash form whose background comes from a jcm.splc file or a built-in resource for the
' consumption module, or a jcm.spl file otherwise. Another thread can close it through DoClose,
' which marshals the close onto the form's thread with Invoke. Any image loaded from file is kept
' in imgSplash and disposed when the form closes.
Imports System.Threading
Public NotInheritable Class frmSPLASH

    Private Delegate Sub dlgCLOSE()

    Private imgSplash As Image

    Private Sub frmSPLASH_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim temSplash As Boolean
        If DLLSessao.TipoSistema = Comum.TiposSistema.ModuloConsumo Then
            If System.IO.File.Exists(DLLSessao.CaminhoApp + "jcm.splc") Then
                imgSplash = Image.FromFile(DLLSessao.CaminhoApp + "jcm.splc")
                Me.BackgroundImage = imgSplash
                temSplash = True
            Else
                Me.BackgroundImage = My.Resources.imgSPLASH_CONSUMO
            End If
            Me.Refresh()
        Else
            If System.IO.File.Exists(DLLSessao.CaminhoApp + "jcm.spl") Then
                imgSplash = Image.FromFile(DLLSessao.CaminhoApp + "jcm.spl")
                Me.BackgroundImage = imgSplash
                Me.Refresh()
                temSplash = True
            End If
        End If
        If temSplash Then
            Copyright.Visible = False
            Version.Visible = False
        End If
        ' Version.Text acts as the format pattern, so placeholders {0}.{1}.{2} with version 2.5.10
        ' give 2.5.10.
        Version.Text = String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)
        Copyright.Text = My.Application.Info.Copyright
        Me.Refresh()
        Me.Visible = True
        Application.DoEvents()
    End Sub

    Public Sub DoClose()
        Me.Invoke(New dlgCLOSE(AddressOf DelClose))
    End Sub

    Private Sub DelClose()
        Me.Visible = False
        Me.Close()
        Application.DoEvents()
    End Sub

    Private Sub frmSPLASH_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Refresh()
        System.Windows.Forms.Application.DoEvents()
        Thread.Sleep(100)
    End Sub

    Private Sub frmSPLASH_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If imgSplash IsNot Nothing Then
            ' The image is detached before disposal so the form never paints a disposed image.
            Me.BackgroundImage = Nothing
            imgSplash.Dispose()
            imgSplash = Nothing
        End If
    End Sub

End Class
