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

    ''' <summary>Dialogs still to answer, in the order they are expected to open.</summary>
    Private Answers As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private Answered As New HashSet(Of Form)
    Private AnswerError As Exception

    ''' <summary>Runs the action on an STA thread and rethrows what it, or a dialog's answer, threw.</summary>
    Friend Sub RunUI(ByVal action As Action)
        Dim err As Exception = Nothing
        Answers.Clear()
        Answered.Clear()
        AnswerError = Nothing
        Dim t As New Threading.Thread(Sub()
                                          Dim tmr As New Timer With {.Interval = 100}
                                          AddHandler tmr.Tick, AddressOf AnswerNext
                                          tmr.Start()
                                          Try
                                              action()
                                          Catch ex As Exception
                                              err = ex
                                          End Try
                                          tmr.Dispose()
                                      End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        If Not t.Join(30000) Then
            ' Closes what was left open, so the tests after this one start clean.
            For Each frm As Form In Application.OpenForms.Cast(Of Form).Reverse.ToArray
                frm.BeginInvoke(New Action(AddressOf frm.Close))
                t.Join(1000)
            Next
            Throw New TimeoutException("a dialog was left open")
        End If
        If AnswerError IsNot Nothing Then err = AnswerError
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    ''' <summary>Once a visible form that fits is open, runs answer on it (one time); earlier answers go first.</summary>
    Friend Sub Answer(Of T As Form)(ByVal answer As Action(Of T), Optional ByVal fits As Func(Of Form, Boolean) = Nothing)
        Answers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) TypeOf f Is T AndAlso (fits Is Nothing OrElse fits(f)), Sub(f) answer(CType(f, T))))
    End Sub

    Private Sub AnswerNext(ByVal sender As Object, ByVal e As EventArgs)
        Dim frm As Form = Nothing
        Dim intAnswer As Integer = Answers.FindIndex(Function(a)
                                                         frm = Application.OpenForms.Cast(Of Form).LastOrDefault(
                                                             Function(f) f.Visible AndAlso Not Answered.Contains(f) AndAlso a.Key(f))
                                                         Return frm IsNot Nothing
                                                     End Function)
        If intAnswer = -1 Then Return
        Dim act As Action(Of Form) = Answers(intAnswer).Value
        Answers.RemoveAt(intAnswer)
        Answered.Add(frm)
        ' Mono does not tick a timer again while its Tick runs, so a dialog that this answer opens
        ' is answered by a timer of its own.
        Using tmr As New Timer With {.Interval = 100}
            AddHandler tmr.Tick, AddressOf AnswerNext
            tmr.Start()
            Try
                act(frm)
            Catch ex As Exception
                If AnswerError Is Nothing Then AnswerError = ex
                frm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>Clicks the button of the next message box that has it.</summary>
    Friend Sub AnswerMessageBox(Optional ByVal strButton As String = "OK")
        Answer(Of Form)(Sub(f) MessageBoxButton(f, strButton).PerformClick(),
                        Function(f) f.GetType.Name = "MessageBoxForm" AndAlso MessageBoxButton(f, strButton) IsNot Nothing)
    End Sub

    Private Function MessageBoxButton(ByVal f As Form, ByVal strButton As String) As Button
        Return f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = strButton)
    End Function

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
        My.Settings.SeparationCharacters = New Specialized.StringCollection From {"|", ","}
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

    ''' <summary>The calls other than op 0.</summary>
    Friend Function Sent() As String()
        Return Calls.Where(Function(c) Not c.StartsWith("0:")).ToArray
    End Function

    Friend Function Request(ByVal intOp As Integer, ByVal strArg As String) As String
        Calls.Add(intOp & ":" & strArg)
        If intOp = 0 Then Return Table
        If Replies.ContainsKey(intOp) Then Return Replies(intOp)
        Return "OK"
    End Function
End Class
