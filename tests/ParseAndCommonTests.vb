''' <summary>The op 0 parse in ToolCodes: what ends it and what it refuses.</summary>
Public Class ToolTableParseTests

    ''' <summary>
    ''' Opens ToolCodes on a host whose op 0 answers the given table, and returns the grid's row
    ''' count. If a message box opens, its Text is passed back through strMessage and the box is
    ''' closed. strSeen starts as Nothing, so strMessage comes back Nothing when no box opened.
    ''' </summary>
    Private Function OpenWith(ByVal strTable As String, ByRef strMessage As String) As Integer
        Dim intRows As Integer = -1
        Dim strSeen As String = Nothing
        RunUI(Sub()
                  FreshFolders()
                  Answer(Of Form)(Sub(f)
                                      strSeen = f.Text
                                      f.Close()
                                  End Sub, Function(f) f.GetType.Name = "MessageBoxForm")
                  Using frm As ToolCodes = Open(New FakeHost With {.Table = strTable})
                      intRows = frm.dgToolCodes.Rows.Count
                  End Using
              End Sub)
        strMessage = strSeen
        Return intRows
    End Function

    <Fact>
    Public Sub OneValueLineEndsTheTable()
        Dim astrLines() As String = ThreeTools.Split({vbCrLf}, StringSplitOptions.None)
        Dim strMessage As String = ""
        ' The table here is the units line, tool 1, a line holding only "7", then tools 2 and 3.
        ' The one-value line ends the read, so the result is one row and no message.
        Assert.Equal(1, OpenWith(String.Join(vbCrLf, astrLines(0), astrLines(1), "7", astrLines(2), astrLines(3)), strMessage))
        Assert.Null(strMessage)
    End Sub

    <Fact>
    Public Sub RowWithTooFewFieldsStopsTheReadAndIsReported()
        Dim strMessage As String = ""
        ' Replacing tab, 0.0120, tab with a single tab removes tool 2's diameter field, leaving
        ' ten fields. Tool 1 is read, tool 2 stops the read with the message compared below, and
        ' tool 3 is not read.
        Assert.Equal(1, OpenWith(ThreeTools.Replace(vbTab & "0.0120" & vbTab, vbTab), strMessage))
        Assert.Equal("Not enought ""Tool Info"" values.", strMessage)
    End Sub

    <Fact>
    Public Sub UnknownUnitsReadNoTool()
        Dim strMessage As String = Nothing
        ' With "feet" in place of "in", no tool is read and some message is shown; its text is not
        ' checked.
        Assert.Equal(0, OpenWith(ThreeTools.Replace("in" & vbCrLf, "feet" & vbCrLf), strMessage))
        Assert.NotNull(strMessage)
    End Sub

End Class

