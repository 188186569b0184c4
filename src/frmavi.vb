Public Class frmavi

    Private PassAVIFileName As String
    Private Passduration As Integer
    Private PassScreenID As Integer
    Private blnOneTime As Boolean = False
    Private blnmaxmovie As Boolean = False

    Public Sub New(ByVal _PassAVIFileName As String)
        MyBase.New()
        Try
            'This call is required by the Windows Form Designer.
            InitializeComponent()

        Catch ex As Exception
            MsgBox("frmAVI Initialisation error = " & ex.Message)

        End Try
        PassAVIFileName = _PassAVIFileName
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        Try

            If blnmaxmovie Then
                Me.WindowState = FormWindowState.Maximized
            End If
            ' "none" hides the player's own buttons and seek bar, leaving only the video.
            AxWindowsMediaPlayer1.uiMode = "none"
            AxWindowsMediaPlayer1.windowlessVideo = False
            AxWindowsMediaPlayer1.URL = PassAVIFileName
            AxWindowsMediaPlayer1.Height = Me.Height
            AxWindowsMediaPlayer1.Width = Me.Width
            ' Stay hidden while the file loads; the Playing state shows the window.
            Me.Visible = False
            AxWindowsMediaPlayer1.Ctlcontrols.play()

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Reached from Escape, the Stopped state and Closing, and Me.Close raises Closing again, so
    ''' this can run again after the player is cleared; the empty Catch absorbs that failure.
    ''' From Closing the form is already closing, so it is neither closed nor disposed here.
    ''' </summary>
    Private Sub Get_Out(Optional ByVal blnClosing As Boolean = False)
        Try
            AxWindowsMediaPlayer1.URL = Nothing
            AxWindowsMediaPlayer1.Ctlcontrols.stop()
            AxWindowsMediaPlayer1.Dispose()
            AxWindowsMediaPlayer1 = Nothing
            PassAVIFileName = Nothing
            Passduration = Nothing
            PassScreenID = Nothing
            blnOneTime = Nothing
            If blnClosing Then Exit Sub
            Me.Close()
            Me.Dispose()
            GC.Collect()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AxWindowsMediaPlayer1_PlayStateChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles AxWindowsMediaPlayer1.PlayStateChange

        ' main loop for avi playing
        Try
            Select Case e.newState
                Case WMPLib.WMPPlayState.wmppsStopped
                    ' Posted, so the player and form are not disposed inside the player's own event.
                    Me.BeginInvoke(New MethodInvoker(Sub() Get_Out()))
                    Exit Sub
                ' Ready and Buffering are ignored so the window is not shown before frames play.
                Case WMPLib.WMPPlayState.wmppsReady
                Case WMPLib.WMPPlayState.wmppsBuffering
                Case WMPLib.WMPPlayState.wmppsPlaying

                    Try
                        If blnmaxmovie Then
                            AxWindowsMediaPlayer1.fullScreen = True
                        Else
                            AxWindowsMediaPlayer1.fullScreen = False
                        End If

                        ' The designer creates the player hidden, so both it and the form become
                        ' visible only once playback has actually started.
                        AxWindowsMediaPlayer1.Visible = True
                        Me.Visible = True

                    Catch
                    End Try
            End Select

        Catch ex As Exception
            Get_Out()
        End Try
    End Sub

    Private Sub frmavi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = False
        Me.WindowState = FormWindowState.Maximized
    End Sub
    Private Sub frmavi_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Get_Out(True)
    End Sub


    Private Sub frmavi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Get_Out()
        End If
    End Sub


    Private Sub AxWindowsMediaPlayer1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxWindowsMediaPlayer1.Enter
    End Sub
End Class
