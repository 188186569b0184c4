''' <summary>
''' Plays rounds on Form1 in numbers mode and colours mode, and checks the timer, the tile colour,
''' saving and loading the six-field setup file, and results logging. Tests that write no setup file
''' start from the form's defaults, which the first test shows as 3 tiles per side in numbers mode.
''' Boxes left without an answer are closed with OK by ModalAnswers, so each win's congratulations
''' box ends on its own.
''' </summary>
Public Class PlayTests
    Inherits GameTest

    <Fact>
    Public Sub NumbersModePlaysToTheWinAndAWrongNumberIsRefused()
        Dim game = StartGame()
        game.btnStart.PerformClick()
        ' Nine tiles, numbered 1 to 9.
        Assert.Equal(Enumerable.Range(1, 9), VisibleTiles(game).Select(Function(b) CInt(b.Text)).OrderBy(Function(n) n))

        Dim tileTwo = VisibleTiles(game).Single(Function(b) b.Text = "2")
        ' Clicking 2 before 1 is refused: the tile stays visible and no last number is set.
        tileTwo.PerformClick()
        Assert.True(tileTwo.Visible)
        Assert.Equal("", game.txtlastnumber.Text)

        Using boxes As New ModalAnswers()
            PlayToTheWin(game)
            ' The only box is the congratulations message with the time taken.
            Assert.StartsWith("Congratulations you have completed the game" & vbCrLf & "Time taken = ", boxes.Seen.Single())
        End Using
        Assert.Empty(VisibleTiles(game))
        ' After the win the last number is 9 and the timer is stopped.
        Assert.Equal("9", game.txtlastnumber.Text)
        Assert.False(game.tmrTooLong.Enabled)
        ' A won round records its time in dblResults, in milliseconds.
        Assert.True(dblResults > 0)
    End Sub

    <Fact>
    Public Sub ColoursModePlaysToTheWin()
        Dim game = StartGame()
        game.chkUseColors.Checked = True
        game.nudColorSquares.Value = 4
        game.btnStart.PerformClick()
        ' Four tiles carry the chosen colour and "Click Me".
        Assert.Equal(4, VisibleTiles(game).Where(Function(b) b.BackColor = game.btnUseColor.BackColor AndAlso b.Text = "Click Me").Count())

        Using boxes As New ModalAnswers()
            PlayToTheWin(game)
            Assert.StartsWith("Congratulations you have completed the game", boxes.Seen.Single())
        End Using
        Assert.Empty(VisibleTiles(game))
    End Sub

    <Theory, InlineData(False), InlineData(True)>
    Public Sub TheTimerReshufflesOnlyTheTilesLeft(blnColours As Boolean)
        Dim game = StartGame()
        game.chkUseColors.Checked = blnColours
        game.nudColorSquares.Value = 4
        ' One second, so the reshuffle comes well inside WaitUntil's five seconds.
        game.txtSeconds.Text = "1"
        game.btnStart.PerformClick()
        ' Three clicks: tiles 1 to 3 in numbers mode, or any three coloured tiles.
        For n = 1 To 3
            Dim strNumber = n.ToString()
            VisibleTiles(game).First(Function(b) blnColours OrElse b.Text = strNumber).PerformClick()
        Next
        ' A reshuffle paints every tile afresh, so the black one shows that the timer ticked.
        VisibleTiles(game)(0).BackColor = Color.Black

        ' Waits until no tile is black, which means the reshuffle has repainted every tile.
        WaitUntil(Function() Not VisibleTiles(game).Any(Function(b) b.BackColor = Color.Black))

        If blnColours Then
            ' Of 4 coloured tiles, 3 were clicked, so 1 is left.
            Assert.Equal("Click Me", VisibleTiles(game).Single().Text)
        Else
            ' Of 9 tiles, 1 to 3 were clicked, so 4 to 9 are left.
            Assert.Equal(Enumerable.Range(4, 6), VisibleTiles(game).Select(Function(b) CInt(b.Text)).OrderBy(Function(n) n))
        End If
    End Sub

    <Fact>
    Public Sub UseColorChoosesTheTileColourAndCancelKeepsIt()
        Dim game = StartGame()

        ' Cancel keeps the starting colour, which is Aqua by default.
        Using New ModalAnswers(Sub(box) ModalAnswers.Click(box, "Cancel"))
            game.btnUseColor.PerformClick()
        End Using
        Assert.Equal(Color.Aqua.ToArgb(), game.btnUseColor.BackColor.ToArgb())

        Using New ModalAnswers(AddressOf ModalAnswers.ChooseRed)
            game.btnUseColor.PerformClick()
        End Using
        game.btnStart.PerformClick()
        ' The chosen red becomes every tile's colour at Start.
        Assert.All(VisibleTiles(game), Sub(b) Assert.Equal(Color.Red.ToArgb(), b.BackColor.ToArgb()))
    End Sub

    <Fact>
    Public Sub StartSavesTheSettingsAndTheNextStartRestoresThem()
        Dim game = StartGame()
        game.chkUseColors.Checked = True
        game.nudSquares.Value = 4
        game.nudColorSquares.Value = 5
        game.txtSeconds.Text = "7"
        game.btnStart.PerformClick()
        game.btnStop.PerformClick()
        ' Start wrote mode Y, colour, 4 squares, 5 coloured squares, 7 seconds and logging N.
        Assert.Equal("Y,-16711681,4,5,7,N", File.ReadAllText(WorkFile("Data", "SAG1_Setup.txt")))

        ' A second Form1 reads the file back at its start.
        Dim again = StartGame()

        Assert.True(again.chkUseColors.Checked)
        Assert.Equal({4D, 5D}, {again.nudSquares.Value, again.nudColorSquares.Value})
        Assert.Equal("7", again.txtSeconds.Text)
    End Sub

    <Fact>
    Public Sub SecondsWithADecimalCommaKeepTheSetupFileThroughTheNextStartAndConfiguration()
        Dim oldCulture = Threading.Thread.CurrentThread.CurrentCulture
        ' German culture uses a decimal comma.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Dim game = StartGame()
            game.txtSeconds.Text = "2,5"
            game.btnStart.PerformClick()
            ' "2,5" is read as 2.5 seconds, which gives a 2500 ms interval.
            Assert.Equal(2500, game.tmrTooLong.Interval)
            game.btnStop.PerformClick()
            ' The file keeps a decimal point, so the comma does not add a field.
            Assert.EndsWith(",2.5,N", File.ReadAllText(WorkFile("Data", "SAG1_Setup.txt")))

            Using boxes As New ModalAnswers(
                Sub(box)
                    ' Configuration reads the same 2.5 from the file.
                    Assert.Equal(2.5D, CType(box, frmConfiguration).nudSeconds.Value)
                    CType(box, frmConfiguration).btnOK.PerformClick()
                End Sub)
                Dim again = StartGame()
                Assert.Equal("2,5", again.txtSeconds.Text)
                again.ConfigurationToolStripMenuItem.PerformClick()
                Assert.Equal({"frmConfiguration"}, boxes.Seen)
            End Using
            ' Still six fields after Configuration's OK has saved the file.
            Assert.Equal(6, File.ReadAllText(WorkFile("Data", "SAG1_Setup.txt")).Split(","c).Length)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = oldCulture
        End Try
    End Sub

    <Fact>
    Public Sub ASetupFileOfTheWrongShapeIsDeletedWithAMessage()
        ' Only three of the six fields.
        WriteSetup("Y,-16711681,4")

        Using boxes As New ModalAnswers()
            StartGame()
            Assert.Equal("Setup Screen File invalid format - file deleted", boxes.Seen.Single())
        End Using
        Assert.False(File.Exists(WorkFile("Data", "SAG1_Setup.txt")))
    End Sub

    <Theory, InlineData("Alice"), InlineData("")>
    Public Sub AWinWithLoggingOnRecordsTheNamedResult(strName As String)
        ' Two squares per side makes four tiles, and logging is Y.
        WriteSetup("N,-16711681,2,1,5,Y")
        Dim game = StartGame()
        game.btnStart.PerformClick()

        Using boxes As New ModalAnswers(Sub(box) ModalAnswers.Click(box, "OK"), Sub(box) ModalAnswers.Answer(box, strName))
            PlayToTheWin(game)
            ' The second box after a win is the name prompt.
            Assert.Equal("Record results", boxes.Seen(1))
        End Using

        If strName = "" Then
            ' An empty name records nothing.
            Assert.False(File.Exists(WorkFile("SAG1_Results.txt")))
        Else
            Dim strFields = File.ReadAllText(WorkFile("SAG1_Results.txt")).Split("~"c)
            ' The time field is skipped. Seconds are dblResults over 1000, and the line ends with
            ' a line break.
            Assert.Equal({"Alice", (dblResults / 1000).ToString(), "N", "-16711681", "2", "1", "5" & vbCrLf},
                         strFields.Take(1).Concat(strFields.Skip(2)))
        End If
    End Sub
End Class
