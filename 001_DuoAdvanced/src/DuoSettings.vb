Imports System.Security.Principal

Public Class DuoSettings

    ''' <summary>
    ''' Holds the button the user picked in the last Errors() message box; only Errors() reads it,
    ''' right after setting it.
    ''' </summary>
    Private virhevastaus As Integer
    ''' <summary>
    ''' Value written to My.Settings.Password when protection is removed. DuoSettings_Load accepts
    ''' it only together with IsPassword False, and reports tampering for IsPassword False with any
    ''' other value or IsPassword True with this one.
    ''' </summary>
    Private Const fixedpasshash As String = "gbqV4DSvljRAE0TCyyHueQ=="

    ''' <summary>
    ''' Main window whose VideoGrabber1, tabs, buttons and menu items this dialog reads and changes.
    ''' It is set only in the constructor, and the handlers use it without checking for Nothing.
    ''' </summary>
    Private mainFormRef As FrmDuoMain

    ''' <summary>
    ''' The caller passes its main window so that apply, refresh, close and the default-settings
    ''' buttons can act on its capture component.
    ''' </summary>
    Public Sub New(ByVal mainForm As FrmDuoMain)
        InitializeComponent()
        Me.mainFormRef = mainForm
    End Sub

    ''' <summary>
    ''' Checks whether the current Windows identity is in the built-in Administrators role. Under
    ''' UAC a process that is not elevated gets False here even for an administrator account.
    ''' </summary>
    Private Function IsAdmin() As Boolean
        Dim id As WindowsIdentity = WindowsIdentity.GetCurrent()
        Dim p As WindowsPrincipal = New WindowsPrincipal(id)

        Return p.IsInRole(WindowsBuiltInRole.Administrator)
    End Function

    ''' <summary>
    ''' Validates five fields, then pushes each choice to VideoGrabber1 and My.Settings, saves,
    ''' rereads the main window's bindings and disables itself until ValueChanged turns it back on.
    ''' Any runtime error goes to Errors(), and Resume Next then continues with the statement after
    ''' the one that failed, so later settings are still applied.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        On Error GoTo TESTERR
        'Common dialog -objektin erottelu + if propertyt --> if.. then yhteenlaskut

        Dim strAudiocompressor, strAudiodevice As String
        Dim strVideocompressor, strVideosize, strSubtype As String

        Dim bln_errors As Boolean
        Dim int_propertiescounter As Integer
        Dim int_index As Integer

        ' Each of the five checks below either shows an error icon and sets bln_errors, or clears
        ' the icon and adds one to int_propertiescounter. The counter therefore reaches 5 only
        ' when all five fields have a value.
        bln_errors = False
        int_propertiescounter = 0

        'Validate properties
        If TxtRecfolder.Text = "" Then
            ErrorProvider1.SetError(TxtRecfolder, loc.Text(StringEnum.TextId.errSelectSaveFolder, "Select save folder"))
            bln_errors = True
        Else
            ErrorProvider1.SetError(TxtRecfolder, "")
            int_propertiescounter = int_propertiescounter + 1
        End If
        ' SelectedItem is an Object, so comparing it with "" is a string comparison in which
        ' Nothing counts as empty. A combo with no selection fails the check just like an empty
        ' entry.
        If ComboAudiodevices.SelectedItem = "" Then
            ErrorProvider1.SetError(ComboAudiodevices, loc.Text(StringEnum.TextId.errSelectAudioSource, "Select audio source"))
            bln_errors = True
        Else
            ErrorProvider1.SetError(ComboAudiodevices, "")
            int_propertiescounter = int_propertiescounter + 1
        End If
        If ComboAudiocompressors.SelectedItem = "" Then
            ErrorProvider1.SetError(ComboAudiocompressors, loc.Text(StringEnum.TextId.errSelectAudioCompression, "Select audio compression"))
            bln_errors = True
        Else
            ErrorProvider1.SetError(ComboAudiocompressors, "")
            int_propertiescounter = int_propertiescounter + 1
        End If
        If ComboVideodevices.SelectedItem = "" Then
            ErrorProvider1.SetError(ComboVideodevices, loc.Text(StringEnum.TextId.errSelectVideoSource, "Select video source"))
            bln_errors = True
        Else
            ErrorProvider1.SetError(ComboVideodevices, "")
            int_propertiescounter = int_propertiescounter + 1
        End If
        If ComboVideocompressors.SelectedItem = "" Then
            ErrorProvider1.SetError(ComboVideocompressors, loc.Text(StringEnum.TextId.errSelectVideoCompression, "Select video compression"))
            bln_errors = True
        Else
            ErrorProvider1.SetError(ComboVideocompressors, "")
            int_propertiescounter = int_propertiescounter + 1
        End If

        ' The prompt is skipped while loadedDefaultSettings is True, which btnDefaultSettingsLoad
        ' sets around its own PerformClick, so a default load never stops on this question.
        ' Answering No returns before VideoGrabber1 or any saved setting is touched.
        If (bln_errors Or (int_propertiescounter < 5)) And Not loadedDefaultSettings Then
            Select Case MessageBox.Show("Not all settings are defined. Do you want to continue?", "Missing settings", MessageBoxButtons.YesNo)
                Case Windows.Forms.DialogResult.No
                    Exit Sub
            End Select
        End If

        'Suunnataan raitatiedosto valittuun kansioon
        mainFormRef.VideoGrabber1.StoragePath = TxtRecfolder.Text
        ' The storage path is set on the grabber and in the settings from the text box even when
        ' it is empty, because the user can answer Yes to the prompt above.
        My.Settings.Storagepath = TxtRecfolder.Text

        Dim Recordingmethod1 As Object
        'Valitaan tallennustapa valitun raitatyypin perusteella
        Recordingmethod1 = ComboRectype.SelectedItem
        ' Only the two entries that btnRefresh puts in ComboRectype are matched. Any other text
        ' leaves both the grabber's method and the saved method unchanged.
        Select Case Recordingmethod1.ToString
            Case "AVI"
                mainFormRef.VideoGrabber1.RecordingMethod = VidGrab.TRecordingMethod.AVI
                My.Settings.Recordingmethod1 = VidGrab.TRecordingMethod.AVI
            Case "MPEG1"
                mainFormRef.VideoGrabber1.RecordingMethod = VidGrab.TRecordingMethod.MPEG1
                My.Settings.Recordingmethod1 = VidGrab.TRecordingMethod.MPEG1
        End Select

        'Raitakoesetti erottelu
        Dim Recordingtimer1 As Object
        Dim Recordingselection1 As String
        Recordingtimer1 = ComboRectimer.SelectedItem
        Recordingselection1 = Recordingtimer1.ToString

        Dim Recordinglength As Long
        ' The combo holds minutes, and the interval is stored in seconds. For example "90" gives
        ' Val 90, times 60 is 5400, and btnRefresh maps 5400 back to index 2.
        Recordinglength = Val(Recordingselection1)
        Recordinglength = Recordinglength * 60
        mainFormRef.VideoGrabber1.RecordingTimerInterval = Recordinglength
        My.Settings.Recordingtimer = Recordinglength

        'Lähetyksen ja PipAudion sallinta
        If chkEnablestream.Checked = True Then
            ' Turning streaming on adds tabSend only when it is missing, so applying twice never
            ' adds a second copy. Turning it off removes the tab, disables the transmit button and
            ' hides the menu entry.
            My.Settings.Enablestream = True
            mainFormRef.btnGotransmit.Enabled = True
            If mainFormRef.Tabcontrol1.TabPages.Contains(mainFormRef.tabSend) = False Then
                mainFormRef.Tabcontrol1.TabPages.Add(mainFormRef.tabSend)
                mainFormRef.LähetysToolStripMenuItem.Visible = True
            End If

        Else
            My.Settings.Enablestream = False
            mainFormRef.btnGotransmit.Enabled = False
            mainFormRef.Tabcontrol1.TabPages.Remove(mainFormRef.tabSend)
            mainFormRef.LähetysToolStripMenuItem.Visible = False
        End If
        ' Only My.Settings changes here. No main-window control is touched directly for this
        ' option.
        If chkEnablepip.Checked = True Then
            My.Settings.Enablepip = True
        Else
            My.Settings.Enablepip = False
        End If

        'Videolähde
        Dim VideoDevice1 As Object
        ' When no device is selected, an empty name is looked up instead of calling ToString on
        ' Nothing.
        If ComboVideodevices.SelectedItem IsNot Nothing Then
            VideoDevice1 = ComboVideodevices.SelectedItem
        Else
            'Skip
            VideoDevice1 = ""
        End If

        Dim strVideodevice As String
        strVideodevice = VideoDevice1.ToString
        ' Only a non-negative index changes the grabber's device, but the result is written to
        ' My.Settings.VideoDevice1 even when it is negative. The same pattern repeats below for
        ' the video compressor, size and subtype and for the audio device and compressor.
        int_index = mainFormRef.VideoGrabber1.FindIndexInListByName(mainFormRef.VideoGrabber1.VideoDevices, strVideodevice, False, True)
        If int_index > -1 Then
            mainFormRef.VideoGrabber1.VideoDevice = int_index
        End If
        My.Settings.VideoDevice1 = int_index

        'Videon pakkaus
        Dim Videocompressors1 As Object


        Videocompressors1 = ComboVideocompressors.SelectedItem
        strVideocompressor = Videocompressors1.ToString
        int_index = mainFormRef.VideoGrabber1.FindIndexInListByName(mainFormRef.VideoGrabber1.VideoCompressors, strVideocompressor, False, True)
        If int_index > -1 Then
            mainFormRef.VideoGrabber1.VideoCompressor = int_index
        End If
        My.Settings.Videocompressor1 = int_index

        'Videon koko
        Dim Videosize1 As Object

        Videosize1 = ComboVideosizes.SelectedItem
        strVideosize = Videosize1.ToString
        int_index = mainFormRef.VideoGrabber1.FindIndexInListByName(mainFormRef.VideoGrabber1.VideoSizes, strVideosize, False, True)
        If int_index > -1 Then
            mainFormRef.VideoGrabber1.VideoSize = int_index
        End If
        My.Settings.Videosize1 = int_index

        'Videon Subtype
        Dim Videosubtype1 As Object

        Videosubtype1 = ComboVideosubtype.SelectedItem
        strSubtype = Videosubtype1.ToString
        int_index = mainFormRef.VideoGrabber1.FindIndexInListByName(mainFormRef.VideoGrabber1.VideoSubtypes, strSubtype, False, True)
        If int_index > -1 Then
            mainFormRef.VideoGrabber1.VideoSubtype = int_index
        End If
        My.Settings.Videosubtype1 = int_index

        ' The label text is converted implicitly to the types of the setting and of FrameRate. The
        ' label is only filled by btnRefresh, never edited in this dialog.
        My.Settings.Framerate = lblFramerate.Text
        mainFormRef.VideoGrabber1.FrameRate = lblFramerate.Text


        'Audiolähde
        Dim AudioDevice1 As Object
        If ComboAudiodevices.SelectedItem IsNot Nothing Then
            AudioDevice1 = ComboAudiodevices.SelectedItem
        Else
            'Skip
            AudioDevice1 = ""
        End If
        strAudiodevice = AudioDevice1.ToString
        int_index = mainFormRef.VideoGrabber1.FindIndexInListByName(mainFormRef.VideoGrabber1.AudioDevices, strAudiodevice, False, True)
        If int_index > -1 Then
            mainFormRef.VideoGrabber1.AudioDevice = int_index
        End If
        My.Settings.AudioDevice1 = int_index

        'Audion pakkaus
        Dim Audiocompressors1 As Object
        Audiocompressors1 = ComboAudiocompressors.SelectedItem
        strAudiocompressor = Audiocompressors1.ToString
        int_index = mainFormRef.VideoGrabber1.FindIndexInListByName(mainFormRef.VideoGrabber1.AudioCompressors, strAudiocompressor, False, True)
        If int_index > -1 Then
            mainFormRef.VideoGrabber1.AudioCompressor = int_index
        End If
        My.Settings.AudioCompressor1 = int_index

        My.Settings.TeacherURL = TxtTeacherURL.Text

        ' UserModifiedSettings marks these values as chosen by the user. Both default-settings
        ' handlers set it back to False afterwards.
        My.Settings.UserModifiedSettings = True
        My.Settings.Save()
        ' Saving alone does not update the main window's bound controls, so ReadBindings pulls the
        ' new values into them.
        ReadBindings()

        btnOK.Enabled = False

        ' Clearing the icons again covers the case where the user answered Yes to the
        ' missing-settings prompt after icons were set above.
        ErrorProvider1.SetError(TxtRecfolder, "")
        ErrorProvider1.SetError(ComboAudiodevices, "")
        ErrorProvider1.SetError(ComboVideodevices, "")
        ErrorProvider1.SetError(ComboAudiocompressors, "")
        ErrorProvider1.SetError(ComboVideocompressors, "")

        Exit Sub

