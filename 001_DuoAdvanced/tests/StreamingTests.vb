Imports System.IO
Imports System.Net.Sockets

''' <summary>
''' The transmitting tab, btnGotransmit and the Network media menu, through the main window as the
''' program builds it. The program transmits on port 10500; a test sender listens on 10517.
''' </summary>
Public Class StreamingTests
    Implements IDisposable

    ''' <summary>
    ''' The WAVs the tests open on the second player are written here.
    ''' </summary>
    Private ReadOnly wavFolder As String = Path.Combine(Path.GetTempPath(), "StreamingTests")
    ''' <summary>
    ''' Field initialisers run before the constructor body, so this holds the value the constructor
    ''' then overwrites, for Dispose to put back.
    ''' </summary>
    Private ReadOnly enablestreamBefore As Boolean = My.Settings.Enablestream

    ' The transmitting tab is there only with streaming enabled in the settings; settings the
    ' user has modified are not reset to the machine's defaults when the window opens.
    Public Sub New()
        Directory.CreateDirectory(wavFolder)
        My.Settings.UserModifiedSettings = True
        My.Settings.Enablestream = True
    End Sub

    ''' <summary>
    ''' xUnit calls Dispose after each test, so the next class sees the setting unchanged.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        My.Settings.Enablestream = enablestreamBefore
    End Sub

    ' Reads until the sender closes; the count of bytes received.
    Private Shared Function ReadToEnd(ByVal client As TcpClient) As Long
        ' A 10 s receive timeout makes Read throw instead of blocking forever if the program does
        ' not close the connection.
        client.ReceiveTimeout = 10000
        Dim buffer(65535) As Byte
        Dim total As Long = 0
        Do
            Dim count As Integer = client.GetStream().Read(buffer, 0, buffer.Length)
            ' Read returns 0 only when the remote end has closed; that is the loop's end signal.
            If count = 0 Then Return total
            total += count
        Loop
    End Function

    <Fact>
    Public Sub StartingATransmissionShowsTheUrlAndCountsAConnectedClient()
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        Try
            main.Tabcontrol1.SelectedTab = main.tabSend
            ChooseFile(main.OpenFileDialog2, Harness.MakeWav(Path.Combine(wavFolder, "send.wav"), 2))
            Assert.Equal("Paused", main.statuslabel2b.Text)
            Assert.Matches("^mms://[^:/]+:10500$", main.lblStreamURL.Text)
            Using client As New TcpClient("127.0.0.1", 10500)
                ' The count label ends in the number of clients, so waiting for " 1" gives the
                ' program time to accept.
                Harness.WaitFor(Function() main.lblClientcount.Text.EndsWith(" 1"))
                Assert.Contains("127.0.0.1:", main.textClients.Text)

                Harness.DialogsSeen.Clear()
                ' Leaving the tab while transmitting is refused with a message, and the send tab
                ' stays selected.
                Harness.Answer(DialogResult.OK, Sub() main.Tabcontrol1.SelectedTab = main.tabPlay)
                Assert.Contains(Harness.DialogsSeen, Function(seen) seen.Contains("stop the transmission"))
                Assert.Same(main.tabSend, main.Tabcontrol1.SelectedTab)

                ' Stopping closes the client's connection with no data sent, so ReadToEnd returns
                ' 0.
                main.btnStop2b.PerformClick()
                Assert.Equal(0L, ReadToEnd(client))
                Harness.WaitFor(Function() main.lblClientcount.Text.EndsWith(" 0"))
            End Using
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub GoTransmitSendsTheOpenFileFromThePlayersPosition()
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        Try
            ' 2 s at 16000 bytes a second after a 44-byte header; the player is at 1 s.
            ChooseFile(main.OpenFileDialog2, Harness.MakeWav(Path.Combine(wavFolder, "play.wav"), 2))
            ' Positions are in 100 ns units, so 10,000,000 is the 1 s the comment above names.
            main.VideoGrabber2.PlayerTimePosition = 10000000
            main.btnGotransmit.PerformClick()
            Assert.Same(main.tabSend, main.Tabcontrol1.SelectedTab)
            Using client As New TcpClient("127.0.0.1", 10500)
                Harness.WaitFor(Function() main.lblClientcount.Text.EndsWith(" 1"))
                main.btnPlayTransmit.PerformClick()
                ' The 1 s left at 16000 bytes a second is 16000 bytes. The range allows 100 bytes
                ' below and 150 above that.
                Assert.InRange(ReadToEnd(client), 15900L, 16150L)
                Harness.WaitFor(Function() main.lblDuration2.Text = "00:00:02")
            End Using
            main.btnStop2b.PerformClick()
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PlayAfterAFailedOtherSourcePlaysNotTheFileBefore()
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        Try
            ChooseFile(main.OpenFileDialog2, Harness.MakeWav(Path.Combine(wavFolder, "before.wav"), 2))
            Harness.DialogsSeen.Clear()
            ' Nothing listens on this port.
            Harness.Answer(DialogResult.OK, Sub() main.MuuLähdeToolStripMenuItem.PerformClick(), "mms://127.0.0.1:10563")
            Assert.Contains(Harness.DialogsSeen, Function(seen) seen.Contains("Cannot connect to mms://127.0.0.1:10563"))
            ' After the failed connection, the second player is Stopped instead of resuming
            ' before.wav.
            Assert.Equal("Stopped", main.statuslabel2b.Text)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TeacherStreamReceivesUntilTheSenderClosesAndARefusedOneIsReported()
        ' This listener plays the teacher's sender on loopback port 10517.
        Dim sender As New TcpListener(Net.IPAddress.Loopback, 10517)
        sender.Start()
        Dim main As FrmDuoMain = Harness.OpenMainWindow()
        Try
            My.Settings.TeacherURL = "mms://127.0.0.1:10517"
            main.OpettajaToolStripMenuItem.PerformClick()
            ' Pending turns true once the program has connected.
            Harness.WaitFor(Function() sender.Pending())
            Using connection As TcpClient = sender.AcceptTcpClient()
                ' 1000 zero bytes are sent, so the program has data to report as received.
                connection.GetStream().Write(New Byte(999) {}, 0, 1000)
                Harness.WaitFor(Function() main.statuslabel2b.Text = "Receiving data")
            End Using
            ' Closing the connection ends reception; the status falls back to Stopped with no
            ' file.
            Harness.WaitFor(Function() main.statuslabel2b.Text = "Stopped")
            Assert.Equal("No file", main.statuslabel2a.Text)

            ' With the listener stopped, the port refuses connections, so the next attempt has to
            ' report it. No answers that message.
            sender.Stop()
            Harness.DialogsSeen.Clear()
            Harness.Answer(DialogResult.No, Sub() main.OpettajaToolStripMenuItem.PerformClick())
            Assert.Contains(Harness.DialogsSeen, Function(seen) seen.Contains("Cannot connect to mms://127.0.0.1:10517"))
        Finally
            ' Stop is repeated here in case a failure happens before the first call; stopping an
            ' already stopped listener does nothing.
            sender.Stop()
            main.Close()
        End Try
    End Sub
End Class
