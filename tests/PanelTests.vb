''' <summary>
''' Tests how the panel loads, edits, applies, enables and gives hover help, all against the shared
''' settings section. The constructor clears that section. Tests seed values with Store before
''' OpenPanel and read them back with Setting.
''' </summary>
Public Class PanelTests
    Public Sub New()
        ClearSettings()
    End Sub

    <Fact>
    Public Sub AFirstRunShowsTheDefaultsAndTheLanguageText()
        Dim theHost As New TestHost()
        Dim thePanel = OpenPanel(theHost)

        ' These are the values expected when the section is empty.
        Assert.True(thePanel.chkShowRenameButtonsInToolbars.Checked)
        Assert.True(thePanel.optFilterAllEmails.Checked)
        Assert.False(thePanel.chkAutomaticallyRenameWhenReceiving.Checked)
        Assert.Equal("<subject> - <received date> - <attachment name> - <increment>", thePanel.txtRenameFormatDisplay.Text)
        ' The group's caption comes from the language file.
        Assert.Equal("Manual Settings", thePanel.grpManualSettings.Text)
        Assert.False(thePanel.Dirty)
        ' Loading must not notify the host.
        Assert.Equal(0, theHost.StatusChanges)
        ClosePanel(thePanel)
    End Sub

    <Fact>
    Public Sub AnEditMarksThePanelDirtyAndFilterEditsSelectOnlyThoseButLoadingDoesNeither()
        Store("FilterSubjectText", "invoice")
        Dim theHost As New TestHost()
        Dim thePanel = OpenPanel(theHost)

        ' A stored filter text loads into its box without ticking its checkbox or switching the
        ' filter option.
        Assert.Equal("invoice", thePanel.txtFilterSubject.Text)
        Assert.False(thePanel.chkFilterSubject.Checked)
        Assert.True(thePanel.optFilterAllEmails.Checked)
        Assert.False(thePanel.Dirty)

        ' Typing a sender ticks the matching checkbox, selects the option for only those emails
        ' and notifies the host.
        thePanel.txtFilterSender.Text = "Dana"
        Assert.True(thePanel.chkFilterSender.Checked)
        Assert.True(thePanel.optFilterOnlyThose.Checked)
        Assert.True(thePanel.Dirty)
        Assert.True(theHost.StatusChanges > 0)

        thePanel.optFilterAllEmails.Checked = True
        ' Ticking a filter box switches the option back to only those emails, even just after all
        ' emails was chosen.
        thePanel.chkFilterAttachmentName.Checked = True
        Assert.True(thePanel.optFilterOnlyThose.Checked)
        ClosePanel(thePanel)
    End Sub

    <Fact>
    Public Sub ApplyStoresEveryValueAndANewPanelShowsThem()
        Dim thePanel = OpenPanel(New TestHost())
        thePanel.chkAutomaticallyRenameWhenSending.Checked = True
        thePanel.chkAutomaticallyRenameWhenReceiving.Checked = True
        thePanel.txtFilterSubject.Text = "invoice"
        thePanel.txtFilterSender.Text = "Dana"
        thePanel.txtFilterAttachmentName.Text = "*.pdf"
        thePanel.chkShowRenameButtonsInToolbars.Checked = False
        thePanel.chkAlwaysPromptToRename.Checked = True
        thePanel.chkLockFileExtension.Checked = True
        thePanel.txtRenameFormatDisplay.Text = "<subject>"
        thePanel.txtExceptionsList.Text = "*.ics"
        thePanel.txtExcludedCharacters.Text = "#%"
        thePanel.txtReplacementCharacter.Text = "_"
        ' A watcher with no answer only records message boxes. With no folder change, Apply must
        ' show none.
        Using theWatcher As New DialogWatcher()
            thePanel.Apply()
            Assert.Empty(theWatcher.Messages)
        End Using
        Assert.False(thePanel.Dirty)
        ' FilterEnabled is stored as "True" because filter text was entered.
        Assert.Equal("True", Setting("FilterEnabled"))
        Assert.Equal("*.pdf", Setting("FilterAttachmentNameText"))
        ClosePanel(thePanel)

        ' A second panel must show every applied value and start clean.
        thePanel = OpenPanel(New TestHost())
        Assert.True(thePanel.chkAutomaticallyRenameWhenSending.Checked)
        Assert.True(thePanel.chkAutomaticallyRenameWhenReceiving.Checked)
        Assert.True(thePanel.optFilterOnlyThose.Checked)
        Assert.True(thePanel.chkFilterSubject.Checked And thePanel.chkFilterSender.Checked And thePanel.chkFilterAttachmentName.Checked)
        Assert.Equal({"invoice", "Dana", "*.pdf"}, {thePanel.txtFilterSubject.Text, thePanel.txtFilterSender.Text, thePanel.txtFilterAttachmentName.Text})
        Assert.False(thePanel.chkShowRenameButtonsInToolbars.Checked)
        Assert.True(thePanel.chkAlwaysPromptToRename.Checked)
        Assert.True(thePanel.chkLockFileExtension.Checked)
        Assert.Equal("<subject>", thePanel.txtRenameFormatDisplay.Text)
        Assert.Equal({"*.ics", "#%", "_"}, {thePanel.txtExceptionsList.Text, thePanel.txtExcludedCharacters.Text, thePanel.txtReplacementCharacter.Text})
        Assert.False(thePanel.Dirty)
        ClosePanel(thePanel)
    End Sub

    <Fact>
    Public Sub DisableAutoSettingsUnticksAndDisablesTheAutomaticBoxes()
        ' DisableAutoSettings overrides the three stored True values.
        Store("DisableAutoSettings", "True")
        Store("AutomaticallyRenameWhenSending", "True")
        Store("AutomaticallyRenameWhenReceiving", "True")
        Store("AlwaysPromptToRename", "True")
        Dim thePanel = OpenPanel(New TestHost())

        For Each aBox In {thePanel.chkAutomaticallyRenameWhenSending, thePanel.chkAutomaticallyRenameWhenReceiving, thePanel.chkAlwaysPromptToRename}
            Assert.False(aBox.Checked)
            ' Each box is both unticked and disabled. The panel still counts as not dirty.
            Assert.False(aBox.Enabled)
        Next
        Assert.False(thePanel.Dirty)
        ClosePanel(thePanel)
    End Sub

    <Fact>
    Public Sub EnabledFromTheHostEnablesOrDisablesThePanel()
        Dim thePanel = OpenPanel(New TestHost())
        ' The host's write-only Enabled is reached through the interface reference rather than
        ' through the control's own Enabled.
        Dim theHostSide As ElnetoInterfaceEngine.IModulePropAPI = thePanel

        theHostSide.Enabled = False
        Assert.False(thePanel.C1DockingTab1.Enabled)
        theHostSide.Enabled = True
        Assert.True(thePanel.C1DockingTab1.Enabled)
        ClosePanel(thePanel)
    End Sub

    <Fact>
    Public Sub AStoredValueThatIsNoNumberShowsTheErrorLineAndLeavesTheLaterValuesUnloaded()
        ' "abc" cannot be read as a count. The subject stored after it is used to see whether
        ' loading went on past the error.
        Store("FolderCount", "abc")
        Store("FilterSubjectText", "invoice")
        ' The watcher is created before OpenPanel because the error message box appears during
        ' loading.
        Using theWatcher As New DialogWatcher()
            Dim thePanel = OpenPanel(New TestHost())
            ' The subject box stays empty, so loading stopped at the error.
            Assert.Equal("", thePanel.txtFilterSubject.Text)
            Assert.Single(theWatcher.Messages)
            ' The message starts with the title "RenameAttachments.LoadValues", followed by the
            ' text of the error line.
            Assert.StartsWith("RenameAttachments.LoadValues: Error occurred at line 22.", theWatcher.Messages(0))
            ClosePanel(thePanel)
        End Using
    End Sub

    <Fact>
    Public Sub HoverOverManualSettingsSendsItsHelpOnceUntilTheHostResetsIt()
        Dim theHost As New TestHost()
        Dim thePanel = OpenPanel(theHost)
        Dim theHelp = "Settings for renaming attachments by hand: the rename buttons in the toolbars and menus, the prompt to rename when sending, and whether the file extension may change."
        ' OnMouseMove is protected, so it is invoked by reflection at point (5, 5) inside the
        ' group to act as hovering.
        Dim moveOverGroup = Sub() GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(thePanel.grpManualSettings, {New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0)})

        moveOverGroup()
        Assert.Equal(theHelp, theHost.HotHelp.Last())
        Dim theCount = theHost.HotHelp.Count
        ' A second hover must not send the help again.
        moveOverGroup()
        Assert.Equal(theCount, theHost.HotHelp.Count)

        ' The "ResetHelpText" message answers "ok" and lets the next hover send the same help once
        ' more.
        Assert.Equal("ok", thePanel.SendPropMessage("ResetHelpText", ""))
        moveOverGroup()
        Assert.Equal(theCount + 1, theHost.HotHelp.Count)
        Assert.Equal(theHelp, theHost.HotHelp.Last())
        ClosePanel(thePanel)
    End Sub
End Class
