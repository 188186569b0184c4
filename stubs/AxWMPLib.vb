' Stand-in for the Windows Media Player ActiveX control, which can't be had here (no COM, no
' ActiveX under Mono). Only the members frmavi uses: it decodes and plays nothing, it shows the
' movie's file name, and play/stop raise PlayStateChange as the player would.
Namespace AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        Public Event PlayStateChange(ByVal sender As Object, ByVal e As _WMPOCXEvents_PlayStateChangeEvent)

        Public OcxState As System.Windows.Forms.AxHost.State
        Public uiMode As String = "full"
        Public windowlessVideo As Boolean
        Public fullScreen As Boolean
        Public ReadOnly Ctlcontrols As WMPControls
        Private strURL As String = ""
        Private blnPlaying As Boolean = False

        Public Sub New()
            Ctlcontrols = New WMPControls(Me)
        End Sub

        Public Property URL() As String
            Get
                Return strURL
            End Get
            Set(ByVal value As String)
                strURL = value
                ' The file name alone, after the last "\" or "/".
                Text = If(value Is Nothing, "", value.Substring(value.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1))
                Invalidate()
            End Set
        End Property

        Friend Sub SetPlaying(ByVal blnNewPlaying As Boolean)
            ' Stop reports Stopped only when something was playing.
            If Not blnNewPlaying AndAlso Not blnPlaying Then Exit Sub
            blnPlaying = blnNewPlaying
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(If(blnNewPlaying, WMPLib.WMPPlayState.wmppsPlaying, WMPLib.WMPPlayState.wmppsStopped)))
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            e.Graphics.Clear(Color.Black)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, Color.White)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class WMPControls
        Private ReadOnly objPlayer As AxWindowsMediaPlayer

        Public Sub New(ByVal objOwner As AxWindowsMediaPlayer)
            objPlayer = objOwner
        End Sub

        Public Sub play()
            objPlayer.SetPlaying(True)
        End Sub

        Public Sub [stop]()
            objPlayer.SetPlaying(False)
        End Sub
    End Class

    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer

        Public Sub New(ByVal intNewState As Integer)
            newState = intNewState
        End Sub
    End Class

End Namespace

Namespace WMPLib

    Public Enum WMPPlayState
        wmppsStopped = 1
        wmppsPlaying = 3
        wmppsBuffering = 6
        wmppsReady = 10
    End Enum

End Namespace