TESTERR:
        Errors()
        Resume Next

    End Sub
    ''' <summary>
    ''' One handler serves every editable control, so any change re-enables Apply after btnOK_Click
    ''' disabled it. Changes that btnRefresh makes in code fire it too.
    ''' </summary>
    Private Sub ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnablestream.CheckedChanged, chkEnablepip.CheckedChanged, TxtRecfolder.TextChanged, ComboVideodevices.SelectedValueChanged, ComboVideosubtype.SelectedValueChanged, ComboVideosizes.SelectedValueChanged, ComboVideocompressors.SelectedValueChanged, ComboRectype.SelectedValueChanged, ComboRectimer.SelectedValueChanged, ComboAudiodevices.SelectedValueChanged, ComboAudiocompressors.SelectedValueChanged, lblFramerate.TextChanged, TxtTeacherURL.TextChanged
        btnOK.Enabled = True

    End Sub

    Private Sub btnFolderdialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolderdialog.Click
        Dim result As DialogResult = FolderBrowserDialog1.ShowDialog()

        If result = DialogResult.OK Then
            ' Only a confirmed choice changes the text box, and that change then enables Apply
            ' through ValueChanged.
            TxtRecfolder.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub btnCaptdlg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCaptdlg.Click
        ' These buttons open the capture component's own property dialogs. Their changes go
        ' straight to VideoGrabber1 and are not saved to My.Settings until Apply reads them back
        ' through the combos.
        mainFormRef.VideoGrabber1.ShowDialog(VidGrab.TDialog.Capture)
    End Sub

    Private Sub btnVidcompdlg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVidcompdlg.Click
        mainFormRef.VideoGrabber1.ShowDialog(VidGrab.TDialog.VideoCompressor)
    End Sub


    Private Sub btnAudiodlg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAudiodlg.Click
        mainFormRef.VideoGrabber1.ShowDialog(VidGrab.TDialog.AudioDevice)
    End Sub

    Private Sub btnAcompdlg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcompdlg.Click
        mainFormRef.VideoGrabber1.ShowDialog(VidGrab.TDialog.AudioCompressor)
    End Sub

    Private Sub btnSteamcfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSteamcfg.Click
        mainFormRef.VideoGrabber1.ShowDialog(VidGrab.TDialog.MpegSettings)
        ' The MPEG settings dialog may change what the grabber reports, so the combos are rebuilt
        ' right after it closes.
        btnRefresh.PerformClick()

    End Sub

    Private Sub ComboFramerate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds every list from VideoGrabber1's current state. Each list property is a
    ''' newline-separated string that is split into combo items, and the grabber's current index
    ''' becomes the selection. Errors go to Errors() and execution resumes at the next statement.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        On Error GoTo TESTERR

        Dim int_audiocompressor As Integer
        Dim framerate1 As Double

        Dim audiocompressornames() As String
        Dim strAudiocompressor As String
        Dim audiodevicenames() As String
        Dim strAudiodevice As String


        ' All combos are cleared first so that repeated refreshes do not append duplicate entries.
        ComboAudiocompressors.Items.Clear()
        ComboAudiodevices.Items.Clear()
        ComboRectimer.Items.Clear()
        ComboRectype.Items.Clear()
        ComboVideocompressors.Items.Clear()
        ComboVideodevices.Items.Clear()
        ComboVideosizes.Items.Clear()
        ComboVideosubtype.Items.Clear()

        TxtRecfolder.Text = mainFormRef.VideoGrabber1.StoragePath

        ' Items are added in the same order as the AVI and MPEG1 cases in btnOK_Click, so indexes
        ' 0 and 1 line up with them. Any other recording method leaves no selection.
        ComboRectype.Items.AddRange(New Object() {"AVI", "MPEG1"})
        If mainFormRef.VideoGrabber1.RecordingMethod = VidGrab.TRecordingMethod.AVI Then
            ComboRectype.SelectedIndex = 0
        ElseIf mainFormRef.VideoGrabber1.RecordingMethod = VidGrab.TRecordingMethod.MPEG1 Then
            ComboRectype.SelectedIndex = 1
        End If


        ComboRectimer.Items.AddRange(New Object() {"30", "60", "90", "120"})

        Dim Recordinglength1 As Long
        Recordinglength1 = mainFormRef.VideoGrabber1.RecordingTimerInterval
        ' The interval is in seconds, so 3600 selects "60". Any value that is not one of the four
        ' listed lengths, such as 2700, also falls back to "60".
        Select Case Recordinglength1

            Case Is = 30 * 60
                ComboRectimer.SelectedIndex = 0
            Case Is = 60 * 60
                ComboRectimer.SelectedIndex = 1
            Case Is = 90 * 60
                ComboRectimer.SelectedIndex = 2
            Case Is = 120 * 60
                ComboRectimer.SelectedIndex = 3
            Case Else
                'Default-arvoksi 60min
                ComboRectimer.SelectedIndex = 1
        End Select


        If My.Settings.Enablestream = True Then
            chkEnablestream.Checked = True
        Else
            chkEnablestream.Checked = False
        End If
        If My.Settings.Enablepip = True Then
            chkEnablepip.Checked = True
        Else
            chkEnablepip.Checked = False
        End If

        Dim videocompressornames() As String
        Dim strVideocompressor As String
        strVideocompressor = mainFormRef.VideoGrabber1.VideoCompressors
        ' The grabber's index is used directly as SelectedIndex, so the split list must keep the
        ' grabber's own order for the selection to point at the right entry.
        videocompressornames = Split(strVideocompressor, vbNewLine)

        ComboVideocompressors.Items.AddRange(videocompressornames)
        ComboVideocompressors.SelectedIndex = mainFormRef.VideoGrabber1.VideoCompressor

        Dim videodevicenames() As String
        Dim strVideodevice As String
        strVideodevice = mainFormRef.VideoGrabber1.VideoDevices
        videodevicenames = Split(strVideodevice, vbNewLine)

        ComboVideodevices.Items.AddRange(videodevicenames)
        ComboVideodevices.SelectedIndex = mainFormRef.VideoGrabber1.VideoDevice

        Dim videosizes() As String
        Dim strVideosizes As String
        strVideosizes = mainFormRef.VideoGrabber1.VideoSizes
        videosizes = Split(strVideosizes, vbNewLine)

        ComboVideosizes.Items.AddRange(videosizes)
        ComboVideosizes.SelectedIndex = mainFormRef.VideoGrabber1.VideoSize

        Dim videosubtypenames() As String
        Dim strVideosubtype As String
        strVideosubtype = mainFormRef.VideoGrabber1.VideoSubtypes
        videosubtypenames = Split(strVideosubtype, vbNewLine)

        ComboVideosubtype.Items.AddRange(videosubtypenames)
        ComboVideosubtype.SelectedIndex = mainFormRef.VideoGrabber1.VideoSubtype

        framerate1 = mainFormRef.VideoGrabber1.FrameRate
        lblFramerate.Text = framerate1

        strAudiodevice = mainFormRef.VideoGrabber1.AudioDevices
        audiodevicenames = Split(strAudiodevice, vbNewLine)

        ComboAudiodevices.Items.AddRange(audiodevicenames)
        ComboAudiodevices.SelectedIndex = mainFormRef.VideoGrabber1.AudioDevice

        strAudiocompressor = mainFormRef.VideoGrabber1.AudioCompressors
        audiocompressornames = Split(strAudiocompressor, vbNewLine)

        ComboAudiocompressors.Items.AddRange(audiocompressornames)

        int_audiocompressor = mainFormRef.VideoGrabber1.AudioCompressor
        ' An audio compressor index of -1 becomes 0. When the list has entries, the first
        ' compressor is selected instead of none, so the audio compression check in btnOK_Click
        ' passes.
        If int_audiocompressor = -1 Then int_audiocompressor = 0
        ComboAudiocompressors.SelectedIndex = int_audiocompressor

        'Update
        TxtTeacherURL.Text = My.Settings.TeacherURL

        ' Apply is enabled here only when the settings are not password-protected. Otherwise it is
        ' left as it was.
        If My.Settings.IsPassword = False Then
            btnOK.Enabled = True
        End If

        Exit Sub