''' <summary>The rules in Common that the profile and tool jobs rest on.</summary>
Public Class CommonTests

    Private C As New Common
    ''' <summary>
    ''' Seven field names in order, then the diameter units, the feed units and the culture name,
    ''' all joined by "|".
    ''' </summary>
    Private Const Header As String = "DIAMETER|FEED|SPEED|RETRACT|ZOFFSET|TABLEFEED|MAXHITS|UNITS_DIAMETER=in|UNITS_FEED=( in / min )|CURRENTCULTURENAME=en-US"

    <Fact>
    Public Sub HeaderMatches_NamesInOrderWithTheirSeparator()
        Assert.True(C.HeaderMatches(Header, "|"c))
        ' The header still matches without its last entry, the culture name. Swapped names, or a
        ' separator the header does not use, do not match.
        Assert.True(C.HeaderMatches(Header.Substring(0, Header.LastIndexOf("|"c)), "|"c))
        Assert.True(C.HeaderMatches(Header.Replace("|", ","), ","c))
        Assert.False(C.HeaderMatches(Header.Replace("DIAMETER|FEED", "FEED|DIAMETER"), "|"c))
        Assert.False(C.HeaderMatches(Header, ","c))
    End Sub

    <Fact>
    Public Sub BuildToolInfoCollection_ReadsNumbersInTheNamedCulture()
        ' Fields follow the header's order, so here Diameter is 0.0315, Feed 100.5, Speed 60,
        ' Retract 500, ZOffset 0.005, TableFeed 2 and MaxHits 1000.
        Dim cstrUS As New Collection(Of String) From {Header, "0.0315|100.5|60|500|0.005|2|1000"}
        Dim ti As ToolInfo = C.BuildToolInfoCollection(1, "|"c, cstrUS, "in", "en-US")(0)
        Assert.Equal({0.0315, 100.5, 500, 0.005, 2}, {ti.Diameter, ti.Feed, ti.Retract, ti.ZOffset, ti.TableFeed})
        Assert.Equal({60, 1000}, {ti.Speed, ti.MaxHits})
        Assert.Equal("in", ti.Units)
        ' In de-DE the comma is the decimal mark, so "0,8" reads as 0.8. The fields themselves are
        ' split on "|", not on the comma.
        Dim cstrDE As New Collection(Of String) From {Header, "0,8|2,5|60|12,7|0,13|0|1000"}
        ti = C.BuildToolInfoCollection(1, "|"c, cstrDE, "mm", "de-DE")(0)
        Assert.Equal({0.8, 2.5, 12.7, 0.13}, {ti.Diameter, ti.Feed, ti.Retract, ti.ZOffset})
        Assert.Equal("mm", ti.Units)
        ' A field that is no number in either culture is reported, and the read stops before it.
        Dim cstrBad As New Collection(Of String) From {Header, "0.0315|100|60|500|0.005|0|1000", "0.04|fast|60|500|0.005|0|1000", "0.05|100|60|500|0.005|0|1000"}
        ' The bad row opens a modal message box, so this part runs under RunUI with an OK answer
        ' queued. Only the row before "fast" comes back; the row after it is not read.
        RunUI(Sub()
                  AnswerMessageBox()
                  Assert.Equal({0.0315}, C.BuildToolInfoCollection(1, "|"c, cstrBad, "in", "en-US").Select(Function(t) t.Diameter).ToArray)
              End Sub)
    End Sub

    ''' <summary>
    ''' dblLength scales diameter and Z offset, and dblFeed scales feed and table feed. For in to
    ''' mm, a diameter of 2 becomes 50.8 and a feed of 100 becomes 2.54. For in to mils the feed
    ''' factor is 1, so feeds keep their value.
    ''' </summary>
    <Theory>
    <InlineData("in", "mils", 1000.0, 1.0)>
    <InlineData("in", "mm", 25.4, 0.0254)>
    <InlineData("in", "cm", 2.54, 0.0254)>
    <InlineData("mils", "mm", 0.0254, 0.0254)>
    <InlineData("mils", "cm", 0.00254, 0.0254)>
    <InlineData("mm", "cm", 0.1, 1.0)>
    Public Sub ConvertToolInfo_ScalesLengthsAndFeedsBothWays(ByVal strFrom As String, ByVal strTo As String, ByVal dblLength As Double, ByVal dblFeed As Double)
        Dim ti As New ToolInfo With {.Diameter = 2, .ZOffset = 1, .Feed = 100, .TableFeed = 10, .Speed = 60, .Units = strFrom}
        ti = C.ConvertToolInfo(New Collection(Of ToolInfo) From {ti}, strFrom, strTo)(0)
        Assert.Equal({2 * dblLength, dblLength, 100 * dblFeed, 10 * dblFeed}, {ti.Diameter, ti.ZOffset, ti.Feed, ti.TableFeed}, New Tolerance)
        ' Speed is not scaled, and Units takes the target unit.
        Assert.Equal({"60", strTo}, {ti.Speed.ToString, ti.Units})
        ' Converting back by the same pair restores the starting values within the nine-place
        ' Tolerance.
        ti = C.ConvertToolInfo(New Collection(Of ToolInfo) From {ti}, strTo, strFrom)(0)
        Assert.Equal({2.0, 1.0, 100.0, 10.0}, {ti.Diameter, ti.ZOffset, ti.Feed, ti.TableFeed}, New Tolerance)
    End Sub

    <Theory>
    <InlineData("in", "mils", 1000.0, 1.0)>
    <InlineData("in", "mm", 25.4, 0.0254)>
    <InlineData("mils", "cm", 0.00254, 0.0254)>
    <InlineData("mm", "cm", 0.1, 1.0)>
    Public Sub ConvertSingleToolUnits_ScalesIntoTheTargetUnitsBothWays(ByVal strFrom As String, ByVal strTo As String, ByVal dblLength As Double, ByVal dblFeed As Double)
        Dim tiOld As New ToolInfo With {.ToolNumber = 4, .Type = "Via", .Diameter = 2, .Feed = 100, .MaxHits = 500, .Units = strFrom}
        ' The first argument only supplies the target units. Tool number, type and max hits come
        ' over unchanged from tiOld, while diameter and feed are scaled as in the theory above.
        Dim tiNew As ToolInfo = C.ConvertSingleToolUnits(New ToolInfo With {.Units = strTo}, tiOld)
        Assert.Equal({2 * dblLength, 100 * dblFeed}, {tiNew.Diameter, tiNew.Feed}, New Tolerance)
        Assert.Equal({"4", "Via", "500"}, {tiNew.ToolNumber.ToString, tiNew.Type, tiNew.MaxHits.ToString})
        Dim tiBack As ToolInfo = C.ConvertSingleToolUnits(New ToolInfo With {.Units = strFrom}, tiNew)
        Assert.Equal({2.0, 100.0}, {tiBack.Diameter, tiBack.Feed}, New Tolerance)
    End Sub

    <Fact>
    Public Sub SortFeedAndSpeedValues_OrdersByTheTextOfTheDiameter()
        Dim cti As New Collection(Of ToolInfo) From {
            New ToolInfo With {.Diameter = 9, .Feed = 1}, New ToolInfo With {.Diameter = 10, .Feed = 2}, New ToolInfo With {.Diameter = 0.5, .Feed = 3}}
        ' The order is by text, not by value: "0.5" < "10" < "9", because the comparison goes
        ' character by character.
        Assert.Equal({0.5, 10, 9}, C.SortFeedAndSpeedValues(cti).Select(Function(t) t.Diameter).ToArray)
        ' cti itself is reordered: feeds 3, 2 and 1 were attached to 0.5, 10 and 9, and they now
        ' read in that order.
        Assert.Equal({3.0, 2, 1}, cti.Select(Function(t) t.Feed).ToArray)
    End Sub

    <Fact>
    Public Sub DrillEtchProfile_SavedAndReadBack()
        Dim strFile As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".dep")
        Dim cdef As New Collection(Of DrillEtchFactor) From {
            New DrillEtchFactor With {.Units = "in", .Swell = 0.9},
            New DrillEtchFactor With {.MinimumDiameter = 0.01, .MaximumDiameter = 0.02, .Swell = 0.002, .Units = "in"},
            New DrillEtchFactor With {.MinimumDiameter = 0.021, .MaximumDiameter = 0.05, .Swell = 0.003, .Units = "in"}}
        ' The first entry of cdef is not written as given. Reading back yields 0, 0, 0.004 first,
        ' which is the non-plated factor passed as the third argument, and then the two ranges. A
        ' successful save returns "OK".
        Assert.Equal("OK", C.SaveDrillEtchProfile(strFile, cdef, New DrillEtchFactor With {.Swell = 0.004, .Units = "in"}))
        Dim cRead As Collection(Of DrillEtchFactor) = C.GetDrillEtchFactorsFromFile(strFile)
        Assert.Equal({0, 0, 0.004, 0.01, 0.02, 0.002, 0.021, 0.05, 0.003},
                     cRead.SelectMany(Function(d) {d.MinimumDiameter, d.MaximumDiameter, d.Swell}).ToArray)
        Assert.All(cRead, Sub(d) Assert.Equal("in", d.Units))
    End Sub

    <Fact>
    Public Sub GetSelectedRowIndecies_ShiftAddsTheRunAndControlToggles()
        Dim cintRows As New Collection(Of Integer) From {7}
        ' Shift adds every index between the second and third arguments, in either order. The
        ' second call starts from the indexes the first call added, so cintRows is changed in
        ' place. Control toggles only the third argument: 4 is taken out, then 0 is put in, and
        ' the second argument's 0 is not added.
        Assert.Equal({2, 3, 4, 5, 7}, C.GetSelectedRowIndecies(cintRows, 5, 2, "Shift").ToArray)
        Assert.Equal({2, 3, 4, 5, 7, 8, 9}, C.GetSelectedRowIndecies(cintRows, 7, 9, "Shift").ToArray)
        Assert.Equal({2, 3, 5, 7, 8, 9}, C.GetSelectedRowIndecies(cintRows, 0, 4, "Control").ToArray)
        Assert.Equal({0, 2, 3, 5, 7, 8, 9}, C.GetSelectedRowIndecies(cintRows, 0, 0, "Control").ToArray)
    End Sub

    <Fact>
    Public Sub UsedRowsAndFirstUnusedTool()
        Dim cti As New Collection(Of ToolInfo) From {
            New ToolInfo With {.ToolNumber = 1, .Type = "Plated", .DrillCount = 5},
            New ToolInfo With {.ToolNumber = 2, .Type = "?", .DrillCount = 5},
            New ToolInfo With {.ToolNumber = 3, .Type = "Via"},
            New ToolInfo With {.ToolNumber = 4, .Type = "Rout", .RoutCount = 1}}
        ' Tool 2 has five drill hits, like tool 1, but its type is "?", and it is left out. So the
        ' used rows are positions 0 and 3, with tool 4 counted for its rout hit.
        Assert.Equal({0, 3}, C.GetUsedRows(cti).ToArray)
        ' Tool 3, which has no hits, is the first unused tool. Once it is removed none is left,
        ' and the result has ToolNumber 0.
        Assert.Equal(3, C.FindFirstUnusedToolNumber(cti).ToolNumber)
        cti.RemoveAt(2)
        Assert.Equal(0, C.FindFirstUnusedToolNumber(cti).ToolNumber)
    End Sub

    ''' <summary>Compares doubles to nine places.</summary>
    Private Class Tolerance
        Implements IEqualityComparer(Of Double)
        ''' <summary>
        ''' GetHashCode returns 0 for every value, so any hash step leaves the decision to Equals,
        ''' and values a hair apart compare equal.
        ''' </summary>
        Public Overloads Function Equals(ByVal x As Double, ByVal y As Double) As Boolean Implements IEqualityComparer(Of Double).Equals
            Return Math.Abs(x - y) < 0.000000001
        End Function
        Public Overloads Function GetHashCode(ByVal obj As Double) As Integer Implements IEqualityComparer(Of Double).GetHashCode
            Return 0
        End Function
    End Class

End Class
