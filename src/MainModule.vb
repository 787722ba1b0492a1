''' <summary>
''' Starts the program and holds the helpers that the controls and modules share.
''' </summary>
Module MainModule

    '获取系统默认LCID
    Public Declare Function GetSystemDefaultLCID Lib "kernel32" () As Int32

    '程序入口
    Sub Main()
        ' Runs the message loop until MainForm closes, and then Main returns.
        Application.Run(New MainForm)
    End Sub

    '记录错误日志，写入程序目录下的TrackLog.txt；它在Catch中调用，所以自身不抛出异常
    Public Sub Fun_SaveTrackLog(ByVal FunName As String, ByVal Msg As String)
        Try
            ' The log file sits in the folder of the executing assembly. Each call appends one
            ' line: a timestamp, the function name and the message, joined by spaces.
            System.IO.File.AppendAllText(ParsePath(Reflection.Assembly.GetExecutingAssembly.Location) & "TrackLog.txt", _
                Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & FunName & " " & Msg & vbCrLf)
        Catch
        End Try
    End Sub

    '取文件路径中的目录部分，包括最后的分隔符
    Public Function ParsePath(ByVal FilePath As String) As String
        ' For "D:\app\x.exe" the last separator is at index 6, so the result is "D:\app\". With no
        ' separator the index is -1, +1 gives 0, and the result is empty.
        Return FilePath.Substring(0, FilePath.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
    End Function

    '读取配置文件appSettings中的值，没有该项时返回默认值
    Public Function RConfig(ByVal Key As String, ByVal DefaultValue As String) As String
        Dim Value As String = System.Configuration.ConfigurationManager.AppSettings(Key)
        ' Only a missing key gets the default. A key that is present returns its own value, even
        ' if that value is empty.
        If Value Is Nothing Then Return DefaultValue
        Return Value
    End Function

End Module