TESTERR:
        Errors()
        Resume Next

    End Sub

    Private Sub DuoSettings_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

    End Sub

    ''' <summary>
    ''' Clears and locks the password entry so the next opening starts from the state
    ''' DuoSettings_Load sets. It then restores the main window's output: video preview if the
    ''' capture tab is showing, or audio rendering in place of preview when the audio radio button
    ''' is checked.
    ''' </summary>
    Private Sub DuoSettings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        txtPass1.Text = ""
        txtPass1.Enabled = False
        btnPasswordOK.Enabled = False
        If mainFormRef.Tabcontrol1.SelectedTab Is mainFormRef.tabCapture Then
            mainFormRef.VideoGrabber1.StartPreview()
        End If
        If mainFormRef.rbtnAudio.Checked = True Then
            mainFormRef.VideoGrabber1.StopPreview()
            mainFormRef.VideoGrabber1.StartAudioRendering()
        End If
    End Sub

    ''' <summary>
    ''' Localize runs before the On Error statement, so its errors are not routed to Errors().
    ''' </summary>
    Private Sub DuoSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Localize()
        On Error GoTo TESTERR

        ' recoverpass becomes True for every pairing of IsPassword and Password except two:
        ' IsPassword False with Password equal to fixedpasshash, and IsPassword True with a
        ' non-empty Password other than fixedpasshash. For example, IsPassword True with Password
        ' equal to fixedpasshash counts as tampered.
        Dim recoverpass As Boolean

        recoverpass = False

        If My.Settings.IsPassword = False And Not My.Settings.Password = DuoSettings.fixedpasshash Then
            recoverpass = True
        ElseIf My.Settings.IsPassword = True And My.Settings.Password = "" Then
            recoverpass = True
        ElseIf My.Settings.IsPassword = False And My.Settings.Password = "" Then
            recoverpass = True
        ElseIf My.Settings.IsPassword = True And My.Settings.Password = DuoSettings.fixedpasshash Then
            recoverpass = True
        End If

        If recoverpass = True Then
            MsgBox(loc.Text(StringEnum.TextId.msgSettingsTampered, "Password settings have been tampered. Please enter the master password to change settings."))
            ' Forcing IsPassword True and saving it locks the dialog below until a removal in
            ' btnPasswordOK_Click succeeds. Password itself is left as it was found.
            My.Settings.IsPassword = True
            My.Settings.Save()
        End If


        'Tarkistetaan salasanasuojaus
        If My.Settings.IsPassword = True Then
            'Methods to disable settings:
            chkEnablepassword.Checked = True
            ' Checking the box here fires chkEnablepassword_CheckedChanged with IsPassword True, a
            ' case it has no branch for, so no password controls change. Disabling the three
            ' groups is what blocks editing, and only reopening the dialog after a removal enables
            ' them again.
            GroupGeneral.Enabled = False
            GroupVideo.Enabled = False
            GroupAudio.Enabled = False
            btnOK.Enabled = False
        Else
            chkEnablepassword.Checked = False
            GroupGeneral.Enabled = True
            GroupVideo.Enabled = True
            GroupAudio.Enabled = True
            btnOK.Enabled = True
        End If
        ' The lists are filled after the lock so that btnRefresh sees the final IsPassword value
        ' when it decides about btnOK.
        btnRefresh.PerformClick()

        Exit Sub

TESTERR:
        Errors()
        Resume Next

    End Sub

    ''' <summary>
    ''' Sets up the password boxes for what the checkbox now asks for: set a new password (both
    ''' boxes), nothing to do (all locked), or remove the existing one (only the first box, for the
    ''' current password). Checked True while IsPassword is already True has no branch; that happens
    ''' when DuoSettings_Load or a failed removal checks the box.
    ''' </summary>
    Private Sub chkEnablepassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnablepassword.CheckedChanged
        On Error GoTo TESTERR
        If chkEnablepassword.Checked = True And My.Settings.IsPassword = False Then
            'Asetetaan salasana
            txtPass1.Text = ""
            txtPass2.Text = ""
            Label12.Enabled = True
            Label13.Enabled = True
            txtPass1.Enabled = True
            txtPass2.Enabled = True
            btnPasswordOK.Enabled = True

        ElseIf chkEnablepassword.Checked = False And My.Settings.IsPassword = False Then
            'Ei ole salasanaa
            txtPass1.Text = ""
            txtPass2.Text = ""
            Label12.Enabled = False
            Label13.Enabled = False
            txtPass1.Enabled = False
            txtPass2.Enabled = False
            btnPasswordOK.Enabled = False

        ElseIf chkEnablepassword.Checked = False And My.Settings.IsPassword = True Then
            'Halutaan poistaa salasana
            txtPass1.Text = ""
            txtPass2.Text = ""
            Label12.Enabled = True
            Label13.Enabled = False
            txtPass1.Enabled = True
            txtPass2.Enabled = False
            btnPasswordOK.Enabled = True

        End If
        Exit Sub

TESTERR:
        Errors()
        Resume Next
    End Sub


    ''' <summary>
    ''' Handles both setting and removing a password, choosing the action from chkEnablepassword and
    ''' My.Settings.IsPassword. The checks run in order, so an empty first box is reported before an
    ''' empty or mismatched second box.
    ''' </summary>
    Private Sub btnPasswordOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPasswordOK.Click
        'Kun käyttäjä on asettanut tai poistanut salasanan, hallinnoidaan nyt tapahtuma
        On Error GoTo TESTERR
        Dim passwdhash As String

        If chkEnablepassword.Checked = True And txtPass1.Text = "" Then
            MsgBox(loc.Text(StringEnum.TextId.msgPasswordEmpty, "Password is empty."), MsgBoxStyle.Information, loc.Text(StringEnum.TextId.msgTitlePassword, "Password"))
            Exit Sub
        ElseIf chkEnablepassword.Checked = True And txtPass2.Text = "" Then
            MsgBox(loc.Text(StringEnum.TextId.msgPasswordRetypeEmpty, "Password re-type is empty."), MsgBoxStyle.Information, loc.Text(StringEnum.TextId.msgTitlePassword, "Password"))
            Exit Sub
        ElseIf chkEnablepassword.Checked = True And txtPass1.Text <> txtPass2.Text Then
            MsgBox(loc.Text(StringEnum.TextId.msgPasswordRetypeMismatch, "Password and re-typed password do not match."), MsgBoxStyle.Information, loc.Text(StringEnum.TextId.msgTitlePassword, "Password"))
            Exit Sub

        ElseIf chkEnablepassword.Checked = True And txtPass1.Text = txtPass2.Text Then
            'Asetetaan salasana
            Dim Pass3 As String
            Dim EncodedBytes() As Byte
            Dim PlainText() As Byte

            Pass3 = txtPass1.Text
            ' The password is encoded as UTF-16 bytes, hashed with MD5 and stored as Base64. The
            ' removal branch repeats exactly these steps so that its result can be compared with
            ' the stored string.
            Dim objEncoding As New System.Text.UnicodeEncoding()
            PlainText = objEncoding.GetBytes(Pass3)

            Dim objMD5 As New System.Security.Cryptography.MD5CryptoServiceProvider()
            EncodedBytes = objMD5.ComputeHash(PlainText)

            passwdhash = System.Convert.ToBase64String(EncodedBytes)

            My.Settings.Password = passwdhash
            My.Settings.IsPassword = True
            ' The groups stay enabled for the rest of this session. DuoSettings_Load locks them
            ' the next time the dialog opens, which is why the message asks the user to close it.
            My.Settings.Save()
            txtPass1.Text = ""
            txtPass2.Text = ""
            Label12.Enabled = False
            Label13.Enabled = False
            txtPass1.Enabled = False
            txtPass2.Enabled = False
            btnPasswordOK.Enabled = False
            MsgBox(loc.Text(StringEnum.TextId.msgPasswordSet, "The settings are now password-protected. Please close the settings window to prevent further editing of the settings."), MsgBoxStyle.Information, loc.Text(StringEnum.TextId.msgTitlePassword, "Password"))

        ElseIf chkEnablepassword.Checked = False And My.Settings.IsPassword = True Then
            'Poistetaan salasana
            Dim Pass3 As String
            Dim EncodedBytes() As Byte
            Dim PlainText() As Byte

            Pass3 = txtPass1.Text
            Dim objEncoding As New System.Text.UnicodeEncoding()
            PlainText = objEncoding.GetBytes(Pass3)

            Dim objMD5 As New System.Security.Cryptography.MD5CryptoServiceProvider()
            EncodedBytes = objMD5.ComputeHash(PlainText)

            passwdhash = System.Convert.ToBase64String(EncodedBytes)

            ' The entry is accepted if its hash matches either the stored Password or the separate
            ' Password2 setting.
            If passwdhash = My.Settings.Password Or passwdhash = My.Settings.Password2 Then
                ' Storing fixedpasshash together with IsPassword False is the one unprotected
                ' state that DuoSettings_Load accepts without reporting tampering. The groups stay
                ' disabled until the dialog is reopened.
                My.Settings.Password = DuoSettings.fixedpasshash
                My.Settings.IsPassword = False
                My.Settings.Save()
                chkEnablepassword.Checked = False
                txtPass1.Text = ""
                txtPass2.Text = ""
                Label12.Enabled = False
                Label13.Enabled = False
                txtPass1.Enabled = False
                txtPass2.Enabled = False
                btnPasswordOK.Enabled = False
                MsgBox(loc.Text(StringEnum.TextId.msgPasswordUnset, "Password-protection has now been removed. Please re-open the settings dialog in order to change the settings."), MsgBoxStyle.Information, loc.Text(StringEnum.TextId.msgTitlePassword, "Password"))
            Else
                MsgBox(loc.Text(StringEnum.TextId.msgPasswordMismatch, "Password mismatch"), MsgBoxStyle.Information, loc.Text(StringEnum.TextId.msgTitlePassword, "Password"))
                ' Checking the box again fires chkEnablepassword_CheckedChanged with IsPassword
                ' True, which has no branch, so only the lines that follow lock the entry again.
                chkEnablepassword.Checked = True
                txtPass1.Text = ""
                txtPass1.Enabled = False
                btnPasswordOK.Enabled = False
            End If
        End If
        Exit Sub

TESTERR:
        Errors()
        Resume Next
    End Sub

    ''' <summary>
    ''' Shows Err.Number and Err.Description and asks whether to quit. Yes clears the error and
    ''' calls Application.Exit; No only clears it, and the caller's Resume Next then continues with
    ''' the next statement.
    ''' </summary>
    Private Sub Errors()
        virhevastaus = MsgBox(loc.Text(StringEnum.TextId.msgErrorCode, "Error code: ") & Err.Number & ". " & Err.Description & vbCr & loc.Text(StringEnum.TextId.msgWannaStopExecution, "Do you wish to stop execution of this program? Click 'No' if you wish to continue despite of the error."), MsgBoxStyle.YesNo, loc.Text(StringEnum.TextId.msgTitleError, "Error"))

        If virhevastaus = vbYes Then
            Err.Clear()
            Application.Exit()
        Else
            Err.Clear()

        End If
    End Sub

    Private Sub chkEnablepip_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnablepip.CheckedChanged

    End Sub

    ''' <summary>
    ''' Replaces the texts of the form, groups, labels, checkboxes and buttons with localized ones
    ''' from loc, and sets the folder dialog's description.
    ''' </summary>
    Private Sub Localize()
        If IsDBNull(loc) Then
            Exit Sub
        End If

        loc.ApplyText(Me, StringEnum.TextId.titleSettings)
        loc.ApplyText(GroupGeneral, StringEnum.TextId.labelGeneralSettings)
        loc.ApplyText(GroupAudio, StringEnum.TextId.labelAudioSettings)
        loc.ApplyText(GroupVideo, StringEnum.TextId.labelVideoSettings)
        loc.ApplyText(Label1, StringEnum.TextId.labelSaveFolder)
        loc.ApplyText(Label2, StringEnum.TextId.labelSaveFormat)
        loc.ApplyText(Label3, StringEnum.TextId.labelMaxSaveLength)
        loc.ApplyText(Label11, StringEnum.TextId.labelTeacherUrl)
        loc.ApplyText(chkEnablestream, StringEnum.TextId.tickAllowTransmit)
        loc.ApplyText(chkEnablepip, StringEnum.TextId.tickAllowPiP)
        loc.ApplyText(Label4, StringEnum.TextId.labelVideoSource)
        loc.ApplyText(Label5, StringEnum.TextId.labelVideoCompression)
        loc.ApplyText(Label6, StringEnum.TextId.labelVideoSubType)
        loc.ApplyText(Label7, StringEnum.TextId.labelVideoSize)
        loc.ApplyText(Label8, StringEnum.TextId.labelFrameRate)
        loc.ApplyText(Label9, StringEnum.TextId.labelAudioSource)
        loc.ApplyText(Label10, StringEnum.TextId.labelAudioCompression)
        loc.ApplyText(chkEnablepassword, StringEnum.TextId.tickSecureSettings)
        loc.ApplyText(Label12, StringEnum.TextId.labelPassword)
        loc.ApplyText(Label13, StringEnum.TextId.labelPasswordRetype)

        loc.ApplyText(btnOK, StringEnum.TextId.btnApply)
        loc.ApplyText(btnClose, StringEnum.TextId.btnClose)
        loc.ApplyText(btnRefresh, StringEnum.TextId.btnRefreshLists)
        loc.ApplyText(btnPasswordOK, StringEnum.TextId.btnOK)
        loc.ApplyText(btnFolderdialog, StringEnum.TextId.btnBrowse)
        FolderBrowserDialog1.Description = loc.Text(StringEnum.TextId.labelSaveFolderLegend, "Please select a folder where the video files are to be saved.")

        loc.ApplyText(btnDefaultSettingsLoad, StringEnum.TextId.btnDefaultSettingsLoad)
        loc.ApplyText(btnDefaultSettingsSave, StringEnum.TextId.btnDefaultSettingsSave)
        loc.ApplyText(lblDefaultSettings, StringEnum.TextId.lblDefaultSettings)
    End Sub

    ' The main window's controls bound to the settings take their new values (Mono's bindings
    ' don't follow the settings' change notifications).
    Private Sub ReadBindings()
        ' Only these three controls are refreshed, so a binding added to any other main-window
        ' control would not be updated here.
        For Each bound As Control In New Control() {mainFormRef.chkPip, mainFormRef.chkMixaudio, mainFormRef.VideoGrabber1}
            For Each binding As Binding In bound.DataBindings
                binding.ReadValue()
            Next
        Next
    End Sub

    ''' <summary>
    ''' Requires the administrator role and a confirmation. It then applies the dialog's values
    ''' through btnOK so that My.Settings holds them, and passes them to
    ''' copyUserSettingsToMachineSettings. A False result from that call ends the handler without
    ''' the success message.
    ''' </summary>
    Private Sub btnDefaultSettingsSave_Click(sender As Object, e As EventArgs) Handles btnDefaultSettingsSave.Click
        If Not IsAdmin() Then
            MessageBox.Show("Please restart the program as administrator to save default settings.", "Administrator privileges required", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Select Case MessageBox.Show(loc.Text(StringEnum.TextId.settingsSaveDefault, "Do you want to save current settings as new default settings for all users?"), loc.Text(StringEnum.TextId.settingsDefaultSettings, "Default settings"), MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            Case Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select

        ' Save options first
        btnOK.PerformClick()

        ' Then copy settings to machine scope
        My.Settings.UserModifiedSettings = False
        ' UserModifiedSettings is cleared before the copy, not after it.
        If Not My.Settings.copyUserSettingsToMachineSettings() Then
            Exit Sub
        End If

        MessageBox.Show(loc.Text(StringEnum.TextId.settingsDefaultSaved, "Default settings saved."), loc.Text(StringEnum.TextId.settingsDefaultSettings, "Default settings"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' True only between the two PerformClick calls in btnDefaultSettingsLoad, so btnOK_Click skips
    ''' its missing-settings question during a default load.
    ''' </summary>
    Private loadedDefaultSettings As Boolean = False

    ''' <summary>
    ''' The order matters: copy the machine defaults into the user settings, push them into the
    ''' bound main-window controls, rebuild the lists from VideoGrabber1, apply through btnOK so the
    ''' grabber and My.Settings agree, and finally mark the result as not modified by the user. A
    ''' cancelled prompt or a False result from the copy stops before anything is applied.
    ''' </summary>
    Private Sub btnDefaultSettingsLoad_Click(sender As Object, e As EventArgs) Handles btnDefaultSettingsLoad.Click
        Select Case MessageBox.Show(loc.Text(StringEnum.TextId.settingsLoadDefault, "Do you want to load default settings?"), loc.Text(StringEnum.TextId.settingsDefaultSettings, "Default settings"), MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            Case Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select

        If Not My.Settings.copyMachineSettingsToUserSettings() Then
            Exit Sub
        End If
        ' ReadBindings updates VideoGrabber1 and the other bound controls from the copied values.
        ' The refresh that follows then shows those values, and its selection changes re-enable
        ' btnOK through ValueChanged before btnOK's PerformClick is called.
        ReadBindings()

        ' Refresh list values before applying
        btnRefresh.PerformClick()
        loadedDefaultSettings = True

        ' Apply
        btnOK.PerformClick()
        loadedDefaultSettings = False

        ' Reset user modified flag
        My.Settings.UserModifiedSettings = False

        MessageBox.Show(loc.Text(StringEnum.TextId.settingsDefaultLoaded, "Default settings loaded."), loc.Text(StringEnum.TextId.settingsDefaultSettings, "Default settings"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Copies the machine defaults into the user settings without rebuilding this dialog's lists,
    ''' rereading bindings or applying anything to VideoGrabber1. The Boolean result of the copy is
    ''' ignored.
    ''' </summary>
    Public Sub loadDefaultSettings()
        ' Load factory settings
        My.Settings.copyMachineSettingsToUserSettings()

    End Sub
End Class
