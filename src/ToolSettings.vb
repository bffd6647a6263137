' A Windows Forms dialog that shows and edits the settings of one tool, or one shared set of
' values for several selected tools. The caller sets Units and SelectedIndecies before it assigns
' SelectedToolInfo. That setter fills the labels and text boxes with unit-specific wording and
' number formats, but only when at most one index is selected. OK runs CheckIfDataIsValid and
' closes the dialog, and each later read of SelectedToolInfo copies the form back into the stored
' object. For several tools, blank fields are written as marker values instead of being parsed.
Imports System.Collections.ObjectModel

Public Class ToolSettings
    Private C As New Common

    ''' <summary>
    ''' A culture rebuilt from the current culture's name, passed on every numeric parse in
    ''' UpdateToolInfoFromForm so the decimal separator follows the user's settings.
    ''' </summary>
    Private ciCurrentCulture As New Globalization.CultureInfo( _
        Globalization.CultureInfo.CurrentCulture.Name)
    Private ciUS As New Globalization.CultureInfo("en-US")

    ''' <summary>
    ''' Custom numeric formats for Format: "#0.0000" always shows four decimals and at least one
    ''' integer digit, so 0.125 becomes "0.1250".
    ''' </summary>
    Private strFormat_Diameter_in As String = "#0.0000"
    Private strFormat_Diameter_mils As String = "####0.0"
    Private strFormat_Diameter_mm As String = "##0.00"
    Private strFormat_Diameter_cm As String = "#0.000"

    ''' <summary>
    ''' "###0.#" keeps at most one decimal and drops the separator when it is not needed, so 12.34
    ''' becomes "12.3" and 12.0 becomes "12".
    ''' </summary>
    Private strFormat_Feed_Imperial As String = "###0.#"
    Private strFormat_Feed_Metric As String = "#0.000"

    ''' <summary>
    ''' Shared by every message box in CheckIfDataIsValid; each check overwrites strMessage before
    ''' showing it.
    ''' </summary>
    Private strMessage As String = ""
    Private strCaption As String = ""

    Private m_SelectedToolInfo As New ToolInfo
    ''' <summary>
    ''' The getter calls UpdateToolInfoFromForm on every read, so it returns the current contents of
    ''' the form, not just what was last assigned. For a single tool every field is parsed, so read
    ''' it only after OK has passed validation.
    ''' </summary>
    Friend Property SelectedToolInfo() As ToolInfo
        Get
            'Update each time...
            UpdateToolInfoFromForm()
            Return m_SelectedToolInfo
        End Get
        Set(ByVal value As ToolInfo)
            m_SelectedToolInfo = value
            ' With several tools selected the form is not filled. The boxes keep their existing
            ' text, and blanks are later read as "not set".
            If m_SelectedIndecies.Count <= 1 Then
                UpdateForm(m_SelectedToolInfo)
            End If
        End Set

    End Property

    Private m_Units As String = ""
    ''' <summary>
    ''' UpdateForm expects "in", "mils", "mm" or "cm"; any other value leaves the unit labels and
    ''' value boxes unchanged. The value is also copied into ToolInfo.Units when the form is read
    ''' back.
    ''' </summary>
    Friend Property Units() As String
        Get
            Return m_Units
        End Get
        Set(ByVal value As String)
            m_Units = value
            Me.lblUnits.Text = Me.m_Units
        End Set
    End Property

    Private m_SelectedIndecies As Collection(Of Integer)
    ''' <summary>
    ''' Must be set before SelectedToolInfo is assigned or read and before OK is clicked, because
    ''' the setter, CheckIfDataIsValid and UpdateToolInfoFromForm all read its Count.
    ''' </summary>
    Friend WriteOnly Property SelectedIndecies() As Collection(Of Integer)
        Set(ByVal value As Collection(Of Integer))
            m_SelectedIndecies = value
        End Set
    End Property

    ''' <summary>
    ''' Handlers are wired at Load. OK and Cancel share one handler, and the text boxes share common
    ''' Enter and KeyPress handlers; each shared handler dispatches on the control's Name.
    ''' </summary>
    Private Sub AddEventHandlers()
        AddHandler btnOK.Click, AddressOf btnButton_Click
        AddHandler btnCancel.Click, AddressOf btnButton_Click

        AddHandler txtDiameter.Enter, AddressOf txtTextBox_Enter
        AddHandler txtFeed.Enter, AddressOf txtTextBox_Enter
        AddHandler txtMaxHits.Enter, AddressOf txtTextBox_Enter
        AddHandler txtRetract.Enter, AddressOf txtTextBox_Enter
        AddHandler txtSpeed.Enter, AddressOf txtTextBox_Enter
        AddHandler txtZOffset.Enter, AddressOf txtTextBox_Enter

        AddHandler txtDiameter.KeyPress, AddressOf txtTextBox_KeyPress
        AddHandler txtFeed.KeyPress, AddressOf txtTextBox_KeyPress
        AddHandler txtMaxHits.KeyPress, AddressOf txtTextBox_KeyPress
        AddHandler txtRetract.KeyPress, AddressOf txtTextBox_KeyPress
        AddHandler txtSpeed.KeyPress, AddressOf txtTextBox_KeyPress
        AddHandler txtZOffset.KeyPress, AddressOf txtTextBox_KeyPress

    End Sub

    ''' <summary>
    ''' Dispatches on the designer Name string, so renaming a button leaves its click unhandled.
    ''' </summary>
    Private Sub btnButton_Click(ByVal sender As System.Object, ByVal ea As System.EventArgs)
        Dim senderName As String = CType(sender, Button).Name
        Select Case senderName
            Case "btnOK"
                ' If a check fails, the dialog stays open; the failing check has already shown its
                ' message and moved focus to the field.
                If CheckIfDataIsValid() = True Then

                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()

                End If

            Case "btnCancel"

                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()

        End Select
    End Sub

    ''' <summary>
    ''' Selecting all existing text on entry means typing replaces the old value instead of
    ''' appending to it; an empty box needs nothing selected.
    ''' </summary>
    Private Sub txtTextBox_Enter(ByVal sender As System.Object, ByVal ea As System.EventArgs)
        'Part of Enter Event Handler method
        Dim txtBox As TextBox = CType(sender, TextBox)
        If txtBox.TextLength <> 0 Then
            txtBox.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Filters single keystrokes: setting Handled to True discards the character. Control
    ''' characters such as Backspace always pass, so editing still works.
    ''' </summary>
    Private Sub txtTextBox_KeyPress(ByVal sender As System.Object, ByVal kpea As System.Windows.Forms.KeyPressEventArgs)
        Dim txtBoxName As String = CType(sender, TextBox).Name
        Select Case txtBoxName
            Case "txtSpeed", "txtMaxHits"
                ' numerals only
                If Char.IsControl(kpea.KeyChar) OrElse Char.IsNumber(kpea.KeyChar) Then
                    'Don't do anything rejects y'all!!!!
                Else
                    kpea.Handled = True
                    Beep()
                End If

            ' Both "." and "," are accepted because the parse uses the current culture, whose
            ' decimal separator may be either one. Only characters are filtered here, not the
            ' shape of the resulting text.
            Case "txtDiameter", "txtFeed", "txtRetract"

                If Char.IsNumber(kpea.KeyChar) OrElse _
                    Char.IsControl(kpea.KeyChar) OrElse _
                    kpea.KeyChar = "."c OrElse _
                    kpea.KeyChar = ","c Then

                    'Don't do anything, rejects y'all!!!!

                Else

                    Beep()
                    kpea.Handled = True

                End If


            ' ZOffset also accepts a minus sign, so negative offsets can be typed.
            Case "txtZOffset"

                If Char.IsNumber(kpea.KeyChar) OrElse _
                    Char.IsControl(kpea.KeyChar) OrElse _
                    kpea.KeyChar = "."c OrElse _
                    kpea.KeyChar = ","c OrElse _
                    kpea.KeyChar = "-" Then


                Else

                    Beep()
                    kpea.Handled = True

                End If

        End Select
    End Sub

    Private Sub txtTextBox_Leave(ByVal sender As System.Object, ByVal ea As System.EventArgs)
        Dim txtBoxName As String = CType(sender, TextBox).Name
        Select Case txtBoxName

            Case "txtDiameter", "txtFeed", "txtSpeed", "txtRetract", "txtZOffset"

        End Select

    End Sub

    ''' <summary>
    ''' Runs once when the form is first shown. The SelectedToolInfo setter may already have filled
    ''' the form before this.
    ''' </summary>
    Private Sub GetToolInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        AddEventHandlers()

    End Sub

    ''' <summary>
    ''' Titles the dialog with the tool number (tool 3 gives "Tool Settings (T3)"), then picks label
    ''' text and formats from m_Units. Feed, Retract and TableFeed are per minute: inches for "in"
    ''' and "mils", metres for "mm" and "cm".
    ''' </summary>
    Private Sub UpdateForm(ByVal TI As ToolInfo)
        Me.Text = "Tool Settings (T" & TI.ToolNumber.ToString & ")"

        Me.lblUnits.Text = m_Units
        Select Case m_Units
            Case "in"
                Me.lblDiameter.Text = "Diameter ( in )"
                Me.lblFeed.Text = "Feed ( in / min )"
                Me.lblRetract.Text = "Retract ( in / min )"
                Me.lblZOffset.Text = "ZOffset ( in )"
                Me.lblTableFeed.Text = "TableFeed ( in / min )"

                ' Diameter and ZOffset share the length format for the unit. In mils "####0.0"
                ' turns 125 into "125.0", in mm "##0.00" turns 3.2 into "3.20", and in cm "#0.000"
                ' turns 0.25 into "0.250".
                Me.txtDiameter.Text = Format(TI.Diameter, strFormat_Diameter_in)
                Me.txtFeed.Text = Format(TI.Feed, strFormat_Feed_Imperial)
                Me.txtRetract.Text = Format(TI.Retract, strFormat_Feed_Imperial)
                Me.txtZOffset.Text = Format(TI.ZOffset, strFormat_Diameter_in)
                Me.txtTableFeed.Text = Format(TI.TableFeed, strFormat_Feed_Imperial)


            Case "mils"
                Me.lblDiameter.Text = "Diameter ( mils )"
                Me.lblFeed.Text = "Feed ( in / min )"
                Me.lblRetract.Text = "Retract ( in / min )"
                Me.lblZOffset.Text = "ZOffset ( mils )"
                Me.lblTableFeed.Text = "TableFeed ( in / min )"

                Me.txtDiameter.Text = Format(TI.Diameter, strFormat_Diameter_mils)
                Me.txtFeed.Text = Format(TI.Feed, strFormat_Feed_Imperial)
                Me.txtRetract.Text = Format(TI.Retract, strFormat_Feed_Imperial)
                Me.txtZOffset.Text = Format(TI.ZOffset, strFormat_Diameter_mils)
                Me.txtTableFeed.Text = Format(TI.TableFeed, strFormat_Feed_Imperial)

            Case "mm"
                Me.lblDiameter.Text = "Diameter ( mm )"
                Me.lblFeed.Text = "Feed ( m / min )"
                Me.lblRetract.Text = "Retract ( m / min )"
                Me.lblZOffset.Text = "ZOffset ( mm )"
                Me.lblTableFeed.Text = "TableFeed ( m / min )"

                Me.txtDiameter.Text = Format(TI.Diameter, strFormat_Diameter_mm)
                Me.txtFeed.Text = Format(TI.Feed, strFormat_Feed_Metric)
                Me.txtRetract.Text = Format(TI.Retract, strFormat_Feed_Metric)
                Me.txtZOffset.Text = Format(TI.ZOffset, strFormat_Diameter_mm)
                Me.txtTableFeed.Text = Format(TI.TableFeed, strFormat_Feed_Metric)

            Case "cm"
                Me.lblDiameter.Text = "Diameter ( cm )"
                Me.lblFeed.Text = "Feed ( m / min )"
                Me.lblRetract.Text = "Retract ( m / min )"
                Me.lblZOffset.Text = "ZOffset ( cm )"
                Me.lblTableFeed.Text = "TableFeed ( m / min )"

                Me.txtDiameter.Text = Format(TI.Diameter, strFormat_Diameter_cm)
                Me.txtFeed.Text = Format(TI.Feed, strFormat_Feed_Metric)
                Me.txtRetract.Text = Format(TI.Retract, strFormat_Feed_Metric)
                Me.txtZOffset.Text = Format(TI.ZOffset, strFormat_Diameter_cm)
                Me.txtTableFeed.Text = Format(TI.TableFeed, strFormat_Feed_Metric)

        End Select

        ' Speed and MaxHits are integers and are written without a format.
        Me.cboType.SelectedItem = TI.Type
        Me.txtSpeed.Text = TI.Speed.ToString
        Me.txtMaxHits.Text = TI.MaxHits.ToString

    End Sub

    ''' <summary>
    ''' Returns True without checking anything unless exactly one tool is selected, since for
    ''' several tools blanks are allowed. Fields are checked in form order; at the first blank one
    ''' it shows a message, focuses that field and returns False. Only emptiness is tested here.
    ''' </summary>
    Private Function CheckIfDataIsValid() As Boolean
        Dim bReturnVal As Boolean = True
        If m_SelectedIndecies.Count = 1 Then
            strCaption = "For a Single Tool, All Fields Must Be Entered  "

            If Me.txtDiameter.Text = "" Then
                strMessage = "The ""Diameter"" cannot be blank."
                MessageBox.Show(strMessage, strCaption, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtDiameter.Focus()
                bReturnVal = False
                Return bReturnVal
            End If

            If Me.cboType.SelectedIndex = -1 Then
                strMessage = "You must select a ""Type""."
                MessageBox.Show(strMessage, strCaption, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)

                Me.cboType.Focus()
                bReturnVal = False
                Return bReturnVal
            End If

            If Me.txtFeed.Text = "" Then
                strMessage = "The ""Feed"" cannot be blank."
                MessageBox.Show(strMessage, strCaption, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtFeed.Focus()
                bReturnVal = False
                Return bReturnVal
            End If

            If Me.txtSpeed.Text = "" Then
                strMessage = "The ""Speed"" cannot be blank."
                MessageBox.Show(strMessage, strCaption, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtSpeed.Focus()
                bReturnVal = False
                Return bReturnVal
            End If

            If Me.txtRetract.Text = "" Then
                strMessage = "The ""Retract"" cannot be blank."
                MessageBox.Show(strMessage, strCaption, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtRetract.Focus()
                bReturnVal = False
                Return bReturnVal
            End If

            If Me.txtZOffset.Text = "" Then
                strMessage = "The ""ZOffset"" cannot be blank."
                MessageBox.Show(strMessage, strCaption, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtZOffset.Focus()
                bReturnVal = False
                Return bReturnVal
            End If

            If Me.txtTableFeed.Text = "" Then
                strMessage = "The ""TableFeed"" cannot be blank."
                MessageBox.Show(strMessage, strCaption, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtTableFeed.Focus()
                bReturnVal = False
                Return bReturnVal
            End If

            If Me.txtMaxHits.Text = "" Then
                strMessage = "The ""MaxHits"" cannot be blank."
                MessageBox.Show(strMessage, strCaption, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtMaxHits.Focus()
                bReturnVal = False
                Return bReturnVal
            End If

        End If

        Return bReturnVal
    End Function

    ''' <summary>
    ''' Copies the form into m_SelectedToolInfo. For a single tool every field is parsed directly;
    ''' this relies on CheckIfDataIsValid having ensured that no box is blank and that a Type is
    ''' selected.
    ''' </summary>
    Private Sub UpdateToolInfoFromForm()
        If m_SelectedIndecies.Count = 1 Then

            m_SelectedToolInfo.Diameter = C.c2dbl(Me.txtDiameter.Text, ciCurrentCulture)
            m_SelectedToolInfo.Type = Me.cboType.SelectedItem.ToString
            m_SelectedToolInfo.Feed = C.c2dbl(Me.txtFeed.Text, ciCurrentCulture)
            ' CInt parses the digit-only text, so "1200" gives 1200; a digit string beyond the
            ' Integer range throws OverflowException.
            m_SelectedToolInfo.Speed = CInt(Me.txtSpeed.Text)
            m_SelectedToolInfo.Retract = C.c2dbl(Me.txtRetract.Text, ciCurrentCulture)
            m_SelectedToolInfo.ZOffset = C.c2dbl(Me.txtZOffset.Text, ciCurrentCulture)
            m_SelectedToolInfo.TableFeed = C.c2dbl(Me.txtTableFeed.Text, ciCurrentCulture)
            m_SelectedToolInfo.MaxHits = CInt(Me.txtMaxHits.Text)
            ' Stamps the current unit onto the tool so its numbers keep their meaning outside this
            ' form.
            m_SelectedToolInfo.Units = m_Units

        Else
            ' For several tools each blank box becomes a marker value instead of being parsed, so
            ' only the fields the user filled carry real values.
            If Me.txtDiameter.TextLength <> 0 Then
                m_SelectedToolInfo.Diameter = C.c2dbl(Me.txtDiameter.Text, ciCurrentCulture)

            Else
                ' -1.0 marks a blank Diameter; Feed, Retract and TableFeed use the same marker.
                m_SelectedToolInfo.Diameter = -1.0#
            End If

            If Me.cboType.SelectedIndex <> -1 Then
                m_SelectedToolInfo.Type = Me.cboType.SelectedItem.ToString
            Else
                ' An empty Type marks that no type was chosen.
                m_SelectedToolInfo.Type = ""
            End If

            If Me.txtFeed.TextLength <> 0 Then
                m_SelectedToolInfo.Feed = C.c2dbl(Me.txtFeed.Text, ciCurrentCulture)
            Else
                m_SelectedToolInfo.Feed = -1.0#
            End If

            If Me.txtSpeed.TextLength <> 0 Then
                m_SelectedToolInfo.Speed = CInt(Me.txtSpeed.Text)
            Else
                ' Speed and MaxHits are integers, so their blank marker is -1.
                m_SelectedToolInfo.Speed = -1
            End If

            If Me.txtRetract.TextLength <> 0 Then
                m_SelectedToolInfo.Retract = C.c2dbl(Me.txtRetract.Text, ciCurrentCulture)
            Else
                m_SelectedToolInfo.Retract = -1.0#
            End If

            If Me.txtZOffset.TextLength <> 0 Then
                m_SelectedToolInfo.ZOffset = C.c2dbl(Me.txtZOffset.Text, ciCurrentCulture)
            Else
                ' ZOffset may be typed as negative, so its blank marker is -10000.0 rather than
                ' -1.
                m_SelectedToolInfo.ZOffset = -10000.0#
            End If

            If Me.txtMaxHits.TextLength <> 0 Then
                m_SelectedToolInfo.MaxHits = CInt(Me.txtMaxHits.Text)
            Else
                m_SelectedToolInfo.MaxHits = -1
            End If

            If Me.txtTableFeed.TextLength <> 0 Then
                m_SelectedToolInfo.TableFeed = C.c2dbl(Me.txtTableFeed.Text, ciCurrentCulture)
            Else
                m_SelectedToolInfo.TableFeed = -1.0#
            End If

            ' Units is stamped even for several tools, since it comes from the dialog and not from
            ' a text box.
            m_SelectedToolInfo.Units = m_Units

        End If

    End Sub
End Class
