''' <summary>
''' Separates playback devices from recording (microphone) devices, with explicitly fixed values
''' zero and one.
''' </summary>
Public Enum DeviceType
    ''' <summary>
    '''   Playback device.
    ''' </summary>
    PlayBack = 0
    ''' <summary>
    '''   Capture (i.e., microphone) device.
    ''' </summary>
    Recording = 1
End Enum
