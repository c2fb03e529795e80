' Hosts the window that runs a BlueM.Sim dataset through the simulation DLL adapter and shows its
' progress, warnings and results. Load creates the adapter and message window, fills the
' Guetemodell choices and reopens the last dataset from the settings. setDatensatz records the
' chosen .ALL file as a directory and a base name. Play awaits BlueM_Simulate, which reads the
' form settings, initializes the adapter and steps it on the UI thread. Stop, Pause and form
' closing talk to that loop only through the simulationRunning and simulationPaused flags, which
' it checks between time steps.
Option Explicit On

Imports BlueM.DllAdapter.BlueM_EngineDotNetAccess

Public Class BlueMWin

#Region "Variablen und Konstanten"

    'Die Simulations-DLL von BlueM.Sim
    Private bluem_dll As BlueM.DllAdapter.BlueM_EngineDotNetAccess

    ''' <summary>
    ''' Always ends with a backslash (set in setDatensatz), so file paths are built by plain
    ''' concatenation, e.g. "C:\runs\" &amp; "Test" &amp; ".ALL".
    ''' </summary>
    Private WorkDir As String
    ''' <summary>
    ''' Dataset base name without directory or extension; together with WorkDir it yields the .ALL
    ''' input and .WEL result paths.
    ''' </summary>
    Private Datensatz As String

    ''' <summary>
    ''' Copied from the list box at the start of each run, not on every selection, because
    ''' BlueM_Initialize reads the field rather than the control.
    ''' </summary>
    Private GuetemodellSelected As Guetemodell
    Private GueteModellAbbau As Boolean              'Gütemodell mit Abbauprozessen? (nur wenn Gütemodell gewählt)

    ''' <summary>
    ''' Updated after every time step from the DLL's clock; the step loop ends once it passes
    ''' SimEnde.
    ''' </summary>
    Private SimCurrent As Date
    Private SimStart As Date
    Private SimEnde As Date

    ''' <summary>
    ''' Step length in seconds as reported by the DLL, since it becomes the seconds argument of
    ''' Timestep.
    ''' </summary>
    Private dt As Integer                                      'Länge eines Zeitschritts
    Private nSteps As Integer                           'Gesamtzahl der zu rechnenden Zeitschritte
    Private Timestep As TimeSpan                             'Zeitschritt
    Private SimLength As TimeSpan                     'Dauer der Gesamtsimulation

    ''' <summary>
    ''' Created once in Load and reused for every run; Reset and setDatensatz clear it instead of
    ''' replacing it.
    ''' </summary>
    Private MessageWindow As MsgDialog                 'Ein Meldungsfenster

    ''' <summary>
    ''' Read by the step loop between time steps; clearing it from Stop or FormClosing ends the run
    ''' at the next check.
    ''' </summary>
    Private simulationRunning As Boolean             'Flag: Simulation läuft
    Private simulationPaused As Boolean              'Flag: Simulation pausiert

    Friend Const eol As String = ControlChars.CrLf

    ''' <summary>
    ''' Day.month.year with a 24-hour clock, used for the start, end and current-time labels.
    ''' </summary>
    Private Const DateFormatString As String = "dd.MM.yyyy HH:mm"
    Private Const HelpURL As String = "http://wiki.example/index.php/BlueM.Sim"
    Private Const ReleaseNotesFileName As String = "BLUEM.WIN_RELEASE-NOTES.txt"

    ''' <summary>
    ''' The numeric values are passed unchanged to the DLL through CInt in BlueM_Initialize, so they
    ''' must keep matching what the DLL expects.
    ''' </summary>
    Private Enum Guetemodell As Integer
        None = 0
        SWQM4 = 1
        MBWQM = 2
    End Enum

#End Region

#Region "Methoden"

#Region "Init"

    '-------------------------------------------------------------------------
    ' Handler Form laden
    '-------------------------------------------------------------------------
    Private Sub BlueMWin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Flags
        Me.simulationRunning = False

        'Messagewindow erzeugen
        Me.MessageWindow = New MsgDialog

        'Simulationsdll instanziieren
        Dim dll_path As String = Application.StartupPath & "\" & "BlueM.Sim.dll"
        ' A missing DLL aborts form loading with an exception instead of leaving the window
        ' without an engine.
        If System.IO.File.Exists(dll_path) Then
            Me.bluem_dll = New BlueM.DllAdapter.BlueM_EngineDotNetAccess(dll_path)
        Else
            Throw New Exception(String.Format("File '{0}' not found!", dll_path))
        End If

        'Gütemodellauswahl initialisieren
        Me.GuetemodellSelected = Guetemodell.None
        ' Setting SelectedItem below raises SelectedIndexChanged, which disables the Abbau
        ' checkbox for None before the form is shown.
        Me.GueteModellAbbau = False
        Me.ListBoxGuetemodell.Items.Clear()
        Me.ListBoxGuetemodell.Items.Add(Guetemodell.None)
        Me.ListBoxGuetemodell.Items.Add(Guetemodell.SWQM4)
        Me.ListBoxGuetemodell.Items.Add(Guetemodell.MBWQM)
        Me.ListBoxGuetemodell.SelectedItem = Me.GuetemodellSelected
        Me.CheckBox_mitGueteAbbau.Checked = Me.GueteModellAbbau


        'GUI initialisieren
        Me.Reset()

        'Datensatz laden
        If Not (My.Settings.Dataset = "") Then
            ' An empty stored path means no dataset has been chosen yet, so the Play button stays
            ' as Reset left it.
            Call setDatensatz(My.Settings.Dataset)
        End If

        'Optionen laden
        If My.Settings.PlaySounds Then
            Me.ToolStripMenuItem_PlaySounds.Checked = True
        End If

    End Sub

#End Region

#Region "Handler Buttons"

    '-------------------------------------------------------------------------
    ' Toggle-Button zum An- und Abschalten der Sound-Ausgabe
    '-------------------------------------------------------------------------
    Private Sub ToolStripMenuItem_PlaySounds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_PlaySounds.Click
        ' Persists the item's Checked state as it stands when this handler runs; BlueM_Simulate
        ' reads the menu item itself when deciding whether to play the sound.
        My.Settings.PlaySounds = Me.ToolStripMenuItem_PlaySounds.Checked
    End Sub

    '-------------------------------------------------------------------------
    ' Hilfe anzeigen
    '-------------------------------------------------------------------------
    Private Sub ToolStripMenuItem_Hilfe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Hilfe.Click
        System.Diagnostics.Process.Start(HelpURL)
    End Sub

    '-------------------------------------------------------------------------
    ' Release Notes anzeigen
    '-------------------------------------------------------------------------
    Private Sub ReleaseNotesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReleaseNotesToolStripMenuItem.Click
        Dim file As String = System.IO.Path.Combine(Application.StartupPath, ReleaseNotesFileName)
        Try
            ' Opens the notes with the program associated with the file; a missing file or missing
            ' association ends up in the message box below.
            System.Diagnostics.Process.Start(file)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    '-------------------------------------------------------------------------
    ' About-Box
    '-------------------------------------------------------------------------
    Private Sub ToolStripMenuItem_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_About.Click
        Dim MyAboutBox As New AboutBox
        MyAboutBox.ShowDialog(Me)
    End Sub

    '-------------------------------------------------------------------------
    ' Open-Datensatz-Dialog-Button
    '-------------------------------------------------------------------------
    Private Sub Button_OpenFileDialog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_OpenFileDialog.Click
        Me.OpenFileDialog1.DefaultExt = "ALL"
        Me.OpenFileDialog1.Filter = "ALL files (*.ALL)|*.ALL"
        Me.OpenFileDialog1.Title = "Select BlueM.Sim dataset"
        ' WorkDir carries a trailing backslash, so GetDirectoryName returns that directory itself,
        ' e.g. "C:\runs\" gives "C:\runs".
        Me.OpenFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(Me.WorkDir)
        If (Me.OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            'Datensatz übernehmen
            Call setDatensatz(Me.OpenFileDialog1.FileName)
        End If
    End Sub

    '-------------------------------------------------------------------------
    ' Display-Warnings-Button
    '-------------------------------------------------------------------------
    Private Sub Button_Wrn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Wrn.Click
        Me.MessageWindow.Show()
    End Sub


    '-------------------------------------------------------------------------
    ' E-Wave-Viewer
    '-------------------------------------------------------------------------
    Private Sub Wave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Wave.Click
        Dim wave As New BlueM.Wave.Wave()
        ' Opens the result file written next to the dataset, e.g. "C:\runs\" + "Test" + ".WEL";
        ' the button is only enabled once a run has got past initialization.
        wave.Import_File(Me.WorkDir + Me.Datensatz + ".WEL")
        wave.Show()
    End Sub

#End Region

#Region "Handler Listenauswahl Gütemodell"
    '-------------------------------------------------------------------------------------------------------------
    ' Checkbox "Gütemodell mit Abbauprozessen" ausblenden, wenn kein Gütemodell ausgewählt ist
    '-------------------------------------------------------------------------------------------------------------
    Private Sub ListBoxGuetemodell_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxGuetemodell.SelectedIndexChanged
        'Gütemodell auswählen
        If (Me.ListBoxGuetemodell.SelectedItem = Guetemodell.None) Then
            'Gütemodell mit Abbau wird ausgeblendet, wenn kein Gütemodell ausgewählt
            Me.CheckBox_mitGueteAbbau.Checked = False
            ' Unchecking before disabling makes sure BlueM_Simulate reads False for the Abbau
            ' option whenever no model is selected.
            Me.CheckBox_mitGueteAbbau.Enabled = False
        Else
            Me.CheckBox_mitGueteAbbau.Enabled = True
        End If
    End Sub
#End Region

#Region "Handler Simulationssteuerbuttons"

    Private Sub Button_Stop_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Stop.Click
        ' If the run is paused, clearing simulationPaused below releases the wait loop, so the DLL
        ' computes one more time step before the outer loop sees this flag and exits.
        Me.simulationRunning = False        'wird vom läufenden While-Loop wahrgenommen
        Me.simulationPaused = False

        Me.Button_Stop.Enabled = False
        ' Restores the label that Pause changed to "Continue", so the next Play click starts a
        ' fresh run.
        Me.Button_Play.Text = "Simulate"
        Me.Button_Play.Enabled = True
        Me.Button_Pause.Enabled = False
        Me.Button_Play.Focus()

        'Einstellungen freischalten
        Me.GroupBox_Settings.Enabled = True
    End Sub

    Private Sub Button_Pause_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Pause.Click
        ' The step loop spins on this flag with one-second delays, so the run stops after the
        ' current step and resumes at most about a second after Continue.
        Me.simulationPaused = True      'wird vom läufenden While-Loop wahrgenommen

        Me.Button_Play.Text = "Continue"
        Me.Button_Play.Enabled = True
        Me.Button_Pause.Enabled = False
        Me.Button_Play.Focus()
    End Sub

#End Region

#End Region

#Region "Methoden"

    ''' <summary>
    ''' Saves the path in the settings so the next Load reopens it, splits it into WorkDir and
    ''' Datensatz, e.g. "C:\runs\Test.ALL" gives "C:\runs\" and "Test", and clears the display of
    ''' any earlier run.
    ''' </summary>
    Private Sub setDatensatz(ByVal [file] As String)

        'Startparameter einlesen
        My.Settings.Dataset = [file]
        Me.WorkDir = System.IO.Path.GetDirectoryName([file]) & "\"
        Me.Datensatz = System.IO.Path.GetFileNameWithoutExtension([file])

        'Anzeigen
        Me.TextBox_Datensatz.Text = [file]

        'Start-Button freigeben
        Me.Button_Play.Enabled = True

        ' Results from a previous dataset must not be opened as if they belonged to the new one.
        Me.Button_Wave.Enabled = False             'bis Simu durchgelaufen

        'Buttons etc. initialisieren
        Me.ProgressBar1.Value = 0
        Me.Label_SimStart.Text = ""
        Me.Label_SimEnde.Text = ""
        Me.Label_Status.Text = ""

        'Messages-Queue und -Fenster zurücksetzen
        Me.MessageWindow.Reset()

    End Sub

    '-------------------------------------------------------------------------------------------------------
    ' Init: BlueM-DLL initialisieren
    '-------------------------------------------------------------------------------------------------------
    Private Sub BlueM_Initialize()

        'Visualisierung anwerfen
        Me.Label_Status.Text = "Initializing..."
        ' Lets the status text paint before the potentially long Initialize call blocks the UI
        ' thread.
        System.Windows.Forms.Application.DoEvents()

        'BlueM initialisieren
        '--------------------
        Me.bluem_dll.Finish()
        ' Finish and Dispose tear down whatever the adapter still holds from a previous run,
        ' because the same adapter instance is initialized again for every run.
        Me.bluem_dll.Dispose()
        ' The Guetemodell value goes in as its enum number (0, 1 or 2), and the Abbau flag as read
        ' from the checkbox at the start of the run.
        Me.bluem_dll.Initialize(Me.WorkDir + Me.Datensatz + ".ALL", False, CInt(Me.GuetemodellSelected), Me.GueteModellAbbau, False, False)

        'Fehlermeldungen prüfen
        Call checkForWarnings()

