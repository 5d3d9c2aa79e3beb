Imports System.Runtime.InteropServices
Imports System.Text

Module NativeMethods

    Private _settingsFile As String
    Public _lastSelectedFile As String

    Private Declare Function ShellExecute _
        Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, _
                                                 ByVal lpOperation As String, _
                                                 ByVal lpFile As String, _
                                                 ByVal lpParameters As String, _
                                                 ByVal lpDirectory As String, _
                                                 ByVal nShowCmd As Integer) _
                                                 As Integer
    Private Declare Function GetDesktopWindow Lib "user32" () As Long
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Long
    Private Declare Function GetPrivateProfileSectionNames Lib "kernel32.dll" Alias "GetPrivateProfileSectionNamesA" (ByVal lpszReturnBuffer As Byte(), ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ' The Windows functions above are not to be had here: the members below do their work.

    ''' <summary>
    ''' Readies the settings: they are kept in AppPaths.INIFILE.
    ''' </summary>
    Public Sub Initialize()
        _settingsFile = AppPaths.INIFILE
    End Sub

    ''' <summary>
    ''' The key's value in that section, or an empty string where the file, the section or the key is missing.
    ''' </summary>
    Public Function ReadSetting(section As String, key As String) As String
        ReadSetting = String.Empty
        If IO.File.Exists(_settingsFile) Then
            Dim lines() As String = IO.File.ReadAllLines(_settingsFile)
            Dim line As Integer = findKey(lines, section, key, Nothing)
            If line >= 0 Then
                ReadSetting = lines(line).Substring(lines(line).IndexOf("="c) + 1).Trim()
            End If
        End If
    End Function

    ''' <summary>
    ''' Sets the key's value, adding the section or the key where needed and keeping the rest of the file.
    ''' </summary>
    Public Sub WriteSetting(section As String, key As String, value As String)
        Dim lines As New List(Of String)
        If IO.File.Exists(_settingsFile) Then
            lines.AddRange(IO.File.ReadAllLines(_settingsFile))
        End If
        Dim sectionEnd As Integer
        Dim line As Integer = findKey(lines.ToArray(), section, key, sectionEnd)
        If line >= 0 Then
            lines(line) = key & "=" & value
        Else
            If sectionEnd < 0 Then
                lines.Add("[" & section & "]")
                sectionEnd = lines.Count
            End If
            lines.Insert(sectionEnd, key & "=" & value)
        End If
        IO.File.WriteAllLines(_settingsFile, lines)
    End Sub

    ' The index of the key's line in that section, or -1. sectionEnd is set to the index after the
    ' section's last setting, or -1 where there is no such section.
    Private Function findKey(lines() As String, section As String, key As String, ByRef sectionEnd As Integer) As Integer
        Dim inSection As Boolean = False
        sectionEnd = -1
        For index As Integer = 0 To lines.Length - 1
            Dim line As String = lines(index).Trim()
            If line.StartsWith("[") Then
                inSection = String.Equals(line, "[" & section & "]", StringComparison.OrdinalIgnoreCase)
                If inSection Then
                    sectionEnd = index + 1
                End If
            ElseIf inSection AndAlso line <> String.Empty Then
                sectionEnd = index + 1
                If line.IndexOf("="c) > 0 AndAlso String.Equals(line.Substring(0, line.IndexOf("="c)).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    Return index
                End If
            End If
        Next
        Return -1
    End Function

    Public Function FileExists(path As String) As Boolean
        FileExists = IO.File.Exists(path)
    End Function

    ''' <summary>
    ''' Opens a document or address with the desktop's handler. As ShellExecute, it gives a code
    ''' above 32 when it succeeds and an error code where nothing can open it.
    ''' </summary>
    Public Function ShellOpen(file As String, parameters As String, directory As String) As Integer
        Dim start As New ProcessStartInfo(file, parameters)
        start.WorkingDirectory = directory
        start.UseShellExecute = True
        Try
            Process.Start(start)
            ShellOpen = 33
        Catch ex As ComponentModel.Win32Exception
            ShellOpen = ex.NativeErrorCode
        End Try
    End Function
End Module
