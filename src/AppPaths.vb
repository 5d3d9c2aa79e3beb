Module AppPaths
    Public ApplicationArgs() As String

    Private INIFILE As String = Application.StartupPath & "\conv3gp.ini"
End Module
