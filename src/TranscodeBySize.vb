''' <summary>
''' A dialog for choosing a transcoding option from a list, which starts on its first entry when the
''' form loads. OK and Cancel close it with the matching DialogResult, and Help opens a topic in the
''' help file named by the shared Common object.
''' </summary>
Public Class TranscodeBySize

    Private C As New Common

#Region "Form Level"

    Private Sub AddEventHandlers()

        AddHandler btnHelp.Click, AddressOf btnButton_Click
        AddHandler btnOK.Click, AddressOf btnButton_Click
        AddHandler btnCancel.Click, AddressOf btnButton_Click

    End Sub

    Private Sub btnButton_Click(ByVal sender As System.Object, ByVal ea As System.EventArgs)

        ' One handler serves all three buttons and picks the action by control name, so renaming a
        ' button in the designer stops it responding.
        Select Case CType(sender, Button).Name

            Case "btnHelp"

                C.strHelpTopic = "Transcoding_Tools.htm"
                DisplayHelp()

            Case "btnOK"

                DialogResult = Windows.Forms.DialogResult.OK
                Close()

            Case "btnCancel"

                GoTo Cancelled

            Case Else

                Return

        End Select

        Exit Sub

Cancelled:

        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()

    End Sub

    Private Sub TranscodeBySize_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddEventHandlers()
        lstTranscodeOptions.SelectedIndex = 0

    End Sub

    Friend Sub DisplayHelp()

        Windows.Forms.Help.ShowHelp(Me, C.strHelpFileName, HelpNavigator.Topic, C.strHelpTopic)

    End Sub

#End Region

End Class
