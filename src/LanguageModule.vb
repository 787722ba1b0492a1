''' <summary>
''' Looks up the text for the player's interface messages in a language chosen from the Windows
''' system default locale. GetText takes a Chinese source string as a key. On every call it reads
''' the system locale ID, turns it into hex text and uses that to pick a translation table. US
''' English gets English text, the Taiwan locale gets partly Traditional Chinese text, and the
''' mainland and fallback tables return the key text unchanged. Nothing is cached, so a change of
''' system locale takes effect on the next call.
''' </summary>
Module LanguageModule
    ''' <summary>
    ''' TextID must equal a Case label exactly, including its full-width or ASCII punctuation. A key
    ''' that no inner Case lists leaves the return value unassigned, so the function returns Nothing
    ''' rather than echoing the key. An exception inside the lookup gives an empty string instead,
    ''' so callers can receive either Nothing or "" when no text is found.
    ''' </summary>
    Public Function GetText(ByVal TextID As String) As String
        ' Holds the locale ID as hex text; it is set once per call and is used only to choose the
        ' table.
        Dim LocalLanguage As String ' 语种
        Try
            ' Hex writes the LCID in upper case without leading zeros, so US English 1033 becomes
            ' "409", Simplified Chinese 2052 becomes "804" and Taiwan 1028 becomes "404", the
            ' values the Case labels below test.
            LocalLanguage = Hex(GetSystemDefaultLCID()) ' 获取系统LOCADID
            ' The Case values are compared with the string as text, so "409" matches Case 409
            ' even though the digits are hex, and a string such as "C04" matches none and takes
            ' Case Else.
            Select Case LocalLanguage ' 根据国别不同设定文字
                Case 409 ' 美加
                    ' The first label equal to TextID wins; there is no partial matching, so a key
                    ' with an extra space or a different ellipsis returns Nothing.
                    Select Case TextID
                        Case "正在连接..."
                            GetText = ("Connecting...")
                        Case "已连接到媒体，正在获取数据..."
                            GetText = ("Successfully connected to partner.")
                        ' Only this table accepts "正在播放:" as a key, and both keys give "Now
                        ' Playing " with a trailing space; in every other table "正在播放:" matches
                        ' nothing and returns Nothing.
                        Case "正在播放:", "正在播放..."
                            GetText = ("Now Playing ")
                        Case "播放暂停..."
                            GetText = ("Paused...")
                        ' The three failure keys 播放失败, 播放失败,请重试... and 无法连接到媒体,请重试... all give the
                        ' same English sentence, so English users cannot tell these cases apart
                        ' from the text alone.
                        Case "播放失败"
                            GetText = ("Oops...an error occurred. Please try again in a few seconds.")
                        Case "播放失败,请重试..."
                            GetText = ("Oops...an error occurred. Please try again in a few seconds.")
                        Case "正在加载列表..."
                            GetText = ("Metadata loading...")
                        Case "列表加载失败[单击重试]"
                            GetText = ("Metadata is not loading [Please try again]")
                        Case "无法连接到媒体,请重试..."
                            GetText = ("Oops...an error occurred. Please try again in a few seconds.")
                        Case "音量:"
                            GetText = ("Volume ")
                        Case "上一频道"
                            GetText = ("Back")
                        Case "播放"
                            GetText = ("Play")
                        Case "暂停"
                            GetText = ("Pause")
                        Case "下一频道"
                            GetText = ("Forward")
                        Case "全屏"
                            GetText = ("Full screen")
                        Case "静音"
                            GetText = ("Mute")
                        Case "音量"
                            GetText = ("Volume")
                        Case "播放器启动失败，请重新安装播放器"
                            GetText = ("startup failure， please repair install.")
                        Case "正在初始化播放器..."
                            GetText = ("Initialization...")
                        ' The [m] marker appears unchanged in this output and in the output of the
                        ' other tables, so it reads the same whatever the locale.
                        Case "倒记时[m]秒"
                            GetText = ("Automatically Close After [m] Seconds")
                        Case "[关闭]"
                            GetText = ("[Close]")
                        Case "提示"
                            GetText = ("Tips")
                        Case "访问bobo88.tv网站即可无广告观看节目"
                            GetText = ("Click melvera.tv EPG Watch TV, No Adsense, No Wait")
                    End Select
                ' The Japanese locale (LCID 1041, hex "411") lands in this branch, which has no
                ' statements, so every key returns Nothing and Case Else is not reached.
                Case 411 ' 日本
                Case 804 ' 中国大陆
                    ' Each entry here returns its own key unchanged, so this table acts only as a
                    ' filter: a listed key comes back as is and any other key yields Nothing.
                    Select Case TextID
                        Case "正在连接..."
                            GetText = ("正在连接...")
                        Case "已连接到媒体，正在获取数据..."
                            GetText = ("已连接到媒体，正在获取数据...")
                        Case "正在播放..."
                            GetText = ("正在播放...")
                        Case "播放失败"
                            GetText = ("播放失败")
                        Case "播放失败,请重试..."
                            GetText = ("播放失败,请重试...")
                        Case "无法连接到媒体,请重试..."
                            GetText = ("无法连接到媒体,请重试...")
                        Case "正在加载列表..."
                            GetText = ("正在加载列表...")
                        Case "列表加载失败[单击重试]"
                            GetText = ("列表加载失败[单击重试]")
                        Case "音量:"
                            GetText = ("音量:")
                        Case "播放暂停..."
                            GetText = ("播放暂停...")
                        Case "上一频道"
                            GetText = ("上一频道")
                        Case "播放"
                            GetText = ("播放")
                        Case "暂停"
                            GetText = ("暂停")
                        Case "下一频道"
                            GetText = ("下一频道")
                        Case "全屏"
                            GetText = ("全屏")
                        Case "静音"
                            GetText = ("静音")
                        Case "音量"
                            GetText = ("音量")
                        Case "播放器启动失败，请重新安装播放器"
                            GetText = ("播放器启动失败，请重新安装播放器")
                        Case "正在初始化播放器..."
                            GetText = ("正在初始化播放器...")
                        Case "倒记时[m]秒"
                            GetText = ("倒记时[m]秒")
                        Case "[关闭]"
                            GetText = ("[关闭]")
                        Case "提示"
                            GetText = ("提示")
                        Case "访问bobo88.tv网站即可无广告观看节目"
                            GetText = ("访问bobo88.tv网站即可无广告观看节目")
                    End Select
                Case 404 ' 中国台湾
                    ' Only some entries are converted to Traditional characters, e.g. 播放失败 becomes
                    ' 播放失敗 and 正在加载列表... becomes 正在加載列表...; the others, such as the retry and
                    ' button texts, return the Simplified key as is.
                    Select Case TextID
                        Case "正在连接..."
                            GetText = ("正在連接...")
                        Case "已连接到媒体，正在获取数据..."
                            GetText = ("已連接到媒體，正在獲取數據...")
                        Case "正在播放..."
                            GetText = ("正在播放...")
                        Case "播放失败"
                            GetText = ("播放失敗")
                        Case "播放失败,请重试..."
                            GetText = ("播放失败,请重试...")
                        Case "正在加载列表..."
                            GetText = ("正在加載列表...")
                        Case "列表加载失败[单击重试]"
                            GetText = ("列表加載失敗[單擊重試]")
                        Case "无法连接到媒体,请重试..."
                            GetText = ("无法连接到媒体,请重试...")
                        Case "音量:"
                            GetText = ("音量:")
                        Case "播放暂停..."
                            GetText = ("播放暂停...")
                        Case "上一频道"
                            GetText = ("上一频道")
                        Case "播放"
                            GetText = ("播放")
                        Case "暂停"
                            GetText = ("暂停")
                        Case "下一频道"
                            GetText = ("下一频道")
                        Case "全屏"
                            GetText = ("全屏")
                        Case "静音"
                            GetText = ("静音")
                        Case "音量"
                            GetText = ("音量")
                        Case "播放器启动失败，请重新安装播放器"
                            GetText = ("播放器启动失败，请重新安装播放器")
                        Case "正在初始化播放器..."
                            GetText = ("正在初始化播放器...")
                        Case "倒记时[m]秒"
                            GetText = ("倒记时[m]秒")
                        Case "[关闭]"
                            GetText = ("[关闭]")
                        Case "提示"
                            GetText = ("提示")
                        Case "访问bobo88.tv网站即可无广告观看节目"
                            GetText = ("访问bobo88.tv网站即可无广告观看节目")
                    End Select
                ' Every locale not matched above gets the Simplified Chinese texts.
                Case Else
                    ' For example, a UK English system (LCID 2057, hex "809") reaches this table.
                    ' The table has the same key-to-itself entries as the mainland branch, so it
                    ' behaves exactly like locale 804 for every key.
                    Select Case TextID
                        Case "正在连接..."
                            GetText = ("正在连接...")
                        Case "已连接到媒体，正在获取数据..."
                            GetText = ("已连接到媒体，正在获取数据...")
                        Case "正在播放..."
                            GetText = ("正在播放...")
                        Case "播放失败"
                            GetText = ("播放失败")
                        Case "播放失败,请重试..."
                            GetText = ("播放失败,请重试...")
                        Case "无法连接到媒体,请重试..."
                            GetText = ("无法连接到媒体,请重试...")
                        Case "正在加载列表..."
                            GetText = ("正在加载列表...")
                        Case "列表加载失败[单击重试]"
                            GetText = ("列表加载失败[单击重试]")
                        Case "音量:"
                            GetText = ("音量:")
                        Case "播放暂停..."
                            GetText = ("播放暂停...")
                        Case "上一频道"
                            GetText = ("上一频道")
                        Case "播放"
                            GetText = ("播放")
                        Case "暂停"
                            GetText = ("暂停")
                        Case "下一频道"
                            GetText = ("下一频道")
                        Case "全屏"
                            GetText = ("全屏")
                        Case "静音"
                            GetText = ("静音")
                        Case "音量"
                            GetText = ("音量")
                        Case "播放器启动失败，请重新安装播放器"
                            GetText = ("播放器启动失败，请重新安装播放器")
                        Case "正在初始化播放器..."
                            GetText = ("正在初始化播放器...")
                        Case "倒记时[m]秒"
                            GetText = ("倒记时[m]秒")
                        Case "[关闭]"
                            GetText = ("[关闭]")
                        Case "提示"
                            GetText = ("提示")
                        Case "访问bobo88.tv网站即可无广告观看节目"
                            GetText = ("访问bobo88.tv网站即可无广告观看节目")
                    End Select
            End Select
        Catch ex As Exception
            ' Any exception thrown inside the Try, whether from reading the locale or from the
            ' Case comparisons, ends here, so the caller gets an empty string instead of an error.
            GetText = ""
        End Try
    End Function
End Module
