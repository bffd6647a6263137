<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeleteUnusedTools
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnNo = New System.Windows.Forms.Button()
        Me.btnYes = New System.Windows.Forms.Button()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlTitles = New System.Windows.Forms.Panel()
        Me.lblHeader_Diameter = New System.Windows.Forms.Label()
        Me.lblHeader_Type = New System.Windows.Forms.Label()
        Me.lblHeader_ToolNumber = New System.Windows.Forms.Label()
        Me.pnlToolRows = New System.Windows.Forms.Panel()
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlTitles.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnNo
        '
        Me.btnNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNo.DialogResult = System.Windows.Forms.DialogResult.No
        Me.btnNo.Location = New System.Drawing.Point(176, 6)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(75, 23)
        Me.btnNo.TabIndex = 0
        Me.btnNo.Text = "No"
        '
        'btnYes
        '
        Me.btnYes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnYes.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.btnYes.Location = New System.Drawing.Point(95, 6)
        Me.btnYes.Name = "btnYes"
        Me.btnYes.Size = New System.Drawing.Size(75, 23)
        Me.btnYes.TabIndex = 1
        Me.btnYes.Text = "Yes"
        '
        'lblMessage
        '
        Me.lblMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.TabIndex = 2
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblMessage)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlTop.Size = New System.Drawing.Size(260, 60)
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnYes)
        Me.pnlBottom.Controls.Add(Me.btnNo)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(260, 37)
        '
        'pnlTitles
        '
        Me.pnlTitles.Controls.Add(Me.lblHeader_Diameter)
        Me.pnlTitles.Controls.Add(Me.lblHeader_Type)
        Me.pnlTitles.Controls.Add(Me.lblHeader_ToolNumber)
        Me.pnlTitles.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitles.Name = "pnlTitles"
        Me.pnlTitles.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.pnlTitles.Size = New System.Drawing.Size(260, 44)
        '
        'lblHeader_Diameter
        '
        Me.lblHeader_Diameter.BackColor = System.Drawing.Color.MidnightBlue
        Me.lblHeader_Diameter.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblHeader_Diameter.ForeColor = System.Drawing.Color.Yellow
        Me.lblHeader_Diameter.Name = "lblHeader_Diameter"
        Me.lblHeader_Diameter.Size = New System.Drawing.Size(80, 44)
        Me.lblHeader_Diameter.Text = "Diameter"
        Me.lblHeader_Diameter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeader_Type
        '
        Me.lblHeader_Type.BackColor = System.Drawing.Color.MidnightBlue
        Me.lblHeader_Type.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblHeader_Type.ForeColor = System.Drawing.Color.Yellow
        Me.lblHeader_Type.Name = "lblHeader_Type"
        Me.lblHeader_Type.Size = New System.Drawing.Size(90, 44)
        Me.lblHeader_Type.Text = "Type"
        Me.lblHeader_Type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeader_ToolNumber
        '
        Me.lblHeader_ToolNumber.BackColor = System.Drawing.Color.MidnightBlue
        Me.lblHeader_ToolNumber.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblHeader_ToolNumber.ForeColor = System.Drawing.Color.Yellow
        Me.lblHeader_ToolNumber.Name = "lblHeader_ToolNumber"
        Me.lblHeader_ToolNumber.Size = New System.Drawing.Size(70, 44)
        Me.lblHeader_ToolNumber.Text = "Tool #"
        Me.lblHeader_ToolNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlToolRows
        '
        Me.pnlToolRows.AutoScroll = True
        Me.pnlToolRows.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlToolRows.Name = "pnlToolRows"
        '
        'DeleteUnusedTools
        '
        Me.AcceptButton = Me.btnNo
        Me.CancelButton = Me.btnNo
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(260, 360)
        Me.Controls.Add(Me.pnlToolRows)
        Me.Controls.Add(Me.pnlTitles)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeleteUnusedTools"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Delete Unused Tools"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlTitles.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnNo As Button
    Friend WithEvents btnYes As Button
    Friend WithEvents lblMessage As Label
    Friend WithEvents pnlTop As Panel
    Friend WithEvents pnlBottom As Panel
    Friend WithEvents pnlTitles As Panel
    Friend WithEvents lblHeader_Diameter As Label
    Friend WithEvents lblHeader_Type As Label
    Friend WithEvents lblHeader_ToolNumber As Label
    Friend WithEvents pnlToolRows As Panel
End Class
