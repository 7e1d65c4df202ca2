<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSay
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSay))
        Me.Pause = New System.Windows.Forms.Button
        Me.SpeechBox = New System.Windows.Forms.TextBox
        Me.btnEnter = New System.Windows.Forms.Button
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tbFileName = New System.Windows.Forms.TextBox
        Me.LoadFile = New System.Windows.Forms.Button
        Me.tbSearch = New System.Windows.Forms.TextBox
        Me.tbReplace = New System.Windows.Forms.TextBox
        Me.Replace = New System.Windows.Forms.Button
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog
        Me.tbSearchMale = New System.Windows.Forms.TextBox
        Me.tbSearchFemale = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ReplaceMale = New System.Windows.Forms.Button
        Me.ReplaceFemale = New System.Windows.Forms.Button
        Me.SaveFile = New System.Windows.Forms.Button
        Me.SaveFileD = New System.Windows.Forms.SaveFileDialog
        Me.cbClear = New System.Windows.Forms.CheckBox
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pause
        '
        Me.Pause.Location = New System.Drawing.Point(361, 312)
        Me.Pause.Name = "Pause"
        Me.Pause.Size = New System.Drawing.Size(75, 23)
        Me.Pause.TabIndex = 14
        Me.Pause.Tag = "0"
        Me.Pause.Text = "Pause"
        '
        'SpeechBox
        '
        Me.SpeechBox.Location = New System.Drawing.Point(12, 27)
        Me.SpeechBox.Multiline = True
        Me.SpeechBox.Name = "SpeechBox"
        Me.SpeechBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SpeechBox.Size = New System.Drawing.Size(504, 231)
        Me.SpeechBox.TabIndex = 0
        '
        'btnEnter
        '
        Me.btnEnter.Location = New System.Drawing.Point(442, 312)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(75, 23)
        Me.btnEnter.TabIndex = 15
        Me.btnEnter.Text = "Speak"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(528, 24)
        Me.MenuStrip1.TabIndex = 16
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem1, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(107, 22)
        Me.HelpToolStripMenuItem1.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'tbFileName
        '
        Me.tbFileName.Location = New System.Drawing.Point(283, 264)
        Me.tbFileName.Name = "tbFileName"
        Me.tbFileName.Size = New System.Drawing.Size(167, 20)
        Me.tbFileName.TabIndex = 10
        '
        'LoadFile
        '
        Me.LoadFile.Location = New System.Drawing.Point(456, 264)
        Me.LoadFile.Name = "LoadFile"
        Me.LoadFile.Size = New System.Drawing.Size(60, 20)
        Me.LoadFile.TabIndex = 11
        Me.LoadFile.Text = "Load File"
        '
        'tbSearch
        '
        Me.tbSearch.Location = New System.Drawing.Point(12, 265)
        Me.tbSearch.Name = "tbSearch"
        Me.tbSearch.Size = New System.Drawing.Size(100, 20)
        Me.tbSearch.TabIndex = 1
        '
        'tbReplace
        '
        Me.tbReplace.Location = New System.Drawing.Point(118, 265)
        Me.tbReplace.Name = "tbReplace"
        Me.tbReplace.Size = New System.Drawing.Size(100, 20)
        Me.tbReplace.TabIndex = 2
        '
        'Replace
        '
        Me.Replace.Location = New System.Drawing.Point(224, 265)
        Me.Replace.Name = "Replace"
        Me.Replace.Size = New System.Drawing.Size(21, 20)
        Me.Replace.TabIndex = 3
        Me.Replace.Text = "^"
        '
        'OpenFile
        '
        Me.OpenFile.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        '
        'tbSearchMale
        '
        Me.tbSearchMale.Location = New System.Drawing.Point(12, 290)
        Me.tbSearchMale.Name = "tbSearchMale"
        Me.tbSearchMale.Size = New System.Drawing.Size(100, 20)
        Me.tbSearchMale.TabIndex = 4
        '
        'tbSearchFemale
        '
        Me.tbSearchFemale.Location = New System.Drawing.Point(12, 316)
        Me.tbSearchFemale.Name = "tbSearchFemale"
        Me.tbSearchFemale.Size = New System.Drawing.Size(100, 20)
        Me.tbSearchFemale.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(118, 293)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Male Voice"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(118, 319)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Female Voice"
        '
        'ReplaceMale
        '
        Me.ReplaceMale.Location = New System.Drawing.Point(224, 289)
        Me.ReplaceMale.Name = "ReplaceMale"
        Me.ReplaceMale.Size = New System.Drawing.Size(21, 20)
        Me.ReplaceMale.TabIndex = 6
        Me.ReplaceMale.Text = "^"
        '
        'ReplaceFemale
        '
        Me.ReplaceFemale.Location = New System.Drawing.Point(224, 315)
        Me.ReplaceFemale.Name = "ReplaceFemale"
        Me.ReplaceFemale.Size = New System.Drawing.Size(21, 20)
        Me.ReplaceFemale.TabIndex = 9
        Me.ReplaceFemale.Text = "^"
        '
        'SaveFile
        '
        Me.SaveFile.Location = New System.Drawing.Point(456, 286)
        Me.SaveFile.Name = "SaveFile"
        Me.SaveFile.Size = New System.Drawing.Size(60, 20)
        Me.SaveFile.TabIndex = 13
        Me.SaveFile.Text = "Save File"
        '
        'SaveFileD
        '
        Me.SaveFileD.DefaultExt = "*.wav"
        Me.SaveFileD.Filter = "Wave File (*.wav)|*.wav|All Files (*.*)|*.wav"
        '
        'cbClear
        '
        Me.cbClear.AutoSize = True
        Me.cbClear.Checked = True
        Me.cbClear.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbClear.Location = New System.Drawing.Point(283, 289)
        Me.cbClear.Name = "cbClear"
        Me.cbClear.Size = New System.Drawing.Size(139, 17)
        Me.cbClear.TabIndex = 12
        Me.cbClear.Text = "Clear Text After Spoken"
        Me.cbClear.UseVisualStyleBackColor = True
        '
        'frmSay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(528, 347)
        Me.Controls.Add(Me.cbClear)
        Me.Controls.Add(Me.SaveFile)
        Me.Controls.Add(Me.ReplaceFemale)
        Me.Controls.Add(Me.ReplaceMale)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbSearchFemale)
        Me.Controls.Add(Me.tbSearchMale)
        Me.Controls.Add(Me.Replace)
        Me.Controls.Add(Me.tbReplace)
        Me.Controls.Add(Me.tbSearch)
        Me.Controls.Add(Me.LoadFile)
        Me.Controls.Add(Me.tbFileName)
        Me.Controls.Add(Me.Pause)
        Me.Controls.Add(Me.SpeechBox)
        Me.Controls.Add(Me.btnEnter)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSay"
        Me.Text = "Say"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Pause As System.Windows.Forms.Button
    Friend WithEvents SpeechBox As System.Windows.Forms.TextBox
    Friend WithEvents btnEnter As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbFileName As System.Windows.Forms.TextBox
    Friend WithEvents LoadFile As System.Windows.Forms.Button
    Friend WithEvents tbSearch As System.Windows.Forms.TextBox
    Friend WithEvents tbReplace As System.Windows.Forms.TextBox
    Friend WithEvents Replace As System.Windows.Forms.Button
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tbSearchMale As System.Windows.Forms.TextBox
    Friend WithEvents tbSearchFemale As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ReplaceMale As System.Windows.Forms.Button
    Friend WithEvents ReplaceFemale As System.Windows.Forms.Button
    Friend WithEvents SaveFile As System.Windows.Forms.Button
    Friend WithEvents SaveFileD As System.Windows.Forms.SaveFileDialog
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbClear As System.Windows.Forms.CheckBox

End Class
