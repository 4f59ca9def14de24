' Stand-in for a commercial video capture/playback control (a plain UserControl): file playback,
' devices, sync, dialogs. It does no real rendering and drives no device: a played file is only
' timed, from the length TagLib# reads from it.

Imports System.Diagnostics

Namespace VidGrab

    Partial Public Class VideoGrabber
        Inherits UserControl

        Public Event OnPlayerOpened As EventHandler
        Public Event OnPlayerStateChanged As EventHandler(Of TOnPlayerStateChangedEventArgs)
        Public Event OnPlayerUpdateTrackbarPosition As EventHandler(Of TOnFrameProgressEventArgs)
        Public Event OnPlayerEndOfStream As EventHandler
        Public Event OnEnumerateWindows As EventHandler(Of TOnEnumerateWindowsEventArgs)
        Public Shadows Event OnKeyPress As EventHandler(Of TOnVideoKeyPressEventArgs)
        Public Event OnLog As EventHandler(Of TOnLogEventArgs)
        Public Event OnDeviceLost As EventHandler
        Public Event OnNoVideoDevices As EventHandler
        Public Event OnDVDiscontinuity As EventHandler(Of TOnDVDiscontinuityEventArgs)

        ' Kept and read back as set.
        Public Property AdjustOverlayAspectRatio As Boolean
        Public Property AdjustPixelAspectRatio As Boolean
        Public Property Aero As TAero
        Public Property AnalogVideoStandard As Integer
        Public Property ApplicationPriority As TApplicationPriority
        Public Property AspectRatioToUse As Double
        Public Property AssociateAudioAndVideoDevices As Boolean
        Public Property AudioBalance As Integer
        Public Property AudioChannelRenderMode As TAudioChannelRenderMode
        Public Property AudioCompressor As Integer
        Public Property AudioDeviceRendering As Boolean
        Public Property AudioFormat As TAudioFormat
        Public Property AudioInput As Integer
        Public Property AudioInputBalance As Integer
        Public Property AudioInputLevel As Integer
        Public Property AudioInputMono As Boolean
        Public Property AudioPeakEvent As Boolean
        Public Property AudioRecording As Boolean
        Public Property AudioRenderer As Integer
        Public Property AudioSource As TAudioSource
        Public Property AudioStreamNumber As Integer
        Public Property AudioSyncAdjustment As Integer
        Public Property AudioSyncAdjustmentEnabled As Boolean
        Public Property AudioVolume As Integer
        Public Property AutoConnectRelatedPins As Boolean
        Public Property AutoFileName As TAutoFileName
        Public Property AutoRefreshPreview As Boolean
        Public Property AutoStartPlayer As Boolean
        Public Property AVIDurationUpdated As Boolean
        Public Property AVIFormatOpenDML As Boolean
        Public Property AVIFormatOpenDMLCompatibilityIndex As Boolean
        Public Property BackgroundColor As Integer
        Public Property BufferCount As Integer
        Public Property BurstCount As Integer
        Public Property BurstInterval As Integer
        Public Property BurstMode As Boolean
        Public Property BurstType As TFrameCaptureDest
        Public Property BusyCursor As TCursors
        Public Property CameraControlSettings As Boolean
        Public Property CaptureFileExt As String
        Public Property ColorKey As Integer
        Public Property ColorKeyEnabled As Boolean
        Public Property CompressionMode As TCompressionMode
        Public Property CompressionType As TCompressionType
        Public Property Cropping_Enabled As Boolean
        Public Property Cropping_Height As Integer
        Public Property Cropping_Outbounds As Boolean
        Public Property Cropping_Width As Integer
        Public Property Cropping_X As Integer
        Public Property Cropping_Y As Integer
        Public Property Cropping_Zoom As Double
        Public Property Display_Active As Boolean
        Public Property Display_AlphaBlendEnabled As Boolean
        Public Property Display_AlphaBlendValue As Integer
        Public Property Display_AspectRatio As TAspectRatio
        Public Property Display_AutoSize As Boolean
        Public Property Display_Embedded As Boolean
        Public Property Display_FullScreen As Boolean
        Public Property Display_Height As Integer
        Public Property Display_Left As Integer
        Public Property Display_Monitor As Integer
        Public Property Display_MouseMovesWindow As Boolean
        Public Property Display_PanScanRatio As Integer
        Public Property Display_StayOnTop As Boolean
        Public Property Display_Top As Integer
        Public Property Display_TransparentColorEnabled As Boolean
        Public Property Display_TransparentColorValue As Integer
        Public Property Display_VideoPortEnabled As Boolean
        Public Property Display_Visible As Boolean
        Public Property Display_Width As Integer
        Public Property DroppedFramesPollingInterval As Integer
        Public Property DualDisplay_Active As Boolean
        Public Property DualDisplay_AlphaBlendEnabled As Boolean
        Public Property DualDisplay_AlphaBlendValue As Integer
        Public Property DualDisplay_AspectRatio As TAspectRatio
        Public Property DualDisplay_AutoSize As Boolean
        Public Property DualDisplay_Embedded As Boolean
        Public Property DualDisplay_FullScreen As Boolean
        Public Property DualDisplay_Height As Integer
        Public Property DualDisplay_Left As Integer
        Public Property DualDisplay_Monitor As Integer
        Public Property DualDisplay_MouseMovesWindow As Boolean
        Public Property DualDisplay_PanScanRatio As Integer
        Public Property DualDisplay_StayOnTop As Boolean
        Public Property DualDisplay_Top As Integer
        Public Property DualDisplay_TransparentColorEnabled As Boolean
        Public Property DualDisplay_TransparentColorValue As Integer
        Public Property DualDisplay_VideoPortEnabled As Boolean
        Public Property DualDisplay_Visible As Boolean
        Public Property DualDisplay_Width As Integer
        Public Property DVDateTimeEnabled As Boolean
        Public Property DVDiscontinuityMinimumInterval As Integer
        Public Property DVDTitle As Integer
        Public Property DVEncoder_VideoFormat As TDVVideoFormat
        Public Property DVEncoder_VideoResolution As TDVSize
        Public Property DVEncoder_VideoStandard As TDVVideoStandard
        Public Property DVRecordingInNativeFormatSeparatesStreams As Boolean
        Public Property DVReduceFrameRate As Boolean
        Public Property DVRgb219 As Boolean
        Public Property DVTimeCodeEnabled As Boolean
        Public Property EventNotificationSynchrone As Boolean
        Public Property FixFlickerOrBlackCapture As Boolean
        Public Property FrameCaptureHeight As Integer
        Public Property FrameCaptureWidth As Integer
        Public Property FrameCaptureWithoutOverlay As Boolean
        Public Property FrameCaptureZoomSize As Integer
        Public Property FrameGrabber As TFrameGrabber
        Public Property FrameGrabberRGBFormat As TFrameGrabberRGBFormat
        Public Property FrameNumberStartsFromZero As Boolean
        Public Property FrameRate As Double
        Public Property ImageOverlay_AlphaBlend As Boolean
        Public Property ImageOverlay_AlphaBlendValue As Integer
        Public Property ImageOverlay_ChromaKey As Boolean
        Public Property ImageOverlay_ChromaKeyLeewayPercent As Integer
        Public Property ImageOverlay_ChromaKeyRGBColor As Integer
        Public Property ImageOverlay_Height As Integer
        Public Property ImageOverlay_LeftLocation As Integer
        Public Property ImageOverlay_RotationAngle As Double
        Public Property ImageOverlay_StretchToVideoSize As Boolean
        Public Property ImageOverlay_TopLocation As Integer
        Public Property ImageOverlay_Transparent As Boolean
        Public Property ImageOverlay_TransparentColorValue As Integer
        Public Property ImageOverlay_UseTransparentColor As Boolean
        Public Property ImageOverlay_Width As Integer
        Public Property ImageOverlayEnabled As Boolean
        Public Property ImageOverlaySelector As Integer
        Public Property IPCameraURL As String
        Public Property JPEGPerformance As TJPEGPerformance
        Public Property JPEGProgressiveDisplay As Boolean
        Public Property JPEGQuality As Integer
        Public Property LicenseString As String
        Public Property LogoDisplayed As Boolean
        Public Property LogoLayout As TLogoLayout
        Public Property MixAudioSamples_CurrentSourceLevel As Integer
        Public Property MixAudioSamples_ExternalSourceLevel As Integer
        Public Property Mixer_MosaicColumns As Integer
        Public Property Mixer_MosaicLines As Integer
        Public Property MotionDetector_CompareBlue As Boolean
        Public Property MotionDetector_CompareGreen As Boolean
        Public Property MotionDetector_CompareRed As Boolean
        Public Property MotionDetector_Enabled As Boolean
        Public Property MotionDetector_GreyScale As Boolean
        Public Property MotionDetector_Grid As String
        Public Property MotionDetector_MaxDetectionsPerSecond As Double
        Public Property MotionDetector_ReduceCPULoad As Integer
        Public Property MotionDetector_ReduceVideoNoise As Boolean
        Public Property MotionDetector_Triggered As Boolean
        Public Property MouseWheelEventEnabled As Boolean
        Public Property MpegStreamType As TMpegStreamType
        Public Property MultiplexedInputEmulation As Boolean
        Public Property MultiplexedRole As TMultiplexedRole
        Public Property MultiplexedStabilizationDelay As Integer
        Public Property MultiplexedSwitchDelay As Integer
        Public Property Multiplexer As Integer
        Public Property MuteAudioRendering As Boolean
        Public Property NormalCursor As TCursors
        Public Property NotificationMethod As TNotificationMethod
        Public Property NotificationPriority As TThreadPriority
        Public Property NotificationSleepTime As Integer
        Public Property OverlayAfterTransform As Boolean
        Public Property PlayerAudioRendering As Boolean
        Public Property PlayerDVSize As TDVSize
        Public Property PlayerFastSeekSpeedRatio As Integer
        Public Property PlayerForcedCodec As String
        Public Property PlayerRefreshPausedDisplay As Boolean
        Public Property PlayerRefreshPausedDisplayFrameRate As Double
        Public Property PlayerTrackBarSynchrone As Boolean
        Public Property PlaylistIndex As Integer
        Public Property PreallocCapFileCopiedAfterRecording As Boolean
        Public Property PreallocCapFileEnabled As Boolean
        Public Property PreallocCapFileName As String
        Public Property PreallocCapFileSizeInMB As Integer
        Public Property PreviewZoomSize As Integer
        Public Property QuickDeviceInitialization As Boolean
        Public Property RawAudioSampleCapture As Boolean
        Public Property RawCaptureAsyncEvent As Boolean
        Public Property RawSampleCaptureLocation As TRawSampleCaptureLocation
        Public Property RawVideoSampleCapture As Boolean
        Public Property RecordingAudioBitRate As Integer
        Public Property RecordingBacktimedFramesCount As Integer
        Public Property RecordingCanPause As Boolean
        Public Property RecordingFileName As String
        Public Property RecordingInNativeFormat As Boolean
        Public Property RecordingMethod As TRecordingMethod
        Public Property RecordingOnMotion_Enabled As Boolean
        Public Property RecordingOnMotion_MotionThreshold As Double
        Public Property RecordingOnMotion_NoMotionPauseDelayMs As Integer
        Public Property RecordingPauseCreatesNewFile As Boolean
        Public Property RecordingSize As TRecordingSize
        Public Property RecordingTimer As TRecordingTimer
        Public Property RecordingTimerInterval As Integer
        Public Property RecordingVideoBitRate As Integer
        Public Property ScreenRecordingLayeredWindows As Boolean
        Public Property ScreenRecordingMonitor As Integer
        Public Property ScreenRecordingNonVisibleWindows As Boolean
        Public Property ScreenRecordingThroughClipboard As Boolean
        Public Property ScreenRecordingWithCursor As Boolean
        Public Property SendToDV_DeviceIndex As Integer
        Public Property SpeakerBalance As Integer
        Public Property SpeakerControl As Boolean
        Public Property SpeakerVolume As Integer
        Public Property StoreDeviceSettingsInRegistry As Boolean
        Public Property SyncCommands As Boolean
        Public Property SyncPreview As TSyncPreview
        Public Property TextOverlay_Align As TTextOverlayAlign
        Public Property TextOverlay_BkColor As Integer
        Public Property TextOverlay_Enabled As Boolean
        Public Property TextOverlay_FontColor As Integer
        Public Property TextOverlay_Left As Integer
        Public Property TextOverlay_Right As Integer
        Public Property TextOverlay_Scrolling As Boolean
        Public Property TextOverlay_ScrollingSpeed As Integer
        Public Property TextOverlay_Selector As Integer
        Public Property TextOverlay_Shadow As Boolean
        Public Property TextOverlay_ShadowColor As Integer
        Public Property TextOverlay_ShadowDirection As TCardinalDirection
        Public Property TextOverlay_String As String
        Public Property TextOverlay_Top As Integer
        Public Property TextOverlay_Transparent As Boolean
        Public Property ThirdPartyDeinterlacer As String
        Public Property TranslateMouseCoordinates As Boolean
        Public Property TunerFrequency As Integer
        Public Property TunerMode As TTunerMode
        Public Property TVChannel As Integer
        Public Property TVCountryCode As Integer
        Public Property TVTunerInputType As TTunerInputType
        Public Property TVUseFrequencyOverrides As Boolean
        Public Property UseClock As Boolean
        Public Property VCRHorizontalLocking As Boolean
        Public Property Version As String
        Public Property VideoCompression_DataRate As Integer
        Public Property VideoCompression_KeyFrameRate As Integer
        Public Property VideoCompression_PFramesPerKeyFrame As Integer
        Public Property VideoCompression_Quality As Double
        Public Property VideoCompression_WindowSize As Integer
        Public Property VideoCompressor As Integer
        Public Property VideoControlSettings As Boolean
        Public Property VideoCursor As TCursors
        Public Property VideoFormat As Integer
        Public Property VideoFromImages_BitmapsSortedBy As TFileSort
        Public Property VideoFromImages_RepeatIndefinitely As Boolean
        Public Property VideoFromImages_SourceDirectory As String
        Public Property VideoFromImages_TemporaryFile As String
        Public Property VideoInput As Integer
        Public Property VideoProcessing_Brightness As Integer
        Public Property VideoProcessing_Contrast As Integer
        Public Property VideoProcessing_Deinterlacing As TVideoDeinterlacing
        Public Property VideoProcessing_FlipHorizontal As Boolean
        Public Property VideoProcessing_FlipVertical As Boolean
        Public Property VideoProcessing_GrayScale As Boolean
        Public Property VideoProcessing_Hue As Integer
        Public Property VideoProcessing_InvertColors As Boolean
        Public Property VideoProcessing_Pixellization As Integer
        Public Property VideoProcessing_Rotation As TVideoRotation
        Public Property VideoProcessing_RotationCustomAngle As Double
        Public Property VideoProcessing_Saturation As Integer
        Public Property VideoQualitySettings As Boolean
        Public Property VideoRenderer As TVideoRenderer
        Public Property VideoRendererExternal As TVideoRendererExternal
        Public Property VideoRendererExternalIndex As Integer
        Public Property VideoSize As Integer
        Public Property VideoSource As TVideoSource
        Public Property VideoSubtype As Integer
        Public Property VideoVisibleWhenStopped As Boolean
        Public Property VirtualAudioStreamControl As Integer
        Public Property VirtualVideoStreamControl As Integer
        Public Property VuMeter As TVuMeter
        Public Property WebcamStillCaptureButton As TWebcamStillCaptureButton
        Public Property ZoomCoeff As Integer
        Public Property ZoomXCenter As Integer
        Public Property ZoomYCenter As Integer
        Public Property TextOverlay_Font As Integer
        Public Property UniqueID As Integer

        Public Shadows Property DoubleBuffered As Boolean
            Get
                Return MyBase.DoubleBuffered
            End Get
            Set(value As Boolean)
                MyBase.DoubleBuffered = value
            End Set
        End Property

