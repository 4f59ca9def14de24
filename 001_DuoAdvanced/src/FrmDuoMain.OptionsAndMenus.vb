' Event handlers that turn the main form's check boxes, radio buttons, sliders, timers and menu
' items into settings on two VideoGrabber controls. VideoGrabber1 does capture, recording,
' compression and start/end trimming, and VideoGrabber2 plays files or network streams and reports
' ASF streaming clients. Source changes follow a StopPreview, change, StartPreview order so the
' new setting takes effect on a fresh preview. Several handlers set another control's Checked
' property, which runs that control's handler at once, before the rest of the calling handler. The
' order of statements therefore decides which source ends up active. Form fields such as
' multiplier, manual, recstart, transmit, streamurl and streaming carry state between these
' handlers and the timers.
Imports System.Security.Permissions
Imports System.Drawing.Imaging
Imports System.IO
Imports VidGrab

Partial Public Class FrmDuoMain
    Inherits Form

    Private Sub chkMixaudio_CheckedChanged(sender As Object, e As EventArgs) Handles chkMixaudio.CheckedChanged
        If chkMixaudio.Checked = True Then
            ' Looks the "Stereo Mix" entry up in the audio device list. A result of -1 means no
            ' match, and the current device is then left as it is.
            Dim iDev As Integer = VideoGrabber1.FindIndexInListByName _
                (VideoGrabber1.AudioDevices, "Stereo Mix", True, True)
            If iDev > -1 Then VideoGrabber1.AudioDevice = iDev
            ' Rendering is muted, the mute button shows the muted image and is disabled, and mute1
            ' is set, whether or not the device was found. Unchecking re-enables the button but
            ' does not undo the mute or reset mute1.
            VideoGrabber1.MuteAudioRendering = True
            btnMute1a.Image = My.Resources.btnMute
            mute1 = True
            btnMute1a.Enabled = False
        Else
            ' Unchecking goes back to the audio device saved in the application settings.
            VideoGrabber1.AudioDevice = My.Settings.AudioDevice1
            btnMute1a.Enabled = True
        End If
        ' Outside audio-only mode the preview is restarted so the new audio device is used. In
        ' audio-only mode it is started and then stopped, which leaves the preview stopped as that
        ' mode expects.
        If Not rbtnAudio.Checked Then
            VideoGrabber1.StopPreview()
            VideoGrabber1.StartPreview()
        Else
            VideoGrabber1.StartPreview()
            VideoGrabber1.StopPreview()
        End If
        statuslabel1a.Text = String.Format(loc.Text(StringEnum.TextId.staVideoAudio, _
                                                    "Video: {0} | Audio: {1}"), _
                                           VideoGrabber1.VideoDeviceName, _
                                           VideoGrabber1.AudioDeviceName)
    End Sub

    Private Sub chkOverlay_CheckedChanged(sender As Object, e As EventArgs) Handles chkOverlay.CheckedChanged
        ' A new 14-point Arial font is built on each change, and its GDI handle is passed to the
        ' grabber as an integer.
        Dim ofont As Font = New Drawing.Font("Arial", 14)
        Dim osize As Integer
        If chkOverlay.Checked = True Then
            With VideoGrabber1
                osize = .VideoHeight
                ' The overlay is placed 25 pixels above the bottom of the video; for example, a
                ' video height of 480 puts the text top at 455.
                osize = osize - 25
                .TextOverlay_String = textOverlay.Text
                .TextOverlay_Font = ofont.ToHfont.ToInt32
                .TextOverlay_Transparent = True
                .TextOverlay_Align = TTextOverlayAlign.tf_Center
                .TextOverlay_Left = 0
                .TextOverlay_Right = -1
                .TextOverlay_Top = osize
                .TextOverlay_Enabled = True
            End With
        Else
            VideoGrabber1.TextOverlay_Enabled = False
        End If

    End Sub

    Private Sub chkPip_EnabledChanged(sender As Object, e As EventArgs) Handles chkPip.EnabledChanged
        ' The size slider and its label are usable only while picture-in-picture is enabled and
        ' not checked; every other combination disables them.
        If chkPip.Enabled = True And chkPip.Checked = False Then
            trkPipsize.Enabled = True : lblPipsize.Enabled = True
        Else
            trkPipsize.Enabled = False : lblPipsize.Enabled = False
        End If
    End Sub

    Private Sub chkPoistavideo_CheckedChanged(sender As Object, e As EventArgs) Handles chkPoistavideo.CheckedChanged
        ' Together with the next handler this makes the two boxes exclusive. Clearing the other
        ' box runs its handler with Checked False, which does nothing, so the calls do not loop.
        If chkPoistavideo.Checked = True Then chkPoistaaanet.Checked = False
    End Sub

    Private Sub chkPoistaaanet_CheckedChanged(sender As Object, e As EventArgs) Handles chkPoistaaanet.CheckedChanged
        If chkPoistaaanet.Checked = True Then chkPoistavideo.Checked = False
    End Sub

    Private Sub chkScreencapture_CheckedChanged(sender As Object, e As EventArgs) Handles chkScreencapture.CheckedChanged
        If chkScreencapture.Checked = True Then
            ' Unchecking window capture leaves the source to the lines below, as screen capture is
            ' already checked.
            If chkWindowcapture.Checked = True Then chkWindowcapture.Checked = False
            VideoGrabber1.StopPreview()
            VideoGrabber1.VideoSource = TVideoSource.vs_ScreenRecording
            VideoGrabber1.RecordingSize = TRecordingSize.rs100p 'quality when capturing screen
            ' Called with an empty name and False, where window capture calls it with the chosen
            ' window name and True.
            VideoGrabber1.SetWindowRecordingByName("", False)
            VideoGrabber1.StartPreview()
            statuslabel1a.Text = String.Format(loc.Text(StringEnum.TextId.staVideoAudio, _
                                                        "Video: {0} | Audio: {1}"), _
                                               loc.Text(StringEnum.TextId.tickCaptureScreen), _
                                               VideoGrabber1.AudioDeviceName)
            ' The menu item that sets VideoGrabber1 to full screen is disabled while the screen is
            ' the source.
            IrrotaToolStripMenuItem.Enabled = False
        Else
            ' Unchecking returns VideoGrabber1 to the capture device at the device's own video
            ' size.
            VideoGrabber1.StopPreview()
            VideoGrabber1.VideoSource = TVideoSource.vs_VideoCaptureDevice
            VideoGrabber1.RecordingSize = TRecordingSize.rsVideoSize
            VideoGrabber1.StartPreview()
            IrrotaToolStripMenuItem.Enabled = True
            statuslabel1a.Text = String.Format(loc.Text(StringEnum.TextId.staVideoAudio, _
                                                        "Video: {0} | Audio: {1}"), _
                                               VideoGrabber1.VideoDeviceName, _
                                               VideoGrabber1.AudioDeviceName)
        End If
    End Sub

    Private Sub chkWindowcapture_CheckedChanged(sender As Object, e As EventArgs) Handles chkWindowcapture.CheckedChanged
        If chkWindowcapture.Checked = True Then
            ' A new selector form is created each time, and the grabber's windows are enumerated
            ' before the dialog is shown modally.
            myWindowSelector1 = New FormWindowSelect
            VideoGrabber1.EnumerateWindows()
            Dim i As DialogResult = myWindowSelector1.ShowDialog(Me)
            If i = DialogResult.OK Then
                ' Clearing screen capture here first runs its handler, which switches back to the
                ' capture device and restarts the preview. The lines below then stop it again and
                ' set up the window source. RecordingSize is not changed in this branch.
                If chkScreencapture.Checked = True Then chkScreencapture.Checked = False
                VideoGrabber1.StopPreview()
                VideoGrabber1.SetWindowRecordingByName(myWindowSelector1.SelectedWindowName, True)
                VideoGrabber1.VideoSource = TVideoSource.vs_ScreenRecording
                VideoGrabber1.StartPreview()
                IrrotaToolStripMenuItem.Enabled = False
                btnOpenfile1.Visible = False
                btnLopeta.Enabled = True
                statuslabel1a.Text = String.Format(loc.Text(StringEnum.TextId.staVideoAudio, _
                                                            "Video: {0} | Audio: {1}"), _
                                               loc.Text(StringEnum.TextId.tickCaptureWindow) _
                                                   & " - " & myWindowSelector1.SelectedWindowName, _
                                               VideoGrabber1.AudioDeviceName)
            Else : chkWindowcapture.Checked = False
            End If
        ElseIf chkScreencapture.Checked = False Then
            ' Reached when window capture is turned off and screen capture is not on. If screen
            ' capture is on, it already owns the source and nothing is changed.
            VideoGrabber1.StopPreview()
            VideoGrabber1.VideoSource = TVideoSource.vs_VideoCaptureDevice
            VideoGrabber1.RecordingSize = TRecordingSize.rsVideoSize
            VideoGrabber1.StartPreview()
            IrrotaToolStripMenuItem.Enabled = True
            statuslabel1a.Text = String.Format(loc.Text(StringEnum.TextId.staVideoAudio, _
                                                        "Video: {0} | Audio: {1}"), _
                                               VideoGrabber1.VideoDeviceName, _
                                               VideoGrabber1.AudioDeviceName)
        End If
    End Sub

    Private Sub chkRechidden_CheckedChanged(sender As Object, e As EventArgs) Handles chkRechidden.CheckedChanged
        If chkRechidden.Checked = True Then
            ' Only VideoGrabber2 is affected; VideoGrabber1's window capture does not read this
            ' box.
            VideoGrabber2.ScreenRecordingNonVisibleWindows = True
        Else
            VideoGrabber2.ScreenRecordingNonVisibleWindows = False
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Only one duration label is updated per tick, and recstart takes precedence over
        ' transmit.
        If recstart = True Then
            ' PlayerTimePosition divided by multiplier is shown as seconds. For example, position1
            ' = 90 gives 90/86400 of a day, which formats as 00:01:30.
            position1 = Math.Round((VideoGrabber1.PlayerTimePosition _
                                    / multiplier)) + 1
            lblDuration1.Text = Format(DateTime.FromOADate(position1 / (60 * 60 * 24)), "HH:mm:ss")
            'NOTES: Must be at least 1 seconds to avoid negative playback times!!
        ElseIf transmit = True Then
            position2 = Math.Round((VideoGrabber2.PlayerTimePosition / multiplier))
            lblDuration2.Text = Format(DateTime.FromOADate(position2 / (60 * 60 * 24)), "HH:mm:ss")
        End If
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Dim clcount As Long = VideoGrabber2.ASFStreaming_GetConnectedClientsCount
        Dim clist As String = VideoGrabber2.ASFStreaming_GetConnectedClients
        lblClientcount.Text = loc.Text(StringEnum.TextId.labelClientsConnected) & " " & clcount
        ' The client list is cleared and then set from the grabber's current list on every tick.
        textClients.Text = "" : textClients.Text = clist
    End Sub

    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        ' Each tick swaps the pause button between red and the system control color, so the button
        ' blinks while this timer runs.
        If btnPauserec.BackColor = Color.Red Then
            btnPauserec.BackColor = SystemColors.Control
        Else : btnPauserec.BackColor = Color.Red
        End If
    End Sub

    Private Sub TrackBar1_Scroll(sender As Object, e As EventArgs) Handles TrackBar1.Scroll
        manual = True
        ' The reverse of Timer1's conversion, so a slider value in seconds becomes a player
        ' position. The manual flag records that the position came from the user.
        VideoGrabber1.PlayerTimePosition = Math.Round(TrackBar1.Value * multiplier)
    End Sub

    Private Sub TrackBar2_Scroll(sender As Object, e As EventArgs) Handles TrackBar2.Scroll
        manual = True
        VideoGrabber2.PlayerTimePosition = Math.Round(TrackBar2.Value * multiplier)
        ' After the seek, the frame position VideoGrabber2 reports is kept in v2offset.
        v2offset = VideoGrabber2.PlayerFramePosition
    End Sub

    Private Sub trkVol1_MouseHover(sender As Object, e As EventArgs) Handles trkVol1.MouseHover
        ToolTip1.SetToolTip(trkVol1, loc.Text(StringEnum.TextId.tipVolume, "Volume") & " (" _
            & Math.Round(VideoGrabber1.AudioVolume / 6553.5) & ")")
    End Sub

    Private Sub trkVol1_Scroll(sender As Object, e As EventArgs) Handles trkVol1.Scroll
        ' Scales the slider value by 6553.5 before setting it on the grabber; a value of 10 gives
        ' 65535.
        VideoGrabber1.AudioVolume = Math.Round(trkVol1.Value * 6553.5)
    End Sub

    ''' <summary>
    ''' trkVol2 and trkVol2a both set VideoGrabber2.AudioVolume, so either tooltip shows whichever
    ''' slider was moved last.
    ''' </summary>
    Private Sub trkVol2_MouseHover(sender As Object, e As EventArgs) Handles trkVol2.MouseHover
        ToolTip1.SetToolTip(trkVol2, loc.Text(StringEnum.TextId.tipVolume, "Volume") & " (" _
            & Math.Round(VideoGrabber2.AudioVolume / 6553.5) & ")")
    End Sub

    Private Sub trkVol2_Scroll(sender As Object, e As EventArgs) Handles trkVol2.Scroll
        VideoGrabber2.AudioVolume = Math.Round(trkVol2.Value * 6553.5)
    End Sub

    Private Sub TrackBar3_Scroll(sender As Object, e As EventArgs) Handles TrackBar3.Scroll
        lblAlkuaika.ForeColor = Color.Gray
        'estetään leikesliukujen tiputus päällekkäin, minimietäisyys 5 sekunttia
        If TrackBar3.Value + 5 >= TrackBar4.Value Then _
            TrackBar3.Value = Math.Max(TrackBar4.Value - 5, TrackBar3.Minimum)
        ' Seeks the player to the new start so the shown frame matches the trim point. Setting
        ' Value above has already updated the label through ValueChanged.
        VideoGrabber1.PlayerTimePosition = Math.Round(TrackBar3.Value * multiplier)
    End Sub

    Private Sub TrackBar4_Scroll(sender As Object, e As EventArgs) Handles TrackBar4.Scroll
        lblLoppuaika.ForeColor = Color.Gray
        'estetään leikesliukujen tiputus päällekkäin, minimietäisyys 5 sekunttia
        If TrackBar4.Value - 5 <= TrackBar3.Value Then _
            TrackBar4.Value = Math.Min(TrackBar3.Value + 5, TrackBar4.Maximum)
        VideoGrabber1.PlayerTimePosition = Math.Round(TrackBar4.Value * multiplier)
    End Sub


    Private Sub trkVol2a_MouseHover(sender As Object, e As EventArgs) Handles trkVol2a.MouseHover
        ToolTip1.SetToolTip(trkVol2a, loc.Text(StringEnum.TextId.tipVolume, "Volume") & " (" _
            & Math.Round(VideoGrabber2.AudioVolume / 6553.5) & ")")
    End Sub

    Private Sub trkVol2a_Scroll(sender As Object, e As EventArgs) Handles trkVol2a.Scroll
        VideoGrabber2.AudioVolume = Math.Round(trkVol2a.Value * 6553.5)
    End Sub


    ''' <summary>
    ''' trkVol1a drives the recording input level rather than the playback volume, using the same
    ''' 6553.5 scale.
    ''' </summary>
    Private Sub trkVol1a_MouseHover(sender As Object, e As EventArgs) Handles trkVol1a.MouseHover
        ToolTip1.SetToolTip(trkVol1a, loc.Text(StringEnum.TextId.tipRecVolume, "Recording volume") & " (" _
        & Math.Round(VideoGrabber1.AudioInputLevel / 6553.5) & ")")
    End Sub

    Private Sub trkVol1a_Scroll(sender As Object, e As EventArgs) Handles trkVol1a.Scroll
        VideoGrabber1.AudioInputLevel = Math.Round(trkVol1a.Value * 6553.5)
    End Sub

    Private Sub trkPipsize_Scroll(sender As Object, e As EventArgs) Handles trkPipsize.Scroll
        ' Slider values 0 to 3 map to four size labels; any other value leaves the label
        ' unchanged.
        Select Case trkPipsize.Value
            Case 0 : lblPipsize.Text = loc.Text(StringEnum.TextId.pipSizeSmall, "Small")
            Case 1 : lblPipsize.Text = loc.Text(StringEnum.TextId.pipSizeNormal, "Normal")
            Case 2 : lblPipsize.Text = loc.Text(StringEnum.TextId.pipSizeLarge, "Large")
            Case 3 : lblPipsize.Text = loc.Text(StringEnum.TextId.pipSizeFullFrame, "Full")
        End Select
    End Sub


    Private Sub TrackBar3_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar3.ValueChanged
        lblAlkuaika.ForeColor = Color.Gray '-->jos kone vetävä niin harmaa fontti
        ' The slider value is treated as seconds. For example, 3725 formats as 01:02:05, and hours
        ' wrap after 24 because only the time part is shown.
        lblAlkuaika.Text = Format(DateTime.FromOADate(TrackBar3.Value / (60 * 60 * 24)), "HH:mm:ss")
    End Sub

    Private Sub TrackBar4_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar4.ValueChanged
        lblLoppuaika.ForeColor = Color.Gray
        lblLoppuaika.Text = Format(DateTime.FromOADate(TrackBar4.Value / (60 * 60 * 24)), "HH:mm:ss")
    End Sub

    Private Sub rbtnAV_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnAV.CheckedChanged
        If rbtnAV.Checked Then
            VideoGrabber1.AudioRecording = True
            trkVol1a.Enabled = True
            ' Audio and video mode turns audio recording back on at the level the recording volume
            ' slider currently shows.
            VideoGrabber1.AudioInputLevel = trkVol1a.Value * 6553.5
        End If
    End Sub

    Private Sub rbtnVideo_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnVideo.CheckedChanged
        If rbtnVideo.Checked = True Then
            VideoGrabber1.AudioRecording = False
            ' Video-only mode also zeroes the input level. Switching back to audio and video
            ' restores it from the slider.
            VideoGrabber1.AudioInputLevel = 0
            trkVol1a.Enabled = False
        End If
    End Sub

    Private Sub rbtnAudio_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnAudio.CheckedChanged
        ' A radio button change fires for both the button gaining and the button losing the check,
        ' so the Else branch runs whenever audio-only mode is left.
        If rbtnAudio.Checked Then
            VideoGrabber1.CompressionMode = TCompressionMode.cm_CompressOnTheFly
            ' The previous image is disposed before a new one is loaded. Image.FromFile resolves
            ' the bare file name against the current working directory.
            pictAudio1.Image?.Dispose()
            pictAudio1.Image = Image.FromFile("sanakowave300mic.jpg")
            pictAudio1.Visible = True
            VideoGrabber1.AudioRecording = True
            trkVol1a.Enabled = True
            VideoGrabber1.AudioInputLevel = trkVol1a.Value * 6553.5
            recaudio = True
            chkScreencapture.Enabled = False
            ' If screen or window capture was on, clearing it runs that handler, which restarts
            ' the capture device preview. The StopPreview below then stops it before audio
            ' rendering starts.
            chkScreencapture.Checked = False
            chkWindowcapture.Enabled = False
            chkWindowcapture.Checked = False
            Label4.Enabled = False
            VideoGrabber1.StopPreview()
            VideoGrabber1.StartAudioRendering()
        Else
            ' Leaving audio mode restores the compression mode that the on-the-fly menu item's
            ' check state selects.
            If PakkaaTallenteetLennostaToolStripMenuItem.Checked = False Then
                VideoGrabber1.CompressionMode = TCompressionMode.cm_CompressAfterRecording
            Else
                VideoGrabber1.CompressionMode = TCompressionMode.cm_CompressOnTheFly
            End If
            recaudio = False
            pictAudio1.Image?.Dispose()
            pictAudio1.Image = Image.FromFile("sanakowave300spkr.jpg")
            pictAudio1.Visible = False
            chkScreencapture.Enabled = True
            chkWindowcapture.Enabled = True
            Label4.Enabled = True
            VideoGrabber1.StartPreview()
        End If
    End Sub

    Private Sub rbtnVideoSource_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnVideoSource.CheckedChanged
        ' The source radio buttons act only while the send tab is selected; at any other time a
        ' change leaves VideoGrabber2 alone.
        If rbtnVideoSource.Checked = True And Tabcontrol1.SelectedTab Is tabSend Then
            VideoGrabber2.VideoSource = TVideoSource.vs_VideoCaptureDevice
            btnPlay2b.Enabled = True
            btnOpenfile2.Visible = False
            statuslabel2a.Text = "Captured video"
        End If
    End Sub

    Private Sub rbtnFileSource_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnFileSource.CheckedChanged
        If rbtnFileSource.Checked = True And Tabcontrol1.SelectedTab Is tabSend Then
            VideoGrabber2.VideoSource = TVideoSource.vs_VideoFileOrURL
            ' Playback can start only once a file or URL has been set; an empty value disables the
            ' play button and shows the no-file text.
            If Not VideoGrabber2.VideoSource_FileOrURL.Length = 0 Then
                btnPlay2b.Enabled = True
                statuslabel2a.Text = VideoGrabber2.VideoSource_FileOrURL
            Else : btnPlay2b.Enabled = False
                statuslabel2a.Text = loc.Text(StringEnum.TextId.staNoFile, "No file")
            End If
            btnOpenfile2.Visible = True
        End If
    End Sub

    Private Sub rbtnScreenSource_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnScreenSource.CheckedChanged
        If rbtnScreenSource.Checked = True And Tabcontrol1.SelectedTab Is tabSend Then
            VideoGrabber2.VideoSource = TVideoSource.vs_ScreenRecording
            VideoGrabber2.RecordingSize = TRecordingSize.rs100p 'quality when capturing screen
            btnPlay2b.Enabled = True
            btnOpenfile2.Visible = False
            statuslabel2a.Text = "Captured screen"
        End If
    End Sub

    Private Sub rbtnStreamav_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnStreamav.CheckedChanged
        If rbtnStreamav.Checked = True And Tabcontrol1.SelectedTab Is tabSend Then
        End If
    End Sub

    Private Sub rbtnStreama_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnStreama.CheckedChanged
        If rbtnStreama.Checked = True And Tabcontrol1.SelectedTab Is tabSend Then
        End If
    End Sub

    Private Sub rbtnStreamv_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnStreamv.CheckedChanged
        If rbtnStreamv.Checked = True And Tabcontrol1.SelectedTab Is tabSend Then
        End If
    End Sub


    Private Sub AvaaTallennuskansioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AvaaTallennuskansioToolStripMenuItem.Click
        ' Opens Explorer at VideoGrabber1's storage folder.
        Process.Start("explorer.exe", VideoGrabber1.StoragePath)
    End Sub

    Private Sub LopetaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LopetaToolStripMenuItem.Click
        ' Both grabbers are stopped before the form closes.
        VideoGrabber1.Stop()
        VideoGrabber2.Stop()
        Me.Close()
    End Sub

    Private Sub SkaalattuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SkaalattuToolStripMenuItem.Click
        ' The three aspect menu items for each player act as one choice by clearing the other two
        ' items of the same player.
        VideoGrabber1.Display_AspectRatio = TAspectRatio.ar_Box
        AlkuperäinenToolStripMenuItem.Checked = False
        VenytettyToolStripMenuItem.Checked = False
    End Sub

    Private Sub AlkuperäinenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlkuperäinenToolStripMenuItem.Click
        VideoGrabber1.Display_AspectRatio = TAspectRatio.ar_NoResize
        SkaalattuToolStripMenuItem.Checked = False
        VenytettyToolStripMenuItem.Checked = False
    End Sub

    Private Sub VenytettyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VenytettyToolStripMenuItem.Click
        VideoGrabber1.Display_AspectRatio = TAspectRatio.ar_Stretch
        SkaalattuToolStripMenuItem.Checked = False
        AlkuperäinenToolStripMenuItem.Checked = False
    End Sub

    Private Sub SkaalattuToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles SkaalattuToolStripMenuItem2.Click
        VideoGrabber2.Display_AspectRatio = TAspectRatio.ar_Box
        AlkupToolStripMenuItem3.Checked = False
        VenytettyToolStripMenuItem4.Checked = False
    End Sub

    Private Sub AlkupToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles AlkupToolStripMenuItem3.Click
        VideoGrabber2.Display_AspectRatio = TAspectRatio.ar_NoResize
        SkaalattuToolStripMenuItem2.Checked = False
        VenytettyToolStripMenuItem4.Checked = False
    End Sub

    Private Sub VenytettyToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles VenytettyToolStripMenuItem4.Click
        VideoGrabber2.Display_AspectRatio = TAspectRatio.ar_Stretch
        SkaalattuToolStripMenuItem2.Checked = False
        AlkupToolStripMenuItem3.Checked = False
    End Sub

    Private Sub MuuLähdeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MuuLähdeToolStripMenuItem.Click
        ' On any error, Errors() is called and execution resumes at the statement after the one
        ' that failed.
        On Error GoTo ErrorHandler
        ' The box is prefilled with the last address. Cancel or an empty entry returns an empty
        ' string, which takes the no-file branch.
        streamurl = InputBox(loc.Text(StringEnum.TextId.msgStreamAddress, _
                            "Please enter address for the network media stream. " & _
                                      "The stream will be shown in the rightmost video player."), _
                                 Application.ProductName, _
                             streamurl)
        If streamurl <> "" Then
            streaming = True
            statuslabel2a.Text = streamurl
            VideoGrabber2.PlayerFileName = streamurl
            VideoGrabber2.OpenPlayer()
            ' Playback is started by clicking btnPlay2 in code, so that button's handler does the
            ' start-up.
            btnPlay2.PerformClick()
        Else : statuslabel2a.Text = loc.Text(StringEnum.TextId.staNoFile)
        End If
        Exit Sub

