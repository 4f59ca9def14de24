' Handles the main form's file-dialog results, tab switching and language menu setup. Opening a
' file either becomes the send tab's source, with playback started through btnPlay2b_Click, or is
' loaded into VideoGrabber2's player; saving re-encodes VideoGrabber1's current file to a new path
' between the trim points. The Selected handler reconfigures menus, both video components, timers
' and status labels for the chosen tab, while Selecting cancels the change when transmit is True
' and the selected tab isn't tabSend. The handlers share form fields such as isstarted, transmit,
' iswindowsource, filePreset and mute1, so the order in which tabs are visited changes what each
' branch does.
#Region " Imports "

Imports System.IO
Imports System.ComponentModel
Imports System.Globalization

#End Region

Partial Public Class FrmDuoMain
    Inherits System.Windows.Forms.Form

#Region "Menu clicks"

#Region "File -menu"

    Private Sub OpenFileDialog2_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog2.FileOk

        ' Any runtime error jumps to virhe, which calls Errors() and then resumes at the statement
        ' after the one that failed, so the rest of the handler still runs after an error.
        On Error GoTo virhe

        ' Opening and closing the stream makes the chosen file go through a read open first; a
        ' failure there is routed to the error handler.
        Dim myStream As Stream = OpenFileDialog2.OpenFile()
        myStream.Close()
        ' filepath2 keeps only the folder of the choice, so clips\a.avi gives clips.
        filepath2 = Path.GetDirectoryName(OpenFileDialog2.FileName.ToString)
        ' Whatever the second component had open is closed before either branch below loads the
        ' new file.
        VideoGrabber2.ClosePlayer()
        'check which tab is open and act accordingly

        If Tabcontrol1.SelectedTab Is tabSend Then
            'opens files from send tab
            VideoGrabber2.VideoSource_FileOrURL = OpenFileDialog2.FileName.ToString
            ' startStreamFrom is reset to 0 and copied into the source start time, so the new file
            ' plays from its beginning and the field matches the component.
            startStreamFrom = 0
            VideoGrabber2.VideoSource_FileOrURL_StartTime = startStreamFrom
            VideoGrabber2.VideoSource_FileOrURL_StopTime = -1
            statuslabel2a.Text = VideoGrabber2.VideoSource_FileOrURL
            ' Transmit stays off here; the play handler is called directly with Nothing arguments,
            ' so it must not rely on sender or e.
            btnGotransmit.Enabled = False
            btnPlay2b.Enabled = True
            btnPlay2b_Click(Nothing, Nothing)

            ' Leaving here keeps the send-tab file from also being opened as a player file below.
            Exit Sub
        End If
        'Player 1
        VideoGrabber2.PlayerFileName = OpenFileDialog2.FileName.ToString
        statuslabel2a.Text = VideoGrabber2.PlayerFileName
        ' streaming is cleared because this path plays a local file in the player rather than a
        ' stream source.
        streaming = False
        VideoGrabber2.OpenPlayer() 'Start playing audio and video
        SuljeTiedostoToolStripMenuItem1.Enabled = True
        ' The transmit button only becomes available for a played file when the Enablestream
        ' setting is on.
        If My.Settings.Enablestream = True Then
            btnGotransmit.Enabled = True
        Else
            btnGotransmit.Enabled = False
        End If

