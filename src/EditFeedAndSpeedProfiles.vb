Imports System.Collections.ObjectModel
Public Class EditFeedAndSpeedProfiles

    ''' <summary>
    ''' This culture is passed to C.c2dbl for text typed by the user. Its name is written into the
    ''' saved header as CURRENTCULTURENAME.
    ''' </summary>
    Private ciCurrentCulture As New Globalization.CultureInfo(Globalization.CultureInfo.CurrentCulture.Name)
    Private ciUS As New Globalization.CultureInfo("en-US")
    Private cstrFileContents As New ObjectModel.Collection(Of String)
    ''' <summary>
    ''' A value of -1 means no row is selected. Otherwise it is the row number in the label names
    ''' and the position in ctsiToolInfo.
    ''' </summary>
    Private intSelectedIndex As Integer = -1
    Private charSeparationCharacter As Char = Nothing
    Private intDistantceBeteweenLabels As Integer = 22
    Private intLabelHeight As Integer = 20
    Private clrEven As Color = System.Drawing.Color.LightGray
    Private clrOdd As Color = System.Drawing.Color.LightBlue
    Private ctsiToolInfo As New Collection(Of ToolInfo)
    Private strMessage As String = ""
    Private strCaption As String = ""
    Private C As New Common
    Private strUnits_Diameter As String = ""
    Private strUnits_Feed As String = ""
    Private strCurrentCultureName As String = ""
    ''' <summary>
    ''' Set to True around code that changes cboSelectExistingProfile itself, so
    ''' SelectedIndexChanged does not load a file.
    ''' </summary>
    Private blnDontRespondToEvents As Boolean = False

