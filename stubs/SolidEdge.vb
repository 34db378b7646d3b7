' Stand-in for Solid Edge, the CAD system that these machines lack: not Solid Edge, only the members
' that Form1 calls. CreateObject("SolidEdge.Application") finds it by its full name when its .dll lies
' beside the program. It works on plain-text stand-in part files: line 1 the volume in m3; once the
' physical properties are computed, line 2 the density in kg/m3 and line 3 the mass in kg.
Public Class Application
    Public Property Visible As Boolean
    Public ReadOnly Property Documents As New Documents

    Public Sub DoIdle()
    End Sub
End Class

Public Class Documents
    Public Function Open(path As String) As PartDocument
        Return New PartDocument(path)
    End Function
End Class

Public Class PartDocument
    Private ReadOnly path As String
    Public ReadOnly Property Models As Models

    Public Sub New(path As String)
        Me.path = path
        Models = New Models(New Model(File.ReadAllLines(path)))
    End Sub

    Public Sub Save()
        File.WriteAllLines(path, Models.Item(1).Lines())
    End Sub

    Public Sub Close()
    End Sub
End Class

' A part holds one model; Item counts from 1.
Public Class Models
    Private ReadOnly list As Model()

    Public Sub New(ParamArray models As Model())
        list = models
    End Sub

    Public Function Item(index As Integer) As Model
        Return list(index - 1)
    End Function
End Class

Public Class Model
    Private ReadOnly volume As Double
    Private density As Double, mass As Double, computed As Boolean

    Public Sub New(lines As String())
        volume = Double.Parse(lines(0), CultureInfo.InvariantCulture)
        computed = lines.Length > 1
        If computed Then
            density = Double.Parse(lines(1), CultureInfo.InvariantCulture)
            mass = Double.Parse(lines(2), CultureInfo.InvariantCulture)
        End If
    End Sub

    Friend Function Lines() As String()
        Dim values = If(computed, {volume, density, mass}, {volume})
        Return Array.ConvertAll(values, Function(v) v.ToString(CultureInfo.InvariantCulture))
    End Function

    Public Sub GetPhysicalProperties(ByRef Status As Integer, ByRef Density As Double, ByRef Accuracy As Double, ByRef Volume As Double, ByRef Area As Double, ByRef Mass As Double, ByRef CenterOfGravity As Double(), ByRef CenterOfVolume As Double(), ByRef GlobalMomentsOfInertia As Double(), ByRef PrincipalMomentsOfInertia As Double(), ByRef PrincipalAxes As Double(), ByRef RadiiOfGyration As Double(), ByRef RelativeAccuracyAchieved As Double)
        If Not computed Then
            Status = 2
            Return
        End If
        Status = 0
        Density = Me.density
        Volume = Me.volume
        Mass = Me.mass
    End Sub

    Public Sub ComputePhysicalProperties(ByRef Density As Double, ByRef Accuracy As Double, ByRef Volume As Double, ByRef Area As Double, ByRef Mass As Double, ByRef CenterOfGravity As Double(), ByRef CenterOfVolume As Double(), ByRef GlobalMomentsOfInertia As Double(), ByRef PrincipalMomentsOfInertia As Double(), ByRef PrincipalAxes As Double(), ByRef RadiiOfGyration As Double(), ByRef RelativeAccuracyAchieved As Double, ByRef Status As Integer)
        Me.density = Density
        Me.mass = Density * Me.volume
        computed = True
        Volume = Me.volume
        Mass = Me.mass
        Status = 0
    End Sub
End Class
