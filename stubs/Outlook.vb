' Stand-in for Outlook's object model (Outlook is a host program, not rebuilt here): a plain
' in-memory mailbox with the members that UC1, the folder picker and the example host call. A new
' Application holds one store with Inbox, Outbox, Drafts, Deleted Items and Sent Items.
Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlDefaultFolders
        olFolderInbox
        olFolderOutbox
        olFolderDrafts
        olFolderDeletedItems
    End Enum

    Public Class Application
        Private ReadOnly m_session As New [NameSpace]()

        ''' <summary>
        ''' The mailbox is the one session there is, whatever the type asked for ("MAPI").
        ''' </summary>
        Public Function GetNamespace(ByVal theType As String) As [NameSpace]
            Return m_session
        End Function
    End Class

    Public Class [NameSpace]
        Private ReadOnly m_defaultFolders As New Dictionary(Of OlDefaultFolders, MAPIFolder)

        Public ReadOnly Property Folders As New Folders(Nothing)

        Friend Sub New()
            Dim theStore As MAPIFolder = Folders.Add("Mailbox")
            m_defaultFolders(OlDefaultFolders.olFolderInbox) = theStore.Folders.Add("Inbox")
            m_defaultFolders(OlDefaultFolders.olFolderOutbox) = theStore.Folders.Add("Outbox")
            m_defaultFolders(OlDefaultFolders.olFolderDrafts) = theStore.Folders.Add("Drafts")
            m_defaultFolders(OlDefaultFolders.olFolderDeletedItems) = theStore.Folders.Add("Deleted Items")
            theStore.Folders.Add("Sent Items")
        End Sub

        Public Function GetDefaultFolder(ByVal theFolder As OlDefaultFolders) As MAPIFolder
            Return m_defaultFolders(theFolder)
        End Function
    End Class

    Public Class MAPIFolder
        Public ReadOnly Property Name As String
        Public ReadOnly Property EntryID As String = Guid.NewGuid().ToString("N")
        Public ReadOnly Property StoreID As String
        Public ReadOnly Property Folders As Folders

        Friend Sub New(ByVal theName As String, ByVal theStoreId As String)
            Name = theName
            StoreID = theStoreId
            Folders = New Folders(theStoreId)
        End Sub
    End Class

    Public Class Folders
        Implements IEnumerable

        ''' <summary>
        ''' Nothing for the session's list of stores: a folder added there is a new store.
        ''' </summary>
        Private ReadOnly m_storeId As String
        Private ReadOnly m_folders As New List(Of MAPIFolder)

        Friend Sub New(ByVal theStoreId As String)
            m_storeId = theStoreId
        End Sub

        Public Function Add(ByVal theName As String) As MAPIFolder
            Dim theFolder As New MAPIFolder(theName, If(m_storeId, Guid.NewGuid().ToString("N")))
            m_folders.Add(theFolder)
            Return theFolder
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_folders.GetEnumerator()
        End Function
    End Class

End Namespace
