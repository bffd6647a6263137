''' <summary>
''' Drives the ToolCodes form on the UI thread against a FakeHost. Each test resets the settings
''' folders, opens the form, clicks its buttons and nested dialogs, then checks grid cells, profile
''' files on disk, saved settings and the "number:payload" entries the host collected in Sent.
''' Dialog and message-box answers are registered before the click that shows them, so they are in
''' place when that dialog opens. Table text fed to the host is units on the first line, then one
''' tab-separated row per tool.
''' </summary>
Public Class ToolCodesTests

    <Fact>
    Public Sub Open_ShowsHostTableAndWritesDefaultProfiles()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  Using frm As ToolCodes = Open(host)
                      ' The default host table gives three rows. Row 0 is T1, Plated, 0.0315, at
                      ' 100 in columns 1 to 4, and row 2 is a Rout tool.
                      Assert.Equal(3, frm.dgToolCodes.Rows.Count)
                      Assert.Equal({"1", "Plated", "0.0315", "100"}, {Cell(frm, 0, 1), Cell(frm, 0, 2), Cell(frm, 0, 3), Cell(frm, 0, 4)})
                      Assert.Equal("Rout", Cell(frm, 2, 2))
                      ' With fresh folders, opening the form alone must create the default etch
                      ' profile and all four feed-and-speed profiles.
                      Assert.True(File.Exists(Path.Combine(My.Settings.DrillEtchProfilesDirectory, "Default.dep")))
                      For Each strName As String In {"FR4_02_to_04", "FR4_06_to_08", "FR4_10", "FR4_HITG"}
                          Assert.True(File.Exists(Path.Combine(My.Settings.FeedAndSpeedProfilesDirectory, strName & ".fsp")))
                      Next
                      Assert.Equal("FR4_10", frm.cboFeedsAndSpeedsProfile.SelectedItem)
                  End Using
              End Sub)
    End Sub

End Class

