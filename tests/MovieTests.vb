Public Class MovieTests
    Inherits GameTest

    <Fact>
    Public Sub AWinPlaysTheMovieNamedLikeThePictureAndEscapeClosesIt()
        WriteSetup("N,-16711681,1,1,5,N")
        ' An old movie, listed in the second grid and deleted there, so only cat.avi is left.
        File.WriteAllText(WorkFile("Pictures", "old.avi"), "old")
        Dim strPicture = WorkFile("cat.jpg")
        MakePicture(strPicture, 10)
        Dim strMovie = WorkFile("cat.avi")
        File.WriteAllText(strMovie, "movie")
        Dim game = StartGame()
        ' Three answers: the form, then the picture's file dialog, then the movie's.
        Using New ModalAnswers(
            Sub(box)
                Dim config = CType(box, frmConfiguration)
                config.btnAdd.PerformClick()
                config.btnAddMovie.PerformClick()
                config.dgv2.ClearSelection()
                ' The first row is old.avi, as the folder check afterwards confirms.
                config.dgv2.Rows(0).Selected = True
                config.btnDeleteMovie.PerformClick()
                config.btnOK.PerformClick()
            End Sub, Sub(box) ModalAnswers.ChooseFile(box, strPicture), Sub(box) ModalAnswers.ChooseFile(box, strMovie))
            game.ConfigurationToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal({"cat.avi", "cat.jpg"}, Directory.GetFiles(WorkFile("Pictures")).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(n) n))

        game.btnStart.PerformClick()
        Dim strPlayed As String = Nothing
        ' OK closes the congratulations box, then the movie window's shown name is read and Escape
        ' is sent to it.
        Using New ModalAnswers(Sub(box) ModalAnswers.Click(box, "OK"),
            Sub(box)
                strPlayed = CType(box, frmavi).AxWindowsMediaPlayer1.Text
                ModalAnswers.Raise(box, "OnKeyDown", New KeyEventArgs(Keys.Escape))
            End Sub)
            PlayToTheWin(game)
        End Using
        Assert.Equal("cat.avi", strPlayed)
        ' Escape closed the movie window.
        Assert.False(Application.OpenForms.OfType(Of frmavi)().Any())

        ' With no movie of the picture's name, a win opens no window.
        File.Delete(WorkFile("Pictures", "cat.avi"))
        ' With cat.avi gone, a win shows only the congratulations box.
        game.btnStart.PerformClick()
        Using boxes As New ModalAnswers()
            PlayToTheWin(game)
            Assert.StartsWith("Congratulations", boxes.Seen.Single())
        End Using
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Public Sub TheMovieEndingOrItsCloseBoxClosesTheWindowOutsideTheirOwnEvents(blnMovieEnds As Boolean)
        File.WriteAllText(WorkFile("cat.avi"), "movie")
        Dim movie As New frmavi(WorkFile("cat.avi"))
        Dim events As New List(Of String)
        Using New ModalAnswers(
            Sub(box)
                Dim player = movie.AxWindowsMediaPlayer1
                ' The handlers are added inside the answer, once the form is shown and its player
                ' exists.
                AddHandler player.PlayStateChange, Sub() events.Add("player event, player disposed: " & player.IsDisposed)
                AddHandler movie.FormClosed, Sub() events.Add("closed, form disposed: " & movie.IsDisposed)
                If blnMovieEnds Then player.Ctlcontrols.stop() Else movie.Close()
            End Sub)
            movie.ShowDialog()
        End Using
        ' The player's event comes before FormClosed, and neither runs on a disposed object.
        Assert.Equal({"player event, player disposed: False", "closed, form disposed: False"}, events)
        ' Once the form has closed, its player field is cleared.
        Assert.Null(movie.AxWindowsMediaPlayer1)
    End Sub
End Class