#Region "Datumswerkzeuge nutzen"

        'Länge der Simu ermitteln
        '------------------------
        Me.SimStart = BlueMDate2DateTime(Me.bluem_dll.GetSimulationStartDate())
        Me.SimEnde = BlueMDate2DateTime(Me.bluem_dll.GetSimulationEndDate())
        ' The span between the DLL's start and end dates becomes the basis for the step count
        ' below.
        Me.SimLength = Me.SimEnde - Me.SimStart

        'Timeschritt setzen
        '-----------------
        Me.dt = Me.bluem_dll.GetTimeStepLength
        Me.Timestep = New System.TimeSpan(0, 0, Me.dt)         '                -> TimeSpan
        ' Rounds the run length to whole steps, e.g. one day with dt 3600 gives 86400 / 3600 = 24;
        ' a dt of zero makes CInt overflow, which BlueM_Simulate's Catch reports as an error.
        Me.nSteps = CInt(Me.SimLength.TotalSeconds / Me.dt)   '                -> Timestep-Anzahl

#End Region

#Region "Visualisierung"

        'Progress-Bar initialisieren
        '---------------------------
        Me.ProgressBar1.Minimum = 0
        ' Each time step calls PerformStep once, so the bar fills as nSteps steps complete.
        Me.ProgressBar1.Maximum = Me.nSteps
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.Value = 0

        'Infos initialisieren
        '--------------------
        Me.Label_SimStart.Text = Me.SimStart.ToString(DateFormatString)
        Me.Label_SimEnde.Text = Me.SimEnde.ToString(DateFormatString)

        Application.DoEvents()

