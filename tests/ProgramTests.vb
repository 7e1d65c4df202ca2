''' <summary>Say.exe started as a user starts it, under Mono on this test's display.</summary>
Public Class ProgramTests

    Private Shared Function Start(ByVal ParamArray args() As String) As Process
        Return Process.Start(New ProcessStartInfo("mono", "Say.exe " & String.Join(" ", args.Select(Function(a) """" & a & """"))) With {
            .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory, .UseShellExecute = False, .RedirectStandardOutput = True})
    End Function

    ''' <summary>What Say speaks before it exits by itself.</summary>
    Private Shared Function Run(ByVal ParamArray args() As String) As String
        Using say As Process = Start(args)
            Dim spoken As String = say.StandardOutput.ReadToEnd
            Assert.True(say.WaitForExit(60000))
            Return spoken
        End Using
    End Function

    ''' <summary>True when the Say window shows and the program is still running a few seconds later.</summary>
    Private Shared Function StaysOpen(ByVal ParamArray args() As String) As Boolean
        Using say As Process = Start(args)
            Try
                Dim search As Process = Process.Start(New ProcessStartInfo("timeout", "60 xdotool search --sync --name ^Say$") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                search.WaitForExit()
                Threading.Thread.Sleep(2000)
                Return search.ExitCode = 0 AndAlso Not say.HasExited
            Finally
                If Not say.HasExited Then say.Kill()
            End Try
        End Using
    End Function

    <Fact>
    Public Sub StartWithNoArgumentsOpensTheSayWindow()
        Assert.True(StaysOpen())
    End Sub

    <Fact>
    Public Sub PlainWordsAreSpokenAndSayExits()
        Assert.Equal("Microsoft Mike: hello world " & vbLf, Run("hello", "world"))
    End Sub

    <Fact>
    Public Sub FileTextReplacesTheWordsAndReplacementsRunInOrder()
        Dim file As String = IO.Path.GetTempFileName
        IO.File.WriteAllText(file, "red fish blue fish")
        Assert.Equal("Microsoft Mike: green cat blue cat" & vbLf, Run("dropped", "/f", file, "/r", "fish", "cat", "/r", "red", "green"))
    End Sub

    <Fact>
    Public Sub SwitchesWithoutTheirValuesAreIgnoredAndUnknownOnesDropped()
        Assert.Equal("Microsoft Mike: hi only " & vbLf, Run("hi", "/x", "/r", "only"))
    End Sub

    <Fact>
    Public Sub ReplaceAloneLeavesTheWindowOpen()
        Assert.True(StaysOpen("/r", "a", "b"))
    End Sub

    <Fact>
    Public Sub SaveWritesEveryPartOfTheSpeechToAWav()
        Dim wav As String = IO.Path.Combine(IO.Path.GetTempPath, "say-test.wav")
        Assert.Equal("", Run("one", "@cmd:female@", "two", "three", "four", "five", "six", "/s", wav))
        Dim bytes As Byte() = IO.File.ReadAllBytes(wav)
        Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(bytes, 0, 4))
        Assert.Equal(bytes.Length - 8, BitConverter.ToInt32(bytes, 4))
        Assert.Equal(bytes.Length - 44, BitConverter.ToInt32(bytes, 40))
        ' 16-bit mono at 22050 Hz: more than a second and a half of speech, so the words after the marker are there.
        Assert.True(bytes.Length - 44 > 66150)
    End Sub
End Class
