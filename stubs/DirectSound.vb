' Stand-in for Managed DirectX's Microsoft.DirectX.DirectSound, a Windows DLL that can't be had
' here. A buffer reads its .wav file for real; playing writes one line to standard output that
' names the file and its bytes, since there is no sound card to hear it on.
Imports System.IO
Imports System.Text

Namespace Microsoft.DirectX.DirectSound

    Public Enum CooperativeLevel
        Priority = 2
    End Enum

    Public Class Device
        ''' <summary>Only what a caller needs to go on: there is no sound card to share.</summary>
        Public Sub SetCooperativeLevel(ByVal owner As IntPtr, ByVal level As CooperativeLevel)
        End Sub
    End Class

    Public Structure BufferCaps
        Public BufferBytes As Integer
    End Structure

    Public Class SecondaryBuffer

        Private ReadOnly fileName As String
        Private ReadOnly bufferCapabilities As BufferCaps
        Private position As Integer

        ''' <summary>Reads a RIFF WAVE file; its data chunk's size is Caps.BufferBytes.</summary>
        Public Sub New(ByVal fileName As String, ByVal parent As Device)
            Me.fileName = fileName
            Using reader As New BinaryReader(File.OpenRead(fileName))
                If ReadId(reader) <> "RIFF" Then Throw New InvalidDataException(fileName & " is not a RIFF file.")
                reader.ReadInt32()
                If ReadId(reader) <> "WAVE" Then Throw New InvalidDataException(fileName & " is not a WAVE file.")
                Do While reader.BaseStream.Position + 8 <= reader.BaseStream.Length
                    Dim chunkId As String = ReadId(reader)
                    Dim chunkSize As Integer = reader.ReadInt32()
                    If chunkId = "data" Then
                        bufferCapabilities.BufferBytes = chunkSize
                        Return
                    End If
                    reader.BaseStream.Seek(chunkSize + (chunkSize And 1), SeekOrigin.Current)
                Loop
            End Using
            Throw New InvalidDataException(fileName & " has no data chunk.")
        End Sub

        Private Shared Function ReadId(ByVal reader As BinaryReader) As String
            Return Encoding.ASCII.GetString(reader.ReadBytes(4))
        End Function

        Public ReadOnly Property Caps() As BufferCaps
            Get
                Return bufferCapabilities
            End Get
        End Property

        Public Sub SetCurrentPosition(ByVal newPosition As Integer)
            position = newPosition
        End Sub

        Public Sub Play(ByVal priority As Integer, ByVal flags As Integer)
            Console.WriteLine("DirectSound stand-in: playing " & fileName & " (" & bufferCapabilities.BufferBytes & " bytes, from byte " & position & ")")
        End Sub

    End Class

End Namespace
