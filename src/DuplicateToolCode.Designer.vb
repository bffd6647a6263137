<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DuplicateToolCode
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.optMapOldToNew = New System.Windows.Forms.RadioButton()
        Me.optMapNewToOld = New System.Windows.Forms.RadioButton()
        Me.optMapToFirstUnused = New System.Windows.Forms.RadioButton()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlTitles = New System.Windows.Forms.Panel()
        Me.lblHeader_RoutCount = New System.Windows.Forms.Label()
        Me.lblHeader_DrillCount = New System.Windows.Forms.Label()
        Me.lblHeader_Diameter = New System.Windows.Forms.Label()
        Me.lblHeader_Type = New System.Windows.Forms.Label()
        Me.lblHeader_ToolNumber = New System.Windows.Forms.Label()
        Me.pnlToolRows = New System.Windows.Forms.Panel()
        Me.pnlOptions = New System.Windows.Forms.Panel()
        Me.grpOptions = New System.Windows.Forms.GroupBox()
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlTitles.SuspendLayout()
        Me.pnlOptions.SuspendLayout()
        Me.grpOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(266, 2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(185, 2)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Location = New System.Drawing.Point(12, 9)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(39, 13)
        Me.lblMessage.TabIndex = 2
        Me.lblMessage.Text = "Label1"
        '
        'optMapOldToNew
        '
        Me.optMapOldToNew.Checked = True
        Me.optMapOldToNew.Location = New System.Drawing.Point(6, 39)
        Me.optMapOldToNew.Name = "optMapOldToNew"
        Me.optMapOldToNew.Size = New System.Drawing.Size(325, 60)
        Me.optMapOldToNew.TabIndex = 3
        Me.optMapOldToNew.TabStop = True
        Me.optMapOldToNew.Text = "Map Old To New"
        Me.optMapOldToNew.UseVisualStyleBackColor = True
        '
        'optMapNewToOld
        '
        Me.optMapNewToOld.Location = New System.Drawing.Point(6, 105)
        Me.optMapNewToOld.Name = "optMapNewToOld"
        Me.optMapNewToOld.Size = New System.Drawing.Size(325, 60)
        Me.optMapNewToOld.TabIndex = 4
        Me.optMapNewToOld.TabStop = True
        Me.optMapNewToOld.Text = "Map New To Old"
        Me.optMapNewToOld.UseVisualStyleBackColor = True
        '
        'optMapToFirstUnused
        '
        Me.optMapToFirstUnused.Location = New System.Drawing.Point(6, 171)
        Me.optMapToFirstUnused.Name = "optMapToFirstUnused"
        Me.optMapToFirstUnused.Size = New System.Drawing.Size(322, 34)
        Me.optMapToFirstUnused.TabIndex = 5
        Me.optMapToFirstUnused.TabStop = True
        Me.optMapToFirstUnused.Text = "Map to First Unused"
        Me.optMapToFirstUnused.UseVisualStyleBackColor = True
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblMessage)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(350, 55)
        Me.pnlTop.TabIndex = 6
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 399)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(350, 37)
        Me.pnlBottom.TabIndex = 7
        '
        'pnlTitles
        '
        Me.pnlTitles.Controls.Add(Me.lblHeader_RoutCount)
        Me.pnlTitles.Controls.Add(Me.lblHeader_DrillCount)
        Me.pnlTitles.Controls.Add(Me.lblHeader_Diameter)
        Me.pnlTitles.Controls.Add(Me.lblHeader_Type)
        Me.pnlTitles.Controls.Add(Me.lblHeader_ToolNumber)
        Me.pnlTitles.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitles.Location = New System.Drawing.Point(0, 55)
        Me.pnlTitles.Name = "pnlTitles"
        Me.pnlTitles.Padding = New System.Windows.Forms.Padding(10, 10, 10, 0)
        Me.pnlTitles.Size = New System.Drawing.Size(350, 54)
        Me.pnlTitles.TabIndex = 8
        '
        'lblHeader_RoutCount
        '
        Me.lblHeader_RoutCount.BackColor = System.Drawing.Color.MidnightBlue
        Me.lblHeader_RoutCount.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblHeader_RoutCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader_RoutCount.ForeColor = System.Drawing.Color.Yellow
        Me.lblHeader_RoutCount.Location = New System.Drawing.Point(252, 10)
        Me.lblHeader_RoutCount.Name = "lblHeader_RoutCount"
        Me.lblHeader_RoutCount.Size = New System.Drawing.Size(50, 44)
        Me.lblHeader_RoutCount.TabIndex = 24
        Me.lblHeader_RoutCount.Text = "Rout" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Count"
        Me.lblHeader_RoutCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeader_DrillCount
        '
        Me.lblHeader_DrillCount.BackColor = System.Drawing.Color.MidnightBlue
        Me.lblHeader_DrillCount.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblHeader_DrillCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader_DrillCount.ForeColor = System.Drawing.Color.Yellow
        Me.lblHeader_DrillCount.Location = New System.Drawing.Point(202, 10)
        Me.lblHeader_DrillCount.Name = "lblHeader_DrillCount"
        Me.lblHeader_DrillCount.Size = New System.Drawing.Size(50, 44)
        Me.lblHeader_DrillCount.TabIndex = 25
        Me.lblHeader_DrillCount.Text = "Drill" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Count"
        Me.lblHeader_DrillCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeader_Diameter
        '
        Me.lblHeader_Diameter.BackColor = System.Drawing.Color.MidnightBlue
        Me.lblHeader_Diameter.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblHeader_Diameter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader_Diameter.ForeColor = System.Drawing.Color.Yellow
        Me.lblHeader_Diameter.Location = New System.Drawing.Point(136, 10)
        Me.lblHeader_Diameter.Name = "lblHeader_Diameter"
        Me.lblHeader_Diameter.Size = New System.Drawing.Size(66, 44)
        Me.lblHeader_Diameter.TabIndex = 23
        Me.lblHeader_Diameter.Text = "Diameter"
        Me.lblHeader_Diameter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeader_Type
        '
        Me.lblHeader_Type.BackColor = System.Drawing.Color.MidnightBlue
        Me.lblHeader_Type.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblHeader_Type.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader_Type.ForeColor = System.Drawing.Color.Yellow
        Me.lblHeader_Type.Location = New System.Drawing.Point(69, 10)
        Me.lblHeader_Type.Name = "lblHeader_Type"
        Me.lblHeader_Type.Size = New System.Drawing.Size(67, 44)
        Me.lblHeader_Type.TabIndex = 22
        Me.lblHeader_Type.Text = "Type"
        Me.lblHeader_Type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeader_ToolNumber
        '
        Me.lblHeader_ToolNumber.BackColor = System.Drawing.Color.MidnightBlue
        Me.lblHeader_ToolNumber.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblHeader_ToolNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader_ToolNumber.ForeColor = System.Drawing.Color.Yellow
        Me.lblHeader_ToolNumber.Location = New System.Drawing.Point(10, 10)
        Me.lblHeader_ToolNumber.Name = "lblHeader_ToolNumber"
        Me.lblHeader_ToolNumber.Size = New System.Drawing.Size(59, 44)
        Me.lblHeader_ToolNumber.TabIndex = 21
        Me.lblHeader_ToolNumber.Text = "Tool #"
        Me.lblHeader_ToolNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlToolRows
        '
        Me.pnlToolRows.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlToolRows.Location = New System.Drawing.Point(0, 109)
        Me.pnlToolRows.Name = "pnlToolRows"
        Me.pnlToolRows.Size = New System.Drawing.Size(350, 59)
        Me.pnlToolRows.TabIndex = 9
        '
        'pnlOptions
        '
        Me.pnlOptions.Controls.Add(Me.grpOptions)
        Me.pnlOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOptions.Location = New System.Drawing.Point(0, 168)
        Me.pnlOptions.Name = "pnlOptions"
        Me.pnlOptions.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlOptions.Size = New System.Drawing.Size(350, 231)
        Me.pnlOptions.TabIndex = 10
        '
        'grpOptions
        '
        Me.grpOptions.Controls.Add(Me.optMapOldToNew)
        Me.grpOptions.Controls.Add(Me.optMapNewToOld)
        Me.grpOptions.Controls.Add(Me.optMapToFirstUnused)
        Me.grpOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpOptions.Location = New System.Drawing.Point(10, 10)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(330, 211)
        Me.grpOptions.TabIndex = 0
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "GroupBox1"
        '
        'DuplicateToolCode
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 436)
        Me.Controls.Add(Me.pnlOptions)
        Me.Controls.Add(Me.pnlToolRows)
        Me.Controls.Add(Me.pnlTitles)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DuplicateToolCode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Duplicate Tool Code"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlTitles.ResumeLayout(False)
        Me.pnlOptions.ResumeLayout(False)
        Me.grpOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents lblMessage As Label
    Friend WithEvents optMapOldToNew As RadioButton
    Friend WithEvents optMapNewToOld As RadioButton
    Friend WithEvents optMapToFirstUnused As RadioButton
    Friend WithEvents pnlTop As Panel
    Friend WithEvents pnlBottom As Panel
    Friend WithEvents pnlTitles As Panel
    Friend WithEvents lblHeader_RoutCount As Label
    Friend WithEvents lblHeader_DrillCount As Label
    Friend WithEvents lblHeader_Diameter As Label
    Friend WithEvents lblHeader_Type As Label
    Friend WithEvents lblHeader_ToolNumber As Label
    Friend WithEvents pnlToolRows As Panel
    Friend WithEvents pnlOptions As Panel
    Friend WithEvents grpOptions As GroupBox
End Class
