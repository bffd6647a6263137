' Edits a drill etch profile in a dialog: an ordered list of plated drill-diameter ranges, each
' with an etch factor, plus one non-plated entry kept at index 0 of the shared collection and
' never shown as a row. Picking a name in cboDrillEtchProfile loads that file from the profiles
' directory. The range buttons change the list, a unit change rescales it, and Save or Save As
' writes it back. Each edit rebuilds the row labels in pnlLeft from the collection. Clicking a row
' stores its row number, one less than its collection index, for Delete Selected and Update
' Selected. After each event the button state is recomputed from the text boxes, the collection
' and the selection.
Option Explicit On
Option Infer Off

Imports System.Collections.ObjectModel
Imports System.IO

Public Class EditDrillEtchProfiles

    ''' <summary>
    ''' Written only by DrillRangeMinimumIsLessThanMaximum from the two size boxes; the add path
    ''' reads the sizes again from the text boxes rather than from these fields.
    ''' </summary>
    Private dblMinimimDrillDiameter As Double = 0
    Private dblMaximumDrillDiameter As Double = 0
    ''' <summary>
    ''' Holds the last value read from txtEtchFactor when it loses focus, and is used there to
    ''' reject a negative factor.
    ''' </summary>
    Private dblDrillEtchFactor As Double = 0
    ''' <summary>
    ''' Row number of the selected label pair, where row n shows collection item n + 1; -1 means no
    ''' row is selected, and then Delete Selected and Update Selected do nothing.
    ''' </summary>
    Private intSelectedLabelIndex As Integer = -1
    ''' <summary>
    ''' Prefix of the clicked label's name, lblDR or lblEF; an empty string means no selection and
    ''' keeps Delete Selected and Update Selected disabled.
    ''' </summary>
    Private strSelectedRootName As String = ""

    ''' <summary>
    ''' Culture passed with every text box value handed to C.c2dbl in this form.
    ''' </summary>
    Private ciCurrentCulture As New Globalization.CultureInfo(Globalization.CultureInfo.CurrentCulture.Name)
    Private ciUS As New Globalization.CultureInfo("en-US")
    Private C As New Common

    ''' <summary>
    ''' Display patterns chosen by unit for both diameters and etch factors; for example 0.0125 in
    ''' shows as 0.0125, 12.5 mils as 12.5, 0.3 mm as 0.30 and 0.03 cm as 0.030.
    ''' </summary>
    Private strFormat_Diameter_in As String = "#0.0000"
    Private strFormat_Diameter_mils As String = "####0.0"
    Private strFormat_Diameter_mm As String = "##0.00"
    Private strFormat_Diameter_cm As String = "#0.000"

    ''' <summary>
    ''' Unit the collection's values are currently expressed in. It is set when the unit list opens,
    ''' after each unit change and after a profile load, and ConvertUnits converts from it to the
    ''' newly chosen unit.
    ''' </summary>
    Private strOldUnits As String = ""


    ''' <summary>
    ''' Item 0 is the non-plated entry and items 1 onward are the plated ranges shown as rows, which
    ''' is why most loops here start at 1.
    ''' </summary>
    Private cDrillEtchFactors As New Collection(Of DrillEtchFactor)
    ''' <summary>
    ''' Assigning replaces the whole collection; its item 0 must be the non-plated entry for the row
    ''' and index arithmetic in this form to hold.
    ''' </summary>
    Friend Property DrillEtchFactors() As Collection(Of DrillEtchFactor)
        Get
            Return cDrillEtchFactors
        End Get
        Set(ByVal Value As Collection(Of DrillEtchFactor))
            cDrillEtchFactors = Value
        End Set
    End Property

    Private m_Units As String
    Friend ReadOnly Property Units() As String
        Get
            Return m_Units
        End Get
    End Property

    ''' <summary>
    ''' Wires each button to one click handler, and the combo boxes and the size and factor text
    ''' boxes to shared handlers. Each shared handler branches on the sender's Name, so a renamed
    ''' control reaches the programmer alert in Case Else or is ignored.
    ''' </summary>
    Private Sub AddEventHandlers()
        AddHandler btnAddRange.Click, AddressOf btnButton_Click
        AddHandler btnApplyToAll.Click, AddressOf btnButton_Click
        AddHandler btnDeleteAll.Click, AddressOf btnButton_Click
        AddHandler btnDeleteSelected.Click, AddressOf btnButton_Click
        AddHandler btnUpdateSelected.Click, AddressOf btnButton_Click
        AddHandler btnSave.Click, AddressOf btnButton_Click
        AddHandler btnSaveAs.Click, AddressOf btnButton_Click
        AddHandler btnOK.Click, AddressOf btnButton_Click
        AddHandler btnCancel.Click, AddressOf btnButton_Click

        AddHandler cboUnits.DropDown, AddressOf cboComboBox_DropDown
        AddHandler cboDrillEtchProfile.SelectedIndexChanged, AddressOf cboComboBox_SelectedIndexChanged
        AddHandler cboUnits.SelectedIndexChanged, AddressOf cboComboBox_SelectedIndexChanged

        AddHandler txtEtchFactor.Enter, AddressOf txtTextBox_Enter
        AddHandler txtMaximumSize.Enter, AddressOf txtTextBox_Enter
        AddHandler txtMinimumSize.Enter, AddressOf txtTextBox_Enter

        AddHandler txtEtchFactor.KeyPress, AddressOf txtTB_KeyPress
        AddHandler txtMaximumSize.KeyPress, AddressOf txtTB_KeyPress
        AddHandler txtMinimumSize.KeyPress, AddressOf txtTB_KeyPress

        AddHandler txtEtchFactor.Leave, AddressOf txtTextBox_Leave
        AddHandler txtMaximumSize.Leave, AddressOf txtTextBox_Leave
        AddHandler txtMinimumSize.Leave, AddressOf txtTextBox_Leave
    End Sub

    ''' <summary>
    ''' Dispatches on the button's Name, edits or saves the collection, then falls through to
    ''' DetermineButtonEnableStatus; branches that leave with Exit Sub skip that final refresh.
    ''' </summary>
    Private Sub btnButton_Click(ByVal sender As Object, ByVal ea As EventArgs)
        Dim btnSender As Button = DirectCast(sender, Button)
        Dim strButtonName As String = btnSender.Name

        Select Case strButtonName
            Case "btnAddRange"  '  passed
                ' Equal sizes pass this check; only a minimum above the maximum is refused.
                If Not DrillRangeMinimumIsLessThanMaximum() Then
                    MessageBox.Show("The  Drll Range ""Minimum Size"" must be" & vbCrLf & _
                        "less than the Drill Range ""Maximum Size""." & _
                        vbCrLf & vbCrLf & "Please enter new values.", "Invalid Drill Range", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                Dim DEF_New As DrillEtchFactor = New DrillEtchFactor
                DEF_New.MinimumDiameter = C.c2dbl(txtMinimumSize.Text, ciCurrentCulture)
                DEF_New.MaximumDiameter = C.c2dbl(txtMaximumSize.Text, ciCurrentCulture)
                DEF_New.Swell = C.c2dbl(txtEtchFactor.Text, ciCurrentCulture)
                ' The new entry takes its unit from the unit currently shown in cboUnits.
                DEF_New.Units = cboUnits.SelectedItem.ToString

                ' Index 0 is the non-plated entry that is never shown as a row, so an empty
                ' collection gets one in the same units before the new range.
                If cDrillEtchFactors.Count Then
                    ' Overlap is checked only against existing plated ranges, so with just item 0
                    ' present nothing can conflict. A refused range has already been reported by
                    ' the check, so the handler leaves without adding it.
                    Dim bOverlap As Boolean = GetDrillRangeOverlapStatus(DEF_New, cDrillEtchFactors)
                    If bOverlap Then Exit Sub

                    cDrillEtchFactors.Add(DEF_New)
                Else
                    Dim DEF_NonPlated As DrillEtchFactor = New DrillEtchFactor
                    DEF_NonPlated.Units = DEF_New.Units
                    cDrillEtchFactors.Add(DEF_NonPlated)
                    cDrillEtchFactors.Add(DEF_New)
                End If

                ' The new range is appended, so rows follow insertion order rather than size
                ' order.
                CreateDrillRangeLabelsFromCollection(cDrillEtchFactors)

                '  Place the calculated default of the smallest value of the next drill range into the 
                '  txtMinimumSize for the next entry of values.
                Dim dblDefaultMinimumDrillDiameter As Double = 0
                ' Adds a step per unit to the new maximum so the next range starts just above it;
                ' for example a 25.0 mils maximum gives 25.1, and a 0.50 mm maximum gives 0.6. A
                ' unit matching no case leaves 0.
                Select Case cboUnits.SelectedItem.ToString
                    Case "in"
                        dblDefaultMinimumDrillDiameter = DEF_New.MaximumDiameter + 0.0001
                    Case "mils"
                        dblDefaultMinimumDrillDiameter = DEF_New.MaximumDiameter + 0.1
                    Case "mm"
                        dblDefaultMinimumDrillDiameter = DEF_New.MaximumDiameter + 0.1
                    Case "cm"
                        dblDefaultMinimumDrillDiameter = DEF_New.MaximumDiameter + 0.01
                End Select
                ' ToString uses the current culture, the same culture later passed to C.c2dbl.
                ' Focus then moves to the maximum box with its text selected, so typing replaces
                ' it.
                txtMinimumSize.Text = dblDefaultMinimumDrillDiameter.ToString
                txtMaximumSize.Focus()

                txtMaximumSize.SelectAll()

            Case "btnApplyToAll"    '  passed
                ' Copies the factor box to every plated range, items 1 onward, while the
                ' non-plated item 0 keeps its own factor. With no plated ranges nothing changes
                ' and the rows are not rebuilt, though the button refresh still runs.
                If cDrillEtchFactors.Count > 1 Then
                    For intIndex As Integer = 1 To cDrillEtchFactors.Count - 1
                        cDrillEtchFactors.Item(intIndex).Swell = C.c2dbl(txtEtchFactor.Text, ciCurrentCulture)
                    Next
                Else : Exit Select
                End If
                CreateDrillRangeLabelsFromCollection(cDrillEtchFactors)

            Case "btnDeleteAll"     '  passed
                ' Reset Drill Range Delete All to Not Delete First Entry in Collection
                If cDrillEtchFactors.Count > 0 Then
                    ' Keeps item 0 so the non-plated entry and its unit survive. The selection and
                    ' all three boxes are cleared, which turns the selection-dependent buttons off
                    ' in the refresh at the end.
                    Dim defTemp As DrillEtchFactor = cDrillEtchFactors.Item(0)
                    cDrillEtchFactors.Clear()
                    cDrillEtchFactors.Add(defTemp)
                End If

                strSelectedRootName = ""
                intSelectedLabelIndex = -1
                txtMinimumSize.Text = ""
                txtMaximumSize.Text = ""
                txtEtchFactor.Text = ""

                CreateDrillRangeLabelsFromCollection(cDrillEtchFactors)

            Case "btnDeleteSelected"    '  passed
                ' Row n maps to collection item n + 1 because item 0 has no row.
                If intSelectedLabelIndex = -1 Then Exit Select

                Try
                    ' If the removal throws, the message shows the error and the old selection
                    ' stays as it was.
                    cDrillEtchFactors.RemoveAt(intSelectedLabelIndex + 1)
                    CreateDrillRangeLabelsFromCollection(cDrillEtchFactors)
                    intSelectedLabelIndex = -1
                    strSelectedRootName = ""
                    '  Reset Drill Range Delete Selected to Not Delete First Entry in Collection
                    If cDrillEtchFactors.Count = 1 Then
                        txtMinimumSize.Text = ""
                        txtMaximumSize.Text = ""
                        txtEtchFactor.Text = ""
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            Case "btnUpdateSelected"
                If intSelectedLabelIndex = -1 Then Exit Select

                Dim defTemp As DrillEtchFactor

                ' Reads the entry behind the selected row and writes the three box values into it
                ' without the order or overlap checks that Add Range applies. The rows are then
                ' rebuilt from the collection.
                defTemp = cDrillEtchFactors.Item(intSelectedLabelIndex + 1)
                defTemp.MinimumDiameter = C.c2dbl(txtMinimumSize.Text, ciCurrentCulture)
                defTemp.MaximumDiameter = C.c2dbl(txtMaximumSize.Text, ciCurrentCulture)
                defTemp.Swell = C.c2dbl(txtEtchFactor.Text, ciCurrentCulture)

                CreateDrillRangeLabelsFromCollection(cDrillEtchFactors)

            Case "btnSave"  '  passed

                '  Create a temporary DrillEtchFactor to pass the NonPlated Etch Factor.
                Dim DEF_NonPlatedSwell As DrillEtchFactor = New DrillEtchFactor
                ' The non-plated factor comes from its own box, not from the rows. It is handed to
                ' C.SaveDrillEtchProfile in a separate entry tagged with the current unit.
                DEF_NonPlatedSwell.Swell = C.c2dbl(txtNonPlatedEtchFactor.Text, ciCurrentCulture)
                DEF_NonPlatedSwell.Units = cboUnits.SelectedItem.ToString

                ' Targets the profile named in settings under the profiles directory with a .dep
                ' extension; any status other than "OK" is reported as a failure.
                Dim strSaveStatus As String = C.SaveDrillEtchProfile( _
                    My.Settings.DrillEtchProfilesDirectory & "\" & _
                        My.Settings.DrillEtchProfileFileName & ".dep", cDrillEtchFactors, DEF_NonPlatedSwell)
                If strSaveStatus = "OK" Then
                    MessageBox.Show(My.Settings.DrillEtchProfilesDirectory & "\" & _
                        My.Settings.DrillEtchProfileFileName & ".dep" & " saved successfully.", _
                        "File Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("An error occurred while trying to save " & _
                        My.Settings.DrillEtchProfilesDirectory & "\" & _
                        My.Settings.DrillEtchProfileFileName & ".dep" & ".", _
                        "File Save Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Case "btnSaveAs"    '  passed

                '  Create a temporary DrillEtchFactor to pass the NonPlated Etch Factor.
                Dim DEF_NonPlatedSwell As DrillEtchFactor = New DrillEtchFactor
                DEF_NonPlatedSwell.Swell = C.c2dbl(txtNonPlatedEtchFactor.Text, ciCurrentCulture)
                DEF_NonPlatedSwell.Units = cboUnits.SelectedItem.ToString

                ' The dialog starts in the profiles directory and filters on .dep files; Cancel
                ' skips saving entirely.
                Dim sfdSaveFileDialog As SaveFileDialog = New SaveFileDialog
                sfdSaveFileDialog.InitialDirectory = My.Settings.DrillEtchProfilesDirectory
                sfdSaveFileDialog.Filter = "Drill Etch Profiles (*.dep)|*.dep|All Files (*.*)|*.*"
                Dim dlgrSaveResult As DialogResult = sfdSaveFileDialog.ShowDialog()

                If dlgrSaveResult = DialogResult.OK Then
                    'User pressed Save and did not press Cancel
                    '  Save file.
                    Try
                        Dim strSaveStatus As String = C.SaveDrillEtchProfile(sfdSaveFileDialog.FileName, cDrillEtchFactors, DEF_NonPlatedSwell)
                        If strSaveStatus = "OK" Then
                            ' Only a successful save makes the new name current in settings, so a
                            ' later Save writes to the same file.
                            My.Settings.DrillEtchProfileFileName = Path.GetFileNameWithoutExtension(sfdSaveFileDialog.FileName)
                            My.Settings.Save()
                            ' The list holds and selects the new profile, so ToolCodes reselects it.
                            PopulateDrillEtchProfileNames()
                            MessageBox.Show(sfdSaveFileDialog.FileName & " saved successfully.", _
                                "File Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show("An error occurred while trying to save " & _
                                sfdSaveFileDialog.FileName & ".", _
                                "File Save Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If

                    Catch ex As Exception
                        ' The error text is shown, and Exit Sub skips the button refresh at the
                        ' end of the handler.
                        MessageBox.Show(ex.Message)
                        Exit Sub
                    End Try
                End If

            Case "btnOK"    '   passed
                ' Setting DialogResult before Close lets the caller tell OK from Cancel; the
                ' edited collection stays available through DrillEtchFactors.
                DialogResult = DialogResult.OK
                Close()

            Case "btnCancel"    '   passed
                DialogResult = DialogResult.Cancel
                Close()

            Case Else : MessageBox.Show("Additional cases need to be handled in EditDrillEtchTable; btnButton_Click", _
                "Alert to programmer!", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Select

        DetermineButtonEnableStatus()

    End Sub

    ''' <summary>
    ''' Records the unit shown before the user picks from the list, so the SelectedIndexChanged
    ''' handler knows what to convert from. cboUnits must have a selected item when it is opened.
    ''' Other combo boxes fall through unhandled.
    ''' </summary>
    Private Sub cboComboBox_DropDown(ByVal sender As Object, ByVal ea As EventArgs)
        Dim cboSender As ComboBox = DirectCast(sender, ComboBox)
        Dim strComboBoxName As String = cboSender.Name

        Select Case strComboBoxName
            Case "cboUnits"
                ' The unit in effect before a change. The units and profile handlers set it too, so
                ' a change made with the keyboard, which raises no DropDown, converts from it.
                strOldUnits = cboSender.SelectedItem.ToString

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Branches on the combo's Name: a profile pick loads a file and shows its values, and a unit
    ''' pick rescales the loaded values and redraws them.
    ''' </summary>
    Private Sub cboComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal ea As EventArgs)
        Dim cboSender As ComboBox = DirectCast(sender, ComboBox)
        Dim strComboBoxName As String = cboSender.Name
        Select Case strComboBoxName
            Case "cboDrillEtchProfile"
                ' The file is the profile name plus .dep under the profiles directory. A missing
                ' file leaves the current collection, the rows and the settings unchanged.
                Dim strFilePath As String = _
                    My.Settings.DrillEtchProfilesDirectory & "\" & cboSender.SelectedItem.ToString & ".dep"
                If Not File.Exists(strFilePath) Then Exit Sub

                ' The returned collection replaces the current one outright, so earlier unsaved
                ' edits are dropped.
                cDrillEtchFactors = C.GetDrillEtchFactorsFromFile(strFilePath)
                If cDrillEtchFactors.Count Then
                    ' The values just read are in the file's unit, so that unit is the old unit
                    ' and the cboUnits handler that setting SelectedItem may raise converts nothing.
                    strOldUnits = cDrillEtchFactors.Item(0).Units
                    cboUnits.SelectedItem = cDrillEtchFactors.Item(0).Units
                End If
                Dim defNonPlated As DrillEtchFactor
                ' Item 0 holds the non-plated factor, and its units choose the display format. A
                ' profile with no entries shows no rows and leaves the factor as it is.
                defNonPlated = If(cDrillEtchFactors.Count > 0, cDrillEtchFactors.Item(0), New DrillEtchFactor)
                ' The display pattern follows item 0's unit; a unit matching no case leaves the
                ' box text as it was.
                Select Case defNonPlated.Units
                    Case "in"
                        txtNonPlatedEtchFactor.Text = _
                            Format(defNonPlated.Swell, strFormat_Diameter_in)
                    Case "mils"
                        txtNonPlatedEtchFactor.Text = _
                            Format(defNonPlated.Swell, strFormat_Diameter_mils)
                    Case "mm"
                        txtNonPlatedEtchFactor.Text = _
                            Format(defNonPlated.Swell, strFormat_Diameter_mm)
                    Case "cm"
                        txtNonPlatedEtchFactor.Text = _
                            Format(defNonPlated.Swell, strFormat_Diameter_cm)
                End Select

                ' Row text is formatted with cboUnits' current unit, which was just set to item
                ' 0's unit when the file has entries.
                CreateDrillRangeLabelsFromCollection(cDrillEtchFactors)
                ' The profile picked is the one Save writes.
                My.Settings.DrillEtchProfileFileName = cboSender.SelectedItem.ToString
                My.Settings.Save()

            Case "cboUnits" '  passed
                ' ConvertUnits rescales every entry, index 0 included, so the non-plated factor is
                ' re-read from item 0 afterwards, when there is one. An old unit that matches no
                ' case, such as the initial empty string, leaves all values as they are.
                ConvertUnits(strOldUnits, cboSender.SelectedItem.ToString)
                ' Updated right after converting, so a second change made with the keyboard
                ' converts from the unit just applied rather than from the one recorded when the
                ' list opened.
                strOldUnits = cboSender.SelectedItem.ToString
                Dim defNonPlated As DrillEtchFactor
                defNonPlated = If(cDrillEtchFactors.Count > 0, cDrillEtchFactors.Item(0), New DrillEtchFactor)
                Select Case defNonPlated.Units
                    Case "in"
                        txtNonPlatedEtchFactor.Text = _
                            Format(defNonPlated.Swell, strFormat_Diameter_in)
                    Case "mils"
                        txtNonPlatedEtchFactor.Text = _
                            Format(defNonPlated.Swell, strFormat_Diameter_mils)
                    Case "mm"
                        txtNonPlatedEtchFactor.Text = _
                            Format(defNonPlated.Swell, strFormat_Diameter_mm)
                    Case "cm"
                        txtNonPlatedEtchFactor.Text = _
                            Format(defNonPlated.Swell, strFormat_Diameter_cm)
                End Select
                CreateDrillRangeLabelsFromCollection(cDrillEtchFactors)
                DetermineButtonEnableStatus()

            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Selects the whole content on entry so that typing replaces the value; any other text box
    ''' wired to this handler shows the programmer alert.
    ''' </summary>
    Private Sub txtTextBox_Enter(ByVal sender As Object, ByVal ea As EventArgs)
        Dim txtSender As TextBox = DirectCast(sender, TextBox)
        Dim strTextBoxName As String = txtSender.Name

        Select Case strTextBoxName
            Case "txtEtchFactor", "txtMaximumSize", "txtMinimumSize"
                txtSender.SelectAll()
            Case Else
                MessageBox.Show("Additional cases need to be handled in EditDrillEtchTable; txtTextBox_Enter", _
                    "Alert to programmer!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select
    End Sub

    ''' <summary>
    ''' Filters keys for the size and factor boxes. Digits, control keys such as Backspace, '.',
    ''' '-', ',' and Enter are let through, and any other key beeps and is discarded by setting
    ''' Handled. Char.IsNumber also accepts non-ASCII numeric characters. Only digits, control keys
    ''' and '.' trigger a button refresh here.
    ''' </summary>
    Private Sub txtTB_KeyPress(ByVal sender As Object, ByVal kea As KeyPressEventArgs)
        Dim txtSender As TextBox = DirectCast(sender, TextBox)
        If Char.IsNumber(kea.KeyChar) OrElse Char.IsControl(kea.KeyChar) OrElse _
            kea.KeyChar = "."c Then
            DetermineButtonEnableStatus()
        Else
            If kea.KeyChar = "-"c OrElse kea.KeyChar = ","c Then
            ElseIf kea.KeyChar = ControlChars.Cr Then
            Else
                Beep()
                kea.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates only the etch factor box when focus leaves. A non-empty negative value shows an
    ''' error, returns focus with the text selected and skips the button refresh; empty text is not
    ''' checked. Leaving either size box only refreshes the buttons.
    ''' </summary>
    Private Sub txtTextBox_Leave(ByVal sender As Object, ByVal ea As EventArgs)
        Dim txtSender As TextBox = DirectCast(sender, TextBox)
        Dim strTextBoxName As String = txtSender.Name

        Select Case strTextBoxName
            Case "txtEtchFactor"
                If txtEtchFactor.TextLength Then
                    dblDrillEtchFactor = C.c2dbl(txtEtchFactor.Text, ciCurrentCulture)
                    If dblDrillEtchFactor < 0 Then
                        MessageBox.Show("The ""Etch Factor"" cannot be negative." & vbCrLf & vbCrLf & _
                            "Please enter ""0"" or a positive value.", "Invalid Etch Factor", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtSender.Focus()
                        txtSender.SelectAll()
                        Exit Sub
                    Else

                    End If
                End If
        End Select

        DetermineButtonEnableStatus()

    End Sub

    ''' <summary>
    ''' Handles clicks on any row label. A name such as lblEF_3 splits on '_' into the root lblEF
    ''' and row 3, and both parts become the selection. Each label in pnlLeft is then recolored by
    ''' row parity, and the two labels of the selected row, lblDR_3 and lblEF_3, are highlighted and
    ''' copy their values into the edit boxes.
    ''' </summary>
    Private Sub lblLabel_Click(ByVal sender As Object, ByVal ea As EventArgs)
        Dim lblSender As Label = DirectCast(sender, Label)
        Dim strLabelNameParts() As String = lblSender.Name.Split("_"c)
        Try
            intSelectedLabelIndex = CType(strLabelNameParts(1).Trim, Integer)
            ' As the labels are created by first removing the Collection's first member,
            ' which is not to be displayed, the actual index, after the first member of 
            ' cDrillEtchFactors is removed, or "deleted", begins with 
            ' 0, which actually represents 1 for the rules of the collection. Thus, to 
            ' determine which DrillEtchFactor member is to be updated, add 1 more to the 
            ' label's index.)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' Stored only after a valid row number was read, so on a parse failure the previous
        ' selection is kept whole.
        strSelectedRootName = strLabelNameParts(0).Trim

        Dim lblLabel As Label = Nothing
        Dim intIndexFromLabelName As Integer = 0
        Dim strRootNameFromLabelName As String = ""
        ' Each label re-derives its row from its own name, so the colors match those set when the
        ' labels were built: even rows Moccasin, odd rows PaleGreen.
        For Each ctrControl As Control In pnlLeft.Controls
            If ctrControl.GetType.Name = "Label" Then
                lblLabel = DirectCast(ctrControl, Label)

                strLabelNameParts = lblLabel.Name.Split("_"c)
                strRootNameFromLabelName = strLabelNameParts(0).Trim

                Try
                    intIndexFromLabelName = CType(strLabelNameParts(1).Trim, Integer)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    Exit Sub
                End Try

                Select Case intIndexFromLabelName Mod 2
                    Case 0
                        lblLabel.BackColor = Color.Moccasin
                        lblLabel.ForeColor = Color.Black
                    Case Else
                        lblLabel.BackColor = Color.PaleGreen
                        lblLabel.ForeColor = Color.Black
                End Select

                '  Highlight the selected row's background and foreground.
                If intIndexFromLabelName = intSelectedLabelIndex Then
                    lblLabel.BackColor = Color.MidnightBlue
                    lblLabel.ForeColor = Color.White
                    Select Case strRootNameFromLabelName
                        Case "lblDR"
                            ' Range text has the form min-max, so 0.0100-0.0200 splits into 0.0100
                            ' and 0.0200; because '-' is the separator, neither value may carry a
                            ' minus sign.
                            Dim strDrillRangeMinimumMaximum() As String = lblLabel.Text.Split("-"c)
                            txtMinimumSize.Text = strDrillRangeMinimumMaximum(0).Trim
                            txtMaximumSize.Text = strDrillRangeMinimumMaximum(1).Trim
                        Case "lblEF"
                            txtEtchFactor.Text = lblLabel.Text
                    End Select
                End If

            End If

        Next

        DetermineButtonEnableStatus()

    End Sub


    ''' <summary>
    ''' Order matters: handlers are wired before the list is filled, so selecting the saved profile
    ''' there raises the profile handler and loads it. The initial button state is set last.
    ''' </summary>
    Private Sub EditDrillEtchTable_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        AddEventHandlers()

        '  Populate the drop-down list with the names of each
        '  DrillEtchFactor file within the DrillEtchFactors directory.
        PopulateDrillEtchProfileNames()

        DetermineButtonEnableStatus()
    End Sub

    ''' <summary>
    ''' Lists every file in the profiles directory by its name without extension, whatever the
    ''' extension, then reselects the profile named in settings. After the clear the selected index
    ''' is -1, so a match changes it and raises the profile handler, which loads that file; the Save
    ''' As path relies on this to reload what it just wrote.
    ''' </summary>
    Friend Sub PopulateDrillEtchProfileNames()
        '  Populate the drop-down list with the names of each
        '  DrillEtchFactor file within the DrillEtchFactors directory.
        If cboDrillEtchProfile.Items.Count Then cboDrillEtchProfile.Items.Clear()
        Dim di As DirectoryInfo = _
            New DirectoryInfo(My.Settings.DrillEtchProfilesDirectory)
        Dim fiInfo() As FileInfo = di.GetFiles
        For Each fiFileInfo As FileInfo In fiInfo
            Dim strName As String = fiFileInfo.FullName
            cboDrillEtchProfile.Items.Add(Path.GetFileNameWithoutExtension(strName))
        Next

        If My.Settings.DrillEtchProfileFileName <> "" Then
            ' Path.GetFileName drops any directory part of the stored name, and Contains matches
            ' it case-sensitively against the listed names.
            Dim strFileName As String = Path.GetFileName(My.Settings.DrillEtchProfileFileName)
            If cboDrillEtchProfile.Items.Contains(strFileName) Then
                cboDrillEtchProfile.SelectedItem = strFileName
            End If
        End If

    End Sub

    ''' <summary>
    ''' Draws one row per plated range, items 1 onward: a range label under the lblDrillRange column
    ''' and a factor label under the lblEtchFactor column, each 22 pixels high. Row n sits at top
    ''' n*22+2, so collection item 4 becomes row 3 at top 68, named lblDR_3 and lblEF_3. Text uses
    ''' cboUnits' current unit, so cboUnits must have a selection, and a unit matching no case
    ''' reuses the previous text.
    ''' </summary>
    Private Sub CreateDrillRangeLabelsFromCollection( _
            ByVal cdrDrillEtchFactors As Collection(Of DrillEtchFactor))
        ' All row labels are rebuilt from scratch on every change, so row indices always match the
        ' current collection order. The old labels are freed.
        For intIndex As Integer = pnlLeft.Controls.Count - 1 To 0 Step -1 : pnlLeft.Controls(intIndex).Dispose() : Next
        If pnlLeft.Controls.Count Then pnlLeft.Controls.Clear()

        Dim strText As String = ""
        Dim intLabelHeight As Integer = 22
        Dim intValueOrCounterInFor As Integer = -1
        Dim defLabelText As New DrillEtchFactor
        '  intValueOrCounterInFor is used as the relative location of the label,
        '  starting at 0 to maximum value in cdrDrillEtchFactors.
        For intIndex As Integer = 1 To cdrDrillEtchFactors.Count - 1
            defLabelText = cdrDrillEtchFactors.Item(intIndex)
            intValueOrCounterInFor += 1
            Dim lblDR As New Label
            ' The suffix is the row number that lblLabel_Click reads back and that the delete and
            ' update branches map to item row + 1.
            lblDR.Name = "lblDR_" & intValueOrCounterInFor.ToString
            Select Case intValueOrCounterInFor Mod 2
                Case 0
                    lblDR.BackColor = Color.Moccasin
                Case Else
                    lblDR.BackColor = Color.PaleGreen
            End Select
            lblDR.ForeColor = Color.Black
            lblDR.Left = lblDrillRange.Left + 2
            lblDR.Width = lblDrillRange.Width - 4
            lblDR.Height = intLabelHeight
            lblDR.Top = intValueOrCounterInFor * intLabelHeight + 2
            lblDR.TextAlign = ContentAlignment.MiddleCenter

            Select Case cboUnits.SelectedItem.ToString
                Case "in"
                    strText = Format(defLabelText.MinimumDiameter, _
                        strFormat_Diameter_in)
                    strText &= "-"
                    strText &= Format(defLabelText.MaximumDiameter, _
                        strFormat_Diameter_in)
                Case "mils"
                    strText = Format(defLabelText.MinimumDiameter, _
                        strFormat_Diameter_mils)
                    strText &= "-"
                    strText &= Format(defLabelText.MaximumDiameter, _
                        strFormat_Diameter_mils)
                Case "mm"
                    strText = Format(defLabelText.MinimumDiameter, _
                        strFormat_Diameter_mm)
                    strText &= "-"
                    strText &= Format(defLabelText.MaximumDiameter, _
                        strFormat_Diameter_mm)
                Case "cm"
                    strText = Format(defLabelText.MinimumDiameter, _
                        strFormat_Diameter_cm)
                    strText &= "-"
                    strText &= Format(defLabelText.MaximumDiameter, _
                        strFormat_Diameter_cm)
            End Select

            lblDR.Text = strText

            ' Both labels of a row share the click handler, so clicking either one selects the
            ' whole row.
            AddHandler lblDR.Click, AddressOf lblLabel_Click
            lblDR.Parent = pnlLeft

            Dim lblEF As New Label
            lblEF.Name = "lblEF_" & intValueOrCounterInFor.ToString
            Select Case intValueOrCounterInFor Mod 2
                Case 0
                    lblEF.BackColor = Color.Moccasin
                Case Else
                    lblEF.BackColor = Color.PaleGreen
            End Select
            lblEF.ForeColor = Color.Black
            lblEF.Left = lblEtchFactor.Left + 2
            lblEF.Width = lblEtchFactor.Width - 4
            lblEF.Height = intLabelHeight
            lblEF.Top = intValueOrCounterInFor * intLabelHeight + 2
            lblEF.TextAlign = ContentAlignment.MiddleCenter

            Select Case cboUnits.SelectedItem.ToString
                Case "in"
                    strText = Format(defLabelText.Swell, _
                        strFormat_Diameter_in)
                Case "mils"
                    strText = Format(defLabelText.Swell, _
                        strFormat_Diameter_mils)
                Case "mm"
                    strText = Format(defLabelText.Swell, strFormat_Diameter_mm)
                Case "cm"
                    strText = Format(defLabelText.Swell, strFormat_Diameter_cm)
            End Select

            lblEF.Text = strText

            AddHandler lblEF.Click, AddressOf lblLabel_Click
            lblEF.Parent = pnlLeft

        Next

    End Sub



    ''' <summary>
    ''' Reads both size boxes with CType under the current culture and stores them in the fields.
    ''' Returns True when the maximum is at least the minimum, so 0.5 to 0.5 passes and 0.6 to 0.5
    ''' fails. Empty text would throw; Add Range is enabled only when all three boxes hold text.
    ''' </summary>
    Private Function DrillRangeMinimumIsLessThanMaximum() As Boolean
        Dim bReturn As Boolean = False
        dblMaximumDrillDiameter = CType(txtMaximumSize.Text, Double)
        dblMinimimDrillDiameter = CType(txtMinimumSize.Text, Double)
        If dblMaximumDrillDiameter >= dblMinimimDrillDiameter Then
            bReturn = True
        Else
            bReturn = False
        End If
        Return bReturn
    End Function

    ''' <summary>
    ''' Recomputes only the buttons inside grpPlatedDrillRange. All are turned off first. Add Range
    ''' needs text in all three boxes, and Apply To All needs that plus at least one collection
    ''' entry. Delete Selected and Update Selected also need a selected row root, while Delete All
    ''' needs only a non-empty collection. Buttons elsewhere on the form keep their state.
    ''' </summary>
    Private Sub DetermineButtonEnableStatus()
        'First disable all buttons.
        For Each ctrControl As Control In grpPlatedDrillRange.Controls
            If ctrControl.GetType.Name = "Button" Then
                DirectCast(ctrControl, Button).Enabled = False
            End If
        Next
        If txtMinimumSize.Text.Length AndAlso _
            txtMaximumSize.Text.Length AndAlso _
            txtEtchFactor.Text.Length Then
            '  Enable the buttons that edit and, in turn, complete the 
            '  collection data.
            btnAddRange.Enabled = True
            If cDrillEtchFactors.Count > 0 Then
                btnDeleteAll.Enabled = True
                btnApplyToAll.Enabled = True
                If strSelectedRootName.Length > 0 Then
                    btnDeleteSelected.Enabled = True
                    btnUpdateSelected.Enabled = True
                End If
            End If

        End If

        '  Enable the buttons that do not rely on other controls being populated.
        If cDrillEtchFactors.Count Then btnDeleteAll.Enabled = True


    End Sub

    ''' <summary>
    ''' Returns True, after showing the reason, when the new range shares a minimum or maximum with
    ''' an existing plated range or overlaps it; the first conflict ends the search. Ranges that
    ''' only touch pass: against an existing 10-20, a new 20-30 clears every test, 15-25 fails the
    ''' upper-end test and 5-25 fails the lower-end test.
    ''' </summary>
    Private Function GetDrillRangeOverlapStatus(ByVal DEF_New As DrillEtchFactor, _
            ByVal cdrDrillEtchFactors As Collection(Of DrillEtchFactor)) As Boolean
        '  Do not allow the addition of a drill range that overlaps  
        '  another range or replicates another drill range.
        Dim bOverlap As Boolean = False
        Dim defTemp As DrillEtchFactor
        Dim dblColMinDrillDiameter As Double = 0
        Dim dblColMaxDrillDiameter As Double = 0
        Dim dblMinDrillDiameter As Double = DEF_New.MinimumDiameter
        Dim dblMaxDrillDiameter As Double = DEF_New.MaximumDiameter
        ' Index 0 is the hidden non-plated entry, so the ranges start at 1.
        For intIndex As Integer = 1 To cdrDrillEtchFactors.Count - 1
            defTemp = cdrDrillEtchFactors.Item(intIndex)
            dblColMinDrillDiameter = defTemp.MinimumDiameter
            dblColMaxDrillDiameter = defTemp.MaximumDiameter
            If dblMinDrillDiameter = dblColMinDrillDiameter Then
                MessageBox.Show("The ""Minimum Size"" of the" & vbCrLf & _
                    "new drill range is the same" & vbCrLf & _
                    "as the ""Minimum Size"" of" & vbCrLf & _
                    "an existing drill range." & vbCrLf & vbCrLf & _
                    "Please modify the new drill range.", _
                    "Cannot Add New Drill Range", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return True
            ElseIf dblMaxDrillDiameter = dblColMaxDrillDiameter Then
                MessageBox.Show("The ""Maximum Size"" of the" & vbCrLf & _
                    "new drill range is the same" & vbCrLf & _
                    "as the ""Maximum Size"" of" & vbCrLf & _
                    "an existing drill range." & vbCrLf & vbCrLf & _
                    "Please modify the new drill range.", _
                    "Cannot Add New Drill Range", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return True
            ElseIf dblMinDrillDiameter = dblMaxDrillDiameter Then
                ' A zero-width new range, with minimum equal to maximum, counts as overlapping
                ' once at least one plated range exists, unless an equal end was reported first.
                bOverlap = True
            End If
            If dblMinDrillDiameter < dblColMinDrillDiameter AndAlso _
                dblMaxDrillDiameter > dblColMinDrillDiameter Then
                bOverlap = True
            End If
            If dblMaxDrillDiameter > dblColMaxDrillDiameter AndAlso _
                dblMinDrillDiameter < dblColMaxDrillDiameter Then
                bOverlap = True
            End If
            ' This test and the next catch a new range lying inside an existing one, for example
            ' 12-18 inside 10-20.
            If dblMaxDrillDiameter < dblColMaxDrillDiameter AndAlso _
                dblMinDrillDiameter > dblColMinDrillDiameter Then
                bOverlap = True
            End If
            If dblMinDrillDiameter > dblColMinDrillDiameter AndAlso _
                dblMinDrillDiameter < dblColMaxDrillDiameter Then
                bOverlap = True
            End If
            If bOverlap Then
                MessageBox.Show("The new drill range" & vbCrLf & _
                    "overlaps an existing" & vbCrLf & _
                    "drill range." & vbCrLf & vbCrLf & _
                    "Please modify the new drill range.", _
                    "Cannot Add New Drill Range", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return True
            End If
        Next
        ' Reached only when no conflict was found or there are no plated ranges, so the value here
        ' is False.
        Return bOverlap
    End Function

    ''' <summary>
    ''' Rescales every entry, item 0 included, by multiplying or dividing its minimum, maximum and
    ''' etch factor by the same factor, then stamps the new unit. For example 0.0100 in becomes
    ''' 0.254 mm, 10 mils becomes 0.254 mm and 0.254 cm becomes 100 mils. Equal units, or an old
    ''' unit matching no case, change nothing. The result is "OK" on every path and the caller
    ''' ignores it.
    ''' </summary>
    Private Function ConvertUnits(ByVal strOldUnits As String, ByVal strNewUnits As String) As String
        Dim strReturn As String = "OK"
        Dim defTemp As DrillEtchFactor
        Select Case strOldUnits
            ' From inches: 1000 mils, 25.4 mm or 2.54 cm per inch.
            Case "in"
                Select Case strNewUnits
                    Case "in"
                        '  Do nothing
                    Case "mils"
                        For Each defCollection As DrillEtchFactor In cDrillEtchFactors
                            defTemp = defCollection
                            defCollection.MinimumDiameter = defTemp.MinimumDiameter * 1000
                            defTemp = defCollection
                            defCollection.MaximumDiameter = defTemp.MaximumDiameter * 1000
                            defTemp = defCollection
                            defCollection.Swell = defTemp.Swell * 1000
                            defCollection.Units = strNewUnits
                        Next
                    Case "mm"
                        For Each defCollection As DrillEtchFactor In cDrillEtchFactors
                            defTemp = defCollection
                            defCollection.MinimumDiameter = defTemp.MinimumDiameter * 25.4
                            defTemp = defCollection
                            defCollection.MaximumDiameter = defTemp.MaximumDiameter * 25.4
                            defTemp = defCollection
                            defCollection.Swell = defTemp.Swell * 25.4
                            defCollection.Units = strNewUnits
                        Next
                    Case "cm"
                        For Each defCollection As DrillEtchFactor In cDrillEtchFactors
                            defTemp = defCollection
                            defCollection.MinimumDiameter = defTemp.MinimumDiameter * 2.54
                            defTemp = defCollection
                            defCollection.MaximumDiameter = defTemp.MaximumDiameter * 2.54
                            defTemp = defCollection
                            defCollection.Swell = defTemp.Swell * 2.54
                            defCollection.Units = strNewUnits
                        Next
                End Select
            ' From mils: 1000 mils per inch, 0.0254 mm per mil and 0.00254 cm per mil.
            Case "mils"
                Select Case strNewUnits
                    Case "in"
                        For Each defCollection As DrillEtchFactor In cDrillEtchFactors
                            defTemp = defCollection
                            defCollection.MinimumDiameter = defTemp.MinimumDiameter / 1000
                            defTemp = defCollection
                            defCollection.MaximumDiameter = defTemp.MaximumDiameter / 1000
                            defTemp = defCollection
                            defCollection.Swell = defTemp.Swell / 1000
                            defCollection.Units = strNewUnits
                        Next
                    Case "mils"
                        '  Do nothing
                    Case "mm"
                        For Each defCollection As DrillEtchFactor In cDrillEtchFactors
                            defTemp = defCollection
                            defCollection.MinimumDiameter = defTemp.MinimumDiameter * 0.0254
                            defTemp = defCollection
                            defCollection.MaximumDiameter = defTemp.MaximumDiameter * 0.0254
                            defTemp = defCollection
                            defCollection.Swell = defTemp.Swell * 0.0254
                            defCollection.Units = strNewUnits
                        Next
                    Case "cm"
                        For Each defCollection As DrillEtchFactor In cDrillEtchFactors
                            defTemp = defCollection
                            defCollection.MinimumDiameter = defTemp.MinimumDiameter * 0.00254
                            defTemp = defCollection
                            defCollection.MaximumDiameter = defTemp.MaximumDiameter * 0.00254
                            defTemp = defCollection
                            defCollection.Swell = defTemp.Swell * 0.00254
                            defCollection.Units = strNewUnits
                        Next
                End Select
            ' From millimetres: 25.4 mm per inch, 0.0254 mm per mil and 10 mm per cm.
            Case "mm"
                Select Case strNewUnits
                    Case "in"
                        For Each defCollection As DrillEtchFactor In cDrillEtchFactors
                            defTemp = defCollection
                            defCollection.MinimumDiameter = defTemp.MinimumDiameter / 25.4
                            defTemp = defCollection
                            defCollection.MaximumDiameter = defTemp.MaximumDiameter / 25.4
                            defTemp = defCollection
                            defCollection.Swell = defTemp.Swell / 25.4
                            defCollection.Units = strNewUnits
                        Next
                    Case "mils"
                        For Each defCollection As DrillEtchFactor In cDrillEtchFactors
                            defTemp = defCollection
                            defCollection.MinimumDiameter = defTemp.MinimumDiameter / 0.0254
                            defTemp = defCollection
                            defCollection.MaximumDiameter = defTemp.MaximumDiameter / 0.0254
                            defTemp = defCollection
                            defCollection.Swell = defTemp.Swell / 0.0254
                            defCollection.Units = strNewUnits
                        Next
                    Case "mm"
                        '  Do nothing
                    Case "cm"
                        For Each defCollection As DrillEtchFactor In cDrillEtchFactors
                            defTemp = defCollection
                            defCollection.MinimumDiameter = defTemp.MinimumDiameter / 10
                            defTemp = defCollection
                            defCollection.MaximumDiameter = defTemp.MaximumDiameter / 10
                            defTemp = defCollection
                            defCollection.Swell = defTemp.Swell / 10
                            defCollection.Units = strNewUnits
                        Next
                End Select
            ' From centimetres: 2.54 cm per inch, 0.00254 cm per mil and 10 mm per cm.
            Case "cm"
                Select Case strNewUnits
                    Case "in"
                        For Each defCollection As DrillEtchFactor In cDrillEtchFactors
                            defTemp = defCollection
                            defCollection.MinimumDiameter = defTemp.MinimumDiameter / 2.54
                            defTemp = defCollection
                            defCollection.MaximumDiameter = defTemp.MaximumDiameter / 2.54
                            defTemp = defCollection
                            defCollection.Swell = defTemp.Swell / 2.54
                            defCollection.Units = strNewUnits
                        Next
                    Case "mils"
                        For Each defCollection As DrillEtchFactor In cDrillEtchFactors
                            defTemp = defCollection
                            defCollection.MinimumDiameter = defTemp.MinimumDiameter / 0.00254
                            defTemp = defCollection
                            defCollection.MaximumDiameter = defTemp.MaximumDiameter / 0.00254
                            defTemp = defCollection
                            defCollection.Swell = defTemp.Swell / 0.00254
                            defCollection.Units = strNewUnits
                        Next
                    Case "mm"
                        For Each defCollection As DrillEtchFactor In cDrillEtchFactors
                            defTemp = defCollection
                            defCollection.MinimumDiameter = defTemp.MinimumDiameter * 10
                            defTemp = defCollection
                            defCollection.MaximumDiameter = defTemp.MaximumDiameter * 10
                            defTemp = defCollection
                            defCollection.Swell = defTemp.Swell * 10
                            defCollection.Units = strNewUnits
                        Next
                    Case "cm"
                        '  Do nothing
                End Select
        End Select
        Return strReturn
    End Function

End Class