' Exit Sub keeps normal execution from falling into the error label.
Exit Sub
virhe:
        Errors()
        Resume Next
    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk

        On Error GoTo virhe

        Dim newpath As String = SaveFileDialog1.FileName
        ' oldpath is read before PlayerFileName is cleared below; it becomes the re-encoding
        ' source.
        Dim oldpath As String = VideoGrabber1.PlayerFileName

        ' Only an identical path string is refused; any other name goes on to re-encoding.
        If newpath = oldpath Then
            MsgBox(loc.Text(TextId.msgCannotSaveWithSameName, "Cannot save file with the same name as the original file has. Use different file name or change the save folder."), MsgBoxStyle.OkOnly, Application.ProductName)
            Exit Sub
        End If

        'end playing before saving to another file.
        VideoGrabber1.PlayerFileName = ""
        VideoGrabber1.ClosePlayer()
        btnOpenfile1.Visible = False

        'set encoding values
        VideoGrabber1.Reencoding_SourceVideoClip = oldpath
        VideoGrabber1.Reencoding_NewVideoClip = newpath
        ' chkPoistavideo wins over chkPoistaaanet when both are checked.
        If chkPoistavideo.Checked Then
            ' Audio only: the video stream is dropped and audio is compressed into the AVI.
            VideoGrabber1.Reencoding_Method = VidGrab.TRecordingMethod.rm_AVI
            VideoGrabber1.Reencoding_IncludeVideoStream = False
            VideoGrabber1.Reencoding_IncludeAudioStream = True
            VideoGrabber1.Reencoding_UseAudioCompressor = True
        ElseIf chkPoistaaanet.Checked Then
            ' Video only: the video stream is kept uncompressed and audio is left out.
            VideoGrabber1.Reencoding_Method = VidGrab.TRecordingMethod.rm_AVI
            VideoGrabber1.Reencoding_IncludeVideoStream = True
            VideoGrabber1.Reencoding_UseVideoCompressor = False
            VideoGrabber1.Reencoding_UseAudioCompressor = False
            VideoGrabber1.Reencoding_IncludeAudioStream = False
        Else
            ' Neither option checked: both streams are kept and both are compressed.
            VideoGrabber1.Reencoding_Method = VidGrab.TRecordingMethod.rm_AVI
            VideoGrabber1.Reencoding_IncludeVideoStream = True
            VideoGrabber1.Reencoding_UseVideoCompressor = True
            VideoGrabber1.Reencoding_IncludeAudioStream = True
            VideoGrabber1.Reencoding_UseAudioCompressor = True
        End If
        ' trimstart and trimstop are scaled by multiplier before being handed to the reencoder.
        VideoGrabber1.Reencoding_StartTime = trimstart * multiplier
        ' Both ends use the same scale, so the output length in re-encoder units is (trimstop -
        ' trimstart) * multiplier.
        VideoGrabber1.Reencoding_StopTime = trimstop * multiplier

        'start saving / encoding
        statuslabel1a.Text = newpath
        VideoGrabber1.StartReencoding()

        ' The save button and both stream options are disabled once re-encoding has been started.
        btnTallenna.Enabled = False
        chkPoistaaanet.Enabled = False
        chkPoistavideo.Enabled = False

Exit Sub
virhe:
        Errors()
        Resume Next
    End Sub

#End Region

