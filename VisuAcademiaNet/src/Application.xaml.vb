''' <summary>
''' The viewer opens winVISU_ACESSOS through StartupUri; the window makes its own session when
''' it is loaded (CriaSessao).
''' </summary>
Class Application

End Class
