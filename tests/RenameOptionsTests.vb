''' <summary>
''' Tests the rename-options dialog that cmdRenameFormat opens. The watcher's answer records what
''' the dialog shows, edits its boxes, then leaves through Exit or through a plain Close. Each test
''' then checks the stored settings and the panel's format display.
''' </summary>
Public Class RenameOptionsTests
    Public Sub New()
        ClearSettings()
    End Sub

    <Fact>
    Public Sub RenameOpensTheDialogCentredWithItsValuesAndExitStoresThem()
        Dim thePanel = OpenPanel(New TestHost())
        Dim theArea = Screen.PrimaryScreen.WorkingArea
        ' The values are captured inside the answer because the modal dialog is closed by the time
        ' PerformClick returns.
        Dim theShown As Object() = Nothing
        Using New DialogWatcher(
            Sub(theForm)
                Dim theDialog = CType(theForm, frmRenameOptions)
                ' The second value is the dialog's horizontal offset from the centre of the
                ' primary working area. For example, with an area of width 1920 at left 0 and a
                ' dialog 600 wide, a centred Left is 660, giving 0. Only the first 31 characters
                ' of the instructions are compared.
                theShown = {theDialog.Text, theDialog.Left - (theArea.Left + (theArea.Width - theDialog.Width) \ 2), theDialog.txtTemplateFileName.Text, theDialog.txtDateTimeFormat.Text,
                            theDialog.txtRenameIncrement.Text, theDialog.lblKeywordTo.Text, theDialog.lblInstructions.Text.Substring(0, 31), theDialog.btnValidateFormat.Visible}
                theDialog.txtTemplateFileName.Text = "<sender name> - <subject>"
                theDialog.txtDateTimeFormat.Text = "yyyyMMdd"
                theDialog.txtRenameIncrement.Text = "7"
                theDialog.cmdExit.PerformClick()
            End Sub)
            thePanel.cmdRenameFormat.PerformClick()
        End Using

        ' These are the first-run values: the template without the increment token, the default
        ' date format, increment "1", and a hidden validate button.
        Assert.Equal(New Object() {"Renaming Options", 0, "<subject> - <received date> - <attachment name>", "yyyy-MM-dd hh-mm",
                     "1", "<to> - adds the recipient(s) as part of the filename", "Type a template filename below.", False}, theShown)
        ' Exit stores all three boxes, and the panel's display takes the new template.
        Assert.Equal({"<sender name> - <subject>", "yyyyMMdd", "7"}, {Setting("RenameFormat"), Setting("RenameDateTimeFormat"), Setting("RenameIncrement")})
        Assert.Equal("<sender name> - <subject>", thePanel.txtRenameFormatDisplay.Text)
        ClosePanel(thePanel)
    End Sub

    <Fact>
    Public Sub ClosingTheDialogWithoutExitStoresNothing()
        Store("RenameIncrement", "3")
        Dim thePanel = OpenPanel(New TestHost())
        Dim theIncrement As String = Nothing
        Using New DialogWatcher(
            Sub(theForm)
                Dim theDialog = CType(theForm, frmRenameOptions)
                theIncrement = theDialog.txtRenameIncrement.Text
                ' These edits are made to show that closing without Exit discards them.
                theDialog.txtRenameIncrement.Text = "9"
                theDialog.txtTemplateFileName.Text = "<subject>"
                theDialog.Close()
            End Sub)
            thePanel.cmdRenameFormat.PerformClick()
        End Using

        ' The dialog opens with the stored increment, not the default.
        Assert.Equal("3", theIncrement)
        Assert.Equal("3", Setting("RenameIncrement"))
        ' RenameFormat was never stored, so the display keeps the default template.
        Assert.Equal("", Setting("RenameFormat"))
        Assert.Equal("<subject> - <received date> - <attachment name> - <increment>", thePanel.txtRenameFormatDisplay.Text)
        ClosePanel(thePanel)
    End Sub
End Class
