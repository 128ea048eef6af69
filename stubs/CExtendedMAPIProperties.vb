' Stand-in for the host engine's shared library: the folder picker over an Outlook mailbox.
Namespace ElnetoShared

    Public Class CExtendedMAPIProperties

        ''' <summary>
        ''' Lists every folder of the mailbox in a modal dialog titled with the prompt. OK hands back
        ''' the picked folders (one, or several when allowMany is True), keyed EntryId:StoreId, and
        ''' returns True; Cancel returns False and leaves theFolders as it was.
        ''' </summary>
        Public Function PickOutlookFolders(ByVal theApp As Outlook.Application, ByVal allowMany As Boolean, ByRef theFolders As Dictionary(Of String, CFolder), ByVal thePrompt As String, ByVal theOption As String) As Boolean
            Dim theListed As New List(Of Outlook.MAPIFolder)

            Using thePicker As New Form(), theList As New ListBox(), okButton As New Button(), cancelButton As New Button()
                thePicker.Text = thePrompt
                thePicker.ClientSize = New Size(300, 300)
                thePicker.StartPosition = FormStartPosition.CenterScreen
                theList.SetBounds(8, 8, 284, 250)
                theList.SelectionMode = If(allowMany, SelectionMode.MultiSimple, SelectionMode.One)
                okButton.SetBounds(136, 266, 75, 26)
                okButton.Text = "OK"
                okButton.DialogResult = DialogResult.OK
                cancelButton.SetBounds(217, 266, 75, 26)
                cancelButton.Text = "Cancel"
                cancelButton.DialogResult = DialogResult.Cancel
                thePicker.Controls.AddRange(New Control() {theList, okButton, cancelButton})
                thePicker.AcceptButton = okButton
                thePicker.CancelButton = cancelButton
                AddFolders(theApp.GetNamespace("MAPI").Folders, 0, theList, theListed)

                If thePicker.ShowDialog() <> DialogResult.OK Then
                    Return False
                End If
                theFolders = New Dictionary(Of String, CFolder)
                For Each anIndex As Integer In theList.SelectedIndices
                    Dim aFolder As Outlook.MAPIFolder = theListed(anIndex)
                    theFolders(aFolder.EntryID & ":" & aFolder.StoreID) = New CFolder With {.Name = aFolder.Name, .StoreId = aFolder.StoreID, .EntryId = aFolder.EntryID}
                Next
                Return True
            End Using
        End Function

        Private Sub AddFolders(ByVal theFolders As Outlook.Folders, ByVal theDepth As Integer, ByVal theList As ListBox, ByVal theListed As List(Of Outlook.MAPIFolder))
            For Each aFolder As Outlook.MAPIFolder In theFolders
                theList.Items.Add(New String(" "c, 4 * theDepth) & aFolder.Name)
                theListed.Add(aFolder)
                AddFolders(aFolder.Folders, theDepth + 1, theList, theListed)
            Next
        End Sub
    End Class

End Namespace
