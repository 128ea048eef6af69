''' <summary>
''' Tests how the panel picks folders. Each test opens a panel on a new host mailbox, and a
''' DialogWatcher answers the folder picker by selecting names. The test then checks the stored
''' settings, the panel's folder list, the log text and the dirty flag. The constructor clears the
''' settings section and records the log's length, so NewLogText sees only what this test wrote.
''' </summary>
Public Class FolderTests
    ''' <summary>
    ''' This builds the same path that GlobalShared.WriteToLog appends to.
    ''' </summary>
    Private ReadOnly m_logFile As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "RenameAttachments", "RenameAttachments.log")
    Private ReadOnly m_logStart As Long

    Public Sub New()
        ClearSettings()
        ' The length is 0 when no log exists yet, so the whole file later counts as new.
        m_logStart = If(IO.File.Exists(m_logFile), New IO.FileInfo(m_logFile).Length, 0)
    End Sub

    Private Function NewLogText() As String
        ' This throws if nothing has been logged since the file was missing, so call it only after
        ' an action that logs.
        Return IO.File.ReadAllText(m_logFile).Substring(CInt(m_logStart))
    End Function

    ''' <summary>
    ''' Picks the named folders in the folder picker and presses OK, or Cancel when none is named.
    ''' </summary>
    Private Shared Function Pick(ParamArray theNames As String()) As Action(Of Form)
        ' The answer runs while the picker is modal, from the watcher's timer.
        Return Sub(thePicker)
                   Dim theList = thePicker.Controls.OfType(Of ListBox).Single()
                   For i = 0 To theList.Items.Count - 1
                       ' Names are trimmed because the picker indents each folder by four spaces
                       ' per depth. Every entry with a matching name is selected, including copies
                       ' of a name under different parents.
                       If theNames.Contains(CStr(theList.Items(i)).Trim()) Then theList.SetSelected(i, True)
                   Next
                   ' With no names given, Cancel is pressed, which makes PickOutlookFolders return
                   ' False.
                   If theNames.Length = 0 Then thePicker.CancelButton.PerformClick() Else thePicker.AcceptButton.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub ChooseFolderStoresTheFolderAtOnceAndApplyShowsTheRestartNoticeOnce()
        Dim theHost As New TestHost()
        Dim theInbox = theHost.OutlookApplication.GetNamespace("MAPI").GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox)
        Dim thePanel = OpenPanel(theHost)
        ' Selecting the first tab shows the choose buttons, and PerformClick raises Click only on
        ' a control that can be selected.
        thePanel.C1DockingTab1.SelectedIndex = 0
        Using theWatcher As New DialogWatcher(Pick("Inbox"))
            thePanel.cmdChooseSingleFolder.PerformClick()

            ' The stored values are indexed from 0, and the ids must match the Inbox of this
            ' host's mailbox.
            Assert.Equal({"1", "Inbox", theInbox.EntryID, theInbox.StoreID}, {Setting("FolderCount"), Setting("FolderName0"), Setting("FolderEntryId0"), Setting("FolderStoreId0")})
            Assert.Equal({"Inbox"}, thePanel.lstFolderName.Items.Cast(Of String))
            Assert.Contains("Storing folder: Inbox", NewLogText())
            Assert.True(thePanel.Dirty)
            thePanel.Apply()
            ' Applying twice must still give one restart notice. A message is recorded as "title:
            ' text".
            thePanel.Apply()
            Assert.Equal({"Rename Attachments Add-In: Note: Outlook must be restarted to enact these changes"}, theWatcher.Messages)
        End Using
        ClosePanel(thePanel)
    End Sub

    <Fact>
    Public Sub ChooseMultiFolderSkipsDraftsButAdvancesTheIndexOverAnEarlierPickAndANewPanelListsTheFolders()
        Dim theHost As New TestHost()
        For Each aStore As Outlook.MAPIFolder In theHost.OutlookApplication.GetNamespace("MAPI").Folders
            ' A new mailbox has one store, so this adds Projects and Archive beside Inbox.
            aStore.Folders.Add("Projects")
            aStore.Folders.Add("Archive")
        Next
        Dim thePanel = OpenPanel(theHost)
        thePanel.C1DockingTab1.SelectedIndex = 0
        Using New DialogWatcher(Pick("Inbox", "Projects", "Archive"))
            thePanel.cmdChooseMultiFolder.PerformClick()
        End Using
        ' The picker lists the folders in mailbox order, so Inbox, Drafts and Archive arrive as
        ' picks 0, 1 and 2. Drafts leaves slot 1 empty but still takes its index.
        Using New DialogWatcher(Pick("Inbox", "Drafts", "Archive"))
            thePanel.cmdChooseMultiFolder.PerformClick()
        End Using

        Assert.Equal({"3", "Inbox", "", "Archive"}, {Setting("FolderCount"), Setting("FolderName0"), Setting("FolderName1"), Setting("FolderName2")})
        ' The list shows only the named slots.
        Assert.Equal({"Inbox", "Archive"}, thePanel.lstFolderName.Items.Cast(Of String))
        Assert.Contains("Storing folder: Archive", NewLogText())
        ClosePanel(thePanel)

        ' A new host has a new mailbox with new ids, so the list is rebuilt from the stored names
        ' alone.
        thePanel = OpenPanel(New TestHost())
        Assert.Equal({"Inbox", "Archive"}, thePanel.lstFolderName.Items.Cast(Of String))
        ClosePanel(thePanel)
    End Sub

    <Fact>
    Public Sub CancelInThePickerStoresNothing()
        Dim thePanel = OpenPanel(New TestHost())
        thePanel.C1DockingTab1.SelectedIndex = 0
        Using New DialogWatcher(Pick())
            thePanel.cmdChooseSingleFolder.PerformClick()
        End Using

        ' An empty string is Setting's default, which means the key was never stored.
        Assert.Equal("", Setting("FolderCount"))
        Assert.Empty(thePanel.lstFolderName.Items)
        Assert.False(thePanel.Dirty)
        ClosePanel(thePanel)
    End Sub
End Class
