<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test's form work on a thread of its own with a message loop, plays the host with a
''' small tool table, and answers the modal dialogs that a click opens.
''' </summary>
Friend Module Harness

    ''' <summary>Three tools in inches, then the one-value line that ends the table.</summary>
    Friend Const ThreeTools As String = "in" & vbCrLf &
        "1" & vbTab & "Plated" & vbTab & "0.0315" & vbTab & "100" & vbTab & "0" & vbTab & "150" & vbTab & "128" & vbTab & "500" & vbTab & "0.005" & vbTab & "1000" & vbTab & "0" & vbCrLf &
        "2" & vbTab & "Via" & vbTab & "0.0120" & vbTab & "0" & vbTab & "0" & vbTab & "100" & vbTab & "60" & vbTab & "500" & vbTab & "0.005" & vbTab & "1000" & vbTab & "0" & vbCrLf &
        "3" & vbTab & "Rout" & vbTab & "0.0930" & vbTab & "0" & vbTab & "14" & vbTab & "30" & vbTab & "40" & vbTab & "500" & vbTab & "0.005" & vbTab & "1000" & vbTab & "40" & vbCrLf &
        "1"

    ''' <summary>Runs the action on an STA thread and rethrows what it threw.</summary>
    Friend Sub RunUI(ByVal action As Action)
        Dim err As Exception = Nothing
        Dim t As New Threading.Thread(Sub()
                                          Try
                                              action()
                                          Catch ex As Exception
                                              err = ex
                                          End Try
                                      End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        If Not t.Join(120000) Then Throw New TimeoutException("a dialog was left open")
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    ''' <summary>Once a visible form that fits is open, runs answer on it (one time).</summary>
    Friend Sub Answer(Of T As Form)(ByVal answer As Action(Of T), Optional ByVal fits As Func(Of Form, Boolean) = Nothing)
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 Dim frm As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(
                                     Function(f) TypeOf f Is T AndAlso f.Visible AndAlso (fits Is Nothing OrElse fits(f)))
                                 If frm Is Nothing Then Return
                                 tmr.Stop()
                                 answer(CType(frm, T))
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>Closes the next message box.</summary>
    Friend Sub AnswerMessageBox()
        Answer(Of Form)(Sub(f) f.Close(), Function(f) f.GetType.Name = "MessageBoxForm")
    End Sub

    ''' <summary>Answers the next Save or Open file dialog with the given file.</summary>
    Friend Sub AnswerFileDialog(ByVal strFile As String)
        Answer(Of Form)(Sub(f)
                            Dim ctls As IEnumerable(Of Control) = f.Controls.Cast(Of Control)()
                            ctls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = strFile
                            ctls.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                        End Sub, Function(f) f.GetType.Name = "DialogForm")
    End Sub

    ''' <summary>Profile folders of a fresh temporary directory, set in the settings.</summary>
    Friend Function FreshFolders() As String
        Dim strDir As String = Path.Combine(Path.GetTempPath, "toolsetup-" & Guid.NewGuid.ToString("N"))
        My.Settings.FeedAndSpeedProfilesDirectory = Path.Combine(strDir, "fsp")
        My.Settings.DrillEtchProfilesDirectory = Path.Combine(strDir, "dep")
        My.Settings.DrillReportDirectory = Path.Combine(strDir, "rep")
        My.Settings.FeedAndSpeedProfileFileName = "FR4_10"
        My.Settings.DrillEtchProfileFileName = "Default"
        My.Settings.AdjustDiameters = "No"
        My.Settings.ShowClosestDiameterWarning = True
        Directory.CreateDirectory(My.Settings.FeedAndSpeedProfilesDirectory)
        Directory.CreateDirectory(My.Settings.DrillEtchProfilesDirectory)
        Directory.CreateDirectory(My.Settings.DrillReportDirectory)
        Return strDir
    End Function

    ''' <summary>Shows ToolCodes with a host that answers op 0 from table and logs every call.</summary>
    Friend Function Open(ByVal host As FakeHost) As ToolCodes
        Dim frm As New ToolCodes(AddressOf host.Request)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Raises a control's event through its protected On... method, as a user's action does.</summary>
    Friend Sub Raise(ByVal target As Object, ByVal strMethod As String, ByVal args As EventArgs)
        target.GetType.GetMethod(strMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(target, {args})
    End Sub

    ''' <summary>The XML of the last op 1 the host was sent.</summary>
    Friend Function LastTable(ByVal host As FakeHost) As Xml.XmlDocument
        Dim xml As New Xml.XmlDocument
        xml.LoadXml(host.Calls.Last(Function(c) c.StartsWith("1:")).Substring(2))
        Return xml
    End Function

    ''' <summary>A field of tool n in an op 1 table.</summary>
    Friend Function Field(ByVal xml As Xml.XmlDocument, ByVal intTool As Integer, ByVal strName As String) As String
        Return xml.SelectSingleNode("//NewRow[ToolNumber='" & intTool & "']/" & strName).InnerText
    End Function

    ''' <summary>Selects the rows and clicks the grid, as a user's click on the rows does.</summary>
    Friend Sub SelectRows(ByVal frm As ToolCodes, ByVal ParamArray aintRows() As Integer)
        frm.dgToolCodes.ClearSelection()
        For Each intRow As Integer In aintRows
            frm.dgToolCodes.Rows(intRow).Selected = True
        Next
        Raise(frm.dgToolCodes, "OnClick", EventArgs.Empty)
    End Sub

    Friend Function Cell(ByVal frm As ToolCodes, ByVal intRow As Integer, ByVal intColumn As Integer) As String
        Return frm.dgToolCodes.Rows(intRow).Cells(intColumn).Value.ToString
    End Function

End Module

''' <summary>The test's own host: op 0 answers Table, every call is logged as "op:arg".</summary>
Friend Class FakeHost
    Friend Table As String = ThreeTools
    Friend Calls As New List(Of String)
    Friend Replies As New Dictionary(Of Integer, String)

    Friend Function Request(ByVal intOp As Integer, ByVal strArg As String) As String
        Calls.Add(intOp & ":" & strArg)
        If intOp = 0 Then Return Table
        If Replies.ContainsKey(intOp) Then Return Replies(intOp)
        Return "OK"
    End Function
End Class
