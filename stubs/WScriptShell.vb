' Stand-in for the Windows Script Host shell object ("WScript.Shell"), compiled into the program
' only when it is not built on Windows. There is no COM here: CreateObject("WScript.Shell") makes
' this class through its ProgId. It has only the members Tsm送る_Click uses; Save writes the
' shortcut file at the given path, holding its target and description as text.
Imports System.IO

<System.Runtime.InteropServices.ProgId("WScript.Shell")> _
Public Class WScriptShell

    Public Function CreateShortcut(ByVal StrPath As String) As WScriptShortcut
        Return New WScriptShortcut(StrPath)
    End Function

End Class

Public Class WScriptShortcut

    Public Description As String = ""
    Public TargetPath As String = ""
    Private ReadOnly StrShortcutPath As String

    Public Sub New(ByVal StrPath As String)
        StrShortcutPath = StrPath
    End Sub

    Public Sub Save()
        File.WriteAllText(StrShortcutPath, "TargetPath=" & TargetPath & vbLf & "Description=" & Description & vbLf)
    End Sub

End Class
