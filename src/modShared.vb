Imports System.IO

''' <summary>
''' Members shared by the forms: the work folder, the pictures list, the timing of a round, the
''' tile fonts, the colour choice and the desktop shortcut.
''' </summary>
Module modShared

    ''' <summary>The program's name in the registry, where GetSetting/SaveSetting keep "Config"/"Folder".</summary>
    Public glbProductCode As String = "SimpleGame1"
    ''' <summary>The work folder that holds Backup, Pictures, Data and the results file.</summary>
    Public glbStorageFolder As String = ""

    ''' <summary>Full paths of the .jpg files in the work folder's Pictures, from index 0; "" after the last.</summary>
    Public strPictures(100) As String
    Public intCurrentPicture As Integer = 0

    Public intButtonsClicked As Integer = 0
    Public tmeStart As Date
    Public tmeStop As Date
    ''' <summary>Time taken by the last won round, in milliseconds.</summary>
    Public dblResults As Double = 0
    Public blnLogResults As Boolean = False

    ''' <summary>Tile number font for grids of over 100 tiles.</summary>
    Public FntDefault As New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
    ''' <summary>Tile number font for grids of 100 tiles or fewer.</summary>
    Public FntLarge As New Font("Microsoft Sans Serif", 14.0!, FontStyle.Bold)

    ''' <summary>
    ''' Gives the registry name for a product code. The code is kept as plain text, so this decodes
    ''' nothing and returns the code as it is.
    ''' </summary>
    Public Function DecodeProductCode(ByVal strCode As String) As String
        Return strCode
    End Function

    ''' <summary>
    ''' Copies the files (not subfolders) of strSourceFolder that match strWildCard into
    ''' strTargetFolder, overwriting. A source folder that does not exist copies nothing.
    ''' </summary>
    Public Sub CopyFilesOnlyWithWildCard(ByVal strSourceFolder As String, ByVal strWildCard As String, ByVal strTargetFolder As String)
        If Not Directory.Exists(strSourceFolder) Then Exit Sub
        For Each strFile As String In Directory.GetFiles(strSourceFolder, strWildCard, SearchOption.TopDirectoryOnly)
            File.Copy(strFile, strTargetFolder & "\" & Path.GetFileName(strFile), True)
        Next
    End Sub

    ''' <summary>
    ''' Fills strPictures with the .jpg files of the work folder's Pictures, at most 99 since
    ''' SetupScreen wraps at 99, and clears the rest. A missing folder leaves the list empty.
    ''' </summary>
    Public Sub Get_Pictures()
        Dim n As Integer
        For n = 0 To 100
            strPictures(n) = ""
        Next
        If Not Directory.Exists(glbStorageFolder & "\Pictures") Then Exit Sub
        n = 0
        For Each strFile As String In Directory.GetFiles(glbStorageFolder & "\Pictures", "*.jpg", SearchOption.TopDirectoryOnly)
            If n = 99 Then Exit For
            strPictures(n) = glbStorageFolder & "\Pictures\" & Path.GetFileName(strFile)
            n = n + 1
        Next
    End Sub

    ''' <summary>
    ''' Shows a colour dialog that starts from ctlSource's BackColor ("B", the only property the
    ''' callers pass) and keeps the chosen colour as an ARGB Integer in ctlTarget.Tag. Cancel keeps
    ''' the starting colour there.
    ''' </summary>
    Public Sub ChangeColor(ByVal ctlSource As Control, ByVal strColorProperty As String, ByVal ctlTarget As Control)
        Dim dlgColor As New ColorDialog
        dlgColor.Color = ctlSource.BackColor
        If dlgColor.ShowDialog() = DialogResult.OK Then
            ctlTarget.Tag = dlgColor.Color.ToArgb()
        Else
            ctlTarget.Tag = ctlSource.BackColor.ToArgb()
        End If
        dlgColor.Dispose()
    End Sub

    ''' <summary>
    ''' Puts "Simple Game 1.lnk" on the desktop, pointing at the program with the work folder as
    ''' its working folder.
    ''' </summary>
    Public Sub CreateShortcutWithDefaultFolder()
        Dim objShell As Object = CreateObject("WScript.Shell")
        Dim strDesktop As String = objShell.SpecialFolders("Desktop")
        Dim objShortcut As Object = objShell.CreateShortcut(strDesktop & "\Simple Game 1.lnk")
        objShortcut.TargetPath = System.Reflection.Assembly.GetExecutingAssembly().Location
        objShortcut.WorkingDirectory = glbStorageFolder
        objShortcut.Save()
    End Sub

End Module
