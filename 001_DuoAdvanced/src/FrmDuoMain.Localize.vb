' Applies translated captions and tooltips to the main form's menus, tabs, buttons, check boxes,
' group boxes and labels, and adds two helpers: one reads two resource strings and deciphers one
' with the other, and one shows an error prompt. Every text comes from the shared loc object,
' either through loc.ApplyText on a control or through loc.Text, whose result is assigned to a
' Text property or passed to ToolTip1.SetToolTip. Localize keeps no state of its own, and it
' overwrites whatever the controls currently show. GUILanguageInfo, at the end, is a plain record
' of three public fields.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.IO
Imports Pridelio
Imports System.Text

Partial Public Class FrmDuoMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A single linear pass over the form's controls, grouped roughly by tab (menus, playback,
    ''' recording, trimming, transmitting, context menus). Many text ids are shared between
    ''' controls, so changing one translation changes every control that uses that id. Calling this
    ''' again re-labels the form, but it also resets both status labels to the no-file text,
    ''' whatever is loaded.
    ''' </summary>
    Private Sub Localize()
        ' Returns before any control is touched when loc is DBNull.Value, so the controls keep
        ' their designer text.
        If IsDBNull(loc) Then Return
        loc.ApplyText(TiedostoToolStripMenuItem, StringEnum.TextId.menuFile)
        loc.ApplyText(AvaaTiedosto1ToolStripMenuItem, StringEnum.TextId.menuFileOpen1)
        loc.ApplyText(AvaaTiedosto2ToolStripMenuItem, StringEnum.TextId.menuFileOpen2)
        loc.ApplyText(AvaaTallennuskansioToolStripMenuItem, StringEnum.TextId.menuShowSaveFolder)
        loc.ApplyText(LopetaToolStripMenuItem, StringEnum.TextId.menuExit)
        loc.ApplyText(MuokkaaToolStripMenuItem, StringEnum.TextId.menuEdit)
        loc.ApplyText(AsetuksetToolStripMenuItem, StringEnum.TextId.menuSettings)
        loc.ApplyText(KaappauslaitteetToolStripMenuItem, StringEnum.TextId.menuCaptureDevices)
        loc.ApplyText(PakkaaTallenteetLennostaToolStripMenuItem, StringEnum.TextId.menuCompressOnTheFly)
        loc.ApplyText(StopToolStripMenuItem, StringEnum.TextId.menuStop)
        loc.ApplyText(NäytäToolStripMenuItem, StringEnum.TextId.menuShow)
        loc.ApplyText(NäytäKokonaanToolStripMenuItem, StringEnum.TextId.menuShowFull)
        loc.ApplyText(PuolitaToolStripMenuItem, StringEnum.TextId.menuShowHalf)
        loc.ApplyText(ToimintoToolStripMenuItem, StringEnum.TextId.menuFunction)
        loc.ApplyText(ToistoToolStripMenuItem, StringEnum.TextId.menuPlayback)
        loc.ApplyText(TallennusToolStripMenuItem, StringEnum.TextId.menuRecording)
        loc.ApplyText(MuokkausToolStripMenuItem, StringEnum.TextId.menuTrimming)
        loc.ApplyText(LähetysToolStripMenuItem, StringEnum.TextId.menuTransmit)
        loc.ApplyText(VerkkomediaToolStripMenuItem, StringEnum.TextId.menuNetworkMedia)
        loc.ApplyText(OpettajaToolStripMenuItem, StringEnum.TextId.menuTeacher)
        loc.ApplyText(MuuLähdeToolStripMenuItem, StringEnum.TextId.menuOtherSource)
        loc.ApplyText(OhjeToolStripMenuItem, StringEnum.TextId.menuHelp)
        loc.ApplyText(NäytäOhjeToolStripMenuItem, StringEnum.TextId.menuHelpShow)
        loc.ApplyText(TietojaOhjelmastaToolStripMenuItem, StringEnum.TextId.menuHelpAbout)
        loc.ApplyText(TeknisiäTietojaToolStripMenuItem, StringEnum.TextId.menuHelpTechData)

        ' The open-file buttons reuse the menu ids menuFileOpen1 and menuFileOpen2, so each button
        ' matches its menu item's text.
        loc.ApplyText(btnOpenfile1, StringEnum.TextId.menuFileOpen1)
        loc.ApplyText(btnOpenfile2, StringEnum.TextId.menuFileOpen2)

        ' Here loc.Text gets an English string alongside the id, and its result is assigned
        ' directly to the tab's Text property rather than going through ApplyText.
        tabPlay.Text = loc.Text(StringEnum.TextId.tabPlayback, "Playback")
        tabCapture.Text = loc.Text(StringEnum.TextId.tabRecording, "Recording")
        tabTrim.Text = loc.Text(StringEnum.TextId.tabTrimming, "Trimming")
        tabSend.Text = loc.Text(StringEnum.TextId.tabTransmitting, "Transmitting")

        ' Both timeline trackbars share the one tipTimeLine id.
        ToolTip1.SetToolTip(TrackBar1, loc.Text(StringEnum.TextId.tipTimeLine, "Timeline"))
        ToolTip1.SetToolTip(TrackBar2, loc.Text(StringEnum.TextId.tipTimeLine, "Timeline"))

        loc.ApplyText(btnReset, StringEnum.TextId.btnReset)
        loc.ApplyText(chkSync, StringEnum.TextId.tickSync)

        ToolTip1.SetToolTip(btnReset, loc.Text(StringEnum.TextId.tipReset, "Resets both players to the beginning of the file. Whilst in sync mode, initial position of player 2 will be restored."))
        ToolTip1.SetToolTip(chkSync, loc.Text(StringEnum.TextId.tipSync, "Synchronizes the control of both players whilst keeping their relative time positions"))

        ' The player 1 and player 2 controls use separate ids (tipPlay versus tipPlay2, and so on)
        ' because their default texts name different keyboard shortcuts: space versus num 0, and S
        ' versus num 1.
        ToolTip1.SetToolTip(btnPlay1, loc.Text(StringEnum.TextId.tipPlay, "Play [space]"))
        ToolTip1.SetToolTip(btnPlay2, loc.Text(StringEnum.TextId.tipPlay2, "Play [num 0]"))
        ToolTip1.SetToolTip(btnPause1, loc.Text(StringEnum.TextId.tipPause, "Pause [space]"))
        ToolTip1.SetToolTip(btnPause2, loc.Text(StringEnum.TextId.tipPause2, "Pause [num 0]"))
        ToolTip1.SetToolTip(btnPlusv1, loc.Text(StringEnum.TextId.tipNextFrame, "Next frame"))
        ToolTip1.SetToolTip(btnPlusv2, loc.Text(StringEnum.TextId.tipNextFrame, "Next frame"))
        ToolTip1.SetToolTip(btnPlayslow1, loc.Text(StringEnum.TextId.tipSlowDown, "Slow down"))
        ToolTip1.SetToolTip(btnPlayslow2, loc.Text(StringEnum.TextId.tipSlowDown, "Slow down"))
        ToolTip1.SetToolTip(btnStop1, loc.Text(StringEnum.TextId.tipStop, "Stop [S]"))
        ToolTip1.SetToolTip(btnStop2, loc.Text(StringEnum.TextId.tipStop2, "Stop [num 1]"))
        ToolTip1.SetToolTip(btnGotransmit, loc.Text(StringEnum.TextId.tipGoTransmit, "Transmit this file starting from the selected position"))
        ToolTip1.SetToolTip(btnMute1, loc.Text(StringEnum.TextId.tipMute, "Mute / Unmute"))
        ToolTip1.SetToolTip(btnMute2, loc.Text(StringEnum.TextId.tipMute, "Mute / Unmute"))
        ToolTip1.SetToolTip(trkVol1, loc.Text(StringEnum.TextId.tipVolume, "Volume"))
        ToolTip1.SetToolTip(trkVol2, loc.Text(StringEnum.TextId.tipVolume, "Volume"))
        ' btnMute1a uses the side-tone text, while its counterpart btnMute2a below uses the
        ' ordinary mute text.
        ToolTip1.SetToolTip(btnMute1a, loc.Text(StringEnum.TextId.tipSideTone, "Side tone ON / OFF"))
        ToolTip1.SetToolTip(btnCapture, loc.Text(StringEnum.TextId.tipRecord, "Record"))
        ToolTip1.SetToolTip(btnPauserec, loc.Text(StringEnum.TextId.tipRecPause, "Pause / continue recording"))
        ToolTip1.SetToolTip(btnStoprec, loc.Text(StringEnum.TextId.tipRecStop, "Stop recording"))
        ToolTip1.SetToolTip(btnMute2a, loc.Text(StringEnum.TextId.tipMute, "Mute / Unmute"))
        ToolTip1.SetToolTip(btnPlay2a, loc.Text(StringEnum.TextId.tipPlay2, "Play [num 0]"))
        ToolTip1.SetToolTip(btnPause2a, loc.Text(StringEnum.TextId.tipPause2, "Pause [num 0]"))
        ToolTip1.SetToolTip(btnPlusv2a, loc.Text(StringEnum.TextId.tipNextFrame, "Next frame"))
        ToolTip1.SetToolTip(btnPlayslow2a, loc.Text(StringEnum.TextId.tipSlowDown, "Slow down"))
        ToolTip1.SetToolTip(btnStop2a, loc.Text(StringEnum.TextId.tipStop2, "Stop [num 1]"))
        ' trkVol1a gets the recording-volume text, and trkVol2a gets the general volume text.
        ToolTip1.SetToolTip(trkVol1a, loc.Text(StringEnum.TextId.tipRecVolume, "Recording volume"))
        ToolTip1.SetToolTip(trkVol2a, loc.Text(StringEnum.TextId.tipVolume, "Volume"))

        loc.ApplyText(chkMirror, StringEnum.TextId.tickMirror)
        loc.ApplyText(chkPauseboth, StringEnum.TextId.tickAutoPause)
        loc.ApplyText(chkSyncRec, StringEnum.TextId.tickAutoStart)
        loc.ApplyText(chkVisible, StringEnum.TextId.tickHideCamView)
        loc.ApplyText(chkOverlay, StringEnum.TextId.tickSubtitle)
        loc.ApplyText(GroupBox1, StringEnum.TextId.labelCaptureOption)
        loc.ApplyText(rbtnAV, StringEnum.TextId.optionAudioVideo)
        loc.ApplyText(rbtnAudio, StringEnum.TextId.optionAudio)
        loc.ApplyText(rbtnVideo, StringEnum.TextId.optionVideo)
        loc.ApplyText(Label4, StringEnum.TextId.labelCaptureScreen)
        loc.ApplyText(chkScreencapture, StringEnum.TextId.tickCaptureScreen)
        loc.ApplyText(chkWindowcapture, StringEnum.TextId.tickCaptureWindow)
        loc.ApplyText(GroupBox3, StringEnum.TextId.labelAddOption)
        loc.ApplyText(btnWincap, StringEnum.TextId.btnCaptureWindow)
        loc.ApplyText(btnLopeta, StringEnum.TextId.btnCaptureWindowStop)
        loc.ApplyText(chkPip, StringEnum.TextId.btnPip)
        loc.ApplyText(chkMixaudio, StringEnum.TextId.btnMixAudio)
        loc.ApplyText(chkRechidden, StringEnum.TextId.tickIncludeHidden)
        loc.ApplyText(lblPipsize, StringEnum.TextId.pipSizeNormal)

        ' From here on most loc.Text calls pass only the id, with no English text beside it.
        ToolTip1.SetToolTip(chkMirror, loc.Text(StringEnum.TextId.tipMirror))
        ToolTip1.SetToolTip(chkPauseboth, loc.Text(StringEnum.TextId.tipAutoPause))
        ToolTip1.SetToolTip(chkSyncRec, loc.Text(StringEnum.TextId.tipAutoStart))
        ToolTip1.SetToolTip(chkVisible, loc.Text(StringEnum.TextId.tipHideCamView))
        ToolTip1.SetToolTip(chkOverlay, loc.Text(StringEnum.TextId.tipSubtitle))
        ToolTip1.SetToolTip(GroupBox1, loc.Text(StringEnum.TextId.tipCaptureOption))
        ToolTip1.SetToolTip(chkScreencapture, loc.Text(StringEnum.TextId.tipCaptureScreen))
        ToolTip1.SetToolTip(chkWindowcapture, loc.Text(StringEnum.TextId.tipCaptureWindow))
        ToolTip1.SetToolTip(btnWincap, loc.Text(StringEnum.TextId.tipAppWindow))
        ToolTip1.SetToolTip(btnLopeta, loc.Text(StringEnum.TextId.tipAppWinStop))
        ToolTip1.SetToolTip(chkPip, loc.Text(StringEnum.TextId.tipPip))
        ToolTip1.SetToolTip(chkMixaudio, loc.Text(StringEnum.TextId.tipMixAudio))
        ToolTip1.SetToolTip(chkRechidden, loc.Text(StringEnum.TextId.tipAppHiddenWin))
        ToolTip1.SetToolTip(textOverlay, loc.Text(StringEnum.TextId.tipMaxSubtitle))
        ToolTip1.SetToolTip(trkPipsize, loc.Text(StringEnum.TextId.tipPipSize))
        ToolTip1.SetToolTip(btnCleartext, loc.Text(StringEnum.TextId.tipClearSubtitle))

        loc.ApplyText(Label1, StringEnum.TextId.labelBeginning)
        loc.ApplyText(Label2, StringEnum.TextId.labelEnd)
        loc.ApplyText(Label3, StringEnum.TextId.labelLength)
        loc.ApplyText(Label5, StringEnum.TextId.labelTrimNote)
        loc.ApplyText(btnSetstart, StringEnum.TextId.btnTrimSet)
        loc.ApplyText(btnResTrim, StringEnum.TextId.btnTrimReset)
        loc.ApplyText(chkPoistaaanet, StringEnum.TextId.tickRemoveAudio)
        loc.ApplyText(chkPoistavideo, StringEnum.TextId.tickRemoveVideo)
        loc.ApplyText(btnTallenna, StringEnum.TextId.btnSaveFile)

        ' The trim-tab buttons reuse the player ids tipPlay, tipPause and tipStop, so their
        ' tooltips follow the player 1 translations, including the shortcut hints.
        ToolTip1.SetToolTip(btnPlaytrim, loc.Text(StringEnum.TextId.tipPlay))
        ToolTip1.SetToolTip(btnPause, loc.Text(StringEnum.TextId.tipPause))
        ToolTip1.SetToolTip(btnStop, loc.Text(StringEnum.TextId.tipStop))
        ToolTip1.SetToolTip(btnStop2b, loc.Text(StringEnum.TextId.tipTransmitStop))
        ToolTip1.SetToolTip(btnPause2b, loc.Text(StringEnum.TextId.tipTransmitPause))
        ToolTip1.SetToolTip(btnPlay2b, loc.Text(StringEnum.TextId.tipTransmitStart))
        ToolTip1.SetToolTip(GroupBox2, loc.Text(StringEnum.TextId.tipTransmitOption))
        ToolTip1.SetToolTip(lblStreamURL, loc.Text(StringEnum.TextId.tipTransmitAddress))
        ' GroupBox2 gets both a tooltip and a caption; the two calls set different properties, so
        ' their order does not matter.
        loc.ApplyText(GroupBox2, StringEnum.TextId.labelTransmitOption)
        loc.ApplyText(lblClientcount, StringEnum.TextId.labelClientsConnected)
        loc.ApplyText(rbtnStreamav, StringEnum.TextId.optionAudioVideo)
        loc.ApplyText(rbtnStreama, StringEnum.TextId.optionAudio)
        loc.ApplyText(rbtnStreamv, StringEnum.TextId.optionVideo)
        ' Both status labels get the no-file text on every call.
        statuslabel1a.Text = loc.Text(StringEnum.TextId.staNoFile)
        statuslabel2a.Text = loc.Text(StringEnum.TextId.staNoFile)

        ' These ids are reused at 153–158 for the second set of context-menu items, so both menus
        ' show identical aspect-ratio, full-screen and close-file texts.
        loc.ApplyText(KuvasuhdeToolStripMenuItem, StringEnum.TextId.menuAspectRatio)
        loc.ApplyText(SkaalattuToolStripMenuItem, StringEnum.TextId.menuAspectRatioScaled)
        loc.ApplyText(AlkuperäinenToolStripMenuItem, StringEnum.TextId.menuAspectRatioOriginal)
        loc.ApplyText(VenytettyToolStripMenuItem, StringEnum.TextId.menuAspectRatioStretched)
        loc.ApplyText(IrrotaToolStripMenuItem, StringEnum.TextId.menuFullScreen)
        loc.ApplyText(SuljeTiedostoToolStripMenuItem, StringEnum.TextId.menuCloseFile)
        loc.ApplyText(ToolStripMenuItem1, StringEnum.TextId.menuAspectRatio)
        loc.ApplyText(SkaalattuToolStripMenuItem2, StringEnum.TextId.menuAspectRatioScaled)
        loc.ApplyText(AlkupToolStripMenuItem3, StringEnum.TextId.menuAspectRatioOriginal)
        loc.ApplyText(VenytettyToolStripMenuItem4, StringEnum.TextId.menuAspectRatioStretched)
        loc.ApplyText(KokoRuutuEscPalauttaaToolStripMenuItem, StringEnum.TextId.menuFullScreen)
        loc.ApplyText(SuljeTiedostoToolStripMenuItem1, StringEnum.TextId.menuCloseFile)
        loc.ApplyText(UserInterfaceLanguageToolStripMenuItem, StringEnum.TextId.menuGuiLanguage)
        loc.ApplyText(LicensesToolStripMenuItem, StringEnum.TextId.menuLicenses)
        ' Sizes pictureBox1 to reach 10 pixels past the menu strip's right edge; for example, Left
        ' 0 and Width 300 give 310. It runs after the menu items receive their text, so it reads
        ' the strip's size at that point.
        pictureBox1.Width = MenuStrip1.Left + MenuStrip1.Width + 10
        ToolTip1.SetToolTip(pbClose, loc.Text(StringEnum.TextId.tipClose, "Close"))
        ToolTip1.SetToolTip(pbMin, loc.Text(StringEnum.TextId.tipMinimize, "Minimize"))
        ToolTip1.SetToolTip(btnPlayTransmit, loc.Text(StringEnum.TextId.tipTransmitPlay))
        loc.ApplyText(GroupBox4, StringEnum.TextId.labelSource)
        ' The three source radio buttons reuse label ids (labelFile, labelVideoCapture,
        ' labelScreenCapture) rather than option ids.
        loc.ApplyText(rbtnFileSource, StringEnum.TextId.labelFile)
        loc.ApplyText(rbtnVideoSource, StringEnum.TextId.labelVideoCapture)
        loc.ApplyText(rbtnScreenSource, StringEnum.TextId.labelScreenCapture)

        ' Adds tooltips for the two remove-stream check boxes, whose captions were set at 127–128.
        ToolTip1.SetToolTip(chkPoistaaanet, loc.Text(StringEnum.TextId.tipchkPoistaaanet))
        ToolTip1.SetToolTip(chkPoistavideo, loc.Text(StringEnum.TextId.tipchkPoistavideo))
    End Sub

    ' FUNCTIONS

    Friend Function resolveLic() As String
        Dim lisenssi As String
        Dim key64 As String
        Dim key As String

        ' Reads two string entries from the project's resource manager: "vgl1" is the text to
        ' decipher and "k1" holds the key in Base64.
        Dim resxman As Resources.ResourceManager = My.Resources.ResourceManager
        lisenssi = resxman.GetString("vgl1")
        key64 = resxman.GetString("k1")
        ' The key is Base64-decoded to bytes and read as ASCII, so it must contain only 7-bit
        ' characters to survive unchanged; invalid Base64 makes Convert.FromBase64String throw a
        ' FormatException.
        key = System.Text.Encoding.ASCII.GetString(Convert.FromBase64String(key64))
        ' CipherClass.DecipherString turns the stored text and decoded key into the returned
        ' string.
        Return CipherClass.DecipherString(lisenssi, key)
    End Function

    ''' <summary>
    ''' Reports the current VB Err state and lets the user either quit or carry on. It relies on Err
    ''' already being set, so it is meant to be called from an error handler; otherwise it shows
    ''' error number 0 with an empty description.
    ''' </summary>
    Private Sub Errors()
        ' Builds the message from the localized "Error code" prefix, Err.Number, Err.Description
        ' and a localized stop-or-continue question, and shows it with Yes/No buttons. The answer
        ' is stored in the Virhevastaus field.
        Virhevastaus = MsgBox(loc.Text(StringEnum.TextId.msgErrorCode, "Error code: ") & Err.Number & ". " & Err().Description & vbCr & loc.Text(StringEnum.TextId.msgWannaStopExecution, "Do you wish to stop execution of this program? Click 'No' if you wish to continue despite of the error."), vbYesNo, loc.Text(StringEnum.TextId.msgTitleError, "Error"))
        ' Yes clears Err and then calls Application.Exit, which closes the application's windows
        ' once message processing returns.
        If Virhevastaus = vbYes Then
            Err.Clear()
            Application.Exit()
        Else
            ' No only clears Err, so a later Err check does not see this error again and execution
            ' goes on from the caller.
            Err.Clear()
        End If
    End Sub

End Class

''' <summary>
''' Holds three public fields per interface language: a culture identifier string, a resx file name
''' and a neutral flag. It has no methods or validation, so every field starts at its default
''' (Nothing or False) until it is assigned.
''' </summary>
Friend Class GUILanguageInfo
    Public culture_identifier As String
    Public resx_file As String
    Public isneutral As Boolean
End Class
