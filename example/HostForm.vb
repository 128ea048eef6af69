''' <summary>
''' The example host: the host's part of IModulePropAPI and no more. It shows the settings panel in a
''' window over a stand-in Outlook mailbox whose Inbox holds the folders named on the command line.
''' </summary>
Public Class HostForm
    Inherits Form

    Private ReadOnly m_panel As ElnetoInterfaceEngine.IModulePropAPI = New RenameAttachmentsProp.UC1()
    Private ReadOnly m_help As New Label()
    Private ReadOnly m_apply As New Button()

    Public ReadOnly Property OutlookApplication As New Outlook.Application()

    Public Sub New(ByVal theFolderNames As String())
        Dim theInbox As Outlook.MAPIFolder = OutlookApplication.GetNamespace("MAPI").GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox)
        For Each aName As String In theFolderNames
            theInbox.Folders.Add(aName)
        Next

        Text = "Rename Attachments"
        ClientSize = New Size(480, 470)
        m_help.SetBounds(8, 406, 370, 60)
        m_apply.SetBounds(392, 436, 80, 26)
        m_apply.Text = "&Apply"
        m_apply.Enabled = False
        AddHandler m_apply.Click, AddressOf Apply_Click
        Controls.AddRange(New Control() {CType(m_panel, Control), m_help, m_apply})
        m_panel.SetHost(Me)
    End Sub

    Public Sub OnStatusChange()
        m_apply.Enabled = m_panel.Dirty
    End Sub

    Public Sub SetHotHelp(ByVal theHelp As String, ByVal theErrorState As String)
        m_help.Text = theHelp
    End Sub

    Private Sub Apply_Click(sender As Object, e As EventArgs)
        m_panel.Apply()
        OnStatusChange()
    End Sub

    <STAThread>
    Public Shared Sub Main(ByVal args As String())
        Application.Run(New HostForm(args))
    End Sub
End Class
