' Implements a dialog for viewing and editing a table of drill and rout tools that lives in a
' host, reached only through the CAMRequest delegate given to the constructor. The host's table
' text (op 0) is parsed into ctsiToolSetupInfo, whose positions match the grid rows. Most edits
' are sent back as XML (op 1) and the table is then often read back. After each change the grid,
' the row colors and the button states are redrawn, in that order. Other features fit diameters to
' a feed-and-speed profile, swell drills by etch factors, convert units, transcode tool numbers
' and write drill reports. blnDontRespondToChanges is raised around programmatic combo changes so
' their handlers only record state.
Imports System.Globalization
Imports System.IO
Imports System.Xml
Imports System.Collections.ObjectModel


Public Class ToolCodes

#Region " Variable Definitions "

    ''' <summary>
    ''' Working tool table. Its positions line up with dgToolCodes rows because PopulateDataGrid
    ''' adds one row per entry, in order, so handlers index it with a grid row index. Several places
    ''' also index it with ToolNumber - 1. That holds while tool numbers follow positions, as
    ''' InitializeToolTable sets them. PopulateFormFromStringCollection clears it and refills it
    ''' from the host.
    ''' </summary>
    Private ctsiToolSetupInfo As New Collection(Of ToolInfo)
    ''' <summary>
    ''' Snapshot built in ToolCodes_Load from ti.Copy of each tool. The restore button reads it and
    ''' refills the working table with ti.Copy of each snapshot entry.
    ''' </summary>
    Private ctsiOriginalToolSetupInfo As New Collection(Of ToolInfo)
    ''' <summary>
    ''' Tools of the selected feed-and-speed profile, loaded by the profile combo handler.
    ''' GetToolInfoWithClosestDiameter searches them and expects rising diameter order, because it
    ''' stops at the first larger entry.
    ''' </summary>
    Private ctiFromProfile As New Collection(Of ToolInfo)
    ''' <summary>
    ''' Written out as ToolTransaction elements by GetToolInfoFromForm.
    ''' </summary>
    Private cstrToolTransactions As New Collection(Of String)

    Private intDistantceBeteweenLabels As Integer = 22
    Private intLabelHeight As Integer = 20
    Private clrEven As Color = Color.LightGray
    Private clrOdd As Color = Color.LightBlue
    Private clrUsed As Color = Color.LightGoldenrodYellow

    ''' <summary>
    ''' Row indices of the grid selection. GetToolInfo, GetSelectedRows and the context menu each
    ''' refill it from dgToolCodes.SelectedRows. The first reload in
    ''' PopulateFormFromStringCollection may add a selected row read from the host.
    ''' </summary>
    Private cintSelectedRowIndecies As New Collection(Of Integer)

    ''' <summary>
    ''' Sent as the Status element of each XML table built by GetToolInfoFromForm.
    ''' </summary>
    Private strStatus As String = "OK"
    Private strFeedAndSpeedProfilesDirectoryName As String = ""
    Private strMessage As String = ""
    Private strCaption As String = ""

    Private blnFormAlreadyLoaded As Boolean = False
    Private C As New Common

    Private cstrMyProfileNames As New Collection(Of String)
    ''' <summary>
    ''' Raised around code that sets combo selections. While it is set, the cboUnits handler only
    ''' records the unit, without converting the table, and the profile handlers do nothing.
    ''' </summary>
    Private blnDontRespondToChanges As Boolean = False
    ''' <summary>
    ''' The unit the table is in before a cboUnits change, and the unit just chosen. Both are combo
    ''' texts such as "in" or "mm", handed to C.ConvertToolInfo.
    ''' </summary>
    Private strCAMUnits_Old As String = "", strCAMUnits_New As String = ""

    ''' <summary>
    ''' Format patterns per unit, used by PopulateDataGrid for diameter, closest diameter, delta and
    ''' Z offset cells. For example, 0.0315 in shows as 0.0315 and 0.8 mm shows as 0.80.
    ''' </summary>
    Private strFormat_Diameter_in As String = "#0.0000", strFormat_Diameter_mils As String = "####0.0", _
      strFormat_Diameter_mm As String = "##0.00", strFormat_Diameter_cm As String = "#0.000"
    ''' <summary>
    ''' The imperial pattern keeps at most one decimal (12.34 shows as 12.3). The metric pattern
    ''' always shows three (1.5 shows as 1.500). Speed is formatted with these patterns too.
    ''' </summary>
    Private strFormat_Feed_Imperial As String = "###0.#", strFormat_Feed_Metric As String = "#0.000"
    Private ciCurrentCulture As New CultureInfo(CultureInfo.CurrentCulture.Name)
    ''' <summary>
    ''' Passed to C.c2dbl when numbers are read from host text, profile data and grid cells.
    ''' GetToolInfoFromForm turns commas into dots in what it sends, so outgoing text uses the same
    ''' dot convention.
    ''' </summary>
    Private ci_US As New CultureInfo("en-US")
    Private intPreviousLabelClicked As Integer = -1
    ''' <summary>
    ''' Etch ranges of the selected drill-etch profile. The cboDrillEtchProfile handler fills it,
    ''' and GetEtchFactor scans it in order.
    ''' </summary>
    Private cDrillEtchFactors As New Collection(Of DrillEtchFactor)

    Private intLastRowNumberToShow As Integer = 9
    ''' <summary>
    ''' Raw reply of the last op 0 request. ToolCodes_Load tests it for "Error" to fall back to a
    ''' default table.
    ''' </summary>
    Private strToolSetupInfo As String = ""

