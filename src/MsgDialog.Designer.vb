<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MsgDialog
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MsgDialog))
        Me.TextBox_Fehler = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_Fehler = New System.Windows.Forms.TabPage()
        Me.TabPage_Warnung = New System.Windows.Forms.TabPage()
        Me.TextBox_Warnung = New System.Windows.Forms.TextBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Fehler.SuspendLayout()
        Me.TabPage_Warnung.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox_Fehler
        '
        Me.TextBox_Fehler.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Fehler.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Fehler.Location = New System.Drawing.Point(6, 6)
        Me.TextBox_Fehler.Multiline = True
        Me.TextBox_Fehler.Name = "TextBox_Fehler"
        Me.TextBox_Fehler.ReadOnly = True
        Me.TextBox_Fehler.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Fehler.Size = New System.Drawing.Size(385, 264)
        Me.TextBox_Fehler.TabIndex = 2
        Me.TextBox_Fehler.TabStop = False
        Me.TextBox_Fehler.WordWrap = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage_Fehler)
        Me.TabControl1.Controls.Add(Me.TabPage_Warnung)
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(402, 299)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage_Fehler
        '
        Me.TabPage_Fehler.Controls.Add(Me.TextBox_Fehler)
        Me.TabPage_Fehler.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Fehler.Name = "TabPage_Fehler"
        Me.TabPage_Fehler.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Fehler.Size = New System.Drawing.Size(394, 273)
        Me.TabPage_Fehler.TabIndex = 1
        Me.TabPage_Fehler.Text = "Errors"
        '
        'TabPage_Warnung
        '
        Me.TabPage_Warnung.Controls.Add(Me.TextBox_Warnung)
        Me.TabPage_Warnung.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Warnung.Name = "TabPage_Warnung"
        Me.TabPage_Warnung.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Warnung.Size = New System.Drawing.Size(394, 273)
        Me.TabPage_Warnung.TabIndex = 1
        Me.TabPage_Warnung.Text = "Warnings"
        '
        'TextBox_Warnung
        '
        Me.TextBox_Warnung.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Warnung.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Warnung.Location = New System.Drawing.Point(6, 6)
        Me.TextBox_Warnung.Multiline = True
        Me.TextBox_Warnung.Name = "TextBox_Warnung"
        Me.TextBox_Warnung.ReadOnly = True
        Me.TextBox_Warnung.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Warnung.Size = New System.Drawing.Size(382, 261)
        Me.TextBox_Warnung.TabIndex = 2
        Me.TextBox_Warnung.TabStop = False
        Me.TextBox_Warnung.WordWrap = False
        '
        'MsgDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(408, 305)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MsgDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "BlueM.Sim warnings"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_Fehler.ResumeLayout(False)
        Me.TabPage_Fehler.PerformLayout()
        Me.TabPage_Warnung.ResumeLayout(False)
        Me.TabPage_Warnung.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' TabControl making it possible to switch between errors and warnings
    ''' </summary>
    Friend WithEvents TabControl1 As TabControl

    ''' <summary>
    ''' Registerkarte für Warnungen
    ''' </summary>
    Private WithEvents TabPage_Warnung As TabPage

    ''' <summary>
    ''' Registerkarte für Fehler
    ''' </summary>
    Private WithEvents TabPage_Fehler As TabPage

    ''' <summary>
    ''' TextBox zur Ausgabe der Fehlermeldung
    ''' </summary>
    Private WithEvents TextBox_Fehler As TextBox

    ''' <summary>
    ''' TextBox zur Ausgabe der Warnung
    ''' </summary>
    Private WithEvents TextBox_Warnung As TextBox
End Class
