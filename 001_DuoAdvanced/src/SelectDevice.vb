' Lets the user choose the video and audio capture devices of the main form's VideoGrabber1. On
' load, two combos are filled from the grabber's newline-separated device lists and preselected at
' its current indexes. OK maps each chosen name back to an index and assigns it to the grabber.
' Closing restarts the preview and refreshes the status label, but only on the capture tab. Errors
' in the load and OK handlers go to Errors, which offers to quit and otherwise resumes.
Imports VidGrab

Public Class SelectDevice

  Private virhevastaus As Integer
  Dim mainFormRef As FrmDuoMain

  Public Sub New(ByVal mainForm As FrmDuoMain)

    InitializeComponent()
    ' Kept so every handler can reach the owning form's grabber, tab control and status label.
    mainFormRef = mainForm

  End Sub

  Private Sub SelectDevice_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    ' The preview restart and status update happen only while the capture tab is selected; on any
    ' other tab, closing does nothing extra.
    If mainFormRef.Tabcontrol1.SelectedTab Is mainFormRef.tabCapture Then
      mainFormRef.VideoGrabber1.StartPreview()

      mainFormRef.statuslabel1a.Text = String.Format(StringEnum.loc.Text(StringEnum.TextId.staVideoAudio, "Video: {0} | Audio: {1}"), _
      mainFormRef.VideoGrabber1.VideoDeviceName, _
      mainFormRef.VideoGrabber1.AudioDeviceName)

    End If

  End Sub

  Private Sub SelectDevice_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Localize()

    On Error GoTo VirheError

    comboVideodevice.Items.Clear()
    comboAudiodevice.Items.Clear()

    Dim VideoDevices() As String
    ' The selection below relies on the split order matching the grabber's device index order.
    VideoDevices = Split(mainFormRef.VideoGrabber1.VideoDevices, vbNewLine)

    comboVideodevice.Items.AddRange(VideoDevices)
    comboVideodevice.SelectedIndex = mainFormRef.VideoGrabber1.VideoDevice

    Dim AudioDevices() As String
    AudioDevices = Split(mainFormRef.VideoGrabber1.AudioDevices, vbNewLine)

    comboAudiodevice.Items.AddRange(AudioDevices)
    comboAudiodevice.SelectedIndex = mainFormRef.VideoGrabber1.AudioDevice

    ' Setting SelectedIndex above fires SelectedIndexChanged, which enables OK; disabling it here
    ' keeps OK off until the user really changes a device.
    btnOK.Enabled = False

    Exit Sub

VirheError:
    Errors()
    ' Resume Next continues after the failing statement, so a bad index for the video combo still
    ' lets the audio combo be filled.
    Resume Next

  End Sub

  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

    On Error GoTo VirheError

    Dim selecteditem As Object
    Dim selecteditemstring As String

    selecteditem = comboVideodevice.SelectedItem
    selecteditemstring = selecteditem.ToString
    Dim ind As Integer

    ind = mainFormRef.VideoGrabber1.FindIndexInListByName(mainFormRef.VideoGrabber1.VideoDevices, selecteditemstring, False, True)

    ' Only a non-negative result is treated as an index; otherwise the current video device is
    ' kept.
    If ind > -1 Then
      mainFormRef.VideoGrabber1.VideoDevice = ind
    End If

    selecteditem = comboAudiodevice.SelectedItem
    selecteditemstring = selecteditem.ToString

    ind = mainFormRef.VideoGrabber1.FindIndexInListByName(mainFormRef.VideoGrabber1.AudioDevices, selecteditemstring, False, True)

    If ind > -1 Then
      mainFormRef.VideoGrabber1.AudioDevice = ind
    End If

    ' OK stays disabled until either combo's selection changes again.
    btnOK.Enabled = False

    Exit Sub

VirheError:
    Errors()
    Resume Next
  End Sub

  Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
    Me.Close()
  End Sub

  Private Sub Errors()

    virhevastaus = MsgBox(StringEnum.loc.Text(StringEnum.TextId.msgErrorCode, "Error code: ") & Err.Number & ". " & Err.Description & vbCr & _
                          StringEnum.loc.Text(StringEnum.TextId.msgWannaStopExecution, "Do you wish to stop execution of this program? Click 'No' if you wish to continue despite of the error."), MsgBoxStyle.YesNo, StringEnum.loc.Text(StringEnum.TextId.msgTitleError, "Error"))

    ' Yes quits the whole application, No returns to the failing routine.
    If virhevastaus = vbYes Then
      Err.Clear()
      Application.Exit()
    Else
      Err.Clear()
      Exit Sub
    End If

  End Sub

  Private Sub comboVideodevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboVideodevice.SelectedIndexChanged
    btnOK.Enabled = True
  End Sub

  Private Sub comboAudiodevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboAudiodevice.SelectedIndexChanged
    btnOK.Enabled = True
  End Sub

  Private Sub btnStreamconf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStreamconf.Click
    mainFormRef.VideoGrabber1.ShowDialog(TDialog.dlg_StreamConfig)
  End Sub

  Private Sub Localize()
    If IsDBNull(StringEnum.loc) Then
      Return
    End If

    StringEnum.loc.ApplyText(Me, StringEnum.TextId.titleCaptureDevices)
    StringEnum.loc.ApplyText(TextBox1, StringEnum.TextId.labelCaptureDevicesLegend)
    StringEnum.loc.ApplyText(Label1, StringEnum.TextId.labelVideoSource)
    StringEnum.loc.ApplyText(Label2, StringEnum.TextId.labelAudioSource)
    StringEnum.loc.ApplyText(btnOK, StringEnum.TextId.btnOK)
    StringEnum.loc.ApplyText(btnClose, StringEnum.TextId.btnClose)

  End Sub

End Class
