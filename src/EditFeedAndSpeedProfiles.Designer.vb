<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditFeedAndSpeedProfiles
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtMaxHits = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtZOffset = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtRetract = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnUpdateSelected = New System.Windows.Forms.Button()
        Me.btnDeleteSelected = New System.Windows.Forms.Button()
        Me.btnDeleteAll = New System.Windows.Forms.Button()
        Me.txtSpeed = New System.Windows.Forms.TextBox()
        Me.btnAddNew = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFeed = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpAvailalbeDrills = New System.Windows.Forms.GroupBox()
        Me.txtTableFeed = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDiameter = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.pnlPlatedDrills = New System.Windows.Forms.Panel()
        Me.pnlToolRows = New System.Windows.Forms.Panel()
        Me.pnlUnits = New System.Windows.Forms.Panel()
        Me.lblUnits_TableFeed = New System.Windows.Forms.Label()
        Me.lblUnits_Diameter = New System.Windows.Forms.Label()
        Me.lblUnits_ZOffset = New System.Windows.Forms.Label()
        Me.lblUnits_Retract = New System.Windows.Forms.Label()
        Me.lblUnits_Speed = New System.Windows.Forms.Label()
        Me.lblUnits_Feed = New System.Windows.Forms.Label()
        Me.pnlPlatedDrills_Top = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.grpFeedAndSpeedProfile = New System.Windows.Forms.GroupBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnSaveAs = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboSelectExistingProfile = New System.Windows.Forms.ComboBox()
        Me.lblHeader_TableFeed = New System.Windows.Forms.Label()
        Me.lblHeader_ZOffset = New System.Windows.Forms.Label()
        Me.lblHeader_Retract = New System.Windows.Forms.Label()
        Me.lblHeader_Speed = New System.Windows.Forms.Label()
        Me.lblHeader_Feed = New System.Windows.Forms.Label()
        Me.lblHeader_Diameter = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnChangeSpeedAndFeedProfileDirectory = New System.Windows.Forms.Button()
        Me.lblUnits_CAM = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grpAvailalbeDrills.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.pnlPlatedDrills.SuspendLayout()
        Me.pnlUnits.SuspendLayout()
        Me.pnlPlatedDrills_Top.SuspendLayout()
        Me.grpFeedAndSpeedProfile.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(76, 553)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtMaxHits
        '
        Me.txtMaxHits.Location = New System.Drawing.Point(85, 128)
        Me.txtMaxHits.Name = "txtMaxHits"
        Me.txtMaxHits.Size = New System.Drawing.Size(68, 20)
        Me.txtMaxHits.TabIndex = 5
        Me.txtMaxHits.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(85, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Max Hits"
        '
        'txtZOffset
        '
        Me.txtZOffset.Location = New System.Drawing.Point(85, 88)
        Me.txtZOffset.Name = "txtZOffset"
        Me.txtZOffset.Size = New System.Drawing.Size(68, 20)
        Me.txtZOffset.TabIndex = 4
        Me.txtZOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(85, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Z Offset"
        '
        'txtRetract
        '
        Me.txtRetract.Location = New System.Drawing.Point(12, 88)
        Me.txtRetract.Name = "txtRetract"
        Me.txtRetract.Size = New System.Drawing.Size(68, 20)
        Me.txtRetract.TabIndex = 3
        Me.txtRetract.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Retract"
        '
        'btnUpdateSelected
        '
        Me.btnUpdateSelected.Location = New System.Drawing.Point(66, 215)
        Me.btnUpdateSelected.Name = "btnUpdateSelected"
        Me.btnUpdateSelected.Size = New System.Drawing.Size(104, 23)
        Me.btnUpdateSelected.TabIndex = 7
        Me.btnUpdateSelected.Text = "Update Selected"
        Me.btnUpdateSelected.UseVisualStyleBackColor = True
        '
        'btnDeleteSelected
        '
        Me.btnDeleteSelected.Location = New System.Drawing.Point(66, 244)
        Me.btnDeleteSelected.Name = "btnDeleteSelected"
        Me.btnDeleteSelected.Size = New System.Drawing.Size(104, 23)
        Me.btnDeleteSelected.TabIndex = 9
        Me.btnDeleteSelected.Text = "Delete Selected"
        Me.btnDeleteSelected.UseVisualStyleBackColor = True
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.Location = New System.Drawing.Point(66, 316)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(104, 23)
        Me.btnDeleteAll.TabIndex = 8
        Me.btnDeleteAll.Text = "Delete All"
        Me.btnDeleteAll.UseVisualStyleBackColor = True
        '
        'txtSpeed
        '
        Me.txtSpeed.Location = New System.Drawing.Point(158, 44)
        Me.txtSpeed.Name = "txtSpeed"
        Me.txtSpeed.Size = New System.Drawing.Size(68, 20)
        Me.txtSpeed.TabIndex = 2
        Me.txtSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnAddNew
        '
        Me.btnAddNew.Location = New System.Drawing.Point(66, 178)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(104, 23)
        Me.btnAddNew.TabIndex = 6
        Me.btnAddNew.Text = "Add New"
        Me.btnAddNew.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(158, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Speed"
        '
        'txtFeed
        '
        Me.txtFeed.Location = New System.Drawing.Point(85, 44)
        Me.txtFeed.Name = "txtFeed"
        Me.txtFeed.Size = New System.Drawing.Size(68, 20)
        Me.txtFeed.TabIndex = 1
        Me.txtFeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(85, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Feed"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Diameter"
        '
        'grpAvailalbeDrills
        '
        Me.grpAvailalbeDrills.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAvailalbeDrills.Controls.Add(Me.txtTableFeed)
        Me.grpAvailalbeDrills.Controls.Add(Me.Label11)
        Me.grpAvailalbeDrills.Controls.Add(Me.txtDiameter)
        Me.grpAvailalbeDrills.Controls.Add(Me.txtMaxHits)
        Me.grpAvailalbeDrills.Controls.Add(Me.Label4)
        Me.grpAvailalbeDrills.Controls.Add(Me.txtZOffset)
        Me.grpAvailalbeDrills.Controls.Add(Me.Label6)
        Me.grpAvailalbeDrills.Controls.Add(Me.txtRetract)
        Me.grpAvailalbeDrills.Controls.Add(Me.Label7)
        Me.grpAvailalbeDrills.Controls.Add(Me.btnUpdateSelected)
        Me.grpAvailalbeDrills.Controls.Add(Me.btnDeleteSelected)
        Me.grpAvailalbeDrills.Controls.Add(Me.btnDeleteAll)
        Me.grpAvailalbeDrills.Controls.Add(Me.txtSpeed)
        Me.grpAvailalbeDrills.Controls.Add(Me.btnAddNew)
        Me.grpAvailalbeDrills.Controls.Add(Me.Label3)
        Me.grpAvailalbeDrills.Controls.Add(Me.txtFeed)
        Me.grpAvailalbeDrills.Controls.Add(Me.Label2)
        Me.grpAvailalbeDrills.Controls.Add(Me.Label1)
        Me.grpAvailalbeDrills.Location = New System.Drawing.Point(6, 12)
        Me.grpAvailalbeDrills.Name = "grpAvailalbeDrills"
        Me.grpAvailalbeDrills.Size = New System.Drawing.Size(237, 358)
        Me.grpAvailalbeDrills.TabIndex = 0
        Me.grpAvailalbeDrills.TabStop = False
        Me.grpAvailalbeDrills.Text = "Available Drills"
        '
        'txtTableFeed
        '
        Me.txtTableFeed.Location = New System.Drawing.Point(12, 128)
        Me.txtTableFeed.Name = "txtTableFeed"
        Me.txtTableFeed.Size = New System.Drawing.Size(68, 20)
        Me.txtTableFeed.TabIndex = 14
        Me.txtTableFeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Table Feed"
        '
        'txtDiameter
        '
        Me.txtDiameter.Location = New System.Drawing.Point(12, 44)
        Me.txtDiameter.Name = "txtDiameter"
        Me.txtDiameter.Size = New System.Drawing.Size(68, 20)
        Me.txtDiameter.TabIndex = 0
        Me.txtDiameter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(157, 553)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.grpAvailalbeDrills)
        Me.pnlRight.Controls.Add(Me.btnOK)
        Me.pnlRight.Controls.Add(Me.btnCancel)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(503, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(255, 588)
        Me.pnlRight.TabIndex = 0
        '
        'pnlPlatedDrills
        '
        Me.pnlPlatedDrills.BackColor = System.Drawing.Color.DarkGray
        Me.pnlPlatedDrills.Controls.Add(Me.pnlToolRows)
        Me.pnlPlatedDrills.Controls.Add(Me.pnlUnits)
        Me.pnlPlatedDrills.Controls.Add(Me.pnlPlatedDrills_Top)
        Me.pnlPlatedDrills.Controls.Add(Me.pnlTop)
        Me.pnlPlatedDrills.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlPlatedDrills.Location = New System.Drawing.Point(0, 0)
        Me.pnlPlatedDrills.Name = "pnlPlatedDrills"
        Me.pnlPlatedDrills.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlPlatedDrills.Size = New System.Drawing.Size(503, 588)
        Me.pnlPlatedDrills.TabIndex = 2
        '
        'pnlToolRows
        '
        Me.pnlToolRows.AutoScroll = True
        Me.pnlToolRows.BackColor = System.Drawing.SystemColors.Control
        Me.pnlToolRows.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlToolRows.Location = New System.Drawing.Point(5, 177)
        Me.pnlToolRows.Name = "pnlToolRows"
        Me.pnlToolRows.Size = New System.Drawing.Size(493, 406)
        Me.pnlToolRows.TabIndex = 2
        '
        'pnlUnits
        '
        Me.pnlUnits.Controls.Add(Me.lblUnits_TableFeed)
        Me.pnlUnits.Controls.Add(Me.lblUnits_Diameter)
        Me.pnlUnits.Controls.Add(Me.lblUnits_ZOffset)
        Me.pnlUnits.Controls.Add(Me.lblUnits_Retract)
        Me.pnlUnits.Controls.Add(Me.lblUnits_Speed)
        Me.pnlUnits.Controls.Add(Me.lblUnits_Feed)
        Me.pnlUnits.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUnits.Location = New System.Drawing.Point(5, 149)
        Me.pnlUnits.Name = "pnlUnits"
        Me.pnlUnits.Size = New System.Drawing.Size(493, 28)
        Me.pnlUnits.TabIndex = 1
        '
        'lblUnits_TableFeed
        '
        Me.lblUnits_TableFeed.Location = New System.Drawing.Point(347, 5)
        Me.lblUnits_TableFeed.Name = "lblUnits_TableFeed"
        Me.lblUnits_TableFeed.Size = New System.Drawing.Size(64, 20)
        Me.lblUnits_TableFeed.TabIndex = 9
        Me.lblUnits_TableFeed.Text = "( in / min )"
        Me.lblUnits_TableFeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUnits_Diameter
        '
        Me.lblUnits_Diameter.Location = New System.Drawing.Point(3, 4)
        Me.lblUnits_Diameter.Name = "lblUnits_Diameter"
        Me.lblUnits_Diameter.Size = New System.Drawing.Size(64, 20)
        Me.lblUnits_Diameter.TabIndex = 8
        Me.lblUnits_Diameter.Text = "( in )"
        Me.lblUnits_Diameter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUnits_ZOffset
        '
        Me.lblUnits_ZOffset.Location = New System.Drawing.Point(271, 4)
        Me.lblUnits_ZOffset.Name = "lblUnits_ZOffset"
        Me.lblUnits_ZOffset.Size = New System.Drawing.Size(64, 20)
        Me.lblUnits_ZOffset.TabIndex = 7
        Me.lblUnits_ZOffset.Text = "( in )"
        Me.lblUnits_ZOffset.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUnits_Retract
        '
        Me.lblUnits_Retract.Location = New System.Drawing.Point(204, 4)
        Me.lblUnits_Retract.Name = "lblUnits_Retract"
        Me.lblUnits_Retract.Size = New System.Drawing.Size(64, 20)
        Me.lblUnits_Retract.TabIndex = 6
        Me.lblUnits_Retract.Text = "( in / min )"
        Me.lblUnits_Retract.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUnits_Speed
        '
        Me.lblUnits_Speed.Location = New System.Drawing.Point(137, 4)
        Me.lblUnits_Speed.Name = "lblUnits_Speed"
        Me.lblUnits_Speed.Size = New System.Drawing.Size(64, 20)
        Me.lblUnits_Speed.TabIndex = 5
        Me.lblUnits_Speed.Text = "( k-rpm )"
        Me.lblUnits_Speed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUnits_Feed
        '
        Me.lblUnits_Feed.Location = New System.Drawing.Point(70, 4)
        Me.lblUnits_Feed.Name = "lblUnits_Feed"
        Me.lblUnits_Feed.Size = New System.Drawing.Size(64, 20)
        Me.lblUnits_Feed.TabIndex = 4
        Me.lblUnits_Feed.Text = "( in / min )"
        Me.lblUnits_Feed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlPlatedDrills_Top
        '
        Me.pnlPlatedDrills_Top.Controls.Add(Me.Label9)
        Me.pnlPlatedDrills_Top.Controls.Add(Me.grpFeedAndSpeedProfile)
        Me.pnlPlatedDrills_Top.Controls.Add(Me.lblHeader_TableFeed)
        Me.pnlPlatedDrills_Top.Controls.Add(Me.lblHeader_ZOffset)
        Me.pnlPlatedDrills_Top.Controls.Add(Me.lblHeader_Retract)
        Me.pnlPlatedDrills_Top.Controls.Add(Me.lblHeader_Speed)
        Me.pnlPlatedDrills_Top.Controls.Add(Me.lblHeader_Feed)
        Me.pnlPlatedDrills_Top.Controls.Add(Me.lblHeader_Diameter)
        Me.pnlPlatedDrills_Top.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPlatedDrills_Top.Location = New System.Drawing.Point(5, 49)
        Me.pnlPlatedDrills_Top.Name = "pnlPlatedDrills_Top"
        Me.pnlPlatedDrills_Top.Size = New System.Drawing.Size(493, 100)
        Me.pnlPlatedDrills_Top.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.MidnightBlue
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(424, 78)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 23)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Max Hits"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpFeedAndSpeedProfile
        '
        Me.grpFeedAndSpeedProfile.Controls.Add(Me.btnBrowse)
        Me.grpFeedAndSpeedProfile.Controls.Add(Me.btnSaveAs)
        Me.grpFeedAndSpeedProfile.Controls.Add(Me.btnSave)
        Me.grpFeedAndSpeedProfile.Controls.Add(Me.Label8)
        Me.grpFeedAndSpeedProfile.Controls.Add(Me.cboSelectExistingProfile)
        Me.grpFeedAndSpeedProfile.Location = New System.Drawing.Point(7, 7)
        Me.grpFeedAndSpeedProfile.Name = "grpFeedAndSpeedProfile"
        Me.grpFeedAndSpeedProfile.Size = New System.Drawing.Size(400, 64)
        Me.grpFeedAndSpeedProfile.TabIndex = 7
        Me.grpFeedAndSpeedProfile.TabStop = False
        Me.grpFeedAndSpeedProfile.Text = "Feed and Speed Profiles"
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(334, 36)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(60, 23)
        Me.btnBrowse.TabIndex = 8
        Me.btnBrowse.Text = "Browse..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'btnSaveAs
        '
        Me.btnSaveAs.Location = New System.Drawing.Point(335, 12)
        Me.btnSaveAs.Name = "btnSaveAs"
        Me.btnSaveAs.Size = New System.Drawing.Size(60, 23)
        Me.btnSaveAs.TabIndex = 7
        Me.btnSaveAs.Text = "Save As"
        Me.btnSaveAs.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(271, 12)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(60, 23)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(151, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Select Feed and Speed Profile"
        '
        'cboSelectExistingProfile
        '
        Me.cboSelectExistingProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSelectExistingProfile.FormattingEnabled = True
        Me.cboSelectExistingProfile.Location = New System.Drawing.Point(10, 38)
        Me.cboSelectExistingProfile.Name = "cboSelectExistingProfile"
        Me.cboSelectExistingProfile.Size = New System.Drawing.Size(321, 21)
        Me.cboSelectExistingProfile.TabIndex = 2
        '
        'lblHeader_TableFeed
        '
        Me.lblHeader_TableFeed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblHeader_TableFeed.BackColor = System.Drawing.Color.MidnightBlue
        Me.lblHeader_TableFeed.ForeColor = System.Drawing.Color.White
        Me.lblHeader_TableFeed.Location = New System.Drawing.Point(338, 78)
        Me.lblHeader_TableFeed.Name = "lblHeader_TableFeed"
        Me.lblHeader_TableFeed.Size = New System.Drawing.Size(83, 23)
        Me.lblHeader_TableFeed.TabIndex = 6
        Me.lblHeader_TableFeed.Text = "Table Feed"
        Me.lblHeader_TableFeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeader_ZOffset
        '
        Me.lblHeader_ZOffset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblHeader_ZOffset.BackColor = System.Drawing.Color.MidnightBlue
        Me.lblHeader_ZOffset.ForeColor = System.Drawing.Color.White
        Me.lblHeader_ZOffset.Location = New System.Drawing.Point(271, 78)
        Me.lblHeader_ZOffset.Name = "lblHeader_ZOffset"
        Me.lblHeader_ZOffset.Size = New System.Drawing.Size(64, 23)
        Me.lblHeader_ZOffset.TabIndex = 5
        Me.lblHeader_ZOffset.Text = "Z Offset"
        Me.lblHeader_ZOffset.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeader_Retract
        '
        Me.lblHeader_Retract.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblHeader_Retract.BackColor = System.Drawing.Color.MidnightBlue
        Me.lblHeader_Retract.ForeColor = System.Drawing.Color.White
        Me.lblHeader_Retract.Location = New System.Drawing.Point(204, 78)
        Me.lblHeader_Retract.Name = "lblHeader_Retract"
        Me.lblHeader_Retract.Size = New System.Drawing.Size(64, 23)
        Me.lblHeader_Retract.TabIndex = 4
        Me.lblHeader_Retract.Text = "Retract"
        Me.lblHeader_Retract.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeader_Speed
        '
        Me.lblHeader_Speed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblHeader_Speed.BackColor = System.Drawing.Color.MidnightBlue
        Me.lblHeader_Speed.ForeColor = System.Drawing.Color.White
        Me.lblHeader_Speed.Location = New System.Drawing.Point(137, 78)
        Me.lblHeader_Speed.Name = "lblHeader_Speed"
        Me.lblHeader_Speed.Size = New System.Drawing.Size(64, 23)
        Me.lblHeader_Speed.TabIndex = 2
        Me.lblHeader_Speed.Text = "Speed"
        Me.lblHeader_Speed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeader_Feed
        '
        Me.lblHeader_Feed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblHeader_Feed.BackColor = System.Drawing.Color.MidnightBlue
        Me.lblHeader_Feed.ForeColor = System.Drawing.Color.White
        Me.lblHeader_Feed.Location = New System.Drawing.Point(70, 78)
        Me.lblHeader_Feed.Name = "lblHeader_Feed"
        Me.lblHeader_Feed.Size = New System.Drawing.Size(64, 23)
        Me.lblHeader_Feed.TabIndex = 1
        Me.lblHeader_Feed.Text = "Feed"
        Me.lblHeader_Feed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeader_Diameter
        '
        Me.lblHeader_Diameter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblHeader_Diameter.BackColor = System.Drawing.Color.MidnightBlue
        Me.lblHeader_Diameter.ForeColor = System.Drawing.Color.White
        Me.lblHeader_Diameter.Location = New System.Drawing.Point(3, 78)
        Me.lblHeader_Diameter.Name = "lblHeader_Diameter"
        Me.lblHeader_Diameter.Size = New System.Drawing.Size(64, 23)
        Me.lblHeader_Diameter.TabIndex = 0
        Me.lblHeader_Diameter.Text = "Diameter"
        Me.lblHeader_Diameter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTop.Controls.Add(Me.btnChangeSpeedAndFeedProfileDirectory)
        Me.pnlTop.Controls.Add(Me.lblUnits_CAM)
        Me.pnlTop.Controls.Add(Me.btnHelp)
        Me.pnlTop.Controls.Add(Me.Label5)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(5, 5)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Padding = New System.Windows.Forms.Padding(10, 10, 10, 0)
        Me.pnlTop.Size = New System.Drawing.Size(493, 44)
        Me.pnlTop.TabIndex = 3
        '
        'btnChangeSpeedAndFeedProfileDirectory
        '
        Me.btnChangeSpeedAndFeedProfileDirectory.Location = New System.Drawing.Point(80, 18)
        Me.btnChangeSpeedAndFeedProfileDirectory.Name = "btnChangeSpeedAndFeedProfileDirectory"
        Me.btnChangeSpeedAndFeedProfileDirectory.Size = New System.Drawing.Size(256, 23)
        Me.btnChangeSpeedAndFeedProfileDirectory.TabIndex = 17
        Me.btnChangeSpeedAndFeedProfileDirectory.Text = "Change Feed and Speed Profile Directory"
        Me.btnChangeSpeedAndFeedProfileDirectory.UseVisualStyleBackColor = True
        '
        'lblUnits_CAM
        '
        Me.lblUnits_CAM.BackColor = System.Drawing.Color.LightBlue
        Me.lblUnits_CAM.Location = New System.Drawing.Point(17, 17)
        Me.lblUnits_CAM.Name = "lblUnits_CAM"
        Me.lblUnits_CAM.Size = New System.Drawing.Size(57, 23)
        Me.lblUnits_CAM.TabIndex = 16
        Me.lblUnits_CAM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(342, 18)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(59, 23)
        Me.btnHelp.TabIndex = 15
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "CAM Units"
        '
        'EditFeedAndSpeedProfiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(758, 588)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlPlatedDrills)
        Me.Name = "EditFeedAndSpeedProfiles"
        Me.ShowIcon = False
        Me.Text = "Edit Drill Feed and Speed Profiles"
        Me.grpAvailalbeDrills.ResumeLayout(False)
        Me.grpAvailalbeDrills.PerformLayout()
        Me.pnlRight.ResumeLayout(False)
        Me.pnlPlatedDrills.ResumeLayout(False)
        Me.pnlUnits.ResumeLayout(False)
        Me.pnlPlatedDrills_Top.ResumeLayout(False)
        Me.grpFeedAndSpeedProfile.ResumeLayout(False)
        Me.grpFeedAndSpeedProfile.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtMaxHits As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtZOffset As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtRetract As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnUpdateSelected As System.Windows.Forms.Button
    Friend WithEvents btnDeleteSelected As System.Windows.Forms.Button
    Friend WithEvents btnDeleteAll As System.Windows.Forms.Button
    Friend WithEvents txtSpeed As System.Windows.Forms.TextBox
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFeed As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpAvailalbeDrills As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents pnlPlatedDrills As System.Windows.Forms.Panel
    Friend WithEvents pnlPlatedDrills_Top As System.Windows.Forms.Panel
    Friend WithEvents grpFeedAndSpeedProfile As System.Windows.Forms.GroupBox
    Friend WithEvents btnSaveAs As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboSelectExistingProfile As System.Windows.Forms.ComboBox
    Friend WithEvents lblHeader_TableFeed As System.Windows.Forms.Label
    Friend WithEvents lblHeader_ZOffset As System.Windows.Forms.Label
    Friend WithEvents lblHeader_Retract As System.Windows.Forms.Label
    Friend WithEvents lblHeader_Speed As System.Windows.Forms.Label
    Friend WithEvents lblHeader_Feed As System.Windows.Forms.Label
    Friend WithEvents lblHeader_Diameter As System.Windows.Forms.Label
    Friend WithEvents txtDiameter As System.Windows.Forms.TextBox
    Friend WithEvents pnlToolRows As System.Windows.Forms.Panel
    Friend WithEvents pnlUnits As System.Windows.Forms.Panel
    Friend WithEvents lblUnits_ZOffset As System.Windows.Forms.Label
    Friend WithEvents lblUnits_Retract As System.Windows.Forms.Label
    Friend WithEvents lblUnits_Speed As System.Windows.Forms.Label
    Friend WithEvents lblUnits_Feed As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblUnits_Diameter As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents lblUnits_CAM As System.Windows.Forms.Label
    Friend WithEvents btnChangeSpeedAndFeedProfileDirectory As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTableFeed As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblUnits_TableFeed As System.Windows.Forms.Label

End Class
