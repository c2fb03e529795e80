<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BlueMWin
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BlueMWin))
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.TextBox_Datensatz = New System.Windows.Forms.TextBox()
        Me.Label_Datensatz = New System.Windows.Forms.Label()
        Me.Label_Status = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Button_OpenFileDialog = New System.Windows.Forms.Button()
        Me.Label_SimStart = New System.Windows.Forms.Label()
        Me.Label_SimEnde = New System.Windows.Forms.Label()
        Me.Button_Wave = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button_Wrn = New System.Windows.Forms.Button()
        Me.GroupBox_SimProgress = New System.Windows.Forms.GroupBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Hilfe = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReleaseNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_PlaySounds = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckBox_mitGueteAbbau = New System.Windows.Forms.CheckBox()
        Me.ListBoxGuetemodell = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_Stop = New System.Windows.Forms.Button()
        Me.Button_Play = New System.Windows.Forms.Button()
        Me.Button_Pause = New System.Windows.Forms.Button()
        Me.GroupBox_Simulation = New System.Windows.Forms.GroupBox()
        Me.GroupBox_Settings = New System.Windows.Forms.GroupBox()
        Me.GroupBox_SimProgress.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox_Simulation.SuspendLayout()
        Me.GroupBox_Settings.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(6, 35)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(308, 23)
        Me.ProgressBar1.TabIndex = 1
        '
        'TextBox_Datensatz
        '
        Me.TextBox_Datensatz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Datensatz.Location = New System.Drawing.Point(84, 13)
        Me.TextBox_Datensatz.Name = "TextBox_Datensatz"
        Me.TextBox_Datensatz.ReadOnly = True
        Me.TextBox_Datensatz.Size = New System.Drawing.Size(189, 20)
        Me.TextBox_Datensatz.TabIndex = 2
        '
        'Label_Datensatz
        '
        Me.Label_Datensatz.AutoSize = True
        Me.Label_Datensatz.Location = New System.Drawing.Point(6, 16)
        Me.Label_Datensatz.Name = "Label_Datensatz"
        Me.Label_Datensatz.Size = New System.Drawing.Size(47, 13)
        Me.Label_Datensatz.TabIndex = 3
        Me.Label_Datensatz.Text = "Dataset:"
        '
        'Label_Status
        '
        Me.Label_Status.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Status.Location = New System.Drawing.Point(63, 66)
        Me.Label_Status.Name = "Label_Status"
        Me.Label_Status.Size = New System.Drawing.Size(200, 13)
        Me.Label_Status.TabIndex = 4
        Me.Label_Status.Text = "dd.MM.yyyy HH:mm"
        Me.Label_Status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "ALL"
        Me.OpenFileDialog1.Filter = "ALL-Dateien (*.ALL)|*.ALL"
        Me.OpenFileDialog1.Title = "Datensatz auswählen"
        '
        'Button_OpenFileDialog
        '
        Me.Button_OpenFileDialog.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_OpenFileDialog.Location = New System.Drawing.Point(279, 11)
        Me.Button_OpenFileDialog.Name = "Button_OpenFileDialog"
        Me.Button_OpenFileDialog.Size = New System.Drawing.Size(35, 23)
        Me.Button_OpenFileDialog.TabIndex = 5
        Me.Button_OpenFileDialog.Text = "..."
        Me.Button_OpenFileDialog.UseVisualStyleBackColor = True
        '
        'Label_SimStart
        '
        Me.Label_SimStart.Location = New System.Drawing.Point(6, 16)
        Me.Label_SimStart.Name = "Label_SimStart"
        Me.Label_SimStart.Size = New System.Drawing.Size(101, 13)
        Me.Label_SimStart.TabIndex = 6
        Me.Label_SimStart.Text = "dd.MM.yyyy HH:mm"
        Me.Label_SimStart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_SimEnde
        '
        Me.Label_SimEnde.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_SimEnde.Location = New System.Drawing.Point(219, 15)
        Me.Label_SimEnde.Name = "Label_SimEnde"
        Me.Label_SimEnde.Size = New System.Drawing.Size(101, 13)
        Me.Label_SimEnde.TabIndex = 7
        Me.Label_SimEnde.Text = "dd.MM.yyyy HH:mm"
        Me.Label_SimEnde.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_Wave
        '
        Me.Button_Wave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Wave.Enabled = False
        Me.Button_Wave.Image = Global.BlueM.Win.My.Resources.Resources.wave
        Me.Button_Wave.Location = New System.Drawing.Point(12, 287)
        Me.Button_Wave.Name = "Button_Wave"
        Me.Button_Wave.Size = New System.Drawing.Size(26, 23)
        Me.Button_Wave.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.Button_Wave, "Simulation result")
        Me.Button_Wave.UseVisualStyleBackColor = True
        '
        'Button_Wrn
        '
        Me.Button_Wrn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Wrn.Enabled = False
        Me.Button_Wrn.Image = Global.BlueM.Win.My.Resources.Resources.Warning
        Me.Button_Wrn.Location = New System.Drawing.Point(315, 286)
        Me.Button_Wrn.Name = "Button_Wrn"
        Me.Button_Wrn.Size = New System.Drawing.Size(24, 24)
        Me.Button_Wrn.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.Button_Wrn, "Show messages")
        Me.Button_Wrn.UseVisualStyleBackColor = True
        '
        'GroupBox_SimProgress
        '
        Me.GroupBox_SimProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_SimProgress.Controls.Add(Me.Label_SimStart)
        Me.GroupBox_SimProgress.Controls.Add(Me.Label_SimEnde)
        Me.GroupBox_SimProgress.Controls.Add(Me.ProgressBar1)
        Me.GroupBox_SimProgress.Controls.Add(Me.Label_Status)
        Me.GroupBox_SimProgress.Location = New System.Drawing.Point(12, 179)
        Me.GroupBox_SimProgress.Name = "GroupBox_SimProgress"
        Me.GroupBox_SimProgress.Size = New System.Drawing.Size(327, 93)
        Me.GroupBox_SimProgress.TabIndex = 9
        Me.GroupBox_SimProgress.TabStop = False
        Me.GroupBox_SimProgress.Text = "Progress"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Help, Me.OptionsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MenuStrip1.Size = New System.Drawing.Size(346, 24)
        Me.MenuStrip1.TabIndex = 11
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem_Help
        '
        Me.ToolStripMenuItem_Help.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripMenuItem_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Hilfe, Me.ReleaseNotesToolStripMenuItem, Me.ToolStripMenuItem_About})
        Me.ToolStripMenuItem_Help.Name = "ToolStripMenuItem_Help"
        Me.ToolStripMenuItem_Help.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem_Help.Text = "?"
        '
        'ToolStripMenuItem_Hilfe
        '
        Me.ToolStripMenuItem_Hilfe.Name = "ToolStripMenuItem_Hilfe"
        Me.ToolStripMenuItem_Hilfe.Size = New System.Drawing.Size(168, 22)
        Me.ToolStripMenuItem_Hilfe.Text = "Help"
        '
        'ReleaseNotesToolStripMenuItem
        '
        Me.ReleaseNotesToolStripMenuItem.Name = "ReleaseNotesToolStripMenuItem"
        Me.ReleaseNotesToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ReleaseNotesToolStripMenuItem.Text = "Release notes"
        '
        'ToolStripMenuItem_About
        '
        Me.ToolStripMenuItem_About.Name = "ToolStripMenuItem_About"
        Me.ToolStripMenuItem_About.Size = New System.Drawing.Size(168, 22)
        Me.ToolStripMenuItem_About.Text = "About BlueM.Win"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_PlaySounds})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'ToolStripMenuItem_PlaySounds
        '
        Me.ToolStripMenuItem_PlaySounds.CheckOnClick = True
        Me.ToolStripMenuItem_PlaySounds.Image = Global.BlueM.Win.My.Resources.Resources.sound
        Me.ToolStripMenuItem_PlaySounds.Name = "ToolStripMenuItem_PlaySounds"
        Me.ToolStripMenuItem_PlaySounds.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem_PlaySounds.Text = "Play sounds"
        '
        'CheckBox_mitGueteAbbau
        '
        Me.CheckBox_mitGueteAbbau.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_mitGueteAbbau.AutoSize = True
        Me.CheckBox_mitGueteAbbau.Location = New System.Drawing.Point(210, 40)
        Me.CheckBox_mitGueteAbbau.Name = "CheckBox_mitGueteAbbau"
        Me.CheckBox_mitGueteAbbau.Size = New System.Drawing.Size(96, 17)
        Me.CheckBox_mitGueteAbbau.TabIndex = 13
        Me.CheckBox_mitGueteAbbau.Text = "with processes"
        Me.CheckBox_mitGueteAbbau.UseVisualStyleBackColor = True
        '
        'ListBoxGuetemodell
        '
        Me.ListBoxGuetemodell.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBoxGuetemodell.FormattingEnabled = True
        Me.ListBoxGuetemodell.Location = New System.Drawing.Point(84, 39)
        Me.ListBoxGuetemodell.Name = "ListBoxGuetemodell"
        Me.ListBoxGuetemodell.Size = New System.Drawing.Size(120, 43)
        Me.ListBoxGuetemodell.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Water quality:"
        '
        'Button_Stop
        '
        Me.Button_Stop.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Button_Stop.Enabled = False
        Me.Button_Stop.Image = Global.BlueM.Win.My.Resources.Resources.control_stop_blue
        Me.Button_Stop.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Stop.Location = New System.Drawing.Point(6, 19)
        Me.Button_Stop.Name = "Button_Stop"
        Me.Button_Stop.Size = New System.Drawing.Size(69, 23)
        Me.Button_Stop.TabIndex = 16
        Me.Button_Stop.Text = "Stop"
        Me.Button_Stop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Stop.UseVisualStyleBackColor = True
        '
        'Button_Play
        '
        Me.Button_Play.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Play.Enabled = False
        Me.Button_Play.Image = Global.BlueM.Win.My.Resources.Resources.control_play_blue
        Me.Button_Play.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Play.Location = New System.Drawing.Point(81, 19)
        Me.Button_Play.Name = "Button_Play"
        Me.Button_Play.Size = New System.Drawing.Size(166, 23)
        Me.Button_Play.TabIndex = 17
        Me.Button_Play.Text = "Simulate"
        Me.Button_Play.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Play.UseVisualStyleBackColor = True
        '
        'Button_Pause
        '
        Me.Button_Pause.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Button_Pause.Enabled = False
        Me.Button_Pause.Image = Global.BlueM.Win.My.Resources.Resources.control_pause_blue
        Me.Button_Pause.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Pause.Location = New System.Drawing.Point(253, 19)
        Me.Button_Pause.Name = "Button_Pause"
        Me.Button_Pause.Size = New System.Drawing.Size(69, 23)
        Me.Button_Pause.TabIndex = 18
        Me.Button_Pause.Text = "Pause"
        Me.Button_Pause.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Pause.UseVisualStyleBackColor = True
        '
        'GroupBox_Simulation
        '
        Me.GroupBox_Simulation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Simulation.Controls.Add(Me.Button_Pause)
        Me.GroupBox_Simulation.Controls.Add(Me.Button_Stop)
        Me.GroupBox_Simulation.Controls.Add(Me.Button_Play)
        Me.GroupBox_Simulation.Location = New System.Drawing.Point(12, 118)
        Me.GroupBox_Simulation.Name = "GroupBox_Simulation"
        Me.GroupBox_Simulation.Size = New System.Drawing.Size(327, 55)
        Me.GroupBox_Simulation.TabIndex = 19
        Me.GroupBox_Simulation.TabStop = False
        Me.GroupBox_Simulation.Text = "Simulation"
        '
        'GroupBox_Settings
        '
        Me.GroupBox_Settings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Settings.Controls.Add(Me.Label_Datensatz)
        Me.GroupBox_Settings.Controls.Add(Me.Label1)
        Me.GroupBox_Settings.Controls.Add(Me.Button_OpenFileDialog)
        Me.GroupBox_Settings.Controls.Add(Me.ListBoxGuetemodell)
        Me.GroupBox_Settings.Controls.Add(Me.TextBox_Datensatz)
        Me.GroupBox_Settings.Controls.Add(Me.CheckBox_mitGueteAbbau)
        Me.GroupBox_Settings.Location = New System.Drawing.Point(12, 27)
        Me.GroupBox_Settings.Name = "GroupBox_Settings"
        Me.GroupBox_Settings.Size = New System.Drawing.Size(320, 91)
        Me.GroupBox_Settings.TabIndex = 20
        Me.GroupBox_Settings.TabStop = False
        Me.GroupBox_Settings.Text = "Settings"
        '
        'BlueMWin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(346, 323)
        Me.Controls.Add(Me.GroupBox_Settings)
        Me.Controls.Add(Me.Button_Wrn)
        Me.Controls.Add(Me.GroupBox_SimProgress)
        Me.Controls.Add(Me.Button_Wave)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox_Simulation)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(362, 362)
        Me.Name = "BlueMWin"
        Me.Text = "BlueM.Win"
        Me.GroupBox_SimProgress.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox_Simulation.ResumeLayout(False)
        Me.GroupBox_Settings.ResumeLayout(False)
        Me.GroupBox_Settings.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TextBox_Datensatz As System.Windows.Forms.TextBox
    Friend WithEvents Label_Datensatz As System.Windows.Forms.Label
    Friend WithEvents Label_Status As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button_OpenFileDialog As System.Windows.Forms.Button
    Friend WithEvents Label_SimStart As System.Windows.Forms.Label
    Friend WithEvents Label_SimEnde As System.Windows.Forms.Label
    Friend WithEvents Button_Wave As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox_SimProgress As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Wrn As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Hilfe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox_mitGueteAbbau As System.Windows.Forms.CheckBox
    Friend WithEvents ListBoxGuetemodell As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_Stop As System.Windows.Forms.Button
    Friend WithEvents Button_Play As System.Windows.Forms.Button
    Friend WithEvents Button_Pause As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Simulation As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_Settings As System.Windows.Forms.GroupBox
    Friend WithEvents ReleaseNotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_PlaySounds As System.Windows.Forms.ToolStripMenuItem

End Class
