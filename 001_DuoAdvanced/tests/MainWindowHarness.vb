Imports System.IO
Imports System.Threading

' The windows' tests share the program's state (settings, loc), so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Builds the program's windows as Program.Main does after the licence check, and waits for
''' them and answers their message boxes the way a user would.
''' </summary>
Friend Module Harness
    Friend ReadOnly ProgramFolder As String = Path.GetDirectoryName(GetType(FrmDuoMain).Assembly.Location)

    ''' <summary>
    ''' The titles and texts of the message boxes that Answer closed, oldest first.
    ''' </summary>
    Friend DialogsSeen As New List(Of String)

    Function OpenMainWindow(Optional ByVal associatedFile As String = "", Optional ByVal settingsArgument As String = "", Optional ByVal answer As DialogResult = DialogResult.OK) As FrmDuoMain
        Directory.SetCurrentDirectory(ProgramFolder)
        loc = New Localization(Path.Combine(ProgramFolder, "SignLab.resx"))
        Dim form As FrmDuoMain = Nothing
        ' On a first start there are no saved default settings, and the window says so.
        Harness.Answer(answer, Sub()
                                    form = New FrmDuoMain(associatedFile, settingsArgument)
                                    form.Show()
                                    Application.DoEvents()
                                End Sub)
        Return form
    End Function

    Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal timeoutMs As Integer = 5000)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do Until condition()
            If watch.ElapsedMilliseconds > timeoutMs Then
                Throw New TimeoutException("The window did not get there in time.")
            End If
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Runs action while a timer answers each modal dialog that opens over owner with answer,
    ''' noting its title and text in DialogsSeen; typed, if given, goes into its text boxes.
    ''' </summary>
    Sub Answer(ByVal answer As DialogResult, ByVal action As Action, Optional ByVal typed As String = Nothing)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If open.Modal AndAlso open.Visible Then
                        Dim field = open.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        DialogsSeen.Add(open.Text & ": " & If(field Is Nothing, "", CStr(field.GetValue(open))))
                        If typed IsNot Nothing Then open.Controls.OfType(Of TextBox)().ToList().ForEach(Sub(box) box.Text = typed)
                        open.DialogResult = answer
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Picks a file in one of the program's file dialogs, as if the user had chosen it.
    ''' </summary>
    Sub ChooseFile(ByVal dialog As FileDialog, ByVal fileName As String)
        dialog.FileName = fileName
        GetType(FileDialog).GetMethod("OnFileOk", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dialog, {New ComponentModel.CancelEventArgs()})
    End Sub

    ''' <summary>
    ''' Writes a PCM WAV of silence (8 kHz, 16-bit, mono) that lasts the given seconds.
    ''' </summary>
    Function MakeWav(ByVal fileName As String, ByVal seconds As Double) As String
        Dim dataLength As Integer = CInt(seconds * 8000) * 2
        Using writer As New BinaryWriter(File.Create(fileName))
            writer.Write(Text.Encoding.ASCII.GetBytes("RIFF"))
            writer.Write(36 + dataLength)
            writer.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            writer.Write(16)
            writer.Write(CShort(1))
            writer.Write(CShort(1))
            writer.Write(8000)
            writer.Write(16000)
            writer.Write(CShort(2))
            writer.Write(CShort(16))
            writer.Write(Text.Encoding.ASCII.GetBytes("data"))
            writer.Write(dataLength)
            writer.Write(New Byte(dataLength - 1) {})
        End Using
        Return fileName
    End Function
End Module
