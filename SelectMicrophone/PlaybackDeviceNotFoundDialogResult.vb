''' <summary>
''' Holds the user's choice when no playback device is found, with explicitly fixed values zero and
''' one.
''' </summary>
Public Enum PlaybackDeviceNotFoundDialogResult
    ''' <summary>
    '''   Cancel the call.
    ''' </summary>
    Cancel = 0
    ''' <summary>
    ''' Enable speaker and continue the call.
    ''' </summary>
    EnableSpeaker = 1
End Enum
