' Builds an HTML page with a scrolling marquee of links, saves it as Config\<OSDName>.htm beside
' the executing assembly, and shows it in WebBrowser1. Only setting OSDBackText triggers
' GenerateOSDCode. OSDName, scrollAmount and OSDBackcolor are just stored, so they must be set
' before the text, or GenerateOSDCode called again, to take effect. OSDCodePath reports the path
' of the last page written. Failures are logged and never reach the caller.
Imports System.ComponentModel
Public Class OSD

    ''' <summary>
    ''' Written after a "#" in the body CSS, so it holds hex digits only; for example, "000000"
    ''' gives background-color: #000000.
    ''' </summary>
    Private SetOSDBackcolor As String
    Private SetOSDText As String
    ''' <summary>
    ''' Set only at the end of a generation that ran without error, and stays Nothing before that.
    ''' </summary>
    Private GetOSDCodePath As String
    ''' <summary>
    ''' Written unquoted as the marquee's scrollAmount attribute. An Integer field starts at 0
    ''' whatever the designer DefaultValue says.
    ''' </summary>
    Private SetscrollAmount As Integer
    Private SetOSDName As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <Browsable(True)> _
    <Category("SetOSDName"), DefaultValue("2"), Description("OSD名称")> _
    Public Property OSDName() As String
        Get
            Return SetOSDName
        End Get
        Set(ByVal value As String)
            SetOSDName = value
        End Set
    End Property

    <ComponentModel.Browsable(True)> _
    <CategoryAttribute("SetOSDBackcolor"), DefaultValue("2"), DescriptionAttribute("滚动速度")> _
    Public Property scrollAmount() As Integer
        Get
            Return SetscrollAmount
        End Get
        Set(ByVal value As Integer)
            SetscrollAmount = value
        End Set
    End Property

    <CategoryAttribute("SetOSDBackcolor"), DefaultValue(""), DescriptionAttribute("滚动字幕背景颜色")> _
     <ComponentModel.Browsable(True)> _
    Public Property OSDBackcolor() As String
        Get
            Return SetOSDBackcolor
        End Get
        Set(ByVal value As String)
            SetOSDBackcolor = value
        End Set
    End Property

    <CategoryAttribute("SetOSDText"), DefaultValue(""), DescriptionAttribute("滚动字幕文本")> _
    <ComponentModel.Browsable(True)> _
    Public Property OSDBackText() As String
        Get
            Return SetOSDText
        End Get
        Set(ByVal value As String)
            SetOSDText = value
            ' Regenerates immediately, so a name, color or speed set after this line is not
            ' reflected until the next generation.
            GenerateOSDCode()
        End Set
    End Property

    <CategoryAttribute("GetOSDCodePath"), DefaultValue(""), DescriptionAttribute("获取代码文件路径")> _
    <ComponentModel.Browsable(False)> _
    Public ReadOnly Property OSDCodePath() As String
        Get
            Return GetOSDCodePath
        End Get
    End Property

    '生成OSD代码
    Public Sub GenerateOSDCode()
        Try
            Dim StrCode As String
            Dim ProgramPath As String
            Dim i As Integer
            Dim Entries(), Parts() As String

            ' In VB, Nothing = "" is True, so a name that was never set also skips generation, and
            ' no file is written.
            If SetOSDName = "" Then
                Return
            End If

            ' StrCode starts as Nothing, which string concatenation treats as empty, so the first
            ' += yields just the tag.
            StrCode += "<html>" & vbCrLf
            StrCode += "<head>" & vbCrLf
            StrCode += "<meta http-equiv='Content-Type' content='text/html; charset=utf-8'/>" & vbCrLf
            StrCode += "<style type='text/css'>" & vbCrLf
            StrCode += "body {" & vbCrLf
            StrCode += "background-color: #" & SetOSDBackcolor & ";" & vbCrLf
            StrCode += "margin-left: 2px;" & vbCrLf
            StrCode += "margin-top: 2px;" & vbCrLf
            StrCode += "margin-right: 2px;" & vbCrLf
            StrCode += "margin-bottom: 2px;" & vbCrLf
            StrCode += "}" & vbCrLf
            StrCode += ".t {" & vbCrLf
            StrCode += "color: #FFF;" & vbCrLf
            StrCode += "text-decoration: none;" & vbCrLf
            StrCode += "font-size: 13px;" & vbCrLf
            StrCode += "}" & vbCrLf
            StrCode += "a:active {color: #FFF;text-decoration: none;}" & vbCrLf
            StrCode += "a:link {color: #FFF;text-decoration: none;}" & vbCrLf
            StrCode += "a:visited {color: #FFF;text-decoration: none;}" & vbCrLf
            StrCode += "a:hover {color: #FFF;text-decoration: none;}" & vbCrLf
            StrCode += "</style>" & vbCrLf
            StrCode += "</head>" & vbCrLf
            StrCode += "<body>" & vbCrLf
            ' The marquee pauses while the pointer is over it and resumes when it leaves.
            StrCode += "<marquee class='t' scrollAmount=" & SetscrollAmount & " onMouseOver='this.stop()' onMouseOut='this.start()'>"
            ' Entries are separated by "|" and each is "url\caption". For example
            ' "a.htm\News|b.htm\Weather" gives two links. Empty entries from doubled or trailing
            ' bars are skipped, and an entry without "\" is a caption with an empty url.
            Entries = Split(SetOSDText, "|")
            For i = 0 To Entries.Length - 1
                If Entries(i) <> "" Then
                    If InStr(Entries(i), "\") = 0 Then Entries(i) = "\" & Entries(i)
                    Parts = Split(Entries(i), "\")
                    ' Only the first two pieces are used, so "a.htm\News\x" links to a.htm with
                    ' caption News, and x is dropped.
                    StrCode += "<a href='" & Parts(0) & "' target='_blank'>" & Parts(1) & "</a>&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;"
                End If
            Next
            StrCode += "</marquee>" & vbCrLf
            StrCode += "</body>" & vbCrLf
            StrCode += "</html>" & vbCrLf

            ' The result is joined directly to "Config\", so it is used as a directory prefix
            ' ending in a separator.
            ProgramPath = MainModule.ParsePath(Reflection.Assembly.GetExecutingAssembly.Location)
            If System.IO.File.Exists(ProgramPath & "Config\" & SetOSDName & ".htm") Then
                System.IO.File.Delete(ProgramPath & "Config\" & SetOSDName & ".htm")
            End If

            ' The folder is created if missing before writing, so WriteAllText does not fail on a
            ' first run.
            If Not System.IO.Directory.Exists(ProgramPath & "Config") Then
                System.IO.Directory.CreateDirectory(ProgramPath & "Config")
            End If

            System.IO.File.WriteAllText(ProgramPath & "Config\" & SetOSDName & ".htm", StrCode)
            ' Navigation happens only if the file exists after the write.
            If System.IO.File.Exists(ProgramPath & "Config\" & SetOSDName & ".htm") Then WebBrowser1.Navigate(ProgramPath & "Config\" & SetOSDName & ".htm")
            ' This is reached only if every step above succeeded; if any step throws, the previous
            ' path is kept.
            GetOSDCodePath = ProgramPath & "Config\" & SetOSDName & ".htm"

        Catch ex As Exception
            ' Only the method name and message are logged. The exception is swallowed, so callers
            ' cannot tell the page was not produced.
            MainModule.Fun_SaveTrackLog("GenerateOSDCode", ex.Message)
        End Try
    End Sub

End Class
