' Stand-in for the result viewer BlueM.Wave, a program of its own that is not part of this project.
' It lists a result table: a header line of column names, then one row a line, fields separated by
' semicolons.
Imports System.IO

Namespace Wave

    Public Class Wave
        Inherits Form

        Private ReadOnly table As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True}

        Public Sub New()
            Me.Controls.Add(Me.table)
        End Sub

        Public Sub Import_File(ByVal file As String)
            Dim lines() As String = System.IO.File.ReadAllLines(file)
            Me.Text = Path.GetFileName(file)
            For Each name As String In lines(0).Split(";"c)
                Me.table.Columns.Add(name, 120)
            Next
            For i As Integer = 1 To lines.Length - 1
                Me.table.Items.Add(New ListViewItem(lines(i).Split(";"c)))
            Next
        End Sub

    End Class

End Namespace
