Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.BlueM.Win.BlueMWin
        End Sub

        'Datensatz und Optionen für den nächsten Start speichern
        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
            My.Settings.Save()
        End Sub

    End Class

End Namespace