#End Region

    ''' <summary>
    ''' Wires control events to shared handlers that dispatch on the control's Name. A renamed
    ''' control therefore no longer reaches its branch. Called once, from ToolCodes_Load; each
    ''' further call would attach every handler once more.
    ''' </summary>
    Private Sub AddEventHandlers()

        'Buttons
        AddHandler btnEditFeedAndSpeedProfiles.Click, AddressOf btnButton_Click
        AddHandler btnEditDrillEtchProfiles.Click, AddressOf btnButton_Click
        AddHandler btnSwellDrills_Plus.Click, AddressOf btnButton_Click
        AddHandler btnSwellDrills_Minus.Click, AddressOf btnButton_Click
        AddHandler btnRestoreOriginalToolSettings.Click, AddressOf btnButton_Click
        AddHandler btnFindClosest.Click, AddressOf btnButton_Click
        AddHandler btnDeleteUnused.Click, AddressOf btnButton_Click
        AddHandler btnEditSelected.Click, AddressOf btnButton_Click
        AddHandler btnClearSelected.Click, AddressOf btnButton_Click
        AddHandler btnTranscodeSelected.Click, AddressOf btnButton_Click
        AddHandler btnTranscodeBySize.Click, AddressOf btnButton_Click
        AddHandler btnHelp.Click, AddressOf btnButton_Click
        AddHandler btnOK.Click, AddressOf btnButton_Click
        AddHandler btnCreateDrillReportFile_Append.Click, AddressOf btnButton_Click
        AddHandler btnCreateDrillReportFile_Overwrite.Click, AddressOf btnButton_Click
        AddHandler btnMergeTools.Click, AddressOf btnButton_Click

        'Combo Boxes
        AddHandler cboUnits.SelectedIndexChanged, AddressOf cboComboBox_SelectedIndexChanged
        AddHandler cboFeedsAndSpeedsProfile.SelectedIndexChanged, AddressOf cboComboBox_SelectedIndexChanged
        AddHandler cboDrillEtchProfile.SelectedIndexChanged, AddressOf cboComboBox_SelectedIndexChanged

        'Context menu strip
        AddHandler tsmiEditToolSettings.Click, AddressOf ctxMenuStripItem_Click

        'Radio Buttons
        AddHandler optAdjustDiameters_Yes.CheckedChanged, AddressOf optRadioButton_CheckedChanged
        AddHandler optAdjustDiameters_No.CheckedChanged, AddressOf optRadioButton_CheckedChanged

        'DataGrid View
        AddHandler dgToolCodes.Click, AddressOf dgRowClick
        ' dgToolCodes_EditingControlShowing also carries a Handles clause for this event. The
        ' remove-then-add inside it keeps a single combo subscription whether it runs once or
        ' twice.
        AddHandler dgToolCodes.EditingControlShowing, AddressOf dgToolCodes_EditingControlShowing
        AddHandler dgToolCodes.CellContentClick, AddressOf dgToolCodes_CellContentClick
        AddHandler dgToolCodes.RowHeaderMouseDoubleClick, AddressOf dgToolCodes_RowHeaderDoubleClick
        AddHandler dgToolCodes.CellContentDoubleClick, AddressOf dgToolCodes_CellContentDoubleClick

    End Sub

    ''' <summary>
    ''' Click handler for every button, choosing the action by the button's Name. Actions that
    ''' change the table mostly end with the same steps: PopulateDataGrid, then SetRowColors (which
    ''' reads the fresh cells), then DetermineButtonEnableStatus.
    ''' </summary>
    Private Sub btnButton_Click(ByVal sender As Object, ByVal ea As EventArgs)

        Dim btn As Button = DirectCast(sender, Button)
        Dim strButtonName As String = btn.Name

        Select Case strButtonName

            ' Cancel leaves the profile list alone. Any other result, OK included, reloads the
            ' names. That reselects the saved profile and, when the selection changes, reloads it
            ' through the combo handler.
            Case "btnEditFeedAndSpeedProfiles"

                Dim dgResult As DialogResult
                With New EditFeedAndSpeedProfiles

                    .SelectedProfile = My.Settings.FeedAndSpeedProfileFileName
                    .Units_CAM = cboUnits.SelectedItem.ToString

                    dgResult = .ShowDialog

                End With

                Select Case dgResult
                    Case Windows.Forms.DialogResult.OK

                        LoadFeedAndSpeedProfileNames()

                    Case Windows.Forms.DialogResult.Cancel

                        Exit Sub

                    Case Else

                        LoadFeedAndSpeedProfileNames()

                End Select

            Case "btnEditDrillEtchProfiles"

                With New EditDrillEtchProfiles

                    ' The dialog works on the current etch factors. After OK the names are
                    ' reloaded and the dialog's own choice is reselected if it still exists. That
                    ' raises the combo handler, which reads cDrillEtchFactors from the chosen
                    ' file.
                    .DrillEtchFactors = cDrillEtchFactors

                    Dim drResult As DialogResult = .ShowDialog

                    Select Case drResult

                        Case Windows.Forms.DialogResult.OK

                            LoadDrillEtchProfileNames()
                            If cboDrillEtchProfile.Items.Contains(.cboDrillEtchProfile.SelectedItem) Then

                                cboDrillEtchProfile.SelectedItem = .cboDrillEtchProfile.SelectedItem

                            End If

                            My.Settings.Save()

                    End Select

                End With

            ' The grid is drawn from the originals, the working list is refilled from them in the
            ' same order, and the result is sent to the host with op 1. The originals are in the
            ' host's unit, so the units combo goes back to it without converting.
            Case "btnRestoreOriginalToolSettings"

                ' With suppression on, the cboUnits handler only records the restored unit as the
                ' old one. Nothing is converted.
                blnDontRespondToChanges = True
                If ctsiOriginalToolSetupInfo.Count <> 0 Then cboUnits.SelectedItem = ctsiOriginalToolSetupInfo(0).Units
                blnDontRespondToChanges = False
                PopulateDataGrid(ctsiOriginalToolSetupInfo)

                If ctsiToolSetupInfo.Count <> 0 Then

                    ctsiToolSetupInfo.Clear()

                End If

                For Each ti As ToolInfo In ctsiOriginalToolSetupInfo

                    ctsiToolSetupInfo.Add(ti.Copy)

                Next ti

                ' Built after the refill because GetToolInfoFromForm serializes ctsiToolSetupInfo,
                ' not the grid.
                Dim strReturnToolInfo As String = GetToolInfoFromForm()

                If strReturnToolInfo <> "Error" Then CAMRequest.Invoke(1, strReturnToolInfo)
                SetRowColors()
                DetermineButtonEnableStatus()

            ' Both buttons share this branch. The button's Text decides: "+" swells and anything
            ' else unswells. The rows come from C.GetUsedRows over the working table.
            Case "btnSwellDrills_Plus", "btnSwellDrills_Minus"

                Dim cintSelectedRowIndecies As New Collection(Of Integer)
                Dim cintUsedRowIndecies As New Collection(Of Integer)

                cintSelectedRowIndecies = C.GetUsedRows(ctsiToolSetupInfo)

                If cintSelectedRowIndecies.Count <> 0 Then

                    Dim cstrSwellOrUnswellMessage As New Collection(Of String)

                    If btn.Text = "+" Then
                        cstrSwellOrUnswellMessage = SwellOrUnswellDrills("Swell", cintSelectedRowIndecies)
                    Else
                        cstrSwellOrUnswellMessage = SwellOrUnswellDrills("Unswell", cintSelectedRowIndecies)
                    End If

                    ' Each result line has three "|" parts: message, tool number, and Success or
                    ' Fail. A Success line adds the tool number minus one, so "T5 swelled by 0.002
                    ' in.|5|Success" adds index 4.
                    Dim strArray(-1) As String

                    strMessage = "Swell Results" + vbCrLf

                    For Each strM As String In cstrSwellOrUnswellMessage

                        strArray = strM.Split("|"c)
                        strMessage += vbCrLf + strArray(0).Trim

                        If strArray(2).Trim = "Success" Then
                            cintUsedRowIndecies.Add(CInt(strArray(1).Trim) - 1)
                        End If

                    Next strM

                    strCaption = "Swell Results"
                    MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)

                Else

                    strMessage = "There are no mapped tool numbers." + vbCrLf + vbCrLf
                    strMessage += "No tools swelled."
                    strCaption = "No Mapped Tools"
                    MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub

                End If

                ' The grid is redrawn only when some tool changed. The table is sent with op 1
                ' either way.
                If cintUsedRowIndecies.Count <> 0 Then
                    PopulateDataGrid(ctsiToolSetupInfo)
                    SetRowColors()
                    DetermineButtonEnableStatus()
                End If

                Dim strReturnVal As String = GetToolInfoFromForm()

                If strReturnVal <> "Error" Then
                    CAMRequest.Invoke(1, strReturnVal)
                Else
                    Exit Sub
                End If

            ' Fits each tool to the nearest profile tool. The tool takes that diameter as
            ' ClosestDiameter, the difference as Delta, and the profile's feeds, speed and limits.
            ' For example, 0.035 fitted to 0.036 gives a Delta of 0.001. Nothing is sent to the
            ' host here; btnOK applies the fit.
            Case "btnFindClosest"

                For Each ti As ToolInfo In ctsiToolSetupInfo

                    Dim tiNew As New ToolInfo

                    tiNew.Units = cboUnits.SelectedItem.ToString

                    tiNew = GetToolInfoWithClosestDiameter(ti)

                    If tiNew.ClosestDiameter <> -1 Then

                        ti.ClosestDiameter = tiNew.Diameter
                        ti.Delta = tiNew.Diameter - ti.Diameter
                        ti.Feed = tiNew.Feed
                        ti.Speed = tiNew.Speed
                        ti.Retract = tiNew.Retract
                        ti.ZOffset = tiNew.ZOffset
                        ti.MaxHits = tiNew.MaxHits
                        ti.TableFeed = tiNew.TableFeed
                        ti.Units = tiNew.Units

                        Dim intRemainder As Integer = -1
                        Dim intResult As Integer = -1

                        ' Whole drills needed, rounded up. For 250 hits with MaxHits 100, DivRem
                        ' gives 2 remainder 50, so the result is 3.
                        intResult = System.Math.DivRem(ti.DrillCount, ti.MaxHits, intRemainder)

                        If intRemainder <> 0 Then

                            intResult += 1

                        End If

                        ti.NumberOfDrillsRequired = intResult

                    End If
                Next ti

                PopulateDataGrid(ctsiToolSetupInfo)
                SetRowColors()
                DetermineButtonEnableStatus()

            Case "btnDeleteUnused"

                ' Keeps the entries in their order so a declined deletion can put them back.
                ' DeleteUnmappedTools replaces unused tools in ctsiToolSetupInfo before the user
                ' is asked.
                Dim ctiTempCollection As New Collection(Of ToolInfo)

                For i As Integer = 0 To ctsiToolSetupInfo.Count - 1

                    ctiTempCollection.Add(ctsiToolSetupInfo(i))

                Next i

                Dim ctiUnmappedToolInfo As Collection(Of ToolInfo) = Nothing

                ctiUnmappedToolInfo = DeleteUnmappedTools(ctsiToolSetupInfo)

                If ctiUnmappedToolInfo.Count <> 0 Then

                    Dim dlgResult As DialogResult

                    With New DeleteUnusedTools

                        .Units = cboUnits.SelectedItem.ToString
                        .UnmappedTools = ctiUnmappedToolInfo

                        dlgResult = .ShowDialog

                    End With

                    ' On Yes, each unused tool is replaced by a C.GetDefaultToolInfo tool carrying
                    ' its number, placed at ToolNumber - 1. The table is then sent with op 1 and
                    ' read back with op 0.
                    If dlgResult = Windows.Forms.DialogResult.Yes Then

                        For i As Integer = 0 To ctiUnmappedToolInfo.Count - 1

                            Dim intUnusedToolNumber As Integer
                            Dim intUnusedToolNumberIndex As Integer
                            Dim DefaultTI As ToolInfo

                            DefaultTI = C.GetDefaultToolInfo(cboUnits.SelectedItem.ToString)
                            intUnusedToolNumber = ctiUnmappedToolInfo(i).ToolNumber
                            intUnusedToolNumberIndex = intUnusedToolNumber - 1
                            DefaultTI.ToolNumber = intUnusedToolNumber
                            DefaultTI.OriginalToolNumber = intUnusedToolNumber
                            ctsiToolSetupInfo(intUnusedToolNumberIndex) = DefaultTI

                        Next i

                        Dim strReturnToolInfo As String = GetToolInfoFromForm()

                        If strReturnToolInfo <> "Error" Then CAMRequest.Invoke(1, strReturnToolInfo)
                        PopulateFormFromStringCollection()
                        PopulateDataGrid(ctsiToolSetupInfo)
                        SetRowColors()
                        DetermineButtonEnableStatus()

                    Else

                        ' Any other answer refills the list with the saved entries, dropping the
                        ' defaults DeleteUnmappedTools put in.
                        If ctsiToolSetupInfo.Count <> 0 Then

                            ctsiToolSetupInfo.Clear()

                        End If

                        For i As Integer = 0 To ctiTempCollection.Count - 1

                            ctsiToolSetupInfo.Add(ctiTempCollection(i))

                        Next i

                    End If

                Else

                    strMessage = "There are no unused tools to delete."
                    strCaption = "No Unused Tools"
                    MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            Case "btnClearSelected"

                ' Deselects every row inside a layout suspension. With no selection, only the
                ' color and button refresh runs.
                If dgToolCodes.SelectedRows.Count <> 0 Then

                    dgToolCodes.SuspendLayout()

                    For intIndex As Integer = 0 To dgToolCodes.Rows.Count - 1
                        dgToolCodes.Rows(intIndex).Selected = False
                    Next intIndex

                    dgToolCodes.ResumeLayout()

                End If

                SetRowColors()
                DetermineButtonEnableStatus()

            Case "btnEditSelected"

                GetToolInfo()

            Case "btnTranscodeBySize"

                Dim ctbs As New TranscodeBySize

                Dim drTranscodeBySizeResult As DialogResult = ctbs.ShowDialog

                If drTranscodeBySizeResult <> Windows.Forms.DialogResult.OK Then

                    Exit Sub

                End If

                ' List positions 0 to 3 pick one of four host sort requests. Any other index,
                ' including no selection, ends here.
                Select Case ctbs.lstTranscodeOptions.SelectedIndex

                    Case 0 ' ascending

                        Me.TranscodeTools("Ascending")

                    Case 1 ' ascending by type

                        Me.TranscodeTools("AscendingByType")

                    Case 2 ' descending

                        Me.TranscodeTools("Descending")

                    Case 3 ' descending by type

                        Me.TranscodeTools("DescendingByType")

                    Case Else
                        Exit Sub

                End Select

            ' Moves the tools of the selected rows to a typed number through host op 6. The dialog
            ' is given the first selected row's tool number and the first unused number from
            ' C.FindFirstUnusedToolNumber.
            Case "btnTranscodeSelected"

                Dim ctt As New TranscodeTool
                Dim drTranscodeResult As DialogResult

                Dim tiOld As ToolInfo = ctsiToolSetupInfo(dgToolCodes.SelectedRows(0).Index)

                ctt.OriginalToolNumber = tiOld.ToolNumber
                ctt.FirstUnusedToolNumber = C.FindFirstUnusedToolNumber(ctsiToolSetupInfo).ToolNumber
                drTranscodeResult = ctt.ShowDialog

                Select Case drTranscodeResult

                    Case Windows.Forms.DialogResult.OK

                        Dim intNewToolNumber As Integer = CInt(ctt.txtNewToolNumber.Text)
                        Dim tiNew As ToolInfo = Nothing

                        ' If several tools carry the typed number, the last one in the list is the
                        ' one kept.
                        For Each ti As ToolInfo In ctsiToolSetupInfo
                            If ti.ToolNumber = intNewToolNumber Then tiNew = ti
                        Next ti

                        ' A new number that is already in use asks whose parameters the tool keeps,
                        ' or moves it to the first unused number instead.
                        If tiNew IsNot Nothing AndAlso (tiNew.DrillCount <> 0 OrElse tiNew.RoutCount <> 0) Then

                            Dim dtc As New DuplicateToolCode
                            dtc.OldTool = tiOld
                            dtc.NewTool = tiNew
                            dtc.FirstUnusedTool = C.FindFirstUnusedToolNumber(ctsiToolSetupInfo)
                            dtc.Units = cboUnits.SelectedItem.ToString

                            ' Closing the duplicate dialog without OK drops the whole transcode.
                            If dtc.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

                            ' "First unused" replaces the typed number. "New to old" gives the
                            ' existing tool the old tool's Type and Diameter and sends the table
                            ' at once. Any other choice keeps the typed number.
                            If dtc.optMapToFirstUnused.Checked Then
                                intNewToolNumber = dtc.FirstUnusedTool.ToolNumber
                            ElseIf dtc.optMapNewToOld.Checked Then
                                tiNew.Type = tiOld.Type
                                tiNew.Diameter = tiOld.Diameter
                                Dim strTable As String = GetToolInfoFromForm()
                                If strTable <> "Error" Then CAMRequest.Invoke(1, strTable)
                            End If

                        End If

                        ' The op 6 argument is the new number, then each selected row's 1-based
                        ' number, joined with "|". For example, new number 7 with rows at indices
                        ' 1 and 3 selected gives "7|2|4".
                        Dim strNewToolNumber As String = intNewToolNumber.ToString

                        For intIndex As Integer = 0 To dgToolCodes.SelectedRows.Count - 1

                            strNewToolNumber += "|" & (dgToolCodes.SelectedRows(intIndex).Index + 1).ToString

                        Next intIndex

                        ' This local hides the strStatus field. Only the reply "Error" counts as
                        ' failure; any other reply reloads the table from the host.
                        Dim strStatus As String = CAMRequest.Invoke(6, strNewToolNumber)

                        If strStatus = "Error" Then

                            strMessage = "An error was encountered" + vbCrLf
                            strMessage += "while trying to transcode."
                            strCaption = "No Tools Transcoded"
                            MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Else

                            PopulateFormFromStringCollection()
                            PopulateDataGrid(ctsiToolSetupInfo)
                            SetRowColors()
                            DetermineButtonEnableStatus()

                        End If

                    Case Else

                        Exit Sub

                End Select

            Case "btnHelp"

                C.strHelpTopic = "Introduction.htm"

                DisplayHelp()

            Case "btnOK"

                ' With diameter adjustment on, the warning dialog can stop the close. No saves the
                ' don't-show choice and returns. Yes saves it and goes on. Any other result goes
                ' on without saving.
                If Me.optAdjustDiameters_Yes.Checked Then

                    If My.Settings.ShowClosestDiameterWarning Then

                        Dim myFrm As New ConfirmSaveOfClosestDiameters

                        Dim Answer As DialogResult = myFrm.ShowDialog

                        Select Case Answer

                            Case Windows.Forms.DialogResult.Yes

                                If myFrm.chkDoNotShowAgain.Checked Then
                                    My.Settings.ShowClosestDiameterWarning = False
                                Else
                                    My.Settings.ShowClosestDiameterWarning = True
                                End If

                                My.Settings.Save()

                            Case Windows.Forms.DialogResult.No

                                If myFrm.chkDoNotShowAgain.Checked Then
                                    My.Settings.ShowClosestDiameterWarning = False
                                Else
                                    My.Settings.ShowClosestDiameterWarning = True
                                End If

                                My.Settings.Save()

                                Exit Sub

                        End Select

                    End If

                    For Each ti As ToolInfo In ctsiToolSetupInfo

                        ' A tool with ClosestDiameter 0 cancels the close before any Diameter is
                        ' replaced.
                        If ti.ClosestDiameter = 0 Then
                            strMessage = "The ""Closest Diameter"" of T" + ti.ToolNumber.ToString + " is 0.0" + vbCrLf + vbCrLf
                            strMessage += "Cannot continue; operation will be cancelled."
                            strCaption = "Error - Invalid Tool Diameter"
                            MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If

                    Next ti

                    ' Reached only when every tool passed the zero check above, so either all
                    ' diameters are replaced or none are.
                    For Each ti As ToolInfo In ctsiToolSetupInfo
                        ti.Diameter = ti.ClosestDiameter
                    Next ti

                End If
                Dim strFinalReturnVal As String = GetToolInfoFromForm()

                If strFinalReturnVal <> "Error" Then
                    CAMRequest.Invoke(1, strFinalReturnVal)
                End If

                ' Closing sets DialogResult OK after the final table has gone to the host.
                Me.DialogResult = Windows.Forms.DialogResult.OK

                Me.Close()

            Case "btnCreateDrillReportFile_Append", "btnCreateDrillReportFile_Overwrite"

                Dim strFilename As String
                Dim sfd As New SaveFileDialog

                ' Op 9 may suggest a file name. An empty reply opens the dialog in the last report
                ' folder instead.
                strFilename = CAMRequest.Invoke(9, "")

                If String.IsNullOrEmpty(strFilename) Then
                    sfd.InitialDirectory = My.Settings.DrillReportDirectory
                Else
                    sfd.FileName = strFilename
                End If

                sfd.Filter = "Drill Report Files (*.rep)|*.rep|Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
                sfd.CheckFileExists = False

                ' The Name picks append, which has no overwrite prompt and sends op 7, or
                ' overwrite, which sends op 8. Either op gets the chosen path.
                If btn.Name = "btnCreateDrillReportFile_Append" Then
                    sfd.OverwritePrompt = False
                Else
                    sfd.OverwritePrompt = True
                End If

                Dim dgRes As DialogResult = sfd.ShowDialog

                Select Case dgRes

                    Case Windows.Forms.DialogResult.OK

                        Dim strFileNameToOutput As String = sfd.FileName
                        Dim strConfirm As String = ""

                        If btn.Name = "btnCreateDrillReportFile_Append" Then
                            strConfirm = CAMRequest.Invoke(7, strFileNameToOutput)
                        Else
                            strConfirm = CAMRequest.Invoke(8, strFileNameToOutput)
                        End If

                        ' Only an "OK" reply stores the output folder as the next default.
                        If strConfirm <> "OK" Then

                            Exit Sub

                        Else

                            My.Settings.DrillReportDirectory = Path.GetDirectoryName(strFileNameToOutput)
                            My.Settings.Save()

                        End If

                    Case Else

                        Exit Sub

                End Select

            Case "btnMergeTools"

                ' Op 10 is sent with an empty argument and its reply is not checked. The table is
                ' reloaded from the host afterwards.
                CAMRequest.Invoke(10, "")
                PopulateFormFromStringCollection()
                PopulateDataGrid(ctsiToolSetupInfo)
                SetRowColors()
                DetermineButtonEnableStatus()

        End Select

        Exit Sub

    End Sub
    ''' <summary>
    ''' Shared handler for the three combos, dispatching on Name. The profile branches store the
    ''' chosen name in My.Settings before the file is checked. So a missing file changes the setting
    ''' in memory without saving it and leaves the loaded profile as it was.
    ''' </summary>
    Private Sub cboComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal ea As EventArgs)

        Dim cbo As ComboBox = DirectCast(sender, ComboBox)

        Dim strComboBoxName As String = cbo.Name

        Select Case strComboBoxName

            Case "cboUnits"

                ' The unit now in effect is the old unit of the next change, by mouse or keyboard.
                If blnDontRespondToChanges Then

                    strCAMUnits_Old = cbo.SelectedItem.ToString
                    Exit Sub

                Else

                    strCAMUnits_New = cbo.SelectedItem.ToString

                    If ctsiToolSetupInfo.Count <> 0 Then

                        ' Converts the whole table from the unit in effect before this change to
                        ' the newly chosen one.
                        ctsiToolSetupInfo = C.ConvertToolInfo(ctsiToolSetupInfo, strCAMUnits_Old, strCAMUnits_New)
                        PopulateDataGrid(ctsiToolSetupInfo)
                        SetRowColors()
                        DetermineButtonEnableStatus()

                    End If

                    strCAMUnits_Old = strCAMUnits_New

                End If

            ' The path is the settings directory, a backslash, the name and ".fsp". A file that
            ' yields no tools still has its name saved, then the selection is cleared under
            ' suppression.
            Case "cboFeedsAndSpeedsProfile"

                If Not blnDontRespondToChanges Then

                    Dim strOldFileName As String = My.Settings.FeedAndSpeedProfileFileName

                    My.Settings.FeedAndSpeedProfileFileName = cboFeedsAndSpeedsProfile.SelectedItem.ToString
                    Dim strFileNameToOpen As String = My.Settings.FeedAndSpeedProfilesDirectory + "\" + My.Settings.FeedAndSpeedProfileFileName + ".fsp"

                    If File.Exists(strFileNameToOpen) Then

                        ctiFromProfile = LoadProfileCollectionFromFile(strFileNameToOpen)

                        If ctiFromProfile.Count <> 0 Then

                            My.Settings.Save()

                        Else

                            My.Settings.Save()

                            blnDontRespondToChanges = True
                            cboFeedsAndSpeedsProfile.SelectedIndex = -1
                            blnDontRespondToChanges = False

                        End If

                    End If

                End If

            ' Same pattern with ".dep" files, read by C.GetDrillEtchFactorsFromFile into
            ' cDrillEtchFactors for GetEtchFactor.
            Case "cboDrillEtchProfile"

                If Not blnDontRespondToChanges Then

                    Dim strOldFileName As String = My.Settings.DrillEtchProfileFileName

                    My.Settings.DrillEtchProfileFileName = cboDrillEtchProfile.SelectedItem.ToString
                    Dim strFileNameToOpen As String = My.Settings.DrillEtchProfilesDirectory + "\" + My.Settings.DrillEtchProfileFileName + ".dep"

                    If File.Exists(strFileNameToOpen) Then

                        cDrillEtchFactors = C.GetDrillEtchFactorsFromFile(strFileNameToOpen)

                        If cDrillEtchFactors.Count <> 0 Then

                            My.Settings.Save()

                        Else

                            My.Settings.Save()

                            blnDontRespondToChanges = True
                            cboDrillEtchProfile.SelectedIndex = -1
                            blnDontRespondToChanges = False

                        End If

                    End If

                End If

        End Select

    End Sub
    ''' <summary>
    ''' A click may change the selection, so button states are recomputed.
    ''' </summary>
    Private Sub dgRowClick(ByVal sender As Object, ByVal ea As EventArgs)

        DetermineButtonEnableStatus()

    End Sub
    ''' <summary>
    ''' Column 0 holds the swell flag that PopulateDataGrid writes as "True" or "False". CommitEdit
    ''' runs first so the cell Value holds the clicked state before it is copied to SwellTool.
    ''' </summary>
    Private Sub dgToolCodes_CellContentClick(ByVal sender As Object, _
      ByVal e As DataGridViewCellEventArgs)

        If e.ColumnIndex = 0 Then

            dgToolCodes.CommitEdit(DataGridViewDataErrorContexts.Commit)

            Dim ti As ToolInfo = ctsiToolSetupInfo(e.RowIndex)

            Dim swellValue As String = dgToolCodes(e.ColumnIndex, e.RowIndex).Value.ToString

            If swellValue = "True" Then
                ti.SwellTool = True
            Else
                ti.SwellTool = False
            End If

        End If

    End Sub
    ''' <summary>
    ''' Opens the settings dialog for the rows selected at that moment.
    ''' </summary>
    Private Sub dgToolCodes_RowHeaderDoubleClick(ByVal sender As Object, _
      ByVal e As DataGridViewCellMouseEventArgs)

        GetToolInfo()

    End Sub
    Private Sub dgToolCodes_CellContentDoubleClick(ByVal sender As Object, _
      ByVal e As DataGridViewCellEventArgs)

        ' GetToolInfo works from SelectedRows, so the clicked row is selected first. A header's
        ' text has no row.
        If e.RowIndex < 0 Then Exit Sub
        dgToolCodes.Rows(e.RowIndex).Selected = True
        GetToolInfo()

    End Sub
    ''' <summary>
    ''' The combo editing control can be handed out again for later edits. Removing before adding
    ''' keeps one subscription per control.
    ''' </summary>
    Private Sub dgToolCodes_EditingControlShowing(ByVal sender As Object, _
      ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgToolCodes.EditingControlShowing

        If e.Control.GetType().Name = "DataGridViewComboBoxEditingControl" Then

            Dim co As ComboBox = CType(e.Control, ComboBox)

            If co IsNot Nothing Then

                RemoveHandler co.SelectedIndexChanged, AddressOf dgToolCodesComboBox_SelectedIndexChanged
                AddHandler co.SelectedIndexChanged, AddressOf dgToolCodesComboBox_SelectedIndexChanged

            End If

        End If

    End Sub
    ''' <summary>
    ''' Commits the combo choice and writes it as Type on the tool of each selected cell's row, then
    ''' sends the table with op 1. The grid is not redrawn; the edited cell already shows the value.
    ''' </summary>
    Private Sub dgToolCodesComboBox_SelectedIndexChanged(ByVal sender As Object, _
      ByVal e As EventArgs)

        Dim cbo As ComboBox = DirectCast(sender, ComboBox)

        dgToolCodes.CommitEdit(DataGridViewDataErrorContexts.Commit)

        For intIndex As Integer = 0 To dgToolCodes.SelectedCells.Count - 1

            If intIndex <> -1 Then

                ctsiToolSetupInfo(dgToolCodes.SelectedCells(intIndex).RowIndex).Type = _
                  cbo.SelectedItem.ToString

            End If

        Next intIndex

        Dim strReturnToolInfo As String = GetToolInfoFromForm()

        If strReturnToolInfo <> "Error" Then CAMRequest.Invoke(1, strReturnToolInfo)

        DetermineButtonEnableStatus()

    End Sub
    Private Sub dgCheckBox_CheckedChanged(ByVal sender As Object, ByVal ea As EventArgs)


    End Sub
    ''' <summary>
    ''' Collects the selection only to check that it is not empty. GetToolInfo gathers the selected
    ''' rows again itself.
    ''' </summary>
    Private Sub ctxMenuStripItem_Click(ByVal sender As Object, ByVal ea As EventArgs)

        Dim tsmItem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim strName As String = tsmItem.Name

        Select Case strName

            Case "tsmiEditToolSettings"

                If cintSelectedRowIndecies.Count <> 0 Then cintSelectedRowIndecies.Clear()

                For intIndex As Integer = 0 To dgToolCodes.SelectedRows.Count - 1

                    cintSelectedRowIndecies.Add(dgToolCodes.SelectedRows(intIndex).Index)

                Next intIndex

                If cintSelectedRowIndecies.Count > 0 Then

                    If cintSelectedRowIndecies(0) <> -1 Then

                        GetToolInfo()

                    Else

                        strMessage = "Please select one or more tools to edit."
                        strCaption = "No Tool(s) Selected"
                        MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                    End If

                Else

                    strMessage = "Please select one or more tools to edit."
                    strCaption = "No Tool(s) Selected"
                    MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                End If

        End Select

    End Sub
    ''' <summary>
    ''' Both option buttons raise CheckedChanged when one is chosen. Only the newly checked one
    ''' stores "Yes" or "No" and saves. btnOK reads the buttons again when closing.
    ''' </summary>
    Private Sub optRadioButton_CheckedChanged(ByVal sender As Object, ByVal ea As EventArgs)

        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        Dim strName As String = rb.Name

        If rb.Checked Then

            Select Case strName

                Case "optAdjustDiameters_Yes"

                    My.Settings.AdjustDiameters = "Yes"
                    My.Settings.Save()

                Case "optAdjustDiameters_No"

                    My.Settings.AdjustDiameters = "No"
                    My.Settings.Save()

                Case Else


            End Select

        Else


        End If

    End Sub
    ''' <summary>
    ''' Takes the tool index from the text after the first underscore of the check box name. A name
    ''' whose second part is 5 targets ctsiToolSetupInfo(5). The checked state is stored as
    ''' SwellTool.
    ''' </summary>
    Private Sub chkCheckBox_CheckedChanged(ByVal sender As Object, ByVal ea As EventArgs)

        Dim chkBox As CheckBox = DirectCast(sender, CheckBox)
        Dim strArray(-1) As String

        strArray = chkBox.Name.Split("_"c)

        Dim intSwellToolIndex As Integer = CInt(strArray(1).Trim)
        Dim ti As ToolInfo = ctsiToolSetupInfo(intSwellToolIndex)

        If chkBox.Checked Then
            ti.SwellTool = True
        Else
            ti.SwellTool = False
        End If


    End Sub

