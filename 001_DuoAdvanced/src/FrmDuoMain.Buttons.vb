' Event handlers of the main form drive two VideoGrabber components. VideoGrabber1 plays, records
' and trims the left-hand media, and VideoGrabber2 plays a second file, captures a window or acts
' as a network streaming server. The handlers share form fields: the playing/paused/stopped flags,
' recstart/recaudio/recpaused for recording, streaming/transmit for sending, mute1/mute2, and the
' trim range trimstart/trimstop, so what one button sets decides what another does. The open-file
' buttons only configure and show dialogs, and the left file is actually loaded in
' OpenFileDialog1_FileOk. btnGotransmit_Click passes the playing file and its position to
' btnPlay2b_Click through filePreset, fileNamePreset and startStreamFrom.
Imports System.Configuration
Imports System.IO
Imports System.Threading
Imports Microsoft.Win32

Partial Public Class FrmDuoMain
    Inherits System.Windows.Forms.Form

#Region "Muu koodi"

    ''' <summary>
    ''' Builds a multi-line report: the component version first, then the video and audio codec of
    ''' the left player (VideoGrabber1) and of the right player (VideoGrabber2). Each label comes
    ''' from StringEnum.loc, with an inline fallback text.
    ''' </summary>
    Private Sub TeknisiäTietojaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TeknisiäTietojaToolStripMenuItem.Click
        Dim tietoa As String
        tietoa = StringEnum.loc.Text(StringEnum.TextId.labelVideoComponent, "Video component:") & vbNewLine & VideoGrabber1.Version & vbNewLine & vbNewLine
        tietoa &= StringEnum.loc.Text(StringEnum.TextId.labelVideoCodecLeft, "Video codec left:") & " " & VideoGrabber1.PlayerVideoCodec & vbNewLine
        tietoa &= StringEnum.loc.Text(StringEnum.TextId.labelAudioCodecLeft, "Audio codec left:") & " " & VideoGrabber1.PlayerAudioCodec & vbNewLine
        tietoa &= StringEnum.loc.Text(StringEnum.TextId.labelVideoCodecRight, "Video codec right:") & " " & VideoGrabber2.PlayerVideoCodec & vbNewLine
        tietoa &= StringEnum.loc.Text(StringEnum.TextId.labelAudioCocecRight, "Audio codec reft:") & " " & VideoGrabber2.PlayerAudioCodec

        MsgBox(tietoa, MsgBoxStyle.OkOnly, StringEnum.loc.Text(StringEnum.TextId.msgTitleTechInfo, "Technical details"))
        tietoa = ""
    End Sub

    ''' <summary>
    ''' Switches to the trim tab and clears the check marks of the three other mode menu items.
    ''' </summary>
    Private Sub MuokkausToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MuokkausToolStripMenuItem.Click
        Tabcontrol1.SelectedTab = tabTrim
        ToistoToolStripMenuItem.CheckState = CheckState.Unchecked
        LähetysToolStripMenuItem.CheckState = CheckState.Unchecked
        TallennusToolStripMenuItem.CheckState = CheckState.Unchecked
    End Sub

    Private Sub LicensesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LicensesToolStripMenuItem.Click
        'Starts the licensing manager, its path is set in app.config
        Dim defaultLicenseManager As String = ".\Licenses.exe"
        Dim psi As New ProcessStartInfo()
        Dim licensesFileName As String = System.Configuration.ConfigurationManager.AppSettings("LicensesManager")
        Try
            ' AppSettings returns Nothing when the LicensesManager key is absent, and in that case
            ' the relative default path is launched instead.
            psi.FileName = IIf(IsNothing(licensesFileName), defaultLicenseManager, licensesFileName)
            ' The active culture ID is passed as a culture= argument to the launched program.
            psi.Arguments = "culture=" & StringEnum.loc.CultureID
            System.Diagnostics.Process.Start(psi)
        Catch ex As Exception
            ' Every exception from the launch is caught here, so a failed start shows a warning
            ' box that includes psi.FileName and the exception message instead of propagating.
            MessageBox.Show(String.Format(StringEnum.loc.Text(StringEnum.TextId.msgLaunchFailed) & vbCrLf & vbCrLf & "{1}", psi.FileName, ex.Message), StringEnum.loc.Text(StringEnum.TextId.msgTitleError), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub StopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopToolStripMenuItem.Click
        Dim vastaus As MsgBoxResult
        vastaus = MsgBox(StringEnum.loc.Text(StringEnum.TextId.msgCancelAllNote, "Do you want to cancel all functions in action (i.e. playback, recording and compression)? You can also cancel the functions with Ctrl+C keyboard shortcut."), vbOKCancel, StringEnum.loc.Text(StringEnum.TextId.msgTitleNote, "Note"))
        ' Nothing is touched unless the user answers OK. Both grabbers are then cancelled first
        ' and only afterwards stopped, in the same order for each.
        If vastaus = MsgBoxResult.Ok Then
            VideoGrabber1.Cancel()
            VideoGrabber2.Cancel()
            VideoGrabber1.Stop()
            VideoGrabber2.Stop()
        End If
    End Sub

    ''' <summary>
    ''' The parent language menu item is the one listed in Handles, and a click on it exits at once.
    ''' Only an item whose Tag holds a GUILanguageInfo goes on to switch the language.
    ''' </summary>
    Private Sub GuiLanguageClickHandler(sender As Object, e As EventArgs) Handles UserInterfaceLanguageToolStripMenuItem.Click
        Dim menuItem As ToolStripMenuItem = sender
        If menuItem.Equals(UserInterfaceLanguageToolStripMenuItem) Then
            Exit Sub
        End If
        ' Tag must hold a GUILanguageInfo, or this conversion fails.
        Dim lang_info As GUILanguageInfo = menuItem.Tag
        ' Replaces the shared localizer, so every later StringEnum.loc.Text call, including those
        ' in Localize(), reads the newly chosen resx file.
        StringEnum.loc = New Localization(lang_info.resx_file)
        ' Only the file name, without its folder, is stored under the user preferences key, so the
        ' choice is kept for later runs.
        Registry.SetValue(userPrefsKey, rvalGuiResx, Path.GetFileName(lang_info.resx_file))
        ' Only a non-neutral entry changes the thread's CurrentCulture; a neutral one leaves
        ' formatting as it was.
        If Not lang_info.isneutral Then
            Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(lang_info.culture_identifier)
        End If
        ' Localize runs last, so it sees both the new localizer and the new culture.
        Localize()

    End Sub
    Private Sub btnOpenfile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenfile1.Click
        ' When any statement fails, control goes to Virhe, Errors() is called, and Resume Next
        ' continues at the statement after the failing one, so one failed property set does not
        ' keep the dialog from opening.
        On Error GoTo Virhe

        OpenFileDialog1.Title = StringEnum.loc.Text(StringEnum.TextId.titleOpenFile, "Open file")
        ' filepath1 is updated in OpenFileDialog1_FileOk, so the dialog reopens in the folder of
        ' the last file chosen for the left player.
        OpenFileDialog1.InitialDirectory = filepath1
        OpenFileDialog1.Filter = StringEnum.loc.Text(StringEnum.TextId.filterOpenVideoAudio, "Video and audio files |*.avi;*.mpg;*.mpeg;*.wmv;*.asf;*.flv;*.mov;*.vob;*.mp4;*.wav;*.mp3;*.m4v")

        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        ' The dialog result is ignored here; the file is loaded by the FileOk handler, which runs
        ' only when the user confirms a file.
        OpenFileDialog1.ShowDialog()

        Exit Sub
Virhe:
        Errors()
        Resume Next
    End Sub

    ''' <summary>
    ''' Mirror of btnOpenfile1_Click for the right player, using OpenFileDialog2 and filepath2 as
    ''' the start folder.
    ''' </summary>
    Private Sub btnOpenfile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenfile2.Click
        On Error GoTo Virhe

        OpenFileDialog2.Title = StringEnum.loc.Text(StringEnum.TextId.titleOpenFile, "Open file")
        OpenFileDialog2.InitialDirectory = filepath2
        OpenFileDialog2.Filter = StringEnum.loc.Text(StringEnum.TextId.filterOpenVideoAudio, "Video and audio files |*.avi;*.mpg;*.mpeg;*.wmv;*.asf;*.flv;*.mov;*.vob;*.mp4;*.wav;*.mp3;*.m4v")

        OpenFileDialog2.FilterIndex = 1
        OpenFileDialog2.FileName = ""
        OpenFileDialog2.ShowDialog()

        Exit Sub
Virhe:
        Errors()
        Resume Next
    End Sub

    Private Sub btnPlay1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay1.Click
        ' When sync is on and playback was stopped, both players seek back to their offsets so
        ' they start aligned. After a pause, play resumes from the current frame without seeking,
        ' and only VideoGrabber1 is started here.
        If chkSync.Checked = True And stopped = True Then
            VideoGrabber1.PlayerFramePosition = v1offset
            VideoGrabber2.PlayerFramePosition = v2offset
        End If
        ' The speed ratio goes back to normal because btnPlayslow1 may have left it at 0.5.
        VideoGrabber1.PlayerSpeedRatio = 1
        VideoGrabber1.RunPlayer()

        ' Every handler in this file that changes the playing/paused/stopped flags sets exactly
        ' one of them True.
        playing = True
        paused = False
        stopped = False
    End Sub

    Private Sub btnPause1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPause1.Click
        VideoGrabber1.PausePlayer()
        ' Pausing the left player also sets VideoGrabber2's speed back to 1, which undoes the 0.5
        ' ratio the synced slow button may have set.
        VideoGrabber2.PlayerSpeedRatio = 1
        playing = False
        paused = True
        stopped = False
    End Sub

    Private Sub btnStop1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop1.Click
        VideoGrabber1.StopPlayer()
        VideoGrabber2.PlayerSpeedRatio = 1
        ' After stopping, the player rewinds to v1offset rather than to frame 0, so the next play
        ' and the sync seek start from the same point.
        VideoGrabber1.PlayerFramePosition = v1offset
        ' The duration is scaled from player units by multiplier and then rounded. Math.Round
        ' rounds halves to even, so 12.6 becomes 13 and 12.5 becomes 12.
        v1duration = VideoGrabber1.PlayerDuration / multiplier
        v1duration = Math.Round(v1duration)
        playing = False
        paused = False
        stopped = True
    End Sub

    Private Sub btnPlayslow1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayslow1.Click
        ' With sync on, the right player gets the same half speed, but only VideoGrabber1 is
        ' actually run here.
        VideoGrabber1.PlayerSpeedRatio = 0.5
        VideoGrabber1.RunPlayer()
        If chkSync.Checked = True Then
            VideoGrabber2.PlayerSpeedRatio = 0.5
        Else
            VideoGrabber2.PlayerSpeedRatio = 1
        End If
        playing = True
        paused = False
        stopped = False
    End Sub

    ''' <summary>
    ''' Starts the right player only, with no offset seek and no sync handling, unlike btnPlay1.
    ''' </summary>
    Private Sub btnPlay2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay2.Click
        VideoGrabber2.PlayerSpeedRatio = 1
        VideoGrabber2.RunPlayer()
        playing = True
        paused = False
        stopped = False
    End Sub

    Private Sub btnPlayslow2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayslow2.Click
        VideoGrabber2.PlayerSpeedRatio = 0.5
        VideoGrabber2.RunPlayer()
    End Sub

    Private Sub btnPause2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPause2.Click
        VideoGrabber2.PausePlayer()
        playing = False
        paused = True
        stopped = False
    End Sub

    Private Sub btnStop2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop2.Click
        Dim vastaus As Integer
        ' While streaming, stopping needs confirmation, and Cancel leaves the stream running. This
        ' branch resets the labels but leaves the playing/paused/stopped flags unchanged.
        If streaming Then
            vastaus = MsgBox(StringEnum.loc.Text(StringEnum.TextId.msgWannaStopReceive), MsgBoxStyle.OkCancel, StringEnum.loc.Text(StringEnum.TextId.msgTitleStopReceive, "Stop receiving"))
            If vastaus = MsgBoxResult.Cancel Then Exit Sub
            VideoGrabber2.Stop()
            streaming = False
            statuslabel2a.Text = StringEnum.loc.Text(StringEnum.TextId.staNoFile, "No file")
            statuslabel2b.Text = StringEnum.loc.Text(StringEnum.TextId.staStopped, "Stopped")
        Else
            ' When not streaming, the file player is stopped, the seek bar is reset, and
            ' v2duration is recomputed the same way as v1duration in btnStop1.
            VideoGrabber2.StopPlayer()
            TrackBar2.Value = 0
            v2duration = VideoGrabber2.PlayerDuration / multiplier
            v2duration = Math.Round(v2duration)
            playing = False
            paused = False
            stopped = True
        End If

    End Sub

    ''' <summary>
    ''' Zeroes both seek bars, the tracked positions and the player time positions; the
    ''' playing/paused/stopped state is left unchanged.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        TrackBar1.Value = 0
        TrackBar2.Value = 0
        position1 = 0
        position2 = 0
        VideoGrabber1.PlayerTimePosition = 0
        VideoGrabber2.PlayerTimePosition = 0
    End Sub

    Private Sub btnCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCapture.Click
        On Error GoTo Virhe

        ' recstart keeps a second click from starting recording again. recaudio chooses between
        ' StartRecording and StartAudioRecording, and when recstart is already True neither branch
        ' runs.
        If recstart = False And recaudio = False Then

            recstart = True
            ' chkMirror stays disabled for the whole recording, and btnStoprec re-enables it.
            chkMirror.Enabled = False

            VideoGrabber1.StartRecording()

            recpaused = False
            btnCapture.BackColor = Color.Red
            ' A checked chkVisible hides the display while recording; btnStoprec makes it visible
            ' again in either case.
            If chkVisible.Checked = True Then
                VideoGrabber1.Display_Visible = False
            Else
                VideoGrabber1.Display_Visible = True
            End If

        ElseIf recstart = False And recaudio = True Then
            recstart = True
            chkMirror.Enabled = False

            VideoGrabber1.StartAudioRecording()

            recpaused = False
            btnCapture.BackColor = Color.Red
        End If
        ' isstarted is cleared on every path, even when recording was already running.
        isstarted = False
        Exit Sub
Virhe:
        Errors()
        Resume Next
    End Sub

    Private Sub btnPauserec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPauserec.Click
        On Error GoTo Virhe

        ' The button toggles: the first click pauses and the next resumes. With chkPauseboth
        ' checked, the right player is paused and resumed together with the recording.
        If recstart = True And recpaused = False Then
            VideoGrabber1.PauseRecording()
            If chkPauseboth.Checked = True Then
                VideoGrabber2.PausePlayer()
            End If
            ' Timer3 runs only while recording is paused. Resume and stop both disable it and
            ' restore btnPauserec's default back color.
            Timer3.Enabled = True
            recpaused = True
        ElseIf recstart = True And recpaused = True Then
            VideoGrabber1.ResumeRecording()
            If chkPauseboth.Checked = True Then
                VideoGrabber2.RunPlayer()
            End If
            btnPauserec.BackColor = SystemColors.Control
            Timer3.Enabled = False
            recpaused = False
        End If
        Exit Sub
Virhe:
        Errors()
        Resume Next
    End Sub

    Private Sub btnPlusv1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlusv1.Click
        ' Steps one frame; with sync on the right player steps too, so the pair stays aligned
        ' frame for frame.
        VideoGrabber1.PlayerFrameStep(1)
        If chkSync.Checked = True Then
            VideoGrabber2.PlayerFrameStep(1)
        End If
    End Sub

    Private Sub btnPlusv2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlusv2.Click
        VideoGrabber2.PlayerFrameStep(1)
    End Sub

    Private Sub btnStoprec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStoprec.Click
        On Error GoTo Virhe

        ' chkMirror is re-enabled even when nothing was being recorded.
        chkMirror.Enabled = True
        ' Runs for either recording mode. recaudio is not changed here, so the next capture uses
        ' the same mode.
        If recstart = True Or recaudio = True Then
            VideoGrabber1.StopRecording()
            VideoGrabber1.Display_Visible = True
            recstart = False
            lblDuration1.Text = "--/--"
            ' The right player is stopped only when it is not streaming, so ending a recording
            ' does not cut a running stream.
            If streaming = False Then
                VideoGrabber2.StopPlayer()
            End If

            ' Preview is restarted only for video recording, not after audio-only recording.
            If recaudio = False Then
                VideoGrabber1.StartPreview()
            End If

            position1 = 0
            recpaused = False
            btnCapture.BackColor = SystemColors.Control
            btnPauserec.BackColor = SystemColors.Control
            Timer3.Enabled = False

        End If
        Exit Sub
Virhe:
        Errors()
        Resume Next
    End Sub

    Private Sub btnMute1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMute1.Click
        ' mute1 is shared with btnMute1a, so either button flips the same state, but each one
        ' updates only its own icon.
        If mute1 = False Then
            VideoGrabber1.MuteAudioRendering = True
            btnMute1.Image = My.Resources.btnMute
            mute1 = True
        Else
            VideoGrabber1.MuteAudioRendering = False
            btnMute1.Image = My.Resources.btnUnmute
            mute1 = False
        End If
    End Sub

    Private Sub btnMute2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMute2.Click
        ' mute2 is shared with btnMute2a in the same way, with each button updating only its own
        ' icon.
        If mute2 = False Then
            VideoGrabber2.MuteAudioRendering = True
            btnMute2.Image = My.Resources.btnMute
            mute2 = True
        Else
            VideoGrabber2.MuteAudioRendering = False
            btnMute2.Image = My.Resources.btnUnmute
            mute2 = False
        End If
    End Sub

    ''' <summary>
    ''' Restarts the file open in the right player as a streaming source from its current time.
    ''' filePreset, fileNamePreset and startStreamFrom are read later by btnPlay2b_Click.
    ''' </summary>
    Private Sub btnGotransmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGotransmit.Click
        Dim filename As String
        ' The file name is saved before ClosePlayer is called and is then reused as the file
        ' source.
        filename = VideoGrabber2.PlayerFileName
        startStreamFrom = VideoGrabber2.PlayerTimePosition()
        filePreset = True
        fileNamePreset = VideoGrabber2.PlayerFileName()
        'Flv-toistin pysäytetään ja kuvan transmit tehdään uudestaan.
        Tabcontrol1.SelectedTab = tabSend
        VideoGrabber2.ClosePlayer()
        VideoGrabber2.VideoSource = VidGrab.TVideoSource.vs_VideoFileOrURL
        VideoGrabber2.VideoSource_FileOrURL = filename
        statuslabel2a.Text = VideoGrabber2.VideoSource_FileOrURL
        lblStreamURL.Text = VideoGrabber2.StreamingURL

        statuslabel2b.Text = StringEnum.loc.Text(StringEnum.TextId.staPaused, "Paused")
        ' d is always zero, and FromOADate(0) is midnight, so the label shows 00:00:00>>.
        Dim d As Long = 0
        lblDuration2.Text = Format(DateTime.FromOADate(d / multiplier / 86400), "HH:mm:ss") & ">>"
        streaming = True
        rbtnFileSource.Checked = True
        ' Calls the transmit handler directly. rbtnFileSource was checked just above, so the
        ' handler takes the file branch and starts the server paused at startStreamFrom.
        btnPlay2b_Click(vbEmpty, Nothing)

    End Sub

    ''' <summary>
    ''' Returns VideoGrabber2 to idle and restores the sending controls. transmit is cleared, but
    ''' streaming is not changed here.
    ''' </summary>
    Private Sub btnStop2b_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStop2b.Click
        VideoGrabber2.StopPreview()
        VideoGrabber2.NetworkStreaming = VidGrab.TNetworkStreaming.nsIdle
        statuslabel2b.Text = StringEnum.loc.Text(StringEnum.TextId.staStopped, "Stopped")
        btnPlay2b.BackColor = SystemColors.Control
        transmit = False
        lblStreamURL.Text = StringEnum.loc.Text(StringEnum.TextId.labelUrl, "URL")
        lblDuration2.Text = "--/--"
        ' The open-file button is shown only for a file source, and its VisibleChanged handler
        ' keeps the matching menu entry in step.
        btnOpenfile2.Visible = rbtnFileSource.Checked
        btnStop2b.Enabled = False
        btnPlayTransmit.Enabled = False
        btnPause2b.Enabled = False
        ' btnPlay2b is re-enabled only when a file or URL is still set, because a file source
        ' needs one.
        If VideoGrabber2.VideoSource_FileOrURL.Length > 0 Then
            btnPlay2b.Enabled = True
            statuslabel2a.Text = VideoGrabber2.VideoSource_FileOrURL()
        Else
            btnPlay2b.Enabled = False
            statuslabel2a.Text = StringEnum.loc.Text(StringEnum.TextId.staNoFile, "No file")
        End If
        GroupBox2.Enabled = True
        GroupBox4.Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps the menu's open-file entry enabled exactly when the button is visible; hiding the
    ''' button during capture or streaming disables the menu entry as well.
    ''' </summary>
    Private Sub btnOpenfile1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpenfile1.VisibleChanged
        If btnOpenfile1.Visible = False Then
            AvaaTiedosto1ToolStripMenuItem.Enabled = False
        Else
            AvaaTiedosto1ToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub btnOpenfile2_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpenfile2.VisibleChanged
        If btnOpenfile2.Visible = False Then
            AvaaTiedosto2ToolStripMenuItem.Enabled = False
        Else
            AvaaTiedosto2ToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same as btnMute2_Click, but it updates btnMute2a's icon.
    ''' </summary>
    Private Sub btnMute2a_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMute2a.Click
        If mute2 = False Then
            VideoGrabber2.MuteAudioRendering = True
            btnMute2a.Image = My.Resources.btnMute
            mute2 = True
        Else
            VideoGrabber2.MuteAudioRendering = False
            btnMute2a.Image = My.Resources.btnUnmute
            mute2 = False
        End If
    End Sub

    Private Sub btnPlay2a_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay2a.Click
        VideoGrabber2.PlayerSpeedRatio = 1
        VideoGrabber2.RunPlayer()
        playing = True
        paused = False
        stopped = False
    End Sub

    Private Sub btnPause2a_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPause2a.Click
        VideoGrabber2.PausePlayer()
        playing = False
        paused = True
        stopped = False
    End Sub

    Private Sub btnPlusv2a_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlusv2a.Click
        VideoGrabber2.PlayerFrameStep(1)
    End Sub

    Private Sub btnPlayslow2a_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayslow2a.Click
        VideoGrabber2.PlayerSpeedRatio = 0.5
        VideoGrabber2.RunPlayer()
    End Sub

    ''' <summary>
    ''' Unlike btnStop2, a confirmed stream stop here also goes on to StopPlayer, the seek bar reset
    ''' and the flag reset below.
    ''' </summary>
    Private Sub btnStop2a_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop2a.Click
        Dim vastaus As Integer
        If streaming Then
            vastaus = MsgBox(StringEnum.loc.Text(StringEnum.TextId.msgWannaStopReceive), MsgBoxStyle.OkCancel, StringEnum.loc.Text(StringEnum.TextId.msgTitleStopReceive, "Stop receiving"))
            If vastaus = MsgBoxResult.Cancel Then Exit Sub
            VideoGrabber2.Stop()
            streaming = False
            statuslabel2a.Text = StringEnum.loc.Text(StringEnum.TextId.staNoFile, "No file")
            statuslabel2b.Text = StringEnum.loc.Text(StringEnum.TextId.staStopped, "Stopped")
        End If
        VideoGrabber2.StopPlayer()
        TrackBar2.Value = 0
        v2duration = VideoGrabber2.PlayerDuration / multiplier
        v2duration = Math.Round(v2duration)
        playing = False
        paused = False
        stopped = True
    End Sub

    Private Sub btnPlay2b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay2b.Click
        ' The preview is reset before the source and streaming properties are set, and
        ' StartPreview below starts with them.
        VideoGrabber2.ResetPreview()
        ' The source radio buttons pick VideoSource. If none is checked, the previous VideoSource
        ' is kept.
        If rbtnFileSource.Checked Then
            VideoGrabber2.VideoSource = VidGrab.TVideoSource.vs_VideoFileOrURL
        End If
        If rbtnScreenSource.Checked Then
            VideoGrabber2.VideoSource = VidGrab.TVideoSource.vs_ScreenRecording
        End If
        If rbtnVideoSource.Checked Then
            VideoGrabber2.VideoSource = VidGrab.TVideoSource.vs_VideoCaptureDevice
        End If
        ' A preset from btnGotransmit overrides the file name. filePreset is not reset in this
        ' handler, so the preset name keeps applying on later starts.
        If filePreset Then
            VideoGrabber2.VideoSource_FileOrURL = fileNamePreset
        End If
        If rbtnStreamav.Checked Then
            VideoGrabber2.NetworkStreamingType = VidGrab.TNetworkStreamingType.stAudioAndVideo
        End If
        If rbtnStreama.Checked Then
            VideoGrabber2.NetworkStreamingType = VidGrab.TNetworkStreamingType.stAudioOnly
        End If
        If rbtnStreamv.Checked Then
            VideoGrabber2.NetworkStreamingType = VidGrab.TNetworkStreamingType.stVideoOnly
        End If
        ' A file source starts at startStreamFrom, which stays at its last value when
        ' btnGotransmit was not used, and the stop time is set to -1.
        If rbtnFileSource.Checked Then
            VideoGrabber2.VideoSource_FileOrURL_StartTime = startStreamFrom
            VideoGrabber2.VideoSource_FileOrURL_StopTime = -1
        End If

        ' Server mode on the fixed port 10500. StreamingURL is read after StartPreview, once these
        ' settings have been applied.
        VideoGrabber2.NetworkStreaming = VidGrab.TNetworkStreaming.nsServer
        VideoGrabber2.ASFNetworkPort = 10500
        VideoGrabber2.AudioDeviceRendering = True
        VideoGrabber2.StartPreview()
        ' A file source starts paused so the user begins sending with btnPlayTransmit; the other
        ' sources transmit at once.
        If rbtnFileSource.Checked Then
            VideoGrabber2.PausePreview()
            statuslabel2b.Text = StringEnum.loc.Text(StringEnum.TextId.staPaused, "Paused")
            btnPlayTransmit.Enabled = True
            btnPause2b.Enabled = False
        Else
            statuslabel2b.Text = StringEnum.loc.Text(StringEnum.TextId.staTransmitting, "Transmitting")
        End If

        lblStreamURL.Text = VideoGrabber2.StreamingURL
        ' The source and stream-type groups are locked while transmitting, and btnStop2b unlocks
        ' them.
        GroupBox2.Enabled = False
        GroupBox4.Enabled = False
        btnOpenfile2.Visible = False
        If rbtnFileSource.Checked Then
            statuslabel2a.Text = VideoGrabber2.VideoSource_FileOrURL
        End If
        If rbtnVideoSource.Checked Then
            ' These two status texts are literal English and do not come from StringEnum.loc.
            statuslabel2a.Text = "Captured video"
        End If
        If rbtnScreenSource.Checked Then
            statuslabel2a.Text = "Captured screen"
        End If

        btnStop2b.Enabled = True
        btnPlay2b.BackColor = Color.Green
        btnPlay2b.Enabled = False
        ' Both flags are set here; btnStop2b clears transmit only.
        transmit = True
        streaming = True
    End Sub

    ''' <summary>
    ''' Pauses the stream. With btnPlayTransmit it forms a pair in which only one of the two buttons
    ''' is enabled at a time.
    ''' </summary>
    Private Sub btnPause2b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPause2b.Click
        VideoGrabber2.PausePreview()
        statuslabel2b.Text = StringEnum.loc.Text(StringEnum.TextId.staPaused, "Paused")
        btnPlayTransmit.Enabled = True
        btnPause2b.Enabled = False
    End Sub

    ''' <summary>
    ''' Clearing the text also turns the overlay off, and focus returns to the box for new text.
    ''' </summary>
    Private Sub btnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCleartext.Click
        textOverlay.Text = ""
        chkOverlay.Checked = False
        textOverlay.Focus()
    End Sub

    Private Sub btnWincap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWincap.Click
        Dim Answer As DialogResult
        ' A fresh selector form is created on each click.
        myWindowSelector2 = New FormWindowSelect
        VideoGrabber2.EnumerateWindows() 'this is needed before the call to the form! (it initializes things)
        Answer = myWindowSelector2.ShowDialog(Me)

        ' Only OK applies the choice: the preview stops, the selected window is targeted by name,
        ' the source switches to screen recording, and the preview restarts.
        If Answer = Windows.Forms.DialogResult.OK Then
            VideoGrabber2.StopPreview()
            VideoGrabber2.SetWindowRecordingByName(myWindowSelector2.SelectedWindowName, True) 'true=will bring window to the top of the display order
            VideoGrabber2.VideoSource = VidGrab.TVideoSource.vs_ScreenRecording
            VideoGrabber2.StartPreview()
            btnOpenfile2.Visible = False
            btnLopeta.Enabled = True
            chkRechidden.Enabled = False
            statuslabel2a.Text = StringEnum.loc.Text(StringEnum.TextId.tickCaptureWindow) & " - " & myWindowSelector2.SelectedWindowName
            iswindowsource = True
        End If

    End Sub

    ''' <summary>
    ''' Undoes the window capture and returns the right side to its no-file state, with the open
    ''' button visible again.
    ''' </summary>
    Private Sub btnLopeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLopeta.Click
        VideoGrabber2.StopPreview()
        VideoGrabber2.ClosePlayer()
        btnOpenfile2.Visible = True
        btnLopeta.Enabled = False
        statuslabel2a.Text = StringEnum.loc.Text(StringEnum.TextId.staNoFile, "No file")
        iswindowsource = False
        chkRechidden.Enabled = True
    End Sub

    ''' <summary>
    ''' Same as btnMute1_Click, but it updates btnMute1a's icon.
    ''' </summary>
    Private Sub btnMute1a_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMute1a.Click
        If mute1 = False Then
            VideoGrabber1.MuteAudioRendering = True
            btnMute1a.Image = My.Resources.btnMute
            mute1 = True
        Else
            VideoGrabber1.MuteAudioRendering = False
            btnMute1a.Image = My.Resources.btnUnmute
            mute1 = False
        End If
    End Sub

    ''' <summary>
    ''' Start and end are read from TrackBar3 and TrackBar4 in seconds and shown as HH:mm:ss,
    ''' because FromOADate takes days and a day has 86400 seconds. With a start of 75 and a stop of
    ''' 200, the labels read 00:01:15 and 00:03:20, and the duration reads 00:02:05.
    ''' </summary>
    Private Sub btnSetstart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetstart.Click
        trimstart = TrackBar3.Value
        lblAlkuaika.ForeColor = Color.Green
        lblAlkuaika.Text = Format(DateTime.FromOADate(trimstart / 86400), "HH:mm:ss")
        lblKestoaika.Text = Format(DateTime.FromOADate((trimstop - trimstart) / 86400), "HH:mm:ss")
        trimstop = TrackBar4.Value
        lblLoppuaika.ForeColor = Color.Green
        lblLoppuaika.Text = Format(DateTime.FromOADate(trimstop / 86400), "HH:mm:ss")
        lblKestoaika.Text = Format(DateTime.FromOADate((trimstop - trimstart) / 86400), "HH:mm:ss")
        ' Seconds are multiplied by multiplier into player units, and the left player reopens
        ' limited to that range.
        VideoGrabber1.OpenPlayerAtTimePositions(trimstart * multiplier, trimstop * multiplier, True, False)
        ' Saving becomes possible only after a range is set, and btnResTrim disables it again.
        btnTallenna.Enabled = True
    End Sub

    Private Sub btnTallenna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTallenna.Click

        On Error GoTo Virhe

        SaveFileDialog1.Title = StringEnum.loc.Text(StringEnum.TextId.titleSaveFileAs, "Save file as...")
        SaveFileDialog1.InitialDirectory = filepath1
        ' chkPoistavideo chooses an mp3 filter instead of an avi filter. The dialog result is
        ' ignored in this handler.
        If chkPoistavideo.Checked Then
            SaveFileDialog1.Filter = StringEnum.loc.Text(StringEnum.TextId.filterSaveAudio, "Audio files |*.mp3")
        Else
            SaveFileDialog1.Filter = StringEnum.loc.Text(StringEnum.TextId.filterSaveVideo, "Video files |*.avi")
        End If

        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()

        Exit Sub
Virhe:
        Errors()
        Resume Next

    End Sub

    Private Sub btnPlaytrim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlaytrim.Click
        VideoGrabber1.PlayerSpeedRatio = 1
        VideoGrabber1.RunPlayer()
        playing = True
        paused = False
        stopped = False
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        VideoGrabber1.StopPlayer()
    End Sub

    Private Sub btnResTrim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResTrim.Click
        ' Reopens the player with 0 and 0 as positions. The labels turn gray and saving is
        ' disabled until a new range is set.
        VideoGrabber1.OpenPlayerAtTimePositions(0, 0, True, True)
        lblAlkuaika.ForeColor = Color.Gray
        lblLoppuaika.ForeColor = Color.Gray
        btnTallenna.Enabled = False
    End Sub

    Private Sub btnPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPause.Click
        VideoGrabber1.PausePlayer()
        ' Like btnPause1, this also sets VideoGrabber2's speed ratio back to 1.
        VideoGrabber2.PlayerSpeedRatio = 1
        playing = False
        paused = True
        stopped = False
    End Sub

    Private Sub btnPlayTransmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayTransmit.Click
        ' Resumes a paused stream and swaps the enabled state with btnPause2b.
        VideoGrabber2.ResumePreview()
        statuslabel2b.Text = StringEnum.loc.Text(StringEnum.TextId.staTransmitting, "Transmitting")
        btnPlayTransmit.Enabled = False
        btnPause2b.Enabled = True
    End Sub

#End Region

    ''' <summary>
    ''' Panel1 works as a drag handle for the form. The grab point is kept in panel coordinates.
    ''' </summary>
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            formIsBeingMoved = True
            moveStartPoint = New Point(e.X, e.Y)
        End If
    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove
        If formIsBeingMoved Then
            ' The form moves with the cursor, so the pointer stays near the same panel point and
            ' diff is the change since the last move. Grabbing at (10,5) and moving to (14,7)
            ' shifts the form by (4,2).
            Dim diff As New Point(e.X - moveStartPoint.X, e.Y - moveStartPoint.Y)
            Me.Location = New Point(Me.Location.X + diff.X, Me.Location.Y + diff.Y)
        End If

    End Sub

    Private Sub Panel1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            formIsBeingMoved = False
        End If
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' Fills the whole panel black on every paint.
        Using myBrush As New SolidBrush(Color.Black)
            e.Graphics.FillRectangle(myBrush, 0, 0, Panel1.Width, Panel1.Height)
        End Using
    End Sub


    Private Sub statuslabel1a_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles statuslabel1a.MouseHover
        ' A status label is not a Control, so the tooltip is set on the strip. It shows the full
        ' label text, such as a long file path.
        ToolTip1.SetToolTip(StatusStrip1, statuslabel1a.Text)
    End Sub

    Private Sub statuslabel2a_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles statuslabel2a.MouseHover
        ToolTip1.SetToolTip(StatusStrip2, statuslabel2a.Text)
    End Sub
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        ' The current playback position from TrackBar1 becomes the trim start.
        TrackBar3.Value = TrackBar1.Value
        ' This keeps the start marker at least 5 seconds before the end marker, but never below
        ' the start bar's minimum: TrackBar.Value must stay inside Minimum..Maximum.
        If TrackBar3.Value + 5 >= TrackBar4.Value Then
            ' With TrackBar1 at 100 and TrackBar4 at 102, 105 >= 102, so the start becomes 97, or
            ' TrackBar3's minimum if that is higher.
            TrackBar3.Value = Math.Max(TrackBar4.Value - 5, TrackBar3.Minimum)
        End If
        lblAlkuaika.ForeColor = Color.Gray
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        ' The current playback position becomes the trim end.
        TrackBar4.Value = TrackBar1.Value
        ' This is the mirror rule: the end stays at least 5 seconds after the start, but never past
        ' the end bar's maximum.
        If TrackBar4.Value - 5 <= TrackBar3.Value Then
            ' With TrackBar1 at 50 and TrackBar3 at 48, 45 <= 48, so the end becomes 53, capped at
            ' TrackBar4's maximum.
            TrackBar4.Value = Math.Min(TrackBar3.Value + 5, TrackBar4.Maximum)
        End If
        lblLoppuaika.ForeColor = Color.Gray
    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        On Error GoTo Virhe
        ' The folder is saved so the next open dialog starts there.
        filepath1 = Path.GetDirectoryName(OpenFileDialog1.FileName.ToString)
        ' The previous file is closed before the new name is assigned and opened.
        VideoGrabber1.ClosePlayer()
        VideoGrabber1.PlayerFileName = OpenFileDialog1.FileName.ToString
        statuslabel1a.Text = VideoGrabber1.PlayerFileName
        VideoGrabber1.OpenPlayer()

        Exit Sub

Virhe:
        Errors()
        Resume Next

    End Sub


End Class
