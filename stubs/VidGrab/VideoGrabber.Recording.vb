' Stand-in for a commercial video capture/playback control: recording and reencoding members.
' It has no camera, microphone or encoder: a recording is a PCM WAV of silence, and reencoding
' cuts only a PCM WAV (anything else is copied whole).

Namespace VidGrab

    Partial Public Class VideoGrabber

        Public Event OnRecordingReadyToStart As EventHandler
        Public Event OnRecordingStarted As EventHandler(Of TOnFileNotificationEventArgs)
        Public Event OnRecordingPaused As EventHandler
        Public Event OnRecordingCompleted As EventHandler(Of TOnRecordingCompletedEventArgs)
        Public Event OnReencodingStarted As EventHandler(Of TOnSourceFileToDestFileStartedEventArgs)
        Public Event OnReencodingProgress As EventHandler(Of TOnProgressEventArgs)
        Public Event OnReencodingCompleted As EventHandler(Of TOnSourceFileToDestFileCompletedEventArgs)
        Public Event OnDiskFull As EventHandler

        Public Property AutoFileNameMinDigits As Integer
        Public Property AutoFilePrefix As String
        Public Property HoldRecording As Boolean
        Public Property Reencoding_IncludeAudioStream As Boolean
        Public Property Reencoding_IncludeVideoStream As Boolean
        Public Property Reencoding_Method As TRecordingMethod
        Public Property Reencoding_NewVideoClip As String
        Public Property Reencoding_SourceVideoClip As String
        Public Property Reencoding_StartFrame As Long
        Public Property Reencoding_StartTime As Long
        Public Property Reencoding_StopFrame As Long
        Public Property Reencoding_StopTime As Long
        Public Property Reencoding_UseAudioCompressor As Boolean
        Public Property Reencoding_UseFrameGrabber As Boolean
        Public Property Reencoding_UseVideoCompressor As Boolean
        Public Property Reencoding_WMVOutput As Boolean
        Public Property StoragePath As String
        Public Property Last_Recording_FileName As String = ""

        ' The recording under way: its file, whether it has begun running (HoldRecording waits
        ' for ResumeRecording) and its running time, which stands still while paused.
        Private _recordingFile As String
        Private _recordingRuns As Boolean
        Private ReadOnly RecordingClock As New Diagnostics.Stopwatch
        ' With RecordingTimer = Timer_Control, ends the recording after RecordingTimerInterval seconds of it.
        Private WithEvents RecordingTimerClock As New Timer With {.Interval = 100}

        ''' <summary>
        ''' Starts a recording into StoragePath, named AutoFilePrefix and the first free counter of
        ''' at least AutoFileNameMinDigits digits. With HoldRecording it waits for ResumeRecording.
        ''' </summary>
        Public Function StartRecording() As Boolean
            If _recordingFile IsNot Nothing Then Return False
            Dim folder As String = If(StoragePath, "")
            If Not IO.Directory.Exists(folder) Then
                Err.Raise(76, "VideoGrabber", "Path not found: " & folder)
            End If
            Dim digits As String = New String("0"c, Math.Max(1, AutoFileNameMinDigits))
            Dim counter As Integer = 1
            Do
                _recordingFile = IO.Path.Combine(folder, AutoFilePrefix & counter.ToString(digits) & ".wav")
                counter += 1
            Loop While IO.File.Exists(_recordingFile)
            RecordingClock.Reset()
            _recordingRuns = False
            If HoldRecording Then
                RaiseEvent OnRecordingReadyToStart(Me, EventArgs.Empty)
            Else
                ResumeRecording()
            End If
            Return True
        End Function

        ''' <summary>The stand-in has no microphone either: an audio recording is the same silence.</summary>
        Public Function StartAudioRecording() As Boolean
            Return StartRecording()
        End Function

        Public Function PauseRecording() As Boolean
            If Not RecordingClock.IsRunning Then Return False
            RecordingClock.Stop()
            RaiseEvent OnRecordingPaused(Me, EventArgs.Empty)
            Return True
        End Function

        ''' <summary>Runs a held recording, or goes on with a paused one.</summary>
        Public Function ResumeRecording() As Boolean
            If _recordingFile Is Nothing OrElse RecordingClock.IsRunning Then Return False
            _recordingRuns = True
            RecordingClock.Start()
            RecordingTimerClock.Enabled = RecordingTimer = TRecordingTimer.Timer_Control AndAlso RecordingTimerInterval > 0
            RaiseEvent OnRecordingStarted(Me, New TOnFileNotificationEventArgs)
            Return True
        End Function

        ''' <summary>
        ''' Writes the recording, a PCM WAV of silence as long as it ran, and names it in
        ''' Last_Recording_FileName. A held recording that never ran is dropped.
        ''' </summary>
        Public Sub StopRecording()
            If _recordingFile Is Nothing Then Exit Sub
            Dim file As String = _recordingFile
            _recordingFile = Nothing
            RecordingClock.Stop()
            RecordingTimerClock.Stop()
            If Not _recordingRuns Then Exit Sub
            _recordingRuns = False
            WavFile.WriteSilence(file, RecordingClock.Elapsed.Ticks)
            Last_Recording_FileName = file
            RaiseEvent OnRecordingCompleted(Me, New TOnRecordingCompletedEventArgs)
        End Sub

        Private Sub RecordingTimerClock_Tick(sender As Object, e As EventArgs) Handles RecordingTimerClock.Tick
            If RecordingClock.Elapsed.TotalSeconds >= RecordingTimerInterval Then StopRecording()
        End Sub

        ''' <summary>
        ''' Writes Reencoding_NewVideoClip from Reencoding_SourceVideoClip: a PCM WAV is cut to
        ''' Reencoding_StartTime..Reencoding_StopTime (100 ns units), anything else is copied whole.
        ''' </summary>
        Public Function StartReencoding() As Boolean
            Dim source As String = If(Reencoding_SourceVideoClip, "")
            If Not IO.File.Exists(source) Then
                Err.Raise(53, "VideoGrabber", "File not found: " & source)
            End If
            RaiseEvent OnReencodingStarted(Me, New TOnSourceFileToDestFileStartedEventArgs)
            Dim progress As Action(Of Double) = Sub(percent) RaiseEvent OnReencodingProgress(Me, New TOnProgressEventArgs With {.percent = percent})
            If Not WavFile.TryCut(source, Reencoding_NewVideoClip, Reencoding_StartTime, Reencoding_StopTime, progress) Then
                IO.File.Copy(source, Reencoding_NewVideoClip, True)
                progress(100)
            End If
            RaiseEvent OnReencodingCompleted(Me, New TOnSourceFileToDestFileCompletedEventArgs)
            Return True
        End Function

    End Class

End Namespace
