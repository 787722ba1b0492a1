Public Class VolumeControlClass
    Const Wave_mapper As Int16 = 0
    Dim IsMute As Boolean
    Private Declare Function waveOutSetVolume Lib "winmm.dll" (ByVal uDeviceID As Int32, ByVal dwVolume As Int32) As Int32
    Private Declare Function waveOutGetVolume Lib "winmm.dll" (ByVal uDeviceID As Int32, ByRef lpdwVolume As Int32) As Int32
    Private Declare Function waveOutGetNumDevs Lib "winmm.dll" () As Int32
    Public Function Fun_SetVolume(ByVal Lvolume As Int32, ByVal Rvolume As Int32) As Int32
        Try
            Dim str, Volume_value As String
            str = Hex(Lvolume)
            If str.Length = 1 Then
                str = "000" & str
            ElseIf str.Length = 2 Then
                str = "00" & str
            ElseIf str.Length = 3 Then
                str = "0" & str
            End If
            Volume_value = Val("&h" & str & str)
            Call waveOutSetVolume(Wave_mapper, Volume_value)
        Catch ex As Exception
            Fun_SaveTrackLog("PlayLast", ex.Message)
        End Try
    End Function

    Public Function Fun_GetVolume() As Int32
        Try
            Dim Volume_value As Int32
            Call waveOutGetVolume(Wave_mapper, Volume_value)
            Fun_GetVolume = CInt("&h" & Left(Right("0000000" & Hex(Volume_value), 8), 4))
        Catch ex As Exception
            Fun_SaveTrackLog("PlayLast", ex.Message)
        End Try
    End Function


    Public Function GetVolume() As Int32
        Try
            Dim VolumeValueF As Decimal = CDec(Math.Round(Me.Fun_GetVolume() / 65535, 2))
            Dim ReturnValue As String = FormatPercent(VolumeValueF)
            ReturnValue = ReturnValue.Replace(".00%", "")
            Return CInt(ReturnValue)
        Catch ex As Exception
            GetVolume = 50
            Fun_SaveTrackLog("GetVolume", ex.Message)
        End Try
    End Function

    Public Function SetVolume(ByVal VolumeValue As Decimal)
        Try
            Dim VolumeValueF As Decimal
            If VolumeValue = 100 Then
                VolumeValueF = 1
            ElseIf VolumeValue > 100 Then
                VolumeValueF = 1
            ElseIf VolumeValue < 0 Then
                VolumeValueF = 0

            ElseIf VolumeValue < 10 Then
                VolumeValueF = CDec("0.0" & VolumeValue)
            Else
                VolumeValueF = CDec("0." & VolumeValue)
            End If
            Dim vVolume As Integer = VolumeValueF * 65535
            Me.Fun_SetVolume(vVolume, vVolume)
        Catch ex As Exception
            Fun_SaveTrackLog("SetVolume", ex.Message)
        End Try
    End Function

    Public Function VolumeMute(ByVal FIsMute As Boolean)
        Try
            If FIsMute Then
                IsMute = True
                Me.SetVolume(0)
            Else
                IsMute = False
                Me.SetVolume(RConfig("Volume", "50"))
            End If
        Catch ex As Exception
            Fun_SaveTrackLog("VolumeMute", ex.Message)
        End Try
    End Function
    Public Function GetIsMute() As Boolean
        Try
            Return IsMute
        Catch ex As Exception
            Fun_SaveTrackLog("VolumeMute", ex.Message)
        End Try
    End Function
End Class
