' Stand-in for the CAM host program, which can't be had here. It does the host's part and no more:
' it loads a tool table file in the op 0 format, creates ToolCodes with its request handler, shows
' it, and writes the table it holds to standard output when the dialog closes.
Module CamHost

    Private strTableFile As String = ""
    Private strUnits As String = "in"
    ''' <summary>Tool n is Rows(n - 1): the 11 op 0 fields, tool number first.</summary>
    Private Rows As New List(Of String())
    Private ciInv As CultureInfo = CultureInfo.InvariantCulture

    <STAThread>
    Sub Main(ByVal args() As String)
        strTableFile = Path.GetFullPath(args(0))
        Dim astrLines() As String = File.ReadAllLines(strTableFile)
        strUnits = astrLines(0).Trim
        For intTool As Integer = 1 To 255
            Rows.Add(New String() {intTool.ToString, "?", "0.04", "0", "0", "0", "0", "0", "0", "1", "0"})
        Next
        For Each strLine As String In astrLines.Skip(1)
            Dim astrFields() As String = strLine.Split(ControlChars.Tab).Select(Function(s) s.Trim).ToArray
            If astrFields.Length = 11 Then Rows(CInt(astrFields(0)) - 1) = astrFields
        Next
        Using frm As New TeldeVan.ToolSetup.ToolCodes(AddressOf Request)
            frm.ShowDialog()
        End Using
        Console.WriteLine(TableText())
    End Sub

    Private Function TableText() As String
        Return strUnits & vbCrLf & String.Join(vbCrLf, Rows.Select(Function(r) String.Join(vbTab, r))) & vbCrLf & "1"
    End Function

    Private Function Used(ByVal r() As String) As Boolean
        Return CInt(r(3)) > 0 OrElse CInt(r(4)) > 0
    End Function

    Private Function Diameter(ByVal r() As String) As Double
        Return Double.Parse(r(2), ciInv)
    End Function

    ''' <summary>The host's side of ToolCodes.CAMRequestDelegate, ops 0 to 10.</summary>
    Private Function Request(ByVal intOp As Integer, ByVal strArg As String) As String
        Select Case intOp
            Case 0
                Return TableText()
            Case 1
                Dim xml As New Xml.XmlDocument
                xml.LoadXml(strArg)
                strUnits = xml.SelectSingleNode("/ToolSetupInfo/Units").InnerText
                For Each xnRow As Xml.XmlNode In xml.SelectNodes("/ToolSetupInfo/ToolTableRows/NewRow")
                    Dim astrFields() As String = {"ToolNumber", "Type", "Diameter", "DrillCount", "RoutCount", "Feed",
                        "Speed", "Retract", "ZOffset", "MaxHits", "TableFeed"}.Select(Function(n) xnRow(n).InnerText).ToArray
                    Dim intTool As Integer = CInt(astrFields(0))
                    If intTool >= 1 AndAlso intTool <= 255 Then Rows(intTool - 1) = astrFields
                Next
                Return "OK"
            Case 2 To 5
                Dim byType As Boolean = (intOp = 3 OrElse intOp = 5)
                Dim used As IEnumerable(Of String()) = Rows.Where(AddressOf CamHost.Used)
                Dim sorted As IOrderedEnumerable(Of String()) = used.OrderBy(Function(r) If(byType, r(1), ""))
                If intOp <= 3 Then
                    sorted = sorted.ThenBy(AddressOf Diameter)
                Else
                    sorted = sorted.ThenByDescending(AddressOf Diameter)
                End If
                Renumber(sorted.Concat(Rows.Where(Function(r) Not CamHost.Used(r))).ToList)
                Return "OK"
            Case 6
                Dim astrArgs() As String = strArg.Split("|"c)
                Dim intNew As Integer = CInt(astrArgs(0))
                Dim aintRows() As Integer = astrArgs.Skip(1).Select(Function(s) CInt(s)).ToArray
                If intNew < 1 OrElse intNew > 255 OrElse aintRows.Any(Function(i) i < 1 OrElse i > Rows.Count) Then Return "Error"
                Dim newRow() As String = Rows(intNew - 1)
                Dim blnInUse As Boolean = Used(newRow)
                For Each intRow As Integer In aintRows.Where(Function(i) i <> intNew)
                    Dim oldRow() As String = Rows(intRow - 1)
                    If Not blnInUse Then
                        newRow = CType(oldRow.Clone, String())
                        newRow(0) = intNew.ToString
                        newRow(3) = "0"
                        newRow(4) = "0"
                        Rows(intNew - 1) = newRow
                        blnInUse = True
                    End If
                    MoveCounts(oldRow, newRow)
                Next
                Return "OK"
            Case 7, 8
                Dim strReport As String = String.Join(vbCrLf, Rows.Where(AddressOf CamHost.Used).Select(
                    Function(r) String.Join(vbTab, "T" & r(0), r(1), r(2) & " " & strUnits, r(3) & " drills", r(4) & " routs"))) & vbCrLf
                Try
                    If intOp = 7 Then File.AppendAllText(strArg, strReport) Else File.WriteAllText(strArg, strReport)
                Catch ex As Exception
                    Return "Error"
                End Try
                Return "OK"
            Case 9
                Return Path.ChangeExtension(strTableFile, ".rep")
            Case 10
                For Each r() As String In Rows.Where(AddressOf CamHost.Used).ToList
                    Dim keep() As String = Rows.First(Function(k) Used(k) AndAlso k(1) = r(1) AndAlso Diameter(k) = Diameter(r))
                    If keep IsNot r Then MoveCounts(r, keep)
                Next
                Return "OK"
        End Select
        Return "Error"
    End Function

    Private Sub MoveCounts(ByVal fromRow() As String, ByVal toRow() As String)
        toRow(3) = (CInt(toRow(3)) + CInt(fromRow(3))).ToString
        toRow(4) = (CInt(toRow(4)) + CInt(fromRow(4))).ToString
        fromRow(3) = "0"
        fromRow(4) = "0"
    End Sub

    Private Sub Renumber(ByVal newOrder As List(Of String()))
        Rows = newOrder
        For intIndex As Integer = 0 To Rows.Count - 1
            Rows(intIndex)(0) = (intIndex + 1).ToString
        Next
    End Sub

End Module
