' Takes text from the form's box, a file or the command line, expands @...@ markup, and either
' speaks it through the SAPI COM voice or renders it into an audio file. Speak splits the text at
' @cmd:...@ markers and hands each marker to VoiceCommand, which changes the voice partway through
' the text. Say_Load parses the command-line arguments. If they supply text, /f or /s, it speaks
' or saves once and then closes the form. The shared Voice keeps voice changes and pause state
' between clicks, while file output builds its own voice and stream.
Imports Microsoft.VisualBasic.Devices
Imports System.IO
Public Class frmSay

    Dim Voice = CreateObject("SAPI.SpVoice")
    Dim FileName As String
    Dim SaveFileName As String
    ''' <summary>
    ''' Set by Say_Load when the command line supplies text, /f or /s, but not by /r alone. When it
    ''' is set, btnEnter_Click leaves the 1 out of its flag sum and Load closes the form after one
    ''' run.
    ''' </summary>
    Dim ProcessCommandLine As Boolean = False

    Private Sub Speak(ByVal text As String, ByVal VoiceObject As Object, ByVal Flag As Int64)
        Dim pos As Int64 = 0
        Dim voicestring As String = ""
        ' Markup is expanded before splitting, so expanded clipboard text can itself carry @cmd
        ' markers, and each recursive piece is translated again.
        text = Translate(text)

        ' For "Hi @cmd:male@ there", "Hi " is spoken first. voicestring then goes from
        ' "@cmd:male@" to ":male@" to ":male", the voice switches, and " there" is spoken
        ' recursively, so markers are handled left to right. A marker with no closing @ is spoken
        ' as plain text.
        If text.Contains("@cmd:") AndAlso text.IndexOf("@", text.IndexOf("@cmd:") + 1) > 0 Then 'Handle Voice commands
            pos = text.IndexOf("@cmd:")
            Speak(text.Substring(0, pos), VoiceObject, Flag)
            text = text.Substring(pos, text.Length - pos)
            pos = text.IndexOf("@", 1) + 1
            voicestring = text.Substring(0, pos)
            voicestring = voicestring.Substring(4)
            voicestring = voicestring.Substring(0, voicestring.Length - 1)
            VoiceCommand(voicestring, VoiceObject)
            text = text.Substring(pos, text.Length - pos)
            Speak(text, VoiceObject, Flag)
        Else
            VoiceObject.Speak(text, Flag)
        End If
    End Sub
    ''' <summary>
    ''' Expects a leading colon and accepts chains such as ":male:female". Names are applied in
    ''' order, so the last one wins, they are matched case-sensitively, and unknown names do
    ''' nothing.
    ''' </summary>
    Public Sub VoiceCommand(ByVal command As String, ByVal VoiceObject As Object)
        Dim pos As Int64 = 0
        Dim voicestring As String = ""
        Select Case Strings.Left(command, 1)
            Case ":" 'Text voice command toggle
                ' Searching from index 1 skips the leading colon, so pos marks the next chained
                ' command, and the rest is passed on still starting with its colon.
                pos = command.IndexOf(":", 1)
                If pos > 0 Then
                    voicestring = command.Substring(0, pos)
                    voicestring = voicestring.Substring(1, voicestring.Length - 1)
                    VoiceCommand(voicestring, VoiceObject)
                    command = command.Substring(pos, command.Length - pos)
                    VoiceCommand(command, VoiceObject)
                Else
                    voicestring = command.Substring(1, command.Length - 1)
                    VoiceCommand(voicestring, VoiceObject)
                End If
            Case Else
                Select Case command
                    Case "male"
                        ' item(0) takes the first installed voice that matches the attribute
                        ' filter.
                        VoiceObject.voice = VoiceObject.getvoices("gender=male").item(0)
                    Case "female"
                        VoiceObject.voice = VoiceObject.getvoices("gender=female").item(0)
                    Case "sam"
                        VoiceObject.voice = VoiceObject.getvoices("name=microsoft sam").item(0)
                    Case "sam"
                        VoiceObject.voice = VoiceObject.getvoices("name=microsoft sam").item(0)
                    Case Else

                End Select
        End Select
    End Sub
    Private Sub frmSay_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub Say_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Loadfile As Boolean = False
        Dim OutputFile As Boolean = False
        Dim LoadSuccess As Boolean = False
        Dim replace(100, 1) As String
        Dim replaces As Integer = 0
        Dim CommandWaiting As String = ""
        Dim i As Int64

        For i = 0 To My.Application.CommandLineArgs.Count - 1
            ' Only the first character is checked: a slash starts a switch, anything else is a
            ' word of text. Unknown switches, or switches without enough following arguments, are
            ' skipped without consuming the next argument.
            Select Case My.Application.CommandLineArgs.Item(i)(0)
                Case "/"
                    Dim command As String = My.Application.CommandLineArgs.Item(i)
                    Select Case command
                        Case "/f"
                            If i + 1 < My.Application.CommandLineArgs.Count Then
                                FileName = My.Application.CommandLineArgs.Item(i + 1)
                                Loadfile = True
                                ProcessCommandLine = True
                                i += 1
                            End If
                        Case "/r"
                            ' /r takes two arguments, find then replace, and the pairs are stored
                            ' in order.
                            If i + 2 < My.Application.CommandLineArgs.Count Then
                                replace(replaces, 0) = My.Application.CommandLineArgs.Item(i + 1)
                                replace(replaces, 1) = My.Application.CommandLineArgs.Item(i + 2)
                                i += 2
                                replaces += 1
                            End If
                        Case "/s"
                            If i + 1 < My.Application.CommandLineArgs.Count Then
                                SaveFileName = My.Application.CommandLineArgs.Item(i + 1)
                                OutputFile = True
                                ProcessCommandLine = True
                                i += 1
                            End If
                    End Select
                Case Else
                    ' Words are joined with single spaces, leaving a trailing space.
                    CommandWaiting &= My.Application.CommandLineArgs.Item(i) & " "
                    ProcessCommandLine = True
            End Select
        Next
        ' A /f file replaces any loose words entirely. Replacements then run in command-line
        ' order, so a later pair works on the output of earlier ones.
        If Loadfile Then CommandWaiting = ReadFile(FileName)
        For i = 0 To replaces - 1
            CommandWaiting = CommandWaiting.Replace(replace(i, 0), replace(i, 1))
        Next
        Me.SpeechBox.Text = CommandWaiting

        ' In command-line mode, /s renders to the file and anything else speaks through the button
        ' handler; either way Close follows.
        If ProcessCommandLine Then
            If OutputFile Then
                OutputToFile(SaveFileName)
                Close()
            Else
                btnEnter_Click(sender, e)
                Close()
            End If
        Else
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub OutputToFile(ByVal SaveFileName As String)
        ' A fresh voice and stream keep file rendering away from the shared Voice, so @cmd
        ' switches in the text change only this voice.
        Dim stream = CreateObject("sapi.spfilestream")
        Dim fileVoice = CreateObject("sapi.spvoice")
        stream.open(SaveFileName, 3)
        fileVoice.audiooutputstream = stream
        Try
            Speak(SpeechBox.Text, fileVoice, 0&)
        Finally
            ' Runs even if speaking throws, so the stream is always closed.
            stream.close()
        End Try


    End Sub
    Private Sub btnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        Dim Flag As Integer = 0
        ' Tag 0 speaks. The flag is built as a sum: interactive use gives 1 + 32 = 33 and
        ' command-line use gives 32. An @clear@ anywhere replaces either value with 2, after the
        ' marker is stripped from the box.
        Select Case btnEnter.Tag
            Case 0 'Speak Voice
                Flag = 0
                If Not ProcessCommandLine Then
                    Flag += 1
                End If
                Flag += 32
                If SpeechBox.Text.Contains("@clear@") Then
                    SpeechBox.Text = SpeechBox.Text.Replace("@clear@", "")
                    Flag = 2
                End If
                Speak(SpeechBox.Text, Voice, Flag)
            Case 1 'Do Nothing
                btnEnter.Tag = 0
                btnEnter.Text = "Speak"
            ' Any other tag is reset to 0 and the handler reruns to speak, so the cbClear and
            ' Focus steps run twice.
            Case Else
                btnEnter.Tag = 0
                btnEnter_Click(sender, e)
        End Select
        If cbClear.Checked Then
            Me.SpeechBox.Text = ""
        End If
        SpeechBox.Focus()

    End Sub
    Public Function ReadFile(ByVal Filename As String) As String
        ' An error opening the file reaches the caller; only errors while reading are swallowed,
        ' returning whatever was read.
        Dim file As New IO.StreamReader(Filename)
        Dim output As String = ""
        Try
            Do
                ' ReadToEnd consumes the whole stream, so the following ReadLine returns Nothing
                ' and the body runs once.
                output &= file.ReadToEnd

            Loop While file.ReadLine IsNot Nothing
        Catch ex As Exception
        End Try
        file.Close()

        Return output
    End Function
    Public Function Translate(ByVal Text As String) As String 'This converts markup text to Microsoft Text

        ' Tokens are replaced in this fixed order. @clear@ is left for btnEnter_Click and @cmd
        ' markers are left for Speak, while the @e@ and @s@ pairs become emphasis and spell tags
        ' for the voice.
        If Text.Contains("@time@") Then Text = Text.Replace("@time@", SpeakTime())
        If Text.Contains("@clipboard@") Then Text = Text.Replace("@clipboard@", Clipboard.GetText)
        ' Today is turned into text using the current culture's date format.
        If Text.Contains("@date@") Then Text = Text.Replace("@date@", Today)
        If Text.Contains("@p@") Then Text = Text.Replace("@p@", " : ")
        If Text.Contains("@mem@") Then Text = Text.Replace("@mem@", SpeakMemoryUsed)
        If Text.Contains("@e@") Then Text = Text.Replace("@e@", "<emph>")
        If Text.Contains("@/e@") Then Text = Text.Replace("@/e@", "</emph>")
        If Text.Contains("@s@") Then Text = Text.Replace("@s@", "<spell>")
        If Text.Contains("@/s@") Then Text = Text.Replace("@/s@", "</spell>")
        Return Text
    End Function
    Public Function SpeakTime() As String
        Dim HourText As String = ""
        Dim MinuteText As String = ""
        Dim Suffix As String = ""
        Dim Hour As Int64 = DateAndTime.Hour(Now)
        Dim Minute As Int64 = DateAndTime.Minute(Now)

        ' Worked cases: 00:00 gives 12, o'clock, midnight; 12:00 gives 12, o'clock, noon; 13:05
        ' gives 1, o 5, pm; 9:30 gives 9, 30, am. The parts are joined with spaces, so extra
        ' spaces appear where a part already starts with one.
        If Hour = 0 Then
            HourText = " 12"
            Suffix = " am"
        End If
        If Hour >= 1 And Hour < 12 Then
            HourText = Hour
            Suffix = " am"
        End If
        If Hour >= 12 Then
            If Hour = 12 Then
                HourText = "12"
            Else
                HourText = Hour - 12
            End If
            Suffix = " pm"
        End If
        If Minute = 0 Then
            MinuteText = " o'clock"
            If Hour = 0 Then
                Suffix = " midnight"
            End If
            If Hour = 12 Then
                Suffix = " noon"
            End If
        End If
        If Minute >= 1 And Minute <= 9 Then
            MinuteText = " o " & Minute
        End If
        If Minute >= 10 Then
            MinuteText = Minute
        End If

        Return HourText & " " & MinuteText & " " & Suffix
    End Function
    Public Function SpeakMemoryUsed() As String
        Dim mem As Int64 = 0

        ' Used bytes are divided by 1024 and then by 1000. With 8,589,934,592 total and
        ' 4,294,967,296 available, the difference 4,294,967,296 becomes 4194.304, which CLng
        ' rounds to 4194, giving "4194 megs".
        mem = CLng((My.Computer.Info.TotalPhysicalMemory - My.Computer.Info.AvailablePhysicalMemory) / 1024 / 1000)
        Return mem & " megs"
    End Function
    Private Sub SpeechBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SpeechBox.KeyDown
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.Visible = True
    End Sub

    Private Sub Pause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pause.Click

        ' Tag 0 means running and 1 means paused. Only the shared Voice is paused, never a file
        ' render.
        Select Case Pause.Tag
            Case 0 'Pause
                Voice.pause()
                Pause.Tag = 1
                Pause.Text = "Resume"
            Case 1
                Voice.Resume()
                Pause.Tag = 0
                Pause.Text = "Pause"
        End Select

    End Sub

    Private Sub Replace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Replace.Click
        ' The blank check trims, but the untrimmed search text is what gets replaced,
        ' case-sensitively and literally.
        If tbSearch.Text.Trim <> "" Then SpeechBox.Text = SpeechBox.Text.Replace(tbSearch.Text, tbReplace.Text)
    End Sub

    Private Sub LoadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadFile.Click
        If tbFileName.Text.Trim <> "" Then
            OpenFile.FileName = tbFileName.Text
            If IO.File.Exists(OpenFile.FileName) Then
                SpeechBox.Text = ReadFile(OpenFile.FileName)
            Else
                ' A typed name that does not exist is cleared and the handler reruns, which falls
                ' through to the open dialog.
                tbFileName.Text = ""
                LoadFile_Click(sender, e)
            End If
        Else

            ' And evaluates every operand. The dialog's CheckFileExists option must be on and a
            ' non-blank name chosen before the file is read and its path copied into the box.
            If OpenFile.ShowDialog() = DialogResult.OK And OpenFile.CheckFileExists = True And OpenFile.FileName.Trim <> "" Then
                tbFileName.Text = OpenFile.FileName
                SpeechBox.Text = ReadFile(OpenFile.FileName)
            End If
        End If
    End Sub

    Private Sub ReplaceMale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceMale.Click
        ' Each match is replaced by the marker itself, so the matched text is not spoken. Speak
        ' then switches to the first male voice there and keeps it until another marker appears.
        If tbSearchMale.Text.Trim <> "" Then SpeechBox.Text = SpeechBox.Text.Replace(tbSearchMale.Text, "@cmd:male@")
    End Sub

    Private Sub ReplaceFemale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceFemale.Click
        ' Same as the male replacement, but the marker selects the first female voice.
        If tbSearchFemale.Text.Trim <> "" Then SpeechBox.Text = SpeechBox.Text.Replace(tbSearchFemale.Text, "@cmd:female@")
    End Sub

    Private Sub SaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveFile.Click
        If SaveFileD.ShowDialog() = DialogResult.OK And SaveFileD.FileName.Trim <> "" Then
            ' Renders the current box text to the chosen path through OutputToFile's separate
            ' voice.
            OutputToFile(SaveFileD.FileName)
        End If

    End Sub

    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        Help.Visible = True
    End Sub
End Class