''' <summary>
''' Covers the rules behind profiles, drill reports, transcoding, metric tables, closest-size lookup
''' and restoring the host's settings; each test starts from fresh folders.
''' </summary>
Public Class ToolCodesRuleTests

    <Fact>
    Public Sub Open_KeepsEditedDefaultProfileAndChosenEtchProfile()
        RunUI(Sub()
                  FreshFolders()
                  Dim strProfile As String = Path.Combine(My.Settings.FeedAndSpeedProfilesDirectory, "FR4_10.fsp")
                  ' The first open writes the default profiles, and closing it at once frees the
                  ' file for editing.
                  Open(New FakeHost).Close()
                  ' The extra line makes the file differ from the written default, so a later open
                  ' that rewrote defaults would change its text.
                  File.AppendAllText(strProfile, "0.5|10|10|500|0.005|0|100" & vbCrLf)
                  Dim strEdited As String = File.ReadAllText(strProfile)
                  ' A second etch profile gives the combo a non-default choice whose persistence
                  ' can be checked.
                  File.WriteAllText(Path.Combine(My.Settings.DrillEtchProfilesDirectory, "Other.dep"), "0.0|0.0|0.001|in" & vbCrLf)
                  Using frm As ToolCodes = Open(New FakeHost)
                      frm.cboDrillEtchProfile.SelectedItem = "Other"
                      ' The form is closed explicitly before disposal, and the next open must
                      ' still show "Other" selected.
                      frm.Close()
                  End Using
                  Using frm As ToolCodes = Open(New FakeHost)
                      Assert.Equal("Other", frm.cboDrillEtchProfile.SelectedItem)
                      Assert.Equal(strEdited, File.ReadAllText(strProfile))
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub DrillReport_AppendAndOverwriteSendTheFileAndRememberItsFolder()
        RunUI(Sub()
                  Dim strDir As String = FreshFolders()
                  Dim host As New FakeHost
                  Dim strProposed As String = Path.Combine(strDir, "job.rep")
                  Dim strChosen As String = Path.Combine(strDir, "reports", "other.rep")
                  Directory.CreateDirectory(Path.GetDirectoryName(strChosen))
                  ' The host answers the op 9 request with a proposed path, and the file dialog
                  ' then confirms that same path for the append.
                  host.Replies(9) = strProposed
                  Using frm As ToolCodes = Open(host)
                      AnswerFileDialog(strProposed)
                      frm.btnCreateDrillReportFile_Append.PerformClick()
                      ' After the append the saved report folder is the proposed file's folder.
                      Assert.Equal(strDir, My.Settings.DrillReportDirectory)
                      ' An empty reply leaves no proposal, so the overwrite takes the file picked
                      ' in the dialog, in a subfolder.
                      host.Replies(9) = ""
                      AnswerFileDialog(strChosen)
                      frm.btnCreateDrillReportFile_Overwrite.PerformClick()
                  End Using
                  ' Each button sends "9:" first, then 7 with the path for append or 8 with the
                  ' path for overwrite.
                  Assert.Equal({"9:", "7:" & strProposed, "9:", "8:" & strChosen}, host.Sent)
                  Assert.Equal(Path.GetDirectoryName(strChosen), My.Settings.DrillReportDirectory)
              End Sub)
    End Sub

    ''' <summary>
    ''' Selects T1 and transcodes it: TranscodeTool is answered with strNew (or its own proposal when
    ''' Nothing) and DuplicateToolCode, when it opens, by answerDuplicate. Returns TranscodeTool's
    ''' title and proposal.
    ''' </summary>
    Private Function TranscodeFirstTool(ByVal host As FakeHost, ByVal strNew As String, Optional ByVal answerDuplicate As Action(Of DuplicateToolCode) = Nothing) As String()
        ' Stays Nothing if TranscodeTool never opens, for example when no row is selected.
        Dim astrSeen() As String = Nothing
        Using frm As ToolCodes = Open(host)
            SelectRows(frm, 0)
            Answer(Of TranscodeTool)(Sub(f)
                                         astrSeen = {f.Text, f.txtNewToolNumber.Text}
                                         ' Nothing leaves the dialog's own proposal in the box.
                                         If strNew IsNot Nothing Then f.txtNewToolNumber.Text = strNew
                                         f.btnOK.PerformClick()
                                     End Sub)
            ' Registered only when the caller expects the new number to be taken already.
            If answerDuplicate IsNot Nothing Then Answer(answerDuplicate)
            frm.btnTranscodeSelected.PerformClick()
        End Using
        Return astrSeen
    End Function

    <Fact>
    Public Sub TranscodeSelected_ToUnusedNumberNamesTheToolAndSendsOp6()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  ' Row 0 is T1 and T2 is unused, so the dialog proposes "2".
                  Assert.Equal({"Transcode T1 to T...", "2"}, TranscodeFirstTool(host, Nothing))
                  ' The op 6 payload carries the new number first, then the old number.
                  Assert.Equal({"6:2|1"}, host.Sent)
              End Sub)
    End Sub

    <Theory>
    <InlineData("optMapOldToNew", "6:3|1", "Rout")>
    <InlineData("optMapNewToOld", "6:3|1", "Plated")>
    <InlineData("optMapToFirstUnused", "6:2|1", "")>
    Public Sub TranscodeSelected_ToUsedNumberAsksDuplicateToolCode(ByVal strOption As String, ByVal strOp6 As String, ByVal strSentType As String)
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  Dim strCaption As String = ""
                  TranscodeFirstTool(host, "3", Sub(f)
                                                    Dim opt As RadioButton = CType(f.grpOptions.Controls(strOption), RadioButton)
                                                    opt.Checked = True
                                                    strCaption = opt.Text
                                                    f.btnOK.PerformClick()
                                                End Sub)
                  Assert.StartsWith("Transcode T1 to ", strCaption)
                  ' Op 6 is always the last message sent. Old-to-new and new-to-old send 3|1,
                  ' while first-unused sends 2|1 because T2 is free.
                  Assert.Equal(strOp6, host.Sent.Last)
                  ' Only new-to-old also sends a table before op 6, in which T3 has taken T1's
                  ' Plated type and 0.0315 diameter. Its option caption states the Plated type.
                  If strSentType = "Plated" Then
                      Assert.Equal({"Plated", "0.0315"}, {Field(LastTable(host), 3, "Type"), Field(LastTable(host), 3, "Diameter")})
                      Assert.Contains("Type set to ""Plated""", strCaption)
                  Else
                      ' The other two options send op 6 alone.
                      Assert.Single(host.Sent)
                  End If
              End Sub)
    End Sub

    <Fact>
    Public Sub TranscodeSelected_CancelInDuplicateToolCodeSendsNothing()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  ' Cancelling the duplicate question must abort the whole transcode without
                  ' sending anything.
                  TranscodeFirstTool(host, "3", Sub(f) f.btnCancel.PerformClick())
                  Assert.Empty(host.Sent)
              End Sub)
    End Sub

    <Fact>
    Public Sub TranscodeSelected_NumberOutOfRangeIsRefusedAndCancelCloses()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  Dim blnOpenAfterZero As Boolean = False
                  Using frm As ToolCodes = Open(host)
                      SelectRows(frm, 0)
                      Answer(Of TranscodeTool)(Sub(f)
                                                   ' Tool number 0 is out of range: a message box
                                                   ' appears, and the dialog stays open for another
                                                   ' entry.
                                                   f.txtNewToolNumber.Text = "0"
                                                   AnswerMessageBox()
                                                   f.btnOK.PerformClick()
                                                   blnOpenAfterZero = f.Visible
                                                   ' Leaving an empty box for Cancel asks nothing.
                                                   f.txtNewToolNumber.Focus()
                                                   f.txtNewToolNumber.Text = ""
                                                   f.btnCancel.Focus()
                                                   f.btnCancel.PerformClick()
                                               End Sub)
                      frm.btnTranscodeSelected.PerformClick()
                  End Using
                  ' Nothing is sent, because the out-of-range entry was refused and the dialog was
                  ' then cancelled.
                  Assert.True(blnOpenAfterZero)
                  Assert.Empty(host.Sent)
              End Sub)
    End Sub

    ''' <summary>One used tool in mm, 1.02 mm, with feed 30, retract 200 and table feed 12 in mm/s.</summary>
    Private Const MetricTool As String = "mm" & vbCrLf & "1" & vbTab & "Plated" & vbTab & "1.02" & vbTab & "100" & vbTab & "0" & vbTab & "30" & vbTab & "60" & vbTab & "200" & vbTab & "0.005" & vbTab & "1000" & vbTab & "12" & vbCrLf & "1"

    <Fact>
    Public Sub MetricTable_FeedsKeepTheirValuesOverSeveralSends()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost With {.Table = MetricTool}
                  Using frm As ToolCodes = Open(host)
                      ' Swelling the drills shows a message box, answered here. Swell and OK each
                      ' send the table again.
                      AnswerMessageBox()
                      frm.btnSwellDrills_Plus.PerformClick()
                      frm.btnOK.PerformClick()
                  End Using
                  ' Rounded to 6 places, feed, retract and table feed must still read 30, 200 and
                  ' 12 after those sends.
                  Assert.Equal({30.0, 200.0, 12.0}, {"Feed", "Retract", "TableFeed"}.Select(Function(f) Math.Round(CDbl(Field(LastTable(host), 1, f)), 6)).ToArray)
              End Sub)
    End Sub

    <Fact>
    Public Sub FindClosest_MetricTableTakesTheNearestProfileSize()
        RunUI(Sub()
                  FreshFolders()
                  Using frm As ToolCodes = Open(New FakeHost With {.Table = MetricTool})
                      ' 1.02 mm matches a profile size, so column 6 keeps exactly "1.02".
                      frm.btnFindClosest.PerformClick()
                      Assert.Equal("1.02", Cell(frm, 0, 6))
                  End Using
              End Sub)
    End Sub

    <Theory>
    <InlineData("optChooseSmaller", "in", "0.0305", "0.0295")>
    <InlineData("optChooseLarger", "in", "0.0305", "0.0315")>
    <InlineData("optChooseLarger", "cm", "0.0780", "0.237")>
    Public Sub FindClosest_ToolBetweenTwoSizesTakesTheChosenOne(ByVal strOption As String, ByVal strUnits As String, ByVal strDiameter As String, ByVal strClosest As String)
        RunUI(Sub()
                  FreshFolders()
                  ' T1's diameter is replaced so that it falls between two profile sizes. For
                  ' 0.0305 in, those are 0.0295 and 0.0315, each 0.001 away.
                  Using frm As ToolCodes = Open(New FakeHost With {.Table = ThreeTools.Replace("0.0315", strDiameter)})
                      ' The units are set before the search, and column 6 is checked in those
                      ' units.
                      frm.cboUnits.SelectedItem = strUnits
                      CType(frm.grpIfClosestDiameterIsEquidistant.Controls(strOption), RadioButton).Checked = True
                      frm.btnFindClosest.PerformClick()
                      Assert.Equal(strClosest, Cell(frm, 0, 6))
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub RestoreOriginal_AfterUnitsChangeSendsTheHostsUnitAndValues()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  Using frm As ToolCodes = Open(host)
                      frm.cboUnits.SelectedItem = "mm"
                      ' Restoring after a switch to mm must send the host's original units and
                      ' values, "in" and 0.0315, not the mm conversion.
                      frm.btnRestoreOriginalToolSettings.PerformClick()
                      Assert.Equal({"in", "0.0315"}, {LastTable(host).SelectSingleNode("//Units").InnerText, Field(LastTable(host), 1, "Diameter")})
                      frm.cboUnits.SelectedItem = "mils"
                      ' The grid then converts the restored inches to mils: 0.0315 × 1000 = 31.5.
                      Assert.Equal("31.5", Cell(frm, 0, 3))
                  End Using
              End Sub)
    End Sub

End Class
