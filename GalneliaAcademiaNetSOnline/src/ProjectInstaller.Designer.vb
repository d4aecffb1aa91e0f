<System.ComponentModel.RunInstaller(True)> Partial Class ProjectInstaller
    Inherits System.Configuration.Install.Installer

    'O Installer substitui o Dispose para limpar a lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido pelo Component Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é requerido pelo Component Designer
    'Pode ser modificado usando o Component Designer.  
    'Não o modifique usando o editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.mServiceProcessInstaller = New System.ServiceProcess.ServiceProcessInstaller
        Me.mServiceInstaller = New System.ServiceProcess.ServiceInstaller
        '
        'mServiceProcessInstaller
        '
        Me.mServiceProcessInstaller.Account = System.ServiceProcess.ServiceAccount.LocalSystem
        Me.mServiceProcessInstaller.Password = Nothing
        Me.mServiceProcessInstaller.Username = Nothing
        '
        'mServiceInstaller
        '
        Me.mServiceInstaller.Description = "Comunicação online dos equipamentos AcademiaNet"
        Me.mServiceInstaller.DisplayName = "AcademiaNet Serviço Online"
        Me.mServiceInstaller.ServiceName = "AcademiaNetSOnline"
        '
        'ProjectInstaller
        '
        Me.Installers.AddRange(New System.Configuration.Install.Installer() {Me.mServiceProcessInstaller, Me.mServiceInstaller})

    End Sub

    Friend WithEvents mServiceProcessInstaller As System.ServiceProcess.ServiceProcessInstaller
    Friend WithEvents mServiceInstaller As System.ServiceProcess.ServiceInstaller
End Class
