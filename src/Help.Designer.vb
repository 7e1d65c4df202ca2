<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Help
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.HelpText = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'HelpText
        '
        Me.HelpText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HelpText.Lines = New String() {"Type text in the box and press Speak. Pause stops the voice and Resume goes on.", _
            "Load File reads the named text file into the box (an empty or missing name opens a dialog); Save File speaks the box into a WAV file.", _
            "Replace ^ puts the second box's text for the first's; Male Voice ^ and Female Voice ^ put a voice marker for the word.", _
            "Clear Text After Spoken empties the box after Speak.", _
            "", _
            "Markup in the text:", _
            "  @time@  the time          @date@  the date", _
            "  @clipboard@  the clipboard's text", _
            "  @p@  a pause              @mem@  memory in use", _
            "  @e@ ... @/e@  emphasis    @s@ ... @/s@  spell out", _
            "  @cmd:male@, @cmd:female@, @cmd:sam@  change the voice for the rest (chain as @cmd:female:sam@)", _
            "  @clear@  drop speech still waiting", _
            "", _
            "Command line: Say [words] [/f FILE] [/r FIND REPLACE]... [/s OUT.wav]", _
            "  words  spoken, then Say exits", _
            "  /f FILE  speak the file's text instead", _
            "  /r FIND REPLACE  replace in the text (repeatable); /r alone leaves the window open", _
            "  /s OUT.wav  write the speech to a WAV file and exit"}
        Me.HelpText.Multiline = True
        Me.HelpText.Name = "HelpText"
        Me.HelpText.ReadOnly = True
        Me.HelpText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.HelpText.TabIndex = 0
        Me.HelpText.TabStop = False
        '
        'Help
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 300)
        Me.Controls.Add(Me.HelpText)
        Me.Name = "Help"
        Me.Text = "Say Help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HelpText As System.Windows.Forms.TextBox

End Class
