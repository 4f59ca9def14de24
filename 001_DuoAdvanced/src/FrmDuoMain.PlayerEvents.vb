' Handles the events of the form and of its two VideoGrabber players: form start-up, first show,
' painting, resizing and closing, the playback and recording notifications from each player, and
' the checkboxes that link the two players. Both players follow the same path. OnPlayerOpened
' turns the duration into whole seconds, sets the trackbar range and the duration label, and
' OnPlayerUpdateTrackbarPosition then moves the trackbar and label as playback advances. Many
' handlers branch on the selected tab and on shared fields such as recstart, streaming and
' chkSync, so one event can update different controls. The constructor settles the settings first,
' Load applies licences and the window frame, and FormClosing stops both players before it saves
' the settings.
Imports System.Runtime.InteropServices
Imports System.Math
Imports Microsoft.Win32
Imports System
Imports Pridelio.ActivationTool
Imports Pridelio.Shared
Imports VidGrab


'Main app...uses VideoGrabber com object

Partial Public Class FrmDuoMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Player times are divided by this to get seconds. The results are then treated as seconds by
    ''' dividing by 86400 for FromOADate: 1,234,000,000 / 10,000,000 = 123.4.
    ''' </summary>
    Dim multiplier As Double = 10000000
    Dim isstarted As Boolean = True
    Dim iswindowsource As Boolean = False

    'Play

    Dim filepath1 As String = My.Settings.Storagepath
    Dim filepath2 As String = ""
    'Trim
    Dim trimduration As Double
    Dim trimdur_form As String
    Dim starttimem As Double
    Dim stoptimem As Double
    Dim startStreamFrom As Long = 0
    'Sync
    Dim filename As String
    ''' <summary>
    ''' Set by the constructor. A non-empty path is opened in player 1 when the form is first shown.
    ''' </summary>
    Private associatedFile As String = ""
    Private settingsArgument As String = ""
    'Move window
    Dim myMargins As New MARGINS

    ''' <summary>
    ''' Passed to DwmExtendFrameIntoClientArea, so the field order (left, right, top, bottom) and
    ''' the Integer types must match the native layout.
    ''' </summary>
    Structure MARGINS
        Public cxLeftWidth As Integer      ' width of left border that retains its size
        Public cxRightWidth As Integer     ' width of right border that retains its size
        Public cyTopHeight As Integer      ' height of top border that retains its size
        Public cyBottomHeight As Integer   ' height of bottom border that retains its size
    End Structure

    ''' <summary>
    ''' Defaults are loaded before InitializeComponent, so controls bound to settings start from
    ''' those defaults when the user has never changed anything.
    ''' </summary>
    Public Sub New(ByVal associatedFile As String, ByVal settingsArgument As String)
        ' Apply settings in case none have been applied yet
        If Not My.Settings.UserModifiedSettings Then
            Dim SetRetriever As New DuoSettings(Me)
            SetRetriever.loadDefaultSettings()
        End If

        InitializeComponent()

        ' CallUpgrade is cleared after Upgrade, and that change is only persisted by
        ' My.Settings.Save in FormClosing, so Upgrade runs again on each start until the form
        ' closes normally.
        If My.Settings.CallUpgrade Then
            My.Settings.Upgrade()
            My.Settings.CallUpgrade = False
        End If

        ' An empty storage path falls back to the user's My Videos folder.
        If My.Settings.Storagepath = "" Then
            My.Settings.Storagepath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyVideos)
        End If

        Me.associatedFile = associatedFile
        Me.settingsArgument = settingsArgument
    End Sub

#Region "Frame and disposing"


    ''' <summary>
    ''' KeyPreview is set in Load, so these keys reach the form even while a child control has
    ''' focus. The NumPad keys control player 2 only when chkSync is off, because with sync on
    ''' player 2 follows player 1.
    ''' </summary>
    Private Sub FrmDuoMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode

            Case System.Windows.Forms.Keys.S
                VideoGrabber1.StopPlayer()
                e.Handled = True

            Case System.Windows.Forms.Keys.NumPad1
                If chkSync.Checked = False Then
                    VideoGrabber2.StopPlayer()
                    e.Handled = True
                End If

            ' Space toggles: any state other than playing, including stopped or paused, runs the
            ' player.
            Case System.Windows.Forms.Keys.Space
                If VideoGrabber1.PlayerState = TPlayerState.psPlaying Then
                    VideoGrabber1.PausePlayer()
                    e.Handled = True
                Else
                    VideoGrabber1.RunPlayer()
                    e.Handled = True
                End If

            Case System.Windows.Forms.Keys.NumPad0
                If chkSync.Checked = False Then
                    If VideoGrabber2.PlayerState = TPlayerState.psPlaying Then
                        VideoGrabber2.PausePlayer()
                        e.Handled = True
                    Else
                        VideoGrabber2.RunPlayer()
                        e.Handled = True
                    End If
                End If
        End Select

        ' Checked after the Select, since C has no case there. Modifiers must equal Control
        ' exactly, so Ctrl+Shift+C does not match.
        If e.KeyCode = Keys.C AndAlso e.Modifiers = Keys.Control Then
            VideoGrabber1.Stop()
            VideoGrabber2.Stop()
            VideoGrabber1.Cancel()
            VideoGrabber2.Cancel()
        End If
    End Sub


    Private Sub FrmDuoMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both controls get the licence string before any other setup here.
        VideoGrabber1.LicenseString = resolveLic()
        VideoGrabber2.LicenseString = resolveLic()
        Me.KeyPreview = True

        'Remove send tab if necessary

        If My.Settings.Enablestream = False Then
            ' With streaming disabled in settings, the send tab and its menu item are removed for
            ' this session.
            Tabcontrol1.TabPages.Remove(tabSend)
            LähetysToolStripMenuItem.Visible = False
        End If

        '1.Loads used locale strings
        Localize()

        '2. Read GUI languages to menu
        readGUILanguagesToMenu()

        ' The frame is set up after localisation and the language menu.
        CustomFrame()

        ' Sets the window caption through the native call.
        SetWindowText(Handle, "Pridelio Sign Lab")

    End Sub


    ''' <summary>
    ''' Works only on OS major version 6 or higher. It extends a 30-pixel glass band into the top of
    ''' the client area when desktop composition is on, and otherwise gives the form a light grey
    ''' background. Below version 6 nothing changes.
    ''' </summary>
    Private Sub CustomFrame()
        Dim compositionEnabled As Integer

        If Environment.OSVersion.Version.Major >= 6 Then

            myMargins.cxLeftWidth = 0
            myMargins.cxRightWidth = 0
            myMargins.cyTopHeight = 30
            myMargins.cyBottomHeight = 0

            ' compositionEnabled receives a non-zero value when composition is active.
            DwmIsCompositionEnabled(compositionEnabled)
            If compositionEnabled > 0 Then
                DwmExtendFrameIntoClientArea(Me.Handle, myMargins)
            Else
                ' No DWM
                Me.BackColor = Color.LightGray
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets both mute flags before anything can be played.
    ''' </summary>
    Private Sub FrmDuoMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        mute1 = False
        mute2 = False
        ' Shown fires only the first time the window shows, so associatedFile is opened once. A
        ' nonzero length counts as True.
        If associatedFile.Length() Then
            videoGrabber1_OpenAssociatedFile(associatedFile)
        End If
    End Sub

    Private Sub FrmDuoMain_Disposed(sender As Object, e As System.EventArgs) Handles MyBase.Disposed
    End Sub
    ''' <summary>
    ''' Both players are cancelled, then stopped, then settings are saved, so values changed during
    ''' the session (including CallUpgrade and Storagepath) persist.
    ''' </summary>
    Private Sub FrmDuoMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        VideoGrabber1.Cancel()
        VideoGrabber2.Cancel()

        VideoGrabber1.Stop()
        VideoGrabber2.Stop()
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Rebuilds rounded 4x4-corner clipping regions for pictureBox1 and panel6 on every paint, so
    ''' they follow size changes. Width and height are increased by one because a GDI round-rect
    ''' region excludes its right and bottom edges.
    ''' </summary>
    Private Sub FrmDuoMain_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim myBitmapRgn As IntPtr = CreateRoundRectRgn(0, 0, (Me.pictureBox1.Width) + 1, (Me.pictureBox1.Height) + 1, 4, 4)
        Me.pictureBox1.Region = System.Drawing.Region.FromHrgn(myBitmapRgn)
        ' Region.FromHrgn does not take ownership of the GDI handle, so the handle is deleted
        ' right after the Region is built.
        DeleteObject(myBitmapRgn)

        Dim myBitmapRgn2 As IntPtr = CreateRoundRectRgn(0, 0, (Me.panel6.Width) + 1, (Me.panel6.Height) + 1, 4, 4)
        Me.panel6.Region = System.Drawing.Region.FromHrgn(myBitmapRgn2)
        DeleteObject(myBitmapRgn2)

        ' Paints the top band black. Its height comes from myMargins.cyTopHeight, so it matches
        ' the glass area from CustomFrame; on systems where CustomFrame did not run it is 0 and
        ' nothing is drawn.
        Using myBrush = New SolidBrush(Color.Black)
            e.Graphics.FillRectangle(myBrush, 0, 0, Me.ClientSize.Width, Me.myMargins.cyTopHeight)
        End Using

    End Sub

    ' Max size 1200x660 ,max size in half-screen mode: 600x330
    Private Sub FrmDuoMain_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd

        ' A manual resize matches neither preset size, so both preset menu items are unticked.
        NäytäKokonaanToolStripMenuItem.Checked = False
        PuolitaToolStripMenuItem.Checked = False

        ' When the horizontal scrollbar shows, the form gets 20 more pixels of height (680 instead
        ' of 660) so the scrollbar does not cover content. Height is pinned to the maximum either
        ' way.
        If HorizontalScroll.Visible = True Then
            Me.MaximumSize = New Size(1200, 680)
            Me.Height = 680
        Else
            Me.MaximumSize = New Size(1200, 660)
            Me.Height = 660
        End If
    End Sub

#End Region
  

#Region "Vg1 events"
    'Events!

    Private Sub VideoGrabber1_OnRecordingStarted(ByVal sender As Object, ByVal e As VidGrab.TOnFileNotificationEventArgs) Handles VideoGrabber1.OnRecordingStarted
        ' Recording is signalled by a red status strip. OnRecordingCompleted restores the system
        ' colour.
        statuslabel1b.Text = StringEnum.loc.Text(StringEnum.TextId.staRecording, "Recording")
        StatusStrip1.BackColor = Color.IndianRed

    End Sub


    Private Sub VideoGrabber1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles VideoGrabber1.Load

        ' With On Error, a failing step jumps to Err, which reports it and resumes at the
        ' following statement, so one failing setup step does not skip the rest.
        On Error GoTo Err
        VideoGrabber1.SetVUMeterSetting(0, TVUMeterSetting.vmMasterOutput, VU1l.Handle)
        VideoGrabber1.SetLogoFromJPEGFile("sanakowave300.jpg")
        VideoGrabber1.FrameRate = My.Settings.Framerate
        'Looks for the "Stereo Mix" audio device so that the played back media can be mixed before sending. If there's: 

        VideoGrabber1.AudioInputLevel = 32767
        ' Maps the 0–32767 level range onto a 0–5 trackbar: 32768 / 6553.5 is about 5.0001, which
        ' becomes 5 in the integer trackbar value (32767 / 6553.5 is exactly 5).
        audiovol1 = 32768
        audiovol1 = audiovol1 / 6553.5
        trkVol1.Value = audiovol1

        ' The index is -1 when no device name matches. Audio mixing is offered only when such a
        ' device exists and PiP is enabled in settings.
        Dim device1 = VideoGrabber1.FindIndexInListByName(VideoGrabber1.AudioDevices, "Stereo Mix", True, True)
        If device1 > -1 And My.Settings.Enablepip Then
            chkMixaudio.Enabled = True
        Else
            chkMixaudio.Enabled = False
        End If


        ' Warns once at load when fewer than three audio renderers are listed. Playback setup
        ' still continues.
        If VideoGrabber1.AudioRenderersCount < 3 Then
            MsgBox(StringEnum.loc.Text(StringEnum.TextId.msgPlaybackDeviceNotAvailable, "It looks like there are no sound playback devices connected or enabled. This will have an effect on sound playback. Please connect or enable the speakers or headphones to hear the audio output."), , Application.ProductName)
        End If
        ' Exit Sub keeps normal flow from falling into the error block below.
        Exit Sub

Err:
        Errors()
        Resume Next


    End Sub


    Private Sub VideoGrabber1_OnDeviceLost(ByVal sender As Object, ByVal e As EventArgs) Handles VideoGrabber1.OnDeviceLost
        MsgBox(StringEnum.loc.Text(StringEnum.TextId.msgVideoDeviceError, "Device error, please check the device used as video source."), , Application.ProductName)

    End Sub

    Private Sub VideoGrabber1_OnDiskFull(ByVal sender As Object, ByVal e As EventArgs) Handles VideoGrabber1.OnDiskFull
        MsgBox(StringEnum.loc.Text(StringEnum.TextId.msgOutOfStorageSpace, "Out of storage space on the target disk - recording has been stopped. Free some space by deleting unnecessary files and try again."), , StringEnum.loc.Text(StringEnum.TextId.msgTitleOutofStorageSpace, "Out of storage space"))
    End Sub


    ''' <summary>
    ''' Collects window names for the window selector. Unnamed windows are skipped, and names that
    ''' arrive while no selector exists are dropped.
    ''' </summary>
    Private Sub VideoGrabber1_OnEnumerateWindows(ByVal sender As Object, ByVal e As VidGrab.TOnEnumerateWindowsEventArgs) Handles VideoGrabber1.OnEnumerateWindows
        If e.windowName = "" Then
            Exit Sub
        End If
        If IsNothing(myWindowSelector1) Then
            Exit Sub
        End If
        myWindowSelector1.AddWindowName(e.windowName)

    End Sub

  
    ''' <summary>
    ''' Keys typed while the video window has focus. Same as the form's S and Space handling for
    ''' player 1, plus fast-forward and rewind.
    ''' </summary>
    Private Sub VideoGrabber1_OnKeyPress(ByVal sender As Object, ByVal e As VidGrab.TOnVideoKeyPressEventArgs) Handles VideoGrabber1.OnKeyPress
        Select Case e.key
            Case "S"c
                VideoGrabber1.StopPlayer()

            Case " "c
                If VideoGrabber1.PlayerState = TPlayerState.psPlaying Then
                    VideoGrabber1.PausePlayer()
                Else
                    VideoGrabber1.RunPlayer()
                End If

            Case "F"c
                VideoGrabber1.FastForwardPlayer()
            Case "R"c
                VideoGrabber1.RewindPlayer()
        End Select
    End Sub


    Private Sub VideoGrabber1_OnLog(ByVal sender As Object, ByVal e As VidGrab.TOnLogEventArgs) Handles VideoGrabber1.OnLog
    End Sub


    Private Sub VideoGrabber1_OnNoVideoDevices(ByVal sender As Object, ByVal e As EventArgs) Handles VideoGrabber1.OnNoVideoDevices
        MsgBox(StringEnum.loc.Text(StringEnum.TextId.msgVideoDeviceError, "Device error, please check the device used as video source."), , Application.ProductName)
    End Sub

    ''' <summary>
    ''' On the trim tab TrackBar1 is left alone, because the trim trackbars handle that view.
    ''' Elsewhere the bar jumps to its end and the label reads duration/duration.
    ''' </summary>
    Private Sub VideoGrabber1_OnPlayerEndOfStream(ByVal sender As Object, ByVal e As EventArgs) Handles VideoGrabber1.OnPlayerEndOfStream
        If Not Tabcontrol1.SelectedTab Is tabTrim Then
            TrackBar1.Value = TrackBar1.Maximum
            lblDuration1.Text = v1dur_form & "/" & v1dur_form
        End If

    End Sub

    ''' <summary>
    ''' Example: PlayerDuration 1,234,000,000 gives 123.4, which rounds to 123 seconds and is shown
    ''' as "00:02:03", and TrackBar1 covers 0–123. The HH format shows hour of day, so a duration of
    ''' 24 hours or more wraps around.
    ''' </summary>
    Private Sub VideoGrabber1_OnPlayerOpened(ByVal sender As Object, ByVal e As EventArgs) Handles VideoGrabber1.OnPlayerOpened

        v1duration = VideoGrabber1.PlayerDuration / multiplier
        v1duration = Math.Round(v1duration)
        v1dur_form = Format(DateTime.FromOADate(v1duration / 86400), "HH:mm:ss")
        lblDuration1.Text = v1dur_form
        scale1 = Int(v1duration)
        TrackBar1.SetRange(0, scale1)
        ' As on Windows, a position past the new end moves to it; Mono's SetRange leaves it there.
        TrackBar1.Value = Math.Min(TrackBar1.Value, scale1)


        ' A video codec of "n/a" is treated as audio-only. The audio picture is shown, the
        ' remove-audio/remove-video options are locked, and remove-video is ticked.
        If VideoGrabber1.PlayerVideoCodec = "n/a" Then
            pictAudio1.Visible = True
            chkPoistaaanet.Enabled = False
            chkPoistavideo.Enabled = False
            chkPoistavideo.Checked = True

        Else
            pictAudio1.Visible = False
            chkPoistaaanet.Enabled = True
            chkPoistavideo.Enabled = True
        End If

        ' On the trim tab both trim handles are reset to the full file (start 0, end scale1), and
        ' trimstart/trimstop are taken from them.
        If Tabcontrol1.SelectedTab Is tabTrim Then

            TrackBar3.SetRange(0, scale1)
            TrackBar4.SetRange(0, scale1)
            TrackBar4.Value = scale1
            TrackBar3.Value = 0
            lblAlkuaika.Text = "00:00:00"
            lblKestoaika.Text = v1dur_form
            lblLoppuaika.Text = v1dur_form

            trimstart = TrackBar3.Value
            trimstop = TrackBar4.Value

        End If


    End Sub

    ''' <summary>
    ''' After re-encoding, the progress UI is hidden and reset, all trim labels and options are
    ''' cleared, and the save button is disabled until a new trim is set. On the capture tab the
    ''' camera preview is started again.
    ''' </summary>
    Private Sub VideoGrabber1_OnReencodingCompleted(ByVal sender As Object, ByVal e As VidGrab.TOnSourceFileToDestFileCompletedEventArgs) Handles VideoGrabber1.OnReencodingCompleted

        lblSaving.Text = StringEnum.loc.Text(StringEnum.TextId.staSaveComplete, "Save complete")
        statuslabel1b.Text = StringEnum.loc.Text(StringEnum.TextId.staRecReady, "Recording ready")

        lblSaving.Visible = False
        ProgressBar1.Visible = False
        ProgressBar1.Value = 0

        chkPoistaaanet.Enabled = False
        chkPoistavideo.Enabled = False

        If Tabcontrol1.SelectedTab Is tabTrim Then
            btnOpenfile1.Visible = True

        ElseIf (Tabcontrol1.SelectedTab Is tabCapture) Then
            btnOpenfile1.Visible = False
            VideoGrabber1.StartPreview()
        End If

        lblAlkuaika.ForeColor = Color.Gray
        lblLoppuaika.ForeColor = Color.Gray
        lblAlkuaika.Text = "00:00:00"
        lblLoppuaika.Text = "00:00:00"
        lblKestoaika.Text = "00:00:00"


        chkPoistaaanet.Checked = False
        chkPoistavideo.Checked = False
        chkPoistaaanet.Enabled = False
        chkPoistavideo.Enabled = False

        btnTallenna.Enabled = False
    End Sub

    Private Sub VideoGrabber1_OnReencodingProgress(ByVal sender As Object, ByVal e As VidGrab.TOnProgressEventArgs) Handles VideoGrabber1.OnReencodingProgress
        ' Int truncates the percentage (57.9 shows as 57). ProgressBar.Value accepts only
        ' Minimum..Maximum, so a value outside 0–100 would throw.
        ProgressBar1.Value = Int(e.percent)
        lblSaving.Text = String.Format(StringEnum.loc.Text(StringEnum.TextId.staSavingCompressingPercent, "Saving / Compressing... {0} % completed"), ProgressBar1.Value)

    End Sub

    Private Sub VideoGrabber1_OnReencodingStarted(ByVal sender As Object, ByVal e As VidGrab.TOnSourceFileToDestFileStartedEventArgs) Handles VideoGrabber1.OnReencodingStarted

        lblSaving.Text = StringEnum.loc.Text(StringEnum.TextId.staSavingCompressing, "Saving / Compressing...")
        statuslabel1b.Text = StringEnum.loc.Text(StringEnum.TextId.staRecording, "Recording")

        lblSaving.Visible = True
        ProgressBar1.Visible = True

    End Sub

    ''' <summary>
    ''' Keeps the status text and the open-file button in step with player 1. The button shows only
    ''' when nothing is playing, paused or reversing, and in the closed state only on the play and
    ''' trim tabs.
    ''' </summary>
    Private Sub VideoGrabber1_OnPlayerStateChanged(ByVal sender As Object, ByVal e As VidGrab.TOnPlayerStateChangedEventArgs) Handles VideoGrabber1.OnPlayerStateChanged

        Select Case VideoGrabber1.PlayerState
            Case TPlayerState.psClosed
                If (Tabcontrol1.SelectedTab Is tabPlay Or Tabcontrol1.SelectedTab Is tabTrim) Then
                    btnOpenfile1.Visible = True
                Else
                    btnOpenfile1.Visible = False
                End If

            Case TPlayerState.psStopped
                Me.statuslabel1b.Text = StringEnum.loc.Text(StringEnum.TextId.staStopped, "Stopped")
                btnOpenfile1.Visible = True

            Case TPlayerState.psPaused
                Me.statuslabel1b.Text = StringEnum.loc.Text(StringEnum.TextId.staPaused, "Paused")
                btnOpenfile1.Visible = False

            Case TPlayerState.psPlaying
                Me.statuslabel1b.Text = StringEnum.loc.Text(StringEnum.TextId.staPlaying, "Playing")
                btnOpenfile1.Visible = False

            Case TPlayerState.psReversing
                Me.statuslabel1b.Text = StringEnum.loc.Text(StringEnum.TextId.staReversing, "Reversing")
                btnOpenfile1.Visible = False

            Case Else
                statuslabel1b.Text = "--"
                btnOpenfile1.Visible = True
        End Select

    End Sub

    ''' <summary>
    ''' PlayerTimePosition is truncated, scaled to seconds and rounded. For example 456,789,000
    ''' gives 45.6789, so the bar is set to 46 and the label reads "00:00:46/" followed by the
    ''' duration.
    ''' </summary>
    Private Sub VideoGrabber1_OnPlayerUpdateTrackbarPosition(ByVal sender As Object, ByVal e As VidGrab.TOnFrameProgressEventArgs) Handles VideoGrabber1.OnPlayerUpdateTrackbarPosition

        position1 = Math.Round(Int(VideoGrabber1.PlayerTimePosition) / multiplier)
        TrackBar1.Value = position1

      
        Dim position1_form = Format(DateTime.FromOADate(position1 / 86400), "HH:mm:ss")

        lblDuration1.Text = position1_form & "/" & v1dur_form


    End Sub

    Private Sub VideoGrabber1_OnPreviewStarted(ByVal sender As Object, ByVal e As EventArgs) Handles VideoGrabber1.OnPreviewStarted
        statuslabel1b.Text = StringEnum.loc.Text(StringEnum.TextId.staPreview, "Preview")
    End Sub

    Private Sub VideoGrabber1_OnRecordingCompleted(ByVal sender As Object, ByVal e As VidGrab.TOnRecordingCompletedEventArgs) Handles VideoGrabber1.OnRecordingCompleted
        statuslabel1b.Text = StringEnum.loc.Text(StringEnum.TextId.staRecReady, "Recording ready")
        StatusStrip1.BackColor = SystemColors.Control
    End Sub


    Private Sub VideoGrabber1_OnRecordingPaused(ByVal sender As Object, ByVal e As EventArgs) Handles VideoGrabber1.OnRecordingPaused
        statuslabel1b.Text = StringEnum.loc.Text(StringEnum.TextId.staPaused, "Paused")
        StatusStrip1.BackColor = Color.HotPink

    End Sub

    ''' <summary>
    ''' When recstart is set, recording resumes, and with chkSyncRec player 2 starts at the same
    ''' moment so the two line up. Otherwise the pending recording is stopped and the preview
    ''' restarted.
    ''' </summary>
    Private Sub VideoGrabber1_OnRecordingReadyToStart(ByVal sender As Object, ByVal e As EventArgs) Handles VideoGrabber1.OnRecordingReadyToStart
        If recstart = True Then
            VideoGrabber1.ResumeRecording()
            If chkSyncRec.Checked Then
                VideoGrabber2.RunPlayer()
            End If

        Else
            VideoGrabber1.StopRecording()

            VideoGrabber1.StartPreview()

        End If
    End Sub


    ''' <summary>
    ''' The player is closed first so the new file name applies to a fresh open. OpenPlayer then
    ''' leads to OnPlayerOpened, which sets duration and ranges. Any exception is shown in full
    ''' instead of being passed on.
    ''' </summary>
    Private Sub videoGrabber1_OpenAssociatedFile(ByVal filePath As String)
        Try
            VideoGrabber1.ClosePlayer()
            VideoGrabber1.PlayerFileName = filePath
            Me.statuslabel1a.Text = VideoGrabber1.PlayerFileName
            VideoGrabber1.OpenPlayer()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

#End Region

#Region "Vg2 events"
    Private Sub VideoGrabber2_OnDVDiscontinuity(ByVal sender As Object, ByVal e As VidGrab.TOnDVDiscontinuityEventArgs) Handles VideoGrabber2.OnDVDiscontinuity

    End Sub

    ''' <summary>
    ''' Same as player 1's handler, but it feeds myWindowSelector2.
    ''' </summary>
    Private Sub VideoGrabber2_OnEnumerateWindows(ByVal sender As Object, ByVal e As VidGrab.TOnEnumerateWindowsEventArgs) Handles VideoGrabber2.OnEnumerateWindows
        If e.windowName = "" Then
            Exit Sub
        End If
        If IsNothing(myWindowSelector2) Then
            Exit Sub
        End If
        myWindowSelector2.AddWindowName(e.windowName)
    End Sub

    ''' <summary>
    ''' Mirrors player 1's key handling for player 2.
    ''' </summary>
    Private Sub VideoGrabber2_OnKeyPress(ByVal sender As Object, ByVal e As VidGrab.TOnVideoKeyPressEventArgs) Handles VideoGrabber2.OnKeyPress
        Select Case e.key
            Case "S"c
                VideoGrabber2.StopPlayer()

            Case " "c
                If VideoGrabber2.PlayerState = TPlayerState.psPlaying Then
                    VideoGrabber2.PausePlayer()
                Else
                    VideoGrabber2.RunPlayer()
                End If

            Case "F"c
                VideoGrabber2.FastForwardPlayer()
            Case "R"c
                VideoGrabber2.RewindPlayer()
        End Select
    End Sub

    ''' <summary>
    ''' Same seconds conversion as player 1. For example, 600,000,000 gives 60 seconds, "00:01:00",
    ''' and a TrackBar2 range of 0–60.
    ''' </summary>
    Private Sub VideoGrabber2_OnPlayerOpened(ByVal sender As Object, ByVal e As EventArgs) Handles VideoGrabber2.OnPlayerOpened
        v2duration = VideoGrabber2.PlayerDuration / multiplier
        v2duration = Math.Round(v2duration)
        v2dur_form = Format(DateTime.FromOADate(v2duration / 86400), "HH:mm:ss")
        lblDuration2.Text = v2dur_form

        scale2 = Int(v2duration)
        TrackBar2.SetRange(0, scale2)

        If VideoGrabber2.PlayerVideoCodec = "n/a" Then
            pictAudio.Visible = True
        Else
            pictAudio.Visible = False
        End If

    End Sub

    Private Sub VideoGrabber2_OnPreviewStarted(ByVal sender As Object, ByVal e As EventArgs) Handles VideoGrabber2.OnPreviewStarted
        ' While player 2 shows a live preview, its open-file button is hidden.
        btnOpenfile2.Visible = False

    End Sub


    ''' <summary>
    ''' Sets the logo and the same 0–5 volume start as player 1. There is no VU meter or audio
    ''' device setup here. Errors are reported and setup resumes at the next statement.
    ''' </summary>
    Private Sub VideoGrabber2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles VideoGrabber2.Load

        On Error GoTo Err
        VideoGrabber2.SetLogoFromJPEGFile("sanakowave300.jpg")
        audiovol2 = 32768
        audiovol2 = audiovol2 / 6553.5
        trkVol2.Value = audiovol2

        Exit Sub

Err:
        Errors()
        Resume Next

    End Sub


    ''' <summary>
    ''' Like player 1's state handler. On the send tab with a video or screen source selected, the
    ''' open-file button stays hidden even when closed or stopped, since the source there is not a
    ''' file. Reversing changes only the status text.
    ''' </summary>
    Private Sub VideoGrabber2_OnPlayerStateChanged(ByVal sender As Object, ByVal e As VidGrab.TOnPlayerStateChangedEventArgs) Handles VideoGrabber2.OnPlayerStateChanged

        Select Case VideoGrabber2.PlayerState
            Case TPlayerState.psClosed
                btnOpenfile2.Visible = True

                If (rbtnVideoSource.Checked = True Or rbtnScreenSource.Checked = True) And Tabcontrol1.SelectedTab Is tabSend Then
                    btnOpenfile2.Visible = False
                End If
            
            Case TPlayerState.psStopped
                statuslabel2b.Text = StringEnum.loc.Text(StringEnum.TextId.staStopped, "Stopped")
                btnOpenfile2.Visible = True

                If (rbtnVideoSource.Checked = True Or rbtnScreenSource.Checked = True) And Tabcontrol1.SelectedTab Is tabSend Then

                    btnOpenfile2.Visible = False


                End If

            Case TPlayerState.psPaused
                statuslabel2b.Text = StringEnum.loc.Text(StringEnum.TextId.staPaused, "Paused")
                btnOpenfile2.Visible = False

            Case TPlayerState.psPlaying
                statuslabel2b.Text = StringEnum.loc.Text(StringEnum.TextId.staPlaying, "Playing")
                btnOpenfile2.Visible = False
            Case TPlayerState.psReversing
                statuslabel2b.Text = StringEnum.loc.Text(StringEnum.TextId.staReversing, "Reversing")
            Case Else
                statuslabel2b.Text = "--"
                btnOpenfile2.Visible = True
        End Select

    End Sub

    Private Sub VideoGrabber2_OnPlayerBufferingData(ByVal sender As Object, ByVal e As VidGrab.TOnPlayerBufferingDataEventArgs) Handles VideoGrabber2.OnPlayerBufferingData
        statuslabel2b.Text = StringEnum.loc.Text(StringEnum.TextId.staReceivingData, "Receiving data")
    End Sub


    Private Sub VideoGrabber2_OnLog(ByVal sender As Object, ByVal e As VidGrab.TOnLogEventArgs) Handles VideoGrabber2.OnLog
    End Sub

    Private Sub VideoGrabber2_OnPlayerUpdateTrackbarPosition(ByVal sender As Object, ByVal e As VidGrab.TOnFrameProgressEventArgs) Handles VideoGrabber2.OnPlayerUpdateTrackbarPosition
        position2 = Math.Round(Int(VideoGrabber2.PlayerTimePosition) / multiplier)
        TrackBar2.Value = position2


        Dim position2_form = Format(DateTime.FromOADate(position2 / 86400), "HH:mm:ss")

        lblDuration2.Text = position2_form & "/" & v2dur_form

    End Sub

    ''' <summary>
    ''' At the end of a stream while streaming, the whole player is stopped and the streaming flag
    ''' and status cleared. When synced, TrackBar2 is disabled, so it is only snapped to its end
    ''' when chkSync is off.
    ''' </summary>
    Private Sub VideoGrabber2_OnPlayerEndOfStream(ByVal sender As Object, ByVal e As EventArgs) Handles VideoGrabber2.OnPlayerEndOfStream

        If streaming = True Then
            VideoGrabber2.Stop()
            streaming = False
            statuslabel2a.Text = StringEnum.loc.Text(StringEnum.TextId.staNoFile, "No file")
            statuslabel2b.Text = StringEnum.loc.Text(StringEnum.TextId.staStopped, "Stopped")
        End If

        If chkSync.Checked = False Then
            TrackBar2.Value = TrackBar2.Maximum
            lblDuration2.Text = v2dur_form & "/" & v2dur_form
        End If
    End Sub

    Private Sub videoGrabber2_OpenAssociatedFile(ByVal filePath As String)
        Try
            VideoGrabber2.ClosePlayer()
            VideoGrabber2.PlayerFileName = filePath
            Me.statuslabel2a.Text = VideoGrabber2.PlayerFileName
            VideoGrabber2.OpenPlayer()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub



#End Region

    'GUI-
#Region "GUI readers & setters"
    ''' <summary>
    ''' Ticking makes player 1 the master and player 2 its slave, and disables player 2's own
    ''' controls. The frame positions at that moment are stored in v1offset/v2offset. Unticking ends
    ''' sync, zeroes both offsets and re-enables the controls.
    ''' </summary>
    Private Sub chkSync_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSync.CheckedChanged
        If chkSync.Checked = True Then
            VideoGrabber2.Synchronized = True
            VideoGrabber2.SynchronizationRole = TSynchronizationRole.srSlave
            VideoGrabber1.Synchronized = True
            VideoGrabber1.SynchronizationRole = TSynchronizationRole.srMaster
            TrackBar2.Enabled = False
            btnPlay2.Enabled = False
            btnPause2.Enabled = False
            btnStop2.Enabled = False
            btnPlayslow2.Enabled = False
            btnPlusv2.Enabled = False
            v1offset = VideoGrabber1.PlayerFramePosition
            v2offset = VideoGrabber2.PlayerFramePosition
        Else
            VideoGrabber2.Synchronized = False
            VideoGrabber1.Synchronized = False
            v1offset = 0
            v2offset = 0
            TrackBar2.Enabled = True
            btnPlay2.Enabled = True
            btnPause2.Enabled = True
            btnStop2.Enabled = True
            btnPlayslow2.Enabled = True
            btnPlusv2.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Overlays player 2 onto player 1 at the bottom-right corner, sized by trkPipsize. For audio
    ''' sources the tick is refused.
    ''' </summary>
    Private Sub chkPip_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPip.CheckedChanged
        If rbtnAudio.Checked = True Then
            ' Unticking the box runs this handler again, which must not refuse a second time.
            If chkPip.Checked = False Then Exit Sub
            chkPip.CheckState = CheckState.Unchecked
            MsgBox(StringEnum.loc.Text(StringEnum.TextId.msgPipNotAvailableForAudio, "PiP cannot be used for audio files."), , Application.ProductName)

        Else

            Dim height1, width1, heightPip, widthPip, yPip, xPip As Long
            ' Slider value 0 becomes 0.6 and 3 becomes 2.5. Other values are used as they are.
            Dim pipScale As Single = trkPipsize.Value

            If pipScale = 0 Then pipScale = 0.6
            If pipScale = 3 Then pipScale = 2.5

            ' Player 1 is stopped before its dimensions are read and the mixer is reconfigured.
            ' The preview is started again at the end.
            VideoGrabber1.StopPlayer()
            height1 = VideoGrabber1.VideoHeight
            width1 = VideoGrabber1.VideoWidth

            ' Each side is the main video's side / 2.5 × scale. For a 1280×720 video at scale 1
            ' the overlay is 512×288.
            heightPip = height1 / 2.5 * pipScale
            widthPip = width1 / 2.5 * pipScale

            ' Below full size the overlay sits 5 px from the right and bottom edges: x = 1280 −
            ' 517 = 763, y = 720 − 293 = 427. At scale 2.5 it fills the frame at 0,0 with no
            ' margin.
            If pipScale <> 2.5 Then
                yPip = height1 - (heightPip + 5)
                xPip = width1 - (widthPip + 5)
            Else
                yPip = height1 - heightPip
                xPip = width1 - widthPip
            End If

            ' The size slider is locked while PiP is on, so the overlay layout cannot drift from
            ' the slider. The same geometry is passed when switching it off.
            If chkPip.Checked = True Then

                VideoGrabber1.Mixer_SetupPIPFromSource(VideoGrabber2.UniqueID, 0, 0, 0, 0, True, xPip, yPip, widthPip, heightPip, False)
                trkPipsize.Enabled = False

            Else

                VideoGrabber1.Mixer_SetupPIPFromSource(VideoGrabber2.UniqueID, 0, 0, 0, 0, False, xPip, yPip, widthPip, heightPip, False)
                trkPipsize.Enabled = True

            End If


            VideoGrabber1.StartPreview()

        End If
    End Sub

    ''' <summary>
    ''' Has an effect only while recstart is set. Ticking hides player 1's display and unticking
    ''' shows it again.
    ''' </summary>
    Private Sub chkVisible_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVisible.CheckedChanged
        If recstart Then
            If chkVisible.Checked = True Then
                VideoGrabber1.Display_Visible = False
            Else
                VideoGrabber1.Display_Visible = True
            End If
        End If
    End Sub
    Private Sub chkMirror_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMirror.CheckedChanged
        If chkMirror.Checked Then
            VideoGrabber1.VideoProcessing_Rotation = VidGrab.TVideoRotation.vrMirror
        Else
            VideoGrabber1.VideoProcessing_Rotation = VidGrab.TVideoRotation.vrNone
        End If
        ' The preview is stopped and started again, so the capture picks up the new rotation
        ' setting.
        VideoGrabber1.StopPreview()
        VideoGrabber1.StartPreview()
    End Sub

#End Region
End Class
