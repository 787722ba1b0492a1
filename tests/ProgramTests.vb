Imports System.IO
Imports System.Reflection

' The tests share the log, the Config folder and the stand-ins' state, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ProgramTests

    ' Raises one of a control's protected On... events, as a user's pointer would.
    Private Shared Sub Raise(ByVal target As Control, ByVal OnEvent As String, ByVal e As EventArgs)
        ' The On... methods are protected on Control, so they are found through NonPublic and
        ' Instance binding. Invoke passes e as their only argument, which fires the matching event
        ' handlers.
        GetType(Control).GetMethod(OnEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {e})
    End Sub

    ''' <summary>
    ''' Show runs MainForm_Load, which sets OSDBackText from OSDText. The page must then hold a
    ''' Start link, so the test config needs an OSDText entry of the form "start.htm\Start".
    ''' </summary>
    <Fact>
    Public Sub MainFormLoadWritesTheTickerShowsTheVolumeAndMutes()
        Using Form As New MainForm
            Form.Show()
            Assert.EndsWith("Config\OSD.htm", Form.OSD1.OSDCodePath)
            Assert.Contains("<a href='start.htm' target='_blank'>Start</a>", File.ReadAllText(Form.OSD1.OSDCodePath))
            Assert.Equal(GetText("音量:") & Form.VolumeTrackBar.Value, Form.VolumeLabel.Text)

            ' Clicks MuteButton's inner PictureBox1, which reaches MuteButton_Click the way the
            ' last test shows a PushButtonControl passing its picture box's click on as Click.
            Raise(Form.MuteButton.PictureBox1, "OnClick", EventArgs.Empty)
            Assert.Equal(GetText("音量:") & "0", Form.VolumeLabel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TickerPageHasOneLinkPerEntryAndNeedsAName()
        Using Ticker As New OSD
            Ticker.OSDBackText = "x.htm\Lost"
            ' Without OSDName, setting the text writes no page and OSDCodePath stays Nothing.
            Assert.Null(Ticker.OSDCodePath)

            Ticker.OSDName = "TickerTest"
            Ticker.OSDBackcolor = "112233"
            Ticker.scrollAmount = 5
            ' Entries are split on "|", and each has the form "url\caption". The empty entry
            ' between "||" and the one after the trailing "|" add no link. Each of the two links
            ' is followed by the same gap, and the last gap ends just before </marquee>.
            Ticker.OSDBackText = "a.htm\News||b.htm\Weather|"
            Dim Page As String = File.ReadAllText(Ticker.OSDCodePath)
            ' The colour is given without "#", and the page adds it.
            Assert.Contains("background-color: #112233;", Page)
            Assert.Contains("scrollAmount=5 ", Page)
            Dim Gap As String = "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;"
            Assert.Contains("<a href='a.htm' target='_blank'>News</a>" & Gap & "<a href='b.htm' target='_blank'>Weather</a>" & Gap & "</marquee>", Page)

            ' An entry without "\" gives an empty href and uses the whole text as its caption.
            Ticker.OSDBackText = "Caption only"
            Assert.Contains("<a href='' target='_blank'>Caption only</a>", File.ReadAllText(Ticker.OSDCodePath))
        End Using
    End Sub

    <Fact>
    Public Sub TickerWriteFailureIsLoggedNotThrown()
        ' Builds the log path the same way Fun_SaveTrackLog does. The file is deleted first so
        ' that only this test's entry is found.
        Dim LogPath As String = MainModule.ParsePath(GetType(OSD).Assembly.Location) & "TrackLog.txt"
        File.Delete(LogPath)
        Using Ticker As New OSD
            ' The folder does not exist, so writing the page fails. The failure is logged under
            ' GenerateOSDCode instead of being thrown, so the Using block ends normally.
            Ticker.OSDName = "NoSuchFolder\TickerTest"
            Ticker.OSDBackText = "a.htm\News"
        End Using
        Assert.Contains("GenerateOSDCode", File.ReadAllText(LogPath))
    End Sub

    <Fact>
    Public Sub PictureButtonFollowsThePointerAndRaisesItsClick()
        Using Button As New PushButtonControl
            ' PColor1 is the idle colour, PColor2 the pointer-over colour and PColor3 the pressed
            ' colour, as the assertions below check.
            Button.PColor1 = Color.Red
            Button.PColor2 = Color.Green
            Button.PColor3 = Color.Blue
            Dim Clicks As Integer
            AddHandler Button.Click, Sub() Clicks += 1
            Dim Press As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)

            Assert.NotNull(Button.PictureBox1.Image)
            Raise(Button.PictureBox1, "OnMouseEnter", EventArgs.Empty)
            Assert.Equal(Color.Green, Button.PictureBox1.BackColor)
            Raise(Button.PictureBox1, "OnMouseDown", Press)
            Assert.Equal(Color.Blue, Button.PictureBox1.BackColor)
            ' Releasing the button with the pointer still inside goes back to the pointer-over
            ' colour, not the idle one.
            Raise(Button.PictureBox1, "OnMouseUp", Press)
            Assert.Equal(Color.Green, Button.PictureBox1.BackColor)
            Raise(Button.PictureBox1, "OnClick", EventArgs.Empty)
            Assert.Equal(1, Clicks)
            Raise(Button.PictureBox1, "OnMouseLeave", EventArgs.Empty)
            Assert.Equal(Color.Red, Button.PictureBox1.BackColor)
        End Using
    End Sub

End Class
