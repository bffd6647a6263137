''' <summary>The feed and speed profile editor, opened from ToolCodes as a user opens it.</summary>
Public Class FeedAndSpeedEditorTests

    ''' <summary>Opens ToolCodes, then the editor, and runs work in it before OK.</summary>
    Private Sub InEditor(ByVal work As Action(Of EditFeedAndSpeedProfiles))
        ' ToolCodes opens on a FakeHost with the three-tool table. The editor is modal, so its
        ' answer must be queued before the click that opens it. PerformClick returns only after
        ' that answer has run work and clicked OK.
        Using frm As ToolCodes = Open(New FakeHost)
            Answer(Of EditFeedAndSpeedProfiles)(Sub(f)
                                                    work(f)
                                                    f.btnOK.PerformClick()
                                                End Sub)
            frm.btnEditFeedAndSpeedProfiles.PerformClick()
        End Using
    End Sub

    Private Function Diameters(ByVal f As EditFeedAndSpeedProfiles) As String()
        ' Labels are ordered by the number after the underscore, read as an integer, so
        ' lblDiameter_10 follows lblDiameter_9 rather than lblDiameter_1.
        Return f.pnlToolRows.Controls.Cast(Of Control).Where(Function(c) c.Name.StartsWith("lblDiameter_")).
            OrderBy(Function(c) CInt(c.Name.Split("_"c)(1))).Select(Function(c) c.Text).ToArray
    End Function

    Private Sub ClickRow(ByVal f As EditFeedAndSpeedProfiles, ByVal strDiameter As String)
        ' Clicks the first diameter label with exactly that text, which selects its row. The text
        ' must match the label's formatting, such as "0.0135".
        Raise(f.pnlToolRows.Controls.Cast(Of Control).First(Function(c) c.Name.StartsWith("lblDiameter_") AndAlso c.Text = strDiameter), "OnClick", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub SelectedProfileIsLoadedAndItsRowsAddedUpdatedAndDeleted()
        RunUI(Sub()
                  FreshFolders()
                  Dim astrLoaded() As String = Nothing, astrAdded() As String = Nothing, strFeed As String = "", astrDeleted() As String = Nothing, strTableFeed As String = ""
                  Dim intAfterDeleteAll As Integer = -1, blnUpdateAfterDeleteAll As Boolean = True, astrFirst() As String = Nothing
                  InEditor(Sub(f)
                               ' Selecting a name in the list loads that profile; after OK the
                               ' setting holds it, as checked below.
                               f.cboSelectExistingProfile.SelectedItem = "FR4_HITG"
                               astrLoaded = Diameters(f)
                               ' With 0.0135 selected, only the diameter and table feed are typed
                               ' before Add New. The new row is checked below to sit at index 5 of
                               ' the list, with table feed 7.
                               ClickRow(f, "0.0135")
                               f.txtDiameter.Text = "0.033"
                               f.txtTableFeed.Text = "7"
                               ' The added drill is the selected row for the updates below.
                               f.btnAddNew.PerformClick()
                               astrAdded = Diameters(f)
                               ' A row's labels share its index, so the table feed label of the
                               ' added drill is found from the position of 0.033 in the diameter
                               ' list.
                               strTableFeed = f.pnlToolRows.Controls("lblTableFeed_" & Array.IndexOf(astrAdded, "0.033")).Text
                               f.txtFeed.Text = "55"
                               ' 99999999999 is past the Integer maximum of 2147483647, and the
                               ' update brings up a message box that the OK queued just before
                               ' closes. Feed is read as 55 only after the second update, with
                               ' speed 146.
                               f.txtSpeed.Text = "99999999999"
                               AnswerMessageBox()
                               f.btnUpdateSelected.PerformClick()
                               f.txtSpeed.Text = "146"
                               f.btnUpdateSelected.PerformClick()
                               strFeed = f.pnlToolRows.Controls("lblFeed_" & Array.IndexOf(Diameters(f), "0.033")).Text
                               ' The second click finds nothing selected.
                               f.btnDeleteSelected.PerformClick()
                               f.btnDeleteSelected.PerformClick()
                               astrDeleted = Diameters(f)
                               ' Delete All asks first, and the queued Yes confirms it; the list
                               ' is then empty.
                               ClickRow(f, "0.02")
                               AnswerMessageBox("Yes")
                               f.btnDeleteAll.PerformClick()
                               intAfterDeleteAll = Diameters(f).Length
                               ' All seven boxes get 5, and the max hits box is left as when a
                               ' user tabs out. With no row to update, Update stays disabled,
                               ' while Add New makes "5" the only row.
                               For Each txt As TextBox In {f.txtDiameter, f.txtFeed, f.txtSpeed, f.txtRetract, f.txtZOffset, f.txtTableFeed, f.txtMaxHits}
                                   txt.Text = "5"
                               Next
                               Raise(f.txtMaxHits, "OnLeave", EventArgs.Empty)
                               blnUpdateAfterDeleteAll = f.btnUpdateSelected.Enabled
                               f.btnAddNew.PerformClick()
                               astrFirst = Diameters(f)
                           End Sub)
                  ' These checks run after the editor closed with OK and ToolCodes was disposed.
                  Assert.Equal("FR4_HITG", My.Settings.FeedAndSpeedProfileFileName)
                  Assert.Equal(12, astrLoaded.Length)
                  Assert.Equal({"0.0135", "0.02"}, astrLoaded.Take(2).ToArray)
                  ' Worked out: the loaded list with 0.033 put in after its fifth entry, so the
                  ' added drill is at index 5.
                  Assert.Equal(astrLoaded.Take(5).Concat({"0.033"}).Concat(astrLoaded.Skip(5)).ToArray, astrAdded)
                  Assert.Equal({"55", "7"}, {strFeed, strTableFeed})
                  Assert.Equal(astrLoaded, astrDeleted)
                  Assert.Equal(0, intAfterDeleteAll)
                  Assert.False(blnUpdateAfterDeleteAll)
                  Assert.Equal({"5"}, astrFirst)
              End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheProfileAndSaveAsANewOne()
        RunUI(Sub()
                  Dim strDir As String = FreshFolders()
                  ' Save As is given the full name, including its .fsp extension.
                  Dim strNew As String = Path.Combine(My.Settings.FeedAndSpeedProfilesDirectory, "Mine.fsp")
                  InEditor(Sub(f)
                               ' FR4_10 is the profile FreshFolders names, so this Save writes
                               ' FR4_10.fsp; an OK answer is queued for the message box that
                               ' follows.
                               ClickRow(f, "0.0135")
                               f.txtFeed.Text = "42"
                               f.btnUpdateSelected.PerformClick()
                               AnswerMessageBox()
                               f.btnSave.PerformClick()
                               ' Save As answers, in order, the Save dialog with strNew and then
                               ' one message box. Afterwards Mine is the current profile, so the
                               ' Save after the feed of 43 writes Mine.fsp, and FR4_10.fsp keeps
                               ' 42.
                               AnswerFileDialog(strNew)
                               AnswerMessageBox()
                               f.btnSaveAs.PerformClick()
                               f.txtFeed.Text = "43"
                               f.btnUpdateSelected.PerformClick()
                               AnswerMessageBox()
                               f.btnSave.PerformClick()
                           End Sub)
                  ' The first line read is the header and the second is the 0.0135 row, whose feed
                  ' is its second field.
                  Dim astrLines() As String = File.ReadAllLines(Path.Combine(My.Settings.FeedAndSpeedProfilesDirectory, "FR4_10.fsp"))
                  Assert.True(New Common().HeaderMatches(astrLines(0), "|"c))
                  Assert.StartsWith("0.0135|42|", astrLines(1))
                  Assert.Equal("Mine", My.Settings.FeedAndSpeedProfileFileName)
                  Assert.StartsWith("0.0135|43|", File.ReadAllLines(strNew)(1))
                  ' The name given already ends in .fsp, and no second extension is added to it.
                  Assert.False(File.Exists(strNew & ".fsp"))
              End Sub)
    End Sub

    <Fact>
    Public Sub BrowseImportsAProfileWithTheStandardHeader()
        RunUI(Sub()
                  Dim strDir As String = FreshFolders()
                  Dim strImport As String = Path.Combine(strDir, "Imported.fsp")
                  ' These are the standard names, with mm and m/min units and no culture entry.
                  ' The header still matches, so the import goes ahead without the column dialog,
                  ' for which no answer is queued.
                  Dim strHeader As String = "DIAMETER|FEED|SPEED|RETRACT|ZOFFSET|TABLEFEED|MAXHITS|UNITS_DIAMETER=mm|UNITS_FEED=( m / min )"
                  File.WriteAllLines(strImport, {strHeader, "0.02|80|90|400|0.004|0|700", "0.05|60|70|400|0.004|0|900"})
                  Dim strSelected As String = ""
                  Dim astrShown() As String = Nothing
                  InEditor(Sub(f)
                               ' FR4_10.fsp is read before Browse so that the check below shows
                               ' the import leaves it unchanged.
                               strSelected = File.ReadAllText(Path.Combine(My.Settings.FeedAndSpeedProfilesDirectory, "FR4_10.fsp"))
                               ' Browse answers a file dialog with strImport and one message box.
                               ' Then the imported rows are shown, Imported becomes the current
                               ' profile, and Imported.fsp is written to the profile folder with a
                               ' header that begins as the imported one does.
                               AnswerFileDialog(strImport)
                               AnswerMessageBox()
                               f.btnBrowse.PerformClick()
                               astrShown = Diameters(f)
                           End Sub)
                  Assert.Equal({"0.02", "0.05"}, astrShown)
                  Assert.Equal("Imported", My.Settings.FeedAndSpeedProfileFileName)
                  Assert.StartsWith(strHeader, File.ReadAllLines(Path.Combine(My.Settings.FeedAndSpeedProfilesDirectory, "Imported.fsp"))(0))
                  Assert.Equal(strSelected, File.ReadAllText(Path.Combine(My.Settings.FeedAndSpeedProfilesDirectory, "FR4_10.fsp")))
              End Sub)
    End Sub

    ''' <summary>Clicks the labels of columns 0 to 5 and sets them as diameter, speed, feed, retract, Z offset and max hits.</summary>
    Private Sub AssignColumns(ByVal co As ColumnOrganizer, ByVal pnl As Panel, ByVal strLabel As String)
        ' Each label index is paired with the button that assigns it. The file used below has the
        ' columns Size, RPM, Feed, Up, Z and Hits, so speed is at 1 and feed at 2.
        For Each kv In {New With {.Col = 0, .Btn = co.btnSetDiameterColumn}, New With {.Col = 1, .Btn = co.btnSetSpeedColumn},
                        New With {.Col = 2, .Btn = co.btnSetFeedColumn}, New With {.Col = 3, .Btn = co.btnSetRetractColumn},
                        New With {.Col = 4, .Btn = co.btnSetZOffsetColumn}, New With {.Col = 5, .Btn = co.btnSetMaxHitsColumn}}
            Raise(pnl.Controls(strLabel & kv.Col), "OnClick", EventArgs.Empty)
            kv.Btn.PerformClick()
        Next
    End Sub

    <Fact>
    Public Sub BrowseOrganizesTheColumnsOfAnotherFileWithANewSeparator()
        RunUI(Sub()
                  Dim strDir As String = FreshFolders()
                  Dim strImport As String = Path.Combine(strDir, "drills.csv")
                  Dim strSaved As String = Path.Combine(My.Settings.FeedAndSpeedProfilesDirectory, "Drills.fsp")
                  ' The file is semicolon-separated, with a non-standard header row, speed before
                  ' feed, and no table feed column.
                  File.WriteAllLines(strImport, {"Size;RPM;Feed;Up;Z;Hits", "0.5;120;1.5;10;0.1;800", "0.8;100;2.5;10;0.1;900"})
                  ' "|" is already in the separator list that FreshFolders sets, and Handled is
                  ' checked to be true after the dialog closes, so this key was refused. The
                  ' message box queued just before it is answered OK.
                  Dim keaListed As New KeyPressEventArgs("|"c)
                  InEditor(Sub(f)
                               AnswerFileDialog(strImport)
                               ' The separator dialog opens from within the column organizer's
                               ' answer, so its own answer is queued inside that one, before the
                               ' organizer steps that lead to it.
                               Answer(Of ColumnOrganizer)(Sub(co)
                                                              Answer(Of SetSeparationCharacter)(Sub(ssc)
                                                                                                    AnswerMessageBox()
                                                                                                    Raise(ssc.txtSeparationCharacter, "OnKeyPress", keaListed)
                                                                                                    ' Typed, deleted and typed again.
                                                                                                    Raise(ssc.txtSeparationCharacter, "OnKeyPress", New KeyPressEventArgs(";"c))
                                                                                                    Raise(ssc.txtSeparationCharacter, "OnKeyPress", New KeyPressEventArgs(";"c))
                                                                                                    ' After the key presses, the box is set to ";"
                                                                                                    ' directly before OK, and the setting then reads ";"
                                                                                                    ' as checked below.
                                                                                                    ssc.txtSeparationCharacter.Text = ";"
                                                                                                    ssc.btnOK.PerformClick()
                                                                                                End Sub)
                                                              co.cboSeparationCharacter.SelectedIndex = 0
                                                              co.cboUnits_DiameterZOffset.SelectedItem = "mm"
                                                              co.cboUnits_FeedRetract.SelectedItem = "( m / min )"
                                                              ' The labels of the header row are clicked, since
                                                              ' this file has a header.
                                                              AssignColumns(co, co.pnlHeader, "lblHeader_")
                                                              co.btnOK.PerformClick()
                                                          End Sub)
                               ' After the organizer's OK, a Save dialog takes strSaved, and two
                               ' message boxes follow, each answered OK.
                               AnswerFileDialog(strSaved)
                               AnswerMessageBox()
                               AnswerMessageBox()
                               f.btnBrowse.PerformClick()
                           End Sub)
                  Assert.True(keaListed.Handled)
                  Assert.Equal(";", My.Settings.SeparationCharacter.ToString)
                  Dim astrLines() As String = File.ReadAllLines(strSaved)
                  Assert.Contains("UNITS_DIAMETER=mm|UNITS_FEED=( m / min )", astrLines(0))
                  ' Worked row: "0.5;120;1.5;10;0.1;800" is written as "0.5|1.5|120|10|0.1|0|800".
                  ' The standard order puts feed before speed, the unmapped table feed becomes 0,
                  ' and "|" separates the saved fields even though ";" was used for reading.
                  Assert.Equal({"0.5|1.5|120|10|0.1|0|800", "0.8|2.5|100|10|0.1|0|900"}, astrLines.Skip(1).ToArray)
              End Sub)
    End Sub

    <Fact>
    Public Sub ColumnOrganizer_FileWithoutHeaderIsMappedAndAShortRowIsReported()
        RunUI(Sub()
                  FreshFolders()
                  ' ";" is added to the list so that the combo box can select it.
                  My.Settings.SeparationCharacters.Add(";")
                  Dim adblRead() As Double = Nothing, blnOpen As Boolean = False
                  Answer(Of ColumnOrganizer)(Sub(co)
                                                 ' With no header row, the labels of the first data
                                                 ' row, lblFirstRow_n, are the ones clicked.
                                                 co.optHeaders_No.Checked = True
                                                 co.cboSeparationCharacter.SelectedItem = ";"
                                                 AssignColumns(co, co.pnlFirstRow, "lblFirstRow_")
                                                 ' The third row has only five fields. OK reports it
                                                 ' in a message box and the organizer stays open,
                                                 ' holding the diameters of the two rows before it,
                                                 ' so Cancel is what closes it.
                                                 AnswerMessageBox()
                                                 co.btnOK.PerformClick()
                                                 adblRead = co.ToolInformation.Select(Function(t) t.Diameter).ToArray
                                                 blnOpen = co.Visible
                                                 co.btnCancel.PerformClick()
                                             End Sub)
                  ' The organizer is shown on its own, with its data set before ShowDialog; the
                  ' answer queued above runs once it is visible.
                  Using co As New ColumnOrganizer
                      co.DrillInfoData = New Collection(Of String) From {"0.5;120;1.5;10;0.1;800", "0.8;100;2.5;10;0.1;900", "0.9;100;2.5;10;0.1"}
                      co.ShowDialog()
                  End Using
                  Assert.Equal({0.5, 0.8}, adblRead)
                  Assert.True(blnOpen)
              End Sub)
    End Sub

    <Fact>
    Public Sub ChangeFolderCopiesTheProfilesAndUsesTheNewFolder()
        RunUI(Sub()
                  Dim strDir As String = FreshFolders()
                  Dim strNewDir As String = Path.Combine(strDir, "moved")
                  ' The target folder exists before the change.
                  Directory.CreateDirectory(strNewDir)
                  Dim astrListed() As String = Nothing
                  InEditor(Sub(f)
                               ' The change goes through a message box, a file dialog given a file
                               ' name inside the new folder, and a Yes. Afterwards the setting
                               ' names that folder and the four profiles are there, FR4_10.fsp
                               ' among them.
                               AnswerMessageBox()
                               AnswerFileDialog(Path.Combine(strNewDir, "any.fsp"))
                               AnswerMessageBox("Yes")
                               f.btnChangeSpeedAndFeedProfileDirectory.PerformClick()
                               ' Names are sorted so that the check does not depend on the list's
                               ' order.
                               astrListed = f.cboSelectExistingProfile.Items.Cast(Of String).OrderBy(Function(n) n).ToArray
                           End Sub)
                  Assert.Equal(strNewDir, My.Settings.FeedAndSpeedProfilesDirectory)
                  Assert.Equal({"FR4_02_to_04", "FR4_06_to_08", "FR4_10", "FR4_HITG"}, astrListed)
                  Assert.True(File.Exists(Path.Combine(strNewDir, "FR4_10.fsp")))
              End Sub)
    End Sub

End Class

''' <summary>The drill etch profile editor, opened from ToolCodes as a user opens it.</summary>
Public Class DrillEtchEditorTests

    ''' <summary>
    ''' frmSeen runs after the editor has closed and before ToolCodes is disposed, so it can read
    ''' what ToolCodes shows after OK.
    ''' </summary>
    Private Sub InEditor(ByVal work As Action(Of EditDrillEtchProfiles), Optional ByVal frmSeen As Action(Of ToolCodes) = Nothing)
        Using frm As ToolCodes = Open(New FakeHost)
            Answer(Of EditDrillEtchProfiles)(Sub(f)
                                                 work(f)
                                                 f.btnOK.PerformClick()
                                             End Sub)
            frm.btnEditDrillEtchProfiles.PerformClick()
            If frmSeen IsNot Nothing Then frmSeen(frm)
        End Using
    End Sub

    ''' <summary>Each row as "range=factor".</summary>
    Private Function Rows(ByVal f As EditDrillEtchProfiles) As String()
        ' Pairs each range label lblDR_n with the factor label lblEF_n of the same n, in numeric
        ' order of n, giving for example "0.0010-0.0295=0.0020".
        Return f.pnlLeft.Controls.Cast(Of Control).Where(Function(c) c.Name.StartsWith("lblDR_")).
            OrderBy(Function(c) CInt(c.Name.Split("_"c)(1))).
            Select(Function(c) c.Text & "=" & f.pnlLeft.Controls("lblEF_" & c.Name.Split("_"c)(1)).Text).ToArray
    End Function

    Private Sub AddRange(ByVal f As EditDrillEtchProfiles, ByVal strMin As String, ByVal strMax As String, ByVal strFactor As String)
        f.txtMinimumSize.Text = strMin
        f.txtMaximumSize.Text = strMax
        f.txtEtchFactor.Text = strFactor
        ' Raise fires only the KeyPress handlers and types nothing, so the factor read is still
        ' the Text set above.
        Raise(f.txtEtchFactor, "OnKeyPress", New KeyPressEventArgs("0"c))
        f.btnAddRange.PerformClick()
    End Sub

    <Fact>
    Public Sub SelectedProfileLoadsAndConvertsUnits()
        RunUI(Sub()
                  FreshFolders()
                  Dim astrIn() As String = Nothing, astrMils() As String = Nothing, strNonPlated As String = "", astrFine() As String = Nothing, astrBack() As String = Nothing
                  Dim astrFromEmpty() As String = Nothing
                  ' Each line is minimum|maximum|factor|units. The first line, with 0.0 for both
                  ' sizes, holds the non-plated factor and is not listed as a range, as the single
                  ' Fine row checked below shows.
                  File.WriteAllText(Path.Combine(My.Settings.DrillEtchProfilesDirectory, "Fine.dep"), "0.0|0.0|0.02|mm" & vbCrLf & "0.1|0.5|0.03|mm" & vbCrLf)
                  ' A profile file with no lines at all.
                  File.WriteAllText(Path.Combine(My.Settings.DrillEtchProfilesDirectory, "Empty.dep"), "")
                  InEditor(Sub(f)
                               f.cboDrillEtchProfile.SelectedItem = "Default"
                               astrIn = Rows(f)
                               ' As with the arrow keys: no DropDown.
                               f.cboUnits.SelectedItem = "mils"
                               ' In mils, 0.0010 in shows as 1.0 and 0.0295 as 29.5, and the
                               ' non-plated factor shows 2.0; going back to in restores the first
                               ' texts.
                               astrMils = Rows(f)
                               strNonPlated = f.txtNonPlatedEtchFactor.Text
                               f.cboUnits.SelectedItem = "in"
                               astrBack = Rows(f)
                               f.cboDrillEtchProfile.SelectedItem = "Fine"
                               ' Fine is in mm and shows two decimals: 0.10-0.50=0.03.
                               astrFine = Rows(f)
                               ' A profile with no entries: units change, then the first range is a row.
                               f.cboDrillEtchProfile.SelectedItem = "Empty"
                               f.cboUnits.SelectedItem = "mils"
                               AddRange(f, "10", "20", "2")
                               astrFromEmpty = Rows(f)
                           End Sub)
                  ' Default in inches: three ranges whose bounds sit 0.0001 apart, shown to four
                  ' decimals.
                  Assert.Equal({"0.0010-0.0295=0.0020", "0.0296-0.0625=0.0030", "0.0626-0.2500=0.0040"}, astrIn)
                  Assert.Equal({"1.0-29.5=2.0", "29.6-62.5=3.0", "62.6-250.0=4.0"}, astrMils)
                  Assert.Equal("2.0", strNonPlated)
                  Assert.Equal(astrIn, astrBack)
                  Assert.Equal({"0.10-0.50=0.03"}, astrFine)
                  Assert.Equal({"10.0-20.0=2.0"}, astrFromEmpty)
              End Sub)
    End Sub

    <Fact>
    Public Sub RangesAreAddedUnlessTheyOverlapAndEditedSelectedOrAll()
        RunUI(Sub()
                  FreshFolders()
                  Dim astrAdded() As String = Nothing, astrOverlap() As String = Nothing, astrApplied() As String = Nothing
                  Dim astrUpdated() As String = Nothing, astrDeleted() As String = Nothing, astrDeletedAll() As String = Nothing, astrFromZero() As String = Nothing
                  InEditor(Sub(f)
                               f.cboDrillEtchProfile.SelectedItem = "Default"
                               ' 0.26-0.3 is added after the last Default range and shown as
                               ' 0.2600-0.3000, making four rows.
                               AddRange(f, "0.26", "0.3", "0.005")
                               astrAdded = Rows(f)
                               ' Overlaps the last range, 0.2600-0.3000.
                               AnswerMessageBox()
                               AddRange(f, "0.28", "0.4", "0.006")
                               ' The overlapping range is refused after its message box, so the
                               ' rows equal those before.
                               astrOverlap = Rows(f)
                               f.txtEtchFactor.Text = "0.001"
                               ' Apply to All sets every row's factor to 0.001.
                               f.btnApplyToAll.PerformClick()
                               astrApplied = Rows(f)
                               ' Clicking the range label and then the factor label of row 1
                               ' leaves that row selected, and the update changes only its factor,
                               ' to 0.007.
                               Raise(f.pnlLeft.Controls("lblDR_1"), "OnClick", EventArgs.Empty)
                               Raise(f.pnlLeft.Controls("lblEF_1"), "OnClick", EventArgs.Empty)
                               f.txtEtchFactor.Text = "0.007"
                               f.btnUpdateSelected.PerformClick()
                               astrUpdated = Rows(f)
                               ' A click on row 0 replaces the earlier selection of row 1, so
                               ' Delete Selected removes row 0 alone and row 1's 0.007 stays.
                               Raise(f.pnlLeft.Controls("lblDR_0"), "OnClick", EventArgs.Empty)
                               f.btnDeleteSelected.PerformClick()
                               astrDeleted = Rows(f)
                               ' No answer is queued for Delete All here, so it clears the rows
                               ' without a dialog.
                               f.btnDeleteAll.PerformClick()
                               astrDeletedAll = Rows(f)
                               ' After Delete All a range may start at 0, shown as 0.0000-0.0100.
                               AddRange(f, "0", "0.01", "0.002")
                               astrFromZero = Rows(f)
                           End Sub)
                  Assert.Equal("0.2600-0.3000=0.0050", astrAdded.Last)
                  Assert.Equal(4, astrAdded.Length)
                  Assert.Equal(astrAdded, astrOverlap)
                  Assert.All(astrApplied, Sub(r) Assert.EndsWith("=0.0010", r))
                  Assert.Equal("0.0296-0.0625=0.0070", astrUpdated(1))
                  Assert.Equal({"0.0296-0.0625=0.0070", "0.0626-0.2500=0.0010", "0.2600-0.3000=0.0010"}, astrDeleted)
                  Assert.Empty(astrDeletedAll)
                  Assert.Equal({"0.0000-0.0100=0.0020"}, astrFromZero)
              End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheProfileSaveAsANewOneAndOKSelectsItInToolCodes()
        RunUI(Sub()
                  FreshFolders()
                  Dim strDefault As String = Path.Combine(My.Settings.DrillEtchProfilesDirectory, "Default.dep")
                  Dim strOther As String = Path.Combine(My.Settings.DrillEtchProfilesDirectory, "Other.dep")
                  Dim strNew As String = Path.Combine(My.Settings.DrillEtchProfilesDirectory, "Thin.dep")
                  Dim strSelected As String = "", strDefaultText As String = ""
                  InEditor(Sub(f)
                               ' Default.dep is read at the start so the check below shows that
                               ' neither save wrote to it.
                               strDefaultText = File.ReadAllText(strDefault)
                               ' Other.dep is written while the editor is open, and
                               ' PopulateDrillEtchProfileNames reloads the list so that Other can
                               ' be selected.
                               File.WriteAllLines(strOther, {"0.0|0.0|0.002|in", "0.001|0.0295|0.002|in"})
                               f.PopulateDrillEtchProfileNames()
                               f.cboDrillEtchProfile.SelectedItem = "Other"
                               ' Save writes the new non-plated factor into Other.dep's first
                               ' line, 0.0|0.0|0.005|in.
                               f.txtNonPlatedEtchFactor.Text = "0.005"
                               AnswerMessageBox()
                               f.btnSave.PerformClick()
                               ' Apply to All changes only the range factors. Minimum 1 and
                               ' maximum 2 are ignored, and the non-plated line keeps 0.005, as
                               ' Thin.dep shows below.
                               f.txtEtchFactor.Text = "0.001"
                               f.txtMinimumSize.Text = "1"
                               f.txtMaximumSize.Text = "2"
                               Raise(f.txtEtchFactor, "OnKeyPress", New KeyPressEventArgs("1"c))
                               f.btnApplyToAll.PerformClick()
                               ' Save As takes Thin.dep from the file dialog and closes one
                               ' message box. Thin becomes the setting, and after OK ToolCodes
                               ' shows it as selected.
                               AnswerFileDialog(strNew)
                               AnswerMessageBox()
                               f.btnSaveAs.PerformClick()
                           End Sub, Sub(frm) strSelected = CStr(frm.cboDrillEtchProfile.SelectedItem))
                  Assert.Equal(strDefaultText, File.ReadAllText(strDefault))
                  Assert.Equal("0.0|0.0|0.005|in", File.ReadAllLines(strOther)(0))
                  Assert.Equal({"0.0|0.0|0.005|in", "0.001|0.0295|0.001|in"}, File.ReadAllLines(strNew))
                  Assert.Equal("Thin", My.Settings.DrillEtchProfileFileName)
                  Assert.Equal("Thin", strSelected)
              End Sub)
    End Sub

End Class
