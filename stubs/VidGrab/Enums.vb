' Stand-in for the enums of a commercial video capture/playback control: only the member
' names the program uses. It does no real rendering.

Namespace VidGrab

    Public Enum TASFDeinterlaceMode
        Inverse_Telecine
    End Enum

    Public Enum TASFProfileVersion
        Profile8
    End Enum

    Public Enum TAero
        Level0
    End Enum

    Public Enum TApplicationPriority
        Normal
    End Enum

    Public Enum TAspectRatio
        ar_Box
        ar_NoResize
        ar_Stretch
        OriginalWithoutBlackBarsDetection
        Window_Size
    End Enum

    Public Enum TAudioChannelRenderMode
        Mono
    End Enum

    Public Enum TAudioFormat
        af_default
        slin_ulaw_8
    End Enum

    Public Enum TAudioSource
        Capture
    End Enum

    Public Enum TAutoFileName
        Auto_Increment_Six_Digits_Padded
    End Enum

    Public Enum TCardinalDirection
        BottomRight
    End Enum

    Public Enum TCompressionMode
        cm_CompressAfterRecording
        cm_CompressOnTheFly
        Windows_Media_One_Pass
        Windows_Media_VBR
    End Enum

    Public Enum TCompressionType
        One_Pass_VBR___Windows_Media_Video
        Two_Pass_VBR___Windows_Media_Video
    End Enum

    Public Enum TCursors
        Normal_Cursor
        Starting_Cursor
    End Enum

    Public Enum TDVSize
        DV_FULL
    End Enum

    Public Enum TDVVideoFormat
        DVSD
    End Enum

    Public Enum TDVVideoStandard
        NTSC
    End Enum

    Public Enum TDialog
        dlg_StreamConfig
        AudioCompressor
        AudioDevice
        Capture
        MpegSettings
        VideoCompressor
    End Enum

    Public Enum TFileSort
        By_name
    End Enum

    Public Enum TFrameCaptureDest
        memory_burst
    End Enum

    Public Enum TFrameGrabber
        SampleGrabber_Filter__v1
        Sample_Grabber__v2
    End Enum

    Public Enum TFrameGrabberRGBFormat
        ARGB32_4bytes
    End Enum

    Public Enum TJPEGPerformance
        Moderate
    End Enum

    Public Enum TLogoLayout
        [Default]
    End Enum

    Public Enum TMpegStreamType
        system
    End Enum

    Public Enum TMultiplexedRole
        None_Multiplexer_Filter
    End Enum

    Public Enum TNetworkStreaming
        Archiving
        nsIdle
        nsServer
    End Enum

    Public Enum TNetworkStreamingType
        HTTP
        stAudioAndVideo
        stAudioOnly
        stVideoOnly
    End Enum

    Public Enum TNotificationMethod
        [Timer]
    End Enum

    Public Enum TPlayerState
        psClosed
        psStopped
        psPaused
        psPlaying
        psReversing
    End Enum

    Public Enum TRawSampleCaptureLocation
        directly_after_capture_device
    End Enum

    Public Enum TRecordingMethod
        AVI
        End_of_Chain__External
        MPEG1
        Through_the_Use_of_Controls
        rm_AVI = AVI
    End Enum

    Public Enum TRecordingSize
        rs100p
        rsVideoSize
        Standardized_Recording_Size
    End Enum

    Public Enum TRecordingTimer
        [Default]
        Timer_Control
    End Enum

    Public Enum TSyncPreview
        [Auto]
    End Enum

    Public Enum TSynchronizationRole
        srMaster
        srSlave
        Normal
        Normal_Receiver
    End Enum

    Public Enum TTextOverlayAlign
        tf_Center
        Left
    End Enum

    Public Enum TThreadPriority
        Normal
    End Enum

    Public Enum TTunerInputType
        TV
    End Enum

    Public Enum TTunerMode
        Tuner_and_TV
    End Enum

    Public Enum TVUMeterSetting
        vmMasterOutput
    End Enum

    Public Enum TVideoDeinterlacing
        Disabled
    End Enum

    Public Enum TVideoRenderer
        Direct_Draw
    End Enum

    Public Enum TVideoRendererExternal
        None
    End Enum

    Public Enum TVideoRotation
        None
        vrMirror
        vrNone = None
    End Enum

    Public Enum TVideoSource
        vs_VideoFileOrURL
        vs_ScreenRecording
        vs_VideoCaptureDevice
    End Enum

    Public Enum TVuMeter
        On___Input_Before_Mute
        On___Input_after_Mute
    End Enum

    Public Enum TWebcamStillCaptureButton
        Disabled
    End Enum

End Namespace
