Imports System.IO
Imports System.IO.IsolatedStorage
Imports System.Reflection
Imports System.Security.Cryptography

''' <summary>
''' The settings dialog, opened from Edit > Settings in the main window as the program builds it.
''' </summary>
Public Class SettingsTests
    ''' <summary>
    ''' The constructor locks the settings with this password, and OpenUnlocked types it to remove
    ''' the lock.
    ''' </summary>
    Private Const Password As String = "settings password"

    ''' <summary>
    ''' This runs before each test. User-modified settings stop the window loading machine defaults
    ''' at start, PiP starts enabled for the PiP test, and the settings start locked.
    ''' </summary>
    Public Sub New()
        My.Settings.UserModifiedSettings = True
        My.Settings.Enablepip = True
        ' The protection as setting this password in the dialog leaves it; OpenUnlocked removes it.
        My.Settings.Password = Convert.ToBase64String(MD5.Create().ComputeHash(Text.Encoding.Unicode.GetBytes(Password)))
        My.Settings.IsPassword = True
    End Sub

    ' Opens Edit > Settings, runs steps on the dialog and closes it; the message boxes that open
    ' meanwhile are answered OK.
    Private Shared Sub InSettings(ByVal main As FrmDuoMain, ByVal steps As Action(Of DuoSettings))
        ' Clicking the menu item shows the dialog modally and does not return until it closes.
        ' These two 100 ms timers tick inside that modal loop, one answering message boxes and one
        ' driving the dialog.
        Dim answer As New Timer With {.Interval = 100}, drive As New Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    ' ToList copies the forms first, because closing a box changes
                                    ' OpenForms during the loop. Setting DialogResult on a modal
                                    ' form closes it with OK.
                                    For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible AndAlso Not TypeOf f Is DuoSettings).ToList()
                                        box.DialogResult = DialogResult.OK
                                    Next
                                End Sub
        AddHandler drive.Tick, Sub()
                                   Dim dialog As DuoSettings = Application.OpenForms.OfType(Of DuoSettings).FirstOrDefault()
                                   If dialog Is Nothing OrElse Not dialog.Visible Then Return
                                   ' The timer is stopped before steps run, so slow steps, or
                                   ' steps that open a message box, are not started a second time.
                                   drive.Stop()
                                   Try
                                       steps(dialog)
                                   Finally
                                       ' Closing in Finally ends the modal loop even when steps
                                       ' throws, so the menu click below returns.
                                       dialog.Close()
                                   End Try
                               End Sub
        answer.Start()
        drive.Start()
        Try
            ' This call blocks until the dialog has been driven and closed.
            main.AsetuksetToolStripMenuItem.PerformClick()
        Finally
            ' Disposing the timers stops them, so they cannot touch forms opened later in the
            ' test.
            answer.Dispose()
            drive.Dispose()
        End Try
    End Sub

    ' Opens the main window and removes the settings' password in the dialog, as the user does.
    Private Shared Function OpenUnlocked() As FrmDuoMain
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        InSettings(main, Sub(dialog)
                             ' Unticking the password and confirming it with the current password
                             ' removes the lock. The answer timer dismisses any message that
                             ' follows.
                             dialog.chkEnablepassword.Checked = False
                             dialog.txtPass1.Text = Password
                             dialog.btnPasswordOK.PerformClick()
                         End Sub)
        Return main
    End Function

    ' The machine's store of default settings, and the file in it, which My.Settings keep to themselves.
    Private Const DefaultsFile As String = "pridelio_signlab_settings.xml"
    Private Shared Function DefaultsStore() As IsolatedStorageFile
        ' The generated settings class holds its store in the private field isoStore, read here by
        ' reflection. A different field name would make GetField return Nothing.
        Return CType(GetType(My.MySettings).GetField("isoStore", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(My.Settings), IsolatedStorageFile)
    End Function

    ' Leaves content as the defaults file, for the next start to load; the store it is in.
    Private Shared Function WriteDefaults(ByVal content As String) As IsolatedStorageFile
        Dim store As IsolatedStorageFile = DefaultsStore()
        ' FileMode.Create overwrites any defaults file left from an earlier test.
        Using file As New IsolatedStorageFileStream(DefaultsFile, FileMode.Create, store)
            Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(content)
            file.Write(bytes, 0, bytes.Length)
        End Using
        ' False makes the next window opening look for the machine defaults and load this file.
        My.Settings.UserModifiedSettings = False
        ' Cleared so that the assertions count only the messages shown by the next start.
        Harness.DialogsSeen.Clear()
        Return store
    End Function

    ' The recording type list, which the dialog keeps to itself.
    Private Shared Function RecordingType(ByVal dialog As DuoSettings) As ComboBox
        ' Find searches nested containers too; index 0 throws if the combo box is missing.
        Return CType(dialog.Controls.Find("ComboRectype", True)(0), ComboBox)
    End Function

    <Fact>
    Public Sub Mpeg1AppliedIsSavedAndShownAgain()
        Dim main As FrmDuoMain = OpenUnlocked()
        Try
            InSettings(main, Sub(dialog)
                                 ' MPEG1 is applied with OK. Reopening the dialog shows it, and
                                 ' Reload rereads the persisted value, proving it was stored and
                                 ' not just kept in the open dialog.
                                 RecordingType(dialog).SelectedItem = "MPEG1"
                                 dialog.btnOK.PerformClick()
                             End Sub)
            Dim shown As Object = Nothing
            InSettings(main, Sub(dialog) shown = RecordingType(dialog).SelectedItem)
            Assert.Equal("MPEG1", shown)
            My.Settings.Reload()
            Assert.Equal(VidGrab.TRecordingMethod.MPEG1, My.Settings.Recordingmethod1)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PipSwitchedOffDisablesTheMainWindowsPipAndMixBoxesAtOnce()
        Dim main As FrmDuoMain = OpenUnlocked()
        Try
            Assert.True(main.chkPip.Enabled)
            InSettings(main, Sub(dialog)
                                 ' No reopening is needed: the main window's PiP and mix boxes
                                 ' must be disabled as soon as OK is clicked.
                                 dialog.chkEnablepip.Checked = False
                                 dialog.btnOK.PerformClick()
                             End Sub)
            Assert.False(main.chkPip.Enabled)
            Assert.False(main.chkMixaudio.Enabled)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ADamagedDefaultsFileAtStartIsOfferedForDeletingAndTheWindowOpens()
        ' The XML is truncated, so it cannot be parsed when the window loads it.
        Dim store As IsolatedStorageFile = WriteDefaults("<Settings><Vid")
        ' Answering Yes to the corrupt-file prompt deletes the file, which is checked below. The
        ' window must still open.
        Dim main As FrmDuoMain = Harness.OpenMainWindow(answer:=DialogResult.Yes)
        Try
            Assert.True(main.Visible)
            Assert.Contains(Harness.DialogsSeen, Function(seen) seen.Contains("Settings file corrupt!"))
            Assert.False(store.FileExists(DefaultsFile))
        Finally
            main.Close()
            ' This removes the file if the prompt did not, so later tests start without defaults.
            If store.FileExists(DefaultsFile) Then store.DeleteFile(DefaultsFile)
        End Try
    End Sub

    <Fact>
    Public Sub ADefaultsFileThatAnotherHoldsIsReportedAtStartAndOnSaving()
        Dim store As IsolatedStorageFile = WriteDefaults("<Settings />")
        Dim main As FrmDuoMain = Nothing
        Try
            ' FileShare.None holds the file exclusively. Reading it at start and writing it on
            ' save both fail, and each failure is reported as corrupt.
            Using held As New IsolatedStorageFileStream(DefaultsFile, FileMode.Open, FileAccess.Read, FileShare.None, store)
                ' Answering No keeps the held file in place for the save attempt.
                main = Harness.OpenMainWindow(answer:=DialogResult.No)
                Assert.True(main.Visible)
                ' copyUserSettingsToMachineSettings reports the failed write with False while the
                ' file is held.
                Harness.Answer(DialogResult.No, Sub() Assert.False(My.Settings.copyUserSettingsToMachineSettings()))
            End Using
            ' Two messages are expected: one from the start and one from the save.
            Assert.Equal(2, Harness.DialogsSeen.Where(Function(seen) seen.Contains("Settings file corrupt!")).Count())
        Finally
            If main IsNot Nothing Then main.Close()
            store.DeleteFile(DefaultsFile)
        End Try
    End Sub

    <Fact>
    Public Sub LoadingDefaultsBringsTheSavedDeviceFolderAndTimerBack()
        Dim main As FrmDuoMain = OpenUnlocked()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "SettingsTests")
        Dim shown As String = ""
        Try
            ' Saving defaults needs an administrator (root on Mono), as the tests run here.
            InSettings(main, Sub(dialog)
                                 ' Saved as defaults: device 1, this folder and timer 90.
                                 dialog.ComboVideodevices.SelectedIndex = 1
                                 dialog.TxtRecfolder.Text = folder
                                 dialog.ComboRectimer.SelectedItem = "90"
                                 dialog.btnDefaultSettingsSave.PerformClick()
                             End Sub)
            ' Different values are then applied as the user's settings, so loading has to bring
            ' back the saved ones.
            InSettings(main, Sub(dialog)
                                 dialog.ComboVideodevices.SelectedIndex = 0
                                 dialog.TxtRecfolder.Text = Path.GetTempPath()
                                 dialog.ComboRectimer.SelectedItem = "30"
                                 dialog.btnOK.PerformClick()
                             End Sub)
            InSettings(main, Sub(dialog)
                                 dialog.btnDefaultSettingsLoad.PerformClick()
                                 shown = dialog.ComboVideodevices.SelectedIndex & " " & dialog.TxtRecfolder.Text & " " & dialog.ComboRectimer.SelectedItem
                             End Sub)
            Assert.Equal(1, main.VideoGrabber1.VideoDevice)
            Assert.Equal(folder, main.VideoGrabber1.StoragePath)
            ' The list value is in minutes and the control's interval is in seconds: 90 gives 90 ×
            ' 60 = 5400.
            Assert.Equal(90 * 60, main.VideoGrabber1.RecordingTimerInterval)
            Assert.Equal("1 " & folder & " 90", shown)
        Finally
            main.Close()
            ' The defaults are for all users of the machine: they go again.
            Dim store As IsolatedStorageFile = DefaultsStore()
            ' This deletes all files in the store, not just the defaults file.
            For Each name As String In store.GetFileNames("*")
                store.DeleteFile(name)
            Next
        End Try
    End Sub
End Class