#End Region

    Private Sub Tabcontrol1_Selected(sender As Object, e As System.Windows.Forms.TabControlEventArgs) Handles Tabcontrol1.Selected

        ' Play tab: shows the recording player with its audio enabled and the PiP option off.
        If Tabcontrol1.SelectedTab Is tabPlay Then 'Play Tab
            '-------------------------------------------------------------------------
            'player view
            pictAudio1.Image?.Dispose()
            ' The old image is disposed first because Image.FromFile keeps its file open; the name
            ' is resolved against the current working directory.
            pictAudio1.Image = Image.FromFile("sanakowave300spkr.jpg")
            pictAudio1.Visible = False

            'Menu settings
            ToistoToolStripMenuItem.CheckState = CheckState.Checked
            TallennusToolStripMenuItem.CheckState = CheckState.Unchecked
            MuokkausToolStripMenuItem.CheckState = CheckState.Unchecked
            LähetysToolStripMenuItem.CheckState = CheckState.Unchecked

            SuljeTiedostoToolStripMenuItem.Enabled = True
            SuljeTiedostoToolStripMenuItem1.Enabled = True

            'Disable the preview and playing of both players.
            VideoGrabber1.Enabled = True
            VideoGrabber1.StopPreview()

            btnOpenfile1.Visible = True
            VideoGrabber1.TextOverlay_Enabled = False
            ' The volume is scaled to the trackbar range by dividing by 6553.5; a volume of 65535
            ' gives 10 and 32768 gives about 5, rounded when stored in the Integer Value.
            trkVol1.Value = VideoGrabber1.AudioVolume / 6553.5
            VideoGrabber1.MuteAudioRendering = False
            btnMute1.Image = My.Resources.btnUnmute 'aloitusnappi
            ' mute1 tracks the mute state so other handlers see audio as on.
            mute1 = False
            TrackBar1.Visible = True
            TrackBar2.Visible = True
            btnLopeta.Enabled = False
            chkMirror.Checked = False

            Timer1.Enabled = False
            lblDuration1.Text = "--/--"
            Timer2.Enabled = False

            IrrotaToolStripMenuItem.Enabled = True '-----added 100714-----
            If chkPip.Checked Then chkPip.CheckState = CheckState.Unchecked

            ' isstarted is True after the capture or send branch ran and False after this branch,
            ' so the last recording is loaded only when the previous visit didn't set it.
            If isstarted = False Then
                VideoGrabber1.PlayerFileName = VideoGrabber1.Last_Recording_FileName
                VideoGrabber1.OpenPlayer()
            End If

            ' An empty PlayerFileName means nothing could be loaded; otherwise the player is
            ' opened and reported as paused.
            If VideoGrabber1.PlayerFileName = "" Then
                statuslabel1a.Text = loc.Text(TextId.staNoFile, "No file")
                statuslabel1b.Text = "--"

            Else
                statuslabel1a.Text = VideoGrabber1.PlayerFileName
                VideoGrabber1.OpenPlayer()
                statuslabel1b.Text = loc.Text(TextId.staPaused, "Paused")
            End If

            If VideoGrabber2.PlayerFileName = "" Then
                statuslabel2a.Text = loc.Text(TextId.staNoFile, "No file")
                ' The second close-file item is disabled when the second player has no file.
                SuljeTiedostoToolStripMenuItem1.Enabled = False
            Else
                statuslabel2a.Text = VideoGrabber2.PlayerFileName
            End If
            ' Reset so the next entry to this tab loads the last recording again unless another
            ' tab sets the flag.
            isstarted = False

        ElseIf Tabcontrol1.SelectedTab Is tabCapture Then 'Record Tab
            '-------------------------------------------------------------------------

            SuljeTiedostoToolStripMenuItem.Enabled = False
            SuljeTiedostoToolStripMenuItem1.Enabled = True

            'Menu settings
            ToistoToolStripMenuItem.CheckState = CheckState.Unchecked
            TallennusToolStripMenuItem.CheckState = CheckState.Checked
            MuokkausToolStripMenuItem.CheckState = CheckState.Unchecked
            LähetysToolStripMenuItem.CheckState = CheckState.Unchecked

            VideoGrabber1.Enabled = True
            ' The player is stopped and closed before the capture preview starts further down.
            VideoGrabber1.StopPlayer()
            VideoGrabber1.ClosePlayer()
            If chkOverlay.Checked Then
                VideoGrabber1.TextOverlay_Enabled = True
            End If

            btnOpenfile1.Visible = False
            statuslabel1a.Text = String.Format(loc.Text(TextId.staVideoAudio, "Video: {0} | Audio: {1}"), VideoGrabber1.VideoDeviceName, VideoGrabber1.AudioDeviceName)
            ' The input level uses the same 6553.5 scale as the volume on the play tab.
            trkVol1.Value = VideoGrabber1.AudioInputLevel / 6553.5
            isstarted = True
            rbtnAV.Checked = True
            KaappauslaitteetToolStripMenuItem.Enabled = True

            ' Audio rendering is muted during capture and mute1 and the button image are kept in
            ' step with it.
            VideoGrabber1.MuteAudioRendering = True 'mute audio
            btnMute1a.Image = My.Resources.btnMute
            mute1 = True
            btnPlay2a.Image = My.Resources.btnPlay
            btnStop2a.Image = My.Resources.btnStop

            pictAudio1.Visible = False
            Timer1.Enabled = True
            lblDuration2.Visible = True
            TrackBar2.Visible = True
            TrackBar1.Visible = False
            btnLopeta.Enabled = False
            lblDuration1.Text = "00:00:00"

            ' Preview starts only after the overlay, mute and labels have been set.
            VideoGrabber1.StartPreview()
            chkSync.Checked = False
            Timer2.Enabled = False
            ' Both components are unsynchronized and the sync check box is cleared so capture runs
            ' alone.
            VideoGrabber2.Synchronized = False
            VideoGrabber1.Synchronized = False
            VideoGrabber1.AudioInputMono = True

            ' PiP size controls are usable only when PiP is available and not currently checked.
            If chkPip.Enabled And Not chkPip.Checked Then
                trkPipsize.Enabled = True
                lblPipsize.Enabled = True
            Else
                trkPipsize.Enabled = False
                lblPipsize.Enabled = False
            End If

        ElseIf Tabcontrol1.SelectedTab Is tabTrim Then 'Trimming tab
            '-------------------------------------------------------------------------

            SuljeTiedostoToolStripMenuItem.Enabled = True
            ' Trim tab: both components are fully stopped, closed and out of preview, and every
            ' status label is cleared.
            SuljeTiedostoToolStripMenuItem1.Enabled = False

            'Menu settings
            ToistoToolStripMenuItem.CheckState = CheckState.Unchecked
            TallennusToolStripMenuItem.CheckState = CheckState.Unchecked
            MuokkausToolStripMenuItem.CheckState = CheckState.Checked
            LähetysToolStripMenuItem.CheckState = CheckState.Unchecked

            VideoGrabber1.StopPlayer()
            VideoGrabber1.ClosePlayer()
            VideoGrabber1.StopPreview()
            VideoGrabber1.TextOverlay_Enabled = False

            VideoGrabber2.StopPlayer()
            VideoGrabber2.ClosePlayer()
            VideoGrabber2.StopPreview()
            btnOpenfile1.Visible = True
            btnOpenfile2.Visible = False
            TrackBar1.Visible = True
            TrackBar2.Visible = False

            statuslabel1a.Text = loc.Text(TextId.staNoFile, "No file")
            statuslabel1b.Text = "--"
            statuslabel2a.Text = ""
            statuslabel2b.Text = ""
            lblDuration1.Text = "--/--"

        ElseIf Tabcontrol1.SelectedTab Is tabSend Then 'Send tab
            '-------------------------------------------------------------------------

            SuljeTiedostoToolStripMenuItem.Enabled = False
            SuljeTiedostoToolStripMenuItem1.Enabled = False

            'Menu settings
            ToistoToolStripMenuItem.CheckState = CheckState.Unchecked
            TallennusToolStripMenuItem.CheckState = CheckState.Unchecked
            MuokkausToolStripMenuItem.CheckState = CheckState.Unchecked
            LähetysToolStripMenuItem.CheckState = CheckState.Checked

            VideoGrabber1.StopPlayer()
            VideoGrabber1.ClosePlayer()
            VideoGrabber1.StopPreview()
            VideoGrabber1.TextOverlay_Enabled = False

            ' A window-capture source on the second component is torn down, and the flag is
            ' cleared so later visits skip this.
            If iswindowsource = True Then 'if window source is chosen stop the preview
                VideoGrabber2.StopPreview()
                VideoGrabber2.ClosePlayer()
                btnOpenfile2.Visible = True
                btnLopeta.Enabled = False
                iswindowsource = False
            End If

            ' The source is switched to file or URL with an empty path; on this tab
            ' OpenFileDialog2 fills it in.
            VideoGrabber2.VideoSource = VidGrab.TVideoSource.vs_VideoFileOrURL
            VideoGrabber2.VideoSource_FileOrURL = ""

            ' The first component is disabled while sending, with its audio muted and mute1 kept
            ' in step.
            VideoGrabber1.Enabled = False
            btnOpenfile1.Visible = False
            btnOpenfile2.Visible = True
            statuslabel1a.Text = ""
            statuslabel2a.Text = loc.Text(TextId.staNoFile, "No file")
            VideoGrabber1.MuteAudioRendering = True 'mute audio
            btnMute1.Image = My.Resources.btnMute
            mute1 = True

            Timer1.Enabled = True
            pictAudio1.Visible = False
            pictAudio.Visible = False
            btnGotransmit.Enabled = False
            lblDuration2.Text = "00:00:00"

            TrackBar2.Visible = False
            TrackBar1.Visible = False
            lblDuration1.Text = ""
            chkSync.Checked = False
            statuslabel1b.Text = ""
            lblDuration1.Text = ""
            VideoGrabber2.Synchronized = False
            VideoGrabber1.Synchronized = False

            ' Setting isstarted keeps the next play-tab visit from loading the last recording.
            isstarted = True
            Timer2.Enabled = True

            ' filePreset skips the stop and close once; it is cleared so the next visit stops the
            ' preview again.
            If filePreset = True Then
                TrackBar2.Visible = False
                filePreset = False
            Else
                VideoGrabber2.StopPreview()
                VideoGrabber2.ClosePlayer()
            End If

            rbtnFileSource.Checked = True
            ' Play stays disabled until a file is chosen through OpenFileDialog2.
            btnPlay2b.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Selecting fires once the new tab is selected, so SelectedTab is the tab being chosen, and
    ''' e.Cancel goes back to the tab being left.
    ''' </summary>
    Private Sub Tabcontrol1_Selecting(sender As Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles Tabcontrol1.Selecting
        'When choosing another tab when transmission is on.
        'do not switch tab when transmission is on.

        If transmit = True And Tabcontrol1.SelectedTab IsNot tabSend Then
            MsgBox(loc.Text(TextId.msgStopTransmissionFirst, "Please stop the transmission before switching to another function."), MsgBoxStyle.OkOnly, Application.ProductName)
            ' Cancel keeps the current tab while a transmission is running.
            e.Cancel = True

        ElseIf transmit = False And Tabcontrol1.SelectedTab IsNot tabSend Then
            'stop the transmission if not in transmit tab when closing open the file
            VideoGrabber2.PlayerFileName = ""
            ' When not transmitting, the second player's file name is cleared and its preview
            ' stopped on leaving.
            VideoGrabber2.StopPreview()
            btnOpenfile2.Visible = True

        End If

    End Sub

    Private Sub textOverlay_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles textOverlay.KeyDown
        'disabling the chkOverLay checkbox, when using the "ENTER" key and double enabling the overlay
        If e.KeyCode = Keys.Return And textOverlay.Text <> "" Then
            ' Unchecking then checking forces a change event even when the box was already
            ' checked, so the overlay is applied again with the new text.
            chkOverlay.Checked = False
            chkOverlay.Checked = True
        ElseIf e.KeyCode = Keys.Return And textOverlay.Text = "" Then
            ' Enter with empty text turns the overlay off.
            chkOverlay.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Empty handler; painting the menu strip does nothing extra.
    ''' </summary>
    Private Sub MenuStrip1_Paint(sender As Object, e As PaintEventArgs) Handles MenuStrip1.Paint
    End Sub

    Private Sub pbClose_Click(sender As Object, e As EventArgs) Handles pbClose.Click
        ' Reuses the quit menu handler with Nothing arguments, so that handler must not depend on
        ' sender or e.
        LopetaToolStripMenuItem_Click(Nothing, Nothing) 'closes the program
    End Sub

    Private Sub pbMin_Click(sender As Object, e As EventArgs) Handles pbMin.Click
        Me.WindowState = FormWindowState.Minimized 'does the obvious
    End Sub

    ''' <summary>
    ''' Fills the interface-language menu: a default entry first, then one entry per file in the
    ''' executable's folder that matches defaultResxFilter; every entry carries a GUILanguageInfo in
    ''' Tag for GuiLanguageClickHandler.
    ''' </summary>
    Private Sub readGUILanguagesToMenu()
        Dim onlydirinfo As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(Path.GetDirectoryName(Application.ExecutablePath))
        Dim filelist As System.IO.FileInfo() = onlydirinfo.GetFiles(defaultResxFilter)
        Dim defaultlang As GUILanguageInfo = New GUILanguageInfo()
        ' The default entry uses defaultResx and is marked neutral.
        defaultlang.resx_file = defaultResx
        defaultlang.isneutral = True
        Dim defaultitem As ToolStripMenuItem = New ToolStripMenuItem(loc.Text(TextId.defaultGuiLanguage, "( Default language )"))
        defaultitem.Tag = defaultlang
        AddHandler defaultitem.Click, AddressOf GuiLanguageClickHandler
        UserInterfaceLanguageToolStripMenuItem.DropDownItems.Add(defaultitem)
        ' With no matching files only the default entry is added.
        If filelist.Count > 0 Then
            ' The upper bound is Count - 1, so the array holds exactly one item per file.
            Dim menulist As ToolStripMenuItem() = New ToolStripMenuItem(filelist.Count - 1) {}
            Dim menuindex As Int32 = 0
            For Each fileinfo As System.IO.FileInfo In filelist
                Dim guilanginfo As GUILanguageInfo = New GUILanguageInfo()
                guilanginfo.resx_file = fileinfo.FullName
                ' The file name is the fallback text if no culture is found for it.
                Dim cultural_name = fileinfo.Name
                guilanginfo.isneutral = True

                Try
                    ' The culture identifier is the second dot-separated part of the file name, so
                    ' Strings.fi.resx gives fi; a name without a dot throws here, leaving
                    ' culture_identifier unset.
                    Dim cult_identifier As String = fileinfo.Name.Split(".")(1)
                    guilanginfo.culture_identifier = cult_identifier
                    ' FirstOrDefault returns Nothing when no culture has that name. NativeName
                    ' then throws, and the item keeps the file name as its text and counts as
                    ' neutral, so choosing it applies its texts and leaves the formatting culture.
                    Dim culturalinfo As CultureInfo = CultureInfo.GetCultures(CultureTypes.AllCultures).FirstOrDefault(Function(ci) ci.Name = cult_identifier)
                    cultural_name = culturalinfo.NativeName
                    ' A neutral name such as fi gives True, a specific one such as fi-FI gives
                    ' False.
                    guilanginfo.isneutral = culturalinfo.IsNeutralCulture
                Catch
                End Try

                menulist(menuindex) = New ToolStripMenuItem()
                menulist(menuindex).Text = cultural_name
                menulist(menuindex).Tag = guilanginfo
                AddHandler menulist(menuindex).Click, AddressOf GuiLanguageClickHandler
                menuindex += 1
            Next
            ' Items are appended after the default entry in the order GetFiles returned them.
            UserInterfaceLanguageToolStripMenuItem.DropDownItems.AddRange(menulist)
        End If
    End Sub
End Class
