Imports System.IO
Imports System.Reflection

''' <summary>
''' Both players, the settings dialog and the devices dialog, through the main window as the
''' program builds it.
''' </summary>
Public Class PlayerTests
    ''' <summary>
    ''' Every test in this class writes its WAV files here and reuses names such as two.wav, so a
    ''' later test's file replaces an earlier one.
    ''' </summary>
    Private ReadOnly wavFolder As String = Path.Combine(Path.GetTempPath(), "PlayerTests")

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the folder is made sure of before every test;
    ''' CreateDirectory does nothing when it already exists.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(wavFolder)
    End Sub


    ' Settings without password protection, as a fresh install leaves them after removing it.
    Private Shared Sub NoPassword()
        My.Settings.IsPassword = False
        ' The password setting gets the same fixed value each time IsPassword is cleared, so every
        ' test that calls this starts from the same saved state.
        My.Settings.Password = "gbrY7UQujsOJZ7UDkbPyiP=="
    End Sub

    <Fact>
    Public Sub FileGivenAsFirstArgumentOpensInTheLeftPlayerWithItsLength()
        Dim wav As String = Harness.MakeWav(Path.Combine(wavFolder, "three.wav"), 3)
        ' The WAV path is passed as associatedFile, the first constructor argument, which the
        ' window opens in the left player.
        Dim main As FrmDuoMain = Harness.OpenMainWindow(wav)
        Try
            ' A 3-second file shows as 00:00:03. The label may not update at once after the window
            ' opens, so the test polls until it does.
            Harness.WaitFor(Function() main.lblDuration1.Text = "00:00:03")
            Assert.Equal(wav, main.statuslabel1a.Text)
            Assert.Equal("Stopped", main.statuslabel1b.Text)

            ' The window is activated again when the Open dialog closes.
            Dim other As String = Harness.MakeWav(Path.Combine(wavFolder, "two.wav"), 2)
            ' ChooseFile only sets FileName and raises FileOk. The window takes up the new file
            ' when it is activated, so OnActivated is invoked directly in place of the dialog
            ' closing.
            ChooseFile(main.OpenFileDialog1, other)
            GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {EventArgs.Empty})
            Assert.Equal(other, main.statuslabel1a.Text)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DraggingTheTitleStripMovesTheWindowUntilTheButtonIsReleased()
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        ' Calls a protected Control handler on Panel1 by name through reflection, with the left
        ' button pressed at the given client coordinates.
        Dim mouse = Sub(name As String, x As Integer, y As Integer) GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.Panel1, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
        Try
            Dim start As Point = main.Location
            ' The button goes down at (300,10) and the mouse moves to (330,30), so the window
            ' moves by the difference: 30 right and 20 down. The move to (360,50) comes after the
            ' release and must not move it further, so the end location is start plus (30,20).
            mouse("OnMouseDown", 300, 10)
            mouse("OnMouseMove", 330, 30)
            mouse("OnMouseUp", 330, 30)
            mouse("OnMouseMove", 360, 50)
            Assert.Equal(New Point(start.X + 30, start.Y + 20), main.Location)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PlayPauseAndStopChangeTheStatusAndPlayingEndsAtTheEnd()
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        Try
            ChooseFile(main.OpenFileDialog1, Harness.MakeWav(Path.Combine(wavFolder, "two.wav"), 2))
            ' Each button updates the status label before PerformClick returns, so the asserts
            ' need no waiting.
            main.btnPlay1.PerformClick()
            Assert.Equal("Playing", main.statuslabel1b.Text)
            main.btnPause1.PerformClick()
            Assert.Equal("Paused", main.statuslabel1b.Text)
            main.btnStop1.PerformClick()
            Assert.Equal("Stopped", main.statuslabel1b.Text)

            ' Played from the start, the 2-second file ends on its own. The duration label then
            ' reads elapsed/total as 00:00:02/00:00:02, and the track bar sits at its maximum.
            main.btnPlay1.PerformClick()
            Harness.WaitFor(Function() main.statuslabel1b.Text = "Stopped")
            Assert.Equal("00:00:02/00:00:02", main.lblDuration1.Text)
            Assert.Equal(main.TrackBar1.Maximum, main.TrackBar1.Value)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PlayAfterClosingTheFilePlaysNothing()
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        Try
            ChooseFile(main.OpenFileDialog1, Harness.MakeWav(Path.Combine(wavFolder, "two.wav"), 2))
            ' After the file is closed through this menu item, Play starts nothing and the status
            ' shows "No file" and "--".
            main.SuljeTiedostoToolStripMenuItem.PerformClick()
            main.btnPlay1.PerformClick()
            Assert.Equal("No file", main.statuslabel1a.Text)
            Assert.Equal("--", main.statuslabel1b.Text)
        Finally
            main.Close()
        End Try
    End Sub

    ' Sends a key to the control as the keyboard does: the key down, then the character it types.
    Private Shared Sub Press(ByVal target As Control, ByVal key As Keys, ByVal typed As Char)
        ' WndProc is protected, so it is reached by reflection. Reading target.Handle makes sure
        ' the control's window handle exists, so the messages have somewhere to go.
        Dim wndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        wndProc.Invoke(target, {Message.Create(target.Handle, &H100, New IntPtr(key), IntPtr.Zero)})
        wndProc.Invoke(target, {Message.Create(target.Handle, &H102, New IntPtr(AscW(typed)), IntPtr.Zero)})
    End Sub

    <Fact>
    Public Sub KeysOnTheFocusedLeftVideoPlayPauseForwardAndRewind()
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        Try
            ChooseFile(main.OpenFileDialog1, Harness.MakeWav(Path.Combine(wavFolder, "three.wav"), 3))
            main.VideoGrabber1.Focus()
            ' Space toggles: the first press starts playback and the second pauses it.
            Press(main.VideoGrabber1, Keys.Space, " "c)
            Assert.Equal("Playing", main.statuslabel1b.Text)
            Press(main.VideoGrabber1, Keys.Space, " "c)
            Assert.Equal("Paused", main.statuslabel1b.Text)
            ' F must play faster than normal speed; the shortened timeout below checks this by
            ' waiting for the end-of-file Stopped status.
            Press(main.VideoGrabber1, Keys.F, "f"c)
            ' At the normal speed the 3 s would take longer than this.
            Harness.WaitFor(Function() main.statuslabel1b.Text = "Stopped", 2000)
            ' R switches the player into reverse, which is read from the player's own state rather
            ' than from the status label.
            Press(main.VideoGrabber1, Keys.R, "r"c)
            Assert.Equal(VidGrab.TPlayerState.psReversing, main.VideoGrabber1.PlayerState)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OpeningAMissingFileIsReported()
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        Try
            ' Cleared so that only dialogs raised by this open attempt are checked.
            Harness.DialogsSeen.Clear()
            ' Choosing a file that does not exist makes the window show an error box. Answer
            ' closes it with No and records its text, which must include "53. File not found".
            Harness.Answer(DialogResult.No, Sub() ChooseFile(main.OpenFileDialog1, Path.Combine(wavFolder, "missing.wav")))
            Assert.Contains(Harness.DialogsSeen, Function(seen) seen.Contains("53. File not found"))
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WithSyncOnTheRightPlayerFollowsTheLeft()
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        Try
            ChooseFile(main.OpenFileDialog1, Harness.MakeWav(Path.Combine(wavFolder, "left.wav"), 3))
            ChooseFile(main.OpenFileDialog2, Harness.MakeWav(Path.Combine(wavFolder, "right.wav"), 3))
            ' With chkSync checked, the left player's buttons also drive the right player, so its
            ' status label statuslabel2b follows.
            main.chkSync.Checked = True

            main.btnPlay1.PerformClick()
            Assert.Equal("Playing", main.statuslabel2b.Text)
            main.btnPause1.PerformClick()
            Assert.Equal("Paused", main.statuslabel2b.Text)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SettingsDialogAsksBeforeIncompleteSettingsAndAppliesTheChosenDevices()
        NoPassword()
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        ' Both devices start at index 0, so picking index 1 in the dialog shows up as a change.
        main.VideoGrabber1.VideoDevice = 0
        main.VideoGrabber1.AudioDevice = 0
        Dim settings As New DuoSettings(main)
        Try
            settings.Show()
            Application.DoEvents()
            settings.ComboVideodevices.SelectedIndex = 1
            settings.ComboAudiodevices.SelectedIndex = 1
            settings.ComboVideosizes.SelectedIndex = 0
            settings.ComboVideosubtype.SelectedIndex = 0

            ' An empty recording folder makes OK show the "Missing settings" box. Answering No
            ' leaves the devices unapplied, so AudioDevice stays 0.
            settings.TxtRecfolder.Text = ""
            Harness.DialogsSeen.Clear()
            Harness.Answer(DialogResult.No, Sub() settings.btnOK.PerformClick())
            Assert.Contains(Harness.DialogsSeen, Function(seen) seen.StartsWith("Missing settings"))
            Assert.Equal(0, main.VideoGrabber1.AudioDevice)

            ' With a folder set, OK raises no dialog. It applies index 1 to the player's video and
            ' audio devices and saves the audio device in My.Settings.AudioDevice1.
            settings.TxtRecfolder.Text = wavFolder
            Harness.DialogsSeen.Clear()
            Harness.Answer(DialogResult.No, Sub() settings.btnOK.PerformClick())
            Assert.Empty(Harness.DialogsSeen)
            Assert.Equal(1, main.VideoGrabber1.VideoDevice)
            Assert.Equal(1, main.VideoGrabber1.AudioDevice)
            Assert.Equal(1, My.Settings.AudioDevice1)
        Finally
            settings.Close()
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SettingsPasswordIsRefusedWhenTheRetypeDiffersThenSetAndRemoved()
        NoPassword()
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        Dim settings As New DuoSettings(main)
        Try
            settings.Show()
            Application.DoEvents()
            settings.chkEnablepassword.Checked = True
            settings.txtPass1.Text = "secret"
            ' The retyped password differs by one character, so the dialog reports a mismatch and
            ' IsPassword stays False.
            settings.txtPass2.Text = "secrets"
            Harness.DialogsSeen.Clear()
            Harness.Answer(DialogResult.OK, Sub() settings.btnPasswordOK.PerformClick())
            Assert.Contains(Harness.DialogsSeen, Function(seen) seen.Contains("do not match"))
            Assert.False(My.Settings.IsPassword)

            settings.txtPass2.Text = "secret"
            ' With matching entries the password is accepted and IsPassword becomes True.
            Harness.Answer(DialogResult.OK, Sub() settings.btnPasswordOK.PerformClick())
            Assert.True(My.Settings.IsPassword)

            ' Unchecking the box and entering the current password turns protection off again.
            settings.chkEnablepassword.Checked = False
            settings.txtPass1.Text = "secret"
            Harness.Answer(DialogResult.OK, Sub() settings.btnPasswordOK.PerformClick())
            Assert.False(My.Settings.IsPassword)
        Finally
            settings.Close()
            ' Resetting here keeps a failed assertion from leaving password protection on for
            ' later tests, since they share My.Settings.
            NoPassword()
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DevicesDialogAppliesADevice()
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        main.VideoGrabber1.VideoDevice = 0
        main.VideoGrabber1.AudioDevice = 0
        Dim devices As New SelectDevice(main)
        Try
            devices.Show()
            Application.DoEvents()
            ' Picking index 1 and pressing OK must apply audio device 1 to the left player without
            ' any message box. The name check below ties the test to the device found at that
            ' index.
            devices.comboAudiodevice.SelectedIndex = 1
            Harness.DialogsSeen.Clear()
            Harness.Answer(DialogResult.No, Sub() devices.btnOK.PerformClick())
            Assert.Empty(Harness.DialogsSeen)
            Assert.Equal(1, main.VideoGrabber1.AudioDevice)
            Assert.StartsWith("Stereo Mix", main.VideoGrabber1.AudioDeviceName)
        Finally
            devices.Close()
            main.Close()
        End Try
    End Sub
End Class
