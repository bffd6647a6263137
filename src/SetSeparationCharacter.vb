' This dialog edits a single-character separator stored in the application settings. On load, one
' pair of handlers is wired: one for both buttons and one for the text box. The key handler lets
' at most one non-digit character into the box and refuses any character already in the saved
' list. Confirming converts the text to a character, stores it as the current setting, adds it to
' the list if new, and saves all settings. DrillEtchFactor, defined alongside the form, only holds
' a units string and three double values.
Partial Public Class SetSeparationCharacter
	Inherits System.Windows.Forms.Form


#Region "Private Methods"

	''' <summary>
	''' Handlers are attached at runtime from Load instead of through Handles clauses, so each Load
	''' adds one set.
	''' </summary>
	Private Sub AddEventHandlers()

		AddHandler btnOK.Click, AddressOf btnButton_Click
		AddHandler btnCancel.Click, AddressOf btnButton_Click

        AddHandler txtSeparationCharacter.Enter, AddressOf txtTextBox_Enter
        AddHandler txtSeparationCharacter.KeyPress, AddressOf txtTextBox_KeyPress

    End Sub

	Private Sub btnButton_Click(ByVal sender As Object, ByVal ea As EventArgs)
		' The button is identified by its Name string, so renaming a button in the designer
		' silently breaks its case.
		Dim btn As Button = CType(sender, Button)

		Select Case btn.Name

			Case "btnOK"
                Try
                    ' CChar keeps only the first character of the text, and any conversion or save
                    ' failure falls to the Catch and returns Abort.
                    My.Settings.SeparationCharacter = CChar(txtSeparationCharacter.Text)
                    ' The character joins the list only when the dialog is confirmed.
                    If Not My.Settings.SeparationCharacters.Contains(My.Settings.SeparationCharacter.ToString) Then My.Settings.SeparationCharacters.Add(My.Settings.SeparationCharacter.ToString)
                    My.Settings.Save()
                    ' Setting DialogResult ends a modal ShowDialog call and hands this result to
                    ' the caller.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                End Try
			Case "btnCancel"
				Me.DialogResult = Windows.Forms.DialogResult.Cancel
		End Select
	End Sub

	Private Sub txtTextBox_Enter(ByVal sender As Object, ByVal ea As EventArgs)
        Dim txt As TextBox = DirectCast(sender, TextBox)

		Select Case txt.Name
            Case "txtSeparationCharacter"
                ' TextLength converts to a Boolean, so any nonzero length counts as true, and
                ' selecting everything lets the next key replace the existing character.
                If txt.TextLength Then
                    Call txt.SelectAll()
                    txt.Focus()
                End If
		End Select

	End Sub

	Private Sub txtTextBox_KeyPress(ByVal sender As Object, ByVal kea As KeyPressEventArgs)

		Dim txt As TextBox = DirectCast(sender, TextBox)

		Select Case txt.Name
			Case "txtSeparationCharacter"
                ' TextLength is the length before this key is inserted, so the limit is checked
                ' against the text already in the box that the key does not replace.
                If txt.TextLength - txt.SelectionLength > 0 AndAlso Not Char.IsControl(kea.KeyChar) Then
                    ' Control keys such as Backspace are exempt, so the user can still clear the
                    ' box.
                    Beep()
                    kea.Handled = True
                    txt.Focus()
                    txt.SelectAll()
                    Exit Sub
                End If
                If Not (Char.IsControl(kea.KeyChar)) Then
                    ' Char.IsNumber rejects any Unicode numeric character, not only 0 to 9.
                    If (Char.IsNumber(kea.KeyChar)) Then
                        Beep()
                        kea.Handled = True
                        txt.Focus()
                        txt.SelectAll()
                        Exit Sub
                    End If
                    Try
                        Dim separationCharacter As Char = kea.KeyChar
                        ' A typed character that matches a saved entry is discarded, so one
                        ' already in the list can't be chosen again here.
                        If My.Settings.SeparationCharacters.Contains(separationCharacter.ToString) Then
                            MessageBox.Show("""" & separationCharacter.ToString & """ already exists." & vbCrLf & vbCrLf &
                                            "Please choose another separation character.", "Duplicate Separation Character",
                                            MessageBoxButtons.OK, MessageBoxIcon.Error)
                            kea.Handled = True
                            txt.SelectAll()
                            txt.Focus()
                            Exit Sub
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                        txt.Focus()
                        txt.SelectAll()
                    End Try
                End If
		End Select

	End Sub

#End Region


#Region "Public Methods"

	Private Sub GetSeparationCharacter_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
		AddEventHandlers()
	End Sub

#End Region

End Class


#Region "Classes"


    ''' <summary>
    ''' Holds a units string and minimum diameter, maximum diameter and swell values, defaulting to
    ''' an empty string and zeros, with no checks on its setters.
    ''' </summary>
    Public Class DrillEtchFactor

        Private m_Units As String = ""
        Private m_MinimumDiameter As Double = 0.0
        Private m_MaximumDiameter As Double = 0.0
        Private m_Swell As Double = 0.0

        Friend Property Units As String
            Get
                Return m_Units
            End Get
            Set(ByVal value As String)
                m_Units = value
            End Set
        End Property

        Friend Property MinimumDiameter As Double
            Get
                Return m_MinimumDiameter
            End Get
            Set(ByVal value As Double)
                m_MinimumDiameter = value
            End Set
        End Property

        Friend Property MaximumDiameter As Double
            Get
                Return m_MaximumDiameter
            End Get
            Set(ByVal value As Double)
                m_MaximumDiameter = value
            End Set
        End Property

        Friend Property Swell As Double
            Get
                Return m_Swell
            End Get
            Set(ByVal value As Double)
                m_Swell = value
            End Set
        End Property

    End Class
#End Region
