''' <summary>
''' Lets the user view and change the game setup kept in Data\SAG1_Setup.txt under the storage
''' folder, and manage the picture and movie files kept together in its Pictures subfolder. On load,
''' the single comma-separated line (colours-only flag, ARGB colour, squares, coloured squares,
''' seconds, log flag) is parsed into the controls, and the two grids are filled with file names. OK
''' validates the values, checks that the folder is writable, and copies the Data, Backup and
''' Pictures files if the folder changed. It then rewrites the line in the same field order that
''' Load parses and records the folder with SaveSetting. The add and delete buttons copy files into
''' Pictures or delete them, and mirror each change in the grids.
''' </summary>
Public Class frmConfiguration

    ''' <summary>
    ''' Captured when the form is constructed, so it keeps the starting folder even after btnOK
    ''' assigns a new value to glbStorageFolder.
    ''' </summary>
    Dim strOriginalStorageFolder As String = glbStorageFolder 'if this changes then copy all files


    ''' <summary>
    ''' When the setup file is missing or empty, nothing is loaded, and txtStorageFolder and both
    ''' grids stay blank.
    ''' </summary>
    Private Sub frmConfiguration_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strData As String

        Dim strParts() As String
        Dim strPictureParts() As String
        Dim n As Integer

        'get details and load back into screen

        If System.IO.File.Exists(glbStorageFolder & "\Data\SAG1_Setup.txt") Then
            Dim sr As New System.IO.StreamReader(glbStorageFolder & "\Data\SAG1_Setup.txt")
            ' Only the first line is read; any further lines are ignored.
            strData = sr.ReadLine
            sr.Close()

            If strData Is Nothing Then Exit Sub
            strParts = Split(strData, ",")
            ' A valid line such as "Y,-16711681,5,3,2.5,Y" splits into exactly six parts; any
            ' other count deletes the file and leaves the controls at their defaults.
            If strParts.Length <> 6 Then
                MsgBox("Setup Screen File invalid format - file deleted")
                System.IO.File.Delete(glbStorageFolder & "\Data\SAG1_Setup.txt")
                Exit Sub
            End If

            txtStorageFolder.Text = glbStorageFolder

            ' get and pick up pictures
            Get_Pictures()
            ' Reads strPictures after Get_Pictures, stopping at the first empty entry, and shows
            ' only the text after the last backslash, e.g. "C:\Store\Pictures\cat.jpg" becomes
            ' "cat.jpg".
            For n = 0 To 100
                If strPictures(n) = "" Then Exit For
                strPictureParts = Split(strPictures(n), "\")
                dgv1.Rows.Add(strPictureParts(strPictureParts.Length - 1))
            Next

            'pick up the movies
            Dim x As Integer = 0

            Dim di As New IO.DirectoryInfo(glbStorageFolder & "\Pictures")
            ' Only the top level of Pictures is scanned, and extensions are lower-cased first, so
            ' "CLIP.AVI" is listed as a movie.
            Dim aryFi As IO.FileInfo() = di.GetFiles("*.*", IO.SearchOption.TopDirectoryOnly)
            dgv2.Rows.Clear()

            x = 0
            Dim fi As IO.FileInfo
            For Each fi In aryFi
                If LCase(fi.Extension) = ".wmv" Or LCase(fi.Extension) = ".avi" Or LCase(fi.Extension) = ".mpe" _
                     Or LCase(fi.Extension) = ".mpeg" Or LCase(fi.Extension) = ".mpg" Then
                    ' x counts the movies already listed, so the 101st matching file raises the
                    ' message and stops the scan.
                    If x > 99 Then
                        MsgBox("Only allows for 100 movies")
                        Exit For
                    End If
                    dgv2.Rows.Add(fi.Name)
                    x = x + 1
                End If

            Next

            Application.DoEvents()
            x = 0

            fi = Nothing

            ' Any value other than "Y" selects numbers mode, and the two boxes are always set as
            ' opposites.
            If strParts(0) = "Y" Then
                chkUseColorsOnly.Checked = True
                chkUseNumbers.Checked = False
            Else
                chkUseColorsOnly.Checked = False
                chkUseNumbers.Checked = True
            End If

            ' The Tag keeps the ARGB integer as text; the next line relies on Visual Basic
            ' converting that text back to an Integer.
            btnUseColor.Tag = strParts(1)
            Dim colorTemp As Color = Color.FromArgb(btnUseColor.Tag)
            btnUseColor.BackColor = colorTemp
            ' CDec and Decimal.Parse throw on text that is not a number. A value outside the control's
            ' range also throws (1-25 squares, 1-25 coloured squares, 1-30 seconds). The seconds have
            ' a "." decimal point whatever the culture, as a comma would add a field.
            nudSquares.Value = CDec(strParts(2))
            nudColorSquares.Value = CDec(strParts(3))
            nudSeconds.Value = Decimal.Parse(strParts(4), Globalization.CultureInfo.InvariantCulture)
            ' The global blnLogResults is set here as soon as the form loads, before OK or Cancel
            ' is chosen.
            If strParts(5) = "Y" Then
                blnLogResults = True
                chkLogResults.Checked = True
            Else
                blnLogResults = False
                chkLogResults.Checked = False
            End If
            colorTemp = Nothing
            strParts = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Closes without writing anything, so the setup file and glbStorageFolder keep their previous
    ''' values.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Steps run in order: coloured-square check, folder existence, write test, folder move, then
    ''' the save. Any failed check exits with the form still open.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim strUseColorsOnly As String
        Dim strLogResults As String

        If chkUseColorsOnly.Checked Then
            ' The coloured squares may not exceed squares squared. With 4 squares the limit is 16,
            ' so 17 is rejected.
            If nudColorSquares.Value > nudSquares.Value * nudSquares.Value Then
                MsgBox("Number of colored squares must be less then number of squares * number of colored squares")
                nudColorSquares.Focus()
                Exit Sub
            End If
        End If

        'check the storage folder
        If System.IO.Directory.Exists(txtStorageFolder.Text) = False Then
            MsgBox("File storage folder must exist. Folder " & txtStorageFolder.Text & " does not exist")
            Exit Sub
        End If

        'test write permission
        Try
            ' Creating test.txt proves the folder is writable; the empty file is left in the
            ' folder.
            Dim sw As New System.IO.StreamWriter(txtStorageFolder.Text & "\test.txt", False)
            sw.Close()
        Catch ex As Exception
            MsgBox("Nominated storage folder does not have write permissions." & vbCrLf & "Select another folder or correct by changing the permissions")
            Exit Sub
        End Try


        'test whether storage has moved and if so copy to new folder
        If strOriginalStorageFolder <> txtStorageFolder.Text.Trim() Then
            ' The global is changed before copying, so the setup file written below lands in the
            ' new folder.
            glbStorageFolder = txtStorageFolder.Text.Trim()
            'create folders if required
            Dim strFolder As String
            strFolder = glbStorageFolder & "\Data"
            If System.IO.Directory.Exists(strFolder) = False Then
                System.IO.Directory.CreateDirectory(strFolder)
            End If
            strFolder = glbStorageFolder & "\Backup"
            If System.IO.Directory.Exists(strFolder) = False Then
                System.IO.Directory.CreateDirectory(strFolder)
            End If

            strFolder = glbStorageFolder & "\Pictures"
            If System.IO.Directory.Exists(strFolder) = False Then
                System.IO.Directory.CreateDirectory(strFolder)
            End If

            ' Each subfolder was created above, so every copy target exists; files are copied from
            ' the starting folder, not moved.
            CopyFilesOnlyWithWildCard(strOriginalStorageFolder & "\Data\", "*.*", glbStorageFolder & "\Data")
            CopyFilesOnlyWithWildCard(strOriginalStorageFolder & "\Backup\", "*.*", glbStorageFolder & "\Backup")
            CopyFilesOnlyWithWildCard(strOriginalStorageFolder & "\Pictures\", "*.*", glbStorageFolder & "\Pictures")


        End If

        If chkUseColorsOnly.Checked Then
            strUseColorsOnly = "Y"
        Else
            strUseColorsOnly = "N"
        End If

        If chkLogResults.Checked Then
            strLogResults = "Y"
        Else
            strLogResults = "N"
        End If

        ' Supplies a default ARGB value when no colour was loaded or picked.
        If btnUseColor.Tag Is Nothing Then
            btnUseColor.Tag = "-16711681"
        End If

        'save or write back to the data file. 
        Try
            Dim sw As New System.IO.StreamWriter(glbStorageFolder & "\Data\SAG1_Setup.txt", False)
            ' The field order must match the parsing in frmConfiguration_Load. The seconds use the
            ' invariant culture, so 2.5 is written as "2.5" and stays one field.
            sw.Write(strUseColorsOnly & "," & btnUseColor.Tag & "," & nudSquares.Value & "," & nudColorSquares.Value & "," & nudSeconds.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "," & strLogResults)
            sw.Flush()
            sw.Close()
            ' The folder is recorded only if the file write above succeeded, because it shares the
            ' same Try block.
            SaveSetting(DecodeProductCode(glbProductCode), "Config", "Folder", glbStorageFolder)
        Catch ex As Exception
            MsgBox("Cannot create Setup file. Check permissions of nominated folder using the Configuration")
        End Try
        ' The form closes even when the save failed and the message was shown.
        Me.Close()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Try
            Dim strNewFile As String = ""
            ' Only .jpg files can be picked as pictures.
            ofd1.Filter = "Pictures (.jpg)|*.jpg"
            ofd1.Multiselect = False
            ofd1.Title = "Select Picture"
            ofd1.FileName = ""
            ofd1.InitialDirectory = glbStorageFolder & "\Pictures"

            If ofd1.ShowDialog() = DialogResult.OK Then
                Dim strParts() As String
                ' The last path segment is the bare file name used both in Pictures and in the
                ' grid.
                strParts = Split(ofd1.FileName, IO.Path.DirectorySeparatorChar)
                strNewFile = strParts(strParts.Length - 1)
                ' A name already present in Pictures is refused rather than overwritten, even when
                ' it comes from a different source folder.
                If System.IO.File.Exists(glbStorageFolder & "\Pictures\" & strNewFile) Then
                    MsgBox("File already exists in table")
                    Exit Sub
                End If
                ' The copy runs before the row is added, so a failed copy reaches the Catch and
                ' adds no row.
                System.IO.File.Copy(ofd1.FileName(), glbStorageFolder & "\Pictures\" & strNewFile)
                dgv1.Rows.Add(strNewFile)

            End If
        Catch ex As Exception
            MsgBox("Error detected with this file. It has not been added." & vbCrLf & "Error = " & ex.Message)
        End Try
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Try
            ' Only whole selected rows count; a selected cell on its own does not.
            If dgv1.SelectedRows.Count = 0 Then
                MsgBox("No files have been selected for deletion")
                Exit Sub
            End If

            ' For each row, the file named in column 0 is deleted from Pictures and then the row
            ' is removed. An exception stops the loop, but rows already handled stay deleted.
            For Each row As DataGridViewRow In dgv1.SelectedRows
                System.IO.File.Delete(glbStorageFolder & "\Pictures\" & row.Cells(0).Value)
                dgv1.Rows.Remove(row)
            Next


        Catch ex As Exception
            MsgBox("Error detected with this file. It has not been deleted." & vbCrLf & "Error = " & ex.Message)

        End Try


    End Sub

    ''' <summary>
    ''' CheckState already holds the state after the click. Unchecking one box checks the other, so
    ''' exactly one mode stays selected.
    ''' </summary>
    Private Sub chkUseNumbers_MouseClick(sender As Object, e As MouseEventArgs) Handles chkUseNumbers.MouseClick
        'maintain these as opposites
        If chkUseNumbers.CheckState = CheckState.Unchecked Then
            chkUseNumbers.Checked = False
            chkUseColorsOnly.Checked = True
        Else
            chkUseNumbers.Checked = True
            chkUseColorsOnly.Checked = False
        End If

    End Sub


    ''' <summary>
    ''' Mirror of the numbers handler: whichever box the user clicks decides the state of both.
    ''' </summary>
    Private Sub chkUseColorsOnly_MouseClick(sender As Object, e As MouseEventArgs) Handles chkUseColorsOnly.MouseClick
        'maintain these as opposites
        If chkUseColorsOnly.CheckState = CheckState.Unchecked Then
            chkUseNumbers.Checked = True
            chkUseColorsOnly.Checked = False
        Else
            chkUseNumbers.Checked = False
            chkUseColorsOnly.Checked = True
        End If

    End Sub


    Private Sub btnLookup_Click(sender As Object, e As EventArgs) Handles btnLookup.Click
        ' Any result other than Cancel is accepted. If the write test fails, the box is cleared,
        ' so OK then stops at the folder existence check.
        If FBD1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            txtStorageFolder.Text = FBD1.SelectedPath
            'test write permission
            Try
                Dim sw As New System.IO.StreamWriter(txtStorageFolder.Text & "\test.txt", False)
                sw.Close()
            Catch ex As Exception
                MsgBox("This folder does not have write permissions. Select another")
                txtStorageFolder.Text = ""

            End Try


        End If
    End Sub

    ''' <summary>
    ''' After ChangeColor returns, the Tag is read back as ARGB, so the button shows the same colour
    ''' that OK will save.
    ''' </summary>
    Private Sub btnUseColor_Click(sender As Object, e As EventArgs) Handles btnUseColor.Click
        'the color is stored as an argb format so it can be converted back later

        ChangeColor(btnUseColor, "B", btnUseColor)
        Dim colorTemp As Color = Color.FromArgb(btnUseColor.Tag)
        btnUseColor.BackColor = colorTemp

    End Sub

    Private Sub nudColorSquares_ValueChanged(sender As Object, e As EventArgs) Handles nudColorSquares.ValueChanged

    End Sub

    Private Sub txtStorageFolder_TextChanged(sender As Object, e As EventArgs) Handles txtStorageFolder.TextChanged

    End Sub

    Private Sub btnAddMovie_Click(sender As Object, e As EventArgs) Handles btnAddMovie.Click
        Try
            Dim strNewFile As String = ""
            ' The same five extensions that frmConfiguration_Load recognises as movies.
            ofd1.Filter = "(Movie Files)(*.wmv)|*.wmv|(*.avi)|*.avi|(*.mpe)|*.mpe|(*.mpeg)|*.mpeg|(*.mpg)|*.mpg"
            ofd1.Multiselect = False
            ofd1.Title = "Select Movie"
            ofd1.FileName = ""

            Dim strFolder As String
            strFolder = glbStorageFolder & "\Pictures"
            ' Pictures is created if missing so the dialog can open there and the copy below has a
            ' target.
            If System.IO.Directory.Exists(strFolder) = False Then
                System.IO.Directory.CreateDirectory(strFolder)
            End If
            ofd1.InitialDirectory = glbStorageFolder & "\Pictures"

            If ofd1.ShowDialog() = DialogResult.OK Then
                Dim strParts() As String
                strParts = Split(ofd1.FileName, IO.Path.DirectorySeparatorChar)
                strNewFile = strParts(strParts.Length - 1)
                ' Movies share Pictures with the pictures, so a picture with the same name also
                ' blocks the copy.
                If System.IO.File.Exists(glbStorageFolder & "\Pictures\" & strNewFile) Then
                    MsgBox("File already exists in table")
                    Exit Sub
                End If
                System.IO.File.Copy(ofd1.FileName(), glbStorageFolder & "\Pictures\" & strNewFile)
                dgv2.Rows.Add(strNewFile)

            End If
        Catch ex As Exception
            MsgBox("Error detected with this file. It has not been added." & vbCrLf & "Error = " & ex.Message)
        End Try
    End Sub

    Private Sub btnDeleteMovie_Click(sender As Object, e As EventArgs) Handles btnDeleteMovie.Click
        Try
            If dgv2.SelectedRows.Count = 0 Then
                MsgBox("No files have been selected for deletion")
                Exit Sub
            End If

            For Each row As DataGridViewRow In dgv2.SelectedRows
                ' Deletes from the shared Pictures folder by the name in column 0, then removes
                ' the row, as the picture delete does.
                System.IO.File.Delete(glbStorageFolder & "\Pictures\" & row.Cells(0).Value)
                dgv2.Rows.Remove(row)
            Next


        Catch ex As Exception
            MsgBox("Error detected with this file. It has not been deleted." & vbCrLf & "Error = " & ex.Message)

        End Try

    End Sub
End Class
