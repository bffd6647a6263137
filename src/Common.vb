' Holds shared helpers for a drilling and routing tool program: reading tool rows and drill-etch
' factors from delimited text, writing them back, sorting, converting units, and tracking selected
' table rows. BuildToolInfoCollection, SortFeedAndSpeedValues and GetDrillEtchFactorsFromFile all
' turn text into numbers through c2dbl. c2dbl reports a parse failure by returning
' Double.PositiveInfinity, so each caller decides how to handle that value. WriteDefaultFiles and
' WriteHelpFile copy embedded resources to disk through WriteArrayToFile. Failures are reported
' with message boxes, mostly through the shared strMessage and strCaption fields, or with the
' "OK"/"Error" strings returned by the file methods.
Imports System.Collections.ObjectModel

Public Class Common
    ''' <summary>
    ''' Shared scratch text for message boxes; each error path overwrites both strMessage and
    ''' strCaption just before it shows one, so neither keeps a value between calls.
    ''' </summary>
    Private strMessage As String = ""
    Private strCaption As String = ""
    ''' <summary>
    ''' Captured once, when the object is constructed, from the thread's culture at that moment.
    ''' SortFeedAndSpeedValues parses its own ToString output with it, so the two agree only while
    ''' the thread culture stays the same.
    ''' </summary>
    Private ci_CurrentCulture As New System.Globalization.CultureInfo(System.Globalization.CultureInfo.CurrentCulture.Name)
    ''' <summary>
    ''' Fixed en-US culture used as the fallback parse culture and as the only culture for
    ''' drill-etch files, where commas are first turned into dots.
    ''' </summary>
    Private ci_US As New System.Globalization.CultureInfo("en-US")
    ''' <summary>
    ''' WriteHelpFile points this provider's HelpNamespace at strHelpFileName after the help file
    ''' has been written there.
    ''' </summary>
    Friend hlpMyHelp As New System.Windows.Forms.HelpProvider
    ''' <summary>
    ''' The help file lives in a fixed subfolder of the user's local application data folder;
    ''' WriteHelpFile creates that folder if it does not exist.
    ''' </summary>
    Friend strHelpFileName As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) + _
                                        "\TeldeVan\CAM\Feed and Speed Help File\Working With Speed and Feeds.chm"
    Friend strHelpTopic As String = "Introduction.htm"

    ''' <summary>
    ''' Builds a placeholder tool whose Type is "?", which GetUsedRows uses to skip it. Its diameter
    ''' is the same physical size in each unit: 0.04 in = 40 mils = 1.016 mm = 0.1016 cm. A unit
    ''' string other than these four leaves Diameter as ToolInfo creates it, but Units is still set
    ''' to that string.
    ''' </summary>
    Friend Function GetDefaultToolInfo(ByVal strUnits As String) As ToolInfo
        Dim tsiToReturn As New ToolInfo
        tsiToReturn.Type = "?"
        Select Case strUnits
            Case "in"
                tsiToReturn.Diameter = 0.04
                tsiToReturn.Feed = 0
                tsiToReturn.Speed = 0
                tsiToReturn.Retract = 0
            Case "mils"
                tsiToReturn.Diameter = 40
                tsiToReturn.Feed = 0
                tsiToReturn.Speed = 0
                tsiToReturn.Retract = 0
            Case "mm"
                ' 0.04 in × 25.4 = 1.016 mm.
                tsiToReturn.Diameter = (0.04 * 25.4)
                tsiToReturn.Feed = 0
                tsiToReturn.Speed = 0
                tsiToReturn.Retract = 0
            Case "cm"
                ' 0.04 in × 2.54 = 0.1016 cm. This branch sets only Diameter.
                tsiToReturn.Diameter = (0.04 * 2.54)
        End Select
        tsiToReturn.DrillCount = 0
        tsiToReturn.RoutCount = 0
        tsiToReturn.ClosestDiameter = 0
        tsiToReturn.Delta = 0
        tsiToReturn.NumberOfDrillsRequired = 0
        tsiToReturn.ZOffset = 0
        ' MaxHits starts at 1, not 0; all the counters and offsets are zeroed.
        tsiToReturn.MaxHits = 1
        tsiToReturn.Units = strUnits
        Return tsiToReturn
    End Function

    ''' <summary>
    ''' Parses one tool per text line into ToolInfo objects. Fields are split on charSC in the order
    ''' Diameter, Feed, Speed, Retract, ZOffset, TableFeed, MaxHits, and any further fields on the
    ''' line are ignored. Decimal fields are parsed first with the named file culture, then with
    ''' en-US. Speed and MaxHits go through CInt. On the first field that fails both attempts, a
    ''' message box names the field, and the tools finished so far are returned without the current
    ''' line. Every returned tool gets strUnits as its Units.
    ''' </summary>
    Public Function BuildToolInfoCollection(ByVal intStartIndex As Integer, ByVal charSC As Char, ByVal cstrFileContents As Collection(Of String), ByVal strUnits As String, ByVal strCultureInfoName As String) As Collection(Of ToolInfo)
        Dim ctsiToReturn As New Collection(Of ToolInfo)
        Dim ciCultureInfo As New System.Globalization.CultureInfo(strCultureInfoName)
        Dim blnConversionError As Boolean = False
        ' The loop starts at 1, so the first entry, index 0, is never read as a tool. A collection
        ' with zero or one entries returns an empty result.
        For intLine As Integer = 1 To cstrFileContents.Count - 1
            ' Six separators are added so a short line has all seven fields; the missing ones are
            ' empty and are reported as values that do not convert.
            Dim strParsedLine() As String = (cstrFileContents(intLine).Trim & New String(charSC, 6)).Split(charSC)
            Dim tsiCurrentToolInfo As New ToolInfo
            ' c2dbl reports a failed parse as PositiveInfinity instead of throwing, so each Try
            ' throws on it and its Catch retries the field in en-US before it reports it.
            Try 'Try to read in the "Diameter" value
                ' The flag is reset before every field, so an error from an earlier field cannot
                ' carry over.
                blnConversionError = False
                tsiCurrentToolInfo.Diameter = c2dbl(strParsedLine(0).Trim, ciCultureInfo)
                If tsiCurrentToolInfo.Diameter = Double.PositiveInfinity Then Throw New FormatException
            Catch ex As Exception
                Try
                    ' Reached only when the file-culture parse failed. For example, "0,8" under a
                    ' file culture such as de-DE gives 0.8, while a value the file culture cannot
                    ' read gets a second try with '.' as the decimal point.
                    tsiCurrentToolInfo.Diameter = c2dbl(strParsedLine(0).Trim, ci_US)
                    If tsiCurrentToolInfo.Diameter = Double.PositiveInfinity Then blnConversionError = True
                Catch ex0 As Exception
                    blnConversionError = True
                End Try
                If blnConversionError Then
                    strMessage = strParsedLine(0).Trim + " could not be converted to a double."
                    strCaption = "Illegal ""Diameter"" Value"
                    MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' The tool being built is dropped; only tools already added to ctsiToReturn
                    ' are returned.
                    Return ctsiToReturn 'Hopeless.  Return the tools read so far to calling method.
                End If
            End Try

            Try 'Try to read in the "Feed" value
                blnConversionError = False
                tsiCurrentToolInfo.Feed = c2dbl(strParsedLine(1).Trim, ciCultureInfo)
                If tsiCurrentToolInfo.Feed = Double.PositiveInfinity Then Throw New FormatException
            Catch ex As Exception
                Try
                    tsiCurrentToolInfo.Feed = c2dbl(strParsedLine(1).Trim, ci_US)
                    If tsiCurrentToolInfo.Feed = Double.PositiveInfinity Then blnConversionError = True
                Catch ex0 As Exception
                    blnConversionError = True
                End Try
                If blnConversionError Then
                    strMessage = strParsedLine(1).Trim + " could not be converted to a double."
                    strCaption = "Illegal ""Feed"" Value"
                    MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return ctsiToReturn 'Hopeless.  Return the tools read so far to calling method.
                End If
            End Try

            Try
                ' CInt converts with the current culture and rounds halves to even, so "2.5"
                ' becomes 2 under en-US. An empty or non-numeric field throws and is reported as
                ' an illegal Speed.
                tsiCurrentToolInfo.Speed = CInt(strParsedLine(2).Trim)
            Catch ex As Exception
                strMessage = strParsedLine(2).Trim + " could not be converted to an integer."
                strCaption = "Illegal ""Speed"" Value"
                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return ctsiToReturn 'Hopeless.  Return the tools read so far to calling method.
            End Try

            Try 'Try to read in the "Retract" value
                blnConversionError = False
                tsiCurrentToolInfo.Retract = c2dbl(strParsedLine(3).Trim, ciCultureInfo)
                If tsiCurrentToolInfo.Retract = Double.PositiveInfinity Then Throw New FormatException
            Catch ex As Exception
                Try
                    tsiCurrentToolInfo.Retract = c2dbl(strParsedLine(3).Trim, ci_US)
                    If tsiCurrentToolInfo.Retract = Double.PositiveInfinity Then blnConversionError = True
                Catch ex0 As Exception
                    blnConversionError = True
                End Try
                If blnConversionError Then
                    strMessage = strParsedLine(3).Trim + " could not be converted to a double."
                    strCaption = "Illegal ""Retract"" Value"
                    MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return ctsiToReturn 'Hopeless.  Return the tools read so far to calling method.
                End If
            End Try

            ' Trimmed once into a local because the message on failure needs the same text that
            ' was parsed.
            Dim strZOffsetValue As String = strParsedLine(4).Trim
            Try 'Try to read in the "ZOffset" value
                blnConversionError = False
                tsiCurrentToolInfo.ZOffset = c2dbl(strZOffsetValue, ciCultureInfo)
                If tsiCurrentToolInfo.ZOffset = Double.PositiveInfinity Then Throw New FormatException
            Catch ex As Exception
                Try
                    tsiCurrentToolInfo.ZOffset = c2dbl(strZOffsetValue, ci_US)
                    If tsiCurrentToolInfo.ZOffset = Double.PositiveInfinity Then blnConversionError = True
                Catch ex0 As Exception
                    blnConversionError = True
                End Try
                If blnConversionError Then
                    strMessage = strZOffsetValue + " could not be converted to a double."
                    strCaption = "Illegal ""ZOffset"" Value"
                    MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return ctsiToReturn 'Hopeless.  Return the tools read so far to calling method.
                End If
            End Try

            Try 'Try to read in the "TableFeed" value
                blnConversionError = False
                tsiCurrentToolInfo.TableFeed = c2dbl(strParsedLine(5).Trim, ciCultureInfo)
                If tsiCurrentToolInfo.TableFeed = Double.PositiveInfinity Then Throw New FormatException
            Catch ex As Exception
                Try
                    tsiCurrentToolInfo.TableFeed = c2dbl(strParsedLine(5).Trim, ci_US)
                    If tsiCurrentToolInfo.TableFeed = Double.PositiveInfinity Then blnConversionError = True
                Catch ex0 As Exception
                    blnConversionError = True
                End Try
                If blnConversionError Then
                    strMessage = strParsedLine(5).Trim + " could not be converted to a double."
                    strCaption = "Illegal ""TableFeed"" Value"
                    MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return ctsiToReturn 'Hopeless.  Return the tools read so far to calling method.
                End If
            End Try

            Try
                ' The seventh field is MaxHits, and it comes after TableFeed. This order differs
                ' from the one SortFeedAndSpeedValues uses in its own sort strings.
                tsiCurrentToolInfo.MaxHits = CInt(strParsedLine(6).Trim)
            Catch ex As Exception
                strMessage = strParsedLine(6).Trim + " could not be converted to an integer."
                strCaption = "Illegal ""MaxHits"" Value"
                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return ctsiToReturn 'Hopeless.  Return the tools read so far to calling method.
            End Try

            ' Units comes from the caller, not from the line, so every tool in one call shares the
            ' same unit.
            tsiCurrentToolInfo.Units = strUnits
            ctsiToReturn.Add(tsiCurrentToolInfo)
        Next intLine
        Return ctsiToReturn
    End Function

    ''' <summary>
    ''' Wraps Double.TryParse so that callers get a value instead of an exception. A string that
    ''' does not parse returns Double.PositiveInfinity, which BuildToolInfoCollection checks for. An
    ''' input that parses to positive infinity itself is indistinguishable from a failure.
    ''' </summary>
    Public Function c2dbl(ByVal strDoubleToConvert As String, ByVal ciCI As System.Globalization.CultureInfo) As Double
        Const blnGOOD As Boolean = True
        Dim dblConverted As Double = 0
        Dim blnInputWasADouble As Boolean = False
        ' NumberStyles.Any accepts signs, exponents, currency symbols and group separators. Under
        ' en-US, "1,500.5" gives 1500.5, because the comma is read as a thousands separator rather
        ' than a decimal point.
        blnInputWasADouble = Double.TryParse(strDoubleToConvert, Globalization.NumberStyles.Any, ciCI, dblConverted)
        If Not blnInputWasADouble Then
            ' Sentinel for "not a number" that callers compare against.
            dblConverted = Double.PositiveInfinity
        ElseIf blnInputWasADouble = blnGOOD Then
        End If
        Return dblConverted
    End Function

    ''' <summary>
    ''' Checks that a header line has the expected column names in order, ignoring case. Nine fields
    ''' form one accepted layout and ten fields, with a trailing CURRENTCULTURENAME column, form the
    ''' other. Any other count returns False.
    ''' </summary>
    Public Function HeaderMatches(ByVal strHeader As String, ByVal charSeparationCharacter As Char) As Boolean
        Dim blnReturn As Boolean = False
        Dim strParsedFeedAndSpeedHeader() As String = strHeader.Split(charSeparationCharacter)

        ' GetUpperBound of 8 means nine fields after the split.
        If strParsedFeedAndSpeedHeader.GetUpperBound(0) = 8 Then
            If strParsedFeedAndSpeedHeader(0).ToUpper = "DIAMETER" Then
                If strParsedFeedAndSpeedHeader(1).ToUpper = "FEED" Then
                    If strParsedFeedAndSpeedHeader(2).ToUpper = "SPEED" Then
                        If strParsedFeedAndSpeedHeader(3).ToUpper = "RETRACT" Then
                            If strParsedFeedAndSpeedHeader(4).ToUpper = "ZOFFSET" Then
                                If strParsedFeedAndSpeedHeader(5).ToUpper = "TABLEFEED" Then
                                    If strParsedFeedAndSpeedHeader(6).ToUpper = "MAXHITS" Then
                                        ' Only the first 14 characters are compared, so text after
                                        ' UNITS_DIAMETER in the same field, such as a unit, is
                                        ' allowed. The same prefix rule applies to UNITS_FEED.
                                        If strParsedFeedAndSpeedHeader(7).ToUpper.Substring(0, 14) = "UNITS_DIAMETER" Then
                                            If strParsedFeedAndSpeedHeader(8).ToUpper.Substring(0, 10) = "UNITS_FEED" Then
                                                Return True 'This method does not control the version of the file.
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' A nine-field header that fails any name check ends here instead of falling through
            ' to the ten-field test.
            Return blnReturn 'Header of fsp drill file does not match the standard format for a .fsp file
        End If
        ' The ten-field layout repeats the nine-field checks as early returns and adds the
        ' culture-name column.
        If strParsedFeedAndSpeedHeader.GetUpperBound(0) = 9 Then
            If Not strParsedFeedAndSpeedHeader(0).ToUpper = "DIAMETER" Then Return blnReturn
            If Not strParsedFeedAndSpeedHeader(1).ToUpper = "FEED" Then Return blnReturn
            If Not strParsedFeedAndSpeedHeader(2).ToUpper = "SPEED" Then Return blnReturn
            If Not strParsedFeedAndSpeedHeader(3).ToUpper = "RETRACT" Then Return blnReturn
            If Not strParsedFeedAndSpeedHeader(4).ToUpper = "ZOFFSET" Then Return blnReturn
            If Not strParsedFeedAndSpeedHeader(5).ToUpper = "TABLEFEED" Then Return blnReturn
            If Not strParsedFeedAndSpeedHeader(6).ToUpper = "MAXHITS" Then Return blnReturn
            If Not strParsedFeedAndSpeedHeader(7).ToUpper.Substring(0, 14) = "UNITS_DIAMETER" Then Return blnReturn
            If Not strParsedFeedAndSpeedHeader(8).ToUpper.Substring(0, 10) = "UNITS_FEED" Then Return blnReturn
            ' Only the 18-character prefix is checked, so the culture name itself can follow in
            ' the same field.
            If Not strParsedFeedAndSpeedHeader(9).ToUpper.Substring(0, 18) = "CURRENTCULTURENAME" Then Return blnReturn
            Return True
        End If
        Return False 'Header of fsp drill file does not match the standard format for a .fsp file.  Wrong number of fields.
    End Function

    ''' <summary>
    ''' Lists each file name in the feed-and-speed profile directory without its extension. Files
    ''' that differ only by extension, such as A.fsp and A.bak, yield one name. The order is
    ''' whatever GetFiles returns.
    ''' </summary>
    Public Function LoadDrillAndSpeedProfileNames() As Collection(Of String)
        Dim cstrSpeedAndFeedProfileNames As New Collection(Of String)
        Dim myDirectoryInfoObject As New System.IO.DirectoryInfo(My.Settings.FeedAndSpeedProfilesDirectory)
        Dim finfo_In_myDirectoryInfoObject() As System.IO.FileInfo = myDirectoryInfoObject.GetFiles
        For Each finfo_File_In_myDirectoryInfoObject As System.IO.FileInfo In finfo_In_myDirectoryInfoObject
            Dim strFileName As String = System.IO.Path.GetFileNameWithoutExtension(finfo_File_In_myDirectoryInfoObject.FullName)
            ' Duplicates can only come from extensions being stripped, because names within one
            ' directory are unique.
            If Not cstrSpeedAndFeedProfileNames.Contains(strFileName) Then
                cstrSpeedAndFeedProfileNames.Add(strFileName)
            End If
        Next finfo_File_In_myDirectoryInfoObject
        Return cstrSpeedAndFeedProfileNames
    End Function
    ''' <summary>
    ''' Same listing as LoadDrillAndSpeedProfileNames, but over the drill-etch profile directory
    ''' from settings.
    ''' </summary>
    Public Function LoadDrillEtchProfileNames() As Collection(Of String)
        Dim cstrSpeedAndFeedProfileNames As New Collection(Of String)
        Dim myDirectoryInfoObject As New System.IO.DirectoryInfo(My.Settings.DrillEtchProfilesDirectory)
        Dim finfo_In_myDirectoryInfoObject() As System.IO.FileInfo = myDirectoryInfoObject.GetFiles
        For Each finfo_File_In_myDirectoryInfoObject As System.IO.FileInfo In finfo_In_myDirectoryInfoObject
            Dim strFileName As String = System.IO.Path.GetFileNameWithoutExtension(finfo_File_In_myDirectoryInfoObject.FullName)
            If Not cstrSpeedAndFeedProfileNames.Contains(strFileName) Then
                cstrSpeedAndFeedProfileNames.Add(strFileName)
            End If
        Next finfo_File_In_myDirectoryInfoObject
        Return cstrSpeedAndFeedProfileNames
    End Function

    ''' <summary>
    ''' Reads one DrillEtchFactor per line, with four '|'-separated fields: minimum diameter,
    ''' maximum diameter, swell and units. Any exception, such as a missing file or a line with
    ''' fewer than four fields, shows its message and returns the factors read before it.
    ''' </summary>
    Public Function GetDrillEtchFactorsFromFile(ByVal strDrillEtchFactorFileName As String) As Collection(Of DrillEtchFactor)
        Dim cdrDrillEtchFactors As New Collection(Of DrillEtchFactor)
        Try
            Using filStream As New IO.StreamReader(strDrillEtchFactorFileName)
                While filStream.Peek <> -1
                    Dim strDrillEtchFactors() As String = filStream.ReadLine.Split("|"c)
                    Dim newDrillEtchFactor As New DrillEtchFactor
                    ' Commas become dots before parsing with en-US, so files written under a
                    ' comma-decimal culture still read correctly: "0,25" becomes "0.25" and then
                    ' 0.25. A field that does not parse is stored as PositiveInfinity, because the
                    ' result is not checked here.
                    newDrillEtchFactor.MinimumDiameter = c2dbl(strDrillEtchFactors(0).Trim.Replace(","c, "."c), ci_US)
                    newDrillEtchFactor.MaximumDiameter = c2dbl(strDrillEtchFactors(1).Trim.Replace(","c, "."c), ci_US)
                    newDrillEtchFactor.Swell = c2dbl(strDrillEtchFactors(2).Trim.Replace(","c, "."c), ci_US)
                    newDrillEtchFactor.Units = strDrillEtchFactors(3).Trim
                    cdrDrillEtchFactors.Add(newDrillEtchFactor)
                End While
            End Using
        Catch ex As Exception
            ' Lines already parsed stay in the returned collection.
            MessageBox.Show(ex.Message)
        End Try
        Return cdrDrillEtchFactors
    End Function

    ''' <summary>
    ''' Writes a drill-etch profile in the '|' format that GetDrillEtchFactorsFromFile reads. The
    ''' first line always carries DEF_NonPlated's swell and units, with both diameters written as
    ''' 0.0. Returns "OK", or "Error" after showing the exception message.
    ''' </summary>
    Public Function SaveDrillEtchProfile(ByVal strDrillEtchProfileName As String, ByVal cdrDrillEtchFactors As Collection(Of DrillEtchFactor), ByVal DEF_NonPlated As DrillEtchFactor) As String
        Dim strReturn As String = "OK"
        Try
            ' StreamWriter creates or overwrites the file, so an existing profile with this name
            ' is replaced.
            Using fileDrillEtchProfile As New System.IO.StreamWriter(strDrillEtchProfileName)
                ' The non-plated entry is written first, with 0.0 for both diameters.
                fileDrillEtchProfile.WriteLine("0.0|0.0|" + DEF_NonPlated.Swell.ToString + "|" + DEF_NonPlated.Units)
                ' Starts at index 1, so entry 0 of cdrDrillEtchFactors is not written. Its place
                ' in the file is taken by the DEF_NonPlated line above.
                For intIndex As Integer = 1 To cdrDrillEtchFactors.Count - 1
                    Dim CDEF As DrillEtchFactor = cdrDrillEtchFactors(intIndex)
                    ' Double.ToString uses the current culture and may write a comma decimal; the
                    ' reader's comma-to-dot replacement undoes that.
                    fileDrillEtchProfile.WriteLine(CDEF.MinimumDiameter.ToString + "|" + CDEF.MaximumDiameter.ToString + "|" + CDEF.Swell.ToString + "|" + CDEF.Units)
                Next intIndex
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            strReturn = "Error"
            Return strReturn
        End Try
        Return strReturn
    End Function

    ''' <summary>
    ''' Sorts the tools by turning each one into a '|'-joined string, sorting the strings, and
    ''' parsing them back. The collection passed in is cleared and refilled, and the same collection
    ''' is returned. Only Diameter, Feed, Speed, Retract, ZOffset, MaxHits and TableFeed survive;
    ''' every other property of the rebuilt tools is as a new ToolInfo starts.
    ''' </summary>
    Public Function SortFeedAndSpeedValues(ByVal ctsiToolInfo As Collection(Of ToolInfo)) As Collection(Of ToolInfo)
        ' An empty collection gives a zero-length array, so the sort and rebuild loops do nothing
        ' and an empty collection comes back.
        Dim strSortedFSpSettings(ctsiToolInfo.Count - 1) As String
        Dim strCurrentSortedValue As String = ""
        Dim dblDrillOrRoutDiameter, dblCurrentFeed, dblRetract, dblZOffset As Double
        Dim intUnknownSpeed, intMaxHits As Integer

        For intToolLine As Integer = 0 To ctsiToolInfo.Count - 1
            With ctsiToolInfo(intToolLine)
                dblDrillOrRoutDiameter = .Diameter
                ' Only these seven values are carried through the sort. Units, Type, ToolNumber
                ' and the counters are not copied into the rebuilt entries.
                strCurrentSortedValue = dblDrillOrRoutDiameter.ToString + "|"
                dblCurrentFeed = .Feed
                strCurrentSortedValue = strCurrentSortedValue + dblCurrentFeed.ToString + "|"
                intUnknownSpeed = .Speed
                strCurrentSortedValue = strCurrentSortedValue + intUnknownSpeed.ToString + "|"
                dblRetract = .Retract
                strCurrentSortedValue = strCurrentSortedValue + dblRetract.ToString + "|"
                dblZOffset = .ZOffset
                strCurrentSortedValue = strCurrentSortedValue + dblZOffset.ToString + "|"
                intMaxHits = .MaxHits
                strCurrentSortedValue = strCurrentSortedValue + intMaxHits.ToString
                ' The string order is Diameter, Feed, Speed, Retract, ZOffset, MaxHits, TableFeed.
                ' The parse-back indices below follow this same order.
                strCurrentSortedValue = strCurrentSortedValue + "|" + .TableFeed.ToString
                strSortedFSpSettings(intToolLine) = strCurrentSortedValue
            End With
        Next intToolLine
        ' The sort compares whole strings as text, starting with the diameter text. "0.35|…" sorts
        ' before "0.8|…", which sorts before "1.2|…", while "10|…" sorts before "2|…".
        Array.Sort(strSortedFSpSettings)
        ' Clearing must wait until every string is built, because the strings are read from these
        ' same entries.
        ctsiToolInfo.Clear()

        For intSortedString As Integer = 0 To strSortedFSpSettings.GetUpperBound(0)
            Dim strToolInfoComponents() As String
            strToolInfoComponents = strSortedFSpSettings(intSortedString).Split("|"c)
            Dim tsi As New ToolInfo
            Try
                ' Parsed with the culture captured at construction, to match the current-culture
                ' ToString above. Failures come back as PositiveInfinity rather than throwing.
                tsi.Diameter = c2dbl(strToolInfoComponents(0).Trim, ci_CurrentCulture)
                tsi.Feed = c2dbl(strToolInfoComponents(1).Trim, ci_CurrentCulture)
                tsi.Speed = CInt(strToolInfoComponents(2).Trim)
                tsi.Retract = c2dbl(strToolInfoComponents(3).Trim, ci_CurrentCulture)
                tsi.ZOffset = c2dbl(strToolInfoComponents(4).Trim, ci_CurrentCulture)
                tsi.MaxHits = CInt(strToolInfoComponents(5).Trim)
                tsi.TableFeed = c2dbl(strToolInfoComponents(6).Trim, ci_CurrentCulture)
                ctsiToolInfo.Add(tsi)
            Catch ex As Exception
                ' Only CInt or a missing field can throw here; that entry is dropped and the rest
                ' are still rebuilt.
                MessageBox.Show(ex.Message)
            End Try
        Next intSortedString
        Return ctsiToolInfo
    End Function

    ''' <summary>
    ''' Creates the help folder if needed, writes the embedded help file there, and points hlpMyHelp
    ''' at it. Returns "Error" only when the folder cannot be created.
    ''' </summary>
    Public Function WriteHelpFile() As String
        Dim strReturn As String = "OK"
        Dim strHelpFileDirectory As String = IO.Path.GetDirectoryName(strHelpFileName)
        Dim abyteHelpFile() As Byte
        If Not IO.Directory.Exists(strHelpFileDirectory) Then
            Try
                IO.Directory.CreateDirectory(strHelpFileDirectory)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                strReturn = "Error"
                Return strReturn
            End Try
        End If

        abyteHelpFile = My.Resources.Working_With_Feeds_and_Speeds
        ' Failures while writing are shown by WriteArrayToFile and are not passed back, so the
        ' return value stays "OK".
        WriteArrayToFile(abyteHelpFile, strHelpFileName)
        hlpMyHelp.HelpNamespace = strHelpFileName
        Return strReturn
    End Function

    ''' <summary>
    ''' Writes the bundled default drill-etch profile and four feed-and-speed profiles. Existing
    ''' files with the same names are overwritten, because WriteArrayToFile opens them with
    ''' FileMode.Create. Returns "Error" only if the drill-etch directory cannot be created.
    ''' </summary>
    Public Function WriteDefaultFiles() As String
        Dim strReturn As String = "OK"

        If Not IO.Directory.Exists(My.Settings.DrillEtchProfilesDirectory) Then
            Try
                IO.Directory.CreateDirectory(My.Settings.DrillEtchProfilesDirectory)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                strReturn = "Error"
                Return strReturn
            End Try
            ' A second existence check and create attempt on the same directory, reached only
            ' after the first create did not throw.
            If Not IO.Directory.Exists(My.Settings.DrillEtchProfilesDirectory) Then
                Try
                    IO.Directory.CreateDirectory(My.Settings.DrillEtchProfilesDirectory)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    strReturn = "Error"
                    Return strReturn
                End Try
            End If
        End If

        Dim abyteDrillEtchDefault() As Byte = My.Resources._Default
        ' The drill-etch default is written to Default.dep in the drill-etch directory.
        WriteArrayToFile(abyteDrillEtchDefault, My.Settings.DrillEtchProfilesDirectory + "\Default" + ".dep")
        ' The setting holds the profile name without its extension, matching what
        ' LoadDrillEtchProfileNames lists.
        My.Settings.DrillEtchProfileFileName = "Default"

        Dim abyteFR4_HITG() As Byte = My.Resources.FR4_HITG
        ' The feed-and-speed directory is not created here; if it is missing, each write below
        ' shows its own error message.
        WriteArrayToFile(abyteFR4_HITG, My.Settings.FeedAndSpeedProfilesDirectory + "\FR4_HITG.fsp")

        Dim abyteFR4_10() As Byte = My.Resources.FR4_10
        WriteArrayToFile(abyteFR4_10, My.Settings.FeedAndSpeedProfilesDirectory + "\FR4_10.fsp")

        Dim abyteFR4_06_to_08() As Byte = My.Resources.FR4_06_to_08
        WriteArrayToFile(abyteFR4_06_to_08, My.Settings.FeedAndSpeedProfilesDirectory + "\FR4_06_to_08.fsp")

        Dim abyteFR4_02_to_04() As Byte = My.Resources.FR4_02_to_04
        WriteArrayToFile(abyteFR4_02_to_04, My.Settings.FeedAndSpeedProfilesDirectory + "\FR4_02_to_04.fsp")

        Return strReturn

    End Function

    ''' <summary>
    ''' Converts each tool from strOldUnits to strNewUnits and sets its Units to strNewUnits.
    ''' Diameter, ClosestDiameter, Delta and ZOffset are scaled by the length factor. Feed, Retract
    ''' and TableFeed are scaled by 0.0254 in the directions shown and left unchanged for in↔mils
    ''' and mm↔cm. Unknown units, or the same unit on both sides, change nothing except the Units
    ''' label.
    ''' </summary>
    Public Function ConvertToolInfo(ByVal cToolInfo As Collection(Of ToolInfo), ByVal strOldUnits As String, ByVal strNewUnits As String) As Collection(Of ToolInfo)
        Dim cReturnedToolInfo As New Collection(Of ToolInfo)
        For intToolIndex As Integer = 0 To cToolInfo.Count - 1
            Dim CurrentToolInfo As ToolInfo = cToolInfo(intToolIndex)
            Select Case strOldUnits
                Case "in"
                    Select Case strNewUnits
                        ' in to mils scales lengths by 1000: 0.04 in becomes 40 mils. Feed,
                        ' Retract and TableFeed are not touched.
                        Case "mils"
                            With CurrentToolInfo
                                .Diameter *= 1000
                                .ClosestDiameter *= 1000
                                .Delta *= 1000
                                .ZOffset *= 1000
                            End With
                        Case "mm"
                            With CurrentToolInfo
                                ' in to mm: a 0.04 in diameter becomes 1.016. A Feed of 100
                                ' becomes 2.54, because Feed uses 0.0254 rather than 25.4.
                                .Diameter *= 25.4
                                .ClosestDiameter *= 25.4
                                .Delta *= 25.4
                                .ZOffset *= 25.4
                                .Feed *= 0.0254
                                .Retract *= 0.0254
                                .TableFeed *= 0.0254
                            End With
                        Case "cm"
                            With CurrentToolInfo
                                .Diameter *= 2.54
                                .ClosestDiameter *= 2.54
                                .Delta *= 2.54
                                .ZOffset *= 2.54
                                .Feed *= 0.0254
                                .Retract *= 0.0254
                                .TableFeed *= 0.0254
                            End With
                    End Select
                Case "mils"
                    Select Case strNewUnits
                        Case "in"
                            With CurrentToolInfo
                                .Diameter /= 1000
                                .ClosestDiameter /= 1000
                                .Delta /= 1000
                                .ZOffset /= 1000
                            End With
                        Case "mm"
                            With CurrentToolInfo
                                .Diameter *= 0.0254
                                .ClosestDiameter *= 0.0254
                                .Delta *= 0.0254
                                .ZOffset *= 0.0254
                                .Feed *= 0.0254
                                .Retract *= 0.0254
                                .TableFeed *= 0.0254
                            End With
                        Case "cm"
                            With CurrentToolInfo
                                .Diameter *= 0.00254
                                .ClosestDiameter *= 0.00254
                                .Delta *= 0.00254
                                .ZOffset *= 0.00254
                                .Feed *= 0.0254
                                .Retract *= 0.0254
                                .TableFeed *= 0.0254
                            End With
                    End Select
                Case "mm"
                    Select Case strNewUnits
                        Case "in"
                            With CurrentToolInfo
                                .Diameter /= 25.4
                                .ClosestDiameter /= 25.4
                                .Delta /= 25.4
                                .ZOffset /= 25.4

                                .Feed /= 0.0254
                                .Retract /= 0.0254
                                .TableFeed /= 0.0254
                            End With
                        Case "mils"
                            With CurrentToolInfo
                                .Diameter /= 0.0254
                                .ClosestDiameter /= 0.0254
                                .Delta /= 0.0254
                                .ZOffset /= 0.0254

                                .Feed /= 0.0254
                                .Retract /= 0.0254
                                .TableFeed /= 0.0254
                            End With
                        Case "cm"
                            With CurrentToolInfo
                                ' mm to cm divides lengths by 10, so 1.016 becomes 0.1016. Feed,
                                ' Retract and TableFeed are left as they are.
                                .Diameter *= 0.1
                                .ClosestDiameter *= 0.1
                                .Delta *= 0.1
                                .ZOffset *= 0.1
                            End With
                    End Select
                Case "cm"
                    Select Case strNewUnits
                        Case "in"
                            With CurrentToolInfo
                                .Diameter /= 2.54
                                .ClosestDiameter /= 2.54
                                .Delta /= 2.54
                                .ZOffset /= 2.54

                                .Feed /= 0.0254
                                .Retract /= 0.0254
                                .TableFeed /= 0.0254
                            End With
                        Case "mils"
                            With CurrentToolInfo
                                .Diameter /= 0.00254
                                .ClosestDiameter /= 0.00254
                                .Delta /= 0.00254
                                .ZOffset /= 0.00254

                                .Feed /= 0.0254
                                .Retract /= 0.0254
                                .TableFeed /= 0.0254
                            End With
                        Case "mm"
                            With CurrentToolInfo
                                .Diameter *= 10
                                .ClosestDiameter *= 10
                                .Delta *= 10
                                .ZOffset *= 10
                            End With
                    End Select
            End Select
            ' Set even when no branch matched, so the label can change without any numbers
            ' changing.
            CurrentToolInfo.Units = strNewUnits
            cReturnedToolInfo.Add(CurrentToolInfo)
        Next intToolIndex
        Return cReturnedToolInfo
    End Function

    ''' <summary>
    ''' Fills NewT from OldT, converting from OldT.Units to NewT.Units, so the caller must set
    ''' NewT.Units before calling. It uses the same factors as ConvertToolInfo, and a matching unit
    ''' pair copies the values unchanged. Speed, MaxHits, the counts, ToolNumber and Type are copied
    ''' as they are. If NewT.Units matches none of the four units, the measured fields are left
    ''' untouched, but those copies still happen.
    ''' </summary>
    Friend Function ConvertSingleToolUnits(ByVal NewT As ToolInfo, ByVal OldT As ToolInfo) As ToolInfo
        Select Case OldT.Units
            Case "in"
                Select Case NewT.Units
                    Case "in"
                        ' Same unit on both sides: a straight copy of the seven measured fields.
                        NewT.Diameter = OldT.Diameter
                        NewT.ClosestDiameter = OldT.ClosestDiameter
                        NewT.Delta = OldT.Delta
                        NewT.ZOffset = OldT.ZOffset
                        NewT.Feed = OldT.Feed
                        NewT.Retract = OldT.Retract
                        NewT.TableFeed = OldT.TableFeed
                    Case "mils"
                        NewT.Diameter = 1000 * OldT.Diameter
                        NewT.ClosestDiameter = 1000 * OldT.ClosestDiameter
                        NewT.Delta = 1000 * OldT.Delta
                        NewT.ZOffset = 1000 * OldT.ZOffset
                        NewT.Feed = OldT.Feed
                        NewT.Retract = OldT.Retract
                        NewT.TableFeed = OldT.TableFeed
                    Case "mm"
                        NewT.Diameter = 25.4 * OldT.Diameter
                        NewT.ClosestDiameter = 25.4 * OldT.ClosestDiameter
                        NewT.Delta = 25.4 * OldT.Delta
                        NewT.ZOffset = 25.4 * OldT.ZOffset
                        ' Example: OldT in inches with Feed 100 and NewT in mm gives 2.54, the
                        ' same factor ConvertToolInfo uses.
                        NewT.Feed = 0.0254 * OldT.Feed
                        NewT.Retract = 0.0254 * OldT.Retract
                        NewT.TableFeed = 0.0254 * OldT.TableFeed
                    Case "cm"
                        NewT.Diameter = 2.54 * OldT.Diameter
                        NewT.ClosestDiameter = 2.54 * OldT.ClosestDiameter
                        NewT.Delta = 2.54 * OldT.Delta
                        NewT.ZOffset = 2.54 * OldT.ZOffset
                        NewT.Feed = 0.0254 * OldT.Feed
                        NewT.Retract = 0.0254 * OldT.Retract
                        NewT.TableFeed = 0.0254 * OldT.TableFeed
                End Select
            Case "mils"
                Select Case NewT.Units
                    Case "in"
                        NewT.Diameter = OldT.Diameter / 1000
                        NewT.ClosestDiameter = OldT.ClosestDiameter / 1000
                        NewT.Delta = OldT.Delta / 1000
                        NewT.ZOffset = OldT.ZOffset / 1000
                        NewT.Feed = OldT.Feed
                        NewT.Retract = OldT.Retract
                        NewT.TableFeed = OldT.TableFeed
                    Case "mils"
                        NewT.Diameter = OldT.Diameter
                        NewT.ClosestDiameter = OldT.ClosestDiameter
                        NewT.Delta = OldT.Delta
                        NewT.ZOffset = OldT.ZOffset
                        NewT.Feed = OldT.Feed
                        NewT.Retract = OldT.Retract
                        NewT.TableFeed = OldT.TableFeed
                    Case "mm"
                        NewT.Diameter = 0.0254 * OldT.Diameter
                        NewT.ClosestDiameter = 0.0254 * OldT.ClosestDiameter
                        NewT.Delta = 0.0254 * OldT.Delta
                        NewT.ZOffset = 0.0254 * OldT.ZOffset
                        NewT.Feed = 0.0254 * OldT.Feed
                        NewT.Retract = 0.0254 * OldT.Retract
                        NewT.TableFeed = 0.0254 * OldT.TableFeed
                    Case "cm"
                        NewT.Diameter = 0.00254 * OldT.Diameter
                        NewT.ClosestDiameter = 0.00254 * OldT.ClosestDiameter
                        NewT.Delta = 0.00254 * OldT.Delta
                        NewT.ZOffset = 0.00254 * OldT.ZOffset
                        NewT.Feed = 0.0254 * OldT.Feed
                        NewT.Retract = 0.0254 * OldT.Retract
                        NewT.TableFeed = 0.0254 * OldT.TableFeed
                End Select
            Case "mm"
                Select Case NewT.Units
                    Case "in"
                        NewT.Diameter = OldT.Diameter / 25.4
                        NewT.ClosestDiameter = OldT.ClosestDiameter / 25.4
                        NewT.Delta = OldT.Delta / 25.4
                        NewT.ZOffset = OldT.ZOffset / 25.4
                        NewT.Feed = OldT.Feed / 0.0254
                        NewT.Retract = OldT.Retract / 0.0254
                        NewT.TableFeed = OldT.TableFeed / 0.0254
                    Case "mils"
                        NewT.Diameter = OldT.Diameter / 0.0254
                        NewT.ClosestDiameter = OldT.ClosestDiameter / 0.0254
                        NewT.Delta = OldT.Delta / 0.0254
                        NewT.ZOffset = OldT.ZOffset / 0.0254
                        NewT.Feed = OldT.Feed / 0.0254
                        NewT.Retract = OldT.Retract / 0.0254
                        NewT.TableFeed = OldT.TableFeed / 0.0254
                    Case "mm"
                        NewT.Diameter = OldT.Diameter
                        NewT.ClosestDiameter = OldT.ClosestDiameter
                        NewT.Delta = OldT.Delta
                        NewT.ZOffset = OldT.ZOffset
                        NewT.Feed = OldT.Feed
                        NewT.Retract = OldT.Retract
                        NewT.TableFeed = OldT.TableFeed
                    Case "cm"
                        NewT.Diameter = 0.1 * OldT.Diameter
                        NewT.ClosestDiameter = 0.1 * OldT.ClosestDiameter
                        NewT.Delta = 0.1 * OldT.Delta
                        NewT.ZOffset = 0.1 * OldT.ZOffset
                        NewT.Feed = OldT.Feed
                        NewT.Retract = OldT.Retract
                        NewT.TableFeed = OldT.TableFeed
                End Select
            Case "cm"
                Select Case NewT.Units
                    Case "in"
                        NewT.Diameter = OldT.Diameter / 2.54
                        NewT.ClosestDiameter = OldT.ClosestDiameter / 2.54
                        NewT.Delta = OldT.Delta / 2.54
                        NewT.ZOffset = OldT.ZOffset / 2.54
                        NewT.Feed = OldT.Feed / 0.0254
                        NewT.Retract = OldT.Retract / 0.0254
                        NewT.TableFeed = OldT.TableFeed / 0.0254
                    Case "mils"
                        NewT.Diameter = OldT.Diameter / 0.00254
                        NewT.ClosestDiameter = OldT.ClosestDiameter / 0.00254
                        NewT.Delta = OldT.Delta / 0.00254
                        NewT.ZOffset = OldT.ZOffset / 0.00254
                        NewT.Feed = OldT.Feed / 0.0254
                        NewT.Retract = OldT.Retract / 0.0254
                        NewT.TableFeed = OldT.TableFeed / 0.0254
                    Case "mm"
                        NewT.Diameter = 10 * OldT.Diameter
                        NewT.ClosestDiameter = 10 * OldT.ClosestDiameter
                        NewT.Delta = 10 * OldT.Delta
                        NewT.ZOffset = 10 * OldT.ZOffset
                        NewT.Feed = OldT.Feed
                        NewT.Retract = OldT.Retract
                        NewT.TableFeed = OldT.TableFeed
                    Case "cm"
                        NewT.Diameter = OldT.Diameter
                        NewT.ClosestDiameter = OldT.ClosestDiameter
                        NewT.Delta = OldT.Delta
                        NewT.ZOffset = OldT.ZOffset
                        NewT.Feed = OldT.Feed
                        NewT.Retract = OldT.Retract
                        NewT.TableFeed = OldT.TableFeed
                End Select
            Case Else
                ' An OldT unit outside the four handled ones returns NewT with Units set to
                ' "Error" and nothing copied from OldT.
                strMessage = "Additional cases need to be handled in Common.vb; ConvertSingleToolUnits"
                strCaption = "Alert to Programmer!"
                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                NewT.Units = "Error"
                Return NewT
        End Select
        ' These values do not depend on units, so they are copied for every handled OldT unit.
        NewT.DrillCount = OldT.DrillCount
        NewT.Speed = OldT.Speed
        NewT.MaxHits = OldT.MaxHits
        NewT.NumberOfDrillsRequired = OldT.NumberOfDrillsRequired
        NewT.RoutCount = OldT.RoutCount
        NewT.ToolNumber = OldT.ToolNumber
        NewT.Type = OldT.Type
        Return NewT
    End Function

    ''' <summary>
    ''' Returns the first tool, in collection order, whose DrillCount and RoutCount are both 0. If
    ''' no tool qualifies, a newly constructed ToolInfo is returned.
    ''' </summary>
    Friend Function FindFirstUnusedToolNumber(ByVal ctiToolInfo As Collection(Of ToolInfo)) As ToolInfo
        Dim tsiReturn As New ToolInfo
        For Each tsiCurrentTool As ToolInfo In ctiToolInfo
            If tsiCurrentTool.DrillCount = 0 AndAlso tsiCurrentTool.RoutCount = 0 Then
                tsiReturn = tsiCurrentTool
                Exit For
            End If
        Next tsiCurrentTool
        Return tsiReturn
    End Function

    ''' <summary>
    ''' Writes the byte array to the path, creating or truncating the file. Any exception is shown
    ''' in a message box and not rethrown, so callers cannot see a failed write.
    ''' </summary>
    Private Sub WriteArrayToFile(ByVal abyte() As Byte, ByVal strFileNameToSave As String)
        Dim streamMemory As System.IO.MemoryStream = Nothing
        Try
            streamMemory = New System.IO.MemoryStream(abyte)
            ' The file is written straight from abyte; the MemoryStream is only created and then
            ' closed in Finally.
            Using streamFile As New System.IO.FileStream(strFileNameToSave, IO.FileMode.Create, IO.FileAccess.Write)
                streamFile.Write(abyte, 0, abyte.Length)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            If streamMemory IsNot Nothing Then streamMemory.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Updates a row selection for a Shift- or Control-click, then returns the same collection
    ''' sorted ascending. Shift adds every index from the previous click to the new one, inclusive,
    ''' in either direction. Control toggles the clicked index. Any other string only sorts. For
    ''' example, a selection of {5} with a Shift-click from 5 to 2 adds 4, 3 and 2, giving {2, 3, 4,
    ''' 5}.
    ''' </summary>
    Friend Function GetSelectedRowIndecies(ByVal cintSelectedRowIndecies As Collection(Of Integer), ByVal intPreviousLabelIndexClicked As Integer, ByVal intNewLabelIndexClicked As Integer, ByVal strShiftOrControl As String) As Collection(Of Integer)
        Select Case strShiftOrControl
            Case "Shift"
                ' Clicking the same index with Shift returns at once, so the collection is not
                ' re-sorted on this path.
                If intPreviousLabelIndexClicked = intNewLabelIndexClicked Then Return cintSelectedRowIndecies
                If intPreviousLabelIndexClicked < intNewLabelIndexClicked Then
                    For intCurrentIndex As Integer = intPreviousLabelIndexClicked To intNewLabelIndexClicked
                        If Not cintSelectedRowIndecies.Contains(intCurrentIndex) Then cintSelectedRowIndecies.Add(intCurrentIndex)
                    Next intCurrentIndex
                End If
                ' After an ascending range, this exits, so the descending loop below runs only
                ' when the previous index is greater than the new one.
                If intPreviousLabelIndexClicked <= intNewLabelIndexClicked Then Exit Select
                For intCurrentIndex As Integer = intPreviousLabelIndexClicked To intNewLabelIndexClicked Step -1
                    If Not cintSelectedRowIndecies.Contains(intCurrentIndex) Then cintSelectedRowIndecies.Add(intCurrentIndex)
                Next intCurrentIndex
            Case "Control"
                ' Control-clicking an index that is already selected removes it; otherwise it is
                ' added.
                If cintSelectedRowIndecies.Contains(intNewLabelIndexClicked) Then
                    Dim intIndexOf_intNewLabelIndexClicked As Integer = cintSelectedRowIndecies.IndexOf(intNewLabelIndexClicked)
                    cintSelectedRowIndecies.RemoveAt(intIndexOf_intNewLabelIndexClicked)
                ElseIf Not cintSelectedRowIndecies.Contains(intNewLabelIndexClicked) Then
                    cintSelectedRowIndecies.Add(intNewLabelIndexClicked)
                End If
        End Select

        ' Copying to an array and sorting it puts the indices in ascending order. The collection
        ' is then cleared and refilled, so the caller's collection object itself ends up sorted.
        Dim intTempIndecies(cintSelectedRowIndecies.Count - 1) As Integer
        For intCurrentIndex As Integer = 0 To cintSelectedRowIndecies.Count - 1
            intTempIndecies(intCurrentIndex) = cintSelectedRowIndecies(intCurrentIndex)
        Next
        Array.Sort(intTempIndecies)
        ' The Count check guards only the Clear; the refill loop runs zero times when the array is
        ' empty.
        If cintSelectedRowIndecies.Count <> 0 Then cintSelectedRowIndecies.Clear()
        For intCurrentIndex As Integer = 0 To intTempIndecies.GetUpperBound(0)
            cintSelectedRowIndecies.Add(intTempIndecies(intCurrentIndex))
        Next
        Return cintSelectedRowIndecies
    End Function

    ''' <summary>
    ''' Returns the indices of tools whose Type is not "?" and whose DrillCount or RoutCount is
    ''' nonzero. Placeholders from GetDefaultToolInfo, which have Type "?", are never included.
    ''' </summary>
    Friend Function GetUsedRows(ByVal cToolInfo As Collection(Of ToolInfo)) As Collection(Of Integer)
        Dim cintUsedRows As New Collection(Of Integer)
        For intCurrentRow As Integer = 0 To cToolInfo.Count - 1
            Dim tsiCurrentRow As ToolInfo = cToolInfo(intCurrentRow)
            ' A "?" type excludes the row even if it has counts.
            If tsiCurrentRow.Type <> "?" Then
                Dim blnRowIsUsed As Boolean = False
                If tsiCurrentRow.DrillCount <> 0 Then blnRowIsUsed = True
                If tsiCurrentRow.RoutCount <> 0 Then blnRowIsUsed = True
                If blnRowIsUsed Then cintUsedRows.Add(intCurrentRow)
            End If
        Next intCurrentRow
        Return cintUsedRows
    End Function

    ''' <summary>
    ''' Finds the largest value by padding each one to at least three digits and sorting the results
    ''' as text. For values from 0 to 999, text order then matches number order: {7, 42, 120} become
    ''' "007", "042", "120", so 120 is returned. The collection needs at least one value.
    ''' </summary>
    Friend Function GetHighestIntegerInCollection(ByVal cintIntegers As Collection(Of Integer)) As Integer
        Dim strConvertedValue As String = ""
        Dim intCurrentValue As Integer = -1
        Dim strConvertedValues(cintIntegers.Count - 1) As String
        For intIndex As Integer = 0 To cintIntegers.Count - 1
            intCurrentValue = cintIntegers(intIndex)
            ' Below 10 gets two leading zeros and below 100 gets one, so 7 becomes "007" and 42
            ' becomes "042".
            Select Case intCurrentValue
                Case Is < 10
                    strConvertedValue = "00" + intCurrentValue.ToString
                Case Is < 100
                    strConvertedValue = "0" + intCurrentValue.ToString
                Case Else
                    strConvertedValue = intCurrentValue.ToString
            End Select
            strConvertedValues(intIndex) = strConvertedValue
        Next intIndex
        Array.Sort(strConvertedValues)
        ' The last string after sorting is the largest, and CInt drops the padding zeros: "007"
        ' becomes 7.
        Return CInt(strConvertedValues(strConvertedValues.GetUpperBound(0)))
    End Function

End Class