ErrorHandler:  '<-- this label defines where the control goes on error
        Errors()
        Resume Next 'this command defines that the code will resume at the next line where the error was generated.
    End Sub

    Private Sub TietojaOhjelmastaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TietojaOhjelmastaToolStripMenuItem.Click
        Dim info As String = loc.Text(StringEnum.TextId.licNoLicense)
        ' A non-Nothing swid means a licence is present: it is time-limited with an expiry date,
        ' or permanent.
        If Not IsNothing(licInfo.swid) Then
            If licInfo.timelimited Then
                ' The expiry string is parsed with the current culture's date rules.
                Dim expiredate As Date = Date.Parse(licInfo.expires)
                info = loc.Text(StringEnum.TextId.licTimeLimited) & " " & expiredate.ToShortDateString()
            Else : info = loc.Text(StringEnum.TextId.licPermanent)
            End If
        Else
            ' Without a licence, mode 0 returns without showing the dialog. Modes 1 and 2 pick
            ' their own text, and any other value keeps the no-licence text.
            Select Case licInfo.unlicensedmode
                Case 0
                    Exit Sub
                Case 1
                    info = loc.Text(StringEnum.TextId.licLimitedFree)
                Case 2
                    info = loc.Text(StringEnum.TextId.licFreeTrial) & " - " _
                            & licInfo.daysleft.ToString & " " _
                            & loc.Text(StringEnum.TextId.licDaysLeft)
            End Select
        End If
        ' The shared Splash form is reused as an about box: the OK button is shown and its timer
        ' disabled before it opens modally.
        Splash.buttonOK.Visible = True
        Splash.Timer1.Enabled = False
        Splash.setInfoFields(Application.ProductName, _
                             Application.ProductVersion _
                             + IIf(String.IsNullOrEmpty(licInfo.edition), "", "  " & licInfo.edition), Nothing, _
                              Nothing, licInfo.user, info)
        Splash.ShowDialog(Me)
    End Sub

    Private Sub AsetuksetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AsetuksetToolStripMenuItem.Click
        ' The preview is stopped before the settings dialog opens, which gets this form as its
        ' constructor argument. It is not restarted here.
        VideoGrabber1.StopPreview()
        Dim Settings As New DuoSettings(Me)
        Settings.ShowDialog(Me)
    End Sub

    Private Sub OpettajaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpettajaToolStripMenuItem.Click
        'avaa mpeg-ts -streamin opettajalta
        On Error GoTo ErrorHandler
        streamurl = My.Settings.TeacherURL
        ' An empty teacher address in the settings does nothing; otherwise the steps match the
        ' manual stream menu item.
        If streamurl <> "" Then
            streaming = True
            statuslabel2a.Text = streamurl
            statuslabel2b.Text = Duo_Advanced.loc.Text(StringEnum.TextId.staOpening)
            VideoGrabber2.PlayerFileName = streamurl
            VideoGrabber2.OpenPlayer()
            btnPlay2.PerformClick()
        End If
        Exit Sub
