''' <summary>
''' Shows a dialog for a requested transcode whose target tool number is already mapped, and offers
''' three ways to resolve the clash. The caller must set OldTool, NewTool, FirstUnusedTool and Units
''' before the form loads, because the Load handler reads them at once and a tool left as Nothing
''' throws there. On load the form wires OK and Cancel to one shared handler, draws two label rows
''' in pnlToolRows (the old tool in row 0, the new tool in row 1) aligned under the header labels,
''' and then writes the option captions. The captions quote the diameter text already placed in the
''' row labels, so the rows must be drawn first. The buttons only set DialogResult; this code never
''' reads which option is selected.
''' </summary>
Public Class DuplicateToolCode

#Region "Class Variables"

    ''' <summary>
    ''' Vertical step between rows: row 0 sits at Top 0 and row 1 at Top 24, leaving 2 pixels
    ''' between the 22-pixel-high labels.
    ''' </summary>
    Private intDistanceBetweenLabels As Integer = 24
    Private intLabelHeight As Integer = 22

    ''' <summary>
    ''' Diameter patterns per unit. For example, 0.125 with "in" shows as "0.1250", 3.2 with "mm" as
    ''' "3.20", and 125 with "mils" as "125.0".
    ''' </summary>
    Private strFormat_Diameter_in As String = "#0.0000"
    Private strFormat_Diameter_mils As String = "####0.0"
    Private strFormat_Diameter_mm As String = "##0.00"
    Private strFormat_Diameter_cm As String = "#0.000"

    ''' <summary>
    ''' All three start as Nothing and must be assigned through the properties before Load, since
    ''' the drawing and message code dereferences them without checks.
    ''' </summary>
    Private m_OldTool As ToolInfo = Nothing
    Private m_NewTool As ToolInfo = Nothing
    Private m_FirstUnusedTool As ToolInfo = Nothing
    ''' <summary>
    ''' Only "in", "mils", "mm" and "cm" produce a diameter; any other value, including the empty
    ''' default, leaves both diameter cells blank.
    ''' </summary>
    Private m_Units As String = ""

#End Region

#Region "Class Constants"

    ''' <summary>
    ''' Row 0 (old tool) uses clrEven and row 1 (new tool) uses clrOdd.
    ''' </summary>
    Private clrEven As Color = Color.LightBlue
    Private clrOdd As Color = Color.LightGray
    ''' <summary>
    ''' Kept as fields, unlike the other row labels, because GenerateMessages reads their formatted
    ''' Text to quote the diameters in the option captions.
    ''' </summary>
    Private lblDiameter0 As Label = Nothing
    Private lblDiameter1 As Label = Nothing

#End Region

#Region "Class Properties"

    Friend Property OldTool As ToolInfo
        Get
            Return m_OldTool
        End Get
        Set(value As ToolInfo)
            m_OldTool = value
        End Set
    End Property

    Friend Property NewTool As ToolInfo
        Get
            Return m_NewTool
        End Get
        Set(value As ToolInfo)
            m_NewTool = value
        End Set
    End Property

    ''' <summary>
    ''' Only this tool's number is used, in the third option's caption.
    ''' </summary>
    Friend Property FirstUnusedTool As ToolInfo
        Get
            Return m_FirstUnusedTool
        End Get
        Set(value As ToolInfo)
            m_FirstUnusedTool = value
        End Set
    End Property

    Friend Property Units As String
        Get
            Return m_Units
        End Get
        Set(value As String)
            m_Units = value
        End Set
    End Property

#End Region

