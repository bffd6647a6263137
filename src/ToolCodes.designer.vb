<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ToolCodes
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnMergeTools = New System.Windows.Forms.Button()
        Me.btnClearSelected = New System.Windows.Forms.Button()
        Me.btnDeleteUnused = New System.Windows.Forms.Button()
        Me.btnTranscodeBySize = New System.Windows.Forms.Button()
        Me.btnEditSelected = New System.Windows.Forms.Button()
        Me.btnTranscodeSelected = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnEditFeedAndSpeedProfiles = New System.Windows.Forms.Button()
        Me.cboFeedsAndSpeedsProfile = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.grpSwellDrills = New System.Windows.Forms.GroupBox()
        Me.btnSwellDrills_Minus = New System.Windows.Forms.Button()
        Me.btnSwellDrills_Plus = New System.Windows.Forms.Button()
        Me.btnCreateDrillReportFile_Overwrite = New System.Windows.Forms.Button()
        Me.btnCreateDrillReportFile_Append = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grpAdjustDiameters = New System.Windows.Forms.GroupBox()
        Me.optAdjustDiameters_No = New System.Windows.Forms.RadioButton()
        Me.optAdjustDiameters_Yes = New System.Windows.Forms.RadioButton()
        Me.btnEditDrillEtchProfiles = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboDrillEtchProfile = New System.Windows.Forms.ComboBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnRestoreOriginalToolSettings = New System.Windows.Forms.Button()
        Me.btnFindClosest = New System.Windows.Forms.Button()
        Me.grpIfClosestDiameterIsEquidistant = New System.Windows.Forms.GroupBox()
        Me.optChooseLarger = New System.Windows.Forms.RadioButton()
        Me.optChooseSmaller = New System.Windows.Forms.RadioButton()
        Me.cboUnits = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlToolRows = New System.Windows.Forms.Panel()
        Me.dgToolCodes = New System.Windows.Forms.DataGridView()
        Me.dcSwellTool = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dcToolNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.dcDiameter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcDrillCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcRoutCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcClosestDiameter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcDelta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcFeed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcSpeed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcRetract = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcZOffset = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcTableFeed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcMaxHits = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dcNumberOfDrills = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctxMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiEditToolSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlBottom.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.grpSwellDrills.SuspendLayout()
        Me.grpAdjustDiameters.SuspendLayout()
        Me.grpIfClosestDiameterIsEquidistant.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlToolRows.SuspendLayout()
        CType(Me.dgToolCodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlBottom.Controls.Add(Me.btnMergeTools)
        Me.pnlBottom.Controls.Add(Me.btnClearSelected)
        Me.pnlBottom.Controls.Add(Me.btnDeleteUnused)
        Me.pnlBottom.Controls.Add(Me.btnTranscodeBySize)
        Me.pnlBottom.Controls.Add(Me.btnEditSelected)
        Me.pnlBottom.Controls.Add(Me.btnTranscodeSelected)
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 633)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlBottom.Size = New System.Drawing.Size(924, 29)
        Me.pnlBottom.TabIndex = 0
        '
        'btnMergeTools
        '
        Me.btnMergeTools.Location = New System.Drawing.Point(668, 3)
        Me.btnMergeTools.Name = "btnMergeTools"
        Me.btnMergeTools.Size = New System.Drawing.Size(92, 23)
        Me.btnMergeTools.TabIndex = 9
        Me.btnMergeTools.Text = "Merge Tools"
        Me.btnMergeTools.UseVisualStyleBackColor = True
        '
        'btnClearSelected
        '
        Me.btnClearSelected.Location = New System.Drawing.Point(235, 3)
        Me.btnClearSelected.Name = "btnClearSelected"
        Me.btnClearSelected.Size = New System.Drawing.Size(95, 23)
        Me.btnClearSelected.TabIndex = 8
        Me.btnClearSelected.Text = "Clear Selected"
        Me.btnClearSelected.UseVisualStyleBackColor = True
        '
        'btnDeleteUnused
        '
        Me.btnDeleteUnused.Location = New System.Drawing.Point(140, 3)
        Me.btnDeleteUnused.Name = "btnDeleteUnused"
        Me.btnDeleteUnused.Size = New System.Drawing.Size(93, 23)
        Me.btnDeleteUnused.TabIndex = 7
        Me.btnDeleteUnused.Text = "Delete Unused"
        Me.btnDeleteUnused.UseVisualStyleBackColor = True
        '
        'btnTranscodeBySize
        '
        Me.btnTranscodeBySize.Location = New System.Drawing.Point(554, 3)
        Me.btnTranscodeBySize.Name = "btnTranscodeBySize"
        Me.btnTranscodeBySize.Size = New System.Drawing.Size(112, 23)
        Me.btnTranscodeBySize.TabIndex = 3
        Me.btnTranscodeBySize.Text = "Transcode By Size"
        Me.btnTranscodeBySize.UseVisualStyleBackColor = True
        '
        'btnEditSelected
        '
        Me.btnEditSelected.Location = New System.Drawing.Point(332, 3)
        Me.btnEditSelected.Name = "btnEditSelected"
        Me.btnEditSelected.Size = New System.Drawing.Size(90, 23)
        Me.btnEditSelected.TabIndex = 4
        Me.btnEditSelected.Text = "Edit Selected"
        Me.btnEditSelected.UseVisualStyleBackColor = True
        '
        'btnTranscodeSelected
        '
        Me.btnTranscodeSelected.Location = New System.Drawing.Point(424, 3)
        Me.btnTranscodeSelected.Name = "btnTranscodeSelected"
        Me.btnTranscodeSelected.Size = New System.Drawing.Size(128, 23)
        Me.btnTranscodeSelected.TabIndex = 2
        Me.btnTranscodeSelected.Text = "Transcode Selected"
        Me.btnTranscodeSelected.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(839, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnEditFeedAndSpeedProfiles
        '
        Me.btnEditFeedAndSpeedProfiles.Location = New System.Drawing.Point(213, 94)
        Me.btnEditFeedAndSpeedProfiles.Name = "btnEditFeedAndSpeedProfiles"
        Me.btnEditFeedAndSpeedProfiles.Size = New System.Drawing.Size(173, 23)
        Me.btnEditFeedAndSpeedProfiles.TabIndex = 3
        Me.btnEditFeedAndSpeedProfiles.Text = "Edit Feed and Speed Profiles"
        Me.btnEditFeedAndSpeedProfiles.UseVisualStyleBackColor = True
        '
        'cboFeedsAndSpeedsProfile
        '
        Me.cboFeedsAndSpeedsProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFeedsAndSpeedsProfile.FormattingEnabled = True
        Me.cboFeedsAndSpeedsProfile.Location = New System.Drawing.Point(10, 95)
        Me.cboFeedsAndSpeedsProfile.Name = "cboFeedsAndSpeedsProfile"
        Me.cboFeedsAndSpeedsProfile.Size = New System.Drawing.Size(197, 21)
        Me.cboFeedsAndSpeedsProfile.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Feeds and Speeds Profile"
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTop.Controls.Add(Me.grpSwellDrills)
        Me.pnlTop.Controls.Add(Me.btnCreateDrillReportFile_Overwrite)
        Me.pnlTop.Controls.Add(Me.btnCreateDrillReportFile_Append)
        Me.pnlTop.Controls.Add(Me.Label6)
        Me.pnlTop.Controls.Add(Me.grpAdjustDiameters)
        Me.pnlTop.Controls.Add(Me.btnEditDrillEtchProfiles)
        Me.pnlTop.Controls.Add(Me.Label5)
        Me.pnlTop.Controls.Add(Me.cboDrillEtchProfile)
        Me.pnlTop.Controls.Add(Me.btnHelp)
        Me.pnlTop.Controls.Add(Me.btnRestoreOriginalToolSettings)
        Me.pnlTop.Controls.Add(Me.btnFindClosest)
        Me.pnlTop.Controls.Add(Me.btnEditFeedAndSpeedProfiles)
        Me.pnlTop.Controls.Add(Me.grpIfClosestDiameterIsEquidistant)
        Me.pnlTop.Controls.Add(Me.cboUnits)
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Controls.Add(Me.Label2)
        Me.pnlTop.Controls.Add(Me.cboFeedsAndSpeedsProfile)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Padding = New System.Windows.Forms.Padding(10, 10, 10, 0)
        Me.pnlTop.Size = New System.Drawing.Size(924, 124)
        Me.pnlTop.TabIndex = 1
        '
        'grpSwellDrills
        '
        Me.grpSwellDrills.Controls.Add(Me.btnSwellDrills_Minus)
        Me.grpSwellDrills.Controls.Add(Me.btnSwellDrills_Plus)
        Me.grpSwellDrills.Location = New System.Drawing.Point(392, 34)
        Me.grpSwellDrills.Name = "grpSwellDrills"
        Me.grpSwellDrills.Size = New System.Drawing.Size(101, 49)
        Me.grpSwellDrills.TabIndex = 28
        Me.grpSwellDrills.TabStop = False
        Me.grpSwellDrills.Text = "Swell Drills"
        '
        'btnSwellDrills_Minus
        '
        Me.btnSwellDrills_Minus.Location = New System.Drawing.Point(56, 17)
        Me.btnSwellDrills_Minus.Name = "btnSwellDrills_Minus"
        Me.btnSwellDrills_Minus.Size = New System.Drawing.Size(29, 23)
        Me.btnSwellDrills_Minus.TabIndex = 1
        Me.btnSwellDrills_Minus.Text = "-"
        Me.btnSwellDrills_Minus.UseVisualStyleBackColor = True
        '
        'btnSwellDrills_Plus
        '
        Me.btnSwellDrills_Plus.Location = New System.Drawing.Point(17, 17)
        Me.btnSwellDrills_Plus.Name = "btnSwellDrills_Plus"
        Me.btnSwellDrills_Plus.Size = New System.Drawing.Size(29, 23)
        Me.btnSwellDrills_Plus.TabIndex = 0
        Me.btnSwellDrills_Plus.Text = "+"
        Me.btnSwellDrills_Plus.UseVisualStyleBackColor = True
        '
        'btnCreateDrillReportFile_Overwrite
        '
        Me.btnCreateDrillReportFile_Overwrite.Location = New System.Drawing.Point(661, 24)
        Me.btnCreateDrillReportFile_Overwrite.Name = "btnCreateDrillReportFile_Overwrite"
        Me.btnCreateDrillReportFile_Overwrite.Size = New System.Drawing.Size(66, 23)
        Me.btnCreateDrillReportFile_Overwrite.TabIndex = 27
        Me.btnCreateDrillReportFile_Overwrite.Text = "Overwrite"
        Me.btnCreateDrillReportFile_Overwrite.UseVisualStyleBackColor = True
        '
        'btnCreateDrillReportFile_Append
        '
        Me.btnCreateDrillReportFile_Append.Location = New System.Drawing.Point(606, 24)
        Me.btnCreateDrillReportFile_Append.Name = "btnCreateDrillReportFile_Append"
        Me.btnCreateDrillReportFile_Append.Size = New System.Drawing.Size(55, 23)
        Me.btnCreateDrillReportFile_Append.TabIndex = 26
        Me.btnCreateDrillReportFile_Append.Text = "Append"
        Me.btnCreateDrillReportFile_Append.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(607, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Create Drill Report File"
        '
        'grpAdjustDiameters
        '
        Me.grpAdjustDiameters.Controls.Add(Me.optAdjustDiameters_No)
        Me.grpAdjustDiameters.Controls.Add(Me.optAdjustDiameters_Yes)
        Me.grpAdjustDiameters.Location = New System.Drawing.Point(500, 40)
        Me.grpAdjustDiameters.Name = "grpAdjustDiameters"
        Me.grpAdjustDiameters.Size = New System.Drawing.Size(97, 77)
        Me.grpAdjustDiameters.TabIndex = 24
        Me.grpAdjustDiameters.TabStop = False
        Me.grpAdjustDiameters.Text = "Output Closest Diameter When Closing?"
        '
        'optAdjustDiameters_No
        '
        Me.optAdjustDiameters_No.AutoSize = True
        Me.optAdjustDiameters_No.Location = New System.Drawing.Point(51, 55)
        Me.optAdjustDiameters_No.Name = "optAdjustDiameters_No"
        Me.optAdjustDiameters_No.Size = New System.Drawing.Size(39, 17)
        Me.optAdjustDiameters_No.TabIndex = 1
        Me.optAdjustDiameters_No.TabStop = True
        Me.optAdjustDiameters_No.Text = "No"
        Me.optAdjustDiameters_No.UseVisualStyleBackColor = True
        '
        'optAdjustDiameters_Yes
        '
        Me.optAdjustDiameters_Yes.AutoSize = True
        Me.optAdjustDiameters_Yes.Location = New System.Drawing.Point(6, 54)
        Me.optAdjustDiameters_Yes.Name = "optAdjustDiameters_Yes"
        Me.optAdjustDiameters_Yes.Size = New System.Drawing.Size(43, 17)
        Me.optAdjustDiameters_Yes.TabIndex = 0
        Me.optAdjustDiameters_Yes.TabStop = True
        Me.optAdjustDiameters_Yes.Text = "Yes"
        Me.optAdjustDiameters_Yes.UseVisualStyleBackColor = True
        '
        'btnEditDrillEtchProfiles
        '
        Me.btnEditDrillEtchProfiles.Location = New System.Drawing.Point(213, 52)
        Me.btnEditDrillEtchProfiles.Name = "btnEditDrillEtchProfiles"
        Me.btnEditDrillEtchProfiles.Size = New System.Drawing.Size(173, 23)
        Me.btnEditDrillEtchProfiles.TabIndex = 21
        Me.btnEditDrillEtchProfiles.Text = "Edit Drill Etch Profiles"
        Me.btnEditDrillEtchProfiles.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Drill Etch Profile"
        '
        'cboDrillEtchProfile
        '
        Me.cboDrillEtchProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDrillEtchProfile.FormattingEnabled = True
        Me.cboDrillEtchProfile.Location = New System.Drawing.Point(10, 53)
        Me.cboDrillEtchProfile.Name = "cboDrillEtchProfile"
        Me.cboDrillEtchProfile.Size = New System.Drawing.Size(197, 21)
        Me.cboDrillEtchProfile.TabIndex = 20
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(839, 52)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(45, 23)
        Me.btnHelp.TabIndex = 18
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnRestoreOriginalToolSettings
        '
        Me.btnRestoreOriginalToolSettings.Location = New System.Drawing.Point(606, 51)
        Me.btnRestoreOriginalToolSettings.Name = "btnRestoreOriginalToolSettings"
        Me.btnRestoreOriginalToolSettings.Size = New System.Drawing.Size(165, 23)
        Me.btnRestoreOriginalToolSettings.TabIndex = 17
        Me.btnRestoreOriginalToolSettings.Text = "Restore Original Tool Settings"
        Me.btnRestoreOriginalToolSettings.UseVisualStyleBackColor = True
        '
        'btnFindClosest
        '
        Me.btnFindClosest.Location = New System.Drawing.Point(392, 94)
        Me.btnFindClosest.Name = "btnFindClosest"
        Me.btnFindClosest.Size = New System.Drawing.Size(101, 23)
        Me.btnFindClosest.TabIndex = 16
        Me.btnFindClosest.Text = "Find Closest"
        Me.btnFindClosest.UseVisualStyleBackColor = True
        '
        'grpIfClosestDiameterIsEquidistant
        '
        Me.grpIfClosestDiameterIsEquidistant.Controls.Add(Me.optChooseLarger)
        Me.grpIfClosestDiameterIsEquidistant.Controls.Add(Me.optChooseSmaller)
        Me.grpIfClosestDiameterIsEquidistant.Location = New System.Drawing.Point(606, 80)
        Me.grpIfClosestDiameterIsEquidistant.Name = "grpIfClosestDiameterIsEquidistant"
        Me.grpIfClosestDiameterIsEquidistant.Size = New System.Drawing.Size(278, 37)
        Me.grpIfClosestDiameterIsEquidistant.TabIndex = 15
        Me.grpIfClosestDiameterIsEquidistant.TabStop = False
        Me.grpIfClosestDiameterIsEquidistant.Text = "If ""Closest Diameter"" is Equidistant"
        '
        'optChooseLarger
        '
        Me.optChooseLarger.AutoSize = True
        Me.optChooseLarger.Location = New System.Drawing.Point(132, 15)
        Me.optChooseLarger.Name = "optChooseLarger"
        Me.optChooseLarger.Size = New System.Drawing.Size(94, 17)
        Me.optChooseLarger.TabIndex = 1
        Me.optChooseLarger.TabStop = True
        Me.optChooseLarger.Text = "Choose Larger"
        Me.optChooseLarger.UseVisualStyleBackColor = True
        '
        'optChooseSmaller
        '
        Me.optChooseSmaller.AutoSize = True
        Me.optChooseSmaller.Location = New System.Drawing.Point(26, 15)
        Me.optChooseSmaller.Name = "optChooseSmaller"
        Me.optChooseSmaller.Size = New System.Drawing.Size(98, 17)
        Me.optChooseSmaller.TabIndex = 0
        Me.optChooseSmaller.TabStop = True
        Me.optChooseSmaller.Text = "Choose Smaller"
        Me.optChooseSmaller.UseVisualStyleBackColor = True
        '
        'cboUnits
        '
        Me.cboUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnits.FormattingEnabled = True
        Me.cboUnits.Items.AddRange(New Object() {"in", "mils", "mm", "cm"})
        Me.cboUnits.Location = New System.Drawing.Point(777, 54)
        Me.cboUnits.Name = "cboUnits"
        Me.cboUnits.Size = New System.Drawing.Size(56, 21)
        Me.cboUnits.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(777, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Units"
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlMain.Controls.Add(Me.pnlToolRows)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 124)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlMain.Size = New System.Drawing.Size(924, 509)
        Me.pnlMain.TabIndex = 2
        '
        'pnlToolRows
        '
        Me.pnlToolRows.AutoScroll = True
        Me.pnlToolRows.Controls.Add(Me.dgToolCodes)
        Me.pnlToolRows.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlToolRows.Location = New System.Drawing.Point(10, 10)
        Me.pnlToolRows.Name = "pnlToolRows"
        Me.pnlToolRows.Size = New System.Drawing.Size(904, 489)
        Me.pnlToolRows.TabIndex = 2
        '
        'dgToolCodes
        '
        Me.dgToolCodes.AllowUserToAddRows = False
        Me.dgToolCodes.AllowUserToDeleteRows = False
        Me.dgToolCodes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgToolCodes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dcSwellTool, Me.dcToolNumber, Me.dcType, Me.dcDiameter, Me.dcDrillCount, Me.dcRoutCount, Me.dcClosestDiameter, Me.dcDelta, Me.dcFeed, Me.dcSpeed, Me.dcRetract, Me.dcZOffset, Me.dcTableFeed, Me.dcMaxHits, Me.dcNumberOfDrills})
        Me.dgToolCodes.ContextMenuStrip = Me.ctxMenuStrip
        Me.dgToolCodes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgToolCodes.Location = New System.Drawing.Point(0, 0)
        Me.dgToolCodes.Name = "dgToolCodes"
        Me.dgToolCodes.Size = New System.Drawing.Size(904, 489)
        Me.dgToolCodes.TabIndex = 0
        '
        'dcSwellTool
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.NullValue = False
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dcSwellTool.DefaultCellStyle = DataGridViewCellStyle13
        Me.dcSwellTool.FalseValue = "False"
        Me.dcSwellTool.HeaderText = "Swell Tool?"
        Me.dcSwellTool.Name = "dcSwellTool"
        Me.dcSwellTool.TrueValue = "True"
        Me.dcSwellTool.Width = 40
        '
        'dcToolNumber
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dcToolNumber.DefaultCellStyle = DataGridViewCellStyle14
        Me.dcToolNumber.HeaderText = "Tool #"
        Me.dcToolNumber.Name = "dcToolNumber"
        Me.dcToolNumber.ReadOnly = True
        Me.dcToolNumber.Width = 40
        '
        'dcType
        '
        Me.dcType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dcType.HeaderText = "Type"
        Me.dcType.Items.AddRange(New Object() {"Plated", "Non-plated", "Tooling", "Via", "Rout", "?"})
        Me.dcType.Name = "dcType"
        Me.dcType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dcType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dcType.Width = 56
        '
        'dcDiameter
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dcDiameter.DefaultCellStyle = DataGridViewCellStyle15
        Me.dcDiameter.HeaderText = "Diameter (in)"
        Me.dcDiameter.Name = "dcDiameter"
        Me.dcDiameter.ReadOnly = True
        Me.dcDiameter.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dcDiameter.Width = 60
        '
        'dcDrillCount
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dcDrillCount.DefaultCellStyle = DataGridViewCellStyle16
        Me.dcDrillCount.HeaderText = "Drill Count"
        Me.dcDrillCount.Name = "dcDrillCount"
        Me.dcDrillCount.ReadOnly = True
        Me.dcDrillCount.Width = 50
        '
        'dcRoutCount
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dcRoutCount.DefaultCellStyle = DataGridViewCellStyle17
        Me.dcRoutCount.HeaderText = "Rout Count"
        Me.dcRoutCount.Name = "dcRoutCount"
        Me.dcRoutCount.ReadOnly = True
        Me.dcRoutCount.Width = 50
        '
        'dcClosestDiameter
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dcClosestDiameter.DefaultCellStyle = DataGridViewCellStyle18
        Me.dcClosestDiameter.HeaderText = "Closest Diameter (in)"
        Me.dcClosestDiameter.Name = "dcClosestDiameter"
        Me.dcClosestDiameter.ReadOnly = True
        Me.dcClosestDiameter.Width = 60
        '
        'dcDelta
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dcDelta.DefaultCellStyle = DataGridViewCellStyle19
        Me.dcDelta.HeaderText = "Delta   (in)"
        Me.dcDelta.Name = "dcDelta"
        Me.dcDelta.ReadOnly = True
        Me.dcDelta.Width = 70
        '
        'dcFeed
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dcFeed.DefaultCellStyle = DataGridViewCellStyle20
        Me.dcFeed.HeaderText = "Feed (in/min)"
        Me.dcFeed.Name = "dcFeed"
        Me.dcFeed.ReadOnly = True
        Me.dcFeed.Width = 60
        '
        'dcSpeed
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dcSpeed.DefaultCellStyle = DataGridViewCellStyle21
        Me.dcSpeed.HeaderText = "Speed (k-rpm)"
        Me.dcSpeed.Name = "dcSpeed"
        Me.dcSpeed.ReadOnly = True
        Me.dcSpeed.Width = 70
        '
        'dcRetract
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dcRetract.DefaultCellStyle = DataGridViewCellStyle22
        Me.dcRetract.HeaderText = "Retract (in/min)"
        Me.dcRetract.Name = "dcRetract"
        Me.dcRetract.ReadOnly = True
        Me.dcRetract.Width = 60
        '
        'dcZOffset
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dcZOffset.DefaultCellStyle = DataGridViewCellStyle23
        Me.dcZOffset.HeaderText = "Z Offset (in)"
        Me.dcZOffset.Name = "dcZOffset"
        Me.dcZOffset.ReadOnly = True
        Me.dcZOffset.Width = 60
        '
        'dcTableFeed
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dcTableFeed.DefaultCellStyle = DataGridViewCellStyle24
        Me.dcTableFeed.HeaderText = "Table Feed (in/min)"
        Me.dcTableFeed.Name = "dcTableFeed"
        Me.dcTableFeed.ReadOnly = True
        Me.dcTableFeed.Width = 60
        '
        'dcMaxHits
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dcMaxHits.DefaultCellStyle = DataGridViewCellStyle25
        Me.dcMaxHits.HeaderText = "Max Hits"
        Me.dcMaxHits.Name = "dcMaxHits"
        Me.dcMaxHits.ReadOnly = True
        Me.dcMaxHits.Width = 50
        '
        'dcNumberOfDrills
        '
        Me.dcNumberOfDrills.HeaderText = "# Drills"
        Me.dcNumberOfDrills.Name = "dcNumberOfDrills"
        Me.dcNumberOfDrills.ReadOnly = True
        Me.dcNumberOfDrills.Width = 50
        '
        'ctxMenuStrip
        '
        Me.ctxMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiEditToolSettings})
        Me.ctxMenuStrip.Name = "ctxMenuStrip"
        Me.ctxMenuStrip.Size = New System.Drawing.Size(166, 26)
        '
        'tsmiEditToolSettings
        '
        Me.tsmiEditToolSettings.Name = "tsmiEditToolSettings"
        Me.tsmiEditToolSettings.Size = New System.Drawing.Size(165, 22)
        Me.tsmiEditToolSettings.Text = "Edit Tool Settings"
        '
        'ToolCodes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(924, 662)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlBottom)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ToolCodes"
        Me.ShowIcon = False
        Me.Text = "Tool Codes"
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.grpSwellDrills.ResumeLayout(False)
        Me.grpAdjustDiameters.ResumeLayout(False)
        Me.grpAdjustDiameters.PerformLayout()
        Me.grpIfClosestDiameterIsEquidistant.ResumeLayout(False)
        Me.grpIfClosestDiameterIsEquidistant.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlToolRows.ResumeLayout(False)
        CType(Me.dgToolCodes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents cboFeedsAndSpeedsProfile As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents btnEditFeedAndSpeedProfiles As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboUnits As System.Windows.Forms.ComboBox
    Friend WithEvents pnlToolRows As System.Windows.Forms.Panel
    Friend WithEvents grpIfClosestDiameterIsEquidistant As System.Windows.Forms.GroupBox
    Friend WithEvents optChooseLarger As System.Windows.Forms.RadioButton
    Friend WithEvents optChooseSmaller As System.Windows.Forms.RadioButton
    Friend WithEvents btnFindClosest As System.Windows.Forms.Button
    Friend WithEvents btnRestoreOriginalToolSettings As System.Windows.Forms.Button
    Friend WithEvents btnTranscodeSelected As System.Windows.Forms.Button
    Friend WithEvents btnTranscodeBySize As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnEditSelected As System.Windows.Forms.Button
    Friend WithEvents btnDeleteUnused As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboDrillEtchProfile As System.Windows.Forms.ComboBox
    Friend WithEvents btnEditDrillEtchProfiles As System.Windows.Forms.Button
    Friend WithEvents ctxMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiEditToolSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpAdjustDiameters As System.Windows.Forms.GroupBox
    Friend WithEvents optAdjustDiameters_No As System.Windows.Forms.RadioButton
    Friend WithEvents optAdjustDiameters_Yes As System.Windows.Forms.RadioButton
    Friend WithEvents btnClearSelected As System.Windows.Forms.Button
    Friend WithEvents btnCreateDrillReportFile_Overwrite As System.Windows.Forms.Button
    Friend WithEvents btnCreateDrillReportFile_Append As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dgToolCodes As System.Windows.Forms.DataGridView
    Friend WithEvents dcSwellTool As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dcToolNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents dcDiameter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcDrillCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcRoutCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcClosestDiameter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcDelta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcFeed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcSpeed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcRetract As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcZOffset As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcTableFeed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcMaxHits As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dcNumberOfDrills As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grpSwellDrills As System.Windows.Forms.GroupBox
    Friend WithEvents btnSwellDrills_Minus As System.Windows.Forms.Button
    Friend WithEvents btnSwellDrills_Plus As System.Windows.Forms.Button
    Friend WithEvents btnMergeTools As System.Windows.Forms.Button

End Class
