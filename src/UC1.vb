' Provides a settings page for attachment renaming that reads its options from the VB settings
' store, shows them in controls and writes them back when the host calls Apply. The host is
' attached through SetHost, and the page reports to it through OnStatusChange and SetHotHelp.
' UC1_Load sets m_initializing around LoadValues so that the control changes it makes do not mark
' the page dirty and do not trigger the filter auto-selection. After loading, each control event
' goes through SetDirty. The folder pickers take the dictionary that LoadValues built, write the
' chosen folders to settings at once and set m_needToWarn, so the next Apply shows a restart
' notice.
Imports C1.Win.C1Input
Imports ElnetoInterfaceEngine
Imports ElnetoShared
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class UC1
	Implements IModulePropAPI

	''' <summary>
	''' Every setting is stored under the app title from YSUtil_GetAppTitle and this section; the
	''' m_pref constants are the key names, and the folder keys get a numeric slot suffix such as
	''' FolderName0 or FolderEntryId0.
	''' </summary>
	Private Const m_section As String = "RenameAttachments"
	Private Const m_prefRenameFormat As String = "RenameFormat"
	Private Const m_prefRenameDateTimeFormat As String = "RenameDateTimeFormat"
	Private Const m_prefAutomaticallyRenameWhenSending As String = "AutomaticallyRenameWhenSending"
	Private Const m_prefAutomaticallyRenameWhenReceiving As String = "AutomaticallyRenameWhenReceiving"
	''' <summary>
	''' Number of folder slots written by the pickers; LoadValues reads the slots from 0 to
	''' FolderCount - 1.
	''' </summary>
	Private Const m_prefFolderCount As String = "FolderCount"
	Private Const m_prefFolderName As String = "FolderName"
	Private Const m_prefFolderEntryId As String = "FolderEntryId"
	Private Const m_prefFolderStoreId As String = "FolderStoreId"
	Private Const m_prefFilterEnabled As String = "FilterEnabled"
	Private Const m_prefFilterSubjectEnabled As String = "FilterSubjectEnabled"
	Private Const m_prefFilterSubjectText As String = "FilterSubjectText"
	Private Const m_prefFilterSenderNameEnabled As String = "FilterSenderNameEnabled"
	Private Const m_prefFilterSenderNameText As String = "FilterSenderNameText"
	Private Const m_prefFilterAttachmentNameEnabled As String = "FilterAttachmentNameEnabled"
	Private Const m_prefFilterAttachmentNameText As String = "FilterAttachmentNameText"
	Private Const m_prefShowRenameButtonsInToolbar As String = "ShowRenameButtonsInToolbar"
	Private Const m_prefAlwaysPromptToRename As String = "AlwaysPromptToRename"
	Private Const m_prefLockFilenameExtension As String = "LockFilenameExtension"
	Private Const m_prefExceptionsList As String = "ExceptionsList"
	''' <summary>
	''' Fallback that LoadValues and cmdRenameFormat_Click use when no RenameFormat key has been
	''' stored yet.
	''' </summary>
	Private Const m_defaultRenameFormat As String = "<subject> - <received date> - <attachment name> - <increment>"


	''' <summary>
	''' Late-bound host object; OnStatusChange, SetHotHelp and OutlookApplication are resolved at
	''' run time, and the help calls are skipped while it is Nothing.
	''' </summary>
	Private m_host As Object
	''' <summary>
	''' Reported through Dirty; set by SetDirty and cleared by Apply and at the end of UC1_Load.
	''' </summary>
	Private m_isDirty As Boolean
	''' <summary>
	''' True only while UC1_Load runs, so the control changes made by LoadValues neither set
	''' m_isDirty nor run the filter checkbox and text box auto-selection.
	''' </summary>
	Private m_initializing As Boolean
	''' <summary>
	''' Name of the control whose help was sent last, so HandleMouseMove can skip a repeat
	''' SetHotHelp call while the mouse keeps moving over the same control.
	''' </summary>
	Private m_lastHotHelp As String
	''' <summary>
	''' Sent with every SetHotHelp call; RefreshErrorState resets it to an empty string.
	''' </summary>
	Private m_errorState As String
	Private m_helpTexts As Dictionary(Of String, String)
	Private m_langStrings As Dictionary(Of String, String)
	''' <summary>
	''' LoadValues fills this with keys of the form "EntryId:StoreId"; the pickers pass it to
	''' PickOutlookFolders and then save whatever it holds after the pick.
	''' </summary>
	Private m_synchronizeFolderList As Dictionary(Of String, CFolder)
	''' <summary>
	''' Set by the folder pickers so that the next Apply shows the restart notice once and then
	''' clears it.
	''' </summary>
	Private m_needToWarn As Boolean

	''' <summary>
	''' Shared path for every edit; during initialization the dirty flag and host notice are
	''' skipped, but the error state and hot help are still cleared.
	''' </summary>
	Private Sub SetDirty()
		On Error GoTo eh
		If m_initializing = False Then
			m_isDirty = True
			If m_host IsNot Nothing Then
				m_host.OnStatusChange()
			End If
		End If
		Call RefreshErrorState()

		Exit Sub
eh:
		Call YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, vbOKOnly, "RenameAttachments.SetDirty")
	End Sub

	Private Sub chkAutomaticallyRenameWhenSending_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutomaticallyRenameWhenSending.CheckedChanged
		Call SetDirty()
	End Sub

	Private Sub chkAutomaticallyRenameWhenReceiving_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutomaticallyRenameWhenReceiving.CheckedChanged
		Call SetDirty()
	End Sub
	Private Sub optFilterAllEmails_CheckedChanged(sender As Object, e As EventArgs) Handles optFilterAllEmails.CheckedChanged
		Call SetDirty()
	End Sub

	Private Sub optFilterOnlyThose_CheckedChanged(sender As Object, e As EventArgs) Handles optFilterOnlyThose.CheckedChanged
		Call SetDirty()
	End Sub

	''' <summary>
	''' Checking a filter box also selects the "only those" option and moves focus to the matching
	''' text box; unchecking it leaves the option as it is.
	''' </summary>
	Private Sub chkFilterSubject_CheckedChanged(sender As Object, e As EventArgs) Handles chkFilterSubject.CheckedChanged
		If m_initializing = False And chkFilterSubject.CheckState = CheckState.Checked Then
			optFilterOnlyThose.Checked = True
			txtFilterSubject.Focus()
		End If
		Call SetDirty()
	End Sub
	Private Sub chkFilterSender_CheckedChanged(sender As Object, e As EventArgs) Handles chkFilterSender.CheckedChanged
		If m_initializing = False And chkFilterSender.CheckState = CheckState.Checked Then
			optFilterOnlyThose.Checked = True
			txtFilterSender.Focus()
		End If
		Call SetDirty()
	End Sub

	Private Sub chkFilterAttachmentName_CheckedChanged(sender As Object, e As EventArgs) Handles chkFilterAttachmentName.CheckedChanged
		If m_initializing = False And chkFilterAttachmentName.CheckState = CheckState.Checked Then
			optFilterOnlyThose.Checked = True
			txtFilterAttachmentName.Focus()
		End If
		Call SetDirty()
	End Sub
	''' <summary>
	''' Non-empty text checks the matching filter box and selects the filtered mode; clearing the
	''' text does not uncheck anything.
	''' </summary>
	Private Sub txtFilterSubject_TextChanged(sender As Object, e As EventArgs) Handles txtFilterSubject.TextChanged
		If m_initializing = False Then
			If txtFilterSubject.Text <> "" Then
				chkFilterSubject.CheckState = CheckState.Checked
				optFilterOnlyThose.Checked = True
			End If
		End If
		Call SetDirty()
	End Sub

	Private Sub txtFilterSender_TextChanged(sender As Object, e As EventArgs) Handles txtFilterSender.TextChanged
		If m_initializing = False Then
			If txtFilterSender.Text <> "" Then
				chkFilterSender.CheckState = CheckState.Checked
				optFilterOnlyThose.Checked = True
			End If
		End If
		Call SetDirty()
	End Sub

	Private Sub txtFilterAttachmentName_TextChanged(sender As Object, e As EventArgs) Handles txtFilterAttachmentName.TextChanged
		If m_initializing = False Then
			If txtFilterAttachmentName.Text <> "" Then
				chkFilterAttachmentName.CheckState = CheckState.Checked
				optFilterOnlyThose.Checked = True
			End If
		End If
		Call SetDirty()
	End Sub

	Private Sub chkShowRenameButtonsInToolbars_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowRenameButtonsInToolbars.CheckedChanged
		Call SetDirty()
	End Sub

	Private Sub chkAlwaysPromptToRename_CheckedChanged(sender As Object, e As EventArgs) Handles chkAlwaysPromptToRename.CheckedChanged
		Call SetDirty()
	End Sub
	Private Sub txtExceptionsList_TextChanged(sender As Object, e As EventArgs) Handles txtExceptionsList.TextChanged
		Call SetDirty()
	End Sub

	Private Sub txtExcludedCharacters_TextChanged(sender As Object, e As EventArgs) Handles txtExcludedCharacters.TextChanged
		Call SetDirty()
	End Sub

	Private Sub txtReplacementCharacter_TextChanged(sender As Object, e As EventArgs) Handles txtReplacementCharacter.TextChanged
		Call SetDirty()
	End Sub
	''' <summary>
	''' The display text is read back from the stored RenameFormat after the dialog closes, not from
	''' the dialog object, which is already disposed by then.
	''' </summary>
	Private Sub cmdRenameFormat_Click(sender As Object, e As EventArgs) Handles cmdRenameFormat.Click
		Dim renameOptions = New frmRenameOptions()
		renameOptions.LangStrings = m_langStrings
		Call renameOptions.ShowDialog()
		renameOptions.Dispose()
		txtRenameFormatDisplay.Text = GetSetting(YSUtil_GetAppTitle, m_section, m_prefRenameFormat, m_defaultRenameFormat)
		Me.Refresh()
	End Sub

	Private Sub cmdChooseSingleFolder_Click(sender As System.Object, e As System.EventArgs) Handles cmdChooseSingleFolder.Click
		On Error GoTo eh

		Dim theApp As Outlook.Application = m_host.OutlookApplication
		Dim theNameSpace As Outlook.NameSpace
		Dim theDefaultFolder As Outlook.MAPIFolder
		Dim anEntry As String
		Dim theStoreId As String
		Dim theName As String
		Dim pickResult As Boolean
		Dim x As Integer
		Dim draftsEntry As String
		Dim outboxEntry As String
		Dim deletedItemsEntry As String
		Dim extendedMapi As CExtendedMAPIProperties
		Dim msg As String

		extendedMapi = New CExtendedMAPIProperties
		msg = "Select the folder to monitor for conversion to PDF"
		' The only difference from cmdChooseMultiFolder_Click is False here and True there for the
		' second PickOutlookFolders argument; this version also has an error handler that reports
		' the error and clears it.
		pickResult = extendedMapi.PickOutlookFolders(theApp, False, m_synchronizeFolderList, msg, "")
		extendedMapi = Nothing

		' Folder settings are written to the store here at once, not in Apply, and lstFolderName
		' is rebuilt from the picked dictionary.
		If pickResult = True Then
			lstFolderName.ClearItems()

			' The count includes every picked entry, even ones skipped below, so LoadValues visits
			' each slot and relies on the "Not Found" default to pass over empty ones.
			SaveSetting(YSUtil_GetAppTitle, m_section, m_prefFolderCount, CStr(m_synchronizeFolderList.Count))

			' The entry IDs of the default Outbox, Drafts and Deleted Items folders are read so
			' those folders can be left out of the stored list.
			theNameSpace = theApp.GetNamespace("MAPI")
			theDefaultFolder = theNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderOutbox) ' outbox
			outboxEntry = theDefaultFolder.EntryID
			theDefaultFolder = Nothing
			theDefaultFolder = theNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderDrafts) ' drafts
			draftsEntry = theDefaultFolder.EntryID
			theDefaultFolder = Nothing
			theDefaultFolder = theNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderDeletedItems) ' deleted items
			deletedItemsEntry = theDefaultFolder.EntryID
			theDefaultFolder = Nothing
			theNameSpace = Nothing

			' x starts at 0 and goes up for every entry, skipped or not, so a slot number follows
			' the dictionary order; for picks Inbox, Drafts and Archive, Inbox goes to slot 0,
			' slot 1 is left without a name, Archive goes to slot 2, and FolderCount is 3.
			For Each currentEntry As KeyValuePair(Of String, CFolder) In m_synchronizeFolderList
				anEntry = currentEntry.Value.EntryId
				If anEntry <> outboxEntry And anEntry <> draftsEntry And anEntry <> deletedItemsEntry Then
					theName = currentEntry.Value.Name
					SaveSetting(YSUtil_GetAppTitle, m_section, m_prefFolderName & CStr(x), theName)
					SaveSetting(YSUtil_GetAppTitle, m_section, m_prefFolderEntryId & CStr(x), anEntry)
					theStoreId = currentEntry.Value.StoreId
					SaveSetting(YSUtil_GetAppTitle, m_section, m_prefFolderStoreId & CStr(x), theStoreId)
					lstFolderName.AddItem(theName)
					Call RenameAttachments.RenameAttachmentsShared.GlobalShared.WriteToLog("ChooseFolder", "Storing folder: " & theName)
				ElseIf GetSetting(YSUtil_GetAppTitle, m_section, m_prefFolderName & CStr(x), "Not Found") <> "Not Found" Then
					' A skipped index must not keep the folder that an earlier pick stored there.
					DeleteSetting(YSUtil_GetAppTitle, m_section, m_prefFolderName & CStr(x))
				End If
				x += 1
			Next

			' The restart notice is raised only after a successful pick; a cancelled pick changes
			' nothing.
			m_needToWarn = True
			Call SetDirty()
		End If
		Exit Sub
eh:
		msg = "Error occurred.  Reason: " & Err.Description
		YSUtil_MsgBox(msg, vbOKOnly, "RenameAttachments.ChooseSingleFolder")
		Err.Clear()
	End Sub

	''' <summary>
	''' Same steps as cmdChooseSingleFolder_Click but in multi-select mode and without an On Error
	''' handler, so an error here is not caught in this method.
	''' </summary>
	Private Sub cmdChooseMultiFolder_Click(sender As System.Object, e As System.EventArgs) Handles cmdChooseMultiFolder.Click
		Dim theApp As Outlook.Application = m_host.OutlookApplication
		Dim theNameSpace As Outlook.NameSpace
		Dim theDefaultFolder As Outlook.MAPIFolder
		Dim anEntry As String
		Dim theStoreId As String
		Dim theName As String
		Dim pickResult As Boolean
		Dim x As Integer
		Dim draftsEntry As String
		Dim outboxEntry As String
		Dim deletedItemsEntry As String
		Dim extendedMapi As CExtendedMAPIProperties
		Dim msg As String

		extendedMapi = New CExtendedMAPIProperties

		msg = "Select the folders to monitor for conversion to PDF"
		pickResult = extendedMapi.PickOutlookFolders(theApp, True, m_synchronizeFolderList, msg, "")
		extendedMapi = Nothing

		If pickResult = True Then
			lstFolderName.ClearItems()

			SaveSetting(YSUtil_GetAppTitle, m_section, m_prefFolderCount, CStr(m_synchronizeFolderList.Count))

			theNameSpace = theApp.GetNamespace("MAPI")
			theDefaultFolder = theNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderOutbox) ' outbox
			outboxEntry = theDefaultFolder.EntryID
			theDefaultFolder = Nothing
			theDefaultFolder = theNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderDrafts) ' drafts
			draftsEntry = theDefaultFolder.EntryID
			theDefaultFolder = Nothing
			theDefaultFolder = theNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderDeletedItems) ' deleted items
			deletedItemsEntry = theDefaultFolder.EntryID
			theDefaultFolder = Nothing
			theNameSpace = Nothing

			For Each currentEntry As KeyValuePair(Of String, CFolder) In m_synchronizeFolderList
				anEntry = currentEntry.Value.EntryId
				If anEntry <> outboxEntry And anEntry <> draftsEntry And anEntry <> deletedItemsEntry Then
					theName = currentEntry.Value.Name
					SaveSetting(YSUtil_GetAppTitle, m_section, m_prefFolderName & CStr(x), theName)
					SaveSetting(YSUtil_GetAppTitle, m_section, m_prefFolderEntryId & CStr(x), anEntry)
					theStoreId = currentEntry.Value.StoreId
					SaveSetting(YSUtil_GetAppTitle, m_section, m_prefFolderStoreId & CStr(x), theStoreId)
					lstFolderName.AddItem(theName)
					Call RenameAttachments.RenameAttachmentsShared.GlobalShared.WriteToLog("ChooseFolder", "Storing folder: " & theName)
				ElseIf GetSetting(YSUtil_GetAppTitle, m_section, m_prefFolderName & CStr(x), "Not Found") <> "Not Found" Then
					' A skipped index must not keep the folder that an earlier pick stored there.
					DeleteSetting(YSUtil_GetAppTitle, m_section, m_prefFolderName & CStr(x))
				End If
				x += 1
			Next

			m_needToWarn = True
			Call SetDirty()
		End If
	End Sub

	''' <summary>
	''' The language strings must be loaded before LoadHelpText and SetControlsWithLocalStrings,
	''' because both read m_langStrings; the dirty flag is cleared at the end so a freshly opened
	''' page reports no changes.
	''' </summary>
	Private Sub UC1_Load(sender As Object, e As EventArgs) Handles Me.Load
		m_initializing = True

		Call YSUtil_SetTheme(Me)
		Call YSUtil_LoadLanguageStrings(m_langStrings, m_section)
		Call LoadHelpText()
		Call SetControlsWithLocalStrings()
		LoadValues()
		Call RefreshErrorState()

		m_initializing = False
		m_isDirty = False
	End Sub

	Private Sub UserControl_Terminate()
		m_helpTexts = Nothing
		m_host = Nothing
	End Sub

	Private Sub SetControlsWithLocalStrings()
		' The group caption comes from the language strings under key "6".
		grpManualSettings.Text = YSUtil_GetHelpForControl(m_langStrings, "6")
	End Sub

	Public Sub SetHost(ByRef theHost As Object) Implements ElnetoInterfaceEngine.IModulePropAPI.SetHost
		m_host = theHost
	End Sub

	Public ReadOnly Property Dirty As Boolean Implements ElnetoInterfaceEngine.IModulePropAPI.Dirty
		Get
			Return m_isDirty
		End Get
	End Property

	''' <summary>
	''' Sets Enabled only on the direct children in Me.Controls; controls inside containers follow
	''' their container.
	''' </summary>
	Public WriteOnly Property [Enabled] As Boolean Implements ElnetoInterfaceEngine.IModulePropAPI.Enabled
		Set(Value As Boolean)
			For Each anObject As Object In Me.Controls
				anObject.Enabled = Value
			Next
		End Set
	End Property

	''' <summary>
	''' Writes every control value back under its key; folder slots are not written here because the
	''' pickers already saved them. theLastLineNumber records checkpoints so the error message can
	''' show how far the save got.
	''' </summary>
	Public Sub Apply() Implements ElnetoInterfaceEngine.IModulePropAPI.Apply
		On Error GoTo eh
		Dim theLastLineNumber As Integer = 2

		SaveSetting(YSUtil_GetAppTitle, m_section, m_prefAutomaticallyRenameWhenSending, CStr(chkAutomaticallyRenameWhenSending.Checked))
		theLastLineNumber = 4

		SaveSetting(YSUtil_GetAppTitle, m_section, m_prefAutomaticallyRenameWhenReceiving, CStr(chkAutomaticallyRenameWhenReceiving.Checked))
		theLastLineNumber = 8

		SaveSetting(YSUtil_GetAppTitle, m_section, m_prefFilterEnabled, CStr(optFilterOnlyThose.Checked))
		theLastLineNumber = 10

		SaveSetting(YSUtil_GetAppTitle, m_section, m_prefFilterSubjectEnabled, CStr(chkFilterSubject.Checked))
		SaveSetting(YSUtil_GetAppTitle, m_section, m_prefFilterSubjectText, txtFilterSubject.Text)
		theLastLineNumber = 12

		SaveSetting(YSUtil_GetAppTitle, m_section, m_prefFilterSenderNameEnabled, CStr(chkFilterSender.Checked))
		SaveSetting(YSUtil_GetAppTitle, m_section, m_prefFilterSenderNameText, txtFilterSender.Text)
		theLastLineNumber = 14

		SaveSetting(YSUtil_GetAppTitle, m_section, m_prefFilterAttachmentNameEnabled, CStr(chkFilterAttachmentName.Checked))
		SaveSetting(YSUtil_GetAppTitle, m_section, m_prefFilterAttachmentNameText, txtFilterAttachmentName.Text)
		theLastLineNumber = 16

		SaveSetting(YSUtil_GetAppTitle, m_section, m_prefShowRenameButtonsInToolbar, CStr(chkShowRenameButtonsInToolbars.Checked))
		theLastLineNumber = 18
		SaveSetting(YSUtil_GetAppTitle, m_section, m_prefAlwaysPromptToRename, CStr(chkAlwaysPromptToRename.Checked))
		SaveSetting(YSUtil_GetAppTitle, m_section, m_prefLockFilenameExtension, CStr(chkLockFileExtension.Checked))
		theLastLineNumber = 20
		SaveSetting(YSUtil_GetAppTitle, m_section, m_prefRenameFormat, txtRenameFormatDisplay.Text)

		SaveSetting(YSUtil_GetAppTitle, m_section, m_prefExceptionsList, txtExceptionsList.Text)

		SaveSetting(YSUtil_GetAppTitle, m_section, "ExcludedCharacters", txtExcludedCharacters.Text)
		SaveSetting(YSUtil_GetAppTitle, m_section, "ReplacementCharacter", txtReplacementCharacter.Text)

		' The notice is shown once per folder change and then cleared, so a second Apply stays
		' quiet.
		If m_needToWarn = True Then
			MsgBox("Note: Outlook must be restarted to enact these changes", vbOKOnly + vbMsgBoxSetForeground, "Rename Attachments Add-In")
			m_needToWarn = False
		End If
		m_isDirty = False

		Exit Sub

eh:
		Call YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description & "  LastLineNumber: " & CStr(theLastLineNumber), vbOKOnly, "RenameAttachments.LoadValues")
	End Sub

	''' <summary>
	''' Each value is read with a default, so a missing key gives a default value rather than an
	''' error; booleans are stored as CStr text and parsed back with CBool, and the attachment-name
	''' flag uses the default "0", which CBool turns into False.
	''' </summary>
	Public Sub LoadValues() Implements ElnetoInterfaceEngine.IModulePropAPI.LoadValues
		On Error GoTo eh

		Dim i As Integer
		Dim theFolderCount As Integer
		Dim theFolderName As String
		Dim theEntryId As String
		Dim theStoreId As String
		Dim theLastLineNumber As Integer = 0
		Dim theCFolder As CFolder

		theLastLineNumber = 2
		chkAutomaticallyRenameWhenSending.Checked = CBool(GetSetting(YSUtil_GetAppTitle, m_section, m_prefAutomaticallyRenameWhenSending, CStr(False)))

		theLastLineNumber = 4
		chkAutomaticallyRenameWhenReceiving.Checked = CBool(GetSetting(YSUtil_GetAppTitle, m_section, m_prefAutomaticallyRenameWhenReceiving, CStr(False)))

		theLastLineNumber = 22
		lstFolderName.ColumnHeaders = False
		lstFolderName.ExtendRightColumn = True
		lstFolderName.ClearItems()

		' With the default "0" the loop below does not run and the folder list stays empty.
		theFolderCount = CInt(GetSetting(YSUtil_GetAppTitle, m_section, m_prefFolderCount, "0"))

		theLastLineNumber = 24
		m_synchronizeFolderList = New Dictionary(Of String, CFolder)

		' A slot is used only when both its FolderName and FolderEntryId exist; a missing StoreId
		' is kept as the literal "Not Found" in the CFolder and in its key.
		For i = 0 To theFolderCount - 1
			theLastLineNumber = 26
			theFolderName = GetSetting(YSUtil_GetAppTitle, m_section, m_prefFolderName & CStr(i), "Not Found")
			If theFolderName <> "Not Found" Then
				theEntryId = GetSetting(YSUtil_GetAppTitle, m_section, m_prefFolderEntryId & CStr(i), "Not Found")
				theStoreId = GetSetting(YSUtil_GetAppTitle, m_section, m_prefFolderStoreId & CStr(i), "Not Found")
				If theEntryId <> "Not Found" Then
					lstFolderName.AddItem(theFolderName)

					theLastLineNumber = 28
					theCFolder = New CFolder
					theCFolder.Name = theFolderName
					theCFolder.StoreId = theStoreId
					theCFolder.EntryId = theEntryId
					' Dictionary.Add throws on a duplicate "EntryId:StoreId" key, and On Error
					' then jumps to the handler, so none of the settings after this point get
					' loaded.
					m_synchronizeFolderList.Add(theCFolder.EntryId & ":" & theCFolder.StoreId, theCFolder)
					theCFolder = Nothing
				End If
			End If
		Next i

		theLastLineNumber = 30
		chkFilterSubject.Checked = CBool(GetSetting(YSUtil_GetAppTitle, m_section, m_prefFilterSubjectEnabled, CStr(False)))
		txtFilterSubject.Text = GetSetting(YSUtil_GetAppTitle, m_section, m_prefFilterSubjectText, "")

		theLastLineNumber = 32
		chkFilterSender.Checked = CBool(GetSetting(YSUtil_GetAppTitle, m_section, m_prefFilterSenderNameEnabled, CStr(False)))
		txtFilterSender.Text = GetSetting(YSUtil_GetAppTitle, m_section, m_prefFilterSenderNameText, "")


		theLastLineNumber = 34
		chkFilterAttachmentName.Checked = CBool(GetSetting(YSUtil_GetAppTitle, m_section, m_prefFilterAttachmentNameEnabled, "0"))
		txtFilterAttachmentName.Text = GetSetting(YSUtil_GetAppTitle, m_section, m_prefFilterAttachmentNameText, "")

		theLastLineNumber = 36
		' Only the "only those" state is stored; when it is False the other radio button is
		' checked directly so that one option is always selected.
		optFilterOnlyThose.Checked = CBool(GetSetting(YSUtil_GetAppTitle, m_section, m_prefFilterEnabled, CStr(False)))
		If optFilterOnlyThose.Checked = False Then
			optFilterAllEmails.Checked = True
		End If

		theLastLineNumber = 40
		chkShowRenameButtonsInToolbars.Checked = CBool(GetSetting(YSUtil_GetAppTitle, m_section, m_prefShowRenameButtonsInToolbar, CStr(True)))

		theLastLineNumber = 42
		chkAlwaysPromptToRename.Checked = CBool(GetSetting(YSUtil_GetAppTitle, m_section, m_prefAlwaysPromptToRename, CStr(False)))
		chkLockFileExtension.Checked = CBool(GetSetting(YSUtil_GetAppTitle, m_section, m_prefLockFilenameExtension, CStr(False)))

		theLastLineNumber = 50
		txtRenameFormatDisplay.Text = GetSetting(YSUtil_GetAppTitle, m_section, m_prefRenameFormat, m_defaultRenameFormat)

		theLastLineNumber = 52
		txtExceptionsList.Text = GetSetting(YSUtil_GetAppTitle, m_section, m_prefExceptionsList, "")

		theLastLineNumber = 54
		txtExcludedCharacters.Text = GetSetting(YSUtil_GetAppTitle, m_section, "ExcludedCharacters", "")

		theLastLineNumber = 56
		txtReplacementCharacter.Text = GetSetting(YSUtil_GetAppTitle, m_section, "ReplacementCharacter", "")

		' The automatic settings can be switched off by a setting that the UI does not expose
		If CBool(GetSetting(YSUtil_GetAppTitle, m_section, "DisableAutoSettings", "0")) Then
			chkAutomaticallyRenameWhenSending.Checked = False
			chkAutomaticallyRenameWhenSending.Enabled = False
			chkAutomaticallyRenameWhenReceiving.Checked = False
			chkAutomaticallyRenameWhenReceiving.Enabled = False
			chkAlwaysPromptToRename.Checked = False
			chkAlwaysPromptToRename.Enabled = False
		End If

		Exit Sub

