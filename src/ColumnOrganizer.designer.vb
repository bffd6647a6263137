<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ColumnOrganizer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ColumnOrganizer))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.cboSeparationCharacter = New System.Windows.Forms.ComboBox()
        Me.ctxSeparationCharacter = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpDoesTheFirstRowHaveHeaders = New System.Windows.Forms.GroupBox()
        Me.optHeaders_No = New System.Windows.Forms.RadioButton()
        Me.optHeaders_Yes = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.grpChooseUnits = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboUnits_FeedRetract = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboUnits_DiameterZOffset = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlPickAndPlaceSetups_Current = New System.Windows.Forms.Panel()
        Me.pnlRawData = New System.Windows.Forms.Panel()
        Me.lblRawData = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlShowNextLine = New System.Windows.Forms.Panel()
        Me.btnShowFirstLine = New System.Windows.Forms.Button()
        Me.btnShowNextLine = New System.Windows.Forms.Button()
        Me.pnlFirstRow = New System.Windows.Forms.Panel()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblCurrentData = New System.Windows.Forms.Label()
        Me.pnlRequiredColumns = New System.Windows.Forms.Panel()
        Me.grpRequiredColumns = New System.Windows.Forms.GroupBox()
        Me.btnSetDiameterColumn = New System.Windows.Forms.Button()
        Me.lblStatus_Diameter = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnSetMaxHitsColumn = New System.Windows.Forms.Button()
        Me.btnSetZOffsetColumn = New System.Windows.Forms.Button()
        Me.btnSetRetractColumn = New System.Windows.Forms.Button()
        Me.btnSetSpeedColumn = New System.Windows.Forms.Button()
        Me.btnSetFeedColumn = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblStatus_MaxHits = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblStatus_ZOffset = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblStatus_Feed = New System.Windows.Forms.Label()
        Me.lblStatus_Retract = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblStatus_Speed = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grpOptionalColumns = New System.Windows.Forms.GroupBox()
        Me.btnSetTableFeedColumn = New System.Windows.Forms.Button()
        Me.lblStatus_TableFeed = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ctxSeparationCharacter.SuspendLayout()
        Me.grpDoesTheFirstRowHaveHeaders.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.grpChooseUnits.SuspendLayout()
        Me.pnlPickAndPlaceSetups_Current.SuspendLayout()
        Me.pnlRawData.SuspendLayout()
        Me.pnlShowNextLine.SuspendLayout()
        Me.pnlRequiredColumns.SuspendLayout()
        Me.grpRequiredColumns.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpOptionalColumns.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(758, 595)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(839, 595)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'cboSeparationCharacter
        '
        Me.cboSeparationCharacter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSeparationCharacter.ContextMenuStrip = Me.ctxSeparationCharacter
        Me.cboSeparationCharacter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeparationCharacter.DropDownWidth = 250
        Me.cboSeparationCharacter.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSeparationCharacter.FormattingEnabled = True
        Me.cboSeparationCharacter.Items.AddRange(New Object() {"<Add New>", "|", ","})
        Me.cboSeparationCharacter.Location = New System.Drawing.Point(6, 20)
        Me.cboSeparationCharacter.Name = "cboSeparationCharacter"
        Me.cboSeparationCharacter.Size = New System.Drawing.Size(159, 50)
        Me.cboSeparationCharacter.TabIndex = 3
        '
        'ctxSeparationCharacter
        '
        Me.ctxSeparationCharacter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem})
        Me.ctxSeparationCharacter.Name = "ctxSeparationCharacter"
        Me.ctxSeparationCharacter.Size = New System.Drawing.Size(108, 26)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.DeleteToolStripMenuItem.Text = "&Delete"
        '
        'grpDoesTheFirstRowHaveHeaders
        '
        Me.grpDoesTheFirstRowHaveHeaders.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDoesTheFirstRowHaveHeaders.Controls.Add(Me.optHeaders_No)
        Me.grpDoesTheFirstRowHaveHeaders.Controls.Add(Me.optHeaders_Yes)
        Me.grpDoesTheFirstRowHaveHeaders.Location = New System.Drawing.Point(499, 7)
        Me.grpDoesTheFirstRowHaveHeaders.Name = "grpDoesTheFirstRowHaveHeaders"
        Me.grpDoesTheFirstRowHaveHeaders.Size = New System.Drawing.Size(121, 74)
        Me.grpDoesTheFirstRowHaveHeaders.TabIndex = 5
        Me.grpDoesTheFirstRowHaveHeaders.TabStop = False
        Me.grpDoesTheFirstRowHaveHeaders.Text = "Does the First Row Contain Headers?"
        '
        'optHeaders_No
        '
        Me.optHeaders_No.AutoSize = True
        Me.optHeaders_No.Location = New System.Drawing.Point(69, 31)
        Me.optHeaders_No.Name = "optHeaders_No"
        Me.optHeaders_No.Size = New System.Drawing.Size(39, 17)
        Me.optHeaders_No.TabIndex = 1
        Me.optHeaders_No.TabStop = True
        Me.optHeaders_No.Text = "No"
        Me.optHeaders_No.UseVisualStyleBackColor = True
        '
        'optHeaders_Yes
        '
        Me.optHeaders_Yes.AutoSize = True
        Me.optHeaders_Yes.Location = New System.Drawing.Point(20, 31)
        Me.optHeaders_Yes.Name = "optHeaders_Yes"
        Me.optHeaders_Yes.Size = New System.Drawing.Size(43, 17)
        Me.optHeaders_Yes.TabIndex = 0
        Me.optHeaders_Yes.TabStop = True
        Me.optHeaders_Yes.Text = "Yes"
        Me.optHeaders_Yes.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cboSeparationCharacter)
        Me.GroupBox1.Location = New System.Drawing.Point(626, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(171, 74)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Column Separation Character"
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.btnHelp)
        Me.pnlTop.Controls.Add(Me.grpChooseUnits)
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Controls.Add(Me.grpDoesTheFirstRowHaveHeaders)
        Me.pnlTop.Controls.Add(Me.GroupBox1)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(924, 176)
        Me.pnlTop.TabIndex = 7
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(679, 95)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 9
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'grpChooseUnits
        '
        Me.grpChooseUnits.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpChooseUnits.Controls.Add(Me.Label8)
        Me.grpChooseUnits.Controls.Add(Me.cboUnits_FeedRetract)
        Me.grpChooseUnits.Controls.Add(Me.Label2)
        Me.grpChooseUnits.Controls.Add(Me.cboUnits_DiameterZOffset)
        Me.grpChooseUnits.Location = New System.Drawing.Point(804, 13)
        Me.grpChooseUnits.Name = "grpChooseUnits"
        Me.grpChooseUnits.Size = New System.Drawing.Size(107, 122)
        Me.grpChooseUnits.TabIndex = 8
        Me.grpChooseUnits.TabStop = False
        Me.grpChooseUnits.Text = "Choose Units"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 74)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Feed, Retract"
        '
        'cboUnits_FeedRetract
        '
        Me.cboUnits_FeedRetract.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnits_FeedRetract.FormattingEnabled = True
        Me.cboUnits_FeedRetract.Items.AddRange(New Object() {"in", "mils", "mm", "cm"})
        Me.cboUnits_FeedRetract.Location = New System.Drawing.Point(14, 92)
        Me.cboUnits_FeedRetract.Name = "cboUnits_FeedRetract"
        Me.cboUnits_FeedRetract.Size = New System.Drawing.Size(87, 21)
        Me.cboUnits_FeedRetract.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Diameter, ZOffset"
        '
        'cboUnits_DiameterZOffset
        '
        Me.cboUnits_DiameterZOffset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnits_DiameterZOffset.FormattingEnabled = True
        Me.cboUnits_DiameterZOffset.Items.AddRange(New Object() {"in", "mils", "mm", "cm"})
        Me.cboUnits_DiameterZOffset.Location = New System.Drawing.Point(14, 43)
        Me.cboUnits_DiameterZOffset.Name = "cboUnits_DiameterZOffset"
        Me.cboUnits_DiameterZOffset.Size = New System.Drawing.Size(87, 21)
        Me.cboUnits_DiameterZOffset.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(459, 150)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'pnlPickAndPlaceSetups_Current
        '
        Me.pnlPickAndPlaceSetups_Current.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlPickAndPlaceSetups_Current.Controls.Add(Me.pnlRawData)
        Me.pnlPickAndPlaceSetups_Current.Controls.Add(Me.pnlShowNextLine)
        Me.pnlPickAndPlaceSetups_Current.Controls.Add(Me.pnlFirstRow)
        Me.pnlPickAndPlaceSetups_Current.Controls.Add(Me.pnlHeader)
        Me.pnlPickAndPlaceSetups_Current.Controls.Add(Me.lblCurrentData)
        Me.pnlPickAndPlaceSetups_Current.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPickAndPlaceSetups_Current.Location = New System.Drawing.Point(0, 176)
        Me.pnlPickAndPlaceSetups_Current.Name = "pnlPickAndPlaceSetups_Current"
        Me.pnlPickAndPlaceSetups_Current.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlPickAndPlaceSetups_Current.Size = New System.Drawing.Size(924, 171)
        Me.pnlPickAndPlaceSetups_Current.TabIndex = 32
        '
        'pnlRawData
        '
        Me.pnlRawData.Controls.Add(Me.lblRawData)
        Me.pnlRawData.Controls.Add(Me.Label3)
        Me.pnlRawData.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRawData.Location = New System.Drawing.Point(10, 124)
        Me.pnlRawData.Name = "pnlRawData"
        Me.pnlRawData.Size = New System.Drawing.Size(904, 38)
        Me.pnlRawData.TabIndex = 27
        '
        'lblRawData
        '
        Me.lblRawData.BackColor = System.Drawing.Color.White
        Me.lblRawData.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRawData.ForeColor = System.Drawing.Color.Black
        Me.lblRawData.Location = New System.Drawing.Point(89, 3)
        Me.lblRawData.Name = "lblRawData"
        Me.lblRawData.Size = New System.Drawing.Size(801, 30)
        Me.lblRawData.TabIndex = 2
        Me.lblRawData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Raw Data"
        '
        'pnlShowNextLine
        '
        Me.pnlShowNextLine.Controls.Add(Me.btnShowFirstLine)
        Me.pnlShowNextLine.Controls.Add(Me.btnShowNextLine)
        Me.pnlShowNextLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlShowNextLine.Location = New System.Drawing.Point(10, 93)
        Me.pnlShowNextLine.Name = "pnlShowNextLine"
        Me.pnlShowNextLine.Size = New System.Drawing.Size(904, 31)
        Me.pnlShowNextLine.TabIndex = 26
        '
        'btnShowFirstLine
        '
        Me.btnShowFirstLine.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnShowFirstLine.Location = New System.Drawing.Point(89, 4)
        Me.btnShowFirstLine.Name = "btnShowFirstLine"
        Me.btnShowFirstLine.Size = New System.Drawing.Size(105, 23)
        Me.btnShowFirstLine.TabIndex = 3
        Me.btnShowFirstLine.Text = "Show First Line"
        Me.btnShowFirstLine.UseVisualStyleBackColor = True
        '
        'btnShowNextLine
        '
        Me.btnShowNextLine.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnShowNextLine.Location = New System.Drawing.Point(203, 4)
        Me.btnShowNextLine.Name = "btnShowNextLine"
        Me.btnShowNextLine.Size = New System.Drawing.Size(105, 23)
        Me.btnShowNextLine.TabIndex = 2
        Me.btnShowNextLine.Text = "Show Next Line"
        Me.btnShowNextLine.UseVisualStyleBackColor = True
        '
        'pnlFirstRow
        '
        Me.pnlFirstRow.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFirstRow.Location = New System.Drawing.Point(10, 63)
        Me.pnlFirstRow.Name = "pnlFirstRow"
        Me.pnlFirstRow.Size = New System.Drawing.Size(904, 30)
        Me.pnlFirstRow.TabIndex = 25
        '
        'pnlHeader
        '
        Me.pnlHeader.AutoScroll = True
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(10, 33)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.pnlHeader.Size = New System.Drawing.Size(904, 30)
        Me.pnlHeader.TabIndex = 7
        '
        'lblCurrentData
        '
        Me.lblCurrentData.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCurrentData.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentData.Location = New System.Drawing.Point(10, 10)
        Me.lblCurrentData.Name = "lblCurrentData"
        Me.lblCurrentData.Size = New System.Drawing.Size(904, 23)
        Me.lblCurrentData.TabIndex = 0
        Me.lblCurrentData.Text = "Current Feed And Speed Data"
        Me.lblCurrentData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlRequiredColumns
        '
        Me.pnlRequiredColumns.Controls.Add(Me.grpRequiredColumns)
        Me.pnlRequiredColumns.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRequiredColumns.Location = New System.Drawing.Point(0, 347)
        Me.pnlRequiredColumns.Name = "pnlRequiredColumns"
        Me.pnlRequiredColumns.Size = New System.Drawing.Size(924, 120)
        Me.pnlRequiredColumns.TabIndex = 33
        '
        'grpRequiredColumns
        '
        Me.grpRequiredColumns.Controls.Add(Me.btnSetDiameterColumn)
        Me.grpRequiredColumns.Controls.Add(Me.lblStatus_Diameter)
        Me.grpRequiredColumns.Controls.Add(Me.Label6)
        Me.grpRequiredColumns.Controls.Add(Me.btnSetMaxHitsColumn)
        Me.grpRequiredColumns.Controls.Add(Me.btnSetZOffsetColumn)
        Me.grpRequiredColumns.Controls.Add(Me.btnSetRetractColumn)
        Me.grpRequiredColumns.Controls.Add(Me.btnSetSpeedColumn)
        Me.grpRequiredColumns.Controls.Add(Me.btnSetFeedColumn)
        Me.grpRequiredColumns.Controls.Add(Me.Label11)
        Me.grpRequiredColumns.Controls.Add(Me.lblStatus_MaxHits)
        Me.grpRequiredColumns.Controls.Add(Me.Label9)
        Me.grpRequiredColumns.Controls.Add(Me.lblStatus_ZOffset)
        Me.grpRequiredColumns.Controls.Add(Me.Label7)
        Me.grpRequiredColumns.Controls.Add(Me.lblStatus_Feed)
        Me.grpRequiredColumns.Controls.Add(Me.lblStatus_Retract)
        Me.grpRequiredColumns.Controls.Add(Me.Label4)
        Me.grpRequiredColumns.Controls.Add(Me.Label5)
        Me.grpRequiredColumns.Controls.Add(Me.lblStatus_Speed)
        Me.grpRequiredColumns.Location = New System.Drawing.Point(19, 6)
        Me.grpRequiredColumns.Name = "grpRequiredColumns"
        Me.grpRequiredColumns.Size = New System.Drawing.Size(754, 109)
        Me.grpRequiredColumns.TabIndex = 20
        Me.grpRequiredColumns.TabStop = False
        Me.grpRequiredColumns.Text = "Required Columns"
        '
        'btnSetDiameterColumn
        '
        Me.btnSetDiameterColumn.Location = New System.Drawing.Point(6, 19)
        Me.btnSetDiameterColumn.Name = "btnSetDiameterColumn"
        Me.btnSetDiameterColumn.Size = New System.Drawing.Size(108, 40)
        Me.btnSetDiameterColumn.TabIndex = 24
        Me.btnSetDiameterColumn.Text = "Set Diameter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Column"
        Me.btnSetDiameterColumn.UseVisualStyleBackColor = True
        '
        'lblStatus_Diameter
        '
        Me.lblStatus_Diameter.Image = CType(resources.GetObject("lblStatus_Diameter.Image"), System.Drawing.Image)
        Me.lblStatus_Diameter.Location = New System.Drawing.Point(48, 78)
        Me.lblStatus_Diameter.Name = "lblStatus_Diameter"
        Me.lblStatus_Diameter.Size = New System.Drawing.Size(25, 25)
        Me.lblStatus_Diameter.TabIndex = 25
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(42, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Status"
        '
        'btnSetMaxHitsColumn
        '
        Me.btnSetMaxHitsColumn.Location = New System.Drawing.Point(596, 19)
        Me.btnSetMaxHitsColumn.Name = "btnSetMaxHitsColumn"
        Me.btnSetMaxHitsColumn.Size = New System.Drawing.Size(108, 40)
        Me.btnSetMaxHitsColumn.TabIndex = 23
        Me.btnSetMaxHitsColumn.Text = "Set MaxHits" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Column"
        Me.btnSetMaxHitsColumn.UseVisualStyleBackColor = True
        '
        'btnSetZOffsetColumn
        '
        Me.btnSetZOffsetColumn.Location = New System.Drawing.Point(478, 19)
        Me.btnSetZOffsetColumn.Name = "btnSetZOffsetColumn"
        Me.btnSetZOffsetColumn.Size = New System.Drawing.Size(108, 40)
        Me.btnSetZOffsetColumn.TabIndex = 22
        Me.btnSetZOffsetColumn.Text = "Set ZOffset" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Column"
        Me.btnSetZOffsetColumn.UseVisualStyleBackColor = True
        '
        'btnSetRetractColumn
        '
        Me.btnSetRetractColumn.Location = New System.Drawing.Point(360, 19)
        Me.btnSetRetractColumn.Name = "btnSetRetractColumn"
        Me.btnSetRetractColumn.Size = New System.Drawing.Size(108, 40)
        Me.btnSetRetractColumn.TabIndex = 21
        Me.btnSetRetractColumn.Text = "Set Retract" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Column"
        Me.btnSetRetractColumn.UseVisualStyleBackColor = True
        '
        'btnSetSpeedColumn
        '
        Me.btnSetSpeedColumn.Location = New System.Drawing.Point(242, 19)
        Me.btnSetSpeedColumn.Name = "btnSetSpeedColumn"
        Me.btnSetSpeedColumn.Size = New System.Drawing.Size(108, 40)
        Me.btnSetSpeedColumn.TabIndex = 20
        Me.btnSetSpeedColumn.Text = "Set Speed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Column"
        Me.btnSetSpeedColumn.UseVisualStyleBackColor = True
        '
        'btnSetFeedColumn
        '
        Me.btnSetFeedColumn.Location = New System.Drawing.Point(124, 19)
        Me.btnSetFeedColumn.Name = "btnSetFeedColumn"
        Me.btnSetFeedColumn.Size = New System.Drawing.Size(108, 40)
        Me.btnSetFeedColumn.TabIndex = 1
        Me.btnSetFeedColumn.Text = "Set Feed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Column"
        Me.btnSetFeedColumn.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(632, 62)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Status"
        '
        'lblStatus_MaxHits
        '
        Me.lblStatus_MaxHits.Image = CType(resources.GetObject("lblStatus_MaxHits.Image"), System.Drawing.Image)
        Me.lblStatus_MaxHits.Location = New System.Drawing.Point(638, 78)
        Me.lblStatus_MaxHits.Name = "lblStatus_MaxHits"
        Me.lblStatus_MaxHits.Size = New System.Drawing.Size(25, 25)
        Me.lblStatus_MaxHits.TabIndex = 18
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(513, 62)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Status"
        '
        'lblStatus_ZOffset
        '
        Me.lblStatus_ZOffset.Image = CType(resources.GetObject("lblStatus_ZOffset.Image"), System.Drawing.Image)
        Me.lblStatus_ZOffset.Location = New System.Drawing.Point(520, 78)
        Me.lblStatus_ZOffset.Name = "lblStatus_ZOffset"
        Me.lblStatus_ZOffset.Size = New System.Drawing.Size(25, 25)
        Me.lblStatus_ZOffset.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(394, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Status"
        '
        'lblStatus_Feed
        '
        Me.lblStatus_Feed.Image = CType(resources.GetObject("lblStatus_Feed.Image"), System.Drawing.Image)
        Me.lblStatus_Feed.Location = New System.Drawing.Point(166, 78)
        Me.lblStatus_Feed.Name = "lblStatus_Feed"
        Me.lblStatus_Feed.Size = New System.Drawing.Size(25, 25)
        Me.lblStatus_Feed.TabIndex = 10
        '
        'lblStatus_Retract
        '
        Me.lblStatus_Retract.Image = CType(resources.GetObject("lblStatus_Retract.Image"), System.Drawing.Image)
        Me.lblStatus_Retract.Location = New System.Drawing.Point(402, 78)
        Me.lblStatus_Retract.Name = "lblStatus_Retract"
        Me.lblStatus_Retract.Size = New System.Drawing.Size(25, 25)
        Me.lblStatus_Retract.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(156, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Status"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(275, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Status"
        '
        'lblStatus_Speed
        '
        Me.lblStatus_Speed.Image = CType(resources.GetObject("lblStatus_Speed.Image"), System.Drawing.Image)
        Me.lblStatus_Speed.Location = New System.Drawing.Point(284, 78)
        Me.lblStatus_Speed.Name = "lblStatus_Speed"
        Me.lblStatus_Speed.Size = New System.Drawing.Size(25, 25)
        Me.lblStatus_Speed.TabIndex = 12
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.grpOptionalColumns)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 467)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(924, 120)
        Me.Panel1.TabIndex = 34
        '
        'grpOptionalColumns
        '
        Me.grpOptionalColumns.Controls.Add(Me.btnSetTableFeedColumn)
        Me.grpOptionalColumns.Controls.Add(Me.lblStatus_TableFeed)
        Me.grpOptionalColumns.Controls.Add(Me.Label12)
        Me.grpOptionalColumns.Location = New System.Drawing.Point(19, 6)
        Me.grpOptionalColumns.Name = "grpOptionalColumns"
        Me.grpOptionalColumns.Size = New System.Drawing.Size(754, 109)
        Me.grpOptionalColumns.TabIndex = 20
        Me.grpOptionalColumns.TabStop = False
        Me.grpOptionalColumns.Text = "Optional Columns"
        '
        'btnSetTableFeedColumn
        '
        Me.btnSetTableFeedColumn.Location = New System.Drawing.Point(6, 19)
        Me.btnSetTableFeedColumn.Name = "btnSetTableFeedColumn"
        Me.btnSetTableFeedColumn.Size = New System.Drawing.Size(108, 40)
        Me.btnSetTableFeedColumn.TabIndex = 24
        Me.btnSetTableFeedColumn.Text = "Set TableFeed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Column"
        Me.btnSetTableFeedColumn.UseVisualStyleBackColor = True
        '
        'lblStatus_TableFeed
        '
        Me.lblStatus_TableFeed.Image = CType(resources.GetObject("lblStatus_TableFeed.Image"), System.Drawing.Image)
        Me.lblStatus_TableFeed.Location = New System.Drawing.Point(48, 78)
        Me.lblStatus_TableFeed.Name = "lblStatus_TableFeed"
        Me.lblStatus_TableFeed.Size = New System.Drawing.Size(25, 25)
        Me.lblStatus_TableFeed.TabIndex = 25
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(42, 62)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(37, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Status"
        '
        'ColumnOrganizer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(924, 622)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlRequiredColumns)
        Me.Controls.Add(Me.pnlPickAndPlaceSetups_Current)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ColumnOrganizer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Column Organizer"
        Me.ctxSeparationCharacter.ResumeLayout(False)
        Me.grpDoesTheFirstRowHaveHeaders.ResumeLayout(False)
        Me.grpDoesTheFirstRowHaveHeaders.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.grpChooseUnits.ResumeLayout(False)
        Me.grpChooseUnits.PerformLayout()
        Me.pnlPickAndPlaceSetups_Current.ResumeLayout(False)
        Me.pnlRawData.ResumeLayout(False)
        Me.pnlRawData.PerformLayout()
        Me.pnlShowNextLine.ResumeLayout(False)
        Me.pnlRequiredColumns.ResumeLayout(False)
        Me.grpRequiredColumns.ResumeLayout(False)
        Me.grpRequiredColumns.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.grpOptionalColumns.ResumeLayout(False)
        Me.grpOptionalColumns.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cboSeparationCharacter As System.Windows.Forms.ComboBox
    Friend WithEvents grpDoesTheFirstRowHaveHeaders As System.Windows.Forms.GroupBox
    Friend WithEvents optHeaders_No As System.Windows.Forms.RadioButton
    Friend WithEvents optHeaders_Yes As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlPickAndPlaceSetups_Current As System.Windows.Forms.Panel
    Friend WithEvents pnlRawData As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlShowNextLine As System.Windows.Forms.Panel
    Friend WithEvents btnShowNextLine As System.Windows.Forms.Button
    Friend WithEvents pnlFirstRow As System.Windows.Forms.Panel
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblCurrentData As System.Windows.Forms.Label
    Friend WithEvents pnlRequiredColumns As System.Windows.Forms.Panel
    Friend WithEvents grpRequiredColumns As System.Windows.Forms.GroupBox
    Friend WithEvents btnSetMaxHitsColumn As System.Windows.Forms.Button
    Friend WithEvents btnSetZOffsetColumn As System.Windows.Forms.Button
    Friend WithEvents btnSetRetractColumn As System.Windows.Forms.Button
    Friend WithEvents btnSetSpeedColumn As System.Windows.Forms.Button
    Friend WithEvents btnSetFeedColumn As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblStatus_MaxHits As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblStatus_ZOffset As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblStatus_Feed As System.Windows.Forms.Label
    Friend WithEvents lblStatus_Retract As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblStatus_Speed As System.Windows.Forms.Label
    Friend WithEvents btnShowFirstLine As System.Windows.Forms.Button
    Friend WithEvents btnSetDiameterColumn As System.Windows.Forms.Button
    Friend WithEvents lblStatus_Diameter As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents grpChooseUnits As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboUnits_FeedRetract As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboUnits_DiameterZOffset As System.Windows.Forms.ComboBox
    Friend WithEvents lblRawData As System.Windows.Forms.Label
    Friend WithEvents ctxSeparationCharacter As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grpOptionalColumns As System.Windows.Forms.GroupBox
    Friend WithEvents btnSetTableFeedColumn As System.Windows.Forms.Button
    Friend WithEvents lblStatus_TableFeed As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label

End Class
