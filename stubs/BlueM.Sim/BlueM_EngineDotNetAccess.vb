' Stand-in for the simulation engine BlueM.Sim and its .NET adapter, which are not part of this
' project. It computes no hydrology: it reads a plain dataset (SimStart, SimEnde, dt; see README),
' steps its clock from SimStart by dt and writes one result row for each step computed.
Imports System.Globalization
Imports System.IO

Namespace DllAdapter

    Public Class BlueM_EngineDotNetAccess

        Private Const DateFormat As String = "dd.MM.yyyy HH:mm"

        Private datasetFile As String                   'Nothing while no run is initialized
        Private simStart As DateTime
        Private simEnde As DateTime
        Private currentTime As DateTime
        Private dt As Integer
        Private ReadOnly warnings As New List(Of String)
        Private warningsRead As Integer
        Private ReadOnly rows As New List(Of String)

        Public Sub New(ByVal dllPath As String)
        End Sub

        ''' <summary>
        ''' The engine's dates are OLE Automation dates.
        ''' </summary>
        Public Shared Function BlueMDate2DateTime(ByVal bluemDate As Double) As DateTime
            Return DateTime.FromOADate(bluemDate)
        End Function

        Public Sub Initialize(ByVal datasetFile As String, ByVal flag1 As Boolean, ByVal waterQualityModel As Integer, ByVal withProcesses As Boolean, ByVal flag2 As Boolean, ByVal flag3 As Boolean)
            If Not File.Exists(datasetFile) Then Throw New Exception(String.Format("Dataset '{0}' not found!", datasetFile))

            Dim values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim lineNumber As Integer = 0
            For Each line As String In File.ReadAllLines(datasetFile)
                lineNumber += 1
                Dim pos As Integer = line.IndexOf("="c)
                Dim key As String = If(pos < 0, "", line.Substring(0, pos).Trim())
                If key = "SimStart" OrElse key = "SimEnde" OrElse key = "dt" Then
                    values(key) = line.Substring(pos + 1).Trim()
                ElseIf line.Trim() <> "" Then
                    Me.warnings.Add(String.Format("Line {0} not understood and ignored: {1}", lineNumber, line))
                End If
            Next
            If waterQualityModel <> 0 Then
                Me.warnings.Add(String.Format("Water quality model {0} (with processes: {1}) is not computed by this engine.", waterQualityModel, withProcesses))
            End If

            Me.simStart = ReadDate(values, "SimStart")
            Me.simEnde = ReadDate(values, "SimEnde")
            If Not (values.ContainsKey("dt") AndAlso Integer.TryParse(values("dt"), Me.dt)) Then
                Throw New Exception("dt is missing or not a whole number of seconds!")
            End If
            Me.currentTime = Me.simStart
            Me.datasetFile = datasetFile
        End Sub

        Private Shared Function ReadDate(ByVal values As Dictionary(Of String, String), ByVal key As String) As DateTime
            Dim result As DateTime
            If Not (values.ContainsKey(key) AndAlso DateTime.TryParseExact(values(key), DateFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, result)) Then
                Throw New Exception(String.Format("{0} is missing or not a date of the form {1}!", key, DateFormat))
            End If
            Return result
        End Function

        Public Function GetSimulationStartDate() As Double
            Return Me.simStart.ToOADate()
        End Function

        Public Function GetSimulationEndDate() As Double
            Return Me.simEnde.ToOADate()
        End Function

        Public Function GetCurrentTime() As Double
            Return Me.currentTime.ToOADate()
        End Function

        Public Function GetTimeStepLength() As Integer
            Return Me.dt
        End Function

        Public Sub PerformTimeStep()
            Me.currentTime = Me.currentTime.AddSeconds(Me.dt)
            Me.rows.Add(String.Format("{0};{1}", Me.currentTime.ToString(DateFormat, CultureInfo.InvariantCulture), Me.rows.Count + 1))
        End Sub

        ''' <summary>
        ''' True when warnings came since the last call; warnings then holds all of the run's warnings.
        ''' </summary>
        Public Function GetWarnings(ByRef warnings As String) As Boolean
            If Me.warnings.Count = Me.warningsRead Then Return False
            Me.warningsRead = Me.warnings.Count
            warnings = String.Join(ControlChars.CrLf, Me.warnings)
            Return True
        End Function

        ''' <summary>
        ''' Writes the result table next to the dataset, as dataset name + .WEL.
        ''' </summary>
        Public Sub Finish()
            If Me.datasetFile Is Nothing Then Return
            Dim lines As New List(Of String) From {"Time;Step"}
            lines.AddRange(Me.rows)
            File.WriteAllLines(Path.ChangeExtension(Me.datasetFile, ".WEL"), lines)
        End Sub

        Public Sub Dispose()
            Me.datasetFile = Nothing
            Me.warnings.Clear()
            Me.warningsRead = 0
            Me.rows.Clear()
        End Sub

    End Class

End Namespace
