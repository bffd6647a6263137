''' <summary>
''' One tool's settings and counts. Every property has a default, so a new instance can be read
''' before the caller fills any field in.
''' </summary>
Public Class ToolInfo

    Friend Property ToolNumber() As Integer = 0
    Friend Property Type() As String = ""
    Friend Property Diameter() As Double = 0D
    Friend Property DrillCount() As Integer = 0
    Friend Property RoutCount() As Integer = 0
    Friend Property ClosestDiameter() As Double = 0D
    Friend Property Delta() As Double = 0D
    Friend Property Feed() As Double = 0D
    Friend Property Speed() As Integer = 0
    Friend Property Retract() As Double = 0D
    Friend Property TableFeed() As Double = 0D
    Friend Property ZOffset() As Double = 0D
    Friend Property MaxHits() As Integer = 1
    Friend Property NumberOfDrillsRequired() As Integer = -1
    Friend Property Units() As String = ""
    Friend Property OriginalToolNumber() As Integer = 0
    Friend Property SwellTool() As Boolean = True

    ''' <summary>
    ''' A copy of this tool, so an original that is kept does not change with the working entry.
    ''' </summary>
    Friend Function Copy() As ToolInfo
        Return CType(MemberwiseClone(), ToolInfo)
    End Function

End Class