#Region "Properties"
    Private m_Units_CAM As String = ""
    ''' <summary>
    ''' SetUnitsLabelValues reads m_Units_CAM during Load, so this must be set before the form is
    ''' shown for the unit labels to match. It also supplies the default units when saving.
    ''' </summary>
    Friend Property Units_CAM() As String
        Get
            Return m_Units_CAM
        End Get
        Set(ByVal Value As String)
            ' Set the value of the private variable hosting the property
            m_Units_CAM = Value

            ' Set the values of any controls to the property value
            lblUnits_CAM.Text = m_Units_CAM
        End Set
    End Property

    Private m_SelectedProfile As String = ""
    Friend Property SelectedProfile() As String
        Get
            Return m_SelectedProfile
        End Get
        Set(ByVal Value As String)
            m_SelectedProfile = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Adds the event handlers for the buttons etc.
    ''' </summary>
    Private Sub AddEventHandlers()
        ' Add the click event handler to the buttton controls
        AddHandler btnAddNew.Click, AddressOf btnButton_Click
        AddHandler btnCancel.Click, AddressOf btnButton_Click
        AddHandler btnDeleteAll.Click, AddressOf btnButton_Click
        AddHandler btnDeleteSelected.Click, AddressOf btnButton_Click
        AddHandler btnOK.Click, AddressOf btnButton_Click
        AddHandler btnSave.Click, AddressOf btnButton_Click
        AddHandler btnSaveAs.Click, AddressOf btnButton_Click
        AddHandler btnUpdateSelected.Click, AddressOf btnButton_Click
        AddHandler btnHelp.Click, AddressOf btnButton_Click
        AddHandler btnBrowse.Click, AddressOf btnButton_Click
        AddHandler btnChangeSpeedAndFeedProfileDirectory.Click, AddressOf btnButton_Click

        ' Add event handler for drill diameter textbox    
        AddHandler txtDiameter.Enter, AddressOf txtToolBox_Enter
        AddHandler txtFeed.Enter, AddressOf txtToolBox_Enter
        AddHandler txtSpeed.Enter, AddressOf txtToolBox_Enter
        AddHandler txtRetract.Enter, AddressOf txtToolBox_Enter
        AddHandler txtZOffset.Enter, AddressOf txtToolBox_Enter
        AddHandler txtTableFeed.Enter, AddressOf txtToolBox_Enter
        AddHandler txtMaxHits.Enter, AddressOf txtToolBox_Enter

        AddHandler txtDiameter.Click, AddressOf txtToolBox_Click
        AddHandler txtFeed.Click, AddressOf txtToolBox_Click
        AddHandler txtSpeed.Click, AddressOf txtToolBox_Click
        AddHandler txtRetract.Click, AddressOf txtToolBox_Click
        AddHandler txtZOffset.Click, AddressOf txtToolBox_Click
        AddHandler txtTableFeed.Click, AddressOf txtToolBox_Click
        AddHandler txtMaxHits.Click, AddressOf txtToolBox_Click

        AddHandler txtDiameter.KeyPress, AddressOf txtToolBox_KeyPress
        AddHandler txtFeed.KeyPress, AddressOf txtToolBox_KeyPress
        AddHandler txtSpeed.KeyPress, AddressOf txtToolBox_KeyPress
        AddHandler txtRetract.KeyPress, AddressOf txtToolBox_KeyPress
        AddHandler txtZOffset.KeyPress, AddressOf txtToolBox_KeyPress
        AddHandler txtTableFeed.KeyPress, AddressOf txtToolBox_KeyPress
        AddHandler txtMaxHits.KeyPress, AddressOf txtToolBox_KeyPress

        AddHandler txtDiameter.Leave, AddressOf txtToolBox_Leave
        AddHandler txtFeed.Leave, AddressOf txtToolBox_Leave
        AddHandler txtSpeed.Leave, AddressOf txtToolBox_Leave
        AddHandler txtRetract.Leave, AddressOf txtToolBox_Leave
        AddHandler txtZOffset.Leave, AddressOf txtToolBox_Leave
        AddHandler txtTableFeed.Leave, AddressOf txtToolBox_Leave
        AddHandler txtMaxHits.Leave, AddressOf txtToolBox_Leave

        ' Add event handler for combo box control
        AddHandler cboSelectExistingProfile.SelectedIndexChanged, AddressOf cboComboBox_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' This is where all button logic occurs
    ''' </summary>
    ''' <param name="sender">Identifies the control that actually raised the event.</param>
    ''' <param name="ea">Passes arguments into this procedure.</param>
    ''' <remarks></remarks>
    Private Sub btnButton_Click(ByVal sender As System.Object, ByVal ea As System.EventArgs)
        ' Buttons are told apart by Name, so renaming a button in the designer silently drops its
        ' branch.
        Dim strButtonName As String = CType(sender, Button).Name            ' Identify which button triggered the event

        Select Case strButtonName
            Case "btnAddNew"
                ' Any text that fails to convert shows the exception message and aborts before the
                ' collection is touched.
                Dim Tool As ToolInfo = GetToolFromTextBoxes()
                If Tool Is Nothing Then Exit Sub

                ' Check to see if Diameter already exists
                Dim intDiameter As Integer = -1
                For intValue As Integer = 0 To ctsiToolInfo.Count - 1
                    If ctsiToolInfo.Item(intValue).Diameter = Tool.Diameter Then
                        strMessage = "A drill with a size of """ & ctsiToolInfo.Item(intValue).Diameter.ToString & """" & vbCrLf
                        strMessage &= "alredy exists." & vbCrLf & vbCrLf
                        strMessage &= "Do you want to update this drill size" & vbCrLf
                        strMessage &= "with new Feed, Speed, Retract, ZOffset and MaxHit values?"

                        strCaption = "Drill Size Alredy Exists"

                        Dim rslt As DialogResult = MessageBox.Show(strMessage, strCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                        If rslt <> Windows.Forms.DialogResult.Yes Then Exit Sub

                        ' Keep track of this diameter so we can update it if necessary
                        intDiameter = intValue
                        Exit For
                    End If
                Next

                ' Check to see if we are adding a new drill size or editing an existing one.
                ' This is necessary to make sure we are updating the correct row!
                If intDiameter <> -1 Then
                    ' We are editing an existing diameter so update the collection
                    ctsiToolInfo.Item(intDiameter) = Tool
                Else
                    ' Add a new row to the collection
                    ctsiToolInfo.Add(Tool)
                End If

                ' Sort the collection in case the user has edited or deleted a row or added a row
                ctsiToolInfo = C.SortFeedAndSpeedValues(ctsiToolInfo)

                ' The new or updated drill is the selected row, wherever the sort put it
                For intValue As Integer = 0 To ctsiToolInfo.Count - 1
                    If ctsiToolInfo.Item(intValue).Diameter = Tool.Diameter Then intSelectedIndex = intValue
                Next

                ' Draw the rows to reflect the new sorted order
                DrawDrillRows()

                ' Set the correct row colors
                SetRowColors()

                ' Set button enable status
                DetermineButtonEnableStatus()
            ' The textboxes are cleared and the buttons re-evaluated even when the user answers
            ' No.
            Case "btnDeleteAll"
                strMessage = "Are you sure you want to delete" & vbCrLf
                strMessage &= "all of the feed and speed values?" & vbCrLf & vbCrLf
                strMessage &= "This operation cannot be undone."
                strCaption = "Confirm ""Delete All""."

                Dim rslt As DialogResult = MessageBox.Show(strMessage, strCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                Select Case rslt
                    Case Windows.Forms.DialogResult.Yes
                        For intIndex As Integer = pnlToolRows.Controls.Count - 1 To 0 Step -1 : pnlToolRows.Controls(intIndex).Dispose() : Next
                        If pnlToolRows.Controls.Count <> 0 Then pnlToolRows.Controls.Clear()
                        If ctsiToolInfo.Count <> 0 Then ctsiToolInfo.Clear()
                        intSelectedIndex = -1
                    Case Windows.Forms.DialogResult.No
                        ' do nothing
                End Select

                ClearTextBoxes()
                DetermineButtonEnableStatus()
            ' This branch indexes with intSelectedIndex. The button is only enabled by
            ' DetermineButtonEnableStatus when intSelectedIndex is not -1, and the deleted row
            ' leaves nothing selected.
            Case "btnDeleteSelected"
                ' Remove the currently selected row from the collection
                ctsiToolInfo.RemoveAt(intSelectedIndex)
                intSelectedIndex = -1
                ClearTextBoxes()

                ' Sort the collection in case the user has edited or deleted a row or added a row
                ctsiToolInfo = C.SortFeedAndSpeedValues(ctsiToolInfo)

                ' Draw the rows to reflect the new sorted order
                DrawDrillRows()

                ' Set the correct row colors
                SetRowColors()

                DetermineButtonEnableStatus()
            Case "btnSave"
                Dim strFileNameToSave As String = My.Settings.FeedAndSpeedProfilesDirectory & "\" & My.Settings.FeedAndSpeedProfileFileName & ".fsp"
                SaveFeedAndSpeedProfile(strFileNameToSave)
            Case "btnSaveAs"
                Dim sfdSaveFile As New SaveFileDialog

                sfdSaveFile.InitialDirectory = My.Settings.FeedAndSpeedProfilesDirectory
                sfdSaveFile.Filter = "Feed And Speed Profile (*.fsp)|*.fsp|All Files (*.*)|*.*"
                sfdSaveFile.FileName = My.Settings.FeedAndSpeedProfileFileName

                Dim rslt As DialogResult = sfdSaveFile.ShowDialog

                If rslt = Windows.Forms.DialogResult.OK Then
                    ' The settings are saved before the file is written. If the write then fails,
                    ' the settings still point at the new name.
                    My.Settings.FeedAndSpeedProfilesDirectory = IO.Path.GetDirectoryName(sfdSaveFile.FileName)
                    My.Settings.FeedAndSpeedProfileFileName = IO.Path.GetFileNameWithoutExtension(sfdSaveFile.FileName)
                    Dim strFileNameToSave As String = My.Settings.FeedAndSpeedProfilesDirectory & "\" & My.Settings.FeedAndSpeedProfileFileName & ".fsp"
                    My.Settings.Save()
                    SaveFeedAndSpeedProfile(strFileNameToSave)
                End If
            Case "btnUpdateSelected"
                ' As in Add New, text that fails to convert shows the message and changes nothing.
                Dim Tool As ToolInfo = GetToolFromTextBoxes()
                If Tool Is Nothing Then Exit Sub


                ' Check to see if Diameter already exists
                Dim intDiameter As Integer = -1
                For intValue As Integer = 0 To ctsiToolInfo.Count - 1
                    ' The selected row itself is excluded from the check, so keeping the same
                    ' diameter is a plain update and does not trigger the merge prompt.
                    If ctsiToolInfo.Item(intValue).Diameter = Tool.Diameter AndAlso intValue <> intSelectedIndex Then
                        strMessage = "A drill with a size of """ & Tool.Diameter.ToString & """" & vbCrLf
                        strMessage &= "already exists." & vbCrLf & vbCrLf
                        strMessage &= "Do you want to update this drill size" & vbCrLf
                        strMessage &= "with new Feed, Speed, Retract, ZOffset and MaxHit values?" & vbCrLf & vbCrLf
                        strMessage &= "If you answer yes, then the selected" & vbCrLf
                        strMessage &= "drill will be deleted and the drill" & vbCrLf
                        strMessage &= "at the other location will be modified."
                        strCaption = "Drill Size Already Exists"
                        Dim rslt As DialogResult = MessageBox.Show(strMessage, strCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                        If rslt <> Windows.Forms.DialogResult.Yes Then Exit Sub

                        ' Keep track of this diameter so we can update it if necessary
                        intDiameter = intValue
                        Exit For
                    End If
                Next

                ' The other row is overwritten before the selected row is removed, and the order
                ' matters. RemoveAt shifts every later row down by one. For example, with rows 0
                ' to 4, the selected row at 1 and the duplicate at 3: row 3 is written first, then
                ' row 1 is removed, and the updated drill ends up at position 2. Removing first
                ' would make intDiameter point at the wrong row whenever it is larger than
                ' intSelectedIndex.
                If intDiameter <> -1 Then
                    ctsiToolInfo.Item(intDiameter) = Tool
                    ctsiToolInfo.RemoveAt(intSelectedIndex)

                    ' Sort the collection in case the user has edited or deleted a row or added a row
                    ctsiToolInfo = C.SortFeedAndSpeedValues(ctsiToolInfo)

                    ' Draw the rows to reflect the new sorted order
                    DrawDrillRows()

                    ' Find the correct label to highlight
                    For Each ctlControl As Control In pnlToolRows.Controls
                        If ctlControl.GetType.Name = "Label" Then
                            ' This bit just makes it a little easier to code and read
                            Dim lblLabel As Label = CType(ctlControl, Label)

                            ' Check to see if this is the diameter label
                            Dim strTester As String() = lblLabel.Name.Split("_"c)

                            ' Check to see if this is a diameter label
                            If strTester(0).Trim = "lblDiameter" Then
                                ' Since it is a diameter label check to see if the diameters match
                                If Tool.Diameter.ToString = lblLabel.Text Then
                                    ' These diameters match so get the correct Index
                                    intSelectedIndex = CInt(strTester(1).Trim)
                                    Exit For
                                End If
                            End If
                        End If
                    Next

                    ' Set the correct row colors
                    SetRowColors()

                    Exit Sub
                End If

                ' A plain update replaces the row in place and rewrites its labels directly. There
                ' is no sort and no redraw, so the on-screen order stays as it was even if the
                ' diameter changed.
                ctsiToolInfo.Item(intSelectedIndex) = Tool

                ' Only labels whose row suffix equals intSelectedIndex are rewritten. The field
                ' name before "_" picks which value each one gets.
                For Each Ctrl As Control In pnlToolRows.Controls
                    If Ctrl.GetType.Name = "Label" Then
                        Dim Lbl As Label = CType(Ctrl, Label)
                        Dim strControlNameParts() As String = Lbl.Name.Split("_"c)
                        If CInt(strControlNameParts(1).Trim) = intSelectedIndex Then
                            Select Case strControlNameParts(0).Trim
                                Case "lblDiameter"
                                    Lbl.Text = Tool.Diameter.ToString
                                Case "lblFeed"
                                    Lbl.Text = Tool.Feed.ToString
                                Case "lblSpeed"
                                    Lbl.Text = Tool.Speed.ToString
                                Case "lblRetract"
                                    Lbl.Text = Tool.Retract.ToString
                                Case "lblZOffset"
                                    Lbl.Text = Tool.ZOffset.ToString
                                Case "lblTableFeed"
                                    Lbl.Text = Tool.TableFeed.ToString
                                Case "lblMaxHits"
                                    Lbl.Text = Tool.MaxHits.ToString
                            End Select
                        End If
                    End If
                Next

                ' Set the correct row colors
                SetRowColors()
            Case "btnHelp"
                C.strHelpTopic = "Editing_Feed_and_Speed_Profile.htm"
                DisplayHelp()
            ' The chosen file's name, after a Yes when a profile of that name exists, becomes the
            ' combobox selection and the settings name before loading, so the closing Save writes
            ' the import under its own name.
            Case "btnBrowse"
                ' Get a list of all the files to copy and get their path
                Dim ofdOpenFile As New OpenFileDialog
                ofdOpenFile.InitialDirectory = My.Settings.FeedAndSpeedProfilesDirectory
                ofdOpenFile.Filter = "Feed and Speed Files (*.fsp)|*.fsp|CSV Files (*.csv)|*.csv|All Files (*.*)|*.*"
                Dim rsltOpenFile As DialogResult = ofdOpenFile.ShowDialog()

                If rsltOpenFile <> Windows.Forms.DialogResult.OK Then Exit Sub

                Dim strFileName As String = IO.Path.GetFileNameWithoutExtension(ofdOpenFile.FileName)

                ' Check to see if we have a file with the same name
                If cboSelectExistingProfile.Items.Contains(strFileName) = True Then
                    ' We have a match so ask the user if they want to overwrite the existing .fsp file.
                    strMessage = "There is already" & vbCrLf
                    strMessage &= "an .fsp file called " & strFileName & "." & vbCrLf & vbCrLf
                    strMessage &= "Do you want to overwrite" & vbCrLf
                    strMessage &= "the existing file?"
                    strCaption = "File Already Exists"

                    Dim rslt As DialogResult = MessageBox.Show(strMessage, strCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                    Select Case rslt
                        Case Windows.Forms.DialogResult.Yes
                            ' Do nothing
                        Case Windows.Forms.DialogResult.No
                            Exit Sub
                    End Select
                End If

                ' If the file list does not already contain the new .FSP 
                ' file name add it. Otherwise there will be two entries
                ' with the same name in the list uless the new name us
                ' selected from the list
                If cboSelectExistingProfile.Items.Contains(strFileName) = False Then
                    cboSelectExistingProfile.Items.Add(strFileName)
                End If

                ' Set a flag to false so any code in the combobox 'selected index
                ' changed event will be bypassed
                blnDontRespondToEvents = True

                ' Select the correct item in the combobox and save it to give 
                ' a visual indication to the user that we are workig with a new
                ' file.
                cboSelectExistingProfile.SelectedItem = strFileName

                blnDontRespondToEvents = False

                ' Save the selected item to round tripping, ie the next time
                ' the user opens the routeris plus the .FSP selected in the
                ' combobox will be the same.
                My.Settings.FeedAndSpeedProfileFileName = strFileName
                My.Settings.Save()
                strFileName = My.Settings.FeedAndSpeedProfilesDirectory & "\" & strFileName & ".fsp"

                ' Attempt to load the .fsp file
                Dim strResults As String = LoadFeedAndSpeedFile(ofdOpenFile.FileName)

                ' On any result other than "OK" nothing is redrawn or saved, though the combobox
                ' and settings may already have been changed above.
                If strResults <> "OK" Then Exit Sub

                ' Draw the rows
                DrawDrillRows()

                ' Set the correct colors for the odd and event rows as well as the selected row
                SetRowColors()
                DetermineButtonEnableStatus()

                ' Set the file name so it shows in the FSP dropdown box
                btnSave.PerformClick()
            Case "btnOK"
                ' Setting DialogResult on a modal form already ends ShowDialog with this result.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Case "btnCancel"
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            ' A save dialog is used only to pick a folder. Just the directory part of the chosen
            ' name is kept.
            Case "btnChangeSpeedAndFeedProfileDirectory"
                ' Display some helpful information
                strMessage = "A ""Save File"" dialog will be displayed." & vbCrLf & vbCrLf
                strMessage &= "Navigate to the new ""Feeds and Speeds"" directory" & vbCrLf
                strMessage &= "you want to use and click on the ""Save"" button."
                strCaption = "Select New Feeds And Speeds Profile Directory"

                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)

                Dim sfdSaveFile As New SaveFileDialog

                ' Setup the dialog to get the new Feeds and Speeds Directory
                sfdSaveFile.Filter = "Feed and Speed Profiles (*.fsp)|*.fsp|All Files (*.*)|*.*"
                sfdSaveFile.InitialDirectory = My.Settings.FeedAndSpeedProfilesDirectory
                sfdSaveFile.FileName = My.Settings.FeedAndSpeedProfileFileName

                Dim rslt As DialogResult = sfdSaveFile.ShowDialog()

                ' Make sure the user clicked the save button
                If rslt = Windows.Forms.DialogResult.OK Then
                    Dim strNewFeedAndSpeedProfileDirectory As String = IO.Path.GetDirectoryName(sfdSaveFile.FileName)

                    ' Make sure it exists
                    If IO.Directory.Exists(strNewFeedAndSpeedProfileDirectory) Then
                        ' Determine if the old Feeds and Speeds directory contains any files
                        ' This is a long shot but during development it happens
                        ' so I'll check for it.
                        strMessage = "Your current Feed and Speed Profiles Directory" & vbCrLf
                        strMessage &= "contains the following files:" & vbCrLf & vbCrLf
                        ' The list shown comes from the combobox items, but the copy below takes
                        ' every file in the old directory, not only .fsp files.
                        For intControlArrayIndex As Integer = 0 To cboSelectExistingProfile.Items.Count - 1
                            strMessage &= vbCrLf & cboSelectExistingProfile.Items(intControlArrayIndex).ToString
                        Next

                        ' If there are files then ask the user if they want to move them
                        strMessage &= vbCrLf & vbCrLf & "Do you want to copy these files" & vbCrLf
                        strMessage &= "to the new directory?"
                        strCaption = "Do You Want To Copy Files?"
                        Dim rslt1 As DialogResult = MessageBox.Show(strMessage, strCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                        If rslt1 = Windows.Forms.DialogResult.Yes Then
                            ' Get a list of all the files to copy and get their path
                            Dim clstrOldFSPFiles As New ObjectModel.Collection(Of String)
                            Dim dirinfo As New System.IO.DirectoryInfo(My.Settings.FeedAndSpeedProfilesDirectory)
                            Dim files() As System.IO.FileInfo = dirinfo.GetFiles()

                            For Each oldFile As System.IO.FileInfo In files
                                clstrOldFSPFiles.Add(oldFile.FullName)
                            Next

                            Dim intFileIndex As Integer = -1

                            If clstrOldFSPFiles.Count <> 0 Then
                                ' Attempt to copy all the files from the existing directory to the new directory
                                Try
                                    ' Copying stops at the first failure. Files already copied
                                    ' stay in the new directory, and the settings are not changed.
                                    ' intFileIndex tells the handler how far it got: 0 means the
                                    ' very first file failed.
                                    For intFileIndex = 0 To clstrOldFSPFiles.Count - 1
                                        ' Appending ".fsp" and then stripping one extension leaves
                                        ' the original file name unchanged. For example, "job.fsp"
                                        ' becomes "job.fsp.fsp" and then "job.fsp" again, and
                                        ' "notes.txt" stays "notes.txt". File.Copy is called
                                        ' without overwrite, so an existing target raises an
                                        ' exception.
                                        System.IO.File.Copy(clstrOldFSPFiles.Item(intFileIndex), strNewFeedAndSpeedProfileDirectory & "\" & IO.Path.GetFileNameWithoutExtension(clstrOldFSPFiles.Item(intFileIndex) & ".fsp"))
                                    Next
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message)
                                    If intFileIndex = 0 Then
                                        ' We could not copy a single file probably becuase one with the same name exists
                                        strMessage = "One or more files with the same name" & vbCrLf
                                        strMessage &= "already exist in your new directory." & vbCrLf & vbCrLf
                                        strMessage &= "No files were copied." & vbCrLf & vbCrLf
                                        strMessage &= "Directory was not changed."
                                        strCaption = "No File Copied"
                                        MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Else
                                        ' We could not copy some of the existing files probably becuase one with the same name exists
                                        strMessage = "One or more files with the same name" & vbCrLf
                                        strMessage &= "already exist in your new directory." & vbCrLf & vbCrLf
                                        strMessage &= "Not all files were copied." & vbCrLf & vbCrLf
                                        strMessage &= "Directory was not changed."
                                        strCaption = "Not All Files Copied"
                                        MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    End If
                                    Exit Sub
                                End Try
                            End If
                        End If

                        ' No files exist or the user chose not to copy the 
                        ' existing files to the new directory anyway.
                        My.Settings.FeedAndSpeedProfilesDirectory = strNewFeedAndSpeedProfileDirectory
                        My.Settings.Save()

                        ' Populate the combo box list with .FSP file names
                        LoadProfileNames()

                        ' Events are suppressed so that clearing the selection does not try to
                        ' load a file.
                        blnDontRespondToEvents = True
                        ' No existing .FSP file has been selected yet
                        cboSelectExistingProfile.SelectedIndex = -1

                        ' No files (yet) so just set this to ""
                        My.Settings.FeedAndSpeedProfileFileName = ""

                        blnDontRespondToEvents = False
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' If the user selects a feed and speed profile from the list of 
    ''' existing ones load it and display the rows.
    ''' </summary>
    ''' <param name="sender">Identifies the control that actually raised the event.</param>
    ''' <param name="ea">Passes arguments into this procedure.</param>
    Private Sub cboComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal ea As System.EventArgs)
        Dim cboComboBox As ComboBox = CType(sender, ComboBox)

        Select Case cboComboBox.Name
            Case "cboSelectExistingProfile"
                ' This is set while code changes the selection itself, so those changes load
                ' nothing.
                If blnDontRespondToEvents = True Then Exit Sub

                Dim strFileNameToLoad As String = ""

                ' Save the selected file name so we will not 
                ' have to go browse for it when we start
                ' this form again
                strFileNameToLoad = My.Settings.FeedAndSpeedProfilesDirectory & "\" & cboComboBox.SelectedItem.ToString & ".fsp"

                ' Attempt to load the .fsp file
                Dim strResults As String = LoadFeedAndSpeedFile(strFileNameToLoad)

                ' The settings are updated only after a successful load, so a failed load keeps
                ' the previous profile for the next start.
                If strResults <> "OK" Then Exit Sub

                ' Save it so we will automaticly load it next time.
                My.Settings.FeedAndSpeedProfileFileName = cboComboBox.SelectedItem.ToString
                My.Settings.Save()

                ' Reset the text boxes etc.
                ClearTextBoxes()

                ' Set button enable status
                DetermineButtonEnableStatus()
        End Select
    End Sub

    ''' <summary>
    ''' Manages textboxes when they receive focus
    ''' </summary>
    ''' <param name="sender">Identifies the control that actually raised the event.</param>
    ''' <param name="ea">Passes arguments into this procedure.</param>
    Private Sub txtToolBox_Enter(ByVal sender As System.Object, ByVal ea As System.EventArgs)
        ' Get the name of the sending control
        Dim txtBox As TextBox = CType(sender, TextBox)
        Dim strControlName As String = txtBox.Name

        Select Case strControlName
            Case "txtDiameter", "txtFeed", "txtMaxHits", "txtRetract", "txtSpeed", "txtZOffset", "txtTableFeed"
                ' Select all the text so they can simply start typing new text in there
                If txtBox.TextLength <> 0 Then txtBox.SelectAll()
        End Select
    End Sub

    ''' <summary>
    ''' Manages textboxes when a user clicks on the text in the textbox.
    ''' When the textbox receives focus it automatically highlights the
    ''' text so when a user click in the textbox the text is deselected.
    ''' We need to rehighlight the text right here.
    ''' </summary>
    ''' <param name="sender">Identifies the control that actually raised the event.</param>
    ''' <param name="ea">Passes arguments into this procedure.</param>
    Private Sub txtToolBox_Click(ByVal sender As System.Object, ByVal ea As System.EventArgs)
        ' Get the name of the sending control
        Dim txtBox As TextBox = CType(sender, TextBox)
        Dim strControlName As String = txtBox.Name

        Select Case strControlName
            Case "txtDiameter", "txtFeed", "txtMaxHits", "txtRetract", "txtSpeed", "txtZOffset", "txtTableFeed"
                ' Select all the text so they can simply start typing new text in there
                If txtBox.TextLength <> 0 Then txtBox.SelectAll()
        End Select
    End Sub

    ''' <summary>
    ''' This function verifies that only values we need in these textboxes are entered.
    ''' </summary>
    ''' <param name="sender">Identifies the control that actually raised the event.</param>
    ''' <param name="kea">Passes arguments into this procedure.</param>
    Private Sub txtToolBox_KeyPress(ByVal sender As System.Object, ByVal kea As System.Windows.Forms.KeyPressEventArgs)
        Dim strTextBoxControlName As String = CType(sender, TextBox).Name
        Select Case strTextBoxControlName
            Case "txtDiameter", "txtFeed", "txtRetract", "txtTableFeed"
                ' Both "." and "," are allowed, so either decimal separator can be typed; whether
                ' the text converts is decided later with ciCurrentCulture. Pasted text does not
                ' pass through KeyPress.
                If Char.IsNumber(kea.KeyChar) OrElse Char.IsControl(kea.KeyChar) OrElse kea.KeyChar = "."c OrElse kea.KeyChar = "," OrElse kea.KeyChar = ControlChars.Cr Then
                Else
                    Beep()
                    kea.Handled = True
                End If
            Case "txtZOffset"
                ' Z offset also accepts "-" so offsets can be negative.
                If Char.IsNumber(kea.KeyChar) OrElse Char.IsControl(kea.KeyChar) OrElse kea.KeyChar = "."c OrElse kea.KeyChar = "," OrElse kea.KeyChar = "-" OrElse kea.KeyChar = ControlChars.Cr Then
                Else
                    Beep()
                    kea.Handled = True
                End If
            ' Only digits are allowed because these two fields are read with CInt.
            Case "txtSpeed", "txtMaxHits"
                If Char.IsNumber(kea.KeyChar) OrElse Char.IsControl(kea.KeyChar) OrElse kea.KeyChar = ControlChars.Cr Then
                Else
                    Beep()
                    kea.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Manages textboxes when they lose focus
    ''' </summary>
    ''' <param name="sender">Identifies the control that actually raised the event.</param>
    ''' <param name="ea">Passes arguments into this procedure.</param>
    Private Sub txtToolBox_Leave(ByVal sender As System.Object, ByVal ea As System.EventArgs)
        ' Get the name of the sending control
        Dim txtBox As TextBox = CType(sender, TextBox)
        Dim strControlName As String = txtBox.Name

        ' Handle specific events for specific controls
        Select Case strControlName
            ' Only the diameter is checked on leaving. On failure, focus is put back in the box
            ' with its text selected.
            Case "txtDiameter"
                Try
                    Dim dblTester As Double = C.c2dbl(txtBox.Text, ciCurrentCulture)
                Catch ex As Exception
                    strMessage = "The value you entered for ""Diameter"" cannot" & vbCrLf
                    strMessage &= "be conveted to a double." & vbCrLf & vbCrLf
                    strMessage &= "Please try again."
                    strCaption = "Illegal ""Diameter"" Value"
                    MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtBox.Focus()
                    txtBox.SelectAll()
                End Try
        End Select

        ' Typed values take effect on the buttons when the focus moves on
        DetermineButtonEnableStatus()
    End Sub

    ''' <summary>
    ''' Manages all clicks on labels that display the data
    ''' </summary>
    ''' <param name="sender">Identifies the control that actually raised the event.</param>
    ''' <param name="ea">Passes arguments into this procedure.</param>
    Private Sub lblLabel_Click(ByVal sender As System.Object, ByVal ea As System.EventArgs)
        Dim strNames() As String = CType(sender, Label).Name.Split("_"c)

        ' Verify the ROW number. If we are working with a an EXISTING ROW 
        ' determine its number. The label must end with the RowNumber.
        Try
            ' Attempt to get the ROW number for any label in a row WITH information in it
            intSelectedIndex = CInt(strNames(1).Trim)
            SetRowColors()
        Catch ex As Exception
            ' If this throws an error than we probably clicked on an EMPTY row
            MessageBox.Show(ex.Message)
        End Try

        ' If a row with data is clicked on then put the data in the selected 
        ' row into the corresponding text boxes
        Dim FeedandSpeed As ToolInfo = ctsiToolInfo.Item(intSelectedIndex)

        ' Values are shown with ToString in the current culture, matching the culture used when
        ' they are read back from the textboxes.
        txtDiameter.Text = FeedandSpeed.Diameter.ToString
        txtFeed.Text = FeedandSpeed.Feed.ToString
        txtMaxHits.Text = FeedandSpeed.MaxHits.ToString
        txtRetract.Text = FeedandSpeed.Retract.ToString
        txtSpeed.Text = FeedandSpeed.Speed.ToString
        txtTableFeed.Text = FeedandSpeed.TableFeed.ToString
        txtZOffset.Text = FeedandSpeed.ZOffset.ToString

        ' Set button enable status
        DetermineButtonEnableStatus()
    End Sub

    ''' <summary>
    ''' Handles form events
    ''' </summary>
    ''' <param name="sender">Identifies the control that actually raised the event.</param>
    ''' <param name="e">Passes arguments into this procedure.</param>
    Private Sub EditDrillSizes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Add the event handlers for the buttons etc.
        AddEventHandlers()

        ' Set the units labels 
        SetUnitsLabelValues()

        ' Populate the combo box list with .FSP file names
        LoadProfileNames()

        ' The profile ToolCodes has selected is picked, which loads its rows.
        If cboSelectExistingProfile.Items.Contains(m_SelectedProfile) Then cboSelectExistingProfile.SelectedItem = m_SelectedProfile

        ' Sets enable status on buttons
        DetermineButtonEnableStatus()
    End Sub

    Private Sub LoadProfileNames()
        ' Load all the drill and speed profile names in the combobox
        Dim clsProfileNames As New Collection(Of String)

        ' Load all the profile names in the profile directory from My.Settings
        ' into the collection
        clsProfileNames = C.LoadDrillAndSpeedProfileNames()

        ' If there are already profile names in the combobox remove them
        If cboSelectExistingProfile.Items.Count <> 0 Then cboSelectExistingProfile.Items.Clear()

        ' Get profile names and add them to the combobox
        For Each ProfileName As String In clsProfileNames
            cboSelectExistingProfile.Items.Add(ProfileName)
        Next
    End Sub

    ''' <summary>
    ''' C.strHelpTopic must be set by the caller before this is called.
    ''' </summary>
    Friend Sub DisplayHelp()
        Help.ShowHelp(Me, C.strHelpFileName, HelpNavigator.Topic, C.strHelpTopic)
    End Sub

    ''' <summary>
    ''' Sets the text in the labels showing the units
    ''' </summary>
    Private Sub SetUnitsLabelValues()
        ' An unrecognised unit leaves the designer's inch labels in place. Metric feeds are shown
        ' in m/min, matching what ConvertFeedAndRetractUnits produces.
        Select Case m_Units_CAM
            Case "in", "mils"
                lblUnits_Diameter.Text = "( in )"
                lblUnits_Feed.Text = "( in / min )"
                lblUnits_Retract.Text = "( in / min )"
                lblUnits_ZOffset.Text = "( in )"
                lblUnits_TableFeed.Text = "( in / min )"
            Case "mm", "cm"
                lblUnits_Diameter.Text = "( mm )"
                lblUnits_Feed.Text = "( m / min )"
                lblUnits_Retract.Text = "( m / min )"
                lblUnits_ZOffset.Text = "( mm )"
                lblUnits_TableFeed.Text = "( m / min )"
        End Select
    End Sub

    ''' <summary>
    ''' Reads the seven text boxes into a new tool. Text that fails to convert shows the exception
    ''' message and gives Nothing.
    ''' </summary>
    Private Function GetToolFromTextBoxes() As ToolInfo
        Dim Tool As New ToolInfo
        Try
            Tool.Diameter = C.c2dbl(txtDiameter.Text, ciCurrentCulture)
            Tool.Feed = C.c2dbl(txtFeed.Text, ciCurrentCulture)
            Tool.Speed = CInt(txtSpeed.Text)
            Tool.Retract = C.c2dbl(txtRetract.Text, ciCurrentCulture)
            Tool.ZOffset = C.c2dbl(txtZOffset.Text, ciCurrentCulture)
            Tool.TableFeed = C.c2dbl(txtTableFeed.Text, ciCurrentCulture)
            Tool.MaxHits = CInt(txtMaxHits.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try
        Return Tool
    End Function

    ''' <summary>
    ''' Clears the textboxes in this form.
    ''' </summary>
    Private Sub ClearTextBoxes()
        ' clear textboxes
        txtDiameter.Text = ""
        txtFeed.Text = ""
        txtSpeed.Text = ""
        txtRetract.Text = ""
        txtZOffset.Text = ""
        txtTableFeed.Text = ""
        txtMaxHits.Text = ""

    End Sub

    Private Function LoadFeedAndSpeedFile(ByVal strFileName As String) As String
        ' Remove entries in Feed and Speed list if there are any
        If cstrFileContents.Count <> 0 Then cstrFileContents.Clear()

        ' Declare this as a function to return results
        Dim strResults As String = "OK"
        Dim strHeader As String = ""
        Dim blnHeaderMatches As Boolean = False
        Dim charSeparationCharacter As Char = Nothing

        ' Read the file and fill the cstrTSDrillSizeFileContents list
        Try
            Using srFeedAndSpeedFileReader As New IO.StreamReader(strFileName)
                Do While srFeedAndSpeedFileReader.Peek <> -1
                    cstrFileContents.Add(srFeedAndSpeedFileReader.ReadLine)
                Loop
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return "Error"
        End Try

        ' Check for a proper header and proper separation character
        If cstrFileContents.Count <> 0 Then
            ' Get the header
            strHeader = cstrFileContents.Item(0)

            ' The "|" separator is tested before ",". A header containing both characters is
            ' therefore treated as pipe separated.
            If cstrFileContents.Item(0).Contains("|") = True Then
                '  We have found a header with "|" as a separtion character
                If HeaderMatches(strHeader, "|"c) = True Then
                    blnHeaderMatches = True
                    charSeparationCharacter = "|"c
                End If
            ElseIf cstrFileContents.Item(0).Contains(",") = True Then
                If HeaderMatches(cstrFileContents.Item(0), ","c) = True Then
                    blnHeaderMatches = True
                    charSeparationCharacter = ","c
                End If
            End If
        Else
            Return "Empty File"
        End If

        If blnHeaderMatches = True Then
            ' Drill definition file has the correct format 
            ' so we can test it for the proper header.

            ' Build the ToolInfo Colelction.          
            Dim strUnitsHeader() As String = strHeader.Split(charSeparationCharacter)

            ' Get the units. Better to try catch all the conversions at once.
            ' Try catch returns empty objects if a conversion fails so this works.
            Dim strTester As String = strUnitsHeader(7).Trim
            Dim strCurrentCulture() As String

            ' An upper bound of 9 means ten fields, the last being "CURRENTCULTURENAME=<name>".
            ' Nine-field headers fall back to the en-US name.
            If strUnitsHeader.GetUpperBound(0) = 9 Then
                strCurrentCultureName = strUnitsHeader(9).Trim
                strCurrentCulture = strCurrentCultureName.Split("="c)

                ' Get the actual value
                strCurrentCultureName = strCurrentCulture(1).Trim
            Else
                strCurrentCultureName = ciUS.Name
            End If

            ' See if it there is a "=" sign and split it if there is.
            strTester = strTester.Split("="c)(1).Trim
            ' A loaded profile keeps its own units when it is saved.
            strUnits_Diameter = strTester
            strUnits_Feed = strUnitsHeader(8).Split("="c)(1).Trim

            ' Build the collection using all available information.
            ctsiToolInfo = C.BuildToolInfoCollection(1, charSeparationCharacter, cstrFileContents, strTester, strCurrentCultureName)

            'Draw the rows
            DrawDrillRows()

            'Set the correct colors for the odd and event rows as ewll as the selected rows
            SetRowColors()

        Else
            ' We do not have a ToolInfo compatible file so we need to
            ' break out the ColumnOrganizer form and determine the 
            ' correct columns etc.
            Dim ColOrg As New ColumnOrganizer

            ' If there is already a .FSP file selected in the combobox pass
            ' its name into the ColumnOrganizer form so it can build sthe results
            ' file with the proper name. If the user selects something from the
            ' combobox it checks for duplicate names an provides an option to
            ' rename it.
            If cboSelectExistingProfile.SelectedIndex <> -1 Then
                ' The current profile name is passed only when the combobox has a selection.
                ColOrg.ProfileName = cboSelectExistingProfile.SelectedItem.ToString
            End If

            ' Pass this stuff in
            ColOrg.DrillInfoData = cstrFileContents

            Dim rslt As DialogResult = ColOrg.ShowDialog()

            If rslt = Windows.Forms.DialogResult.OK Then
                ' we have a routerinfo collection so copy it and use it
                ctsiToolInfo = ColOrg.ToolInformation
                strUnits_Diameter = ColOrg.Units_Diameter
                strUnits_Feed = ColOrg.Units_Feed

                ' ****************************************************************************
                ' Check for a currently used feed and retract unit and convert it
                ' if necessary. Since the ColumnOrganizer read the feed and retract
                ' unit from the drill info file and display it for the user I can now depend on
                ' the string having a valid value.
                ctsiToolInfo = ConvertFeedAndRetractUnits()

                'Draw the rows
                DrawDrillRows()

                'Set the correct colors for the odd and even rows as ewll as the selected rows
                SetRowColors()

                'Save the file as...
                btnSaveAs.PerformClick()
            Else
                Return "Cancel"
            End If
        End If

        ' Return strResults
        Return strResults
    End Function

    ''' <summary>
    ''' Converts the units in the feed and speed profile
    ''' </summary>
    ''' <returns>A collection of ToolInfo objects</returns>
    ''' <remarks>
    ''' This is did to standardize the profiles files whether the user is using inches or millimeters.
    ''' Currently inches per minute or meters per minute for feed rate and retract rate. If this ever becomes a problem 
    ''' with different CNC tool it will have to be modified.
    ''' </remarks>
    Private Function ConvertFeedAndRetractUnits() As Collection(Of ToolInfo)
        ' Translate the feed units back to inches per minute or meters per minute
        ' in order to store it and have everything in meters or inches regardless
        ' of measurement system.
        For Each ToolDataRow As ToolInfo In ctsiToolInfo
            ' Only feed, retract and table feed are converted; diameter, speed, Z offset and max
            ' hits are left alone. For example, 10 ft/min * 12 = 120 in/min, and 1500 mm/min /
            ' 1000 = 1.5 m/min. Any other unit string leaves the values unchanged.
            Select Case strUnits_Feed
                Case "( ft / min )"
                    'feet per minute -> inches per minute
                    'feet per minute * 12 = inches per minute
                    ToolDataRow.Feed *= 12
                    ToolDataRow.Retract *= 12
                    ToolDataRow.TableFeed *= 12
                Case "( mm / min )"
                    'millimeters per minute -> meters per minute
                    ToolDataRow.Feed /= 1000 '(1000mm = 1m)
                    ToolDataRow.Retract /= 1000 '(1000mm = 1m)
                    ToolDataRow.TableFeed /= 1000 '(1000mm = 1m)
            End Select
        Next
        ' The values are now in inches or meters per minute, and the header says so.
        Select Case strUnits_Feed
            Case "( ft / min )" : strUnits_Feed = "( in / min )"
            Case "( mm / min )" : strUnits_Feed = "( m / min )"
        End Select
        ' Done with conversions

        ' Return results
        Return ctsiToolInfo
    End Function

    ''' <summary>
    ''' Accepts only nine or ten fields. The first seven names are compared case-insensitively but
    ''' without trimming, so spaces around a separator fail the match. Fields 7 to 9 are checked by
    ''' prefix only so they can carry "=value". Example:
    ''' DIAMETER|FEED|SPEED|RETRACT|ZOFFSET|TABLEFEED|MAXHITS|UNITS_DIAMETER=in|UNITS_FEED=( in /
    ''' min )|CURRENTCULTURENAME=en-US
    ''' </summary>
    Private Function HeaderMatches(ByVal strHeader As String, ByVal charSeparationCharacter As Char) As Boolean
        Dim blnHeaderMatches As Boolean = False
        Dim strHeaderParts As String() = strHeader.Split(charSeparationCharacter)

        ' We are now checking for multiple format and allowing for all of them because
        ' there are profiles already existing that have no units or culture in the header
        ' yet. It no units, feed or culture are present then US will be assumed.
        If strHeaderParts.GetUpperBound(0) = 8 AndAlso _
           strHeaderParts(0).ToUpper = "DIAMETER" AndAlso _
           strHeaderParts(1).ToUpper = "FEED" AndAlso _
           strHeaderParts(2).ToUpper = "SPEED" AndAlso _
           strHeaderParts(3).ToUpper = "RETRACT" AndAlso _
           strHeaderParts(4).ToUpper = "ZOFFSET" AndAlso _
           strHeaderParts(5).ToUpper = "TABLEFEED" AndAlso _
           strHeaderParts(6).ToUpper = "MAXHITS" AndAlso _
           strHeaderParts(7).ToUpper.Substring(0, 14) = "UNITS_DIAMETER" AndAlso _
           strHeaderParts(8).ToUpper.Substring(0, 10) = "UNITS_FEED" _
        Then
            ' Assume US if not units are found
            blnHeaderMatches = True
        ElseIf strHeaderParts.GetUpperBound(0) = 9 Then
            If strHeaderParts(0).ToUpper = "DIAMETER" AndAlso _
               strHeaderParts(1).ToUpper = "FEED" AndAlso _
               strHeaderParts(2).ToUpper = "SPEED" AndAlso _
               strHeaderParts(3).ToUpper = "RETRACT" AndAlso _
               strHeaderParts(4).ToUpper = "ZOFFSET" AndAlso _
               strHeaderParts(5).ToUpper = "TABLEFEED" AndAlso _
               strHeaderParts(6).ToUpper = "MAXHITS" AndAlso _
               strHeaderParts(7).ToUpper.Substring(0, 14) = "UNITS_DIAMETER" AndAlso _
               strHeaderParts(8).ToUpper.Substring(0, 10) = "UNITS_FEED" AndAlso _
               strHeaderParts(9).ToUpper.Substring(0, 18) = "CURRENTCULTURENAME" _
            Then
                ' US will only be assumed if not units are found
                blnHeaderMatches = True
            End If
        Else
            Return False
        End If

        Return blnHeaderMatches
    End Function

    ''' <summary>
    ''' Rebuilds every row label from ctsiToolInfo. Each label is named "&lt;field&gt;_&lt;row&gt;",
    ''' where row is the position in ctsiToolInfo. SetRowColors, lblLabel_Click and the update
    ''' branch all split on "_" and parse that number, so the naming format must not change.
    ''' </summary>
    Private Sub DrawDrillRows()
        ' If the collection already has data remove it, and free the old labels
        For intIndex As Integer = pnlToolRows.Controls.Count - 1 To 0 Step -1 : pnlToolRows.Controls(intIndex).Dispose() : Next
        If pnlToolRows.Controls.Count <> 0 Then pnlToolRows.Controls.Clear()
        Dim ToolData As ToolInfo = Nothing

        ' Show a hourglass cursor for a while
        Me.Cursor = Cursors.WaitCursor
        Me.SuspendLayout()
        pnlToolRows.SuspendLayout()

        ' Put the new data in place
        For intRow As Integer = 0 To ctsiToolInfo.Count - 1
            ToolData = ctsiToolInfo.Item(intRow)

            ' Drill Diameter label
            Dim lblDiameter As New Label
            lblDiameter.Name = "lblDiameter_" & intRow.ToString
            ' Column position and width come from the matching header label, inset by 1 pixel on
            ' each side, so the cells line up under the headers.
            lblDiameter.Left = lblHeader_Diameter.Left + 1
            lblDiameter.Width = lblHeader_Diameter.Width - 2
            ' Rows are spaced 22 pixels apart, and labels are 20 pixels high, leaving a 2 pixel
            ' gap. For example, row 4 starts at 4 * 22 = 88.
            lblDiameter.Top = intRow * intDistantceBeteweenLabels
            lblDiameter.Height = intLabelHeight
            lblDiameter.TextAlign = ContentAlignment.MiddleCenter
            lblDiameter.Text = ToolData.Diameter.ToString
            ' Setting Parent is what puts the label into pnlToolRows.Controls.
            lblDiameter.Parent = pnlToolRows
            AddHandler lblDiameter.Click, AddressOf lblLabel_Click

            ' Feed label
            Dim lblFeed As New Label
            lblFeed.Name = "lblFeed_" & intRow.ToString
            lblFeed.Left = lblHeader_Feed.Left + 1
            lblFeed.Width = lblHeader_Feed.Width - 2
            lblFeed.Top = intRow * intDistantceBeteweenLabels
            lblFeed.Height = intLabelHeight
            lblFeed.TextAlign = ContentAlignment.MiddleCenter
            lblFeed.Text = ToolData.Feed.ToString
            lblFeed.Parent = pnlToolRows
            AddHandler lblFeed.Click, AddressOf lblLabel_Click

            ' Speed label
            Dim lblSpeed As New Label
            lblSpeed.Name = "lblSpeed_" & intRow.ToString
            lblSpeed.Left = lblHeader_Speed.Left + 1
            lblSpeed.Width = lblHeader_Speed.Width - 2
            lblSpeed.Top = intRow * intDistantceBeteweenLabels
            lblSpeed.Height = intLabelHeight
            lblSpeed.TextAlign = ContentAlignment.MiddleCenter
            lblSpeed.Text = ToolData.Speed.ToString
            lblSpeed.Parent = pnlToolRows
            AddHandler lblSpeed.Click, AddressOf lblLabel_Click

            ' Retract label
            Dim lblRetract As New Label
            lblRetract.Name = "lblRetract_" & intRow.ToString
            lblRetract.Left = lblHeader_Retract.Left + 1
            lblRetract.Width = lblHeader_Retract.Width - 2
            lblRetract.Top = intRow * intDistantceBeteweenLabels
            lblRetract.Height = intLabelHeight
            lblRetract.TextAlign = ContentAlignment.MiddleCenter
            lblRetract.Text = ToolData.Retract.ToString
            lblRetract.Parent = pnlToolRows
            AddHandler lblRetract.Click, AddressOf lblLabel_Click

            ' ZOffset label
            Dim lblZOffset As New Label
            lblZOffset.Name = "lblZOffset_" & intRow.ToString
            lblZOffset.Left = lblHeader_ZOffset.Left + 1
            lblZOffset.Width = lblHeader_ZOffset.Width - 2
            lblZOffset.Top = intRow * intDistantceBeteweenLabels
            lblZOffset.Height = intLabelHeight
            lblZOffset.TextAlign = ContentAlignment.MiddleCenter
            lblZOffset.Text = ToolData.ZOffset.ToString
            lblZOffset.Parent = pnlToolRows
            AddHandler lblZOffset.Click, AddressOf lblLabel_Click

            ' Table Feed Label
            Dim lblTableFeed As New Label
            lblTableFeed.Name = "lblTableFeed_" & intRow.ToString
            lblTableFeed.Left = lblHeader_TableFeed.Left + 1
            lblTableFeed.Width = lblHeader_TableFeed.Width() - 2
            lblTableFeed.Top = intRow * intDistantceBeteweenLabels
            lblTableFeed.Height = intLabelHeight
            lblTableFeed.TextAlign = ContentAlignment.MiddleCenter
            lblTableFeed.Text = ToolData.TableFeed.ToString
            lblTableFeed.Parent = pnlToolRows
            AddHandler lblTableFeed.Click, AddressOf lblLabel_Click

            ' MaxHits Label
            Dim lblMaxHits As New Label
            lblMaxHits.Name = "lblMaxHits_" & intRow.ToString
            ' The Max Hits column is aligned under Label9, which is the header for that column.
            lblMaxHits.Left = Label9.Left + 1
            lblMaxHits.Width = Label9.Width() - 2
            lblMaxHits.Top = intRow * intDistantceBeteweenLabels
            lblMaxHits.Height = intLabelHeight
            lblMaxHits.TextAlign = ContentAlignment.MiddleCenter
            lblMaxHits.Text = ToolData.MaxHits.ToString
            lblMaxHits.Parent = pnlToolRows
            AddHandler lblMaxHits.Click, AddressOf lblLabel_Click
        Next

        ' Show a normal cursor
        pnlToolRows.ResumeLayout()
        Me.ResumeLayout()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sets the colors for a row of information
    ''' </summary>
    Private Sub SetRowColors()
        ' Every Label in pnlToolRows must have a "_<number>" suffix, or the CInt below throws.
        ' Even rows get clrEven, odd rows get clrOdd, and the row equal to intSelectedIndex is
        ' drawn dark green with yellow text.
        Dim ctlControl As Control = Nothing         ' control in controlarray
        Dim lblTestName As Label = Nothing      ' Label containing control name
        Dim intRowNumber As Integer = -1            ' row number of controla in controlarray

        ' Loop through the drill information in the controlarray
        For intControlArrayIndex As Integer = 0 To pnlToolRows.Controls.Count - 1
            ' Make the "ctlControl" variable point to the correct
            ' element of the "pnlToolRows.Controls" controlarray.
            ctlControl = pnlToolRows.Controls.Item(intControlArrayIndex)

            ' If the process is processing a label control then
            ' Proceed with the logic. Otherwise go through the
            ' loop again until a label control has been processed.
            If ctlControl.GetType.Name = "Label" Then
                ' Make the "lblTestName" variable point to the correct
                ' label so we can work with it.
                lblTestName = CType(ctlControl, Label)

                ' Split the name of the label control to gain access to the row number
                ' Name of labels holding drill info in controlarray "pnlToolRows.Controls" are like "lblDiameter_1".
                ' Where in "lblDiameter_1" "1" marks the row number where "lblDiameter" identifies the specific
                ' bit of drill information.
                Dim strControlNameParts As String() = lblTestName.Name.Split("_"c)

                ' Keep track of the row number so we can test it for even or odd numbers
                ' and set colors accordingly and also make it stand out if it has been selected.
                intRowNumber = CInt(strControlNameParts(1).Trim)

                ' Check for a selected row, even row or odd row
                If intRowNumber = intSelectedIndex Then
                    lblTestName.BackColor = System.Drawing.Color.DarkGreen
                    lblTestName.ForeColor = Color.Yellow
                Else
                    ' Set the row background color depending on even or odd row number
                    Select Case (intRowNumber Mod 2)
                        Case 0
                            lblTestName.BackColor = clrEven
                        Case Else
                            lblTestName.BackColor = clrOdd
                    End Select

                    ' make text black
                    lblTestName.ForeColor = Color.Black

                    ' Show rows where there are msre htan one row required in red
                    If strControlNameParts(0).Trim = "lblNumberOfDrillsRequired" AndAlso _
                     CInt(lblTestName.Text) > 1 Then
                        lblTestName.ForeColor = Color.Red
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The header is always written with "|" and ten fields, so files saved here take the ten-field
    ''' branch when loaded. Pipe separation keeps fields apart even when the culture writes decimals
    ''' with a comma, such as 0,125.
    ''' </summary>
    Private Sub SaveFeedAndSpeedProfile(ByVal strFileNameToSave As String)
        Try
            Using FileWriter As New IO.StreamWriter(strFileNameToSave)
                ' Make sure we have Diameter and Feed units to write to file.
                If strUnits_Diameter = "" Then strUnits_Diameter = m_Units_CAM

                If strUnits_Feed = "" Then
                    Select Case m_Units_CAM
                        Case "in", "mils"
                            strUnits_Feed = "( in / min )"
                        Case "mm", "cm"
                            strUnits_Feed = "( m / min )"
                    End Select
                End If

                Dim strHeader As String = "DIAMETER" & "|"
                strHeader &= "FEED" & "|"
                strHeader &= "SPEED" & "|"
                strHeader &= "RETRACT" & "|"
                strHeader &= "ZOFFSET" & "|"
                strHeader &= "TABLEFEED" & "|"
                strHeader &= "MAXHITS" & "|"
                strHeader &= "UNITS_DIAMETER=" & strUnits_Diameter & "|"
                strHeader &= "UNITS_FEED=" & strUnits_Feed & "|"
                ' Row values are written with ToString in the current culture, so the culture name
                ' recorded here is the one needed to read them back.
                strHeader &= "CURRENTCULTURENAME=" & ciCurrentCulture.Name

                FileWriter.WriteLine(strHeader)

                For Each LineOfInfo As ToolInfo In ctsiToolInfo
                    Dim strLineOfDrillSizeData As String = ""
                    strLineOfDrillSizeData = LineOfInfo.Diameter.ToString & "|"
                    strLineOfDrillSizeData &= LineOfInfo.Feed.ToString & "|"
                    strLineOfDrillSizeData &= LineOfInfo.Speed.ToString & "|"
                    strLineOfDrillSizeData &= LineOfInfo.Retract.ToString & "|"
                    strLineOfDrillSizeData &= LineOfInfo.ZOffset.ToString & "|"
                    strLineOfDrillSizeData &= LineOfInfo.TableFeed.ToString & "|"
                    strLineOfDrillSizeData &= LineOfInfo.MaxHits.ToString

                    FileWriter.WriteLine(strLineOfDrillSizeData)
                Next

                strMessage = "File named """ & strFileNameToSave & """ saved."
                strCaption = "File Saved"

                ' The message is shown inside the Using block, so the file stays open until the
                ' user dismisses it.
                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Set the enable status of buttons
    ''' </summary>
    Private Sub DetermineButtonEnableStatus()
        ' Set to false and disable now. Textboxes with inforation available all they need to
        ' enable them is the focus to change
        btnAddNew.Enabled = False
        btnUpdateSelected.Enabled = False
        btnDeleteSelected.Enabled = False
        btnDeleteAll.Enabled = False

        ' if a diameter has been selected enable the "btnDeleteSelected" button
        ' Depending on what is in the textboxes other buttons may or may not be enabled
        If pnlToolRows.Controls.Count <> 0 Then btnDeleteAll.Enabled = True

        ' Add New needs only the values; Update and Delete Selected also need a selected row
        If txtDiameter.TextLength <> 0 AndAlso _
           txtSpeed.TextLength <> 0 AndAlso _
           txtFeed.TextLength <> 0 AndAlso _
           txtRetract.TextLength <> 0 AndAlso _
           txtZOffset.TextLength <> 0 AndAlso _
           txtMaxHits.TextLength <> 0 _
        Then
            btnAddNew.Enabled = True
            If intSelectedIndex <> -1 Then
                btnDeleteSelected.Enabled = True
                btnUpdateSelected.Enabled = True
            End If
        End If
    End Sub
End Class