ErrorHandler:  '<-- this label defines where the control goes on error
        Errors()
        Resume Next 'this command defines that the code will resume at the next line where the error was generated.
    End Sub

    Private Sub KaappauslaitteetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KaappauslaitteetToolStripMenuItem.Click
        ' As with the settings dialog, the preview is stopped and the device dialog is given this
        ' form.
        VideoGrabber1.StopPreview()
        Dim Devices As New SelectDevice(Me)
        Devices.ShowDialog(Me)
    End Sub

    Private Sub AvaaTiedosto1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AvaaTiedosto1ToolStripMenuItem.Click
        ' Both open-file menu items click the matching button in code, so the file-open logic
        ' lives only in the buttons' handlers.
        btnOpenfile1.PerformClick()
    End Sub

    Private Sub AvaaTiedosto2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AvaaTiedosto2ToolStripMenuItem.Click
        btnOpenfile2.PerformClick()
    End Sub


    Private Sub NäytäOhjeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NäytäOhjeToolStripMenuItem.Click
        'Show user's manual
        Dim locPage As String = default_urlReference.Replace(Path.GetExtension(default_urlReference), _
                                                    "." & loc.CultureID _
                                                    & Path.GetExtension(default_urlReference))
        Dim Page As String = _
            IIf(File.Exists(locPage), locPage, default_urlReference)
        Try
            Process.Start(Page)
        Catch ex As Exception
            ' The localized message fills {0} with the page, and the exception message is appended
            ' as {1} after a blank line.
            MessageBox.Show(String.Format(loc.Text(StringEnum.TextId.msgLaunchFailed) + vbCrLf + vbCrLf + "{1}", Page, ex.Message), loc.Text(StringEnum.TextId.msgTitleError), _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub IrrotaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IrrotaToolStripMenuItem.Click
        VideoGrabber1.Display_FullScreen = True
    End Sub

    Private Sub KokoRuutuEscPalauttaaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KokoRuutuEscPalauttaaToolStripMenuItem.Click
        VideoGrabber2.Display_FullScreen = True
    End Sub

    Private Sub ToistoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToistoToolStripMenuItem.Click
        ' Each view menu item selects its tab and clears the check on the other three view items.
        Tabcontrol1.SelectedTab = tabPlay
        TallennusToolStripMenuItem.CheckState = CheckState.Unchecked
        MuokkausToolStripMenuItem.CheckState = CheckState.Unchecked
        LähetysToolStripMenuItem.CheckState = CheckState.Unchecked
    End Sub

    Private Sub TallennusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TallennusToolStripMenuItem.Click
        Tabcontrol1.SelectedTab = tabCapture
        ToistoToolStripMenuItem.CheckState = CheckState.Unchecked
        MuokkausToolStripMenuItem.CheckState = CheckState.Unchecked
        LähetysToolStripMenuItem.CheckState = CheckState.Unchecked
    End Sub

    Private Sub LähetysToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LähetysToolStripMenuItem.Click
        Tabcontrol1.SelectedTab = tabSend
        ToistoToolStripMenuItem.CheckState = CheckState.Unchecked
        MuokkausToolStripMenuItem.CheckState = CheckState.Unchecked
        TallennusToolStripMenuItem.CheckState = CheckState.Unchecked
    End Sub

    Private Sub SuljeTiedostoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SuljeTiedostoToolStripMenuItem.Click
        ' Stops VideoGrabber1, clears its file name and resets its status and duration labels to
        ' placeholders.
        VideoGrabber1.Stop()
        VideoGrabber1.PlayerFileName = ""
        statuslabel1a.Text = loc.Text(StringEnum.TextId.staNoFile, "No file")
        statuslabel1b.Text = "--"
        lblDuration1.Text = "--/--"
        pictAudio1.Visible = False
    End Sub

    Private Sub SuljeTiedostoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SuljeTiedostoToolStripMenuItem1.Click
        VideoGrabber2.Stop()
        VideoGrabber2.PlayerFileName = ""
        statuslabel2a.Text = loc.Text(StringEnum.TextId.staNoFile, "No file")
        statuslabel2b.Text = "--"
        lblDuration2.Text = "--/--"
        ' The second player's close item hides pictAudio, not the first player's pictAudio1.
        pictAudio.Visible = False
    End Sub

    Private Sub NäytäKokonaanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NäytäKokonaanToolStripMenuItem.Click
        PuolitaToolStripMenuItem.Checked = False
        ' Both layouts set the same maximum size. The full layout uses a width of 1200 and the
        ' half layout 610, with the height 660 in both.
        Me.MaximumSize = New Size(1200, 660)
        Me.Width = 1200 : Me.Height = 660
    End Sub

    Private Sub PuolitaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuolitaToolStripMenuItem.Click
        NäytäKokonaanToolStripMenuItem.Checked = False
        Me.MaximumSize = New Size(1200, 660)
        Me.Width = 610 : Me.Height = 660
    End Sub

    Private Sub PakkaaTallenteetLennostaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PakkaaTallenteetLennostaToolStripMenuItem.Click
        ' Turning on-the-fly compression on asks for confirmation first. Cancel leaves the mode
        ' and the check unchanged, while turning it off needs no confirmation.
        If PakkaaTallenteetLennostaToolStripMenuItem.Checked = False Then
            'Kysy lupa !!!
            Dim result As MsgBoxResult = MsgBox(loc.Text(StringEnum.TextId.msgCompressNote, _
                "Note: Whilst compressing on-the-fly may result in faster saving, " & _
                "please note that a powerful computer  is needed for getting the best results - otherwise the outcome might be corrupt video files."), MsgBoxStyle.OkCancel, _
                                                loc.Text(StringEnum.TextId.msgTitleNote, "Note"))
            If result = MsgBoxResult.Ok Then

                VideoGrabber1.CompressionMode = TCompressionMode.cm_CompressOnTheFly
                ' This check state is what rbtnAudio reads when audio-only mode is left, so it
                ' decides the compression mode restored then.
                PakkaaTallenteetLennostaToolStripMenuItem.Checked = True
            End If
        Else
            VideoGrabber1.CompressionMode = TCompressionMode.cm_CompressAfterRecording
            PakkaaTallenteetLennostaToolStripMenuItem.Checked = False
        End If

    End Sub


End Class
