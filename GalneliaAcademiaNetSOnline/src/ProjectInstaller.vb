Public Class ProjectInstaller

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add initialization code after the call to InitializeComponent

    End Sub


    ''' <summary>
    ''' Raised after the service is registered; it adds no further installation steps.
    ''' </summary>
    Private Sub mServiceInstaller_AfterInstall(ByVal sender As System.Object, ByVal e As System.Configuration.Install.InstallEventArgs) Handles mServiceInstaller.AfterInstall

    End Sub
End Class
