<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ToolSettings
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
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblDiameter = New System.Windows.Forms.Label
        Me.txtDiameter = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblUnits = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.txtFeed = New System.Windows.Forms.TextBox
        Me.lblFeed = New System.Windows.Forms.Label
        Me.txtSpeed = New System.Windows.Forms.TextBox
        Me.lblSpeed = New System.Windows.Forms.Label
        Me.txtMaxHits = New System.Windows.Forms.TextBox
        Me.lblMaxHits = New System.Windows.Forms.Label
        Me.txtZOffset = New System.Windows.Forms.TextBox
        Me.lblZOffset = New System.Windows.Forms.Label
        Me.txtRetract = New System.Windows.Forms.TextBox
        Me.lblRetract = New System.Windows.Forms.Label
        Me.txtTableFeed = New System.Windows.Forms.TextBox
        Me.lblTableFeed = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(153, 246)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(65, 246)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 23)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblDiameter
        '
        Me.lblDiameter.AutoSize = True
        Me.lblDiameter.Location = New System.Drawing.Point(12, 15)
        Me.lblDiameter.Name = "lblDiameter"
        Me.lblDiameter.Size = New System.Drawing.Size(49, 13)
        Me.lblDiameter.TabIndex = 2
        Me.lblDiameter.Text = "Diameter"
        '
        'txtDiameter
        '
        Me.txtDiameter.Location = New System.Drawing.Point(12, 31)
        Me.txtDiameter.Name = "txtDiameter"
        Me.txtDiameter.Size = New System.Drawing.Size(90, 20)
        Me.txtDiameter.TabIndex = 0
        Me.txtDiameter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(116, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Units"
        '
        'lblUnits
        '
        Me.lblUnits.BackColor = System.Drawing.Color.PowderBlue
        Me.lblUnits.Location = New System.Drawing.Point(116, 31)
        Me.lblUnits.Name = "lblUnits"
        Me.lblUnits.Size = New System.Drawing.Size(60, 20)
        Me.lblUnits.TabIndex = 5
        Me.lblUnits.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Type"
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Items.AddRange(New Object() {"Plated", "Non-plated", "Tooling", "Via", "Rout", "?"})
        Me.cboType.Location = New System.Drawing.Point(12, 74)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(90, 21)
        Me.cboType.TabIndex = 1
        '
        'txtFeed
        '
        Me.txtFeed.Location = New System.Drawing.Point(12, 129)
        Me.txtFeed.Name = "txtFeed"
        Me.txtFeed.Size = New System.Drawing.Size(90, 20)
        Me.txtFeed.TabIndex = 2
        Me.txtFeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFeed
        '
        Me.lblFeed.AutoSize = True
        Me.lblFeed.Location = New System.Drawing.Point(12, 113)
        Me.lblFeed.Name = "lblFeed"
        Me.lblFeed.Size = New System.Drawing.Size(31, 13)
        Me.lblFeed.TabIndex = 8
        Me.lblFeed.Text = "Feed"
        '
        'txtSpeed
        '
        Me.txtSpeed.Location = New System.Drawing.Point(117, 129)
        Me.txtSpeed.Name = "txtSpeed"
        Me.txtSpeed.Size = New System.Drawing.Size(109, 20)
        Me.txtSpeed.TabIndex = 3
        Me.txtSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSpeed
        '
        Me.lblSpeed.AutoSize = True
        Me.lblSpeed.Location = New System.Drawing.Point(117, 113)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(80, 13)
        Me.lblSpeed.TabIndex = 10
        Me.lblSpeed.Text = "Speed (K - rpm)"
        '
        'txtMaxHits
        '
        Me.txtMaxHits.Location = New System.Drawing.Point(12, 213)
        Me.txtMaxHits.Name = "txtMaxHits"
        Me.txtMaxHits.Size = New System.Drawing.Size(90, 20)
        Me.txtMaxHits.TabIndex = 6
        Me.txtMaxHits.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMaxHits
        '
        Me.lblMaxHits.AutoSize = True
        Me.lblMaxHits.Location = New System.Drawing.Point(12, 198)
        Me.lblMaxHits.Name = "lblMaxHits"
        Me.lblMaxHits.Size = New System.Drawing.Size(48, 13)
        Me.lblMaxHits.TabIndex = 12
        Me.lblMaxHits.Text = "Max Hits"
        '
        'txtZOffset
        '
        Me.txtZOffset.Location = New System.Drawing.Point(117, 171)
        Me.txtZOffset.Name = "txtZOffset"
        Me.txtZOffset.Size = New System.Drawing.Size(109, 20)
        Me.txtZOffset.TabIndex = 5
        Me.txtZOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblZOffset
        '
        Me.lblZOffset.AutoSize = True
        Me.lblZOffset.Location = New System.Drawing.Point(117, 156)
        Me.lblZOffset.Name = "lblZOffset"
        Me.lblZOffset.Size = New System.Drawing.Size(45, 13)
        Me.lblZOffset.TabIndex = 16
        Me.lblZOffset.Text = "Z Offset"
        '
        'txtRetract
        '
        Me.txtRetract.Location = New System.Drawing.Point(12, 171)
        Me.txtRetract.Name = "txtRetract"
        Me.txtRetract.Size = New System.Drawing.Size(90, 20)
        Me.txtRetract.TabIndex = 4
        Me.txtRetract.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblRetract
        '
        Me.lblRetract.AutoSize = True
        Me.lblRetract.Location = New System.Drawing.Point(12, 156)
        Me.lblRetract.Name = "lblRetract"
        Me.lblRetract.Size = New System.Drawing.Size(42, 13)
        Me.lblRetract.TabIndex = 14
        Me.lblRetract.Text = "Retract"
        '
        'txtTableFeed
        '
        Me.txtTableFeed.Location = New System.Drawing.Point(117, 213)
        Me.txtTableFeed.Name = "txtTableFeed"
        Me.txtTableFeed.Size = New System.Drawing.Size(109, 20)
        Me.txtTableFeed.TabIndex = 17
        Me.txtTableFeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTableFeed
        '
        Me.lblTableFeed.AutoSize = True
        Me.lblTableFeed.Location = New System.Drawing.Point(117, 198)
        Me.lblTableFeed.Name = "lblTableFeed"
        Me.lblTableFeed.Size = New System.Drawing.Size(61, 13)
        Me.lblTableFeed.TabIndex = 18
        Me.lblTableFeed.Text = "Table Feed"
        '
        'ToolSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(246, 281)
        Me.Controls.Add(Me.txtTableFeed)
        Me.Controls.Add(Me.lblTableFeed)
        Me.Controls.Add(Me.txtZOffset)
        Me.Controls.Add(Me.lblZOffset)
        Me.Controls.Add(Me.txtRetract)
        Me.Controls.Add(Me.lblRetract)
        Me.Controls.Add(Me.txtMaxHits)
        Me.Controls.Add(Me.lblMaxHits)
        Me.Controls.Add(Me.txtSpeed)
        Me.Controls.Add(Me.lblSpeed)
        Me.Controls.Add(Me.txtFeed)
        Me.Controls.Add(Me.lblFeed)
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblUnits)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDiameter)
        Me.Controls.Add(Me.lblDiameter)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ToolSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tool Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblDiameter As System.Windows.Forms.Label
    Friend WithEvents txtDiameter As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblUnits As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents txtFeed As System.Windows.Forms.TextBox
    Friend WithEvents lblFeed As System.Windows.Forms.Label
    Friend WithEvents txtSpeed As System.Windows.Forms.TextBox
    Friend WithEvents lblSpeed As System.Windows.Forms.Label
    Friend WithEvents txtMaxHits As System.Windows.Forms.TextBox
    Friend WithEvents lblMaxHits As System.Windows.Forms.Label
    Friend WithEvents txtZOffset As System.Windows.Forms.TextBox
    Friend WithEvents lblZOffset As System.Windows.Forms.Label
    Friend WithEvents txtRetract As System.Windows.Forms.TextBox
    Friend WithEvents lblRetract As System.Windows.Forms.Label
    Friend WithEvents txtTableFeed As System.Windows.Forms.TextBox
    Friend WithEvents lblTableFeed As System.Windows.Forms.Label
End Class
