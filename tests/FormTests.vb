''' <summary>The window's jobs, through frmSay's own handlers. The SAPI stand-in writes what it speaks to Console.Out.</summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh form for each test, since xUnit builds a new instance of the class per test; Dispose
    ''' releases it afterwards.
    ''' </summary>
    Private ReadOnly Say As New frmSay

    Public Sub Dispose() Implements IDisposable.Dispose
        Say.Dispose()
    End Sub

    Private Shared Sub Click(ByVal item As Object)
        ' Runs the protected OnClick by reflection, so the item's Click handlers fire as on a real
        ' click without a mouse or a shown window.
        item.GetType.GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(item, {EventArgs.Empty})
    End Sub

    ''' <summary>What the form's voice says while the item is clicked.</summary>
    Private Shared Function Spoken(ByVal item As Object) As String
        Dim speakers As New IO.StringWriter
        Dim standardOutput As IO.TextWriter = Console.Out
        Console.SetOut(speakers)
        Try
            Click(item)
        Finally
            Console.SetOut(standardOutput)
        End Try
        ' Line ends are normalized so expected strings can use vbLf whatever the platform writes.
        Return speakers.ToString.Replace(vbCrLf, vbLf)
    End Function

    ''' <summary>Types the path into the file dialog that the next click opens, and accepts it; with no path, cancels it.</summary>
    Private Shared Sub Answer(ByVal path As String)
        ' A file dialog blocks inside its own message loop, so a forms timer, which ticks within
        ' that loop, is what reaches it; it polls every half second.
        Dim typist As New Timer With {.Interval = 500}
        AddHandler typist.Tick, Sub()
                                    ' The dialog is taken to be the open form with an
                                    ' AcceptButton; until one exists, each tick returns and tries
                                    ' again.
                                    Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(w) w.AcceptButton IsNot Nothing)
                                    If dialog Is Nothing Then Return
                                    ' Stopped before clicking, so a later tick cannot act on
                                    ' another dialog.
                                    typist.Stop()
                                    If path Is Nothing Then
                                        dialog.CancelButton.PerformClick()
                                        Return
                                    End If
                                    ' Types into the focused control.
                                    dialog.ActiveControl.Text = path
                                    dialog.AcceptButton.PerformClick()
                                End Sub
        typist.Start()
    End Sub

    <Fact>
    Public Sub SpeakTranslatesMarkupAndEmptiesTheBoxOnlyWhenTicked()
        Clipboard.SetText("copied")
        Say.SpeechBox.Text = "a@p@b @e@big@/e@ @s@ab@/s@ @date@|@time@|@clipboard@|@mem@"
        ' Worked expectation: @p@ becomes " : ", @e@ and @/e@ wrap emph tags, @s@ and @/s@ wrap
        ' spell tags, @date@ gives today, @time@ the form's SpeakTime and @clipboard@ the
        ' clipboard text.
        Dim expected As String = "Microsoft Mike: a : b <emph>big</emph> <spell>ab</spell> " & Today & "|" & Say.SpeakTime & "|copied|"
        Dim said As String = Spoken(Say.btnEnter)
        Assert.StartsWith(expected, said)
        ' @mem@ gives a number that varies, so only its "N megs" shape after the fixed part is
        ' checked.
        Assert.Matches("^\d+ megs\n$", said.Substring(expected.Length))
        Assert.Equal("", Say.SpeechBox.Text)

        ' With cbClear unticked, speaking keeps the box's text.
        Say.cbClear.Checked = False
        Say.SpeechBox.Text = "kept"
        Assert.Equal("Microsoft Mike: kept" & vbLf, Spoken(Say.btnEnter))
        Assert.Equal("kept", Say.SpeechBox.Text)
    End Sub

    <Fact>
    Public Sub VoiceMarkersSwitchTheVoiceForTheRestOfTheText()
        ' Each closed marker starts a part in a new voice: female gives Mary, sam gives Sam,
        ' female:sam ends on Sam, an unknown or empty name keeps the current voice, and the
        ' unclosed marker at the end is spoken as words.
        Say.SpeechBox.Text = "one @cmd:female@two @cmd:male@three @cmd:sam@four @cmd:female:sam@five @cmd:nobody@six @cmd:@seven @cmd:male"
        Assert.Equal("Microsoft Mike: one " & vbLf & "Microsoft Mary: two " & vbLf & "Microsoft Mike: three " & vbLf &
                     "Microsoft Sam: four " & vbLf & "Microsoft Sam: five " & vbLf & "Microsoft Sam: six " & vbLf &
                     "Microsoft Sam: seven @cmd:male" & vbLf, Spoken(Say.btnEnter))
    End Sub

    <Fact>
    Public Sub PauseHoldsSpeechUntilResume()
        Say.SpeechBox.Text = "later"
        ' While paused, entered text waits in the voice's queue; the second click resumes and
        ' speaks it.
        Assert.Equal("", Spoken(Say.Pause))
        Assert.Equal("Resume", Say.Pause.Text)
        Assert.Equal("", Spoken(Say.btnEnter))
        Assert.Equal("Microsoft Mike: later" & vbLf, Spoken(Say.Pause))
        Assert.Equal("Pause", Say.Pause.Text)
    End Sub

    <Fact>
    Public Sub ClearMarkerPurgesQueuedSpeech()
        ' "dropped" is queued behind the pause; @clear@ then purges it, so only "fresh" comes out
        ' on resume.
        Click(Say.Pause)
        Say.SpeechBox.Text = "dropped"
        Click(Say.btnEnter)
        Say.cbClear.Checked = False
        Say.SpeechBox.Text = "@clear@fresh"
        Click(Say.btnEnter)
        ' Even with the box kept, the @clear@ marker is taken out of it.
        Assert.Equal("fresh", Say.SpeechBox.Text)
        Assert.Equal("Microsoft Mike: fresh" & vbLf, Spoken(Say.Pause))
    End Sub

    <Fact>
    Public Sub ReplaceButtonsChangeTheTextAndEmptyBoxesDoNothing()
        Say.SpeechBox.Text = "Bob says hi to Ann"
        Say.tbSearch.Text = "hi"
        Say.tbReplace.Text = "hello"
        Click(Say.Replace)
        Say.tbSearchMale.Text = "Bob"
        Click(Say.ReplaceMale)
        Say.tbSearchFemale.Text = "Ann"
        Click(Say.ReplaceFemale)
        ' Replace swaps the search text for tbReplace; the male and female buttons put a voice
        ' marker in place of the name.
        Assert.Equal("@cmd:male@ says hello to @cmd:female@", Say.SpeechBox.Text)

        ' A blank or empty search box replaces nothing.
        Say.tbSearch.Text = " "
        Say.tbSearchMale.Text = ""
        Say.tbSearchFemale.Text = ""
        Click(Say.Replace)
        Click(Say.ReplaceMale)
        Click(Say.ReplaceFemale)
        Assert.Equal("@cmd:male@ says hello to @cmd:female@", Say.SpeechBox.Text)
    End Sub

    <Fact>
    Public Sub LoadFileReadsTheNamedFile()
        Dim file As String = IO.Path.GetTempFileName
        IO.File.WriteAllText(file, "first line" & vbLf & "second line")
        Say.tbFileName.Text = file
        Click(Say.LoadFile)
        Assert.Equal("first line" & vbLf & "second line", Say.SpeechBox.Text)

        Dim chosen As String = IO.Path.GetTempFileName
        IO.File.WriteAllText(chosen, "chosen")
        ' A missing file opens the dialog; the chosen path fills tbFileName and its text fills the
        ' box.
        Say.tbFileName.Text = file & ".missing"
        Answer(chosen)
        Click(Say.LoadFile)
        Assert.Equal(chosen, Say.tbFileName.Text)
        Assert.Equal("chosen", Say.SpeechBox.Text)

        Say.tbFileName.Text = file & ".missing"
        Answer(Nothing)
        Click(Say.LoadFile)
        ' Cancelling leaves the box as it was.
        Assert.Equal("chosen", Say.SpeechBox.Text)
    End Sub

    <Fact>
    Public Sub SaveFileSpeaksTheBoxIntoTheWavChosenInTheDialog()
        Dim wav As String = IO.Path.Combine(IO.Path.GetTempPath, "say-dialog.wav")
        ' Deleted first so the size check sees only this run's output.
        IO.File.Delete(wav)
        Say.SpeechBox.Text = "hello there"
        Answer(wav)
        Assert.Equal("", Spoken(Say.SaveFile))
        Dim length As Long = New IO.FileInfo(wav).Length
        Assert.True(length > 10000)

        Say.SpeechBox.Text = "a much longer text that a cancelled dialog must not write"
        Answer(Nothing)
        Click(Say.SaveFile)
        ' Same length shows a cancelled dialog writes nothing.
        Assert.Equal(length, New IO.FileInfo(wav).Length)
    End Sub

    <Fact>
    Public Sub HelpMenuOpensHelpAndAboutAgainAfterClosing()
        ' Two rounds check that both windows open again after being closed.
        For round As Integer = 1 To 2
            Click(Say.HelpToolStripMenuItem1)
            Click(Say.AboutToolStripMenuItem)
            Dim windows As List(Of Form) = Application.OpenForms.Cast(Of Form).Where(Function(w) w.Visible).ToList
            Assert.Contains(windows, Function(w) TypeOf w Is Help)
            Assert.Contains(windows, Function(w) TypeOf w Is frmAbout)
            windows.ForEach(Sub(w) w.Close())
        Next
    End Sub
End Class
