' Stand-in for the event argument classes of a commercial video capture/playback control.
' It does no real rendering: the classes carry only the fields the program reads.

Namespace VidGrab

    Public Class TOnEnumerateWindowsEventArgs
        Inherits EventArgs
        Public windowName As String = ""
    End Class

    Public Class TOnVideoKeyPressEventArgs
        Inherits EventArgs
        Public key As Char
    End Class

    Public Class TOnProgressEventArgs
        Inherits EventArgs
        Public percent As Double
    End Class

    Public Class TOnPlayerStateChangedEventArgs
        Inherits EventArgs
        Public oldPlayerState As TPlayerState
        Public newPlayerState As TPlayerState
    End Class

    Public Class TOnFrameProgressEventArgs
        Inherits EventArgs
    End Class

    Public Class TOnFileNotificationEventArgs
        Inherits EventArgs
    End Class

    Public Class TOnRecordingCompletedEventArgs
        Inherits EventArgs
    End Class

    Public Class TOnSourceFileToDestFileStartedEventArgs
        Inherits EventArgs
    End Class

    Public Class TOnSourceFileToDestFileCompletedEventArgs
        Inherits EventArgs
    End Class

    Public Class TOnPlayerBufferingDataEventArgs
        Inherits EventArgs
    End Class

    Public Class TOnDVDiscontinuityEventArgs
        Inherits EventArgs
    End Class

    Public Class TOnLogEventArgs
        Inherits EventArgs
    End Class

End Namespace
