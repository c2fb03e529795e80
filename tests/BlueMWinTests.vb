Imports System.IO

''' <summary>
''' Drives the main window in-process through its controls' PerformClick and property setters, then
''' checks its labels, buttons, message window and the files and settings a run leaves behind.
''' </summary>
Public Class BlueMWinTests

    ''' <summary>
    ''' The same default settings instance the window saves to, so a test can read what one window
    ''' stored and a later window loads it.
    ''' </summary>
    Private Shared ReadOnly Settings As Global.BlueM.Win.My.MySettings = Global.BlueM.Win.My.MySettings.Default

    ''' <summary>
    ''' Warnings are read from the text of the first control on the message dialog's second tab.
    ''' </summary>
    Private Shared Function Warnings(ByVal messages As MsgDialog) As String
        Return messages.TabControl1.TabPages(1).Controls(0).Text
    End Function

    ''' <summary>
    ''' Errors sit on the first tab, index 0, which the error test also expects to be selected.
    ''' </summary>
    Private Shared Function Errors(ByVal messages As MsgDialog) As String
        Return messages.TabControl1.TabPages(0).Controls(0).Text
    End Function

    Private Shared Sub PauseAt(ByVal form As BlueMWin, ByVal time As String)
        ' The handler stays attached for the form's life and clicks Pause each time the status
        ' label shows exactly this simulation time, such as 01.01.2000 03:00 after three hourly
        ' steps.
        AddHandler form.Label_Status.TextChanged, Sub() If form.Label_Status.Text = time Then form.Button_Pause.PerformClick()
    End Sub

    <Fact>
    Public Sub Start_ListsTheWaterQualityModels_AndFailsWithoutTheEngine()
        Using form As BlueMWin = OpenWindow()
            Assert.Equal({"None", "SWQM4", "MBWQM"}, form.ListBoxGuetemodell.Items.Cast(Of Object)().Select(Function(item) item.ToString()))
            Assert.Equal("None", form.ListBoxGuetemodell.SelectedItem.ToString())
            Assert.False(form.CheckBox_mitGueteAbbau.Checked)
            ' With None chosen, the with-processes box starts unchecked and disabled.
            Assert.False(form.CheckBox_mitGueteAbbau.Enabled)
        End Using

        ' A Load that throws reaches the window's thread exception handler.
        Dim failure As Exception = Nothing
        ' Records the exception of the failing Load instead of letting it go unhandled.
        Dim handler As New Threading.ThreadExceptionEventHandler(Sub(sender, e) failure = e.Exception)
        Dim engine As String = Path.Combine(Application.StartupPath, "BlueM.Sim.dll")
        ' Moving the engine DLL aside makes the window's Load fail; the Finally moves it back and
        ' detaches the handler, so later tests find the DLL and their exceptions are not caught
        ' here.
        File.Move(engine, engine & ".away")
        AddHandler Application.ThreadException, handler
        Try
            OpenWindow().Dispose()
        Finally
            RemoveHandler Application.ThreadException, handler
            File.Move(engine & ".away", engine)
        End Try
        Assert.Contains("BlueM.Sim.dll' not found", failure.Message)
    End Sub

    <Fact>
    Public Sub ChoosingADataset_ShowsIt_EnablesSimulate_AndTheNextWindowLoadsIt()
        Dim dataset As String = WriteDataset()
        Using form As BlueMWin = OpenWindow(dataset)
            Assert.Equal(dataset, form.TextBox_Datensatz.Text)
            Assert.True(form.Button_Play.Enabled)
        End Using
        ' Disposing the window leaves the chosen dataset in the settings, and a window opened
        ' without a dataset then shows it and enables Simulate.
        Assert.Equal(dataset, Settings.Dataset)
        Using form As BlueMWin = OpenWindow()
            Assert.Equal(dataset, form.TextBox_Datensatz.Text)
            Assert.True(form.Button_Play.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AWaterQualityModel_EnablesWithProcesses_AndNoneUnchecksAndDisablesIt()
        Using form As BlueMWin = OpenWindow()
            ' Index 1 is SWQM4 in the list checked in the first test; index 0 is None.
            form.ListBoxGuetemodell.SelectedIndex = 1
            Assert.True(form.CheckBox_mitGueteAbbau.Enabled)
            form.CheckBox_mitGueteAbbau.Checked = True
            form.ListBoxGuetemodell.SelectedIndex = 0
            Assert.False(form.CheckBox_mitGueteAbbau.Checked)
            Assert.False(form.CheckBox_mitGueteAbbau.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Simulate_RunsTheDatasetToItsEnd()
        Using form As BlueMWin = OpenWindow(WriteDataset())
            ' The assertions right after the click rely on the run having ended by the time
            ' PerformClick returns.
            form.Button_Play.PerformClick()
            Assert.Equal("Simulation ended", form.Label_Status.Text)
            Assert.Equal("01.01.2000 00:00", form.Label_SimStart.Text)
            Assert.Equal("02.01.2000 00:00", form.Label_SimEnde.Text)
            ' A day in hourly steps gives 86400 s / 3600 s = 24.
            Assert.Equal(24, form.ProgressBar1.Maximum)
            Assert.Equal(24, form.ProgressBar1.Value)
            Assert.True(form.Button_Wave.Enabled)
            ' The default dataset raises no warnings, so the messages button stays disabled.
            Assert.False(form.Button_Wrn.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Pause_HoldsTheRun_ContinueResumesIt_AndStopEndsItEarly()
        Dim dataset As String = WriteDataset()
        Using form As BlueMWin = OpenWindow(dataset)
            ' Pauses at 03:00, then after Continue stops at 06:00, the sixth hourly step.
            PauseAt(form, "01.01.2000 03:00")
            AddHandler form.Label_Status.TextChanged, Sub() If form.Label_Status.Text = "01.01.2000 06:00" Then form.Button_Stop.PerformClick()
            form.Button_Play.PerformClick()
            ' When the click returns, the run is paused: Play reads Continue and the settings are
            ' locked.
            Assert.Equal("Continue", form.Button_Play.Text)
            Assert.False(form.GroupBox_Settings.Enabled)
            ' For 1.5 seconds the status must not leave 03:00; WaitFor returning False shows that
            ' the pause holds.
            Assert.False(WaitFor(Function() form.Label_Status.Text <> "01.01.2000 03:00", 1.5))

            form.Button_Play.PerformClick()
            Assert.True(WaitFor(Function() form.Label_Status.Text = "Simulation ended"))
            ' Stopped at 06:00 means six of 24 steps, and the result file holds its header line
            ' plus one row per step, 1 + 6 lines.
            Assert.Equal(6, form.ProgressBar1.Value)
            Assert.Equal(1 + 6, File.ReadAllLines(Path.ChangeExtension(dataset, ".WEL")).Length)
            Assert.Equal("Simulate", form.Button_Play.Text)
            Assert.True(form.GroupBox_Settings.Enabled)
            Assert.True(form.Button_Wave.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Warnings_LightTheMessagesButton_AndClosingTheirWindowOnlyHidesIt()
        ' Three hourly steps; the engine does not understand the Unknown line and turns it into a
        ' warning.
        Using form As BlueMWin = OpenWindow(WriteDataset("SimStart = 01.01.2000 00:00", "SimEnde = 01.01.2000 03:00", "dt = 3600", "Unknown = 1"))
            ' Choosing model index 1 with processes unchecked adds a second warning, model 1 (with
            ' processes: False).
            form.ListBoxGuetemodell.SelectedIndex = 1
            form.Button_Play.PerformClick()
            Assert.Equal("Simulation ended", form.Label_Status.Text)
            Assert.True(form.Button_Wrn.Enabled)

            form.Button_Wrn.PerformClick()
            Dim messages As MsgDialog = OpenForm(Of MsgDialog)()
            Assert.Contains("Unknown = 1", Warnings(messages))
            Assert.Contains("model 1 (with processes: False)", Warnings(messages))
            ' Closing the message window only hides it, so the same instance shows again on the
            ' next click.
            messages.Close()
            Assert.False(messages.Visible)
            form.Button_Wrn.PerformClick()
            Assert.True(messages.Visible)
            ' Only a user's close is turned into hiding; a shutdown goes on.
            Dim shutdown As New FormClosingEventArgs(CloseReason.WindowsShutDown, False)
            ' OnFormClosing is protected, so it is called through reflection with a shutdown
            ' reason, and Cancel must stay False.
            GetType(Form).GetMethod("OnFormClosing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(messages, {shutdown})
            Assert.False(shutdown.Cancel)
        End Using
    End Sub

    <Fact>
    Public Sub Errors_EndInError_WithTheMessageInTheErrorTab()
        ' The first dataset lacks SimStart; the second passes dt = 0, for which an error
        ' mentioning overflow is expected.
        Dim cases As New Dictionary(Of String, String) From {
            {WriteDataset("SimEnde = 02.01.2000 00:00", "dt = 3600"), "SimStart is missing"},
            {WriteDataset("SimStart = 01.01.2000 00:00", "SimEnde = 02.01.2000 00:00", "dt = 0"), "overflow"}}
        For Each dataset As String In cases.Keys
            Using form As BlueMWin = OpenWindow(dataset)
                form.Button_Play.PerformClick()
                Assert.Equal("Error!", form.Label_Status.Text)
                ' An error opens the message window without a click, with the error tab selected.
                Dim messages As MsgDialog = OpenForm(Of MsgDialog)()
                Assert.True(messages.Visible)
                Assert.Equal(0, messages.TabControl1.SelectedIndex)
                Assert.Contains(cases(dataset), Errors(messages))
                ' A failed run offers no results but can be started again.
                Assert.False(form.Button_Wave.Enabled)
                Assert.True(form.Button_Play.Enabled)
                messages.Close()
            End Using
        Next
    End Sub

    <Fact>
    Public Sub ANewRun_ClearsTheMessagesOfTheLastRun()
        Dim dataset As String = WriteDataset("SimStart = 01.01.2000 00:00", "SimEnde = 01.01.2000 03:00", "dt = 3600", "Unknown = 1")
        Using form As BlueMWin = OpenWindow(dataset)
            form.Button_Play.PerformClick()
            Assert.True(form.Button_Wrn.Enabled)
            ' Rewrites the dataset without the Unknown line between runs; a disabled button after
            ' the second run shows that the first run's warning was not kept.
            File.WriteAllLines(dataset, {"SimStart = 01.01.2000 00:00", "SimEnde = 01.01.2000 03:00", "dt = 3600"})
            form.Button_Play.PerformClick()
            Assert.False(form.Button_Wrn.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub TheResultButton_ShowsTheRowsOfTheRun_AndOfASecondLongerRun()
        Dim dataset As String = WriteDataset()
        Using form As BlueMWin = OpenWindow(dataset)
            For Each days As Integer In {1, 2}
                ' Days 1 gives SimEnde 02.01.2000 and days 2 gives 03.01.2000; the leading 0 fits
                ' single-digit days only.
                File.WriteAllLines(dataset, {"SimStart = 01.01.2000 00:00", String.Format("SimEnde = 0{0}.01.2000 00:00", 1 + days), "dt = 3600"})
                form.Button_Play.PerformClick()
                form.Button_Wave.PerformClick()
                ' The viewer opened by the button is the last Wave form open, and its first
                ' control lists the result rows without the header, so 24 * days + 1 gives 25 rows
                ' for one day and 49 for two.
                Dim rows As ListView.ListViewItemCollection = CType(OpenForm(Of BlueM.Wave.Wave)().Controls(0), ListView).Items
                ' The run goes on while the engine's time is not past SimEnde: one step more.
                Assert.Equal(24 * days + 1, rows.Count)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub PlaySounds_IsStoredInTheSettings()
        Using form As BlueMWin = OpenWindow()
            ' Each click toggles the menu item; the second click sets it back to False, so later
            ' windows start without sounds.
            form.ToolStripMenuItem_PlaySounds.PerformClick()
            Assert.True(Settings.PlaySounds)
            Using nextForm As BlueMWin = OpenWindow()
                Assert.True(nextForm.ToolStripMenuItem_PlaySounds.Checked)
            End Using
            form.ToolStripMenuItem_PlaySounds.PerformClick()
            Assert.False(Settings.PlaySounds)
        End Using
    End Sub

    <Fact>
    Public Sub TheHelpMenu_HasItsReleaseNotesBesideTheProgram_AndOpensTheAboutBox()
        ' The release notes must sit in the program's startup folder.
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "BLUEM.WIN_RELEASE-NOTES.txt")))
        Using form As BlueMWin = OpenWindow()
            Dim about As Form = Nothing
            ' Registered before the click because the About box opens modally and PerformClick
            ' returns only after it closes; the timer ticks within the modal loop, then captures
            ' and accepts the dialog.
            WhenDialogOpens(Sub(dialog)
                                about = dialog
                                dialog.AcceptButton.PerformClick()
                            End Sub)
            form.ToolStripMenuItem_About.PerformClick()
            Assert.IsType(Of AboutBox)(about)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingDuringARun_AsksFirst_AndNoKeepsTheWindowOpen()
        Using form As BlueMWin = OpenWindow(WriteDataset())
            ' Pausing at 03:00 keeps the run in progress while the window is asked to close.
            PauseAt(form, "01.01.2000 03:00")
            form.Button_Play.PerformClick()
            Dim asked As Boolean = False
            WhenDialogOpens(Sub(dialog)
                                asked = True
                                ' The & is stripped because the button text may carry a mnemonic
                                ' marker, as in &No.
                                dialog.Controls.OfType(Of Button)().First(Function(button) button.Text.Replace("&", "") = "No").PerformClick()
                            End Sub)
            form.Close()
            Assert.True(asked)
            ' Answering No keeps the window open.
            Assert.True(form.Visible)

            ' Stopping lets the run end before the window is disposed.
            form.Button_Stop.PerformClick()
            Assert.True(WaitFor(Function() form.Label_Status.Text = "Simulation ended"))
        End Using
    End Sub

End Class