#Region "Class Methods - Subprocedures"

    ''' <summary>
    ''' One handler serves both buttons and dispatches on the control Name, so renaming either
    ''' button would make its click do nothing.
    ''' </summary>
    Private Sub AddEventHandlers()
        AddHandler btnOK.Click, New System.EventHandler(AddressOf Me.btnButton_Click)
        AddHandler btnCancel.Click, New System.EventHandler(AddressOf Me.btnButton_Click)
    End Sub

    Private Sub btnButton_Click(sender As Object, ea As System.EventArgs)
        ' CType throws unless sender is a Button; only the two buttons wired above reach this
        ' handler.
        Dim strName As String = CType(sender, Button).Name
        Select Case strName
            Case "btnOK"
                ' DialogResult is set before Close so that a ShowDialog caller receives the chosen
                ' result.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Case "btnCancel"
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Order matters: GenerateMessages reads lblDiameter0 and lblDiameter1, which exist only after
    ''' DrawToolInfoRows has run.
    ''' </summary>
    Private Sub DuplicateToolCode_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        AddEventHandlers()
        DrawToolInfoRows()
        GenerateMessages()
    End Sub

    Private Sub DrawToolInfoRows()
        ' Removes rows from any earlier call so that a repeat call does not stack duplicate
        ' labels.
        If pnlToolRows.Controls.Count <> 0 Then
            pnlToolRows.Controls.Clear()
        End If

        ' Layout is suspended on both the form and the panel while the ten labels are added, then
        ' resumed in reverse order at the end.
        Me.Cursor = Cursors.WaitCursor
        Me.SuspendLayout()
        pnlToolRows.SuspendLayout()

        ' Each cell is inset one pixel on both sides of its column header (Left + 1, Width − 2),
        ' so a 100-wide header gives a 98-wide cell with visible gaps between columns. Setting
        ' Parent adds the label to pnlToolRows.
        Dim lblToolNumber0 As New Label() With {
            .Name = "lblToolNumber_0",
            .Left = lblHeader_ToolNumber.Left + 1,
            .Width = lblHeader_ToolNumber.Width - 2,
            .Top = 0,
            .Height = intLabelHeight,
            .TextAlign = System.Drawing.ContentAlignment.MiddleCenter,
            .Text = "T" & m_OldTool.ToolNumber.ToString(),
            .BackColor = clrEven,
            .Parent = pnlToolRows
        }

        Dim lblType0 As New Label() With {
            .Name = "lblType_0",
            .Left = lblHeader_Type.Left + 1,
            .Width = lblHeader_Type.Width - 2,
            .Top = 0,
            .Height = intLabelHeight,
            .TextAlign = System.Drawing.ContentAlignment.MiddleCenter,
            .Text = m_OldTool.Type,
            .BackColor = clrEven,
            .Parent = pnlToolRows
        }

        lblDiameter0 = New Label()
        lblDiameter0.Name = "lblDiameter_0"
        lblDiameter0.Left = lblHeader_Diameter.Left + 1
        lblDiameter0.Width = lblHeader_Diameter.Width - 2
        lblDiameter0.Top = 0
        lblDiameter0.Height = intLabelHeight
        lblDiameter0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        ' Stays empty when m_Units matches no case, and is reused for row 1 below.
        Dim strDiameter As String = ""
        Select Case m_Units
            Case "in"
                strDiameter = Format(m_OldTool.Diameter, strFormat_Diameter_in)
            Case "mils"
                strDiameter = Format(m_OldTool.Diameter, strFormat_Diameter_mils)
            Case "mm"
                strDiameter = Format(m_OldTool.Diameter, strFormat_Diameter_mm)
            Case "cm"
                strDiameter = Format(m_OldTool.Diameter, strFormat_Diameter_cm)
        End Select
        lblDiameter0.Text = strDiameter
        lblDiameter0.BackColor = clrEven
        lblDiameter0.Parent = pnlToolRows

        Dim lblDrillCount0 As New Label() With {
            .Name = "lblDrillCount_0",
            .Left = lblHeader_DrillCount.Left + 1,
            .Width = lblHeader_DrillCount.Width - 2,
            .Top = 0,
            .Height = intLabelHeight,
            .TextAlign = System.Drawing.ContentAlignment.MiddleCenter,
            .Text = m_OldTool.DrillCount.ToString(),
            .BackColor = clrEven,
            .Parent = pnlToolRows
        }

        Dim lblRoutCount0 As New Label() With {
            .Name = "lblRoutCount_0",
            .Left = lblHeader_RoutCount.Left + 1,
            .Width = lblHeader_RoutCount.Width - 2,
            .Top = 0,
            .Height = intLabelHeight,
            .TextAlign = System.Drawing.ContentAlignment.MiddleCenter,
            .Text = m_OldTool.RoutCount.ToString(),
            .BackColor = clrEven,
            .Parent = pnlToolRows
        }

        ' Row 1 repeats the row 0 layout one step lower, filled from the new tool.
        Dim lblToolNumber1 As New Label() With {
            .Name = "lblToolNumber_1",
            .Left = lblHeader_ToolNumber.Left + 1,
            .Width = lblHeader_ToolNumber.Width - 2,
            .Top = intDistanceBetweenLabels,
            .Height = intLabelHeight,
            .TextAlign = System.Drawing.ContentAlignment.MiddleCenter,
            .Text = "T" & m_NewTool.ToolNumber.ToString(),
            .BackColor = clrOdd,
            .Parent = pnlToolRows
        }

        Dim lblType1 As New Label() With {
            .Name = "lblType_1",
            .Left = lblHeader_Type.Left + 1,
            .Width = lblHeader_Type.Width - 2,
            .Top = intDistanceBetweenLabels,
            .Height = intLabelHeight,
            .TextAlign = System.Drawing.ContentAlignment.MiddleCenter,
            .Text = m_NewTool.Type,
            .BackColor = clrOdd,
            .Parent = pnlToolRows
        }

        lblDiameter1 = New Label()
        lblDiameter1.Name = "lblDiameter_1"
        lblDiameter1.Left = lblHeader_Diameter.Left + 1
        lblDiameter1.Width = lblHeader_Diameter.Width - 2
        lblDiameter1.Top = intDistanceBetweenLabels
        lblDiameter1.Height = intLabelHeight
        lblDiameter1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        ' Both Select blocks test the same m_Units, so either both assign or neither does; the
        ' reused strDiameter cannot carry row 0's text into row 1.
        Select Case m_Units
            Case "in"
                strDiameter = Format(m_NewTool.Diameter, strFormat_Diameter_in)
            Case "mils"
                strDiameter = Format(m_NewTool.Diameter, strFormat_Diameter_mils)
            Case "mm"
                strDiameter = Format(m_NewTool.Diameter, strFormat_Diameter_mm)
            Case "cm"
                strDiameter = Format(m_NewTool.Diameter, strFormat_Diameter_cm)
        End Select
        lblDiameter1.Text = strDiameter
        lblDiameter1.BackColor = clrOdd
        lblDiameter1.Parent = pnlToolRows


        Dim lblDrillCount1 As New Label() With {
            .Name = "lblDrillCount_1",
            .Left = lblHeader_DrillCount.Left + 1,
            .Width = lblHeader_DrillCount.Width - 2,
            .Top = intDistanceBetweenLabels,
            .Height = intLabelHeight,
            .TextAlign = System.Drawing.ContentAlignment.MiddleCenter,
            .Text = m_NewTool.DrillCount.ToString(),
            .BackColor = clrOdd,
            .Parent = pnlToolRows
        }

        Dim lblRoutCount1 As New Label() With {
            .Name = "lblRoutCount1_1",
            .Left = lblHeader_RoutCount.Left + 1,
            .Width = lblHeader_RoutCount.Width - 2,
            .Top = intDistanceBetweenLabels,
            .Height = intLabelHeight,
            .TextAlign = System.Drawing.ContentAlignment.MiddleCenter,
            .Text = m_NewTool.RoutCount.ToString(),
            .BackColor = clrOdd,
            .Parent = pnlToolRows
        }

        ' Resumed panel first, then form, mirroring the suspend order.
        pnlToolRows.ResumeLayout()
        Me.ResumeLayout()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills the group box instruction, the explanatory message and the three option captions from
    ''' the tool fields and the drawn diameter labels.
    ''' </summary>
    Private Sub GenerateMessages()
        Dim strMessage As String = ""
        strMessage = "Choose one of the options below and click on ""OK"" or click on ""Cancel"" to abort."
        grpOptions.Text = strMessage

        ' With old T3 and new T7 this reads "You are attempting to transcode T3 to T7." followed
        ' by "T7 is already mapped as shown below."
        strMessage = "You are attempting to transcode T" & m_OldTool.ToolNumber.ToString() & " to T" & m_NewTool.ToolNumber.ToString() &
            "." & vbCrLf & vbCrLf
        strMessage = strMessage & "T" & m_NewTool.ToolNumber.ToString() & " is already mapped as shown below." &
            vbCrLf & vbCrLf
        lblMessage.Text = strMessage

        ' First option keeps the new tool's parameters: its Type and the row 1 diameter text, e.g.
        ' "0.1250 in" when Units is "in".
        strMessage = "Transcode T" & m_OldTool.ToolNumber.ToString() & " to T" & m_NewTool.ToolNumber.ToString() &
                " using T" & m_NewTool.ToolNumber.ToString() & " parameters." & vbCrLf
        strMessage = strMessage & "Both T" & m_OldTool.ToolNumber.ToString() & " and T" & m_NewTool.ToolNumber.ToString() &
                " elements will have Type set to """ & m_NewTool.Type & """" & vbCrLf
        strMessage = strMessage & "and Diameter set to """ & lblDiameter1.Text & " " & m_Units & """." & vbCrLf
        strMessage = strMessage & "T" & m_OldTool.ToolNumber.ToString() & " will become unmapped."
        optMapOldToNew.Text = strMessage

        ' Second option is the mirror image: it quotes the old tool's Type and the row 0 diameter
        ' text. Both options end with the old tool unmapped.
        strMessage = "Transcode T" & m_OldTool.ToolNumber.ToString() & " to T" & m_NewTool.ToolNumber.ToString() &
                " using T" & m_OldTool.ToolNumber.ToString() & " parameters." & vbCrLf
        strMessage = strMessage & "Both T" & m_OldTool.ToolNumber.ToString() & " and T" & m_NewTool.ToolNumber.ToString() &
                " elements will have Type set to """ & m_OldTool.Type & """" & vbCrLf
        strMessage = strMessage & "and Diameter set to """ & lblDiameter0.Text & " " & m_Units & """." & vbCrLf
        strMessage = strMessage & "T" & m_OldTool.ToolNumber.ToString() & " will become unmapped."
        optMapNewToOld.Text = strMessage

        ' The third option needs only the unused tool's number, e.g. "Transcode T3 to first unused
        ' tool (T12)."
        strMessage = "Transcode T" & m_OldTool.ToolNumber.ToString() & " to first unused tool (T" &
            m_FirstUnusedTool.ToolNumber.ToString() & ")."
        optMapToFirstUnused.Text = strMessage
    End Sub


#End Region

End Class
