''' <summary>One test a ToolCodes job, through the form's own buttons and the host delegate.</summary>
Public Class ToolCodesJobTests

    <Fact>
    Public Sub SizeAndPlace_RestoredOnOpenAndSavedOnClose()
        RunUI(Sub()
                  FreshFolders()
                  ' The size and place are stored before the form opens, so the asserts below can
                  ' only pass if opening reads them from My.Settings.
                  My.Settings.MySize = New Drawing.Size(950, 720)
                  My.Settings.MyLocation = New Drawing.Point(30, 40)
                  Using frm As ToolCodes = Open(New FakeHost)
                      Assert.Equal(New Drawing.Size(950, 720), frm.Size)
                      Assert.Equal(New Drawing.Point(30, 40), frm.Location)
                      frm.Size = New Drawing.Size(1000, 760)
                      frm.Location = New Drawing.Point(5, 6)
                      ' Close has to run inside the Using block; the values it writes back are
                      ' checked against My.Settings once the form is disposed.
                      frm.Close()
                  End Using
                  Assert.Equal(New Drawing.Size(1000, 760), My.Settings.MySize)
                  Assert.Equal(New Drawing.Point(5, 6), My.Settings.MyLocation)
              End Sub)
    End Sub

    <Fact>
    Public Sub Help_TopicsAreInTheHelpFileWrittenOnOpen()
        RunUI(Sub()
                  FreshFolders()
                  Using frm As ToolCodes = Open(New FakeHost)
                      frm.btnHelp.PerformClick()
                  End Using
                  ' The help file is read as ASCII bytes, and only the topic file names are looked
                  ' for, so the test depends on those names appearing and not on the layout of the
                  ' file.
                  Dim strHelp As String = Text.Encoding.ASCII.GetString(File.ReadAllBytes(New Common().strHelpFileName))
                  For Each strTopic As String In {"Introduction.htm", "Transcoding_Tools.htm", "Editing_Feed_and_Speed_Profile.htm", "Column_Organizer_Menu.htm"}
                      Assert.Contains(strTopic, strHelp)
                  Next
              End Sub)
    End Sub

    <Fact>
    Public Sub Units_ChangeConvertsTheTable()
        RunUI(Sub()
                  FreshFolders()
                  Using frm As ToolCodes = Open(New FakeHost)
                      ' The DropDown event is raised by hand before the choice so that the form
                      ' records inches as the unit being converted from, as a user opening the
                      ' list would.
                      Raise(frm.cboUnits, "OnDropDown", EventArgs.Empty)
                      frm.cboUnits.SelectedItem = "mm"
                      ' Column 3 holds the diameter: 0.0315 in × 25.4 = 0.8001 shows as 0.80, and
                      ' 0.0120 in × 25.4 = 0.3048 shows as 0.30.
                      Assert.Equal({"0.80", "0.30"}, {Cell(frm, 0, 3), Cell(frm, 1, 3)})
                      Assert.Equal("Diameter" & vbCrLf & "(mm)", frm.dcDiameter.HeaderText)
                      ' A change with the arrow keys raises no DropDown and converts from the unit in effect.
                      frm.cboUnits.SelectedItem = "mils"
                      ' 0.80 mm ÷ 0.0254 = 31.496, shown as 31.5; the text would be different if
                      ' the form still converted from inches as though the value were 0.80 in.
                      Assert.Equal("31.5", Cell(frm, 0, 3))
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub FeedAndSpeedProfile_ChosenProfileFeedsFindClosest()
        RunUI(Sub()
                  FreshFolders()
                  Using frm As ToolCodes = Open(New FakeHost)
                      ' Choosing a profile in the combo should store its name with no extension in
                      ' My.Settings straight away, with no button press.
                      frm.cboFeedsAndSpeedsProfile.SelectedItem = "FR4_HITG"
                      Assert.Equal("FR4_HITG", My.Settings.FeedAndSpeedProfileFileName)
                      ' The expected values come from the profile file itself, taking the line for
                      ' the 0.0315 diameter, so the test follows whatever the file FreshFolders
                      ' wrote contains.
                      Dim astrRow() As String = File.ReadAllLines(Path.Combine(My.Settings.FeedAndSpeedProfilesDirectory, "FR4_HITG.fsp")).
                          First(Function(l) l.StartsWith("0.0315|")).Split("|"c)
                      frm.btnFindClosest.PerformClick()
                      ' Columns 6 and 7 hold the closest profile diameter and its difference, here
                      ' 0.0315 − 0.0315 = 0.0000; columns 8 and 9 copy that profile line's second
                      ' and third fields.
                      Assert.Equal({"0.0315", "0.0000", astrRow(1), astrRow(2)}, {Cell(frm, 0, 6), Cell(frm, 0, 7), Cell(frm, 0, 8), Cell(frm, 0, 9)})
                      ' T2 (0.0120) is below every profile diameter, so the smallest one is taken.
                      Assert.Equal({"0.0135", "0.0015"}, {Cell(frm, 1, 6), Cell(frm, 1, 7)})
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub DrillEtchProfile_ChosenProfileSwellsAndUnswellsUsedDrills()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  ' The profile is written before Open so the form's list of profiles includes it;
                  ' the line covering 0.01 to 0.1 adds 0.005, so T1 at 0.0315 should become
                  ' 0.0365.
                  File.WriteAllText(Path.Combine(My.Settings.DrillEtchProfilesDirectory, "Other.dep"), "0.0|0.0|0.001|in" & vbCrLf & "0.01|0.1|0.005|in" & vbCrLf)
                  Using frm As ToolCodes = Open(host)
                      frm.cboDrillEtchProfile.SelectedItem = "Other"
                      Assert.Equal("Other", My.Settings.DrillEtchProfileFileName)
                      ' The swell buttons show a message box, and its reply is arranged before the
                      ' click that shows it.
                      AnswerMessageBox()
                      frm.btnSwellDrills_Plus.PerformClick()
                      ' T1 is swelled; T2 is unused and T3 is a rout, so both stay.
                      Assert.Equal({"0.0365", "0.0120", "0.0930"}, {Cell(frm, 0, 3), Cell(frm, 1, 3), Cell(frm, 2, 3)})
                      ' The light yellow back colour marks a row whose values now differ from what
                      ' was read.
                      Assert.Equal(Drawing.Color.LightYellow, frm.dgToolCodes.Rows(0).DefaultCellStyle.BackColor)
                      ' The swelled diameter must reach the host in the table it receives, and not
                      ' only the grid.
                      Assert.Equal("0.0365", Field(LastTable(host), 1, "Diameter"))
                      AnswerMessageBox()
                      ' Minus takes off the same 0.005 using the same profile line, bringing T1
                      ' back to 0.0315.
                      frm.btnSwellDrills_Minus.PerformClick()
                      Assert.Equal("0.0315", Cell(frm, 0, 3))
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub SwellCheckBox_ClearedToolIsNotSwelled()
        RunUI(Sub()
                  FreshFolders()
                  Using frm As ToolCodes = Open(New FakeHost)
                      ' Mono shows the string "True" unchecked, so the first click only checks the box.
                      Raise(frm.dgToolCodes, "OnCellContentClick", New DataGridViewCellEventArgs(0, 0))
                      ' A second click clears the box; under Mono the first click only checks it.
                      Raise(frm.dgToolCodes, "OnCellContentClick", New DataGridViewCellEventArgs(0, 0))
                      ' Column 0 is the swell check box, and with it set to False the swell below
                      ' must leave T1 at 0.0315.
                      Assert.Equal("False", Cell(frm, 0, 0))
                      AnswerMessageBox()
                      frm.btnSwellDrills_Plus.PerformClick()
                      Assert.Equal("0.0315", Cell(frm, 0, 3))
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub EditSelected_OneToolTakesEveryField()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  Dim strTitle As String = ""
                  Using frm As ToolCodes = Open(host)
                      ' With one row selected the edit dialog's title names that single tool.
                      SelectRows(frm, 0)
                      ' The reply is arranged before the click that opens ToolSettings: only Feed
                      ' is typed, so the other fields must keep the tool's current values.
                      Answer(Of ToolSettings)(Sub(f)
                                                  strTitle = f.Text
                                                  f.txtFeed.Text = "90"
                                                  f.btnOK.PerformClick()
                                              End Sub)
                      frm.btnEditSelected.PerformClick()
                  End Using
                  Assert.Equal("Tool Settings (T1)", strTitle)
                  Dim xml As Xml.XmlDocument = LastTable(host)
                  ' Feed takes the typed 90, while Diameter, Type and Speed keep T1's values of
                  ' 0.0315, Plated and 128.
                  Assert.Equal({"90", "0.0315", "Plated", "128"}, {Field(xml, 1, "Feed"), Field(xml, 1, "Diameter"), Field(xml, 1, "Type"), Field(xml, 1, "Speed")})
              End Sub)
    End Sub

    <Fact>
    Public Sub EditSelected_SeveralToolsFromTheContextMenuTakeOnlyTheFilledFields()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  Using frm As ToolCodes = Open(host)
                      ' Rows are selected out of order as 1 then 0, yet the tools sent are
                      ' reported as the range 1-2.
                      SelectRows(frm, 1, 0)
                      Answer(Of ToolSettings)(Sub(f)
                                                  f.txtSpeed.Text = "77"
                                                  f.btnOK.PerformClick()
                                              End Sub)
                      frm.tsmiEditToolSettings.PerformClick()
                  End Using
                  Dim xml As Xml.XmlDocument = LastTable(host)
                  ' Only the typed Speed is applied to the selected tools 1 and 2; tool 3 was not
                  ' selected and keeps 40.
                  Assert.Equal({"77", "77", "40"}, {Field(xml, 1, "Speed"), Field(xml, 2, "Speed"), Field(xml, 3, "Speed")})
                  ' SelectedToolRows lists the edited tools as the range 1-2.
                  Assert.Equal("1-2", xml.SelectSingleNode("//SelectedToolRows").InnerText)
                  ' Fields left empty in the dialog leave each tool unchanged, so T1 keeps Feed
                  ' 150 and T2 keeps Via and 0.012.
                  Assert.Equal({"150", "Via", "0.012"}, {Field(xml, 1, "Feed"), Field(xml, 2, "Type"), Field(xml, 2, "Diameter")})
              End Sub)
    End Sub

    <Fact>
    Public Sub EditSelected_DoubleClickOpensTheClickedTool()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  Dim strTitle As String = ""
                  Using frm As ToolCodes = Open(host)
                      ' Clearing the selection makes sure the dialog opened below comes from the
                      ' clicked row and not from any selection.
                      frm.dgToolCodes.ClearSelection()
                      Answer(Of ToolSettings)(Sub(f)
                                                  strTitle = f.Text
                                                  f.btnCancel.PerformClick()
                                              End Sub)
                      ' A header's text first, which opens nothing. Mono raises no event for it, so its handler is called.
                      GetType(ToolCodes).GetMethod("dgToolCodes_CellContentDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {frm.dgToolCodes, New DataGridViewCellEventArgs(1, -1)})
                      ' Row 1 is T2, so the title must name T2 rather than a selected or current
                      ' row.
                      Raise(frm.dgToolCodes, "OnCellContentDoubleClick", New DataGridViewCellEventArgs(1, 1))
                  End Using
                  Assert.Equal("Tool Settings (T2)", strTitle)
                  ' The dialog is cancelled, so no call tagged 1: may reach the host.
                  Assert.DoesNotContain(host.Calls, Function(c) c.StartsWith("1:"))
              End Sub)
    End Sub

    <Fact>
    Public Sub Type_ChangedInTheGridIsSent()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  Using frm As ToolCodes = Open(host)
                      ' Column 2 is the Type combo, and putting the current cell there before
                      ' BeginEdit makes EditingControl a ComboBox.
                      frm.dgToolCodes.CurrentCell = frm.dgToolCodes(2, 0)
                      frm.dgToolCodes.BeginEdit(True)
                      CType(frm.dgToolCodes.EditingControl, ComboBox).SelectedItem = "Tooling"
                  End Using
                  ' Just changing the editing combo's item, with no commit or close before the
                  ' form is disposed, is enough for the new Type to be sent.
                  Assert.Equal("Tooling", Field(LastTable(host), 1, "Type"))
              End Sub)
    End Sub

    <Fact>
    Public Sub ClearSelected_UnselectsEveryRow()
        RunUI(Sub()
                  FreshFolders()
                  Using frm As ToolCodes = Open(New FakeHost)
                      ' Two rows are selected so that clearing has more than one selection to
                      ' remove.
                      SelectRows(frm, 0, 2)
                      frm.btnClearSelected.PerformClick()
                      Assert.Equal(0, frm.dgToolCodes.SelectedRows.Count)
                      ' With nothing selected, Edit Selected turns off.
                      Assert.False(frm.btnEditSelected.Enabled)
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub DeleteUnused_YesReplacesTheListedToolsByPlaceholders()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  Dim astrListed() As String = Nothing
                  Using frm As ToolCodes = Open(host)
                      Answer(Of DeleteUnusedTools)(Sub(f)
                                                       ' Only row 0 of the dialog's panel is read; the
                                                       ' labels are named with a row index suffix.
                                                       astrListed = {f.pnlToolRows.Controls("lblToolNumber_0").Text, f.pnlToolRows.Controls("lblType_0").Text, f.pnlToolRows.Controls("lblDiameter_0").Text}
                                                       ' No second row exists, so T2 is the only unused
                                                       ' tool of the three.
                                                       Assert.Null(f.pnlToolRows.Controls("lblToolNumber_1"))
                                                       f.btnYes.PerformClick()
                                                   End Sub)
                      frm.btnDeleteUnused.PerformClick()
                  End Using
                  ' The dialog shows T2's diameter with four decimals, 0.0120.
                  Assert.Equal({"T2", "Via", "0.0120"}, astrListed)
                  Dim xml As Xml.XmlDocument = LastTable(host)
                  ' Yes replaces the listed tool by a placeholder with Type "?", while T1, which
                  ' is used, stays Plated.
                  Assert.Equal({"?", "Plated"}, {Field(xml, 2, "Type"), Field(xml, 1, "Type")})
              End Sub)
    End Sub

    <Fact>
    Public Sub TranscodeBySize_ChosenOrderSendsItsOpAndRereadsTheTable()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  Using frm As ToolCodes = Open(host)
                      ' The calls made while opening are cleared so that only the calls from the
                      ' transcode are compared.
                      host.Calls.Clear()
                      Answer(Of TranscodeBySize)(Sub(f)
                                                     ' Index 2 is the option whose op code 4 is expected
                                                     ' first in the calls below.
                                                     f.lstTranscodeOptions.SelectedIndex = 2
                                                     f.btnOK.PerformClick()
                                                 End Sub)
                      frm.btnTranscodeBySize.PerformClick()
                      Assert.Equal(Drawing.Color.LightYellow, frm.dgToolCodes.Rows(0).DefaultCellStyle.BackColor)
                  End Using
                  ' The op code is sent first and then a 0: call, after which the grid shows the
                  ' reread table.
                  Assert.Equal({"4:", "0:"}, host.Calls.Take(2).ToArray)
              End Sub)
    End Sub

    <Fact>
    Public Sub MergeTools_SendsOp10AndRereadsTheTable()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  Using frm As ToolCodes = Open(host)
                      host.Calls.Clear()
                      ' Setting the host's table before the merge lets the grid show T3 as Via
                      ' only if it is read again from the host after op 10.
                      host.Table = ThreeTools.Replace("3" & vbTab & "Rout", "3" & vbTab & "Via")
                      SelectRows(frm, 2)
                      frm.btnMergeTools.PerformClick()
                      Assert.Equal("Via", Cell(frm, 2, 2))
                      ' The grid is redrawn with no row selected, so the selection buttons are off.
                      Assert.False(frm.btnTranscodeSelected.Enabled OrElse frm.btnEditSelected.Enabled OrElse frm.btnClearSelected.Enabled)
                  End Using
                  ' The merge is sent as op 10, followed by the 0: call that reads the table
                  ' again.
                  Assert.Equal({"10:", "0:"}, host.Calls.Take(2).ToArray)
              End Sub)
    End Sub

    <Fact>
    Public Sub RestoreOriginal_UndoesTheSwellAndSendsTheTable()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  Using frm As ToolCodes = Open(host)
                      SelectRows(frm, 0)
                      AnswerMessageBox()
                      frm.btnSwellDrills_Plus.PerformClick()
                      ' With the profile FreshFolders leaves in effect, T1 grows by 0.003, from
                      ' 0.0315 to 0.0345.
                      Assert.Equal("0.0345", Cell(frm, 0, 3))
                      ' The swell redraws the grid, so the row selected before it is no longer
                      ' selected.
                      Assert.False(frm.btnTranscodeSelected.Enabled OrElse frm.btnEditSelected.Enabled OrElse frm.btnClearSelected.Enabled)
                      ' The row is selected again because Restore is expected to work on the
                      ' selection.
                      SelectRows(frm, 0)
                      frm.btnRestoreOriginalToolSettings.PerformClick()
                      Assert.Equal("0.0315", Cell(frm, 0, 3))
                      Assert.False(frm.btnTranscodeSelected.Enabled OrElse frm.btnEditSelected.Enabled OrElse frm.btnClearSelected.Enabled)
                  End Using
                  ' The restored diameter is what the host receives last, not the swelled 0.0345.
                  Assert.Equal("0.0315", Field(LastTable(host), 1, "Diameter"))
              End Sub)
    End Sub

    <Fact>
    Public Sub AdjustDiameters_YesOnOKSendsTheClosestDiameters()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  Using frm As ToolCodes = Open(host)
                      ' With the Yes option checked, OK asks whether to save the closest diameters
                      ' found by the click below.
                      frm.optAdjustDiameters_Yes.Checked = True
                      frm.btnFindClosest.PerformClick()
                      Answer(Of ConfirmSaveOfClosestDiameters)(Sub(f) f.btnYes.PerformClick())
                      frm.btnOK.PerformClick()
                      ' Answering Yes lets OK close the form with DialogResult.OK.
                      Assert.Equal(DialogResult.OK, frm.DialogResult)
                  End Using
                  Assert.Equal("Yes", My.Settings.AdjustDiameters)
                  ' Each tool's diameter is replaced by its closest profile diameter: T1 stays at
                  ' 0.0315, T2 becomes 0.0135 and T3 becomes 0.0935.
                  Assert.Equal({"0.0315", "0.0135", "0.0935"}, {1, 2, 3}.Select(Function(n) Field(LastTable(host), n, "Diameter")).ToArray)
              End Sub)
    End Sub

    <Fact>
    Public Sub AdjustDiameters_NoOnOKKeepsTheDialogOpenAndSendsNothing()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  Using frm As ToolCodes = Open(host)
                      frm.optAdjustDiameters_Yes.Checked = True
                      frm.btnFindClosest.PerformClick()
                      Answer(Of ConfirmSaveOfClosestDiameters)(Sub(f)
                                                                   ' Checking the box stores that the warning is not to
                                                                   ' be shown again, even when the answer is No.
                                                                   f.chkDoNotShowAgain.Checked = True
                                                                   f.btnNo.PerformClick()
                                                               End Sub)
                      frm.btnOK.PerformClick()
                      ' No cancels the OK, so the form is still visible.
                      Assert.True(frm.Visible)
                  End Using
                  Assert.False(My.Settings.ShowClosestDiameterWarning)
                  ' No call tagged 1: reaches the host, so no table is sent.
                  Assert.DoesNotContain(host.Calls, Function(c) c.StartsWith("1:"))
              End Sub)
    End Sub

End Class
