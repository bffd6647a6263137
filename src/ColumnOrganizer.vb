Imports System.Collections.ObjectModel
''' <summary>
''' Dialog that maps fields of DrillInfoData to tool roles and, on OK, fills ToolInformation. The
''' caller sets DrillInfoData and ProfileName before showing it, and reads ToolInformation and the
''' unit properties after DialogResult.OK.
''' </summary>
Public Class ColumnOrganizer

    ' Declarations and Properties.
    Private C As New Common
    ''' <summary>
    ''' Numbers are parsed with this culture first and with ciUS second.
    ''' </summary>
    Private ciCurrentCulture As New Globalization.CultureInfo(Globalization.CultureInfo.CurrentCulture.Name)
    Private ciUS As New Globalization.CultureInfo("en-US")

    ' These store the header info and the first data line of the input collection.
    Private strHeader As String = ""
    Private strFirstDataRow As String = ""

    ' Local copy of character used to separate columns.
    Private charSeparationCharacter As Char = Nothing

    ' These are used to determine the height and background color of the header and first row labels.
    Private intLabelHeight As Integer = 24
    Private clrHeaderColor As Color = Color.LightGreen
    Private clrFirstRowColor As Color = Color.LightBlue

    ' This holds the subscript of the currently selected column.
    Private intSelectedRowIndex As Integer = -1
    ''' <summary>
    ''' -1 means no column is selected. The click handlers set it from a label name, and it becomes
    ''' the field index for the role being assigned.
    ''' </summary>
    Private intSelectedColumnIndex As Integer = -1

    ' These are set after the user selects the columns for the various information.
    ' They are used to subscript the data when needed.
    Private blnFormAlreadyLoaded As Boolean = False
    ''' <summary>
    ''' Set around code that changes combo selections, so their SelectedIndexChanged work is
    ''' skipped.
    ''' </summary>
    Private blnDontRespondToEvents As Boolean = False
    Private intDiameterIndex As Integer = -1
    Private intFeedIndex As Integer = -1
    Private intSpeedIndex As Integer = -1
    Private intRetractIndex As Integer = -1
    Private intZOffsetIndex As Integer = -1
    Private intTableFeedIndex As Integer = -1
    Private intMaxHitsIndex As Integer = -1

    ' Holds any rows that are converted with errors.
    Dim cstrProblemRows As New Collection(Of String)

    Private strMessage As String = ""
    Private strCaption As String = ""

    ' Public properties used to receive data from the Main menu.
    Private m_Units_Diameter As String = ""
    ''' <summary>
    ''' Load selects the first unit. That overwrites this with "in" and Units_Feed with "( in / min
    ''' )", so values assigned before the form is shown do not survive.
    ''' </summary>
    Friend Property Units_Diameter() As String
        Get
            Return m_Units_Diameter
        End Get
        Set(ByVal value As String)
            m_Units_Diameter = value
        End Set
    End Property

    Private m_Units_Feed As String = ""
    Friend Property Units_Feed() As String
        Get
            Return m_Units_Feed
        End Get
        Set(ByVal value As String)
            m_Units_Feed = value
        End Set
    End Property

    Private m_DrillInfoData As New Collection(Of String)
    ''' <summary>
    ''' Raw lines, one per entry. With headers on, entry 0 is the header row and data starts at
    ''' entry 1. Must hold at least one line before Load.
    ''' </summary>
    Friend Property DrillInfoData() As Collection(Of String)
        Get
            Return m_DrillInfoData
        End Get
        Set(ByVal value As Collection(Of String))
            m_DrillInfoData = value
        End Set
    End Property

    Private m_ToolInformation As New Collection(Of ToolInfo)
    ''' <summary>
    ''' Each OK clears and refills this collection in place, so a collection assigned by the caller
    ''' is emptied too. Each record's Units is the diameter unit; the feed unit is available only
    ''' through Units_Feed. Cancel does not clear this collection, so a failed OK earlier can leave
    ''' records here.
    ''' </summary>
    Friend Property ToolInformation() As Collection(Of ToolInfo)
        Get
            Return m_ToolInformation
        End Get
        Set(ByVal value As Collection(Of ToolInfo))
            m_ToolInformation = value
        End Set
    End Property

    Private m_ProfileName As String = ""
    Friend Property ProfileName() As String
        Get
            Return m_ProfileName
        End Get
        Set(ByVal value As String)
            m_ProfileName = value
        End Set
    End Property

    ' Support routines.
    Private Sub AddEventHandlers()
        AddHandler btnCancel.Click, AddressOf btnButton_Click
        AddHandler btnOK.Click, AddressOf btnButton_Click
        AddHandler btnSetDiameterColumn.Click, AddressOf btnButton_Click
        AddHandler btnSetFeedColumn.Click, AddressOf btnButton_Click
        AddHandler btnSetMaxHitsColumn.Click, AddressOf btnButton_Click
        AddHandler btnSetRetractColumn.Click, AddressOf btnButton_Click
        AddHandler btnSetSpeedColumn.Click, AddressOf btnButton_Click
        AddHandler btnSetZOffsetColumn.Click, AddressOf btnButton_Click
        AddHandler btnSetTableFeedColumn.Click, AddressOf btnButton_Click
        AddHandler btnShowNextLine.Click, AddressOf btnButton_Click
        AddHandler btnShowFirstLine.Click, AddressOf btnButton_Click
        AddHandler btnHelp.Click, AddressOf btnButton_Click

        AddHandler cboSeparationCharacter.SelectedIndexChanged, AddressOf cboComboBox_SelectedIndexChanged
        AddHandler cboUnits_DiameterZOffset.SelectedIndexChanged, AddressOf cboComboBox_SelectedIndexChanged
        AddHandler cboUnits_FeedRetract.SelectedIndexChanged, AddressOf cboComboBox_SelectedIndexChanged

        AddHandler ctxSeparationCharacter.Click, AddressOf ctxContextMenu_Click
    End Sub

    Private Sub btnButton_Click(ByVal sender As Object, ByVal ea As System.EventArgs)

        Dim strAlreadyAssignedColumnName As String = ""

        ' Dispatch is by control name. If a button is renamed in the designer, its case stops
        ' running without any error.
        Select Case CType(sender, Button).Name

            Case "btnSetDiameterColumn"
                ' Check to see if this column has already been used.
                ' If so present a YesNo question to see if they want to
                ' reassign it. If so, clear that column's definition.
                strAlreadyAssignedColumnName = CheckForDuplicateSelection("Diameter")

                ' "None" is the no-conflict result from CheckForDuplicateSelection. Moving a role
                ' to another column just overwrites its index, which frees its old column.
                If strAlreadyAssignedColumnName = "None" Then
                    ' Set the index of the column selected for Diameter.
                    intDiameterIndex = intSelectedColumnIndex
                    lblStatus_Diameter.Image = My.Resources.CAM_OK
                Else
                    strMessage = "You have already assigned this column to """ & strAlreadyAssignedColumnName & """." & vbCrLf & vbCrLf
                    strMessage &= "Do you want to reassign the column to ""Diameter"" instead?"
                    strCaption = "Column Already Assigned"

                    If MessageBox.Show(strMessage, strCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' Set the index of the column selected for Diameter.
                        intDiameterIndex = intSelectedColumnIndex
                        lblStatus_Diameter.Image = My.Resources.CAM_OK

                        ' Only the role named in the message loses its column, because no second
                        ' role can hold the same column. Answering No leaves both roles unchanged.
                        Select Case strAlreadyAssignedColumnName
                            Case "Feed"
                                intFeedIndex = -1
                                lblStatus_Feed.Image = My.Resources.CAM_Error
                            Case "Speed"
                                intSpeedIndex = -1
                                lblStatus_Speed.Image = My.Resources.CAM_Error
                            Case "Retract"
                                intRetractIndex = -1
                                lblStatus_Retract.Image = My.Resources.CAM_Error
                            Case "ZOffset"
                                intZOffsetIndex = -1
                                lblStatus_ZOffset.Image = My.Resources.CAM_Error
                            Case "TableFeed"
                                intTableFeedIndex = -1
                                lblStatus_TableFeed.Image = My.Resources.CAM_Error
                            Case "MaxHits"
                                intMaxHitsIndex = -1
                                lblStatus_MaxHits.Image = My.Resources.CAM_Error
                        End Select
                    End If
                End If
                ' Turn producition buttons on or off.
                DetermineButtonEnableStatus()

            Case "btnSetFeedColumn"
                ' Check to see if this column has already been used.
                ' If so present a YesNo question to see if they want to
                ' reassign it. If so, clear that column's definition.
                strAlreadyAssignedColumnName = CheckForDuplicateSelection("Feed")

                If strAlreadyAssignedColumnName = "None" Then
                    ' Set the index of the column selected for Feed.
                    intFeedIndex = intSelectedColumnIndex
                    lblStatus_Feed.Image = My.Resources.CAM_OK
                Else
                    strMessage = "You have already assigned this column to """ & strAlreadyAssignedColumnName & """." & vbCrLf & vbCrLf
                    strMessage &= "Do you want to reassign the column to ""Feed"" instead?"
                    strCaption = "Column Already Assigned"

                    If MessageBox.Show(strMessage, strCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' Set the index of the column selected for Feed.
                        intFeedIndex = intSelectedColumnIndex
                        lblStatus_Feed.Image = My.Resources.CAM_OK

                        Select Case strAlreadyAssignedColumnName
                            Case "Diameter"
                                intDiameterIndex = -1
                                lblStatus_Diameter.Image = My.Resources.CAM_Error
                            Case "Speed"
                                intSpeedIndex = -1
                                lblStatus_Speed.Image = My.Resources.CAM_Error
                            Case "Retract"
                                intRetractIndex = -1
                                lblStatus_Retract.Image = My.Resources.CAM_Error
                            Case "ZOffset"
                                intZOffsetIndex = -1
                                lblStatus_ZOffset.Image = My.Resources.CAM_Error
                            Case "TableFeed"
                                intTableFeedIndex = -1
                                lblStatus_TableFeed.Image = My.Resources.CAM_Error
                            Case "MaxHits"
                                intMaxHitsIndex = -1
                                lblStatus_MaxHits.Image = My.Resources.CAM_Error
                        End Select
                    End If
                End If
                ' Turn producition buttons on or off.
                DetermineButtonEnableStatus()


            Case "btnSetSpeedColumn"
                ' Check to see if this column has already been used.
                ' If so present a YesNo question to see if they want to
                ' reassign it. If so, clear that column's definition.
                strAlreadyAssignedColumnName = CheckForDuplicateSelection("Speed")

                If strAlreadyAssignedColumnName = "None" Then
                    ' Set the index of the column selected for Speed.
                    intSpeedIndex = intSelectedColumnIndex
                    lblStatus_Speed.Image = My.Resources.CAM_OK
                Else
                    strMessage = "You have already assigned this column to """ & strAlreadyAssignedColumnName & """." & vbCrLf & vbCrLf
                    strMessage &= "Do you want to reassign the column to ""Speed"" instead?"
                    strCaption = "Column Already Assigned"

                    If MessageBox.Show(strMessage, strCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' Set the index of the column selected for Speed.
                        intSpeedIndex = intSelectedColumnIndex
                        lblStatus_Speed.Image = My.Resources.CAM_OK

                        Select Case strAlreadyAssignedColumnName
                            Case "Diameter"
                                intDiameterIndex = -1
                                lblStatus_Diameter.Image = My.Resources.CAM_Error
                            Case "Feed"
                                intFeedIndex = -1
                                lblStatus_Feed.Image = My.Resources.CAM_Error
                            Case "Retract"
                                intRetractIndex = -1
                                lblStatus_Retract.Image = My.Resources.CAM_Error
                            Case "ZOffset"
                                intZOffsetIndex = -1
                                lblStatus_ZOffset.Image = My.Resources.CAM_Error
                            Case "TableFeed"
                                intTableFeedIndex = -1
                                lblStatus_TableFeed.Image = My.Resources.CAM_Error
                            Case "MaxHits"
                                intMaxHitsIndex = -1
                                lblStatus_MaxHits.Image = My.Resources.CAM_Error
                        End Select
                    End If
                End If
                ' Turn producition buttons on or off.
                DetermineButtonEnableStatus()

            Case "btnSetRetractColumn"
                ' Check to see if this column has already been used.
                ' If so present a YesNo question to see if they want to
                ' reassign it. If so, clear that column's definition.
                strAlreadyAssignedColumnName = CheckForDuplicateSelection("Retract")

                If strAlreadyAssignedColumnName = "None" Then
                    ' Set the index of the column selected for Retract.
                    intRetractIndex = intSelectedColumnIndex
                    lblStatus_Retract.Image = My.Resources.CAM_OK
                Else
                    strMessage = "You have already assigned this column to """ & strAlreadyAssignedColumnName & """." & vbCrLf & vbCrLf
                    strMessage &= "Do you want to reassign the column to ""Retract"" instead?"
                    strCaption = "Column Already Assigned"

                    If MessageBox.Show(strMessage, strCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' Set the index of the column selected for Retract.
                        intRetractIndex = intSelectedColumnIndex
                        lblStatus_Retract.Image = My.Resources.CAM_OK

                        Select Case strAlreadyAssignedColumnName
                            Case "Diameter"
                                intDiameterIndex = -1
                                lblStatus_Diameter.Image = My.Resources.CAM_Error
                            Case "Feed"
                                intFeedIndex = -1
                                lblStatus_Feed.Image = My.Resources.CAM_Error
                            Case "Speed"
                                intSpeedIndex = -1
                                lblStatus_Speed.Image = My.Resources.CAM_Error
                            Case "ZOffset"
                                intZOffsetIndex = -1
                                lblStatus_ZOffset.Image = My.Resources.CAM_Error
                            Case "TableFeed"
                                intTableFeedIndex = -1
                                lblStatus_TableFeed.Image = My.Resources.CAM_Error
                            Case "MaxHits"
                                intMaxHitsIndex = -1
                                lblStatus_MaxHits.Image = My.Resources.CAM_Error
                        End Select
                    End If
                End If
                ' Turn producition buttons on or off.
                DetermineButtonEnableStatus()


            Case "btnSetZOffsetColumn"
                ' Check to see if this column has already been used.
                ' If so present a YesNo question to see if they want to
                ' reassign it. If so, clear that column's definition.
                strAlreadyAssignedColumnName = CheckForDuplicateSelection("ZOffset")

                If strAlreadyAssignedColumnName = "None" Then
                    ' Set the index of the column selected for ZOffset.
                    intZOffsetIndex = intSelectedColumnIndex
                    lblStatus_ZOffset.Image = My.Resources.CAM_OK
                Else
                    strMessage = "You have already assigned this column to """ & strAlreadyAssignedColumnName & """." & vbCrLf & vbCrLf
                    strMessage &= "Do you want to reassign the column to ""ZOffset"" instead?"
                    strCaption = "Column Already Assigned"

                    If MessageBox.Show(strMessage, strCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' Set the index of the column selected for ZOffset.
                        intZOffsetIndex = intSelectedColumnIndex
                        lblStatus_ZOffset.Image = My.Resources.CAM_OK

                        Select Case strAlreadyAssignedColumnName
                            Case "Diameter"
                                intDiameterIndex = -1
                                lblStatus_Diameter.Image = My.Resources.CAM_Error
                            Case "Feed"
                                intFeedIndex = -1
                                lblStatus_Feed.Image = My.Resources.CAM_Error
                            Case "Speed"
                                intSpeedIndex = -1
                                lblStatus_Speed.Image = My.Resources.CAM_Error
                            Case "Retract"
                                intRetractIndex = -1
                                lblStatus_Retract.Image = My.Resources.CAM_Error
                            Case "TableFeed"
                                intTableFeedIndex = -1
                                lblStatus_TableFeed.Image = My.Resources.CAM_Error
                            Case "MaxHits"
                                intMaxHitsIndex = -1
                                lblStatus_MaxHits.Image = My.Resources.CAM_Error
                        End Select
                    End If
                End If
                ' Turn producition buttons on or off.
                DetermineButtonEnableStatus()

            Case "btnSetTableFeedColumn"
                ' Optional. Not all driver files have this column. However, if it is present the name of the header for column is "TableFeed"
                ' Check to see if this column has already been used.
                ' If so present a YesNo question to see if they want to
                ' reassign it. If so, clear that column's definition.
                strAlreadyAssignedColumnName = CheckForDuplicateSelection("TableFeed")

                If strAlreadyAssignedColumnName = "None" Then
                    ' Set the index of the column selected for TableFeed.
                    intTableFeedIndex = intSelectedColumnIndex
                    lblStatus_TableFeed.Image = My.Resources.CAM_OK
                Else
                    strMessage = "You have already assigned this column to """ & strAlreadyAssignedColumnName & """." & vbCrLf & vbCrLf
                    strMessage &= "Do you want to reassign the column to ""TableFeed"" instead?"
                    strCaption = "Column Already Assigned"

                    If MessageBox.Show(strMessage, strCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' Set the index of the column selected for TableFeed.
                        intTableFeedIndex = intSelectedColumnIndex
                        lblStatus_TableFeed.Image = My.Resources.CAM_OK

                        Select Case strAlreadyAssignedColumnName
                            Case "Diameter"
                                intDiameterIndex = -1
                                lblStatus_Diameter.Image = My.Resources.CAM_Error
                            Case "Feed"
                                intFeedIndex = -1
                                lblStatus_Feed.Image = My.Resources.CAM_Error
                            Case "Speed"
                                intSpeedIndex = -1
                                lblStatus_Speed.Image = My.Resources.CAM_Error
                            Case "Retract"
                                intRetractIndex = -1
                                lblStatus_Retract.Image = My.Resources.CAM_Error
                            Case "ZOffset"
                                intZOffsetIndex = -1
                                lblStatus_ZOffset.Image = My.Resources.CAM_Error
                            Case "MaxHits"
                                intMaxHitsIndex = -1
                                lblStatus_MaxHits.Image = My.Resources.CAM_Error
                        End Select
                    End If
                End If
                ' Turn producition buttons on or off.
                DetermineButtonEnableStatus()

            Case "btnSetMaxHitsColumn"
                ' Check to see if this column has already been used.
                ' If so present a YesNo question to see if they want to
                ' reassign it. If so, clear that column's definition.
                strAlreadyAssignedColumnName = CheckForDuplicateSelection("MaxHits")

                If strAlreadyAssignedColumnName = "None" Then
                    ' Set the index of the column selected for MaxHits.
                    intMaxHitsIndex = intSelectedColumnIndex
                    lblStatus_MaxHits.Image = My.Resources.CAM_OK
                Else
                    strMessage = "You have already assigned this column to """ & strAlreadyAssignedColumnName & """." & vbCrLf & vbCrLf
                    strMessage &= "Do you want to reassign the column to ""MaxHits"" instead?"
                    strCaption = "Column Already Assigned"

                    If MessageBox.Show(strMessage, strCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' Set the index of the column selected for MaxHits.
                        intMaxHitsIndex = intSelectedColumnIndex
                        lblStatus_MaxHits.Image = My.Resources.CAM_OK

                        Select Case strAlreadyAssignedColumnName
                            Case "Diameter"
                                intDiameterIndex = -1
                                lblStatus_Diameter.Image = My.Resources.CAM_Error
                            Case "Feed"
                                intFeedIndex = -1
                                lblStatus_Feed.Image = My.Resources.CAM_Error
                            Case "Speed"
                                intSpeedIndex = -1
                                lblStatus_Speed.Image = My.Resources.CAM_Error
                            Case "Retract"
                                intRetractIndex = -1
                                lblStatus_Retract.Image = My.Resources.CAM_Error
                            Case "ZOffset"
                                intZOffsetIndex = -1
                                lblStatus_ZOffset.Image = My.Resources.CAM_Error
                            Case "TableFeed"
                                intTableFeedIndex = -1
                                lblStatus_TableFeed.Image = My.Resources.CAM_Error
                        End Select
                    End If
                End If
                ' Turn producition buttons on or off.
                DetermineButtonEnableStatus()

            Case "btnShowFirstLine"
                ' This will take the user back to the first line of the raw data.
                intSelectedRowIndex = 0
                ' Needs at least one raw line. Load presses this button, so DrillInfoData must be
                ' filled before the form is shown.
                lblRawData.Text = m_DrillInfoData(0)


            Case "btnShowNextLine"
                ' Move on to the next row of the raw data.
                intSelectedRowIndex += 1

                ' This check fires once the new index reaches Count. With five raw lines, index 4
                ' shows the last line and the next press shows "No More Rows". The index keeps
                ' rising on further presses until Show First Line resets it to 0.
                If m_DrillInfoData.Count <= intSelectedRowIndex Then
                    lblRawData.Text = "No More Rows"
                Else
                    lblRawData.Text = m_DrillInfoData(intSelectedRowIndex)
                End If

            Case "btnHelp"
                ' The topic is stored on C, and DisplayHelp reads it from there along with the
                ' help file name.
                C.strHelpTopic = "Column_Organizer_Menu.htm"
                DisplayHelp()

            Case "btnOK"
                ' Compile the data into the collection.
                If BuildFeedAndSpeedCollection() = "OK" Then
                    DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If

            Case "btnCancel"
                ' have to vacate this form.
                DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()

        End Select
    End Sub

    Private Sub cboComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal ea As System.EventArgs)
        ' If a call from internal code was made to change an index then this is not a user event and should be ignored.
        If blnDontRespondToEvents = True Then Exit Sub

        Dim cboCurrentComboBox As ComboBox = CType(sender, ComboBox)

        ' As in btnButton_Click, these cases must match the designer names exactly.
        Select Case cboCurrentComboBox.Name
            Case "cboSeparationCharacter"
                ' Clear out the old labels and replace them with new values.
                If blnFormAlreadyLoaded = False Then Exit Sub
                ' If the user clicks the index I will provide the ability to enter a new separation character.
                If cboCurrentComboBox.SelectedIndex = 0 Then
                    ' Let the user enter a new separation character.
                    Dim frmNewSeparationCharacter As New SetSeparationCharacter
                    ' Index 0 is always "<Add New>"; LoadSeparationCharacters and the rebuild
                    ' below both place it first.
                    Dim NewSelection As DialogResult = frmNewSeparationCharacter.ShowDialog
                    If NewSelection = Windows.Forms.DialogResult.OK Then
                        ' Repopulate the combo box.
                        If cboCurrentComboBox.Items.Count <> 0 Then cboCurrentComboBox.Items.Clear()
                        cboCurrentComboBox.Items.Add("<Add New>")
                        For counter As Integer = 0 To My.Settings.SeparationCharacters.Count - 1
                            cboCurrentComboBox.Items.Add(My.Settings.SeparationCharacters(counter).ToString)
                        Next
                        ' Setting SelectedItem changes the index and re-enters this handler. That
                        ' call draws labels through its else branch, and then the DrawLabels call
                        ' below runs as well.
                        If cboCurrentComboBox.Items.Contains(My.Settings.SeparationCharacter.ToString) Then
                            cboCurrentComboBox.SelectedItem = My.Settings.SeparationCharacter.ToString
                        Else
                            cboCurrentComboBox.SelectedIndex = -1

                        End If
                        ' Draw the new labels.
                        DrawLabels()
                    Else
                        ' Cancelling leaves no separator selected. DrawLabels is not called, so
                        ' the labels drawn with the previous separator stay.
                        cboSeparationCharacter.SelectedIndex = -1
                    End If
                Else
                    ' Draw the new labels.
                    DrawLabels()
                End If
                ' Now replace the units with the proper selection.
            Case "cboUnits_DiameterZOffset"
                ' This prevents an echo from this event when the next line is executed.
                blnDontRespondToEvents = True
                ' The flag stays on while the feed list is rebuilt, so its handler does not run
                ' against a list with no selection, where SelectedItem would be Nothing.
                If cboUnits_FeedRetract.Items.Count <> 0 Then cboUnits_FeedRetract.Items.Clear()
                ' These cases cover every unit the designer lists. If a unit is added to the list
                ' without a case here, the feed list stays empty and setting SelectedIndex to 0
                ' below throws ArgumentOutOfRangeException.
                Select Case cboUnits_DiameterZOffset.SelectedItem.ToString
                    Case "in", "mils"
                        cboUnits_FeedRetract.Items.Add("( in / min )")
                        cboUnits_FeedRetract.Items.Add("( ft / min )")
                    Case "mm", "cm"
                        cboUnits_FeedRetract.Items.Add("( m / min )")
                        cboUnits_FeedRetract.Items.Add("( mm / min )")
                End Select
                ' Respond to events again so cboUnits_FeedRetract records its new selection.
                blnDontRespondToEvents = False
                ' Events are re-enabled before the feed combo's index is set, so its own handler
                ' runs and records m_Units_Feed. With the flag still on, Units_Feed would keep its
                ' old value.
                m_Units_Diameter = cboCurrentComboBox.SelectedItem.ToString
                cboUnits_FeedRetract.SelectedIndex = 0

            Case "cboUnits_FeedRetract"
                m_Units_Feed = cboCurrentComboBox.SelectedItem.ToString

        End Select
    End Sub

    ''' <summary>
    ''' Selecting a header label clears any first-row highlight, so only one label across both
    ''' panels shows as selected. The index parsed from the name is the field position used to read
    ''' every row on OK.
    ''' </summary>
    Private Sub lblHeader_Click(ByVal sender As Object, ByVal ea As System.EventArgs)
        ' This handles a header label click event.
        Dim lblHeaderRowLabel As Label = CType(sender, Label)

        ' Clear any first row labels that have been selected.
        For Each aControl As Control In pnlFirstRow.Controls
            ' Compares the exact runtime type name, so a class derived from Label would not match.
            If aControl.GetType.Name = "Label" Then
                With CType(aControl, Label)
                    .BackColor = clrFirstRowColor
                    .ForeColor = Color.Black
                End With
            End If
        Next

        ' The name of the label contains the subscript into the raw data array. It is used to set the selected row label.
        Dim Name() As String = lblHeaderRowLabel.Name.Split("_")

        ' Save the currenty selected column index.
        intSelectedColumnIndex = CType(Name(1).Trim, Integer)

        ' Now look thru all of the controls in the HeaderPanel and find any labels and reset their color.
        Dim lblCurrentLabel As Label = Nothing
        For Each aControl As Control In pnlHeader.Controls
            If aControl.GetType.Name = "Label" Then
                lblCurrentLabel = CType(aControl, Label)
                ' Only the clicked label is highlighted; every other label returns to the header
                ' color.
                If lblCurrentLabel.Name <> lblHeaderRowLabel.Name Then
                    lblCurrentLabel.BackColor = clrHeaderColor
                    lblCurrentLabel.ForeColor = Color.Black
                Else
                    lblCurrentLabel.BackColor = Color.MidnightBlue
                    lblCurrentLabel.ForeColor = Color.Yellow
                End If
            End If
        Next

        ' Set the button enable status.
        DetermineButtonEnableStatus()
    End Sub

    ''' <summary>
    ''' Mirror of lblHeader_Click: it clears header highlights and selects by the same index suffix.
    ''' </summary>
    Private Sub lblFirstRow_Click(ByVal sender As Object, ByVal ea As System.EventArgs)
        ' This handles a first row label click event.
        Dim lblHeaderRowLabel As Label = CType(sender, Label)

        ' Clear any headers that have been selected.
        For Each aControl As Control In pnlHeader.Controls
            If aControl.GetType.Name = "Label" Then
                With CType(aControl, Label)
                    .BackColor = clrHeaderColor
                    .ForeColor = Color.Black
                End With
            End If
        Next

        ' The name of the label contains the subscript into the raw data array. It is used to set the selected row label.
        Dim Name() As String = lblHeaderRowLabel.Name.Split("_")

        ' Save the currenty selected column index.
        intSelectedColumnIndex = CType(Name(1).Trim, Integer)

        ' Now look thru all of the controls in the FirstRowPanel and find any labels and reset their color.
        Dim lblCurrentLabel As Label = Nothing
        For Each aControl As Control In pnlFirstRow.Controls
            If aControl.GetType.Name = "Label" Then
                lblCurrentLabel = CType(aControl, Label)
                If lblCurrentLabel.Name <> lblHeaderRowLabel.Name Then
                    lblCurrentLabel.BackColor = clrFirstRowColor
                    lblCurrentLabel.ForeColor = Color.Black
                Else
                    lblCurrentLabel.BackColor = Color.MidnightBlue
                    lblCurrentLabel.ForeColor = Color.Yellow
                End If
            End If
        Next

        ' Set the button enable status.
        DetermineButtonEnableStatus()
    End Sub

    Private Sub ctxContextMenu_Click(ByVal sender As Object, ByVal ea As System.EventArgs)

        ' This handler is attached to the menu strip's Click, not to the Delete item, so a click
        ' anywhere in the strip deletes. The strip holds only Delete.
        Select Case CType(sender, ContextMenuStrip).Name
            Case "ctxSeparationCharacter"
                Dim intOldSelectedIndex As Integer = 0
                ' Saved before the removal below, because RemoveAt needs the position of the item
                ' being deleted.
                intOldSelectedIndex = cboSeparationCharacter.SelectedIndex
                ' This is requesting a delete of the currently selected separation character.
                If cboSeparationCharacter.SelectedIndex <> -1 Then
                    ' Delete this character.
                    If My.Settings.SeparationCharacters.Contains(cboSeparationCharacter.SelectedItem.ToString) Then
                        ' "<Add New>" is never in the settings list, so it cannot be deleted.
                        ' Settings.Save makes the removal persist across runs. Selecting index 1
                        ' afterwards raises SelectedIndexChanged and redraws the labels with the
                        ' first remaining separator. If only "<Add New>" is left, nothing is
                        ' selected.
                        My.Settings.SeparationCharacters.Remove(cboSeparationCharacter.SelectedItem.ToString)
                        ' Save the new character set.
                        My.Settings.Save()
                        ' Remove that character from the combo box.
                        cboSeparationCharacter.Items.RemoveAt(intOldSelectedIndex)
                        ' Now perform a fix up of the selected item on the combo box.
                        If cboSeparationCharacter.Items.Count > 1 Then
                            ' Set the selected item to the first item after the separator.
                            cboSeparationCharacter.SelectedIndex = 1
                        End If
                    End If
                End If
        End Select
    End Sub

    ' Form level Routines.
    Private Sub ColumnOrganizer_Load(sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This handles adding any event handlers and defining the initial setup of the form.

        AddEventHandlers()

        ' Load the separation characters.
        LoadSeparationCharacters()
        ClearStatusLabels()
        optHeaders_Yes.Checked = True
        intSelectedColumnIndex = -1
        ' With no column selected and every role at -1, this disables all set buttons and OK at
        ' start.
        DetermineButtonEnableStatus()
        btnShowFirstLine.PerformClick()

        ' set the initial choice for units to "in".
        cboUnits_DiameterZOffset.SelectedIndex = 0
        ' Load the title ofr this form with the profile name.
        Me.Text = "Column Organizer - Processing """ & m_ProfileName & """"

        ' Set last, so the separator combo's handler ignores changes made while loading. No labels
        ' are drawn until the user picks a separator.
        blnFormAlreadyLoaded = True
    End Sub

    ' Help routine.
    Friend Sub DisplayHelp()

        Help.ShowHelp(Me, C.strHelpFileName, HelpNavigator.Topic, C.strHelpTopic)

    End Sub

    Private Sub LoadSeparationCharacters()

        ' First clear anything in the separation character combobox.
        If cboSeparationCharacter.Items.Count <> 0 Then cboSeparationCharacter.Items.Clear()

        ' Add the special first selection always present on this combobox.
        cboSeparationCharacter.Items.Add("<Add New>")

        ' If there are any items in the separation character collection then populate it.
        If My.Settings.SeparationCharacters.Count <> 0 Then
            For counter As Integer = 0 To My.Settings.SeparationCharacters.Count - 1
                cboSeparationCharacter.Items.Add(My.Settings.SeparationCharacters.Item(counter).Trim)
            Next
        End If
    End Sub

    Private Function DrawLabels() As String

        Dim strReturnValue As String = "OK"

        ' First check to see if a separation character was selected. If not do nothing more at this time.
        If cboSeparationCharacter.SelectedIndex = -1 Then
            ' Returns before anything is cleared, so the labels, the role assignments and the
            ' previous separator all stay in place.
            Return "Error"
        End If

        ' Set the local separation character.
        charSeparationCharacter = cboSeparationCharacter.SelectedItem.ToString

        ' Clear all the current header labels.
        If pnlHeader.Controls.Count <> 0 Then pnlHeader.Controls.Clear()

        ' Clear all the current first row labels.
        If pnlFirstRow.Controls.Count <> 0 Then pnlFirstRow.Controls.Clear()

        ' Clear all status labels, and the columns they showed, which were set for the old split.
        ClearStatusLabels()
        intSelectedColumnIndex = -1
        intDiameterIndex = -1
        intFeedIndex = -1
        intSpeedIndex = -1
        intRetractIndex = -1
        intZOffsetIndex = -1
        intTableFeedIndex = -1
        intMaxHitsIndex = -1

        ' Now turn off all the buttons.
        DetermineButtonEnableStatus()

        ' Now do the header and the first row of data.
        ' This will build the header and first data row array.
        Dim StrHeadersArray() As String = Nothing
        Dim StrFirstRowArray() As String = Nothing
        Dim g As Graphics = CreateGraphics()
        ' Labels are drawn only when there are at least two raw lines. With fewer, the panels stay
        ' empty, no column can be selected and OK stays disabled.
        If m_DrillInfoData.Count > 1 Then
            ' Only build the header array if the first row has headers.
            If optHeaders_Yes.Checked = True Then
                strHeader = m_DrillInfoData(0).Trim
                StrHeadersArray = strHeader.Split(charSeparationCharacter)
                strFirstDataRow = m_DrillInfoData(1).Trim
            Else
                ' This text doubles as the flag tested below, so a header line reading exactly "No
                ' Header" is handled as if there were none.
                strHeader = "No Header"
                strFirstDataRow = m_DrillInfoData(0).Trim
                ' The header labels are blank, and a column is picked by its first-row value.
                StrHeadersArray = Enumerable.Repeat("", strFirstDataRow.Split(charSeparationCharacter).Length).ToArray
            End If

            ' Set the first row array to show the first line of text.
            StrFirstRowArray = strFirstDataRow.Split(charSeparationCharacter)

            ' Define the number of columns to display in the headers and row labels.
            Dim intMaxColumnsToDisplay As Integer = 0

            ' Only display 10 separate columns information.
            If strHeader <> "No Header" Then
                ' Shows only the columns present in both rows, capped at 10. For example, a
                ' 12-field header and an 8-field first row give upper bounds 11 and 7, so 8
                ' labels. A column past the tenth gets no label and cannot be assigned.
                intMaxColumnsToDisplay = Math.Min(StrHeadersArray.GetUpperBound(0), StrFirstRowArray.GetUpperBound(0)) + 1
            Else
                intMaxColumnsToDisplay = StrFirstRowArray.GetUpperBound(0) + 1
            End If
            ' Do not allow more than 10 columns to be shown.
            If intMaxColumnsToDisplay > 10 Then intMaxColumnsToDisplay = 10

            ' This defines the left position of the next label.
            Dim intColumnPosition As Integer = 0
            ' Now show the header and the first data row.
            If StrHeadersArray IsNot Nothing Then
                For counter As Integer = 0 To intMaxColumnsToDisplay - 1
                    ' Processing each column.
                    ' First get the label to show.
                    Dim sizeMeasureStringHeader As New SizeF
                    sizeMeasureStringHeader = g.MeasureString(StrHeadersArray(counter).Trim, Me.Font)
                    Dim sizeMeasureStringRow As New SizeF
                    sizeMeasureStringRow = g.MeasureString(StrFirstRowArray(counter).Trim, Me.Font)

                    Dim lblColumnForCurrentLine As New Label
                    With lblColumnForCurrentLine
                        ' The click handlers split this name on "_" and read element 1 as the
                        ' column index, so the prefix must contain no underscore. Header and
                        ' first-row labels share the same suffix, so clicking either one selects
                        ' the same column.
                        .Name = "lblHeader" & "_" & counter.ToString
                        ' The width is the wider of the two measured texts plus 4 pixels, and the
                        ' next label starts 2 pixels after this one. Example: texts measuring 40
                        ' and 52 pixels give a 56 pixel label, and the next label starts at this
                        ' Left plus 58.
                        .Width = Math.Max(CInt(sizeMeasureStringHeader.Width), CInt(sizeMeasureStringRow.Width)) + 4
                        ' An empty field measures near zero, so this keeps the label wide enough
                        ' to click.
                        If .Width < 5 Then .Width = 5
                        .Left = intColumnPosition
                        ' Increment the next column position.
                        intColumnPosition += .Width + 2
                        ' Sets the top offset and the color of the label.
                        .Top = 3
                        .Height = intLabelHeight
                        .Text = StrHeadersArray(counter).Trim
                        .TextAlign = ContentAlignment.MiddleCenter
                        .BackColor = clrHeaderColor
                        .Parent = pnlHeader
                        AddHandler .Click, AddressOf lblHeader_Click
                    End With

                    ' Now show the first row label.
                    Dim lblColumnInFirstRow As New Label
                    With lblColumnInFirstRow
                        .Name = "lblFirstRow" & "_" & counter.ToString
                        ' Same width and left as the header label, so each first-row value sits
                        ' under its header.
                        .Width = lblColumnForCurrentLine.Width
                        .Left = lblColumnForCurrentLine.Left
                        .Top = 3
                        .Height = intLabelHeight
                        .Text = StrFirstRowArray(counter).Trim
                        .TextAlign = ContentAlignment.MiddleCenter
                        .BackColor = clrFirstRowColor
                        .Parent = pnlFirstRow
                        AddHandler .Click, AddressOf lblFirstRow_Click
                    End With

                Next

            End If

        End If
        g.Dispose()

        ' If all went well return an OK.
        Return strReturnValue

    End Function

    ''' <summary>
    ''' Returns the first other role holding the selected column, checked in a fixed order, or
    ''' "None". Unassigned roles hold -1, and the set buttons are enabled only when a column is
    ''' selected, so -1 never matches. The requesting role is not checked against itself, so
    ''' reassigning a role to its own column returns "None". Every assignment goes through this
    ''' check, so at most one role holds any column.
    ''' </summary>
    Private Function CheckForDuplicateSelection(ByVal strColumnName As String) As String
        ' This routine checks to see if the user is requesting a column selection that is already assigned.
        ' If so it returns the name of the column last assigned to the requesting column.
        ' If the connumn has no already been assigned the function returns "None".

        Select Case strColumnName
            Case "Diameter"
                If intFeedIndex = intSelectedColumnIndex Then Return "Feed"
                If intSpeedIndex = intSelectedColumnIndex Then Return "Speed"
                If intRetractIndex = intSelectedColumnIndex Then Return "Retract"
                If intZOffsetIndex = intSelectedColumnIndex Then Return "ZOffset"
                If intTableFeedIndex = intSelectedColumnIndex Then Return "TableFeed"
                If intMaxHitsIndex = intSelectedColumnIndex Then Return "MaxHits"
            Case "Feed"
                If intDiameterIndex = intSelectedColumnIndex Then Return "Diameter"
                If intSpeedIndex = intSelectedColumnIndex Then Return "Speed"
                If intRetractIndex = intSelectedColumnIndex Then Return "Retract"
                If intZOffsetIndex = intSelectedColumnIndex Then Return "ZOffset"
                If intTableFeedIndex = intSelectedColumnIndex Then Return "TableFeed"
                If intMaxHitsIndex = intSelectedColumnIndex Then Return "MaxHits"
            Case "Speed"
                If intDiameterIndex = intSelectedColumnIndex Then Return "Diameter"
                If intFeedIndex = intSelectedColumnIndex Then Return "Feed"
                If intRetractIndex = intSelectedColumnIndex Then Return "Retract"
                If intZOffsetIndex = intSelectedColumnIndex Then Return "ZOffset"
                If intTableFeedIndex = intSelectedColumnIndex Then Return "TableFeed"
                If intMaxHitsIndex = intSelectedColumnIndex Then Return "MaxHits"
            Case "Retract"
                If intDiameterIndex = intSelectedColumnIndex Then Return "Diameter"
                If intFeedIndex = intSelectedColumnIndex Then Return "Feed"
                If intSpeedIndex = intSelectedColumnIndex Then Return "Speed"
                If intZOffsetIndex = intSelectedColumnIndex Then Return "ZOffset"
                If intTableFeedIndex = intSelectedColumnIndex Then Return "TableFeed"
                If intMaxHitsIndex = intSelectedColumnIndex Then Return "MaxHits"
            Case "ZOffset"
                If intDiameterIndex = intSelectedColumnIndex Then Return "Diameter"
                If intFeedIndex = intSelectedColumnIndex Then Return "Feed"
                If intSpeedIndex = intSelectedColumnIndex Then Return "Speed"
                If intRetractIndex = intSelectedColumnIndex Then Return "Retract"
                If intTableFeedIndex = intSelectedColumnIndex Then Return "TableFeed"
                If intMaxHitsIndex = intSelectedColumnIndex Then Return "MaxHits"
            Case "TableFeed"
                If intDiameterIndex = intSelectedColumnIndex Then Return "Diameter"
                If intFeedIndex = intSelectedColumnIndex Then Return "Feed"
                If intSpeedIndex = intSelectedColumnIndex Then Return "Speed"
                If intRetractIndex = intSelectedColumnIndex Then Return "Retract"
                If intZOffsetIndex = intSelectedColumnIndex Then Return "ZOffset"
                If intMaxHitsIndex = intSelectedColumnIndex Then Return "MaxHits"
            Case "MaxHits"
                If intDiameterIndex = intSelectedColumnIndex Then Return "Diameter"
                If intFeedIndex = intSelectedColumnIndex Then Return "Feed"
                If intSpeedIndex = intSelectedColumnIndex Then Return "Speed"
                If intRetractIndex = intSelectedColumnIndex Then Return "Retract"
                If intZOffsetIndex = intSelectedColumnIndex Then Return "ZOffset"
                If intTableFeedIndex = intSelectedColumnIndex Then Return "TableFeed"
        End Select

        ' If no already assigned Column index is the same as the hoping to be defined one then return None.
        Return "None"

    End Function

    ''' <summary>
    ''' Returns "OK" or "Problems", and only "OK" lets btnOK close the dialog. Each run clears and
    ''' refills ToolInformation, and rows with failed fields are still added; rows too short for a
    ''' set column are not. After a "Problems" result, the collection holds this run's records
    ''' until the next OK.
    ''' </summary>
    Private Function BuildFeedAndSpeedCollection() As String

        Dim strReturnValue As String = "OK"

        ' This holds the starting line in the Raw Data Collection.
        Dim intStartingLine As Integer = 0

        ' This contains a string representation of the current row number.
        Dim strRowNumber As String = ""

        ' If the user requested no headers then the first row is a data row and not a header row.
        If optHeaders_Yes.Checked = True Then intStartingLine = 1

        ' Clear out the current content of the Tool Information collection.
        If m_ToolInformation.Count <> 0 Then m_ToolInformation.Clear()

        ' Clear out the problem rows.
        If cstrProblemRows.Count <> 0 Then cstrProblemRows.Clear()

        ' Now build the collection.
        For counter As Integer = intStartingLine To m_DrillInfoData.Count - 1
            ' First get the Row Number.
            Select Case counter
                ' Row numbers are the zero-based position in DrillInfoData, padded to five digits
                ' for the problem list: 7 gives "00007" and 123 gives "00123". With headers on,
                ' the first data row is "00001".
                Case Is < 10
                    strRowNumber = "0000" & counter.ToString
                Case Is < 100
                    strRowNumber = "000" & counter.ToString
                Case Is < 1000
                    strRowNumber = "00" & counter.ToString
                Case Is < 10000
                    strRowNumber = "0" & counter.ToString
                Case Else
                    strRowNumber = counter.ToString
            End Select

            ' Next create a new record and set the known values.
            Dim clsToolInformation As New ToolInfo

            ' Now get the row of information and the require to be retrieved columns.
            Dim strRowOfInformation As String = m_DrillInfoData(counter).Trim
            ' A blank line produces no record and no problem entry.
            If strRowOfInformation = "" Then Continue For

            ' Get the columns out of the row.
            Dim strColumns() As String = strRowOfInformation.Split(charSeparationCharacter)

            ' Make sure the feed, speed, etc is populated correctly. 
            ' Set the Diameter.
            ' If this is 3 or less columns, or too few for a column that was set, there is a
            ' problem, and the row is reported and left out.
            If strColumns.GetUpperBound(0) <= 3 OrElse strColumns.GetUpperBound(0) < {intDiameterIndex, intFeedIndex, intSpeedIndex, intRetractIndex, intZOffsetIndex, intTableFeedIndex, intMaxHitsIndex}.Max Then
                cstrProblemRows.Add("Row Number = " & strRowNumber & "   " & strRowOfInformation)
                Continue For
            End If

            ' The code treats PositiveInfinity from c2dbl as a failed parse and retries with
            ' en-US, so each double field is tried under the current culture first. A field that
            ' fails both tries is reported and keeps PositiveInfinity.
            clsToolInformation.Diameter = C.c2dbl(strColumns(intDiameterIndex), ciCurrentCulture)
            If clsToolInformation.Diameter = Double.PositiveInfinity Then
                ' Try the default US.
                clsToolInformation.Diameter = C.c2dbl(strColumns(intDiameterIndex), ciUS)
                If clsToolInformation.Diameter = Double.PositiveInfinity Then cstrProblemRows.Add("Row Number = " & strRowNumber & "   Could not convert ""Diameter"" to double." & strColumns(intDiameterIndex))
            End If

            ' Set the feed.
            clsToolInformation.Feed = C.c2dbl(strColumns(intFeedIndex), ciCurrentCulture)
            If clsToolInformation.Feed = Double.PositiveInfinity Then
                ' Try the default US.
                clsToolInformation.Feed = C.c2dbl(strColumns(intFeedIndex), ciUS)
                If clsToolInformation.Feed = Double.PositiveInfinity Then cstrProblemRows.Add("Row Number = " & strRowNumber & "   Could not convert ""Feed"" to double." & strColumns(intFeedIndex))
            End If

            ' Now the speed
            Try
                ' VB's string-to-Integer conversion rounds fractional text to even, so "2.5" gives
                ' 2 and "3.5" gives 4. If the conversion fails, the row is reported and Speed
                ' keeps the value a new ToolInfo starts with.
                clsToolInformation.Speed = CType(strColumns(intSpeedIndex), Integer)
            Catch ex As Exception
                ' This was a problem. Log this row.
                cstrProblemRows.Add("Row Number = " & strRowNumber & "   Could not convert ""Speed"" to an integer." & strColumns(intSpeedIndex))
            End Try

            ' Set the retract.
            clsToolInformation.Retract = C.c2dbl(strColumns(intRetractIndex), ciCurrentCulture)
            If clsToolInformation.Retract = Double.PositiveInfinity Then
                ' Try the default US.
                clsToolInformation.Retract = C.c2dbl(strColumns(intRetractIndex), ciUS)
                If clsToolInformation.Retract = Double.PositiveInfinity Then cstrProblemRows.Add("Row Number = " & strRowNumber & "   Could not convert ""Retract"" to double." & strColumns(intRetractIndex))
            End If

            ' Set the ZOffset.
            clsToolInformation.ZOffset = C.c2dbl(strColumns(intZOffsetIndex), ciCurrentCulture)
            If clsToolInformation.ZOffset = Double.PositiveInfinity Then
                ' Try the default US.
                clsToolInformation.ZOffset = C.c2dbl(strColumns(intZOffsetIndex), ciUS)
                If clsToolInformation.ZOffset = Double.PositiveInfinity Then cstrProblemRows.Add("Row Number = " & strRowNumber & "   Could not convert ""ZOffset"" to double." & strColumns(intZOffsetIndex))
            End If

            ' TableFeed
            ' Set the TableFeed.
            If intTableFeedIndex <> -1 Then
                ' The test is on the raw field. An empty field gives 0.0 with no problem entry,
                ' the same as leaving the column unassigned. A field of spaces goes to c2dbl
                ' instead.
                If strColumns(intTableFeedIndex) = "" Then
                    ' Apparently they wanted to make this a variable speed.
                    clsToolInformation.TableFeed = 0.0
                Else
                    clsToolInformation.TableFeed = C.c2dbl(strColumns(intTableFeedIndex), ciCurrentCulture)
                    If clsToolInformation.TableFeed = Double.PositiveInfinity Then
                        ' Try the default US.
                        clsToolInformation.TableFeed = C.c2dbl(strColumns(intTableFeedIndex), ciUS)
                        If clsToolInformation.TableFeed = Double.PositiveInfinity Then cstrProblemRows.Add("Row Number = " & strRowNumber & "   Could not convert ""TableFeed"" to double." & strColumns(intTableFeedIndex))
                    End If
                End If
            Else
                ' No table Feed was present. Make it 0.0.
                clsToolInformation.TableFeed = 0.0
            End If

            ' MaxHits
            Try
                ' Follows the same conversion rules as Speed.
                clsToolInformation.MaxHits = CType(strColumns(intMaxHitsIndex), Integer)
            Catch ex As Exception
                ' This was a problem. Log this row.
                cstrProblemRows.Add("Row Number = " & strRowNumber & "   Could not convert ""MaxHits"" to an integer." & strColumns(intMaxHitsIndex))
            End Try

            ' Now set the units.
            clsToolInformation.Units = m_Units_Diameter

            ' Finally add the record to the collection.
            m_ToolInformation.Add(clsToolInformation)
        Next

        ' Inform the user of any problems.
        If cstrProblemRows.Count <> 0 Then
            strMessage = "One or more data rows had problems." & vbCrLf & vbCrLf
            strMessage &= "The problem rows are shown below:" & vbCrLf
            ' Now add the problem rows to the message.
            For counter As Integer = 0 To cstrProblemRows.Count - 1
                strMessage &= vbCrLf & cstrProblemRows(counter)
            Next
            MessageBox.Show(strMessage, "Problems Encountered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The dialog stays open so the user can change the assignments and press OK again.
            strReturnValue = "Problems"
        End If


        ' Return result.
        Return strReturnValue

    End Function

    Private Sub ClearStatusLabels()

        lblStatus_Diameter.Image = My.Resources.CAM_Error
        lblStatus_Feed.Image = My.Resources.CAM_Error
        lblStatus_Speed.Image = My.Resources.CAM_Error
        lblStatus_Retract.Image = My.Resources.CAM_Error
        lblStatus_ZOffset.Image = My.Resources.CAM_Error
        lblStatus_TableFeed.Image = My.Resources.CAM_Error
        lblStatus_MaxHits.Image = My.Resources.CAM_Error
    End Sub

    Private Sub DetermineButtonEnableStatus()

        btnSetDiameterColumn.Enabled = False
        btnSetFeedColumn.Enabled = False
        btnSetSpeedColumn.Enabled = False
        btnSetRetractColumn.Enabled = False
        btnSetZOffsetColumn.Enabled = False
        btnSetTableFeedColumn.Enabled = False

        btnSetMaxHitsColumn.Enabled = False

        btnOK.Enabled = False

        ' The set buttons depend only on whether a column is selected, not on which roles are
        ' already taken.
        If intSelectedColumnIndex <> -1 Then
            btnSetDiameterColumn.Enabled = True
            btnSetFeedColumn.Enabled = True
            btnSetSpeedColumn.Enabled = True
            btnSetRetractColumn.Enabled = True
            btnSetZOffsetColumn.Enabled = True
            btnSetTableFeedColumn.Enabled = True

            btnSetMaxHitsColumn.Enabled = True
        End If

        ' TableFeed is left out of this test, so OK needs only the six required columns.
        If intDiameterIndex <> -1 AndAlso _
           intFeedIndex <> -1 AndAlso _
           intSpeedIndex <> -1 AndAlso _
           intRetractIndex <> -1 AndAlso _
           intZOffsetIndex <> -1 AndAlso _
           intMaxHitsIndex <> -1 Then
            btnOK.Enabled = True
        End If

    End Sub

End Class