#Region " Form Display and Initialization "

    ''' <summary>
    ''' Order matters. Settings are upgraded and handlers wired, then the units combo is set to "in"
    ''' under suppression. Next the table is read from the host, and a 255-tool default table is
    ''' built if the reply was "Error". The snapshot is taken before folders, profiles and the grid
    ''' are set up.
    ''' </summary>
    Private Sub ToolCodes_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Dim ti As ToolInfo

        ' After settings are carried over, the closest-diameter warning is switched back on.
        If My.Settings.UpgradeRequired Then

            My.Settings.Upgrade()
            My.Settings.UpgradeRequired = False
            My.Settings.ShowClosestDiameterWarning = True
            My.Settings.Save()

        End If

        Me.Size = My.Settings.MySize
        Me.Location = My.Settings.MyLocation

        If My.Settings.AdjustDiameters = "Yes" Then

            Me.optAdjustDiameters_Yes.Checked = True

        Else

            Me.optAdjustDiameters_No.Checked = True

        End If


        ' Settings without separators get "|" and "," and are saved at once.
        If My.Settings.SeparationCharacters Is Nothing Then
            My.Settings.SeparationCharacters = New Specialized.StringCollection

            My.Settings.SeparationCharacters.Add("|")
            My.Settings.SeparationCharacters.Add(",")

            My.Settings.Save()

        End If

        AddEventHandlers()
        blnDontRespondToChanges = True
        cboUnits.SelectedItem = "in"
        optChooseLarger.Checked = True
        blnDontRespondToChanges = False

        PopulateFormFromStringCollection()

        ' Suppression stays on while the default table may be built and folder settings change. It
        ' is lowered before the profile names load, so selecting a profile loads it.
        Me.blnDontRespondToChanges = True

        Select Case strToolSetupInfo

            Case "Error"

                InitializeToolTable()

        End Select

        ' The originals are the table shown, the default one included when the host gave none.
        If ctsiOriginalToolSetupInfo.Count <> 0 Then

            ctsiOriginalToolSetupInfo.Clear()

        End If

        For Each ti In ctsiToolSetupInfo

            ctsiOriginalToolSetupInfo.Add(ti.Copy)

        Next ti

        ' A folder setting of "C:\" counts as unset and is replaced by a folder under the local
        ' application data folder. The setting is saved only when that folder had to be created
        ' and creation succeeded.
        If My.Settings.FeedAndSpeedProfilesDirectory = "C:\" Then

            My.Settings.FeedAndSpeedProfilesDirectory = _
              System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) _
              + "\TeldeVan\CAM\FeedAndSpeedProfiles"

            If Not Directory.Exists(My.Settings.FeedAndSpeedProfilesDirectory) Then

                Try

                    Directory.CreateDirectory(My.Settings.FeedAndSpeedProfilesDirectory)

                    My.Settings.Save()

                Catch ex As Exception

                    MessageBox.Show(ex.Message)

                End Try

            End If

        End If

        If My.Settings.DrillEtchProfilesDirectory = "C:\" Then

            My.Settings.DrillEtchProfilesDirectory = _
              System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) _
              + "\TeldeVan\CAM\DrillEtchProfiles"

            If Not Directory.Exists(My.Settings.DrillEtchProfilesDirectory) Then

                Try

                    Directory.CreateDirectory(My.Settings.DrillEtchProfilesDirectory)

                    My.Settings.Save()

                Catch ex As Exception

                    MessageBox.Show(ex.Message)

                End Try

            End If

        End If

        ' Same rule for the report folder, which defaults to the user's documents folder.
        If My.Settings.DrillReportDirectory = "C:\" Then

            My.Settings.DrillReportDirectory = _
              System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)

            If Not Directory.Exists(My.Settings.DrillReportDirectory) Then

                Try

                    Directory.CreateDirectory(My.Settings.DrillReportDirectory)
                    My.Settings.Save()

                Catch ex As Exception

                    MessageBox.Show(ex.Message)

                End Try

            End If

        End If

        Me.blnDontRespondToChanges = False

        ' Checks five profile files in turn and stops at the first missing one. Any missing file
        ' makes C.WriteDefaultFiles run.
        Dim blnFileFound As Boolean = True
        For intIndex As Integer = 0 To 4

            Select Case intIndex

                Case 0

                    If Not File.Exists(My.Settings.DrillEtchProfilesDirectory + "\Default.dep") Then

                        blnFileFound = False
                        Exit For

                    End If

                Case 1

                    If Not File.Exists(My.Settings.FeedAndSpeedProfilesDirectory + "\FR4_02_to_04.fsp") Then

                        blnFileFound = False
                        Exit For

                    End If

                Case 2

                    If Not File.Exists(My.Settings.FeedAndSpeedProfilesDirectory + "\FR4_06_to_08.fsp") Then

                        blnFileFound = False
                        Exit For

                    End If

                Case 3

                    If Not File.Exists(My.Settings.FeedAndSpeedProfilesDirectory + "\FR4_10.fsp") Then

                        blnFileFound = False
                        Exit For

                    End If

                Case 4

                    If Not File.Exists(My.Settings.FeedAndSpeedProfilesDirectory + "\FR4_HITG.fsp") Then

                        blnFileFound = False
                        Exit For

                    End If

            End Select

        Next intIndex

        If blnFileFound = False Then

            C.WriteDefaultFiles()

        End If

        ' These select a profile while responses are on. When the selection changes, the combo
        ' handlers load ctiFromProfile and cDrillEtchFactors.
        LoadFeedAndSpeedProfileNames()
        LoadDrillEtchProfileNames()

        DetermineButtonEnableStatus()
        C.WriteHelpFile()

        ' Rows must stay in list order because handlers index ctsiToolSetupInfo by grid row.
        DisableColumnSorting()
        PopulateDataGrid(ctsiToolSetupInfo)
        SetRowColors()

    End Sub
    Private Sub DisableColumnSorting()

        For intIndex As Integer = 0 To dgToolCodes.ColumnCount - 1

            dgToolCodes.Columns(intIndex).SortMode = DataGridViewColumnSortMode.NotSortable

        Next intIndex

    End Sub
    ''' <summary>
    ''' Shows the topic named by C.strHelpTopic from the help file named by C.strHelpFileName.
    ''' </summary>
    Friend Sub DisplayHelp()

        Help.ShowHelp(Me, C.strHelpFileName, HelpNavigator.Topic, C.strHelpTopic)

    End Sub
    ''' <summary>
    ''' Builds tools 1 to 255 from C.GetDefaultToolInfo in the current unit, each at position number
    ''' - 1. It also clears the selection list, then draws the grid.
    ''' </summary>
    Private Sub InitializeToolTable()

        If ctsiToolSetupInfo.Count <> 0 Then

            ctsiToolSetupInfo.Clear()

        End If

        If cintSelectedRowIndecies.Count <> 0 Then

            cintSelectedRowIndecies.Clear()

        End If

        Dim ti As ToolInfo = Nothing

        For intIndex As Integer = 1 To 255

            ti = C.GetDefaultToolInfo(cboUnits.SelectedItem.ToString)
            ti.ToolNumber = intIndex
            ti.OriginalToolNumber = ti.ToolNumber
            ctsiToolSetupInfo.Add(ti)

        Next intIndex

        PopulateDataGrid(ctsiToolSetupInfo)
        SetRowColors()

    End Sub
    ''' <summary>
    ''' Renumbers by position: the tool at index i gets ToolNumber and OriginalToolNumber i + 1.
    ''' </summary>
    Private Sub ResetToolNumbers(ByVal ctsiT As Collection(Of ToolInfo))

        For intIndex As Integer = 0 To ctsiT.Count - 1

            Dim ti As ToolInfo = ctsiT(intIndex)

            ti.OriginalToolNumber = intIndex + 1
            ti.ToolNumber = ti.OriginalToolNumber

        Next intIndex

        Exit Sub

    End Sub
    ''' <summary>
    ''' Opens ToolSettings for the selected rows. With one row, that tool is handed in and the
    ''' returned tool replaces it. With several, the returned tool acts as a mask. Only fields that
    ''' differ from their placeholder (-1, an empty Type, or -10000 for ZOffset) are copied onto
    ''' each selected tool.
    ''' </summary>
    Private Sub GetToolInfo()

        Dim tsFrm As New ToolSettings

        tsFrm.Units = Me.cboUnits.SelectedItem.ToString

        If Me.cintSelectedRowIndecies.Count <> 0 Then Me.cintSelectedRowIndecies.Clear()

        For intSelectedIndex As Integer = 0 To Me.dgToolCodes.SelectedRows.Count - 1

            cintSelectedRowIndecies.Add(dgToolCodes.SelectedRows(intSelectedIndex).Index)

        Next intSelectedIndex

        tsFrm.SelectedIndecies = cintSelectedRowIndecies

        If cintSelectedRowIndecies.Count = 1 Then

            tsFrm.SelectedToolInfo = ctsiToolSetupInfo(cintSelectedRowIndecies(0))

        End If

        Dim drRes As DialogResult = tsFrm.ShowDialog

        Select Case drRes

            Case Windows.Forms.DialogResult.OK

                Dim tiReturn As ToolInfo = Nothing

                tiReturn = tsFrm.SelectedToolInfo

                If cintSelectedRowIndecies.Count = 1 Then

                    ctsiToolSetupInfo(cintSelectedRowIndecies(0)) = tiReturn

                Else

                    For intIndex As Integer = 0 To cintSelectedRowIndecies.Count - 1

                        Dim intToolInfoIndex As Integer = cintSelectedRowIndecies(intIndex)
                        Dim tiToolInfo As ToolInfo = ctsiToolSetupInfo(intToolInfoIndex)

                        If tiReturn.Diameter <> -1 Then
                            tiToolInfo.Diameter = tiReturn.Diameter
                        End If

                        If tiReturn.Type <> "" Then
                            tiToolInfo.Type = tiReturn.Type
                        End If

                        If tiReturn.Feed <> -1 Then
                            tiToolInfo.Feed = tiReturn.Feed
                        End If

                        If tiReturn.Speed <> -1 Then
                            tiToolInfo.Speed = tiReturn.Speed
                        End If

                        If tiReturn.Retract <> -1 Then
                            tiToolInfo.Retract = tiReturn.Retract
                        End If

                        If tiReturn.ZOffset <> -10000 Then
                            tiToolInfo.ZOffset = tiReturn.ZOffset
                        End If

                        If tiReturn.MaxHits <> -1 Then
                            tiToolInfo.MaxHits = tiReturn.MaxHits
                        End If

                        If tiReturn.TableFeed <> -1 Then
                            tiToolInfo.TableFeed = tiReturn.TableFeed
                        End If

                        ctsiToolSetupInfo(intToolInfoIndex) = tiToolInfo

                    Next intIndex

                End If

                ' The edited table goes to the host first, then is read back with op 0 so the grid
                ' shows the host's version.
                Dim strReturnToolInfo As String = GetToolInfoFromForm()

                If strReturnToolInfo <> "Error" Then

                    CAMRequest.Invoke(1, strReturnToolInfo)
                    PopulateFormFromStringCollection()
                    PopulateDataGrid(ctsiToolSetupInfo)
                    SetRowColors()

                End If

                DetermineButtonEnableStatus()

            Case Else

        End Select

    End Sub
    ''' <summary>
    ''' Serializes the form into XML. The ToolSetupInfo root holds Status, the profiles folder name,
    ''' the units combo text, one NewRow per tool, ToolTransactions and SelectedToolRows. Callers
    ''' send the text with op 1.
    ''' </summary>
    Friend Function GetToolInfoFromForm() As String

        Dim xmlTI As New XmlDocument

        Dim declToolCodes As XmlDeclaration = xmlTI.CreateXmlDeclaration("1.0", "UTF-8", "yes")
        xmlTI.AppendChild(declToolCodes)

        Dim rootTI As XmlElement = xmlTI.CreateElement("ToolSetupInfo")
        xmlTI.AppendChild(rootTI)

        Dim eStatus As XmlElement = xmlTI.CreateElement("Status")
        eStatus.InnerText = strStatus
        rootTI.AppendChild(eStatus)

        Dim eFeedAndSpeedProfilesDirectoryName As XmlElement = xmlTI.CreateElement("FeedAndSpeedProfilesDirectoryName")
        eFeedAndSpeedProfilesDirectoryName.InnerText = strFeedAndSpeedProfilesDirectoryName
        rootTI.AppendChild(eFeedAndSpeedProfilesDirectoryName)

        Dim eUnits As XmlElement = xmlTI.CreateElement("Units")
        eUnits.InnerText = Me.cboUnits.SelectedItem.ToString
        rootTI.AppendChild(eUnits)

        Dim eToolTableRows As XmlElement = xmlTI.CreateElement("ToolTableRows")
        rootTI.AppendChild(eToolTableRows)

        For Each ti As ToolInfo In ctsiToolSetupInfo

            ' The metric scaling below is for the text sent only, so it works on a copy.
            ti = ti.Copy
            Dim eToolTableRow As XmlElement = xmlTI.CreateElement("NewRow")
            eToolTableRows.AppendChild(eToolTableRow)

            Dim eToolNumber As XmlElement = xmlTI.CreateElement("ToolNumber")
            eToolNumber.InnerText = ti.ToolNumber.ToString
            eToolTableRow.AppendChild(eToolNumber)

            Dim eType As XmlElement = xmlTI.CreateElement("Type")
            eType.InnerText = ti.Type
            eToolTableRow.AppendChild(eType)

            Dim eDiameter As XmlElement = xmlTI.CreateElement("Diameter")
            ' Replacing commas with dots keeps a decimal comma from the current culture out of the
            ' text sent.
            eDiameter.InnerText = (ti.Diameter.ToString).Replace(","c, "."c)
            eToolTableRow.AppendChild(eDiameter)

            Dim eDrillCount As XmlElement = xmlTI.CreateElement("DrillCount")
            eDrillCount.InnerText = ti.DrillCount.ToString
            eToolTableRow.AppendChild(eDrillCount)

            Dim eRoutCount As XmlElement = xmlTI.CreateElement("RoutCount")
            eRoutCount.InnerText = ti.RoutCount.ToString
            eToolTableRow.AppendChild(eRoutCount)

            Dim eFeed As XmlElement = xmlTI.CreateElement("Feed")
            Dim strFeed As String = (ti.Feed.ToString).Replace(",", ".")

            ' For metric units, Feed, Retract and TableFeed are multiplied by 16.666666666666668.
            ' That reverses the factor 0.06 applied when PopulateFormFromStringCollection reads
            ' them: a form value of 3 goes out as about 50, which reads back as 3.
            Select Case ti.Units

                Case "mm", "cm", "micron"

                    ti.Feed = C.c2dbl(strFeed, ci_US)
                    ti.Feed = ti.Feed * 16.666666666666668
                    strFeed = ti.Feed.ToString.Replace(","c, "."c)

            End Select

            eFeed.InnerText = strFeed
            eToolTableRow.AppendChild(eFeed)

            Dim eSpeed As XmlElement = xmlTI.CreateElement("Speed")
            eSpeed.InnerText = ti.Speed.ToString
            eToolTableRow.AppendChild(eSpeed)

            Dim eRetract As XmlElement = xmlTI.CreateElement("Retract")
            Dim strRetract As String = (ti.Retract.ToString).Replace(",", ".")

            Select Case ti.Units

                Case "mm", "cm", "micron"

                    ti.Retract = C.c2dbl(strRetract, ci_US)
                    ti.Retract = ti.Retract * 16.666666666666668
                    strRetract = ti.Retract.ToString.Replace(","c, "."c)

            End Select

            eRetract.InnerText = strRetract
            eToolTableRow.AppendChild(eRetract)

            Dim eZOffset As XmlElement = xmlTI.CreateElement("ZOffset")
            eZOffset.InnerText = (ti.ZOffset.ToString).Replace(","c, "."c)
            eToolTableRow.AppendChild(eZOffset)

            Dim eMaxHits As XmlElement = xmlTI.CreateElement("MaxHits")
            eMaxHits.InnerText = ti.MaxHits.ToString
            eToolTableRow.AppendChild(eMaxHits)

            Dim eTableFeed As XmlElement = xmlTI.CreateElement("TableFeed")
            Dim strTableFeed As String = (ti.TableFeed.ToString).Replace(",", ".")

            Select Case ti.Units

                Case "mm", "cm", "micron"

                    ti.TableFeed = C.c2dbl(strTableFeed, ci_US)
                    ti.TableFeed = ti.TableFeed * 16.666666666666668
                    strTableFeed = ti.TableFeed.ToString.Replace(",", ".")

            End Select

            eTableFeed.InnerText = strTableFeed
            eToolTableRow.AppendChild(eTableFeed)

            Dim eNumberOfDrillsRequired As XmlElement = xmlTI.CreateElement("NumberOfDrillsRequired")
            eNumberOfDrillsRequired.InnerText = ti.NumberOfDrillsRequired.ToString
            eToolTableRow.AppendChild(eNumberOfDrillsRequired)

        Next ti

        Dim xeToolTransactions As XmlElement = xmlTI.CreateElement("ToolTransactions")
        rootTI.AppendChild(xeToolTransactions)

        For Each strTT As String In cstrToolTransactions

            Dim xeToolTransaction As XmlElement = xmlTI.CreateElement("ToolTransaction")
            xeToolTransaction.InnerText = strTT

            xeToolTransactions.AppendChild(xeToolTransaction)

        Next strTT

        ' The selection in the compact form built by GetSelectedRows, or "0" when nothing is
        ' selected.
        Dim eSelectedToolRows As XmlElement = xmlTI.CreateElement("SelectedToolRows")
        eSelectedToolRows.InnerText = GetSelectedRows()
        rootTI.AppendChild(eSelectedToolRows)

        ' InnerXml gives the whole document text, declaration included.
        Return xmlTI.InnerXml

    End Function
    ''' <summary>
    ''' Turns the grid selection into 1-based row numbers with runs collapsed: rows 1, 2, 3 and 6
    ''' become "1-3,6", and no selection gives "0". A run is found only where each entry is one more
    ''' than the one before, so the result follows the order SelectedRows returns. intKeepMeStraight
    ''' holds the last row number placed in the list or the open run.
    ''' </summary>
    Private Function GetSelectedRows() As String

        Dim strSelectedRows As String = ""
        Dim intKeepMeStraight As Integer = -1
        Dim intNewRowIndex As Integer = -1

        If Me.cintSelectedRowIndecies.Count <> 0 Then

            Me.cintSelectedRowIndecies.Clear()

        End If

        For intSelectedIndex As Integer = 0 To Me.dgToolCodes.SelectedRows.Count - 1

            Me.cintSelectedRowIndecies.Add(Me.dgToolCodes.SelectedRows(intSelectedIndex).Index)

        Next intSelectedIndex

        If Me.cintSelectedRowIndecies.Count = 0 Then

            strSelectedRows = "0"

            Return strSelectedRows

        Else

            intKeepMeStraight = cintSelectedRowIndecies(0) + 1
            strSelectedRows = intKeepMeStraight.ToString

            For intIndex As Integer = 1 To Me.cintSelectedRowIndecies.Count - 1

                intNewRowIndex = Me.cintSelectedRowIndecies(intIndex) + 1

                ' For a consecutive row, the first one opens a run by adding "-". Later ones only
                ' move the run end, except the last entry, which closes the run with its own
                ' number.
                If intNewRowIndex - intKeepMeStraight = 1 Then

                    Select Case strSelectedRows.Substring(strSelectedRows.Length - 1, 1)

                        Case "-"

                            If intIndex = Me.cintSelectedRowIndecies.Count - 1 Then

                                strSelectedRows = strSelectedRows + (cintSelectedRowIndecies(intIndex) + 1).ToString

                            Else
                                intKeepMeStraight = intNewRowIndex

                            End If

                        Case Else

                            strSelectedRows = strSelectedRows + "-"
                            intKeepMeStraight = intNewRowIndex

                    End Select

                Else

                    ' For a gap, an open run is closed with its last number, then the new row
                    ' follows after a comma. For example, "1-" with the run ending at 3 and then
                    ' row 6 gives "1-3,6".
                    Select Case strSelectedRows.Substring(strSelectedRows.Length - 1, 1)

                        Case "-"

                            strSelectedRows = strSelectedRows + intKeepMeStraight.ToString
                            strSelectedRows = strSelectedRows + "," + (cintSelectedRowIndecies(intIndex) + 1).ToString
                            intKeepMeStraight = intNewRowIndex

                        Case Else

                            strSelectedRows = strSelectedRows + "," + (cintSelectedRowIndecies(intIndex) + 1).ToString
                            intKeepMeStraight = intNewRowIndex

                    End Select

                End If

            Next intIndex

            ' A run that the last row opened ends at that row.
            If strSelectedRows.EndsWith("-") Then strSelectedRows += intKeepMeStraight.ToString

            Return strSelectedRows

        End If

    End Function
    ''' <summary>
    ''' Counts a tool as unused when its Type is not "?" and both its drill and rout counts are
    ''' zero. Each unused tool goes into the result and is replaced in place by a default tool
    ''' numbered by its position. So the caller's list changes before the user decides.
    ''' </summary>
    Private Function DeleteUnmappedTools(ByRef ctsiT As Collection(Of ToolInfo)) As _
      Collection(Of ToolInfo)

        Dim ctsiNoDrillsOrRouts As New Collection(Of ToolInfo)
        Dim blnFound As Boolean = False

        For intIndex As Integer = 0 To ctsiT.Count - 1

            Dim tiDefault As ToolInfo = C.GetDefaultToolInfo(cboUnits.SelectedItem.ToString)

            blnFound = False
            Dim tiTempToolInfo As ToolInfo = ctsiT(intIndex)

            If tiTempToolInfo.Type <> "?" Then

                If tiTempToolInfo.DrillCount <> 0 Then

                    blnFound = True

                End If

                If tiTempToolInfo.RoutCount <> 0 Then

                    blnFound = True

                End If

                If blnFound = False Then

                    ctsiNoDrillsOrRouts.Add(tiTempToolInfo)

                    tiDefault.ToolNumber = intIndex + 1
                    tiDefault.OriginalToolNumber = intIndex + 1
                    ctsiT(intIndex) = tiDefault

                End If

            End If

        Next intIndex

        Return ctsiNoDrillsOrRouts

    End Function
    ''' <summary>
    ''' Refills the combo from C.LoadDrillAndSpeedProfileNames and selects the saved name, else the
    ''' first entry. Setting the selection raises the combo handler, which loads the profile unless
    ''' suppression is on.
    ''' </summary>
    Private Sub LoadFeedAndSpeedProfileNames()

        Dim cstrDAS_ProfileName As New Collection(Of String)

        cstrDAS_ProfileName = C.LoadDrillAndSpeedProfileNames

        If cboFeedsAndSpeedsProfile.Items.Count <> 0 Then

            cboFeedsAndSpeedsProfile.Items.Clear()

        End If

        For Each strProfileName As String In cstrDAS_ProfileName

            Me.cboFeedsAndSpeedsProfile.Items.Add(strProfileName)

        Next strProfileName

        If cboFeedsAndSpeedsProfile.Items.Contains(My.Settings.FeedAndSpeedProfileFileName) Then

            Me.cboFeedsAndSpeedsProfile.SelectedItem = My.Settings.FeedAndSpeedProfileFileName

        Else

            If cboFeedsAndSpeedsProfile.Items.Count <> 0 Then

                Me.cboFeedsAndSpeedsProfile.SelectedIndex = 0

            End If

        End If

    End Sub
    ''' <summary>
    ''' Same as for feed-and-speed profiles, for the drill-etch combo.
    ''' </summary>
    Private Sub LoadDrillEtchProfileNames()

        Dim cstrDAS_ProfileName As New Collection(Of String)

        cstrDAS_ProfileName = C.LoadDrillEtchProfileNames

        If cboDrillEtchProfile.Items.Count <> 0 Then

            cboDrillEtchProfile.Items.Clear()

        End If

        For Each strProfileName As String In cstrDAS_ProfileName

            Me.cboDrillEtchProfile.Items.Add(strProfileName)

        Next strProfileName

        If cboDrillEtchProfile.Items.Contains(My.Settings.DrillEtchProfileFileName) Then

            Me.cboDrillEtchProfile.SelectedItem = My.Settings.DrillEtchProfileFileName

        Else

            If cboDrillEtchProfile.Items.Count <> 0 Then

                Me.cboDrillEtchProfile.SelectedIndex = 0

            End If

        End If

    End Sub
    Private Function LoadProfileCollectionFromFile(ByVal strFileNameToOpen As String) As _
      Collection(Of ToolInfo)

        If ctiFromProfile.Count <> 0 Then

            ctiFromProfile.Clear()

        End If

        Dim strToolCodeInfo As New Collection(Of String)

        Try

            Using sr As New StreamReader(strFileNameToOpen)

                Do While sr.Peek <> -1

                    strToolCodeInfo.Add(sr.ReadLine)

                Loop

            End Using

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try

        If strToolCodeInfo.Count <> 0 Then

            Dim strHeader As String = strToolCodeInfo.Item(0).Trim

            If C.HeaderMatches(strHeader, "|"c) Then

                Dim strHeaderArray() As String = strHeader.Split("|"c)
                Dim strToolCodeRowInfoHeader As String = strHeaderArray(7).Trim
                Dim strFSP_UnitsStringArray() As String = strToolCodeRowInfoHeader.Split("="c)
                Dim strToolCodeCultureInfo As String = ""

                strToolCodeRowInfoHeader = strFSP_UnitsStringArray(1).Trim

                If (strHeaderArray.GetUpperBound(0) >= 9) Then

                    strToolCodeCultureInfo = strHeaderArray(9).Trim
                    strToolCodeCultureInfo = strToolCodeCultureInfo.Split("="c)(1).Trim

                Else

                    strToolCodeCultureInfo = ci_US.Name

                End If

                ' The tools themselves come from C.BuildToolInfoCollection with the unit and
                ' culture names found above.
                ctiFromProfile = C.BuildToolInfoCollection(1, "|"c, strToolCodeInfo, strToolCodeRowInfoHeader, strToolCodeCultureInfo)

            Else

                strMessage = "Cannot open the selected ""Feed and Speed"" profile." & vbCrLf & vbCrLf
                strMessage += "Could not open " & strFileNameToOpen & vbCrLf & vbCrLf
                strMessage += "Please click on the ""Edit Profiles"" button to edit the file."

                strCaption = "Improper ""Feed and Speed"" Profile Structure"
                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Stop)

            End If

        End If

        Return ctiFromProfile

    End Function
    ''' <summary>
    ''' Colors each row from its cell text. Cells 7 and 11 (delta and Z offset, as PopulateDataGrid
    ''' fills them) turn magenta when positive, red when negative and gray at zero. Cell 14, drills
    ''' required, turns red above 1. A row with any drill or rout count gets a yellow background.
    ''' </summary>
    Private Sub SetRowColors()

        Me.SuspendLayout()
        Me.pnlToolRows.SuspendLayout()

        ' The alternating defaults are set first, and the per-row background below overrides them.
        dgToolCodes.RowsDefaultCellStyle.BackColor = Color.LightGray
        dgToolCodes.AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan

        For intIndex As Integer = 0 To dgToolCodes.Rows.Count - 1

            Dim drRow As DataGridViewRow = dgToolCodes.Rows(intIndex)
            Dim dgCells As DataGridViewCellCollection = drRow.Cells

            Try

                Dim strClosestDiameter As String = dgCells(7).Value.ToString

                Dim dblClosestDiameter As Double = C.c2dbl(strClosestDiameter, ci_US)

                If dblClosestDiameter > 0 Then
                    dgCells(7).Style.ForeColor = Color.DarkMagenta
                ElseIf dblClosestDiameter < 0 Then
                    dgCells(7).Style.ForeColor = Color.Red
                Else
                    dgCells(7).Style.ForeColor = Color.Gray
                End If

                Dim strDeltaDiameter As String = dgCells(11).Value.ToString
                Dim dblDeltaDiameter As Double = C.c2dbl(strDeltaDiameter, ci_US)

                If dblDeltaDiameter > 0 Then
                    dgCells(11).Style.ForeColor = Color.DarkMagenta
                ElseIf dblDeltaDiameter < 0 Then
                    dgCells(11).Style.ForeColor = Color.Red
                Else
                    dgCells(11).Style.ForeColor = Color.Gray
                End If

                If CInt(dgCells(14).Value.ToString) > 1 Then

                    dgCells(14).Style.ForeColor = Color.Red

                End If

                If CInt(dgCells(4).Value.ToString) > 0 Then

                    drRow.DefaultCellStyle.BackColor = Color.LightYellow

                End If

                If CInt(dgCells(5).Value.ToString) > 0 Then

                    drRow.DefaultCellStyle.BackColor = Color.LightYellow

                End If

            Catch ex As Exception

                MessageBox.Show(ex.Message)

            End Try

        Next intIndex

        pnlToolRows.ResumeLayout()
        Me.ResumeLayout()

    End Sub

#End Region

#Region " Conversion Functions "


    ''' <summary>
    ''' Requests the table with op 0 and rebuilds ctsiToolSetupInfo. A reply of "Error" or "OK"
    ''' leaves the list empty and is returned as it is. Other text is split at carriage returns: row
    ''' 0 is the unit, set in cboUnits, and rows 1 to 255 are tab-separated tools of exactly 11
    ''' values. A bad value shows a message and returns an empty string, keeping the tools read so
    ''' far.
    ''' </summary>
    Private Function PopulateFormFromStringCollection() As String

        Dim strToolCodesResult As String = String.Empty
        Dim strReturnCode As String = ""

        ' Clearing first means the cboUnits handler, raised when row 0 sets the unit, finds an
        ' empty table and only records the new unit.
        If ctsiToolSetupInfo.Count <> 0 Then
            ctsiToolSetupInfo.Clear()
        End If

        strToolSetupInfo = CAMRequest.Invoke(0, String.Empty)

        Select Case strToolSetupInfo

            Case "Error"

                strReturnCode = "Error"
                Return strReturnCode

            Case "OK"

                strReturnCode = "OK"
                Return strReturnCode

            Case Else

                Dim ti As New ToolInfo

                Dim rowArray(-1) As String
                Dim strRowStuff As String = strToolSetupInfo

                rowArray = strRowStuff.Split(CChar(vbCr))

                For intIndex As Integer = 0 To rowArray.GetUpperBound(0)

                    Select Case intIndex

                        Case 0

                            Try

                                cboUnits.SelectedItem = rowArray(0).Trim

                                If (cboUnits.SelectedItem.ToString <> "in" _
                                  AndAlso cboUnits.SelectedItem.ToString <> "mils" _
                                  AndAlso cboUnits.SelectedItem.ToString <> "cm" _
                                  AndAlso cboUnits.SelectedItem.ToString <> "mm") Then

                                    strMessage = "Unexpected ""Units"" value encountered." + vbCrLf
                                    strMessage += "Expected one of the following:" + vbCrLf
                                    strMessage += "  ""in""" + vbCrLf
                                    strMessage += "  ""mils""" + vbCrLf
                                    strMessage += "  ""cm""" + vbCrLf
                                    strMessage += "  ""mm""" + vbCrLf + vbCrLf
                                    strMessage += cboUnits.SelectedItem.ToString + " encountered instead."
                                    strCaption = "Unexpected ""Units"" value encountered."
                                    MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                                    strReturnCode = ""
                                    Return strReturnCode

                                End If

                                ' A reply of only a unit line and one more line ends here with no
                                ' tools read.
                                If rowArray.GetUpperBound(0) = 1 Then

                                    strReturnCode = ""
                                    Return strReturnCode

                                End If

                            Catch ex As Exception

                                MessageBox.Show(ex.Message)

                            End Try

                        Case 1 To 255

                            Dim ToolInfoRowArray(-1) As String
                            ' Empty fields between tabs are dropped, so repeated tabs act as one
                            ' separator. A row left with a single value ends the parse.
                            ToolInfoRowArray = rowArray(intIndex).Split(CChar(vbTab))

                            Dim cstrToolInfoRowElements As New Collection(Of String)

                            For intRowElementIndex As Integer = 0 To ToolInfoRowArray.GetUpperBound(0)

                                If ToolInfoRowArray(intRowElementIndex) <> "" Then

                                    cstrToolInfoRowElements.Add(ToolInfoRowArray(intRowElementIndex).Trim)

                                End If

                            Next intRowElementIndex

                            If cstrToolInfoRowElements.Count = 1 Then

                                strReturnCode = ""
                                Return strReturnCode

                            End If

                            ' For more than 11 values, the message lists the extra values run
                            ' together.
                            If cstrToolInfoRowElements.Count > 11 Then

                                strMessage = "Too many ""Tool Info Row"" values encountered." + vbCrLf + vbCrLf
                                strMessage += "Expected a total of 10 items." + vbCrLf + vbCrLf
                                strMessage += cstrToolInfoRowElements.Count.ToString + " values enountered instead."

                                Dim strExtraStuff As String = ""

                                For intExtraIndex As Integer = 11 To cstrToolInfoRowElements.Count - 1

                                    strExtraStuff += cstrToolInfoRowElements(intExtraIndex)

                                Next intExtraIndex


                                strMessage += "Don't know how to handle " + strExtraStuff + """."
                                strCaption = "Unexpected number of values encountered"
                                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                                strReturnCode = ""
                                Return strReturnCode

                            End If

                            If cstrToolInfoRowElements.Count < 11 Then

                                strMessage = "Not enough values encountered for" + vbCrLf
                                strMessage += "Tool Row Number " + intIndex.ToString + "." + vbCrLf + vbCrLf
                                strMessage += "Expected a total of 10 values." + vbCrLf + vbCrLf
                                strMessage += cstrToolInfoRowElements.Count & _
                                  " values encountered instead."
                                strCaption = "Not enought ""Tool Info"" values."
                                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                                strReturnCode = ""
                                Return strReturnCode

                            End If

                            ti = New ToolInfo
                            ' Each tool takes the unit just set from row 0, which decides the
                            ' metric scaling below.
                            ti.Units = cboUnits.SelectedItem.ToString

                            Try

                                ti.ToolNumber = CInt(cstrToolInfoRowElements.Item(0).Trim)
                                ti.OriginalToolNumber = ti.ToolNumber

                            Catch ex As Exception

                                strMessage = "Unexpected ""Tool Number"" value encountered." + vbCrLf + vbCrLf
                                strMessage += cstrToolInfoRowElements.Item(0).Trim + " could not be converted to an integer."
                                strCaption = "Unexpected ""Tool Number"" value encountered."
                                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                                strReturnCode = ""
                                Return strReturnCode

                            End Try

                            Try

                                ti.Type = cstrToolInfoRowElements.Item(1).Trim

                                Select Case ti.Type

                                    Case "Plated", "Non-plated", "Via", "Tooling", "?", "Rout"

                                    Case Else

                                        strMessage = "Unexpected ""Type"" value encountered." + vbCrLf + vbCrLf
                                        strMessage += "Expected one of the following:" + vbCrLf + vbCrLf
                                        strMessage += "Plated" + vbCrLf
                                        strMessage += "Non-plated" + vbCrLf
                                        strMessage += "Via" + vbCrLf
                                        strMessage += "Tooling" + vbCrLf
                                        strMessage += "?" + vbCrLf
                                        strMessage += "Rout" + vbCrLf + vbCrLf
                                        strMessage += "Encountered """ + cstrToolInfoRowElements.Item(1).Trim + """ instead."
                                        strCaption = "Unexpected ""Type"" value encountered."
                                        MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                                        strReturnCode = ""
                                        Return strReturnCode

                                End Select

                            Catch ex As Exception

                                strMessage = "Unexpected ""Type"" value encountered." + vbCrLf + vbCrLf
                                strCaption = "Unexpected ""Type"" value encountered."
                                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                                strReturnCode = ""
                                Return strReturnCode

                            End Try

                            ' Each tool read from the host starts with swelling on, unless it is a
                            ' rout.
                            If ti.Type <> "Rout" Then

                                ti.SwellTool = True

                            Else

                                ti.SwellTool = False

                            End If

                            Try

                                ti.Diameter = C.c2dbl(cstrToolInfoRowElements.Item(2).Trim, ci_US)

                            Catch ex As Exception

                                strMessage = "Unexpected ""Diameter"" value encountered." + vbCrLf + vbCrLf
                                strMessage += cstrToolInfoRowElements.Item(2).Trim + " could not be converted to a double."
                                strCaption = "Unexpected ""Diameter"" value encountered."
                                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                                strReturnCode = ""
                                Return strReturnCode

                            End Try

                            Try

                                ti.DrillCount = CInt(cstrToolInfoRowElements.Item(3).Trim)

                            Catch ex As Exception

                                strMessage = "Unexpected ""Drill Count"" value encountered." + vbCrLf + vbCrLf
                                strMessage += cstrToolInfoRowElements.Item(3).Trim + " could not be converted to an integer."
                                strCaption = "Unexpected ""Drill Count"" value encountered."
                                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                                strReturnCode = ""
                                Return strReturnCode

                            End Try

                            Try

                                ti.RoutCount = CInt(cstrToolInfoRowElements.Item(4).Trim)

                            Catch ex As Exception

                                strMessage = "Unexpected ""Rout Count"" value encountered." + vbCrLf + vbCrLf
                                strMessage += cstrToolInfoRowElements.Item(4).Trim + " could not be converted to an integer."
                                strCaption = "Unexpected ""Rout Count"" value encountered."
                                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                                strReturnCode = ""
                                Return strReturnCode

                            End Try

                            Try

                                ti.Feed = C.c2dbl(cstrToolInfoRowElements.Item(5).Trim, ci_US)

                                ' Metric feeds are scaled by 0.06 for the form.
                                ' GetToolInfoFromForm scales them back when sending.
                                Select Case ti.Units

                                    Case "in", "mils"

                                    Case "mm", "cm", "micron"

                                        ti.Feed *= 0.06

                                End Select

                            Catch ex As Exception

                                strMessage = "Unexpected ""Feed"" value encountered." + vbCrLf + vbCrLf
                                strMessage += cstrToolInfoRowElements.Item(5).Trim + " could not be converted to a double."
                                strCaption = "Unexpected ""Feed"" value encountered."
                                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                                strReturnCode = ""
                                Return strReturnCode

                            End Try

                            Try

                                ti.Speed = CInt(cstrToolInfoRowElements.Item(6).Trim)

                            Catch ex As Exception

                                strMessage = "Unexpected ""Speed"" value encountered." + vbCrLf + vbCrLf
                                strMessage += cstrToolInfoRowElements.Item(6).Trim + " could not be converted to an integer."
                                strCaption = "Unexpected ""Speed"" value encountered."
                                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                                strReturnCode = ""
                                Return strReturnCode

                            End Try

                            Try

                                ti.Retract = C.c2dbl(cstrToolInfoRowElements.Item(7).Trim, ci_US)

                                Select Case ti.Units

                                    Case "in", "mils"

                                    Case "mm", "cm", "micron"

                                        ti.Retract *= 0.06

                                End Select


                            Catch ex As Exception

                                strMessage = "Unexpected ""Retract"" value encountered." + vbCrLf + vbCrLf
                                strMessage += cstrToolInfoRowElements.Item(7).Trim + " could not be converted to a double."
                                strCaption = "Unexpected ""Retract"" value encountered."
                                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                                strReturnCode = ""
                                Return strReturnCode

                            End Try

                            Try

                                ti.ZOffset = C.c2dbl(cstrToolInfoRowElements.Item(8).Trim, ci_US)

                            Catch ex As Exception

                                strMessage = "Unexpected ""ZOffset"" value encountered." + vbCrLf + vbCrLf
                                strMessage += cstrToolInfoRowElements.Item(8).Trim + " could not be converted to a double."
                                strCaption = "Unexpected ""ZOffset"" value encountered."
                                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                                strReturnCode = ""
                                Return strReturnCode

                            End Try

                            Try

                                ti.MaxHits = CInt(cstrToolInfoRowElements.Item(9).Trim)

                                Dim intDrillsPerRun As Integer = -1
                                Dim intRequiredDrillRuns As Integer = -1

                                ' Drills required is DrillCount divided by MaxHits, rounded up;
                                ' 250 and 100 give 3. A MaxHits of 0 throws on the division and
                                ' lands in the Catch below.
                                intRequiredDrillRuns = System.Math.DivRem(ti.DrillCount, ti.MaxHits, intDrillsPerRun)
                                If intDrillsPerRun <> 0 Then intRequiredDrillRuns = intRequiredDrillRuns + 1
                                ti.NumberOfDrillsRequired = intRequiredDrillRuns

                            Catch ex As Exception

                                strMessage = "Unexpected ""MaxHits"" value encountered." + vbCrLf + vbCrLf
                                strMessage += cstrToolInfoRowElements.Item(9).Trim + " could not be converted to an integer."
                                strCaption = "Unexpected ""MaxHits"" value encountered."
                                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                                strReturnCode = ""
                                Return strReturnCode

                            End Try

                            Try

                                ti.TableFeed = C.c2dbl(cstrToolInfoRowElements.Item(10).Trim, ci_US)

                                Select Case ti.Units

                                    Case "in", "mils"

                                    Case "mm", "cm", "micron"

                                        ti.TableFeed *= 0.06

                                End Select


                            Catch ex As Exception

                                strMessage = "Unexpected ""TableFeed"" value encountered." + vbCrLf + vbCrLf
                                strMessage += cstrToolInfoRowElements.Item(10).Trim + " could not be converted to a double."
                                strCaption = "Unexpected ""TableFeed"" value encountered."
                                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                                strReturnCode = ""
                                Return strReturnCode

                            End Try

                        ' Select Case takes the first branch that matches, so indices 1 to 255 go
                        ' to the branch above. This one runs only for a last index of 256 or more,
                        ' and only on the first load, reading that line as a 1-based selected row.
                        Case rowArray.GetUpperBound(0)

                            If Me.IsFirstTime Then

                                Me.IsFirstTime = False

                                Try

                                    Dim intSelectedToolRow As Integer = CInt(rowArray(intIndex).Trim) - 1
                                    Me.cintSelectedRowIndecies.Add(intSelectedToolRow)

                                Catch ex As Exception

                                    strMessage = "Unexpected ""SelectedTool"" value encountered." + vbCrLf + vbCrLf
                                    strMessage += rowArray(intIndex) + " could not be converted to an integer."
                                    strCaption = "Unexpected ""SelectedTool"" value encountered."
                                    MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

                                    strReturnCode = ""
                                    Return strReturnCode

                                End Try


                            End If

                    End Select

                    ' Tool rows are appended in reply order, so list positions follow the host's
                    ' row order.
                    If intIndex <> 0 AndAlso intIndex < 256 Then

                        ctsiToolSetupInfo.Add(ti)

                    End If

                Next intIndex

        End Select

        ' strToolCodesResult is never assigned, so a complete parse also returns String.Empty.
        strReturnCode = strToolCodesResult

        Return strReturnCode

    End Function
    ''' <summary>
    ''' Searches ctiFromProfile, assumed sorted by rising diameter, for the nearest diameter. An
    ''' exact match returns at once; otherwise the scan keeps the last smaller tool and stops at the
    ''' first larger one. For example, 0.035 against 0.032, 0.036 and 0.040 keeps 0.032 and stops at
    ''' 0.036. It returns 0.036, which is 0.001 away against 0.003.
    ''' </summary>
    Private Function GetToolInfoWithClosestDiameter(ByVal TI_Old As ToolInfo) As ToolInfo

        Dim tiSmallestIn As New ToolInfo
        Dim tiLargestIn As New ToolInfo
        Dim dblDiameterDiff As Double = 10000.0

        Dim tiNew As New ToolInfo
        tiNew.Diameter = TI_Old.Diameter
        tiNew.Units = TI_Old.Units
        tiNew.DrillCount = TI_Old.DrillCount
        tiNew.RoutCount = TI_Old.RoutCount

        For Each ti As ToolInfo In Me.ctiFromProfile

            If ti.Units <> tiNew.Units Then

                ' A profile tool in another unit is replaced by what C.ConvertSingleToolUnits
                ' returns for a copy of the query and that tool. The comparison below uses that
                ' result.
                ti = C.ConvertSingleToolUnits(tiNew.Copy, ti)

            End If

            dblDiameterDiff = ti.Diameter - TI_Old.Diameter

            If dblDiameterDiff = 0 Then

                Return ti

            ElseIf dblDiameterDiff < 0 Then

                tiSmallestIn = ti

            ElseIf dblDiameterDiff > 0 Then

                tiLargestIn = ti
                Exit For

            End If

        Next ti


        ' Distances equal to nine decimals count as a tie, settled by the choose-larger option.
        If Math.Round(tiLargestIn.Diameter - TI_Old.Diameter, 9) = Math.Round(TI_Old.Diameter - tiSmallestIn.Diameter, 9) Then

            If optChooseLarger.Checked Then

                Return tiLargestIn

            Else

                Return tiSmallestIn

            End If

        ElseIf tiSmallestIn.Diameter = 0 Then

            ' A smaller candidate with Diameter 0 is taken to mean no smaller entry, so the larger
            ' one is returned.
            Return tiLargestIn

        ElseIf Math.Abs(tiLargestIn.Diameter - TI_Old.Diameter) > _
          Math.Abs(tiSmallestIn.Diameter - TI_Old.Diameter) Then

            Return tiSmallestIn

        Else

            Return tiLargestIn

        End If

    End Function
    ''' <summary>
    ''' Sends one of ops 2 to 5 for the chosen order, then reloads from the host and redraws. An
    ''' unknown order sends nothing but still reloads. Always returns "OK".
    ''' </summary>
    Private Function TranscodeTools(ByVal strTranscodeType As String) As String

        Select Case strTranscodeType

            Case "Ascending"
                CAMRequest.Invoke(2, String.Empty)

            Case "AscendingByType"
                CAMRequest.Invoke(3, String.Empty)

            Case "Descending"
                CAMRequest.Invoke(4, String.Empty)

            Case "DescendingByType"
                CAMRequest.Invoke(5, String.Empty)

        End Select

        PopulateFormFromStringCollection()
        PopulateDataGrid(ctsiToolSetupInfo)
        SetRowColors()
        DetermineButtonEnableStatus()
        Me.Cursor = Cursors.Default
        Return "OK"

    End Function
    ''' <summary>
    ''' Returns tools in rising diameter order. SortMyArrays sorts the diameters and tool numbers
    ''' together. Each sorted number n then picks ctsiToolSetupInfo(n - 1), the working list rather
    ''' than the argument, so numbers must match positions there.
    ''' </summary>
    Private Function GetToolInfoRowsToSort(ByVal ctsi_ToolInfoToSort As Collection(Of ToolInfo)) As _
      Collection(Of ToolInfo)

        Dim ctiSortedCodes As New Collection(Of ToolInfo)
        Dim adblMyDiameters(ctsi_ToolInfoToSort.Count - 1) As Double
        Dim aintMyOriginalToolNumbers(ctsi_ToolInfoToSort.Count - 1) As Integer
        Dim astrMyToolCodeList(adblMyDiameters.GetUpperBound(0)) As String

        Dim intMyIndex As Integer

        For intMyIndex = 0 To ctsi_ToolInfoToSort.Count - 1

            adblMyDiameters(intMyIndex) = ctsi_ToolInfoToSort(intMyIndex).Diameter
            aintMyOriginalToolNumbers(intMyIndex) = ctsi_ToolInfoToSort(intMyIndex).ToolNumber

        Next intMyIndex

        astrMyToolCodeList = SortMyArrays(adblMyDiameters, aintMyOriginalToolNumbers)

        Dim intCurrentIndex As Integer = 0

        For intMyIndex = 0 To astrMyToolCodeList.GetUpperBound(0)

            intCurrentIndex = CInt(astrMyToolCodeList(intMyIndex)) - 1

            ctiSortedCodes.Add(ctsiToolSetupInfo(intCurrentIndex))

        Next intMyIndex

        Return ctiSortedCodes

    End Function
    ''' <summary>
    ''' Pads tool numbers to three digits, then sorts the diameters ascending with Array.Sort(keys,
    ''' items), which moves each padded number along with its diameter. For example, diameters 0.04
    ''' and 0.02 for tools 1 and 12 give "012", "001". The caller's diameter array ends up sorted in
    ''' place.
    ''' </summary>
    Private Function SortMyArrays(ByVal adblMyDiameters() As Double, _
      ByVal aintMyToolNumbers() As Integer) As String()

        Dim astrReturnSting(adblMyDiameters.GetUpperBound(0)) As String

        For intMyCount As Integer = 0 To aintMyToolNumbers.GetUpperBound(0)

            Select Case aintMyToolNumbers(intMyCount)

                Case Is < 10

                    astrReturnSting(intMyCount) = "00" + aintMyToolNumbers(intMyCount).ToString

                Case Is < 100

                    astrReturnSting(intMyCount) = "0" + aintMyToolNumbers(intMyCount).ToString

                Case Else

                    astrReturnSting(intMyCount) = aintMyToolNumbers(intMyCount).ToString

            End Select

        Next intMyCount

        Array.Sort(adblMyDiameters, astrReturnSting)

        Return astrReturnSting

    End Function
    ''' <summary>
    ''' Removes from ctsiToolSetupInfo the first tool whose ToolNumber matches each argument tool's
    ''' number. Returns the working list itself.
    ''' </summary>
    Private Function RemoveRowsFromToolInfoCollection _
      (ByVal ctsiTI_New As Collection(Of ToolInfo)) As Collection(Of ToolInfo)

        Dim intIndexToDelete As Integer = -1

        Dim tiToRemove As ToolInfo = Nothing
        Dim tiOld As ToolInfo = Nothing

        For intIndexNew As Integer = 0 To ctsiTI_New.Count - 1

            tiToRemove = ctsiTI_New(intIndexNew)

            For intIndexOld As Integer = 0 To ctsiToolSetupInfo.Count - 1

                tiOld = ctsiToolSetupInfo(intIndexOld)

                If tiToRemove.ToolNumber = tiOld.ToolNumber Then

                    intIndexToDelete = intIndexOld
                    Exit For

                End If

            Next intIndexOld

            If intIndexToDelete <> -1 Then

                ctsiToolSetupInfo.RemoveAt(intIndexToDelete)

            End If

        Next intIndexNew

        Return ctsiToolSetupInfo

    End Function
    ''' <summary>
    ''' Applies the etch factor to each given row. No factor (GetEtchFactor's 100000 placeholder)
    ''' gives a Fail line. A tool with SwellTool set has the factor added (Swell) or subtracted
    ''' (Unswell) and gives a Success line. A tool with SwellTool off gives no line. Lines read
    ''' "message|tool number|Success or Fail", as the swell buttons parse them.
    ''' </summary>
    Private Function SwellOrUnswellDrills(ByVal strSwellOrUnswell As String, ByVal _
      cintUsedRowIndecies As Collection(Of Integer)) As Collection(Of String)

        Dim cstrSwellOrUnswellMessage As New Collection(Of String)

        For intIndex As Integer = 0 To cintUsedRowIndecies.Count - 1

            Dim intToolInfoIndex As Integer = cintUsedRowIndecies(intIndex)

            Dim ti As ToolInfo = ctsiToolSetupInfo(intToolInfoIndex)
            Dim dblEtchFactor As Double = GetEtchFactor(ti)

            If dblEtchFactor = 100000 Then

                cstrSwellOrUnswellMessage.Add("No Drill Etch Factor found for T" + ti.ToolNumber.ToString + _
                  ". T" + ti.ToolNumber.ToString + " not swelled.|" + ti.ToolNumber.ToString + _
                  "|Fail")

            Else

                Select Case strSwellOrUnswell

                    Case "Swell" 'If "Swell" is selected

                        If ti.SwellTool = True Then

                            ti.Diameter += dblEtchFactor

                            cstrSwellOrUnswellMessage.Add("T" + ti.ToolNumber.ToString + " swelled" & _
                              " by " + dblEtchFactor.ToString + " " + ti.Units + ".|" + _
                              ti.ToolNumber.ToString + "|Success")

                        End If

                    Case "Unswell" 'If "Unswell" is selected

                        If ti.SwellTool = True Then

                            ti.Diameter -= dblEtchFactor

                            cstrSwellOrUnswellMessage.Add("T" + ti.ToolNumber.ToString + _
                              " swelled" + " by -" + dblEtchFactor.ToString + " " + ti.Units + _
                              ".|" + ti.ToolNumber.ToString + "|Success")

                        End If

                End Select

                ctsiToolSetupInfo(intToolInfoIndex) = ti

            End If

        Next intIndex

        Return cstrSwellOrUnswellMessage

    End Function
    ''' <summary>
    ''' Returns the swell of the first etch range, in list order, that holds the tool's diameter,
    ''' bounds included, or 100000 when none does. A range in another unit is converted to the
    ''' tool's unit first. A tool in inches against 10 to 20 mils with swell 2 sees 0.010 to 0.020,
    ''' so a 0.015 tool gets 0.002. Pairs without a case, such as "micron", are compared
    ''' unconverted.
    ''' </summary>
    Private Function GetEtchFactor(ByVal TI As ToolInfo) As Double

        Dim dblMinDiameter As Double = 0.0
        Dim dblMaxDiameter As Double = 0.0
        Dim dblEtchFactor As Double = 100000.0

        For Each dce As DrillEtchFactor In cDrillEtchFactors

            dblMinDiameter = dce.MinimumDiameter
            dblMaxDiameter = dce.MaximumDiameter
            dblEtchFactor = dce.Swell

            If TI.Units <> dce.Units Then

                Select Case TI.Units

                    Case "in"

                        Select Case dce.Units

                            Case "mils"

                                dblMinDiameter /= 1000.0
                                dblMaxDiameter /= 1000.0
                                dblEtchFactor /= 1000.0

                            Case "mm"

                                dblMinDiameter /= 25.4
                                dblMaxDiameter /= 25.4
                                dblEtchFactor /= 25.4

                            Case "cm"

                                dblMinDiameter /= 2.54
                                dblMaxDiameter /= 2.54
                                dblEtchFactor /= 2.54

                        End Select

                    Case "mils"

                        Select Case dce.Units

                            Case "in"

                                dblMinDiameter *= 1000.0
                                dblMaxDiameter *= 1000.0
                                dblEtchFactor *= 1000.0

                            Case "mm"

                                dblMinDiameter /= 0.0254
                                dblMaxDiameter /= 0.0254
                                dblEtchFactor /= 0.0254

                            Case "cm"

                                dblMinDiameter /= 0.00254
                                dblMaxDiameter /= 0.00254
                                dblEtchFactor /= 0.00254

                        End Select

                    Case "mm"

                        Select Case dce.Units

                            Case "in"

                                dblMinDiameter *= 25.4
                                dblMaxDiameter *= 25.4
                                dblEtchFactor *= 25.4

                            Case "mils"

                                dblMinDiameter *= 0.0254
                                dblMaxDiameter *= 0.0254
                                dblEtchFactor *= 0.0254

                            Case "cm"

                                dblMinDiameter *= 10.0
                                dblMaxDiameter *= 10.0
                                dblEtchFactor *= 10.0

                        End Select

                    Case "cm" 'TI.Units

                        Select Case dce.Units

                            Case "in"

                                dblMinDiameter *= 2.54
                                dblMaxDiameter *= 2.54
                                dblEtchFactor *= 2.54

                            Case "mils"

                                dblMinDiameter *= 0.00254
                                dblMaxDiameter *= 0.00254
                                dblEtchFactor *= 0.00254

                            Case "mm"

                                dblMinDiameter /= 10
                                dblMaxDiameter /= 10
                                dblEtchFactor /= 10

                        End Select

                End Select

            End If

            If TI.Diameter <= dblMaxDiameter AndAlso TI.Diameter >= dblMinDiameter Then

                Return dblEtchFactor

            End If

        Next dce

        Return 100000.0

    End Function

#End Region

#Region " Functions to Determine Display Properties "


    ''' <summary>
    ''' Transcode, edit and clear are enabled together when at least one row is selected, and
    ''' disabled otherwise.
    ''' </summary>
    Private Sub DetermineButtonEnableStatus()

        btnTranscodeSelected.Enabled = False
        btnEditSelected.Enabled = False
        btnClearSelected.Enabled = False

        If dgToolCodes.SelectedRows.Count <> 0 Then

            btnEditSelected.Enabled = True
            btnClearSelected.Enabled = True

        End If

        If dgToolCodes.SelectedRows.Count >= 1 Then

            btnTranscodeSelected.Enabled = True

        End If

    End Sub
    ''' <summary>
    ''' Clears and refills the grid with one row of 15 text values per tool, in list order. The
    ''' order is: swell flag, number, type, diameter, drill and rout counts, closest diameter,
    ''' delta, feed, speed, retract, Z offset, table feed, max hits and drills required.
    ''' SetRowColors reads cells by these positions. Headers are rewritten for each tool, so the
    ''' last tool's unit decides them. A unit outside the four handled leaves its unit cells empty.
    ''' </summary>
    Private Sub PopulateDataGrid(ByVal ctiToolInfo As Collection(Of ToolInfo))

        If dgToolCodes.Rows.Count <> 0 Then
            dgToolCodes.Rows.Clear()
        End If

        Me.SuspendLayout()
        pnlToolRows.SuspendLayout()

        For Each ti As ToolInfo In ctiToolInfo

            Dim strValueObjects(14) As String

            If ti.SwellTool Then
                strValueObjects(0) = "True"
            Else
                strValueObjects(0) = "False"
            End If

            strValueObjects(1) = ti.ToolNumber.ToString
            strValueObjects(2) = ti.Type

            Select Case ti.Units

                Case "in"

                    strValueObjects(3) = Format(ti.Diameter, strFormat_Diameter_in)
                    Me.dcDiameter.HeaderText = "Diameter" + vbCrLf + "(in)"

                Case "mils"

                    strValueObjects(3) = Format(ti.Diameter, strFormat_Diameter_mils)
                    Me.dcDiameter.HeaderText = "Diameter" + vbCrLf + "(mils)"

                Case "cm"

                    strValueObjects(3) = Format(ti.Diameter, strFormat_Diameter_cm)
                    Me.dcDiameter.HeaderText = "Diameter" + vbCrLf + "(cm)"

                Case "mm"

                    strValueObjects(3) = Format(ti.Diameter, strFormat_Diameter_mm)
                    Me.dcDiameter.HeaderText = "Diameter" + vbCrLf + "(mm)"

            End Select

            strValueObjects(4) = ti.DrillCount.ToString
            strValueObjects(5) = ti.RoutCount.ToString

            Select Case ti.Units

                Case "in"

                    strValueObjects(6) = Format(ti.ClosestDiameter, strFormat_Diameter_in)
                    Me.dcClosestDiameter.HeaderText = "Closest" + vbCrLf + "Diameter" + vbCrLf + "(in)"

                Case "mils"

                    strValueObjects(6) = Format(ti.ClosestDiameter, strFormat_Diameter_mils)
                    Me.dcClosestDiameter.HeaderText = "Closest" + vbCrLf + "Diameter" + vbCrLf + "(mils)"

                Case "cm"

                    strValueObjects(6) = Format(ti.ClosestDiameter, strFormat_Diameter_cm)
                    Me.dcClosestDiameter.HeaderText = "Closest" + vbCrLf + "Diameter" + vbCrLf + "(cm)"

                Case "mm"

                    strValueObjects(6) = Format(ti.ClosestDiameter, strFormat_Diameter_mm)
                    Me.dcClosestDiameter.HeaderText = "Closest" + vbCrLf + "Diameter" + vbCrLf + "(mm)"

            End Select

            Select Case ti.Units

                Case "in"

                    strValueObjects(7) = Format(ti.Delta, strFormat_Diameter_in)
                    Me.dcDelta.HeaderText = "Delta" + vbCrLf + "(in)"

                Case "mils"

                    strValueObjects(7) = Format(ti.Delta, strFormat_Diameter_mils)
                    Me.dcDelta.HeaderText = "Delta" + vbCrLf + "(mils)"

                Case "cm"

                    strValueObjects(7) = Format(ti.Delta, strFormat_Diameter_cm)
                    Me.dcDelta.HeaderText = "Delta" + vbCrLf + "(cm)"

                Case "mm"

                    strValueObjects(7) = Format(ti.Delta, strFormat_Diameter_mm)
                    Me.dcDelta.HeaderText = "Delta" + vbCrLf + "(mm)"

            End Select

            Select Case ti.Units

                Case "in"

                    strValueObjects(8) = Format(ti.Feed, strFormat_Feed_Imperial)
                    Me.dcFeed.HeaderText = "Feed" + vbCrLf + "(in/min)"

                Case "mils"

                    strValueObjects(8) = Format(ti.Feed, strFormat_Feed_Imperial)
                    Me.dcFeed.HeaderText = "Feed" + vbCrLf + "(in/min)"

                Case "cm"

                    strValueObjects(8) = Format(ti.Feed, strFormat_Feed_Metric)
                    Me.dcFeed.HeaderText = "Feed" + vbCrLf + "(m/min)"

                Case "mm"

                    strValueObjects(8) = Format(ti.Feed, strFormat_Feed_Metric)
                    Me.dcFeed.HeaderText = "Feed" + vbCrLf + "(m/min)"

            End Select

            ' Speed uses the feed patterns, so in inches or mils it shows at most one decimal.
            Select Case ti.Units

                Case "in"

                    strValueObjects(9) = Format(ti.Speed, strFormat_Feed_Imperial)
                    Me.dcSpeed.HeaderText = "Speed" + vbCrLf + "(k-rpm)"

                Case "mils"

                    strValueObjects(9) = Format(ti.Speed, strFormat_Feed_Imperial)
                    Me.dcSpeed.HeaderText = "Speed" + vbCrLf + "(k-rpm)"

                Case "cm"

                    strValueObjects(9) = Format(ti.Speed, strFormat_Feed_Metric)
                    Me.dcSpeed.HeaderText = "Speed" + vbCrLf + "(k-rpm)"

                Case "mm"

                    strValueObjects(9) = Format(ti.Speed, strFormat_Feed_Metric)
                    Me.dcSpeed.HeaderText = "Speed" + vbCrLf + "(k-rpm)"

            End Select

            Select Case ti.Units

                Case "in"

                    strValueObjects(10) = Format(ti.Retract, strFormat_Feed_Imperial)
                    Me.dcRetract.HeaderText = "Retract" + vbCrLf + "(in/min)"

                Case "mils"

                    strValueObjects(10) = Format(ti.Retract, strFormat_Feed_Imperial)
                    Me.dcRetract.HeaderText = "Retract" + vbCrLf + "(in/min)"

                Case "cm"

                    strValueObjects(10) = Format(ti.Retract, strFormat_Feed_Metric)
                    Me.dcRetract.HeaderText = "Retract" + vbCrLf + "(m/min)"

                Case "mm"

                    strValueObjects(10) = Format(ti.Retract, strFormat_Feed_Metric)
                    Me.dcRetract.HeaderText = "Retract" + vbCrLf + "(m/min)"

            End Select

            Select Case ti.Units

                Case "in"

                    strValueObjects(11) = Format(ti.ZOffset, strFormat_Diameter_in)
                    Me.dcZOffset.HeaderText = "Z" + vbCrLf + "Offset" + vbCrLf + "(in)"

                Case "mils"

                    strValueObjects(11) = Format(ti.ZOffset, strFormat_Diameter_mils)
                    Me.dcZOffset.HeaderText = "Z" + vbCrLf + "Offset" + vbCrLf + "(mils)"

                Case "cm"

                    strValueObjects(11) = Format(ti.ZOffset, strFormat_Diameter_cm)
                    Me.dcZOffset.HeaderText = "Z" + vbCrLf + "Offset" + vbCrLf + "(cm)"

                Case "mm"

                    strValueObjects(11) = Format(ti.ZOffset, strFormat_Diameter_mm)
                    Me.dcZOffset.HeaderText = "Z" + vbCrLf + "Offset" + vbCrLf + "(mm)"

            End Select

            Select Case ti.Units

                Case "in"

                    strValueObjects(12) = Format(ti.TableFeed, strFormat_Feed_Imperial)
                    Me.dcTableFeed.HeaderText = "Table" + vbCrLf + "Feed" + vbCrLf + "(in/min)"

                Case "mils"

                    strValueObjects(12) = Format(ti.TableFeed, strFormat_Feed_Imperial)
                    Me.dcTableFeed.HeaderText = "Table" + vbCrLf + "Feed" + vbCrLf + "(in/min)"

                Case "cm"

                    strValueObjects(12) = Format(ti.TableFeed, strFormat_Feed_Metric)
                    Me.dcTableFeed.HeaderText = "Table" + vbCrLf + "Feed" + vbCrLf + "(m/min)"

                Case "mm"

                    strValueObjects(12) = Format(ti.TableFeed, strFormat_Feed_Metric)
                    Me.dcTableFeed.HeaderText = "Table" + vbCrLf + "Feed" + vbCrLf + "(m/min)"

            End Select

            strValueObjects(13) = ti.MaxHits.ToString
            strValueObjects(14) = ti.NumberOfDrillsRequired.ToString

            Me.dgToolCodes.Rows.Add(strValueObjects)

        Next ti

        pnlToolRows.ResumeLayout()
        Me.ResumeLayout()

    End Sub

#End Region

    ''' <summary>
    ''' Returns the tools that have both drill hits and rout hits.
    ''' </summary>
    Private Function CheckForBothDrillAndRoutCount(ByVal cToolInfo As Collection(Of ToolInfo)) As Collection(Of ToolInfo)

        Dim cti As New Collection(Of ToolInfo)

        For Each ti As ToolInfo In cToolInfo

            If ti.DrillCount > 0 AndAlso ti.RoutCount > 0 Then

                cti.Add(ti)

            End If

        Next ti

        Return cti

    End Function
    ''' <summary>
    ''' Stores the window's position and size, which ToolCodes_Load restores.
    ''' </summary>
    Private Sub ToolCodes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        My.Settings.MyLocation = Me.Location
        My.Settings.MySize = Me.Size
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Every host exchange takes an operation number and a text argument and returns text. The form
    ''' sends 0 to read the table, 1 with the table XML, 2 to 5 for sort orders, 6 to transcode, 7
    ''' and 8 with a report path, 9 for a suggested report name and 10 to merge.
    ''' </summary>
    Public Delegate Function CAMRequestDelegate(ByVal intOp As Integer, ByVal strArg As String) As String

    Private CAMRequest As CAMRequestDelegate

    ''' <summary>
    ''' Keeps the host delegate for all later requests. IsFirstTime is set so the first table reload
    ''' may also read a selected row.
    ''' </summary>
    Public Sub New(ByVal request As CAMRequestDelegate)

        MyBase.New()
        Me.InitializeComponent()

        Me.CAMRequest = request

        Me.IsFirstTime = True

    End Sub

    ''' <summary>
    ''' Cleared by the first PopulateFormFromStringCollection that reaches the selected-row branch.
    ''' </summary>
    Private IsFirstTime As Boolean

End Class
