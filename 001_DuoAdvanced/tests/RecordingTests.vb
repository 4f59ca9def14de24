Imports System.IO
Imports System.Reflection
Imports System.Threading

''' <summary>
''' The recording tab and the trimming tab, through the main window as the program builds it.
''' </summary>
Public Class RecordingTests
    ''' <summary>
    ''' The tests in this class write their WAVs and recordings here. The constructor empties the
    ''' folder, so the first recording of a test gets the name SignLab_000001.wav, which the first
    ''' test expects.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "RecordingTests")

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this reset runs before every test in the
    ''' class.
    ''' </summary>
    Public Sub New()
        ' The folder is deleted recursively, not just created. Files left by an earlier test would
        ' otherwise shift the recording number and collide with the fixed WAV names.
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        ' Recordings are expected to land in the emptied folder, and the first test asserts the
        ' file there.
        My.Settings.Storagepath = folder
        ' Settings the user has changed: the window does not look for the factory defaults.
        My.Settings.UserModifiedSettings = True
    End Sub


    ' Drags a trim bar to value, as the user would.
    Private Shared Sub Drag(ByVal bar As TrackBar, ByVal value As Integer)
        ' Setting Value alone raises ValueChanged but not Scroll. Invoking the protected OnScroll
        ' by reflection then runs the form's scroll handlers, with their range checks, as a user
        ' drag would.
        bar.Value = value
        GetType(TrackBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Busy-waits while pumping messages, so the form's timers and handlers keep running on this
    ''' thread; a plain Sleep would freeze them. The 10 ms steps mean the wait can overrun ms by
    ''' about one step.
    ''' </summary>
    Private Shared Sub Wait(ByVal ms As Integer)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do While watch.ElapsedMilliseconds < ms
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ' Opens a WAV of the given length on the trimming tab.
    Private Function OpenForTrimming(ByVal main As FrmDuoMain, ByVal seconds As Integer) As String
        ' The tab is selected before the file is chosen, so the file opens on the trimming tab.
        main.Tabcontrol1.SelectedTab = main.tabTrim
        Dim wav As String = Harness.MakeWav(Path.Combine(folder, "source.wav"), seconds)
        ChooseFile(main.OpenFileDialog1, wav)
        Return wav
    End Function

    <Fact>
    Public Sub RecordingLeavesAFileInTheStorageFolderThatThePlayTabReopensWithItsLength()
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        Try
            main.Tabcontrol1.SelectedTab = main.tabCapture
            ' A 30 s WAV goes on the second player. With chkSyncRec ticked, that player starts
            ' when recording starts, so its status reads Playing.
            ChooseFile(main.OpenFileDialog2, Harness.MakeWav(Path.Combine(folder, "right.wav"), 30))
            main.chkSyncRec.Checked = True
            main.btnCapture.PerformClick()
            Assert.Equal("Recording", main.statuslabel1b.Text)
            Assert.Equal("Playing", main.statuslabel2b.Text)
            ' Timing: 1.1 s recording, 1 s paused, then 1.1 s more gives 2.2 s recorded. The extra
            ' 100 ms in each wait keeps the total safely past 2 s despite tick jitter.
            Wait(1100)
            main.btnPauserec.PerformClick()
            Assert.Equal("Paused", main.statuslabel1b.Text)
            Wait(1000)
            main.btnPauserec.PerformClick()
            Wait(1100)
            ' The time recorded so far, pauses left out, shown from 1 s.
            Assert.Equal("00:00:03", main.lblDuration1.Text)
            main.btnStoprec.PerformClick()

            ' This is the first auto-numbered name in a folder the constructor emptied.
            Dim recording As String = Path.Combine(folder, "SignLab_000001.wav")
            Assert.True(File.Exists(recording))
            main.Tabcontrol1.SelectedTab = main.tabPlay
            Assert.Equal(recording, main.statuslabel1a.Text)
            ' The saved file holds the 2.2 s recorded with the pause excluded. So the play tab
            ' shows 00:00:02, one less than the running count taken before stopping.
            Assert.Equal("00:00:02", main.lblDuration1.Text)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RecordingStopsByItselfAfterTheRecordingTimerInterval()
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        Try
            ' The interval is in seconds here (the settings tests expect minutes × 60), so
            ' recording ends by itself after 2 s without a stop click.
            main.VideoGrabber1.RecordingTimerInterval = 2
            main.Tabcontrol1.SelectedTab = main.tabCapture
            main.btnCapture.PerformClick()
            ' WaitFor keeps the test waiting until the form itself ends the recording when the
            ' timer runs out.
            Harness.WaitFor(Function() main.statuslabel1b.Text = "Recording ready")
            main.Tabcontrol1.SelectedTab = main.tabPlay
            Assert.Equal("00:00:02", main.lblDuration1.Text)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CancellingTheWindowChoiceLeavesScreenCaptureOn()
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        Try
            main.Tabcontrol1.SelectedTab = main.tabCapture
            ' Screen capture is ticked first, so cancelling the window choice has to restore
            ' screen recording as the source, not just untick the box.
            main.chkScreencapture.Checked = True
            Harness.Answer(DialogResult.Cancel, Sub() main.chkWindowcapture.Checked = True)
            Assert.False(main.chkWindowcapture.Checked)
            Assert.True(main.chkScreencapture.Checked)
            Assert.Equal(VidGrab.TVideoSource.vs_ScreenRecording, main.VideoGrabber1.VideoSource)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TrimmingSavesTheRangeButNeverOverTheSource()
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        Try
            Dim wav As String = OpenForTrimming(main, 30)
            ' Start at 5 s and end at 15 s are 10 s apart, above the five-second minimum, so
            ' neither bar is pushed back.
            Drag(main.TrackBar3, 5)
            Drag(main.TrackBar4, 15)
            main.btnSetstart.PerformClick()
            Assert.True(main.btnTallenna.Enabled)

            Harness.DialogsSeen.Clear()
            ' The first save dialog picks the source file itself, which the form must refuse with
            ' a message box naming the reason.
            Harness.Answer(DialogResult.OK, Sub() ChooseFile(main.SaveFileDialog1, wav))
            Assert.Contains(Harness.DialogsSeen, Function(seen) seen.Contains("Cannot save file with the same name"))

            Dim trimmed As String = Path.Combine(folder, "trimmed.wav")
            ' A different name is accepted: the save button disables, and the re-encoding settings
            ' checked below are the ones this save used.
            ChooseFile(main.SaveFileDialog1, trimmed)
            Assert.False(main.btnTallenna.Enabled)
            ' A WAV has no video, so remove video was ticked: the video stream is left out.
            Assert.False(main.VideoGrabber1.Reencoding_IncludeVideoStream)
            ' rm_AVI is declared equal to AVI, so either name matches here.
            Assert.Equal(VidGrab.TRecordingMethod.rm_AVI, main.VideoGrabber1.Reencoding_Method)
            Assert.True(main.VideoGrabber1.Reencoding_IncludeAudioStream)
            ' Reopening each file checks that the trimmed file holds 15 − 5 = 10 s and that the
            ' source still holds 30 s.
            ChooseFile(main.OpenFileDialog1, trimmed)
            Assert.Equal("00:00:10", main.lblDuration1.Text)
            ChooseFile(main.OpenFileDialog1, wav)
            Assert.Equal("00:00:30", main.lblDuration1.Text)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TrimBarsStayAtLeastFiveSecondsApart()
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        Try
            OpenForTrimming(main, 30)
            ' The end is set to 15 first. A start of 13 would leave only 2 s, so the form pulls
            ' the start back to 15 − 5 = 10.
            Drag(main.TrackBar4, 15)
            Drag(main.TrackBar3, 13)
            Assert.Equal(10, main.TrackBar3.Value)
            ' An end of 12 would leave 2 s after the start at 10, so the end goes back to 15
            ' instead of moving the start.
            Drag(main.TrackBar4, 12)
            Assert.Equal(15, main.TrackBar4.Value)
            ' A file shorter than the gap: the markers' labels keep both bars on the file,
            ' wherever the last file was played to.
            OpenForTrimming(main, 3)
            For Each marker As Label In {main.Label1, main.Label2}
                ' Invoking the protected OnClick runs each marker label's click handler. With the
                ' 3 s file, the bars end at 0 and 3, closer than the usual gap.
                GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(marker, {EventArgs.Empty})
            Next
            Assert.Equal(0, main.TrackBar3.Value)
            Assert.Equal(3, main.TrackBar4.Value)
        Finally
            main.Close()
        End Try
    End Sub
End Class
