' Runs a timed tile-clicking game on a maximized form, where a square grid of generated buttons
' shows either randomly placed coloured tiles to clear or numbered tiles to click in ascending
' order. Load finds a storage folder through the registry, seeds it on first run, reads saved
' settings into the controls and builds a first board. Start saves the settings, rebuilds the
' board through SetupScreen (BuildButtons, then CreateColorButtons, then the next background
' picture) and starts tmrTooLong, whose ticks reshuffle the tiles still in play. ClickHandler
' tracks progress in shared counters and, on completion, shows the elapsed time, may log it and
' may play a movie that matches the picture.
Imports System.Media
Imports System.IO

Public Class Form1

    Dim intMaxAcross As Integer = 0
    Dim intMaxDown As Integer = 0
    ''' <summary>
    ''' Squares per side, copied from nudSquares in BuildButtons; the grid is intMaxButtons by
    ''' intMaxButtons.
    ''' </summary>
    Dim intMaxButtons As Integer = 5
    ''' <summary>
    ''' Number of btnGame buttons, the square of intMaxButtons, and the target count in number mode.
    ''' </summary>
    Dim intTotalButtons As Integer = 0
    Public RequiredColor As Color = Color.Cyan
    ''' <summary>
    ''' Tiles left to clear in colour mode. BuildButtons caps it at the grid size, and each timer
    ''' tick subtracts the tiles already cleared.
    ''' </summary>
    Dim intNumberOfColoredTiles As Integer = 5
    Dim intCountedColors As Integer = 0
    ''' <summary>
    ''' Button size in pixels, derived from the gbButtons size in BuildButtons.
    ''' </summary>
    Dim intButtonWidth As Integer
    Dim intButtonheight As Integer
    ''' <summary>
    ''' Slot per button, indexed by the numeric suffix of its btnGame name, where 0 means empty. In
    ''' colour mode, 1 marks a coloured tile; in number mode, the slot holds the tile's number. It
    ''' has slots 0 to 625, and the colour-mode fallback reads slot intTotalButtons, so the grid
    ''' must stay at 625 buttons or fewer.
    ''' </summary>
    Dim intArray(625) As Integer
    ''' <summary>
    ''' Highest number clicked correctly in number mode, so the next valid click is intLastNumber +
    ''' 1. SetupScreen resets it to 0, but timer ticks keep it.
    ''' </summary>
    Dim intLastNumber As Integer = 0

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim blnCopyOK As Boolean = False
        WindowState = FormWindowState.Maximized

        ' The decoded product code is the registry application name; Update_Default_Settings uses
        ' the same key, and "*" is the sentinel for no stored folder.
        Dim strTemp As String = DecodeProductCode(glbProductCode)

        'Check for provision of the storage folder from registry
        glbStorageFolder = GetSetting(strTemp, "Config", "Folder", "*")

        If glbStorageFolder = "*" Then
            'no value set so this must be the first time run, set it to the runtime folder  if the directory is V:\ otherwise c:\ProgramData
            If LCase(Trim(My.Application.Info.DirectoryPath).Substring(0, 3)) = "v:\" Then
                ' On this branch nothing is created, copied or saved to the registry, and
                ' blnCopyOK stays False, so every run from that drive reaches the configuration
                ' prompt below.
                glbStorageFolder = My.Application.Info.DirectoryPath
            Else
                glbStorageFolder = "c:\ProgramData\SimpleGame1"

                'check if the folder exists
                If Not Directory.Exists(glbStorageFolder) Then
                    Directory.CreateDirectory((glbStorageFolder))
                End If

                'check if we have permissions to store the data by doing a test write 
                Try
                    ' Creates or overwrites test.txt and leaves it in place; any exception counts
                    ' as having no write permission.
                    Dim objWriter As New System.IO.StreamWriter(glbStorageFolder & "\test.txt", False)
                    objWriter.Close()
                    blnCopyOK = True
                Catch ex As Exception
                    blnCopyOK = False
                End Try

                'create backup, picture and data folder under glbstorage if they dont exist
                Dim dirTarget As String
                ' Backup, Pictures and Data are each created and then passed to
                ' CopyFilesOnlyWithWildCard with the matching install subfolder. This happens
                ' whether or not the test write succeeded.
                dirTarget = glbStorageFolder & "\Backup"
                If Not Directory.Exists(dirTarget) Then
                    Directory.CreateDirectory((dirTarget))
                End If
                CopyFilesOnlyWithWildCard(My.Application.Info.DirectoryPath & "\Backup\", "*.*", dirTarget)

                dirTarget = glbStorageFolder & "\Pictures"
                If Not Directory.Exists(dirTarget) Then
                    Directory.CreateDirectory((dirTarget))
                End If
                CopyFilesOnlyWithWildCard(My.Application.Info.DirectoryPath & "\Pictures\", "*.*", dirTarget)

                dirTarget = glbStorageFolder & "\Data"
                If Not Directory.Exists(dirTarget) Then
                    Directory.CreateDirectory((dirTarget))
                End If
                CopyFilesOnlyWithWildCard(My.Application.Info.DirectoryPath & "\Data\", "*.*", dirTarget)

                'save default value as it did not exist
                SaveSetting(strTemp, "Config", "Folder", glbStorageFolder)
            End If
        Else
            'Key folder set so check permissions to create files
            'check if the folder exists
            If Not Directory.Exists(glbStorageFolder) Then
                ' A stored folder that no longer exists is treated like a failed write test, so
                ' the configuration dialog opens.
                blnCopyOK = False
            Else
                'check if we have permissions to store the data by doing a test write 
                Try
                    Dim objWriter As New System.IO.StreamWriter(glbStorageFolder & "\test.txt", False)
                    objWriter.Close()
                    blnCopyOK = True
                Catch ex As Exception
                    blnCopyOK = False
                End Try
            End If
        End If

        ' Ensures the Backup folder for the stored-folder path too, because the first-run branch
        ' is the only one that created it.
        If blnCopyOK Then
            'create a backup folder - if needed
            Dim dirTarget As String
            dirTarget = glbStorageFolder & "\Backup"
            If Not Directory.Exists(dirTarget) Then
                Directory.CreateDirectory((dirTarget))
            End If
        End If

        If Not blnCopyOK Then
            MsgBox("Default work folder does not have permissions to store files." & vbCrLf & _
                       "Setup location for work folder using the configuration.")
            ' The dialog is modal, and Load resumes only after it closes; Update_Default_Settings
            ' below then reads the registry folder again.
            Dim FSetup As New frmConfiguration
            FSetup.ShowDialog()
            'Setup Folder
        End If

        Get_Pictures()

        ' Settings must be in the controls before SetupScreen, which reads nudSquares,
        ' chkUseColors and txtSeconds to build the board.
        Update_Default_Settings()
        'Build Buttons
        SetupScreen()
        
        ' Clears and releases the picture loaded by SetupScreen and rewinds the index, so the first
        ' Start shows the first picture.
        If pb1.Image IsNot Nothing Then pb1.Image.Dispose()
        pb1.Image = Nothing
        intCurrentPicture = 0
    End Sub
    ''' <summary>
    ''' Throws away the previous btnGame buttons and lays out a fresh grid sized to gbButtons;
    ''' colouring, numbering and visibility are left to CreateColorButtons.
    ''' </summary>
    Private Sub BuildButtons()

        'Save current setup
        intMaxButtons = nudSquares.Value
        intNumberOfColoredTiles = nudColorSquares.Value
        ' Caps the tile count at the grid size so the random placement can finish. For example, 4
        ' squares and 20 requested tiles give 16.
        If intNumberOfColoredTiles >= (intMaxButtons * intMaxButtons) Then
            intNumberOfColoredTiles = intMaxButtons * intMaxButtons
        End If

        ' intButtonsClicked is shared with ClickHandler and tmrTooLong_Tick, and it restarts at
        ' zero for each new board.
        intButtonsClicked = 0
        intCountedColors = 0

        Dim tmp As Integer = 0


        ' Assigning the Double quotient to an Integer rounds it. For example, a width of 610 and 5
        ' squares gives 600 / 5 = 120, so buttons are 119 wide and the last one starts at 476 and
        ' ends at 595, inside the box.
        tmp = (gbButtons.Width - 10) / intMaxButtons
        intButtonWidth = tmp - 1

        tmp = gbButtons.Height / intMaxButtons
        intButtonheight = tmp - 1

        tmp = gbButtons.Width / intButtonWidth
        intMaxAcross = tmp - 1

        tmp = gbButtons.Height / intButtonheight
        intMaxDown = tmp - 1

        intTotalButtons = intMaxButtons * intMaxButtons

        'delete old buttons if they exist
        Dim i As Integer
        ' Walks backwards because disposing a control removes it from the collection, and a
        ' forward loop would skip the item after each disposed one.
        For i = gbButtons.Controls.Count - 1 To 0 Step -1
            Dim obj As Control = gbButtons.Controls(i)
            If TypeOf obj Is System.Windows.Forms.Button Then
                If obj.Name.StartsWith("btnGame") Then
                    obj.Dispose()
                End If
            End If
        Next i

        Dim intAcross As Integer = 0
        ' The column starts at 0 so the first pass moves it to 1. When it passes intMaxButtons it
        ' wraps to 1 on the next row; with 3 squares, i = 0..2 fills row 1 and i = 3 starts row 2
        ' at column 1.
        Dim intdown As Integer = 1
        For i = 0 To intTotalButtons - 1
            If intAcross >= intMaxButtons Then
                intAcross = 1
                intdown = intdown + 1
            Else
                intAcross = intAcross + 1
            End If
            Dim btn As New Button
            ' The name suffix equals i, and CreateColorButtons and ClickHandler convert it back to
            ' index intArray.
            btn.Name = "btnGame" & i.ToString
            btn.Location = New Point(intButtonWidth * (intAcross - 1), intButtonheight * (intdown - 1))
            btn.Height = intButtonheight
            btn.Width = intButtonWidth
            btn.BackColor = Color.WhiteSmoke
            btn.Tag = i.ToString
            btn.Visible = True
            ' Every game button shares ClickHandler, which identifies the tile by sender.
            AddHandler btn.Click, AddressOf ClickHandler
            gbButtons.Controls.Add(btn)
        Next i
    End Sub
    ''' <summary>
    ''' Fills the existing grid for the current mode. It clears intArray, makes every game button
    ''' white, blank and visible, then marks slots at random and leaves visible only the tiles still
    ''' to be clicked.
    ''' </summary>
    Private Sub CreateColorButtons()
        'Create array and randomly assign to buttons
        Dim blnCompleted As Boolean = False
        Dim i As Integer = 0
        Dim tmp As Integer = 0
        Dim intNumberofRandomNumbers As Integer = 0
        Dim intcounter As Integer = 0
        Dim intIndex As Integer = 0
        ' Clears all 626 slots, not just the current grid, so marks from a larger previous grid
        ' cannot leak in.
        For intIndex = 0 To 625
            intArray(intIndex) = 0
        Next
        i = 0

        ' ensure none of the buttons are visible 
        For Each ctl As Control In gbButtons.Controls
            If TypeOf ctl Is System.Windows.Forms.Button Then
                If ctl.Name.StartsWith("btnGame") Then
                    ctl.BackColor = Color.White
                    ctl.Text = ""
                    ctl.Visible = True
                End If
            End If
        Next

        If chkUseColors.Checked Then
            'add the random numbers
            While Not blnCompleted
                ' Ceiling followed by minus one turns the Rnd fraction into a zero-based slot. For
                ' example, with 25 buttons, 0.5 gives Ceiling(12.5) = 13, which is slot 12.
                tmp = Math.Ceiling(Rnd() * intTotalButtons)
                tmp = tmp - 1
                ' A draw that hits a marked slot is discarded, so the loop keeps drawing until it
                ' has enough distinct slots.
                If intArray(tmp) = 0 Then
                    intArray(tmp) = 1
                    intNumberofRandomNumbers = intNumberofRandomNumbers + 1
                End If
                If intNumberofRandomNumbers = intNumberOfColoredTiles Then
                    blnCompleted = True
                End If
                'check for endless loop in case no space left to generate random numbers
                intcounter = intcounter + 1
                ' After 5 draws per button (125 for a 5 by 5 grid), any tiles still unplaced go to
                ' the lowest empty slots in order. blnCompleted is then set regardless, which ends
                ' the loop.
                If intcounter = intTotalButtons * 5 Then

                    'check if enough numbers generated, if not find the next un allocated number 
                    If intNumberofRandomNumbers < intNumberOfColoredTiles Then
                        'Generate other random numbers starting from the first zero
                        For k = 0 To intTotalButtons
                            If intArray(k) = 0 Then
                                intArray(k) = 1
                                intNumberofRandomNumbers = intNumberofRandomNumbers + 1
                                If intNumberofRandomNumbers = intNumberOfColoredTiles Then
                                    Exit For
                                End If
                            End If

                        Next
                    End If
                    blnCompleted = True
                End If
            End While
            'Allocate buttons
            i = 0
            For Each ctl As Control In gbButtons.Controls
                If TypeOf ctl Is System.Windows.Forms.Button Then
                    If ctl.Name.StartsWith("btnGame") Then
                        ' i counts painted tiles, so at most intNumberOfColoredTiles buttons are
                        ' coloured. The controls are visited in collection order.
                        If i < intNumberOfColoredTiles Then
                            If intArray(ctl.Name.Replace("btnGame", "")) = 1 Then
                                i = i + 1
                                ' ClickHandler recognises a live tile by this same btnUseColor
                                ' colour, so the two must match while a game runs.
                                ctl.BackColor = btnUseColor.BackColor
                                ctl.Text = "Click Me"
                            End If
                        End If
                    End If
                End If
            Next
            'Hide all other buttons
            For Each ctl As Control In gbButtons.Controls
                If TypeOf ctl Is System.Windows.Forms.Button Then
                    If ctl.Name.StartsWith("btnGame") Then
                        ' Anything still white is not in play and is hidden, which leaves only the
                        ' coloured tiles clickable.
                        If ctl.BackColor = Color.White Then
                            ctl.Visible = False
                        End If
                    End If
                End If
            Next
        Else
            'Place numbers on the buttons from 1-last number.
            intNumberofRandomNumbers = 0
            While Not blnCompleted
                tmp = Math.Ceiling(Rnd() * intTotalButtons)
                tmp = tmp - 1
                If intArray(tmp) = 0 Then
                    ' A number is written only if it is above intLastNumber. On a new board
                    ' intLastNumber is 0, so every number from 1 to intTotalButtons is written.
                    If intNumberofRandomNumbers + 1 > intLastNumber Then
                        intArray(tmp) = intNumberofRandomNumbers + 1
                    End If

                    intNumberofRandomNumbers = intNumberofRandomNumbers + 1
                End If
                If intNumberofRandomNumbers = intTotalButtons Then
                    blnCompleted = True
                End If
                'check for endless loop in case no space left to generate random numbers
                intcounter = intcounter + 1
                ' After 5 draws per button, the remaining empty slots are numbered in slot order
                ' with the next numbers, up to intTotalButtons.
                If intcounter = intTotalButtons * 5 Then

                    'check if enough numbers generated, if not find the next un allocated number 
                    If intNumberofRandomNumbers < intTotalButtons Then
                        'Generate other random numbers starting from the first zero

                        For k = 0 To intTotalButtons - 1
                            If intArray(k) = 0 Then
                                intNumberofRandomNumbers = intNumberofRandomNumbers + 1
                                intArray(k) = intNumberofRandomNumbers

                                If intNumberofRandomNumbers = intTotalButtons Then
                                    Exit For
                                End If
                            End If

                        Next
                    End If
                    blnCompleted = True
                End If
            End While
            'Allocate buttons
            i = intLastNumber
            For Each ctl As Control In gbButtons.Controls
                If TypeOf ctl Is System.Windows.Forms.Button Then
                    If ctl.Name.StartsWith("btnGame") Then
                        Dim intNumber As Integer = ctl.Name.Replace("btnGame", "")
                        ' Only numbers still to be clicked are shown; slots at or below
                        ' intLastNumber, including empty ones, are hidden.
                        If intArray(intNumber) > intLastNumber Then
                            ctl.BackColor = btnUseColor.BackColor
                            ctl.Text = intArray(intNumber)
                            ' Grids above 100 buttons (larger than 10 by 10) get FntDefault and
                            ' smaller grids get FntLarge, to suit the button size.
                            If intTotalButtons > 100 Then
                                ctl.Font = FntDefault
                            Else
                                ctl.Font = FntLarge
                            End If
                            ctl.Visible = True
                            i = i + 1
                        Else
                            ctl.Visible = False
                            i = i + 1
                        End If
                    End If
                End If
            Next
        End If
    End Sub


    'Click handlers
    Private Sub ClickHandler(ByVal sender As Object, ByVal e As EventArgs)

        ' Tile clicks count only while tmrTooLong runs. Start enables it, and completion and every
        ' menu action disable it, so clicks before Start, after a finish or after opening a menu
        ' do nothing.
        If tmrTooLong.Enabled Then ' game is being played (not over or at start)

            If chkUseColors.Checked Then

                Dim btn As Button = sender

                ' In colour mode a tile is live only if it still has the btnUseColor colour; any
                ' other click plays the asterisk sound.
                If btn.BackColor = btnUseColor.BackColor Then
                    btn.Text = ""
                    btn.BackColor = Color.White
                    btn.Visible = False
                    ' Checked before the click is counted, so the difference is the tiles left
                    ' including this one. With 5 tiles and 5000 ms, the fourth click halves the
                    ' interval to 2500 ms for the last tile.
                    If intNumberOfColoredTiles - intButtonsClicked = 2 Then
                        tmrTooLong.Interval = tmrTooLong.Interval / 2
                    End If
                    intButtonsClicked = intButtonsClicked + 1
                    If intButtonsClicked >= intNumberOfColoredTiles Then
                        tmrTooLong.Enabled = False
                        tmeStop = Now()
                        ' Elapsed milliseconds since tmeStart, which btnStart_Click sets after the
                        ' board is built.
                        dblResults = tmeStop.Subtract(tmeStart).TotalMilliseconds
                        MsgBox("Congratulations you have completed the game" & vbCrLf & "Time taken = " & Format((dblResults / 1000), "#######0.000000") & " seconds")
                        'Record results
                        Record_Results()

                        'Show movie if available
                        Show_Movie()

                    End If
                Else
                    SystemSounds.Asterisk.Play()
                End If
            Else
                Dim btn As Button = sender
                If btn.Name.StartsWith("btnGame") Then
                    Dim intNumber As Integer = btn.Name.Replace("btnGame", "")
                    If intArray(intNumber) <> 0 Then
                        ' Only the next number in sequence is accepted; slots holding 0 are
                        ' ignored silently, and wrong numbers play the asterisk sound.
                        If intArray(intNumber) = intLastNumber + 1 Then
                            intLastNumber += 1
                            btn.Visible = False
                            btn.BackColor = Color.White
                            btn.Text = ""
                            txtlastnumber.Text = intLastNumber
                            ' Checked after intLastNumber has advanced. With 25 tiles, clicking 23
                            ' leaves 24 and 25 and halves the interval.
                            If intTotalButtons - intLastNumber = 2 Then
                                tmrTooLong.Interval = tmrTooLong.Interval / 2
                            End If

                            If intLastNumber >= intTotalButtons Then
                                tmrTooLong.Enabled = False
                                tmeStop = Now()
                                dblResults = tmeStop.Subtract(tmeStart).TotalMilliseconds
                                MsgBox("Congratulations you have completed the game" & vbCrLf & "Time taken = " & Format((dblResults / 1000), "#######0.000000") & " seconds")
                                'Record results
                                Record_Results()

                                'Show movie if available
                                Show_Movie()

                            End If
                        Else
                            SystemSounds.Asterisk.Play()
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Plays a movie that belongs to the picture just shown. SetupScreen has already advanced
    ''' intCurrentPicture, hence the index intCurrentPicture - 1. Any exception is swallowed, so
    ''' finishing a game cannot fail here.
    ''' </summary>
    Private Sub Show_Movie()
        'Show the movie formt he current picture
        Try

            If intCurrentPicture > 0 AndAlso strPictures(intCurrentPicture - 1) <> "" Then
                Dim strMovieType As String = ""
                Dim strMoviename As String = ""
                ' The part after the last backslash. A movie is looked for only if a picture with
                ' that name is also in the storage Pictures folder.
                Dim strFilename As String = Split(strPictures(intCurrentPicture - 1), "\")(Split(strPictures(intCurrentPicture - 1), "\").Length - 1)
                If File.Exists(glbStorageFolder & "\Pictures\" & strFilename) Then
                    'Get the files name by removing the jpg
                    strMoviename = Strings.Left(strPictures(intCurrentPicture - 1), strPictures(intCurrentPicture - 1).Length - 3)
                    ' The extensions are tried in fixed order, and the first file found wins.
                    If File.Exists(strMoviename & "wmv") = True Then
                        strMovieType = "wmv"
                    ElseIf File.Exists(strMoviename & "avi") = True Then
                        strMovieType = "avi"
                    ElseIf File.Exists(strMoviename & "mpe") = True Then
                        strMovieType = "mpe"
                    ElseIf File.Exists(strMoviename & "mpeg") = True Then
                        strMovieType = "mpeg"
                    ElseIf File.Exists(strMoviename & "mpg") = True Then
                        strMovieType = "mpg"
                    End If

                    If strMovieType <> "" Then
                        Dim fnew As frmavi = New frmavi(strMoviename & strMovieType)
                        fnew.ShowDialog()

                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub tmrTooLong_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrTooLong.Tick
        ' Stopped during the rebuild so no tick arrives while the board is being refilled.
        tmrTooLong.Enabled = False
        ' Rebases the counters. With 10 tiles and 4 cleared, 6 remain and the click count restarts
        ' at 0, so ClickHandler's remaining-tile arithmetic still holds. Any halved interval is
        ' kept.
        intNumberOfColoredTiles = intNumberOfColoredTiles - intButtonsClicked
        intButtonsClicked = 0
        CreateColorButtons()
        tmrTooLong.Enabled = True
    End Sub
    Private Sub btnUseColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUseColor.Click
        ' Reads Tag back after ChangeColor returns and treats it as an ARGB integer to set the
        ' button colour.
        ChangeColor(btnUseColor, "B", btnUseColor)
        Dim c As Color = Color.FromArgb(btnUseColor.Tag)
        btnUseColor.BackColor = c
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' Stopped first so no tick reshuffles a board that is being replaced.
        tmrTooLong.Enabled = False
        'Save setup to file
        Save_Settings()
        'Build Buttons
        SetupScreen()

        ' The start time is taken after SetupScreen, so building the board and loading the picture
        ' are not timed.
        tmeStart = Now()
        tmrTooLong.Enabled = True
    End Sub
    ''' <summary>
    ''' Shows the controls for the current mode, resets intLastNumber, rebuilds and fills the grid,
    ''' loads the next picture behind it and sets the tick interval from txtSeconds.
    ''' </summary>
    Private Sub SetupScreen()
        If chkUseColors.Checked Then
            lblLastNumber.Visible = False
            txtlastnumber.Visible = False
            lblColorSquares.Visible = True
            nudColorSquares.Visible = True
        Else
            lblLastNumber.Visible = True
            txtlastnumber.Visible = True
            txtlastnumber.Text = ""
            lblColorSquares.Visible = False
            nudColorSquares.Visible = False
        End If
        intLastNumber = 0

        BuildButtons()

        CreateColorButtons()

        ' Lets the new buttons paint before the slower picture load.
        Application.DoEvents()


        'Picture processing
        If strPictures(intCurrentPicture) = "" Then
            intCurrentPicture = 0
        End If
        If intCurrentPicture = 99 Then
            intCurrentPicture = 0
        End If
        If strPictures(intCurrentPicture) <> "" Then
            gbButtons.Visible = False
            pb1.Visible = False
            ' The last picture is released so its file is not kept open.
            If pb1.Image IsNot Nothing Then pb1.Image.Dispose()
            pb1.Image = Nothing
            pb1.SizeMode = PictureBoxSizeMode.Zoom
            Dim bmpPicture As New Bitmap(IO.Path.GetFullPath(strPictures(intCurrentPicture)))
            pb1.Image = bmpPicture
            bmpPicture = Nothing
            ' The picture sits behind gbButtons, so the image shows through where tiles have been
            ' hidden.
            pb1.SendToBack()
            Application.DoEvents()
            ' Advanced after loading, so the index now points to the next picture, and Show_Movie
            ' uses the one before it.
            intCurrentPicture = intCurrentPicture + 1
            pb1.Visible = True
            gbButtons.Visible = True
        Else
            pb1.Visible = False
            pb1.SendToBack()
        End If

        'update time of buttons disappear
        Try
            ' For example, "2.5" gives 2500 ms. Text that does not parse, or a value below 1 ms
            ' (which Timer.Interval rejects), falls back to 5 seconds and rewrites the box.
            tmrTooLong.Interval = CDbl(txtSeconds.Text) * 1000

        Catch
            txtSeconds.Text = 5
            tmrTooLong.Interval = CDbl(txtSeconds.Text) * 1000
        End Try

    End Sub
    ''' <summary>
    ''' Overwrites Data\SAG1_Setup.txt with a single line built from the current controls, which
    ''' Update_Default_Settings reads back on Load and after configuration.
    ''' </summary>
    Private Sub Save_Settings()
        'save all files
        Dim SW As New System.IO.StreamWriter(glbStorageFolder & "\Data\SAG1_Setup.txt", False)

        Dim strTemp As String
        Dim strLogResults As String = ""

        If chkUseColors.Checked = True Then
            strTemp = "Y"
        Else
            strTemp = "N"
        End If
        If btnUseColor.Tag Is Nothing Then
            ' Default colour value used when Tag was never set; Record_Results uses the same
            ' value.
            btnUseColor.Tag = "-16711681"
        End If

        If blnLogResults = True Then
            strLogResults = "Y"
        Else
            strLogResults = "N"
        End If
        ' Six comma-separated fields: mode Y/N, ARGB colour, squares across, coloured squares,
        ' seconds, log Y/N. Update_Default_Settings requires exactly six, so the seconds are
        ' written with a "." decimal point, never a decimal comma.
        SW.Write(strTemp & "," & btnUseColor.Tag & "," & nudSquares.Value & "," & nudColorSquares.Value & "," & txtSeconds.Text.Replace(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".") & "," & strLogResults)


        SW.Flush()
        SW.Close()


    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Like the other menu actions, this stops tmrTooLong, which pauses the game and makes
        ' ClickHandler ignore tiles until Start is pressed again.
        tmrTooLong.Enabled = False
        MsgBox("This application was written by Alex Morgan so you can have a bit of fun." & vbCrLf & _
               "The results of each game can be stored or cleared" & vbCrLf & _
               "Game configuration can be made at the bottom of the screen or in the configuration menu" & vbCrLf & _
               "Additional pictures can be added/deleted to the default one supplied" & vbCrLf & _
               "Created by Alex Morgan at www.tilegames.example")
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        tmrTooLong.Enabled = False
        Help.ShowHelp(Me, "Simple Game 1.chm", HelpNavigator.AssociateIndex)
    End Sub

    Private Sub ConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigurationToolStripMenuItem.Click
        tmrTooLong.Enabled = False
        Dim FSetup As New frmConfiguration
        ' After the modal dialog closes, pictures and settings are read again; the board changes
        ' only at the next Start.
        FSetup.ShowDialog()
        Get_Pictures()
        Update_Default_Settings()
    End Sub

    Private Sub ShowResultsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowResultsToolStripMenuItem.Click

    End Sub
    ''' <summary>
    ''' Reads the registry folder again and loads the first line of the setup file into the
    ''' controls. With no registry value or no file, the controls keep their current values.
    ''' </summary>
    Private Sub Update_Default_Settings()
        'Update setup settings
        Dim strTemp As String = DecodeProductCode(glbProductCode)
        'Check for provision of the storage folder from registry
        glbStorageFolder = GetSetting(strTemp, "Config", "Folder", "*")

        Dim strReadString As String
        If glbStorageFolder = "*" Then
            'no value set so this must be the first time run, set it to c;\programdata - no point checking the V: folder or creating backup folders etc - not allowed
            glbStorageFolder = "c:\ProgramData\SimpleGame1"
            strReadString = Nothing
        Else
            'get the line from setup file if it exists
            If File.Exists(glbStorageFolder & "\Data\SAG1_Setup.txt") = False Then
                strReadString = Nothing
            Else
                Dim oread As New StreamReader(glbStorageFolder & "\Data\SAG1_Setup.txt")
                strReadString = oread.ReadLine
                oread.Close()
            End If
        End If

        If strReadString Is Nothing Then
            'Nothing to read
        Else
            Dim strArray2() As String
            strArray2 = Split(strReadString, ",")
            ' Any other field count deletes the file, so defaults are used until the next Start
            ' writes a new one.
            If strArray2.Length <> 6 Then
                MsgBox("Setup Screen File invalid format - file deleted")
                File.Delete(glbStorageFolder & "\Data\SAG1_Setup.txt")
            Else
                If strArray2(0) = "Y" Then
                    chkUseColors.Checked = True
                Else
                    chkUseColors.Checked = False
                End If

                btnUseColor.Tag = strArray2(1)
                ' The Tag string is converted implicitly to the Integer that Color.FromArgb needs.
                Dim c As Color = Color.FromArgb(btnUseColor.Tag)
                btnUseColor.BackColor = c
                nudSquares.Value = strArray2(2)
                nudColorSquares.Value = strArray2(3)
                ' Reverses the conversion in Save_Settings. Under a culture with a decimal comma,
                ' "2.5" becomes "2,5" so that CDbl in SetupScreen parses it.
                txtSeconds.Text = strArray2(4).Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
                If strArray2(5) = "Y" Then
                    blnLogResults = True
                Else
                    blnLogResults = False
                End If
                c = Nothing
            End If
            strArray2 = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Appends one line per finished game to SAG1_Results.txt in the storage root, only when
    ''' logging is on and a name is entered.
    ''' </summary>
    Private Sub Record_Results()

        'Log resuls text file
        If blnLogResults Then
            Dim strName As String = InputBox("Enter your name to Log results. Leave blank to ignore", "Record results")
            ' "~" is the field separator in the results file, so it is removed from names. Cancel
            ' returns an empty string and skips logging.
            strName = strName.Replace("~", " ")
            If strName <> "" Then
                Dim SW As New System.IO.StreamWriter(glbStorageFolder & "\SAG1_Results.txt", True)
                Dim strUsedColors As String
                If chkUseColors.Checked Then
                    strUsedColors = "Y"
                Else
                    strUsedColors = "N"
                End If
                If btnUseColor.Tag Is Nothing Then
                    btnUseColor.Tag = "-16711681"
                End If

                ' Fields are name, date and time, seconds, mode Y/N, colour, squares, coloured
                ' squares and interval text. Unlike the setup file, the seconds use the current
                ' culture's number format.
                SW.Write(strName & "~" & Format(Now, "G") & "~" & (dblResults / 1000).ToString & "~" & strUsedColors & "~" & btnUseColor.Tag & "~" & nudSquares.Value & "~" & nudColorSquares.Value & "~" & txtSeconds.Text & vbCrLf)
                SW.Flush()
                SW.Close()
                SW = Nothing
            End If
        End If
    End Sub

    Private Sub ShowResultsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowResultsToolStripMenuItem1.Click
        tmrTooLong.Enabled = False
        Dim FResults As New frmResults
        FResults.ShowDialog()
    End Sub

    Private Sub ClearResultsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearResultsToolStripMenuItem.Click
        Try
            tmrTooLong.Enabled = False
            'Delete data file
            If File.Exists(glbStorageFolder & "\SAG1_Results.txt") = True Then
                File.Delete(glbStorageFolder & "\SAG1_Results.txt")
            End If

        Catch ex As Exception
            ' Any exception from the delete, such as the file being locked, is reported instead of
            ' propagating.
            MsgBox("Results file cannot be deleted")
        End Try
    End Sub

    Private Sub chkUseColors_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseColors.CheckedChanged
        ' Toggles only the colour controls; the last-number controls switch when SetupScreen runs
        ' at the next Start.
        If chkUseColors.Checked Then
            lblColorSquares.Visible = True
            nudColorSquares.Visible = True
        Else
            lblColorSquares.Visible = False
            nudColorSquares.Visible = False
        End If
    End Sub

    Private Sub CreateShortcutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateShortcutToolStripMenuItem.Click
        tmrTooLong.Enabled = False
        CreateShortcutWithDefaultFolder()
    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub nudColorSquares_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudColorSquares.ValueChanged

    End Sub

    Private Sub pb1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb1.Click

    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        tmrTooLong.Enabled = False
        Me.Close()
    End Sub
End Class
