' Stand-in for the Windows Speech API (SAPI) COM objects "SAPI.SpVoice" and "SAPI.SpFileStream", which frmSay
' makes with CreateObject. There is no COM here: CreateObject finds these classes by their ProgId. Only the
' members that frmSay calls are here.
' The speakers are a device, so a voice with no output stream writes what it speaks as one line, "voice: text",
' to standard output. Speech into a file stream is real audio, made by espeak-ng.

''' <summary>A voice of the inventory: its name, its gender and the espeak-ng voice that speaks it.</summary>
Public Class SpObjectToken
    Public ReadOnly Name As String
    Public ReadOnly Gender As String
    Public ReadOnly Espeak As String

    Public Sub New(ByVal Name As String, ByVal Gender As String, ByVal Espeak As String)
        Me.Name = Name
        Me.Gender = Gender
        Me.Espeak = Espeak
    End Sub
End Class

<System.Runtime.InteropServices.ProgId("SAPI.SpVoice")> _
Public Class SpVoice
    Private Shared ReadOnly Inventory As SpObjectToken() = { _
        New SpObjectToken("Microsoft Mike", "Male", "en+m1"), _
        New SpObjectToken("Microsoft Mary", "Female", "en+f3"), _
        New SpObjectToken("Microsoft Sam", "Male", "en+m3")}
    Private ReadOnly Waiting As New List(Of String)
    Private Paused As Boolean = False

    Public Property Voice As SpObjectToken = Inventory(0)
    Public Property AudioOutputStream As SpFileStream

    ''' <summary>The voices whose attribute matches, as in "gender=male" or "name=microsoft sam".</summary>
    Public Function GetVoices(ByVal RequiredAttributes As String) As List(Of SpObjectToken)
        Dim pair() As String = RequiredAttributes.Split("="c)
        Return Inventory.Where(Function(v) String.Equals(If(pair(0).Trim.ToLower = "gender", v.Gender, v.Name), _
                                                         pair(1).Trim, StringComparison.OrdinalIgnoreCase)).ToList
    End Function

    ''' <summary>Flag 2 purges what waits to be spoken. Other flags change nothing here.</summary>
    Public Sub Speak(ByVal Text As String, Optional ByVal Flags As Integer = 0)
        If AudioOutputStream IsNot Nothing Then
            Dim textFile As String = IO.Path.GetTempFileName
            Dim wavFile As String = IO.Path.GetTempFileName
            IO.File.WriteAllText(textFile, Text)
            ' -m: SAPI's XML tags such as <emph> are markup, not words.
            Using espeak As Process = Process.Start(New ProcessStartInfo("espeak-ng", _
                    "-m -b 1 -v " & Voice.Espeak & " -f """ & textFile & """ -w """ & wavFile & """") With {.UseShellExecute = False})
                espeak.WaitForExit()
            End Using
            AudioOutputStream.Append(IO.File.ReadAllBytes(wavFile))
            IO.File.Delete(textFile)
            IO.File.Delete(wavFile)
            Return
        End If
        If (Flags And 2) <> 0 Then Waiting.Clear()
        If Text <> "" Then Waiting.Add(Voice.Name & ": " & Text)
        If Not Paused Then [Resume]()
    End Sub

    Public Sub Pause()
        Paused = True
    End Sub

    Public Sub [Resume]()
        Paused = False
        For Each line As String In Waiting
            Console.WriteLine(line)
        Next
        Waiting.Clear()
    End Sub
End Class

<System.Runtime.InteropServices.ProgId("SAPI.SpFileStream")> _
Public Class SpFileStream
    Private FileName As String
    Private Format As Byte()
    Private ReadOnly Data As New IO.MemoryStream

    ''' <summary>Mode 3 creates the file for writing; it is written whole on Close.</summary>
    Public Sub Open(ByVal FileName As String, Optional ByVal FileMode As Integer = 0)
        Me.FileName = FileName
        IO.File.WriteAllBytes(FileName, New Byte() {})
    End Sub

    ''' <summary>Keeps the format of the first WAV and the samples of each.</summary>
    Friend Sub Append(ByVal Wav As Byte())
        Dim formatSize As Integer = BitConverter.ToInt32(Wav, 16)
        If Format Is Nothing Then Format = Wav.Skip(20).Take(formatSize).ToArray
        Dim dataStart As Integer = 20 + formatSize + 8
        Data.Write(Wav, dataStart, Wav.Length - dataStart)
    End Sub

    Public Sub Close()
        Using file As New IO.BinaryWriter(IO.File.Create(FileName))
            file.Write(Text.Encoding.ASCII.GetBytes("RIFF"))
            file.Write(CInt(4 + 8 + Format.Length + 8 + Data.Length))
            file.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            file.Write(Format.Length)
            file.Write(Format)
            file.Write(Text.Encoding.ASCII.GetBytes("data"))
            file.Write(CInt(Data.Length))
            Data.WriteTo(file.BaseStream)
        End Using
    End Sub
End Class
