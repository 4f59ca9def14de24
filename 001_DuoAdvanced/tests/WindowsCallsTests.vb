Imports System.IO
Imports System.Threading

''' <summary>
''' The forms' Windows calls (CreateRoundRectRgn, DeleteObject, DwmIsCompositionEnabled,
''' SetWindowText) as the program makes them while loading and painting.
''' </summary>
Public Class WindowsCallsTests
    Implements IDisposable

    ' A window message that throws ends up here rather than in the test.
    Private ReadOnly thrown As New List(Of Exception)

    Public Sub New()
        AddHandler Application.ThreadException, AddressOf Record
    End Sub

    Private Sub Record(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
        thrown.Add(e.Exception)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.ThreadException, AddressOf Record
    End Sub

    ''' <summary>
    ''' The region keeps the middle of the control and cuts its rounded top left corner. (The far
    ''' corners lie mostly outside the control, as the region is one pixel larger.)
    ''' </summary>
    Private Sub AssertRounded(ByVal control As Control)
        Assert.NotNull(control.Region)
        Assert.True(control.Region.IsVisible(control.Width \ 2, control.Height \ 2))
        Assert.False(control.Region.IsVisible(0, 0))
    End Sub

    <Fact>
    Public Sub MainWindowLoadsWithoutCompositionAndPaintsRoundedCorners()
        ' A machine without stored default settings answers their message box.
        Dim main As FrmDuoMain = Nothing
        Harness.Answer(DialogResult.OK, Sub() main = Harness.OpenMainWindow())
        Try
            Dim rounded As Control() = {main.Controls.Find("pictureBox1", True)(0), main.Controls.Find("panel6", True)(0)}
            Harness.WaitFor(Function() rounded.All(Function(c) c.Region IsNot Nothing))

            Assert.Empty(thrown)
            ' With composition off, CustomFrame takes its "No DWM" branch.
            Assert.Equal(Color.LightGray, main.BackColor)
            AssertRounded(rounded(0))
            AssertRounded(rounded(1))
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SplashPaintsWithRoundedCorners()
        loc = New Localization(Path.Combine(Harness.ProgramFolder, "SignLab.resx"))
        Dim spl As New Splash()
        Try
            spl.Show()
            Harness.WaitFor(Function() spl.Region IsNot Nothing)

            Assert.Empty(thrown)
            AssertRounded(spl)
        Finally
            spl.Close()
        End Try
    End Sub
End Class
