Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Points the program at a new temporary work folder through the registry, as a chosen work folder
''' would be, and puts back what it changed.
''' </summary>
Public MustInherit Class GameTest
    Implements IDisposable

    Protected ReadOnly WorkFolder As String = Path.Combine(Path.GetTempPath(), "sg1-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly strRegistryName As String = DecodeProductCode(glbProductCode)
    Private ReadOnly strOldFolder As String = GetSetting(strRegistryName, "Config", "Folder", "*")

    Protected Sub New()
        ' Data and Pictures, as Configuration's OK leaves a chosen folder.
        Directory.CreateDirectory(Path.Combine(WorkFolder, "Data"))
        Directory.CreateDirectory(Path.Combine(WorkFolder, "Pictures"))
        SaveSetting(strRegistryName, "Config", "Folder", WorkFolder)
        blnLogResults = False
    End Sub

    Protected Function WorkFile(ParamArray parts() As String) As String
        Return Path.Combine({WorkFolder}.Concat(parts).ToArray())
    End Function

    ''' <summary>Writes the setup file that Start saves.</summary>
    Protected Sub WriteSetup(strSetup As String)
        File.WriteAllText(WorkFile("Data", "SAG1_Setup.txt"), strSetup)
    End Sub

    ''' <summary>Saves a .jpg picture of the given width.</summary>
    Protected Shared Sub MakePicture(strPath As String, intWidth As Integer)
        Using bmp As New Bitmap(intWidth, 10)
            bmp.Save(strPath, Imaging.ImageFormat.Jpeg)
        End Using
    End Sub

    ''' <summary>Opens the main form as the program's start does.</summary>
    Protected Shared Function StartGame() As Form1
        Dim game As New Form1
        game.Show()
        Return game
    End Function

    Protected Shared Function VisibleTiles(game As Form1) As List(Of Button)
        Return game.gbButtons.Controls.OfType(Of Button)().Where(Function(b) b.Name.StartsWith("btnGame") AndAlso b.Visible).ToList()
    End Function

    ''' <summary>Clicks the tiles of a started round to the win: 1, 2, 3 ... or every coloured tile.</summary>
    Protected Shared Sub PlayToTheWin(game As Form1)
        If game.chkUseColors.Checked Then
            VisibleTiles(game).ForEach(Sub(b) b.PerformClick())
        Else
            For n = CInt(Val(game.txtlastnumber.Text)) + 1 To CInt(game.nudSquares.Value ^ 2)
                Dim strNumber = n.ToString()
                VisibleTiles(game).Single(Function(b) b.Text = strNumber).PerformClick()
            Next
        End If
    End Sub

    ''' <summary>Lets the program run until the condition holds, for at most five seconds.</summary>
    Protected Shared Sub WaitUntil(condition As Func(Of Boolean))
        Dim tmeEnd As Date = Now.AddSeconds(5)
        While Not condition() AndAlso Now < tmeEnd
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.True(condition())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        If strOldFolder = "*" Then
            DeleteSetting(strRegistryName, "Config", "Folder")
        Else
            SaveSetting(strRegistryName, "Config", "Folder", strOldFolder)
        End If
        ' rm, since the framework can't delete the names with backslashes that a first start makes.
        Process.Start("rm", "-rf " & WorkFolder).WaitForExit()
    End Sub
End Class

''' <summary>
''' Answers the program's modal boxes (MsgBox, InputBox, dialogs, forms shown with ShowDialog) while
''' a test runs: each box that opens goes to the next answer given, or else is closed with OK. The
''' text each box showed is kept in Seen; a failure inside an answer is thrown again at Dispose.
''' </summary>
Friend Class ModalAnswers
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly answers As Queue(Of Action(Of Form))
    Private ReadOnly sighted As New HashSet(Of Form)
    Private ReadOnly answered As New HashSet(Of Form)
    Private ReadOnly failures As New List(Of Exception)
    Private WithEvents tmrAnswer As New Timer With {.Interval = 50}

    Public Sub New(ParamArray answerEach() As Action(Of Form))
        answers = New Queue(Of Action(Of Form))(answerEach)
        tmrAnswer.Start()
    End Sub

    Private Sub tmrAnswer_Tick(sender As Object, e As EventArgs) Handles tmrAnswer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Answered when seen a second time, so never inside the DoEvents of a box's own Load.
            If box.Modal AndAlso box.Visible AndAlso Not sighted.Add(box) AndAlso answered.Add(box) Then
                Dim fldMessage = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                Seen.Add(If(fldMessage Is Nothing, box.Text, fldMessage.GetValue(box)))
                Dim answer As Action(Of Form) = If(answers.Count > 0, answers.Dequeue(), Sub(f) Click(f, "OK"))
                ' Posted, so that this timer is free to answer a box that the answer itself opens.
                box.BeginInvoke(New MethodInvoker(
                    Sub()
                        Try
                            answer(box)
                        Catch ex As Exception
                            failures.Add(ex)
                            box.Close()
                        End Try
                        ' A dialog's form is shown again on its next use, and answered anew.
                        sighted.Remove(box)
                        answered.Remove(box)
                    End Sub))
            End If
        Next
    End Sub

    Public Shared Sub Click(box As Control, strText As String)
        AllControls(box).OfType(Of Button)().First(Function(b) b.Text = strText).PerformClick()
    End Sub

    ''' <summary>Types into an InputBox and presses OK.</summary>
    Public Shared Sub Answer(box As Form, strText As String)
        AllControls(box).OfType(Of TextBox)().First().Text = strText
        Click(box, "OK")
    End Sub

    ''' <summary>Types a file's path into a file dialog and presses Open.</summary>
    Public Shared Sub ChooseFile(box As Form, strPath As String)
        AllControls(box).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = strPath
        Click(box, "Open")
    End Sub

    ''' <summary>Clicks the red swatch of a colour dialog and presses OK.</summary>
    Public Shared Sub ChooseRed(box As Form)
        Dim swatch = AllControls(box).First(Function(c) c.GetType().Name = "SmallColorControl" AndAlso
            CType(c.GetType().GetField("internalcolor", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(c), Color).ToArgb() = Color.Red.ToArgb())
        Raise(swatch, "OnClick", EventArgs.Empty)
        Click(box, "OK")
    End Sub

    ''' <summary>Raises an input event on a control, as the user's mouse or key would.</summary>
    Public Shared Sub Raise(ctl As Control, strOnEvent As String, args As EventArgs)
        GetType(Control).GetMethod(strOnEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, {args})
    End Sub

    Private Shared Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrAnswer.Dispose()
        If failures.Count > 0 Then Throw New AggregateException(failures)
    End Sub
End Class
