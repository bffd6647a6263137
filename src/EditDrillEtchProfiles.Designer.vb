<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditDrillEtchProfiles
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
        Me.btnSaveAs = New System.Windows.Forms.Button()
        Me.cboDrillEtchProfile = New System.Windows.Forms.ComboBox()
        Me.grpPlotFilms_PlotFilmsProfile = New System.Windows.Forms.GroupBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtNonPlatedEtchFactor = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnApplyToAll = New System.Windows.Forms.Button()
        Me.btnUpdateSelected = New System.Windows.Forms.Button()
        Me.btnDeleteSelected = New System.Windows.Forms.Button()
        Me.btnDeleteAll = New System.Windows.Forms.Button()
        Me.btnAddRange = New System.Windows.Forms.Button()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.lblDrillRange = New System.Windows.Forms.Label()
        Me.txtEtchFactor = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMaximumSize = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMinimumSize = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblEtchFactor = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.grpPlatedDrillRange = New System.Windows.Forms.GroupBox()
        Me.cboUnits = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grpPlotFilms_PlotFilmsProfile.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.grpPlatedDrillRange.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSaveAs
        '
        Me.btnSaveAs.Location = New System.Drawing.Point(167, 46)
        Me.btnSaveAs.Name = "btnSaveAs"
        Me.btnSaveAs.Size = New System.Drawing.Size(56, 23)
        Me.btnSaveAs.TabIndex = 3
        Me.btnSaveAs.Text = "Save As"
        Me.btnSaveAs.UseVisualStyleBackColor = True
        '
        'cboDrillEtchProfile
        '
        Me.cboDrillEtchProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDrillEtchProfile.FormattingEnabled = True
        Me.cboDrillEtchProfile.Location = New System.Drawing.Point(6, 19)
        Me.cboDrillEtchProfile.Name = "cboDrillEtchProfile"
        Me.cboDrillEtchProfile.Size = New System.Drawing.Size(155, 21)
        Me.cboDrillEtchProfile.TabIndex = 1
        '
        'grpPlotFilms_PlotFilmsProfile
        '
        Me.grpPlotFilms_PlotFilmsProfile.Controls.Add(Me.cboUnits)
        Me.grpPlotFilms_PlotFilmsProfile.Controls.Add(Me.Label5)
        Me.grpPlotFilms_PlotFilmsProfile.Controls.Add(Me.btnSaveAs)
        Me.grpPlotFilms_PlotFilmsProfile.Controls.Add(Me.btnSave)
        Me.grpPlotFilms_PlotFilmsProfile.Controls.Add(Me.cboDrillEtchProfile)
        Me.grpPlotFilms_PlotFilmsProfile.Location = New System.Drawing.Point(250, 43)
        Me.grpPlotFilms_PlotFilmsProfile.Name = "grpPlotFilms_PlotFilmsProfile"
        Me.grpPlotFilms_PlotFilmsProfile.Size = New System.Drawing.Size(237, 104)
        Me.grpPlotFilms_PlotFilmsProfile.TabIndex = 125
        Me.grpPlotFilms_PlotFilmsProfile.TabStop = False
        Me.grpPlotFilms_PlotFilmsProfile.Text = "Drill Etch Profile"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(167, 17)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(56, 23)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtNonPlatedEtchFactor
        '
        Me.txtNonPlatedEtchFactor.Location = New System.Drawing.Point(258, 179)
        Me.txtNonPlatedEtchFactor.Name = "txtNonPlatedEtchFactor"
        Me.txtNonPlatedEtchFactor.Size = New System.Drawing.Size(68, 20)
        Me.txtNonPlatedEtchFactor.TabIndex = 0
        Me.txtNonPlatedEtchFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(255, 150)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 26)
        Me.Label4.TabIndex = 124
        Me.Label4.Text = "NonPlated" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Etch Factor"
        '
        'btnApplyToAll
        '
        Me.btnApplyToAll.Location = New System.Drawing.Point(65, 136)
        Me.btnApplyToAll.Name = "btnApplyToAll"
        Me.btnApplyToAll.Size = New System.Drawing.Size(104, 23)
        Me.btnApplyToAll.TabIndex = 5
        Me.btnApplyToAll.Text = "Apply To All"
        Me.btnApplyToAll.UseVisualStyleBackColor = True
        '
        'btnUpdateSelected
        '
        Me.btnUpdateSelected.Location = New System.Drawing.Point(65, 107)
        Me.btnUpdateSelected.Name = "btnUpdateSelected"
        Me.btnUpdateSelected.Size = New System.Drawing.Size(104, 23)
        Me.btnUpdateSelected.TabIndex = 4
        Me.btnUpdateSelected.Text = "Update Selected"
        Me.btnUpdateSelected.UseVisualStyleBackColor = True
        '
        'btnDeleteSelected
        '
        Me.btnDeleteSelected.Location = New System.Drawing.Point(65, 217)
        Me.btnDeleteSelected.Name = "btnDeleteSelected"
        Me.btnDeleteSelected.Size = New System.Drawing.Size(104, 23)
        Me.btnDeleteSelected.TabIndex = 7
        Me.btnDeleteSelected.Text = "Delete Selected"
        Me.btnDeleteSelected.UseVisualStyleBackColor = True
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.Location = New System.Drawing.Point(65, 188)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(104, 23)
        Me.btnDeleteAll.TabIndex = 6
        Me.btnDeleteAll.Text = "Delete All"
        Me.btnDeleteAll.UseVisualStyleBackColor = True
        '
        'btnAddRange
        '
        Me.btnAddRange.Location = New System.Drawing.Point(65, 70)
        Me.btnAddRange.Name = "btnAddRange"
        Me.btnAddRange.Size = New System.Drawing.Size(104, 23)
        Me.btnAddRange.TabIndex = 3
        Me.btnAddRange.Text = "Add Range"
        Me.btnAddRange.UseVisualStyleBackColor = True
        '
        'pnlLeft
        '
        Me.pnlLeft.AutoScroll = True
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 26)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(243, 474)
        Me.pnlLeft.TabIndex = 122
        '
        'lblDrillRange
        '
        Me.lblDrillRange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDrillRange.BackColor = System.Drawing.Color.MidnightBlue
        Me.lblDrillRange.ForeColor = System.Drawing.Color.White
        Me.lblDrillRange.Location = New System.Drawing.Point(3, 3)
        Me.lblDrillRange.Name = "lblDrillRange"
        Me.lblDrillRange.Size = New System.Drawing.Size(100, 23)
        Me.lblDrillRange.TabIndex = 0
        Me.lblDrillRange.Text = "Drill Range"
        Me.lblDrillRange.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtEtchFactor
        '
        Me.txtEtchFactor.Location = New System.Drawing.Point(160, 44)
        Me.txtEtchFactor.Name = "txtEtchFactor"
        Me.txtEtchFactor.Size = New System.Drawing.Size(68, 20)
        Me.txtEtchFactor.TabIndex = 2
        Me.txtEtchFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(157, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Etch Factor"
        '
        'txtMaximumSize
        '
        Me.txtMaximumSize.Location = New System.Drawing.Point(83, 44)
        Me.txtMaximumSize.Name = "txtMaximumSize"
        Me.txtMaximumSize.Size = New System.Drawing.Size(68, 20)
        Me.txtMaximumSize.TabIndex = 1
        Me.txtMaximumSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(80, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Maximum Size"
        '
        'txtMinimumSize
        '
        Me.txtMinimumSize.Location = New System.Drawing.Point(9, 44)
        Me.txtMinimumSize.Name = "txtMinimumSize"
        Me.txtMinimumSize.Size = New System.Drawing.Size(68, 20)
        Me.txtMinimumSize.TabIndex = 0
        Me.txtMinimumSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Minimum Size"
        '
        'lblEtchFactor
        '
        Me.lblEtchFactor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEtchFactor.BackColor = System.Drawing.Color.MidnightBlue
        Me.lblEtchFactor.ForeColor = System.Drawing.Color.White
        Me.lblEtchFactor.Location = New System.Drawing.Point(109, 3)
        Me.lblEtchFactor.Name = "lblEtchFactor"
        Me.lblEtchFactor.Size = New System.Drawing.Size(100, 23)
        Me.lblEtchFactor.TabIndex = 1
        Me.lblEtchFactor.Text = "Etch Factor"
        Me.lblEtchFactor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblEtchFactor)
        Me.pnlTop.Controls.Add(Me.lblDrillRange)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(494, 26)
        Me.pnlTop.TabIndex = 121
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(347, 465)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(67, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(420, 465)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'grpPlatedDrillRange
        '
        Me.grpPlatedDrillRange.Controls.Add(Me.btnApplyToAll)
        Me.grpPlatedDrillRange.Controls.Add(Me.btnUpdateSelected)
        Me.grpPlatedDrillRange.Controls.Add(Me.btnDeleteSelected)
        Me.grpPlatedDrillRange.Controls.Add(Me.btnDeleteAll)
        Me.grpPlatedDrillRange.Controls.Add(Me.txtEtchFactor)
        Me.grpPlatedDrillRange.Controls.Add(Me.btnAddRange)
        Me.grpPlatedDrillRange.Controls.Add(Me.Label3)
        Me.grpPlatedDrillRange.Controls.Add(Me.txtMaximumSize)
        Me.grpPlatedDrillRange.Controls.Add(Me.Label2)
        Me.grpPlatedDrillRange.Controls.Add(Me.txtMinimumSize)
        Me.grpPlatedDrillRange.Controls.Add(Me.Label1)
        Me.grpPlatedDrillRange.Location = New System.Drawing.Point(249, 205)
        Me.grpPlatedDrillRange.Name = "grpPlatedDrillRange"
        Me.grpPlatedDrillRange.Size = New System.Drawing.Size(237, 246)
        Me.grpPlatedDrillRange.TabIndex = 1
        Me.grpPlatedDrillRange.TabStop = False
        Me.grpPlatedDrillRange.Text = "Plated Drill Range"
        '
        'cboUnits
        '
        Me.cboUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnits.FormattingEnabled = True
        Me.cboUnits.Items.AddRange(New Object() {"in", "mils", "mm", "cm"})
        Me.cboUnits.Location = New System.Drawing.Point(6, 68)
        Me.cboUnits.Name = "cboUnits"
        Me.cboUnits.Size = New System.Drawing.Size(56, 21)
        Me.cboUnits.TabIndex = 127
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 126
        Me.Label5.Text = "Units"
        '
        'EditDrillEtchProfiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 500)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpPlotFilms_PlotFilmsProfile)
        Me.Controls.Add(Me.txtNonPlatedEtchFactor)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.grpPlatedDrillRange)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditDrillEtchProfiles"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Drill Etch Profiles"
        Me.grpPlotFilms_PlotFilmsProfile.ResumeLayout(False)
        Me.grpPlotFilms_PlotFilmsProfile.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.grpPlatedDrillRange.ResumeLayout(False)
        Me.grpPlatedDrillRange.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSaveAs As System.Windows.Forms.Button
    Friend WithEvents cboDrillEtchProfile As System.Windows.Forms.ComboBox
    Friend WithEvents grpPlotFilms_PlotFilmsProfile As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtNonPlatedEtchFactor As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnApplyToAll As System.Windows.Forms.Button
    Friend WithEvents btnUpdateSelected As System.Windows.Forms.Button
    Friend WithEvents btnDeleteSelected As System.Windows.Forms.Button
    Friend WithEvents btnDeleteAll As System.Windows.Forms.Button
    Friend WithEvents btnAddRange As System.Windows.Forms.Button
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents lblDrillRange As System.Windows.Forms.Label
    Friend WithEvents txtEtchFactor As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMaximumSize As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMinimumSize As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblEtchFactor As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents grpPlatedDrillRange As System.Windows.Forms.GroupBox
    Friend WithEvents cboUnits As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
