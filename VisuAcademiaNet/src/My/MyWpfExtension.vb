' Gives WPF code the My.Application shortcut: the running System.Windows.Application is cast to
' this program's Application, whose Info describes the assembly.
Namespace My

    ''' <summary>
    ''' The My.Application of a WPF program (MyType Custom): the running Application object.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Module MyWpfExtension

        Friend ReadOnly Property Application() As Application
            Get
                Return CType(Global.System.Windows.Application.Current, Application)
            End Get
        End Property

    End Module

End Namespace

Partial Class Application

    Friend ReadOnly Property Info() As Global.Microsoft.VisualBasic.ApplicationServices.AssemblyInfo
        Get
            ' A new AssemblyInfo is built on each read, over the assembly that holds this code.
            Return New Global.Microsoft.VisualBasic.ApplicationServices.AssemblyInfo(Global.System.Reflection.Assembly.GetExecutingAssembly())
        End Get
    End Property

End Class