eh:
		' Reports the last checkpoint reached, so the message shows which group of settings failed
		' to load.
		Call YSUtil_MsgBox("Error occurred at line " & CStr(theLastLineNumber) & ".  Reason: " & Err.Description, vbOKOnly, "RenameAttachments.LoadValues")
	End Sub

	''' <summary>
	''' Only "ResetHelpText" is handled; clearing m_lastHotHelp makes the next hover send its help
	''' again. Every message, known or not, returns "ok".
	''' </summary>
	Public Function SendPropMessage(ByRef theMessage As String, ByRef theData As String) As String Implements ElnetoInterfaceEngine.IModulePropAPI.SendPropMessage
		Select Case theMessage
			Case "ResetHelpText"
				m_lastHotHelp = ""
		End Select
		Return "ok"
	End Function

	''' <summary>
	''' Clearing the error state and then calling HandleMouseMove with an empty name sends empty
	''' help together with the cleared state to the host.
	''' </summary>
	Private Sub RefreshErrorState()
		m_errorState = ""
		Call HandleMouseMove("")
	End Sub

	''' <summary>
	''' An empty name clears the help; a non-empty name sends help only when it differs from the
	''' last control, looked up in m_helpTexts by control name.
	''' </summary>
	Private Sub HandleMouseMove(ByRef theControlName As String)
		Dim newHelp As String

		If Not m_host Is Nothing Then
			If theControlName = "" Then
				m_lastHotHelp = ""
				newHelp = ""
				m_host.SetHotHelp(newHelp, m_errorState)
			ElseIf m_lastHotHelp <> theControlName Then
				m_lastHotHelp = theControlName
				newHelp = YSUtil_GetHelpForControl(m_helpTexts, theControlName)
				m_host.SetHotHelp(newHelp, m_errorState)
			End If
		End If
	End Sub

	''' <summary>
	''' Only grpManualSettings has hover help here, taken from the language strings under key "5".
	''' </summary>
	Private Sub LoadHelpText()
		m_helpTexts = New Dictionary(Of String, String)

		m_helpTexts.Add(grpManualSettings.Name, YSUtil_GetHelpForControl(m_langStrings, "5"))
	End Sub

	Private Sub grpManualSettings_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles grpManualSettings.MouseMove
		Call HandleMouseMove(grpManualSettings.Name)
	End Sub

	Private Sub chkLockFileExtension_CheckedChanged(sender As Object, e As EventArgs) Handles chkLockFileExtension.CheckedChanged
		Call SetDirty()
	End Sub
End Class
