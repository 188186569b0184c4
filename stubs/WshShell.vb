' Stand-in for Windows Script Host's WScript.Shell, which can't be had here: CreateObject("WScript.Shell")
' makes this class through its ProgId. Only the members the program calls; a shortcut is saved as
' plain text lines (target, working folder), not as a Windows .lnk file.
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")> _
Public Class WshShell

    ''' <summary>The folder for a name; only "Desktop" is asked for. Made where the machine has none.</summary>
    Public Function SpecialFolders(ByVal strName As String) As String
        Dim strFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Directory.CreateDirectory(strFolder)
        Return strFolder
    End Function

    Public Function CreateShortcut(ByVal strPath As String) As WshShortcut
        Return New WshShortcut(strPath)
    End Function
End Class

Public Class WshShortcut
    Private ReadOnly strFullName As String
    Public TargetPath As String = ""
    Public WorkingDirectory As String = ""

    Public Sub New(ByVal strPath As String)
        strFullName = strPath
    End Sub

    Public Sub Save()
        File.WriteAllLines(strFullName, New String() {TargetPath, WorkingDirectory})
    End Sub
End Class
