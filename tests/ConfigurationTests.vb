''' <summary>
''' Drives frmConfiguration through its menu item on a started Form1, with ModalAnswers answering
''' each modal box in the order it opens, then checks the setup file, the registry entry and the
''' work folder's files. Each test first writes the six-field setup file that the form's start
''' reads. As the later checks show, the fields are colour mode, colour, squares per side, coloured
''' squares, seconds and logging. OK with a new folder must save the settings and copy the files,
''' Cancel or a refused OK must leave everything as it was, and pictures added or deleted must reach
''' the next rounds.
''' </summary>
Public Class ConfigurationTests
    Inherits GameTest

    <Fact>
    Public Sub OkSavesTheSettingsAndMovesTheFilesToANewWorkFolder()
        ' Squares 3 and logging N, so the later file check can show both fields changed by the
        ' form.
        WriteSetup("N,-16711681,3,4,5,N")
        MakePicture(WorkFile("Pictures", "cat.jpg"), 10)
        ' A Backup file, so the move can be seen to copy Backup as well as Pictures.
        Directory.CreateDirectory(WorkFile("Backup"))
        File.WriteAllText(WorkFile("Backup", "saved.txt"), "saved")
        ' Made beforehand, since OK refuses a storage folder that does not exist.
        Dim strNewFolder = WorkFile("moved")
        Directory.CreateDirectory(strNewFolder)
        Dim game = StartGame()

        ' The answers go in order: the configuration form, then the colour dialog opened by
        ' btnUseColor, which gets red. No answer is given for the folder browser, so it is closed
        ' with OK and hands back the SelectedPath set just before.
        Using boxes As New ModalAnswers(
            Sub(box)
                Dim config = CType(box, frmConfiguration)
                ' The form opens with the current work folder and the setup file's 3 squares.
                Assert.Equal({WorkFolder, "3"}, {config.txtStorageFolder.Text, config.nudSquares.Value.ToString()})
                config.nudSquares.Value = 5
                config.chkLogResults.Checked = True
                config.btnUseColor.PerformClick()
                config.FBD1.SelectedPath = strNewFolder
                config.btnLookup.PerformClick()
                config.btnOK.PerformClick()
            End Sub, AddressOf ModalAnswers.ChooseRed)
            game.ConfigurationToolStripMenuItem.PerformClick()
            ' The Seen list proves that each box opened once, in this order.
            Assert.Equal({"frmConfiguration", "Color", "Browse For Folder"}, boxes.Seen)
        End Using

        Assert.Equal(strNewFolder, GetSetting(DecodeProductCode(glbProductCode), "Config", "Folder", "*"))
        ' Expected: mode N and coloured squares 4 and seconds 5 kept, red's ARGB, squares 5 from
        ' the spinner, and logging Y from the checkbox.
        Assert.Equal("N," & Color.Red.ToArgb() & ",5,4,5,Y", File.ReadAllText(Path.Combine(strNewFolder, "Data", "SAG1_Setup.txt")))
        Assert.True(File.Exists(Path.Combine(strNewFolder, "Pictures", "cat.jpg")))
        Assert.True(File.Exists(Path.Combine(strNewFolder, "Backup", "saved.txt")))
        ' The main form takes the new values at once, with no restart.
        Assert.Equal(5D, game.nudSquares.Value)
        Assert.Equal(Color.Red.ToArgb(), game.btnUseColor.BackColor.ToArgb())
        Assert.True(blnLogResults)
    End Sub

    <Fact>
    Public Sub CancelLeavesTheSettingsAndTheWorkFolder()
        WriteSetup("N,-16711681,3,4,5,N")
        Dim game = StartGame()

        Using New ModalAnswers(
            Sub(box)
                Dim config = CType(box, frmConfiguration)
                config.nudSquares.Value = 6
                ' A different folder is typed in, so a Cancel that saved anything would change the
                ' registry entry.
                config.txtStorageFolder.Text = WorkFile("Data")
                config.btnCancel.PerformClick()
            End Sub)
            game.ConfigurationToolStripMenuItem.PerformClick()
        End Using

        Assert.Equal("N,-16711681,3,4,5,N", File.ReadAllText(WorkFile("Data", "SAG1_Setup.txt")))
        Assert.Equal(WorkFolder, GetSetting(DecodeProductCode(glbProductCode), "Config", "Folder", "*"))
        Assert.Equal(3D, game.nudSquares.Value)
    End Sub

    <Theory>
    <InlineData(10, False, "Number of colored squares must be less then number of squares * number of colored squares")>
    <InlineData(9, True, "File storage folder must exist. Folder ")>
    Public Sub OkRefusesTooManyColouredSquaresAndAMissingFolder(intColoured As Integer, blnMissingFolder As Boolean, strMessage As String)
        ' Each row makes one check fail: 10 coloured squares with 3 per side, or a folder that
        ' does not exist.
        WriteSetup("Y,-16711681,3," & intColoured & ",5,N")
        Dim game = StartGame()

        Using boxes As New ModalAnswers(
            Sub(box)
                Dim config = CType(box, frmConfiguration)
                If blnMissingFolder Then config.txtStorageFolder.Text = WorkFile("missing")
                config.btnOK.PerformClick()
                ' A refused OK leaves the form open, so Cancel is needed to end the dialog.
                Assert.True(config.Visible)
                config.btnCancel.PerformClick()
            End Sub)
            game.ConfigurationToolStripMenuItem.PerformClick()
            ' Seen(0) is the form's own title, and Seen(1) is the first message it showed.
            Assert.StartsWith(strMessage, boxes.Seen(1))
        End Using
        ' A refused OK writes nothing to the setup file.
        Assert.Equal("Y,-16711681,3," & intColoured & ",5,N", File.ReadAllText(WorkFile("Data", "SAG1_Setup.txt")))
    End Sub

    <Fact>
    Public Sub PicturesAddedAndDeletedInConfigurationShowOneEachStart()
        WriteSetup("N,-16711681,3,4,5,N")
        MakePicture(WorkFile("Pictures", "old.jpg"), 10)
        MakePicture(WorkFile("Pictures", "keep.jpg"), 20)
        Dim strNew = WorkFile("new.jpg")
        MakePicture(strNew, 30)
        Dim game = StartGame()

        Using boxes As New ModalAnswers(
            Sub(box)
                Dim config = CType(box, frmConfiguration)
                ' btnAdd opens the file dialog, which the second answer fills with new.jpg's path.
                config.btnAdd.PerformClick()
                config.dgv1.ClearSelection()
                ' The row is picked by the file name in its first cell.
                config.dgv1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) "old.jpg".Equals(r.Cells(0).Value)).Selected = True
                config.btnDelete.PerformClick()
                Assert.Equal({"keep.jpg", "new.jpg"}, config.dgv1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(0).Value).OfType(Of String)().OrderBy(Function(n) n))
                config.btnOK.PerformClick()
            End Sub, Sub(box) ModalAnswers.ChooseFile(box, strNew))
            game.ConfigurationToolStripMenuItem.PerformClick()
            Assert.Equal({"frmConfiguration", "Select Picture"}, boxes.Seen)
        End Using
        ' OK applied both changes to the folder: old.jpg deleted and new.jpg copied in.
        Assert.Equal({"keep.jpg", "new.jpg"}, Directory.GetFiles(WorkFile("Pictures")).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(n) n))

        ' Widths tell the pictures apart: 20 is keep.jpg and 30 is new.jpg.
        Dim widths As New List(Of Integer)
        For i = 1 To 3
            game.btnStart.PerformClick()
            Assert.True(game.pb1.Visible)
            widths.Add(game.pb1.Image.Width)
        Next
        ' The first two starts show each picture once, and the third repeats the first, so the
        ' pictures are shown in turn.
        Assert.Equal({20, 30}, widths.Take(2).OrderBy(Function(w) w))
        Assert.Equal(widths(0), widths(2))
    End Sub
End Class
