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
