''' <summary>
''' Tests that launch the game through the inherited StartGame helper and check how startup chooses
''' and prepares the work folder kept in the settings, then the About and close commands. Settings
''' are keyed by the decoded product code, so each test edits them before StartGame runs. Where
''' startup raises a message box and the configuration dialog, the call is wrapped in ModalAnswers,
''' given one answer for each: click OK, then cancel the dialog. Its Seen list is then compared, in
''' order, with the expected message text and form name.
''' </summary>
Public Class StartTests
    Inherits GameTest

    <Fact>
    Public Sub StartOpensOnTheRegistryWorkFolderWithTheGrid()
        Dim game = StartGame()

        Assert.Equal(WorkFolder, glbStorageFolder)
        Assert.True(Directory.Exists(WorkFile("Backup")))
        ' Only buttons whose names start with btnGame inside gbButtons are counted, so nine means
        ' a full three-by-three grid.
        Assert.Equal(9, game.gbButtons.Controls.OfType(Of Button)().Count(Function(b) b.Name.StartsWith("btnGame")))
    End Sub

    <Fact>
    Public Sub FirstStartStoresTheDefaultWorkFolderAndMakesItsFolders()
        ' With the stored Folder setting removed, startup has to fall back to its default work
        ' folder.
        DeleteSetting(DecodeProductCode(glbProductCode), "Config", "Folder")
        Dim strOldDirectory = Environment.CurrentDirectory
        ' The default folder is a Windows path, which here lands under the current folder.
        Environment.CurrentDirectory = WorkFolder
        Try
            ' Under Mono the test write into that folder fails, so the work folder is asked for.
            Using boxes As New ModalAnswers(Sub(box) ModalAnswers.Click(box, "OK"), Sub(box) CType(box, frmConfiguration).btnCancel.PerformClick())
                StartGame()
                Assert.Equal({"Default work folder does not have permissions to store files." & vbCrLf &
                              "Setup location for work folder using the configuration.", "frmConfiguration"}, boxes.Seen)
            End Using

            ' The default path is still saved, and its subfolders made, although the write test
            ' failed and the configuration was cancelled.
            Assert.Equal("c:\ProgramData\SimpleGame1", GetSetting(DecodeProductCode(glbProductCode), "Config", "Folder", "*"))
            For Each strFolder In {"Backup", "Pictures", "Data"}
                Assert.True(Directory.Exists("c:\ProgramData\SimpleGame1\" & strFolder))
            Next
        Finally
            ' Restored in Finally so that later tests do not resolve paths under WorkFolder, even
            ' when an assertion fails.
            Environment.CurrentDirectory = strOldDirectory
        End Try
    End Sub

    <Fact>
    Public Sub AMissingWorkFolderLeadsToTheConfigurationDialog()
        ' A folder that does not exist gets the same permissions message as an unwritable default.
        SaveSetting(DecodeProductCode(glbProductCode), "Config", "Folder", WorkFile("missing"))

        Using boxes As New ModalAnswers(Sub(box) ModalAnswers.Click(box, "OK"), Sub(box) CType(box, frmConfiguration).btnCancel.PerformClick())
            StartGame()
            Assert.Equal({"Default work folder does not have permissions to store files." & vbCrLf &
                          "Setup location for work folder using the configuration.", "frmConfiguration"}, boxes.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsItsMessageAndStopsTheTimer()
        Dim game = StartGame()
        game.btnStart.PerformClick()

        Using boxes As New ModalAnswers()
            game.AboutToolStripMenuItem.PerformClick()
            ' Single requires exactly one box, and only the opening of its text is checked.
            Assert.StartsWith("This application was written by Alex Morgan so you can have a bit of fun.", boxes.Seen.Single())
        End Using
        Assert.False(game.tmrTooLong.Enabled)
    End Sub

    <Fact>
    Public Sub CloseProgramClosesTheForm()
        Dim game = StartGame()

        game.btnStop.PerformClick()

        ' Stop disposes the form rather than just hiding it.
        Assert.True(game.IsDisposed)
    End Sub
End Class
