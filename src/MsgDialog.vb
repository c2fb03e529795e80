' A reusable window shows error and warning text on two tabs: callers set the text, then call
' showErrors or showWarnings to display it on the matching tab. A user's close only hides it, so
' the text stays until Reset clears it.
Imports System.ComponentModel

Partial Public Class MsgDialog

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Every new instance starts with empty texts and the warnings tab selected.
        Me.Reset()
    End Sub

    Public Sub Reset()
        Me.TextBox_Fehler.Clear()
        Me.TextBox_Warnung.Clear()
        Me.TabControl1.SelectTab(Me.TabPage_Warnung)
    End Sub

    Public Sub showErrors()
        Me.Show()
        Me.TabControl1.SelectTab(Me.TabPage_Fehler)
        Me.BringToFront()
    End Sub

    Public Sub showWarnings()
        Me.Show()
        Me.TabControl1.SelectTab(Me.TabPage_Warnung)
        Me.BringToFront()
    End Sub

    Public Sub setErrors(ByVal errmsg As String)
        ' Replaces any earlier error text rather than appending to it.
        Me.TextBox_Fehler.Text = errmsg
    End Sub

    Public Sub setWarnings(ByVal wrnmsg As String)
        Me.TextBox_Warnung.Text = wrnmsg
    End Sub

    ''' <summary>
    ''' A user's close only hides the form, so the instance and its messages stay reusable.
    ''' </summary>
    Private Sub MsgDialog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The icon and title follow the tab position, so index 0 is treated as errors and 1 as
        ' warnings; reordering the tab pages breaks this pairing.
        Select Case Me.TabControl1.SelectedIndex()
            Case 0
                Me.Icon = My.Resources.Resources.Icon_Error
                Me.Text = "BlueM.Sim errors"
            Case 1
                Me.Icon = My.Resources.Resources.Icon_Warning
                Me.Text = "BlueM.Sim warnings"
        End Select
    End Sub

End Class
