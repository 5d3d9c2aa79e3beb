Module AppPaths
    Public LanguageTexts() As String

    Friend INIFILE As String = Application.StartupPath & "\conv3gp.ini"

    ''' <summary>
    ''' Loads the language file formats\name.ini: LanguageTexts(i) is its line i + 1.
    ''' </summary>
    Public Sub SetLanguage(name As String)
        LanguageTexts = IO.File.ReadAllLines(Application.StartupPath & "\formats\" & name & ".ini")
    End Sub
End Module
