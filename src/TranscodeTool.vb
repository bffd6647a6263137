' A modal dialog that asks for a new number for one tool and reports the change as a transaction
' string. The caller sets OriginalToolNumber and FirstUnusedToolNumber before showing it, and Load
' puts the original in the title and fills the box with the unused number. The Leave check and OK
' both go through CheckIfNewToolNumberValid, which also stores the parsed value in NewToolNumber.
' After an OK result the caller reads ToolTransactions, which then holds one more entry.
Imports System.Collections.ObjectModel

Public Class TranscodeTool

#Region "Module Level Variables"

    Private strMessage As String = ""
    Private strCaption As String = ""
    Private C As New Common

#End Region

#Region "Properties"

    Private m_OriginalToolNumber As Integer = -1
    Friend Property OriginalToolNumber() As Integer
        Get
            Return m_OriginalToolNumber
        End Get
        Set(ByVal value As Integer)
            m_OriginalToolNumber = value
        End Set
    End Property

    Private m_NewToolNumber As Integer = -1
    Friend Property NewToolNumber() As Integer
        Get
            Return m_NewToolNumber
        End Get
        Set(ByVal value As Integer)
            m_NewToolNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Each entry is the original and new numbers joined by a pipe; transcoding T3 to T7 adds
    ''' "3|7".
    ''' </summary>
    Private m_ToolTransactions As New Collection(Of String)
    Friend ReadOnly Property ToolTransactions() As Collection(Of String)
        Get
            Return m_ToolTransactions
        End Get
    End Property

    Private m_FirstUnusedToolNumber As Integer = -1
    Friend Property FirstUnusedToolNumber() As Integer
        Get
            Return m_FirstUnusedToolNumber
        End Get
        Set(ByVal value As Integer)
            m_FirstUnusedToolNumber = value
        End Set
    End Property

#End Region

#Region "Form Level"

    Private Sub AddEventHandlers()

        AddHandler btnOK.Click, AddressOf btnButton_Click
        AddHandler btnCancel.Click, AddressOf btnButton_Click

        AddHandler txtNewToolNumber.Enter, AddressOf txtTextBox_Enter
        AddHandler txtNewToolNumber.KeyPress, AddressOf txtTextBox_KeyPress
        AddHandler txtNewToolNumber.Leave, AddressOf txtTextBox_Leave

    End Sub

    Private Sub btnButton_Click(ByVal sender As System.Object, ByVal ea As System.EventArgs)

        Select Case CType(sender, Button).Name

            Case "btnOK"

                ' A failed check has already shown its own message, so jumping to the empty label
                ' just leaves the dialog open for another try.
                If Not CheckIfNewToolNumberValid() Then GoTo NumberNotValid

                ' TranscodeTwoTools appends to the same collection and returns it, so this
                ' assignment keeps the instance the caller reads.
                m_ToolTransactions = TranscodeTwoTools()
                DialogResult = Windows.Forms.DialogResult.OK
                Close()

            Case "btnCancel"

                DialogResult = Windows.Forms.DialogResult.Cancel
                Close()

            Case Else

                Return

        End Select

        Exit Sub

NumberNotValid:

    End Sub

    Private Sub txtTextBox_Enter(ByVal sender As Object, ByVal ea As System.EventArgs)

        Dim textbox As TextBox = CType(sender, TextBox)

        Select Case textbox.Name

            Case "txtNewToolNumber"

                If textbox.TextLength = 0 Then Exit Sub

                textbox.SelectAll()
                textbox.Focus()

            Case Else

                Return

        End Select

    End Sub

    Private Sub txtTextBox_KeyPress(ByVal sender As Object, ByVal kpea As System.Windows.Forms.KeyPressEventArgs)

        Select Case CType(sender, TextBox).Name

            Case "txtNewToolNumber"

                ' Control characters pass so that Backspace and editing keys still work, and any
                ' other non-numeric key is refused with a beep. Char.IsNumber accepts any Unicode
                ' numeric character, so the later CInt parse and its Catch are the final check.
                If Char.IsControl(kpea.KeyChar) OrElse Char.IsNumber(kpea.KeyChar) Then Exit Sub

                Beep()
                kpea.Handled = True

            Case Else

                Return

        End Select

    End Sub

    Private Sub txtTextBox_Leave(ByVal sender As Object, ByVal ea As System.EventArgs)

        Dim textbox As TextBox = CType(sender, TextBox)

        Select Case textbox.Name

            ' Leave fires before a clicked button receives its Click. The mouse test on Cancel is
            ' what lets a click on Cancel close the dialog while the box holds a bad value.
            Case "txtNewToolNumber"

                ' Focus goes back to the box until its value passes the same check OK uses, unless
                ' the focus went to Cancel or Cancel is being clicked.
                If ActiveControl Is btnCancel OrElse (MouseButtons = MouseButtons.Left AndAlso _
                    btnCancel.RectangleToScreen(btnCancel.ClientRectangle).Contains(MousePosition)) OrElse _
                    CheckIfNewToolNumberValid() Then Exit Sub

                ' This is reached only when the value failed the check and Cancel is not the
                ' target. The message has already been shown, so selecting the text lets the user
                ' retype at once.
                textbox.SelectAll()
                textbox.Focus()

            Case Else

                Return

        End Select

    End Sub

    Private Sub TranscodeTool_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddEventHandlers()
        Text = "Transcode T" & m_OriginalToolNumber & " to T..."
        txtNewToolNumber.Text = FirstUnusedToolNumber.ToString()
        txtNewToolNumber.SelectAll()
        DetermineButtonEnableStatus()

    End Sub

    Private Sub DetermineButtonEnableStatus()

        ' OK is enabled only while the box has text. This runs once, at load, after the box has
        ' been filled.
        btnOK.Enabled = False

        If txtNewToolNumber.TextLength = 0 Then Exit Sub

        btnOK.Enabled = True

    End Sub

    Private Function TranscodeTwoTools() As Collection(Of String)

        m_ToolTransactions.Add(m_OriginalToolNumber.ToString() & "|" & m_NewToolNumber.ToString())
        Return m_ToolTransactions

    End Function

    Private Function CheckIfNewToolNumberValid() As Boolean

        Try

            ' The parsed value is stored even when a later check rejects it, so NewToolNumber can
            ' hold a rejected number. Text that CInt cannot convert, such as an empty box or
            ' digits beyond the Integer range, throws and is handled by the Catch.
            m_NewToolNumber = CInt(txtNewToolNumber.Text)

            If m_NewToolNumber = m_OriginalToolNumber Then
                strMessage = "You are trying to convert T" & m_OriginalToolNumber & " to T" & m_OriginalToolNumber & "." & vbCrLf & vbCrLf
                strMessage &= "No operation will be performed."
                strCaption = "Same Tool Number"
                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            ' Tool numbers run from 1 to 255.
            If m_NewToolNumber < 1 OrElse m_NewToolNumber > 255 Then
                strMessage = "You cannot choose a tool number" & vbCrLf
                strMessage &= "smaller than 1 or larger than 255." & vbCrLf & vbCrLf
                strMessage &= "Please try again."
                strCaption = "Invalid New Tool Number"
                MessageBox.Show(strMessage, strCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message)
            Return False

        End Try

        Return True

    End Function

#End Region

End Class