#End Region


    End Sub

    '-------------------------------------------------------------------------------------------------------
    ' Init: Warnungen; Buttons etc. zurücksetzen
    '-------------------------------------------------------------------------------------------------------
    Private Sub Reset()
        'Messages-Queue und -Fenster zurücksetzen
        Me.MessageWindow.Reset()
        ' Stays disabled until checkForWarnings receives warnings from the DLL during the next
        ' run.
        Me.Button_Wrn.Enabled = False

        'Buttons etc. initialisieren
        Me.Label_SimStart.Text = ""
        Me.Label_SimEnde.Text = ""
        Me.ProgressBar1.Value = 0
        Me.Label_Status.Text = ""

        Me.Button_Wave.Enabled = False          'bis Simu durchgelaufen

        ' Forces the cleared labels and bar to repaint before initialization blocks the UI thread.
        Application.DoEvents()

    End Sub

    '-------------------------------------------------------------------------
    ' Handler Formular Schließen
    '-------------------------------------------------------------------------
    Private Sub BlueMWin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a running simulation needs confirmation; otherwise the form closes without asking.
        If Me.simulationRunning Then
            Dim answer As MsgBoxResult = MsgBox("Simulation is in progress. Are you sure you want to quit?", MsgBoxStyle.YesNo)
            If (answer = MsgBoxResult.No) Then
                'Closing abbrechen
                e.Cancel = True
            Else
                'BlueM-DLL freigeben und Threads beenden !!!
                Me.simulationRunning = False
            End If
        End If
    End Sub

    '-------------------------------------------------------------------------
    ' Simulation abarbeiten
    '-------------------------------------------------------------------------
    Private Async Sub Button_Play_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Play.Click

        ' Pause changes this button to "Continue", so a click while paused only releases the
        ' waiting step loop instead of starting a second run.
        If Me.simulationPaused Then
            'Simulation fortsetzen
            Me.simulationPaused = False

            Me.Button_Play.Enabled = False
            Me.Button_Pause.Enabled = True
            Me.Button_Pause.Focus()

        Else
            'Simulation starten

            'Einstellungen sperren
            Me.GroupBox_Settings.Enabled = False

            Me.Button_Stop.Enabled = True
            Me.Button_Play.Enabled = False
            Me.Button_Pause.Enabled = True
            Me.Button_Pause.Focus()

            ' Awaiting keeps this handler suspended while the step loop runs, and the button
            ' states below are restored however the run ends, whether by completion, Stop or an
            ' error.
            Await Me.BlueM_Simulate()

            Me.Button_Stop.Enabled = False
            Me.Button_Play.Enabled = True
            Me.Button_Pause.Enabled = False
            Me.Button_Wave.Focus()

            'Einstellungen freischalten
            Me.GroupBox_Settings.Enabled = True

        End If

    End Sub

    '-------------------------------------------------------------------------------------------------------
    ' Perform: eigentliche Simulationsausführung mit Visualisierung
    '-------------------------------------------------------------------------------------------------------
    Private Async Function BlueM_Simulate() As Threading.Tasks.Task

        ' Set only after BlueM_Initialize returns normally, so the Wave button is enabled even for
        ' runs stopped or failed later, but never when initialization itself failed.
        Dim done As Boolean = False

        'Einstellungen aus Form übernehmen
        '---------------------------------
        Me.GuetemodellSelected = CType(Me.ListBoxGuetemodell.SelectedItem, Guetemodell)
        Me.GueteModellAbbau = Me.CheckBox_mitGueteAbbau.Checked

        Me.Cursor = Cursors.WaitCursor
        ' Clears old warnings before initialization, so every warning shown belongs to this run.
        Me.Reset()      'Meldungsliste und Warnungen zurücksetzen

        '===============================================================================================
        Try

            'Sim initialisieren     'hier Generierung der Simu-Objecte und Anmelden der Variablen im XY-Koordinatensystem oder WEL oder BIN
            '-------------------
            Me.simulationRunning = True
            Call Me.BlueM_Initialize()
            done = True

            'Durchrechnung
            '-------------
            Me.SimCurrent = Me.SimStart
            ' Comparing with <= lets the step that reaches the end date still run; the next
            ' current time lies past SimEnde and ends the loop.
            While (Me.SimCurrent <= Me.SimEnde)

                'wenn Simu abgebrochen wurde
                If (Not Me.simulationRunning) Then
                    Exit While
                End If

                'Auf Benutzer warten
                '-------------------
                While (Me.simulationPaused)
                    'jeweils kleine Pause einschieben, um CPU-Last zu vermeiden
                    Await Threading.Tasks.Task.Delay(1000)
                End While

                ' The whole loop runs on the UI thread; only the pause wait awaits, so user clicks
                ' reach the handlers through DoEvents below.
                Me.bluem_dll.PerformTimeStep()     'es wird ein Zeitschritt vorangerechnet

                ' The loop condition follows the DLL's own clock rather than counting nSteps, so
                ' the progress bar and the loop can disagree if the two differ.
                Me.SimCurrent = BlueMDate2DateTime(Me.bluem_dll.GetCurrentTime())       'es wird dotnettime erstellt

                'Warnungen zwischenausgeben
                '--------------------------
                Call checkForWarnings()

                'Visualisierung aktualisieren
                Me.ProgressBar1.PerformStep()     'progressbar wird in sich selbst verschoben
                Me.Label_Status.Text = Me.SimCurrent.ToString(DateFormatString)
                ' Processes pending Stop, Pause and close clicks so their flags are seen at the
                ' next loop check.
                Application.DoEvents()


            End While

            'geregelte Beendigung der Simulation ohne Fehler
            '-----------------------------------------------
            Me.bluem_dll.Finish()


            ' Reads the menu item's current check state, so toggling it during a run affects the
            ' sound for that run.
            If Me.ToolStripMenuItem_PlaySounds.Checked Then System.Media.SystemSounds.Asterisk.Play()
            Me.Label_Status.Text = "Simulation ended"


            '===============================================================================================
        Catch ex As Exception

            'geregelter Abbruch der Simu bei unvorhergesehenen Problemen
            '-----------------------------------------------------------
            Call checkForWarnings()
            ' checkForWarnings runs first so warnings raised before the failure are queued
            ' alongside the error text.
            Me.MessageWindow.setErrors(ex.Message)
            Me.MessageWindow.showErrors()
            ' On error Finish is called here instead of after the loop, so it runs once on either
            ' path before Dispose.
            Me.bluem_dll.Finish()
            Me.Label_Status.Text = "Error!"

        Finally

            'erzwungenermaßen Freigabe des Speichers bei unvorhergesehenen Simulationabbruch
            '--------------------------------------------------------------------------------
            Me.bluem_dll.Dispose()
            ' Runs after both normal end and error, so FormClosing no longer asks for confirmation
            ' once the loop has left.
            Me.simulationRunning = False

        End Try
        '===============================================================================================

        '----------------
        '*** Ende ***
        '----------------

        If (done) Then Me.Button_Wave.Enabled = True            'Ausgabefile e-wave; nur wenn Simu durchgelaufen

        ' The wait cursor set at the start is restored on every path, because this point is
        ' reached after the Try block in all cases.
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Function

    '-------------------------------------------------------------------------------------------------------
    ' Abfragen ob DLL neue Warnungen ausgegeben hat
    '-------------------------------------------------------------------------------------------------------
    Private Sub checkForWarnings()

        Dim warnings As String = ""
        ' When the adapter reports new warnings it returns their text through warnings; they are
        ' then queued and the warnings button is enabled, and only Reset disables it again.
        If (Me.bluem_dll.GetWarnings(warnings)) Then
            Me.Button_Wrn.Enabled = True                        'Ausgabefenster aktivieren
            Me.MessageWindow.setWarnings(warnings)    'Warnungen in Queue anmelden
        End If

    End Sub

#End Region

End Class
