Public Class ToolCodesTests

    <Fact>
    Public Sub Open_ShowsHostTableAndWritesDefaultProfiles()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  Using frm As ToolCodes = Open(host)
                      Assert.Equal(3, frm.dgToolCodes.Rows.Count)
                      Assert.Equal({"1", "Plated", "0.0315", "100"}, {Cell(frm, 0, 1), Cell(frm, 0, 2), Cell(frm, 0, 3), Cell(frm, 0, 4)})
                      Assert.Equal("Rout", Cell(frm, 2, 2))
                      Assert.True(File.Exists(Path.Combine(My.Settings.DrillEtchProfilesDirectory, "Default.dep")))
                      For Each strName As String In {"FR4_02_to_04", "FR4_06_to_08", "FR4_10", "FR4_HITG"}
                          Assert.True(File.Exists(Path.Combine(My.Settings.FeedAndSpeedProfilesDirectory, strName & ".fsp")))
                      Next
                      Assert.Equal("FR4_10", frm.cboFeedsAndSpeedsProfile.SelectedItem)
                  End Using
              End Sub)
    End Sub

End Class

Public Class ToolCodesMendTests

    <Fact>
    Public Sub Open_KeepsEditedDefaultProfileAndChosenEtchProfile()
        RunUI(Sub()
                  FreshFolders()
                  Dim strProfile As String = Path.Combine(My.Settings.FeedAndSpeedProfilesDirectory, "FR4_10.fsp")
                  Open(New FakeHost).Close()
                  File.AppendAllText(strProfile, "0.5|10|10|500|0.005|0|100" & vbCrLf)
                  Dim strEdited As String = File.ReadAllText(strProfile)
                  File.WriteAllText(Path.Combine(My.Settings.DrillEtchProfilesDirectory, "Other.dep"), "0.0|0.0|0.001|in" & vbCrLf)
                  Using frm As ToolCodes = Open(New FakeHost)
                      frm.cboDrillEtchProfile.SelectedItem = "Other"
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
                  host.Replies(9) = strProposed
                  Using frm As ToolCodes = Open(host)
                      AnswerFileDialog(strProposed)
                      frm.btnCreateDrillReportFile_Append.PerformClick()
                      Assert.Equal(strDir, My.Settings.DrillReportDirectory)
                      host.Replies(9) = ""
                      AnswerFileDialog(strChosen)
                      frm.btnCreateDrillReportFile_Overwrite.PerformClick()
                  End Using
                  Assert.Equal({"9:", "7:" & strProposed, "9:", "8:" & strChosen}, host.Calls.Where(Function(c) c(0) <> "0"c).ToArray)
                  Assert.Equal(Path.GetDirectoryName(strChosen), My.Settings.DrillReportDirectory)
              End Sub)
    End Sub

    <Fact>
    Public Sub TranscodeSelected_ToUnusedNumberNamesTheToolAndSendsOp6()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  Dim strTitle As String = ""
                  Using frm As ToolCodes = Open(host)
                      SelectRows(frm, 0)
                      Answer(Of TranscodeTool)(Sub(f)
                                                   strTitle = f.Text
                                                   Assert.Equal("2", f.txtNewToolNumber.Text)
                                                   f.btnOK.PerformClick()
                                               End Sub)
                      frm.btnTranscodeSelected.PerformClick()
                  End Using
                  Assert.Equal("Transcode T1 to T...", strTitle)
                  Assert.Equal({"6:2|1"}, host.Calls.Where(Function(c) c(0) <> "0"c).ToArray)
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
                  Using frm As ToolCodes = Open(host)
                      SelectRows(frm, 0)
                      Answer(Of TranscodeTool)(Sub(f)
                                                   f.txtNewToolNumber.Text = "3"
                                                   f.btnOK.PerformClick()
                                               End Sub)
                      Answer(Of DuplicateToolCode)(Sub(f)
                                                       Dim opt As RadioButton = CType(f.grpOptions.Controls(strOption), RadioButton)
                                                       opt.Checked = True
                                                       strCaption = opt.Text
                                                       f.btnOK.PerformClick()
                                                   End Sub)
                      frm.btnTranscodeSelected.PerformClick()
                  End Using
                  Dim astrSent() As String = host.Calls.Where(Function(c) c(0) <> "0"c).ToArray
                  Assert.StartsWith("Transcode T1 to ", strCaption)
                  Assert.Equal(strOp6, astrSent.Last)
                  If strSentType = "Plated" Then
                      Dim xml As New Xml.XmlDocument
                      xml.LoadXml(astrSent(0).Substring(2))
                      Dim xnT3 As Xml.XmlNode = xml.SelectSingleNode("//NewRow[ToolNumber='3']")
                      Assert.Equal({"Plated", "0.0315"}, {xnT3("Type").InnerText, xnT3("Diameter").InnerText})
                      Assert.Contains("Type set to ""Plated""", strCaption)
                  Else
                      Assert.Single(astrSent)
                  End If
              End Sub)
    End Sub

    <Fact>
    Public Sub TranscodeSelected_CancelInDuplicateToolCodeSendsNothing()
        RunUI(Sub()
                  FreshFolders()
                  Dim host As New FakeHost
                  Using frm As ToolCodes = Open(host)
                      SelectRows(frm, 0)
                      Answer(Of TranscodeTool)(Sub(f)
                                                   f.txtNewToolNumber.Text = "3"
                                                   f.btnOK.PerformClick()
                                               End Sub)
                      Answer(Of DuplicateToolCode)(Sub(f) f.btnCancel.PerformClick())
                      frm.btnTranscodeSelected.PerformClick()
                  End Using
                  Assert.Empty(host.Calls.Where(Function(c) c(0) <> "0"c))
              End Sub)
    End Sub

End Class