#Region "Player"

        ' Units of PlayerDuration and PlayerTimePosition: 100 ns, as TimeSpan ticks.
        Private Const TicksPerSecond As Long = 10000000
        ' The stand-in's frame rate, for frame positions and frame steps.
        Private Const FramesPerSecond As Double = 25

        ' Every grabber of the program, so a sync master finds its slaves.
        Private Shared ReadOnly Grabbers As New List(Of VideoGrabber)

        Private WithEvents PlayTimer As New Timer With {.Interval = 100}
        Private ReadOnly PlayClock As New Stopwatch
        Private _state As TPlayerState = TPlayerState.psClosed
        Private _position As Long
        ' The range OpenPlayerAtTimePositions limits playing to; a stop of 0 is the file's end.
        Private _rangeStart As Long
        Private _rangeStop As Long
        ' Fast forward and rewind: speed factor and direction on top of PlayerSpeedRatio.
        Private _seekFactor As Double = 1
        Private _playerFileName As String = ""

        ' A player whose file name is cleared holds no file.
        Public Property PlayerFileName As String
            Get
                Return _playerFileName
            End Get
            Set(value As String)
                _playerFileName = value
                If value = "" Then ClosePlayer()
            End Set
        End Property
        Public Property PlayerDuration As Long
        Public Property PlayerSpeedRatio As Double = 1.0
        Public Property Synchronized As Boolean
        Public Property SynchronizationRole As TSynchronizationRole
        Public ReadOnly Property PlayerVideoCodec As String = "n/a"
        Public ReadOnly Property PlayerAudioCodec As String = "n/a"
        Public ReadOnly Property VideoWidth As Integer = 640
        Public ReadOnly Property VideoHeight As Integer = 480

        Public Sub New()
            Grabbers.Add(Me)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                Grabbers.Remove(Me)
                PlayTimer.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Public ReadOnly Property PlayerState As TPlayerState
            Get
                Return _state
            End Get
        End Property

        ' Seeking; a sync master moves its slaves by the same amount, keeping their offset. While
        ' recording it is the time recorded so far, while serving a file the position reached in it.
        Public Property PlayerTimePosition As Long
            Get
                If _recordingFile IsNot Nothing Then Return RecordingClock.Elapsed.Ticks
                If _servingFile Then Return ServedPosition()
                Return _position
            End Get
            Set(value As Long)
                If _state = TPlayerState.psClosed Then Exit Property
                Dim delta As Long = value - _position
                MoveTo(value)
                For Each slave In Slaves()
                    slave.PlayerTimePosition = slave._position + delta
                Next
            End Set
        End Property

        Public Property PlayerFramePosition As Long
            Get
                If _state = TPlayerState.psClosed Then Return 0
                ' Frames are counted here at a fixed 25 per second, whatever the file holds. For
                ' example, a position of 15,000,000 ticks (1.5 s) gives frame 37, or frame 38 when
                ' numbering starts at 1. The library's control takes the frame rate from the media
                ' itself.
                Return CLng(Int(_position * FramesPerSecond / TicksPerSecond)) + If(FrameNumberStartsFromZero, 0, 1)
            End Get
            Set(value As Long)
                Dim frame As Long = value - If(FrameNumberStartsFromZero, 0, 1)
                PlayerTimePosition = CLng(frame * TicksPerSecond / FramesPerSecond)
            End Set
        End Property

        ''' <summary>Opens PlayerFileName; its length, picture and codecs come from the file itself.</summary>
        Public Function OpenPlayer() As Boolean
            ' The file held so far is closed first: a player whose new file fails to open holds none.
            ClosePlayer()
            Dim name As String = If(PlayerFileName, "")
            If name.StartsWith("mms://", StringComparison.OrdinalIgnoreCase) OrElse name.StartsWith("http://", StringComparison.OrdinalIgnoreCase) Then
                OpenNetworkPlayer()
                Return True
            End If
            If Not IO.File.Exists(name) Then
                Err.Raise(53, "VideoGrabber", "File not found: " & name)
            End If
            Dim media As TagLib.File
            Try
                media = TagLib.File.Create(name)
            Catch ex As Exception
                Err.Raise(5, "VideoGrabber", "Cannot open " & name & ": " & ex.Message)
                Return False
            End Try
            Using media
                Dim props = media.Properties
                PlayerDuration = props.Duration.Ticks
                _PlayerVideoCodec = "n/a"
                _PlayerAudioCodec = "n/a"
                For Each codec As TagLib.ICodec In props.Codecs
                    If codec Is Nothing Then Continue For
                    If (codec.MediaTypes And TagLib.MediaTypes.Video) <> 0 AndAlso _PlayerVideoCodec = "n/a" Then
                        _PlayerVideoCodec = codec.Description
                    ElseIf (codec.MediaTypes And TagLib.MediaTypes.Audio) <> 0 AndAlso _PlayerAudioCodec = "n/a" Then
                        _PlayerAudioCodec = codec.Description
                    End If
                Next
                If props.VideoWidth > 0 Then
                    _VideoWidth = props.VideoWidth
                    _VideoHeight = props.VideoHeight
                End If
            End Using
            PlayerOpened()
            Return True
        End Function

        ''' <summary>Limits playing to startTime..stopTime (a stop of 0 or less: to the end) and goes to the start.</summary>
        Public Function OpenPlayerAtTimePositions(startTime As Long, stopTime As Long, keepFrameRate As Boolean, showFirstFrame As Boolean) As Boolean
            If _state = TPlayerState.psClosed Then OpenPlayer()
            If _state = TPlayerState.psClosed Then Return False
            PlayTimer.Stop()
            _rangeStart = Math.Max(0, Math.Min(startTime, PlayerDuration))
            _rangeStop = If(stopTime > _rangeStart, Math.Min(stopTime, PlayerDuration), 0)
            MoveTo(_rangeStart)
            SetPlayerState(TPlayerState.psStopped)
            Return True
        End Function

        Public Function RunPlayer() As Boolean
            If _state = TPlayerState.psClosed Then Return False
            If _position >= RangeEnd() Then MoveTo(_rangeStart)
            _seekFactor = 1
            StartTiming()
            SetPlayerState(TPlayerState.psPlaying)
            For Each slave In Slaves()
                slave.RunPlayer()
            Next
            Return True
        End Function

        Public Function PausePlayer() As Boolean
            If _state = TPlayerState.psClosed Then Return False
            PlayTimer.Stop()
            SetPlayerState(TPlayerState.psPaused)
            For Each slave In Slaves()
                slave.PausePlayer()
            Next
            Return True
        End Function

        Public Function StopPlayer() As Boolean
            If _state = TPlayerState.psClosed Then Return False
            PlayTimer.Stop()
            StopNetworkPlayer()
            MoveTo(_rangeStart)
            SetPlayerState(TPlayerState.psStopped)
            For Each slave In Slaves()
                slave.StopPlayer()
            Next
            Return True
        End Function

        Public Sub ClosePlayer()
            If _state = TPlayerState.psClosed Then Exit Sub
            PlayTimer.Stop()
            StopNetworkPlayer()
            _position = 0
            _PlayerVideoCodec = "n/a"
            _PlayerAudioCodec = "n/a"
            SetPlayerState(TPlayerState.psClosed)
        End Sub

        ''' <summary>Plays forward at PlayerFastSeekSpeedRatio times the speed.</summary>
        Public Function FastForwardPlayer() As Boolean
            If _state = TPlayerState.psClosed Then Return False
            If _position >= RangeEnd() Then MoveTo(_rangeStart)
            _seekFactor = Math.Max(1, PlayerFastSeekSpeedRatio)
            StartTiming()
            SetPlayerState(TPlayerState.psPlaying)
            Return True
        End Function

        ''' <summary>Plays backwards at PlayerFastSeekSpeedRatio times the speed, pausing at the start.</summary>
        Public Function RewindPlayer() As Boolean
            If _state = TPlayerState.psClosed Then Return False
            _seekFactor = -Math.Max(1, PlayerFastSeekSpeedRatio)
            StartTiming()
            SetPlayerState(TPlayerState.psReversing)
            Return True
        End Function

        ''' <summary>Pauses and steps frameCount frames (of the stand-in's 25 per second); slaves do not follow.</summary>
        Public Function PlayerFrameStep(frameCount As Integer) As Boolean
            If _state = TPlayerState.psClosed Then Return False
            PlayTimer.Stop()
            SetPlayerState(TPlayerState.psPaused)
            MoveTo(_position + CLng(frameCount * TicksPerSecond / FramesPerSecond))
            Return True
        End Function

        ''' <summary>Stops the player, preview and recording.</summary>
        Public Sub [Stop]()
            StopPlayer()
            StopPreview()
            StopRecording()
        End Sub

        Public Sub Cancel()
        End Sub

        ' Stops a network player, in the streaming part if it has one.
        Partial Private Sub StopNetworkPlayer()
        End Sub

        Private Sub StartTiming()
            PlayClock.Restart()
            PlayTimer.Start()
        End Sub

        Private Function RangeEnd() As Long
            Return If(_rangeStop > 0, _rangeStop, PlayerDuration)
        End Function

        ' Moves within the file (or the range) and tells the program.
        Private Sub MoveTo(position As Long)
            _position = Math.Max(_rangeStart, Math.Min(position, RangeEnd()))
            RaiseEvent OnPlayerUpdateTrackbarPosition(Me, New TOnFrameProgressEventArgs)
        End Sub

        Friend Sub SetPlayerState(state As TPlayerState)
            If state = _state Then Exit Sub
            Dim old As TPlayerState = _state
            _state = state
            RaiseStateChanged(old)
        End Sub

        ' A player just opened: at its start, stopped, and running at once with AutoStartPlayer.
        Private Sub PlayerOpened()
            _position = 0
            _rangeStart = 0
            _rangeStop = 0
            _state = TPlayerState.psStopped
            RaiseEvent OnPlayerOpened(Me, EventArgs.Empty)
            RaiseStateChanged(TPlayerState.psClosed)
            If AutoStartPlayer Then RunPlayer()
        End Sub

        Private Sub RaiseStateChanged(old As TPlayerState)
            RaiseEvent OnPlayerStateChanged(Me, New TOnPlayerStateChangedEventArgs With {.oldPlayerState = old, .newPlayerState = _state})
        End Sub

        ' A click on the video gives it the focus; a key that reaches it while it has the focus (one
        ' the form's KeyPreview did not take) raises OnKeyPress with the key's code: F, R, S, space.
        Private Sub VideoMouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
            Focus()
        End Sub

        Private Sub VideoKeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
            RaiseEvent OnKeyPress(Me, New TOnVideoKeyPressEventArgs With {.key = ChrW(e.KeyCode)})
        End Sub

        Friend Sub RaisePlayerEndOfStream()
            RaiseEvent OnPlayerEndOfStream(Me, EventArgs.Empty)
        End Sub

        Private Function Slaves() As List(Of VideoGrabber)
            Dim found As New List(Of VideoGrabber)
            If Synchronized AndAlso SynchronizationRole = TSynchronizationRole.srMaster Then
                For Each grabber In Grabbers
                    If grabber IsNot Me AndAlso grabber.Synchronized AndAlso grabber.SynchronizationRole = TSynchronizationRole.srSlave Then
                        found.Add(grabber)
                    End If
                Next
            End If
            Return found
        End Function

        ' Advances the position by the elapsed time times the speed; at the end of the range the
        ' player stops with OnPlayerEndOfStream, at its start a rewind pauses.
        Private Sub PlayTimer_Tick(sender As Object, e As EventArgs) Handles PlayTimer.Tick
            Dim elapsed As Long = PlayClock.Elapsed.Ticks
            PlayClock.Restart()
            Dim target As Long = _position + CLng(elapsed * PlayerSpeedRatio * _seekFactor)
            MoveTo(target)
            If _seekFactor > 0 AndAlso target >= RangeEnd() Then
                PlayTimer.Stop()
                SetPlayerState(TPlayerState.psStopped)
                RaisePlayerEndOfStream()
            ElseIf _seekFactor < 0 AndAlso target <= _rangeStart Then
                PlayTimer.Stop()
                SetPlayerState(TPlayerState.psPaused)
            End If
        End Sub

