''' <summary>
''' Modal dialog that lists the unused tools and asks whether to delete them. The caller sets
''' Units and UnmappedTools before showing it and deletes the tools when it returns Yes.
''' </summary>
Public Class DeleteUnusedTools

#Region "Class Variables"

    ''' <summary>
    ''' Rows are 24 pixels apart and each label is 22 high, which leaves a 2-pixel gap between rows;
    ''' row 3, for example, starts at 3 * 24 = 72 within pnlToolRows.
    ''' </summary>
    Private intDistanceBetweenLabels As Integer = 24
    Private intLabelHeight As Integer = 22

    ''' <summary>
    ''' There is one format per unit the dialog knows. With any other Units the Select Case below
    ''' matches nothing, so the diameter cell is left blank.
    ''' </summary>
    Private strFormat_Diameter_in As String = "#0.0000"
    Private strFormat_Diameter_mils As String = "####0.0"
    Private strFormat_Diameter_mm As String = "##0.00"
    Private strFormat_Diameter_cm As String = "#0.000"

    ''' <summary>
    ''' Rows alternate colours by index: rows 0, 2 and 4 are light blue, and rows 1, 3 and 5 are
    ''' light grey.
    ''' </summary>
    Private clrEven As Color = Color.LightBlue
    Private clrOdd As Color = Color.LightGray

    Private m_UnmappedTools As New Collection(Of ToolInfo)
    Private m_Units As String = ""

#End Region

#Region "Class Properties"

    Friend Property UnmappedTools As Collection(Of ToolInfo)
        Get
            Return m_UnmappedTools
        End Get
        Set(value As Collection(Of ToolInfo))
            m_UnmappedTools = value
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

    Private Sub DeleteUnusedTools_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' The count and the units header are read at Load, so the caller must set UnmappedTools
        ' and Units before showing the form. An empty collection gives "The 0 tools" and no rows.
        lblMessage.Text = "The " & m_UnmappedTools.Count.ToString() & " tools below have no drill or rout hits." & vbCrLf & vbCrLf &
            "Delete them from the tool table?"
        lblHeader_Diameter.Text = "Diameter" & vbCrLf & "(" & m_Units & ")"
        DrawToolInfoRows()
    End Sub

    ''' <summary>
    ''' One row of labels per tool: number, type and diameter in the given units.
    ''' </summary>
    Private Sub DrawToolInfoRows()
        ' Layout is suspended while three labels per tool are added, and it is resumed once at the
        ' end.
        pnlToolRows.SuspendLayout()

        For intIndex As Integer = 0 To m_UnmappedTools.Count - 1
            Dim ti As ToolInfo = m_UnmappedTools(intIndex)
            Dim clrRow As Color = If(intIndex Mod 2 = 0, clrEven, clrOdd)
            Dim strDiameter As String = ""
            Select Case m_Units
                Case "in"
                    strDiameter = Format(ti.Diameter, strFormat_Diameter_in)
                Case "mils"
                    strDiameter = Format(ti.Diameter, strFormat_Diameter_mils)
                Case "mm"
                    strDiameter = Format(ti.Diameter, strFormat_Diameter_mm)
                Case "cm"
                    strDiameter = Format(ti.Diameter, strFormat_Diameter_cm)
            End Select

            ' Each label's name ends in the row index, so row 2's cells are lblToolNumber_2,
            ' lblType_2 and lblDiameter_2.
            AddRowLabel("lblToolNumber_" & intIndex, lblHeader_ToolNumber, intIndex, "T" & ti.ToolNumber.ToString(), clrRow)
            AddRowLabel("lblType_" & intIndex, lblHeader_Type, intIndex, ti.Type, clrRow)
            AddRowLabel("lblDiameter_" & intIndex, lblHeader_Diameter, intIndex, strDiameter, clrRow)
        Next intIndex

        pnlToolRows.ResumeLayout()
    End Sub

    Private Sub AddRowLabel(strName As String, lblHeader As Label, intRow As Integer, strText As String, clrRow As Color)
        ' The label is placed under its column header, one pixel in from each side, at the row's
        ' Top in the panel. Assigning Parent adds it to pnlToolRows, which is the only place it is
        ' kept.
        Dim lbl As New Label() With {
            .Name = strName,
            .Left = lblHeader.Left + 1,
            .Width = lblHeader.Width - 2,
            .Top = intRow * intDistanceBetweenLabels,
            .Height = intLabelHeight,
            .TextAlign = System.Drawing.ContentAlignment.MiddleCenter,
            .Text = strText,
            .BackColor = clrRow,
            .Parent = pnlToolRows
        }
    End Sub

#End Region

End Class
