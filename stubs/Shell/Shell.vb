' Stand-in for the Windows Shell's COM object "Shell.Application" (there is no COM here):
' CreateObject("Shell.Application") finds this class by its ProgId. It has the members Regul5
' calls to read a sound file's length: Namespace(folder).GetDetailsOf(Namespace(folder).ParseName(file), 27).
' Column 27 is the length, "hh:mm:ss", read here from the file's WAV header; for a file it
' cannot read, and for other columns, the text is empty.
Namespace Shell32

    <System.Runtime.InteropServices.ProgId("Shell.Application")>
    Public Class Shell
        ''' <summary>The folder at this path, or Nothing when there is no such folder.</summary>
        Public Function [Namespace](ByVal FolderPath As Object) As Folder
            If Directory.Exists(CStr(FolderPath)) Then
                Return New Folder(CStr(FolderPath))
            End If
            Return Nothing
        End Function
    End Class

    Public Class Folder
        Public Const LengthColumn As Integer = 27
        Private ReadOnly FolderPath As String

        Public Sub New(ByVal FolderPath As String)
            Me.FolderPath = FolderPath
        End Sub

        ''' <summary>The file of this name in the folder, or Nothing when it is not there.</summary>
        Public Function ParseName(ByVal Name As String) As FolderItem
            Dim FilePath As String = Path.Combine(FolderPath, Name)
            If File.Exists(FilePath) Then
                Return New FolderItem(FilePath)
            End If
            Return Nothing
        End Function

        Public Function GetDetailsOf(ByVal Item As Object, ByVal Column As Integer) As String
            If Column <> LengthColumn OrElse Item Is Nothing Then
                Return ""
            End If
            Dim Seconds As Double = WavSeconds(CType(Item, FolderItem).Path)
            If Seconds < 0 Then
                Return ""
            End If
            Return TimeSpan.FromSeconds(Math.Floor(Seconds)).ToString("hh\:mm\:ss")
        End Function

        ''' <summary>
        ''' Length of a RIFF/WAVE file: the size of its "data" chunk divided by the byte rate of its
        ''' "fmt " chunk. -1 when the file is not a WAV file that says both.
        ''' </summary>
        Private Shared Function WavSeconds(ByVal FilePath As String) As Double
            Try
                Using r As New BinaryReader(File.OpenRead(FilePath), System.Text.Encoding.ASCII)
                    If New String(r.ReadChars(4)) <> "RIFF" Then Return -1
                    r.ReadUInt32()
                    If New String(r.ReadChars(4)) <> "WAVE" Then Return -1
                    Dim ByteRate As UInteger = 0
                    Do While r.BaseStream.Position + 8 <= r.BaseStream.Length
                        Dim ChunkId As String = New String(r.ReadChars(4))
                        Dim ChunkSize As UInteger = r.ReadUInt32()
                        Dim NextChunk As Long = r.BaseStream.Position + ChunkSize + (ChunkSize And 1UI)
                        If ChunkId = "fmt " Then
                            r.ReadUInt16() ' format
                            r.ReadUInt16() ' channels
                            r.ReadUInt32() ' sample rate
                            ByteRate = r.ReadUInt32()
                        ElseIf ChunkId = "data" Then
                            If ByteRate = 0 Then Return -1
                            Return ChunkSize / ByteRate
                        End If
                        r.BaseStream.Position = NextChunk
                    Loop
                End Using
            Catch ex As IOException
            End Try
            Return -1
        End Function
    End Class

    Public Class FolderItem
        Public ReadOnly Path As String

        Public Sub New(ByVal Path As String)
            Me.Path = Path
        End Sub
    End Class

End Namespace