#End Region

#Region "Devices and dialogs"

        ' The stand-in's own devices, as CRLF lists.
        Private Const DeviceVideoList As String = "Stand-in Camera" & vbCrLf & "Stand-in Document Camera"
        Private Const DeviceAudioList As String = "Microphone (Stand-in Audio)" & vbCrLf & "Stereo Mix (Stand-in Audio)"

        Public Property VideoDevice As Integer
        Public Property AudioDevice As Integer
        ''' <summary>
        ''' This stub returns a fixed list of two names, so VideoDevice and VideoDeviceName never
        ''' reflect real hardware. The library's control lists the capture devices installed on the
        ''' machine.
        ''' </summary>
        Public ReadOnly Property VideoDevices As String = DeviceVideoList
        Public ReadOnly Property AudioDevices As String = DeviceAudioList
        Public ReadOnly Property VideoCompressors As String = "Uncompressed" & vbCrLf & "Stand-in MJPEG Compressor"
        Public ReadOnly Property AudioCompressors As String = "PCM" & vbCrLf & "Stand-in ADPCM Compressor"
        Public ReadOnly Property VideoSizes As String = "320x240" & vbCrLf & "640x480" & vbCrLf & "1280x720"
        Public ReadOnly Property VideoSubtypes As String = "RGB24" & vbCrLf & "YUY2" & vbCrLf & "MJPG"
        ' Speakers, wave out and sound device: the stand-in's audio renderers.
        Public ReadOnly Property AudioRenderersCount As Integer = 3

        Public ReadOnly Property VideoDeviceName As String
            Get
                Return ItemOf(VideoDevices, VideoDevice)
            End Get
        End Property

        Public ReadOnly Property AudioDeviceName As String
            Get
                Return ItemOf(AudioDevices, AudioDevice)
            End Get
        End Property

        Private Shared Function ItemOf(list As String, index As Integer) As String
            Dim items() As String = Split(list, vbCrLf)
            If index < 0 OrElse index >= items.Length Then Return ""
            Return items(index)
        End Function

        ''' <summary>The index of name in a CRLF list (whole name or a part of it), or -1.</summary>
        Public Function FindIndexInListByName(list As String, name As String, isSubString As Boolean, ignoreCase As Boolean) As Integer
            Dim comparison As StringComparison = If(ignoreCase, StringComparison.OrdinalIgnoreCase, StringComparison.Ordinal)
            Dim items() As String = Split(If(list, ""), vbCrLf)
            For i As Integer = 0 To items.Length - 1
                If If(isSubString, items(i).IndexOf(If(name, ""), comparison) >= 0, String.Equals(items(i), name, comparison)) Then
                    Return i
                End If
            Next
            Return -1
        End Function

        ''' <summary>Shows a plain modal dialog naming the device dialog asked for.</summary>
        Public Overloads Function ShowDialog(dialog As TDialog) As DialogResult
            ' This stub only shows a plain box naming the dialog value and changes no setting. The
            ' library's control opens the settings page of the device or compressor asked for.
            Using box As New Form With {.Text = dialog.ToString(), .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False, .MaximizeBox = False,
                                        .ShowInTaskbar = False, .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(300, 90)}
                Dim text As New Label With {.Text = dialog.ToString() & ": no settings on this device.", .AutoSize = True, .Location = New Point(12, 15)}
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(213, 55)}
                box.Controls.Add(text)
                box.Controls.Add(ok)
                box.AcceptButton = ok
                Return box.ShowDialog(FindForm())
            End Using
        End Function

        ''' <summary>Raises OnEnumerateWindows once for each open window of the program.</summary>
        Public Sub EnumerateWindows()
            Dim windows As New List(Of Form)
            For Each window As Form In Application.OpenForms
                windows.Add(window)
            Next
            For Each window In windows
                RaiseEvent OnEnumerateWindows(Me, New TOnEnumerateWindowsEventArgs With {.windowName = window.Text})
            Next
        End Sub

        ''' <summary>
        ''' This does nothing in this stub. The library's control selects the named window as the
        ''' source for screen recording.
        ''' </summary>
        Public Sub SetWindowRecordingByName(windowName As String, bringToTop As Boolean)
        End Sub

        Public Sub SetVUMeterSetting(index As Integer, setting As TVUMeterSetting, value As Object)
        End Sub

        ''' <summary>
        ''' This stub never reads the file and returns True for any name, even one that does not
        ''' exist. The library's control loads the JPEG as the logo image.
        ''' </summary>
        Public Function SetLogoFromJPEGFile(fileName As String) As Boolean
            Return True
        End Function

        Public Sub StartAudioRendering()
        End Sub

        Public Sub Mixer_SetupPIPFromSource(sourceID As Integer, srcLeft As Integer, srcTop As Integer, srcWidth As Integer, srcHeight As Integer, activated As Boolean, left As Integer, top As Integer, width As Integer, height As Integer, moveToTop As Boolean)
        End Sub

#End Region

    End Class

End Namespace
