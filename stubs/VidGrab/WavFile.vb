' Helper of the stand-in for a commercial video capture/playback control: writes the PCM WAV of
' silence that a recording leaves, and cuts a PCM WAV to a time range when reencoding.

Imports System.IO

Namespace VidGrab

    Friend Module WavFile

        ' The stand-in records silence as 8 kHz, 16-bit mono PCM.
        Private Const SilenceRate As Integer = 8000
        Private Const SilenceBlockAlign As Short = 2

        ''' <summary>Writes a PCM WAV of silence lasting the given time (100 ns units).</summary>
        Sub WriteSilence(fileName As String, duration As Long)
            Dim fmt As New MemoryStream
            Using w As New BinaryWriter(fmt)
                w.Write(CShort(1))
                w.Write(CShort(1))
                w.Write(SilenceRate)
                w.Write(SilenceRate * SilenceBlockAlign)
                w.Write(SilenceBlockAlign)
                w.Write(CShort(16))
            End Using
            Dim dataLength As Long = (duration * SilenceRate \ TimeSpan.TicksPerSecond) * SilenceBlockAlign
            Using output As New BinaryWriter(File.Create(fileName))
                WriteHeader(output, fmt.ToArray(), dataLength)
                output.Write(New Byte(CInt(dataLength) - 1) {})
            End Using
        End Sub

        ''' <summary>
        ''' Writes dest with the part of the PCM WAV source between startTime and stopTime (100 ns
        ''' units; below 0 for the start, 0 or less for the stop, means the whole file), telling
        ''' progress in percent. Returns False, writing nothing, when source is not a PCM WAV.
        ''' </summary>
        Function TryCut(source As String, dest As String, startTime As Long, stopTime As Long, progress As Action(Of Double)) As Boolean
            Using input As New BinaryReader(File.OpenRead(source))
                Dim fmt() As Byte = Nothing
                Dim dataStart As Long = -1
                Dim dataLength As Long
                If input.BaseStream.Length < 12 Then Return False
                If Text.Encoding.ASCII.GetString(input.ReadBytes(4)) <> "RIFF" Then Return False
                input.ReadInt32()
                If Text.Encoding.ASCII.GetString(input.ReadBytes(4)) <> "WAVE" Then Return False
                Do While input.BaseStream.Position + 8 <= input.BaseStream.Length
                    Dim id As String = Text.Encoding.ASCII.GetString(input.ReadBytes(4))
                    Dim size As Long = input.ReadUInt32()
                    If id = "fmt " Then
                        fmt = input.ReadBytes(CInt(size))
                    ElseIf id = "data" Then
                        dataStart = input.BaseStream.Position
                        dataLength = Math.Min(size, input.BaseStream.Length - dataStart)
                        Exit Do
                    Else
                        input.BaseStream.Seek(size, SeekOrigin.Current)
                    End If
                    If size Mod 2 = 1 Then input.BaseStream.Seek(1, SeekOrigin.Current)
                Loop
                If fmt Is Nothing OrElse fmt.Length < 16 OrElse dataStart < 0 OrElse BitConverter.ToInt16(fmt, 0) <> 1 Then Return False

                Dim bytesPerSecond As Long = BitConverter.ToInt32(fmt, 8)
                Dim blockAlign As Long = Math.Max(1, BitConverter.ToInt16(fmt, 12))
                Dim first As Long = (Math.Max(0, startTime) * bytesPerSecond \ TimeSpan.TicksPerSecond \ blockAlign) * blockAlign
                Dim last As Long = If(stopTime > 0, (stopTime * bytesPerSecond \ TimeSpan.TicksPerSecond \ blockAlign) * blockAlign, dataLength)
                first = Math.Min(first, dataLength)
                last = Math.Max(first, Math.Min(last, dataLength))

                input.BaseStream.Seek(dataStart + first, SeekOrigin.Begin)
                Using output As New BinaryWriter(File.Create(dest))
                    WriteHeader(output, fmt, last - first)
                    Dim left As Long = last - first
                    Do While left > 0
                        Dim chunk() As Byte = input.ReadBytes(CInt(Math.Min(left, 1048576)))
                        If chunk.Length = 0 Then Exit Do
                        output.Write(chunk)
                        left -= chunk.Length
                        progress(100 * (last - first - left) / (last - first))
                    Loop
                End Using
            End Using
            Return True
        End Function

        Private Sub WriteHeader(output As BinaryWriter, fmt() As Byte, dataLength As Long)
            output.Write(Text.Encoding.ASCII.GetBytes("RIFF"))
            output.Write(CInt(4 + 8 + fmt.Length + 8 + dataLength))
            output.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            output.Write(fmt.Length)
            output.Write(fmt)
            output.Write(Text.Encoding.ASCII.GetBytes("data"))
            output.Write(CInt(dataLength))
        End Sub

    End Module

End Namespace
