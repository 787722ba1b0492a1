' Run with the stand-ins in stubs/ on LD_LIBRARY_PATH.
Public Class StandInTests

    ' GetText for one key under the locale in LANG, which the kernel32 stand-in reads.
    Private Shared Function TextUnder(ByVal Locale As String, ByVal TextID As String) As String
        ' LANG is restored in Finally, so later tests see the original locale even when GetText
        ' throws.
        Dim Saved As String = Environment.GetEnvironmentVariable("LANG")
        Try
            Environment.SetEnvironmentVariable("LANG", Locale)
            Return GetText(TextID)
        Finally
            Environment.SetEnvironmentVariable("LANG", Saved)
        End Try
    End Function

    <Fact>
    Public Sub TextsFollowTheSystemLocale()
        ' en_US gives an English text and zh_TW its own text. zh_CN, zh_HK and en_GB return the
        ' key as it stands, while ja_JP and an unknown key return Nothing.
        Assert.Equal("Connecting...", TextUnder("en_US.UTF-8", "正在连接..."))
        Assert.Equal("正在连接...", TextUnder("zh_CN.UTF-8", "正在连接..."))
        Assert.Equal("正在連接...", TextUnder("zh_TW.UTF-8", "正在连接..."))
        Assert.Null(TextUnder("ja_JP.UTF-8", "正在连接..."))
        Assert.Equal("正在连接...", TextUnder("zh_HK.UTF-8", "正在连接..."))
        Assert.Equal("正在连接...", TextUnder("en_GB.UTF-8", "正在连接..."))
        Assert.Equal("无法连接到媒体,请重试...", TextUnder("en_GB.UTF-8", "无法连接到媒体,请重试..."))
        Assert.Null(TextUnder("en_US.UTF-8", "没有这个键"))
    End Sub

    <Fact>
    Public Sub VolumeIsSetReadClampedMutedAndRestored()
        ' Each step sets a level and reads it straight back, so every assertion checks only the
        ' last SetVolume.
        Dim Volume As New VolumeControlClass
        Volume.SetVolume(57)
        Assert.Equal(57, Volume.GetVolume())
        Volume.SetVolume(5)
        Assert.Equal(5, Volume.GetVolume())
        ' Levels outside 0..100 are clamped: 150 reads back as 100, and -5 as 0.
        Volume.SetVolume(150)
        Assert.Equal(100, Volume.GetVolume())
        Volume.SetVolume(-5)
        Assert.Equal(0, Volume.GetVolume())

        Volume.SetVolume(80)
        Volume.VolumeMute(True)
        Assert.Equal(0, Volume.GetVolume())
        Assert.True(Volume.GetIsMute())
        Volume.VolumeMute(False)
        ' Unmuting reads back 50, not the 80 set before muting, so the level before muting is not
        ' what comes back.
        Assert.Equal(50, Volume.GetVolume())
        Assert.False(Volume.GetIsMute())
    End Sub

End Class
