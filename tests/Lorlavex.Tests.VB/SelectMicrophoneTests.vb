Public Class SelectMicrophoneTests

    ''' <summary>
    ''' Callers store and compare these numbers, so each enum keeps exactly the two fixed values that
    ''' its doc comments promise.
    ''' </summary>
    <Fact>
    Public Sub EnumsKeepTheirFixedValues()
        Assert.Equal(New String() {"PlayBack", "Recording"}, [Enum].GetNames(GetType(DeviceType)))
        Assert.Equal(0, CInt(DeviceType.PlayBack))
        Assert.Equal(1, CInt(DeviceType.Recording))
        Assert.Equal(New String() {"Cancel", "EnableSpeaker"}, [Enum].GetNames(GetType(PlaybackDeviceNotFoundDialogResult)))
        Assert.Equal(0, CInt(PlaybackDeviceNotFoundDialogResult.Cancel))
        Assert.Equal(1, CInt(PlaybackDeviceNotFoundDialogResult.EnableSpeaker))
    End Sub

End Class
