''' <summary>
''' The main window: the ticker, the mute button and the volume bar with its label.
''' </summary>
Public Class MainForm

    ''' <summary>
    ''' The one volume object every handler uses, and ShowVolume reads the level back from it.
    ''' </summary>
    Private Volume As New VolumeControlClass

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.ToolTip1.SetToolTip(Me.MuteButton, GetText("静音"))
            Me.ToolTip1.SetToolTip(Me.VolumeTrackBar, GetText("音量"))
            Me.OSD1.OSDBackText = RConfig("OSDText", "")
            ' Starts the bar at the level GetVolume reports, so the bar and the label agree before
            ' any scroll.
            Me.VolumeTrackBar.Value = Volume.GetVolume()
            ShowVolume()
        Catch ex As Exception
            ' The error is logged under the handler's name and swallowed, so the window still
            ' opens.
            MainModule.Fun_SaveTrackLog("MainForm_Load", ex.Message)
        End Try
    End Sub

    '静音按钮
    Private Sub MuteButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MuteButton.Click
        Try
            ' Toggles mute from the current state. Once muted, GetVolume reports 0, so the label
            ' shows 0.
            Volume.VolumeMute(Not Volume.GetIsMute())
            ShowVolume()
        Catch ex As Exception
            MainModule.Fun_SaveTrackLog("MuteButton_Click", ex.Message)
        End Try
    End Sub

    '音量条
    Private Sub VolumeTrackBar_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles VolumeTrackBar.Scroll
        Try
            Volume.SetVolume(Me.VolumeTrackBar.Value)
            ' The label reads the level back instead of using the bar value, so it shows the
            ' clamped level (SetVolume(150) reads back 100).
            ShowVolume()
        Catch ex As Exception
            MainModule.Fun_SaveTrackLog("VolumeTrackBar_Scroll", ex.Message)
        End Try
    End Sub

    Private Sub ShowVolume()
        Me.VolumeLabel.Text = GetText("音量:") & Volume.GetVolume()
    End Sub

End Class
