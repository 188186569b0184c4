''' <summary>
''' Checks Form1's results, clear-results, help and shortcut menu items. Results come from real wins
''' played with logging on. ShownResults opens frmResults through its menu item and copies every
''' cell as text before closing it.
''' </summary>
Public Class MenuTests
    Inherits GameTest

    ''' <summary>
    ''' rows stays Nothing if the results form never opened.
    ''' </summary>
    Private Function ShownResults(game As Form1) As String()()
        Dim rows As String()() = Nothing
        Using New ModalAnswers(
            Sub(box)
                rows = CType(box, frmResults).dgvResults.Rows.Cast(Of DataGridViewRow)().
                    Select(Function(r) r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)).ToArray()).ToArray()
                box.Close()
            End Sub)
            game.ShowResultsToolStripMenuItem1.PerformClick()
        End Using
        Return rows
    End Function

    <Fact>
    Public Sub ShowResultsListsTheRecordedWins()
        ' One tile per side with logging Y, so each round is won in one click and asks for a name.
        WriteSetup("N,-16711681,1,1,5,Y")
        Dim game = StartGame()
        For Each strName In {"Alice", "Bob"}
            Dim strPlayer = strName
            game.btnStart.PerformClick()
            ' After a win, the first box is the congratulations message, closed with OK, and the
            ' second is the name prompt.
            Using New ModalAnswers(Sub(box) ModalAnswers.Click(box, "OK"), Sub(box) ModalAnswers.Answer(box, strPlayer))
                PlayToTheWin(game)
            End Using
        Next

        Dim rows = ShownResults(game)

        Assert.Equal({"Alice", "Bob"}, rows.Select(Function(r) r(0)))
        ' Every row equals its file line split on "~", so each field is shown in file order.
        Assert.Equal(File.ReadAllLines(WorkFile("SAG1_Results.txt")).Select(Function(l) l.Split("~"c)), rows)
    End Sub

    <Fact>
    Public Sub ClearResultsDeletesTheResultsFile()
        ' One line with the eight fields a logged win writes.
        File.WriteAllText(WorkFile("SAG1_Results.txt"), "Alice~1/1/2026 10:00:00 AM~2.5~N~-16711681~3~4~5" & vbCrLf)
        Dim game = StartGame()

        game.ClearResultsToolStripMenuItem.PerformClick()

        Assert.False(File.Exists(WorkFile("SAG1_Results.txt")))
        Assert.Empty(ShownResults(game))
    End Sub

    <Fact>
    Public Sub TheHelpFileIsCompiledNextToTheProgram()
        Dim game = StartGame()
        game.HelpToolStripMenuItem.PerformClick()

        Dim bytHelp = File.ReadAllBytes(Path.Combine(Path.GetDirectoryName(GetType(Form1).Assembly.Location), "Simple Game 1.chm"))

        ' "ITSF" is the four-byte signature at the start of a compiled HTML help file.
        Assert.Equal("ITSF", Text.Encoding.ASCII.GetString(bytHelp, 0, 4))
        Assert.Contains("/SimpleGame1.html", Text.Encoding.ASCII.GetString(bytHelp))
    End Sub

    <Fact>
    Public Sub CreateShortcutPutsTheProgramAndWorkFolderOnTheDesktop()
        ' Points the desktop into the work folder, so the shortcut is written where it is checked
        ' and is removed with the folder.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", WorkFile("Desktop"))
        Try
            Dim game = StartGame()

            game.CreateShortcutToolStripMenuItem.PerformClick()

            Assert.Equal({GetType(Form1).Assembly.Location, WorkFolder}, File.ReadAllLines(WorkFile("Desktop", "Simple Game 1.lnk")))
        Finally
            Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Nothing)
        End Try
    End Sub
End Class
