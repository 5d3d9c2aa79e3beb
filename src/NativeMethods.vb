Imports System.Runtime.InteropServices
Imports System.Text

Module NativeMethods

    Private _value As String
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
End Module
