<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UC1
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UC1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1DockingTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.C1DockingTabPage1 = New C1.Win.C1Command.C1DockingTabPage()
        Me.grpRenameWhenReceiving = New System.Windows.Forms.GroupBox()
        Me.frmIncomingFilterRules = New System.Windows.Forms.GroupBox()
        Me.txtFilterAttachmentName = New C1.Win.C1Input.C1TextBox()
        Me.txtFilterSender = New C1.Win.C1Input.C1TextBox()
        Me.txtFilterSubject = New C1.Win.C1Input.C1TextBox()
        Me.chkFilterAttachmentName = New System.Windows.Forms.CheckBox()
        Me.chkFilterSender = New System.Windows.Forms.CheckBox()
        Me.chkFilterSubject = New System.Windows.Forms.CheckBox()
        Me.optFilterOnlyThose = New System.Windows.Forms.RadioButton()
        Me.optFilterAllEmails = New System.Windows.Forms.RadioButton()
        Me.frmIncomingFolder = New System.Windows.Forms.GroupBox()
        Me.lstFolderName = New C1.Win.C1List.C1List()
        Me.cmdChooseMultiFolder = New C1.Win.C1Input.C1Button()
        Me.cmdChooseSingleFolder = New C1.Win.C1Input.C1Button()
        Me.chkAutomaticallyRenameWhenReceiving = New System.Windows.Forms.CheckBox()
        Me.grpRenameWhenSending = New System.Windows.Forms.GroupBox()
        Me.chkAutomaticallyRenameWhenSending = New System.Windows.Forms.CheckBox()
        Me.C1DockingTabPage2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.grpManualSettings = New System.Windows.Forms.GroupBox()
        Me.chkLockFileExtension = New System.Windows.Forms.CheckBox()
        Me.chkAlwaysPromptToRename = New System.Windows.Forms.CheckBox()
        Me.chkShowRenameButtonsInToolbars = New System.Windows.Forms.CheckBox()
        Me.C1DockingTabPage3 = New C1.Win.C1Command.C1DockingTabPage()
        Me.grpRenameOptions = New System.Windows.Forms.GroupBox()
        Me.txtReplacementCharacter = New System.Windows.Forms.TextBox()
        Me.lblReplacementCharacter = New System.Windows.Forms.Label()
        Me.txtExcludedCharacters = New System.Windows.Forms.TextBox()
        Me.lblExcludedCharacters = New System.Windows.Forms.Label()
        Me.txtRenameFormatDisplay = New C1.Win.C1Input.C1TextBox()
        Me.txtExceptionsList = New System.Windows.Forms.TextBox()
        Me.lblExceptionsList = New System.Windows.Forms.Label()
        Me.cmdRenameFormat = New C1.Win.C1Input.C1Button()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTab1.SuspendLayout()
        Me.C1DockingTabPage1.SuspendLayout()
        Me.grpRenameWhenReceiving.SuspendLayout()
        Me.frmIncomingFilterRules.SuspendLayout()
        CType(Me.txtFilterAttachmentName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFilterSender, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFilterSubject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmIncomingFolder.SuspendLayout()
        CType(Me.lstFolderName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdChooseMultiFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdChooseSingleFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRenameWhenSending.SuspendLayout()
        Me.C1DockingTabPage2.SuspendLayout()
        Me.grpManualSettings.SuspendLayout()
        Me.C1DockingTabPage3.SuspendLayout()
        Me.grpRenameOptions.SuspendLayout()
        CType(Me.txtRenameFormatDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdRenameFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1DockingTab1
        '
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage1)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage2)
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage3)
        Me.C1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1DockingTab1.Location = New System.Drawing.Point(0, 0)
        Me.C1DockingTab1.Name = "C1DockingTab1"
        Me.C1DockingTab1.SelectedIndex = 2
        Me.C1DockingTab1.Size = New System.Drawing.Size(480, 400)
        Me.C1DockingTab1.TabIndex = 0
        Me.C1DockingTab1.TabsSpacing = 5
        Me.C1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.C1DockingTab1.TabTextAlignment = System.Drawing.StringAlignment.Near
        Me.C1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Blue
        Me.C1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue
        '
        'C1DockingTabPage1
        '
        Me.C1DockingTabPage1.Controls.Add(Me.grpRenameWhenReceiving)
        Me.C1DockingTabPage1.Controls.Add(Me.grpRenameWhenSending)
        Me.C1DockingTabPage1.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
        Me.C1DockingTabPage1.Size = New System.Drawing.Size(478, 375)
        Me.C1DockingTabPage1.TabIndex = 0
        Me.C1DockingTabPage1.Text = "&Automatic Settings"
        '
        'grpRenameWhenReceiving
        '
        Me.grpRenameWhenReceiving.Controls.Add(Me.frmIncomingFilterRules)
        Me.grpRenameWhenReceiving.Controls.Add(Me.frmIncomingFolder)
        Me.grpRenameWhenReceiving.Controls.Add(Me.chkAutomaticallyRenameWhenReceiving)
        Me.grpRenameWhenReceiving.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRenameWhenReceiving.Location = New System.Drawing.Point(6, 62)
        Me.grpRenameWhenReceiving.Name = "grpRenameWhenReceiving"
        Me.grpRenameWhenReceiving.Size = New System.Drawing.Size(456, 278)
        Me.grpRenameWhenReceiving.TabIndex = 25
        Me.grpRenameWhenReceiving.TabStop = False
        Me.grpRenameWhenReceiving.Text = "Automatically Rename When Receiving"
        '
        'frmIncomingFilterRules
        '
        Me.frmIncomingFilterRules.Controls.Add(Me.txtFilterAttachmentName)
        Me.frmIncomingFilterRules.Controls.Add(Me.txtFilterSender)
        Me.frmIncomingFilterRules.Controls.Add(Me.txtFilterSubject)
        Me.frmIncomingFilterRules.Controls.Add(Me.chkFilterAttachmentName)
        Me.frmIncomingFilterRules.Controls.Add(Me.chkFilterSender)
        Me.frmIncomingFilterRules.Controls.Add(Me.chkFilterSubject)
        Me.frmIncomingFilterRules.Controls.Add(Me.optFilterOnlyThose)
        Me.frmIncomingFilterRules.Controls.Add(Me.optFilterAllEmails)
        Me.frmIncomingFilterRules.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmIncomingFilterRules.Location = New System.Drawing.Point(4, 137)
        Me.frmIncomingFilterRules.Name = "frmIncomingFilterRules"
        Me.frmIncomingFilterRules.Size = New System.Drawing.Size(448, 135)
        Me.frmIncomingFilterRules.TabIndex = 29
        Me.frmIncomingFilterRules.TabStop = False
        Me.frmIncomingFilterRules.Text = "Filter Rules"
        '
        'txtFilterAttachmentName
        '
        Me.txtFilterAttachmentName.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtFilterAttachmentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFilterAttachmentName.Location = New System.Drawing.Point(146, 108)
        Me.txtFilterAttachmentName.Name = "txtFilterAttachmentName"
        Me.txtFilterAttachmentName.Size = New System.Drawing.Size(292, 18)
        Me.txtFilterAttachmentName.TabIndex = 8
        Me.txtFilterAttachmentName.Tag = Nothing
        Me.txtFilterAttachmentName.TextDetached = True
        '
        'txtFilterSender
        '
        Me.txtFilterSender.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtFilterSender.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFilterSender.Location = New System.Drawing.Point(146, 86)
        Me.txtFilterSender.Name = "txtFilterSender"
        Me.txtFilterSender.Size = New System.Drawing.Size(292, 18)
        Me.txtFilterSender.TabIndex = 7
        Me.txtFilterSender.Tag = Nothing
        Me.txtFilterSender.TextDetached = True
        '
        'txtFilterSubject
        '
        Me.txtFilterSubject.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtFilterSubject.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFilterSubject.Location = New System.Drawing.Point(146, 64)
        Me.txtFilterSubject.Name = "txtFilterSubject"
        Me.txtFilterSubject.Size = New System.Drawing.Size(292, 18)
        Me.txtFilterSubject.TabIndex = 6
        Me.txtFilterSubject.Tag = Nothing
        Me.txtFilterSubject.TextDetached = True
        '
        'chkFilterAttachmentName
        '
        Me.chkFilterAttachmentName.AutoSize = True
        Me.chkFilterAttachmentName.Location = New System.Drawing.Point(22, 107)
        Me.chkFilterAttachmentName.Name = "chkFilterAttachmentName"
        Me.chkFilterAttachmentName.Size = New System.Drawing.Size(114, 17)
        Me.chkFilterAttachmentName.TabIndex = 4
        Me.chkFilterAttachmentName.Text = "Attachment Name:"
        Me.chkFilterAttachmentName.UseVisualStyleBackColor = True
        '
        'chkFilterSender
        '
        Me.chkFilterSender.AutoSize = True
        Me.chkFilterSender.Location = New System.Drawing.Point(22, 85)
        Me.chkFilterSender.Name = "chkFilterSender"
        Me.chkFilterSender.Size = New System.Drawing.Size(94, 17)
        Me.chkFilterSender.TabIndex = 3
        Me.chkFilterSender.Text = "Sender Name:"
        Me.chkFilterSender.UseVisualStyleBackColor = True
        '
        'chkFilterSubject
        '
        Me.chkFilterSubject.AutoSize = True
        Me.chkFilterSubject.Location = New System.Drawing.Point(22, 63)
        Me.chkFilterSubject.Name = "chkFilterSubject"
        Me.chkFilterSubject.Size = New System.Drawing.Size(88, 17)
        Me.chkFilterSubject.TabIndex = 2
        Me.chkFilterSubject.Text = "Subject Line:"
        Me.chkFilterSubject.UseVisualStyleBackColor = True
        '
        'optFilterOnlyThose
        '
        Me.optFilterOnlyThose.AutoSize = True
        Me.optFilterOnlyThose.Location = New System.Drawing.Point(16, 38)
        Me.optFilterOnlyThose.Name = "optFilterOnlyThose"
        Me.optFilterOnlyThose.Size = New System.Drawing.Size(141, 17)
        Me.optFilterOnlyThose.TabIndex = 1
        Me.optFilterOnlyThose.TabStop = True
        Me.optFilterOnlyThose.Text = "Only those which match:"
        Me.optFilterOnlyThose.UseVisualStyleBackColor = True
        '
        'optFilterAllEmails
        '
        Me.optFilterAllEmails.AutoSize = True
        Me.optFilterAllEmails.Location = New System.Drawing.Point(16, 17)
        Me.optFilterAllEmails.Name = "optFilterAllEmails"
        Me.optFilterAllEmails.Size = New System.Drawing.Size(115, 17)
        Me.optFilterAllEmails.TabIndex = 0
        Me.optFilterAllEmails.TabStop = True
        Me.optFilterAllEmails.Text = "All Incoming Emails"
        Me.optFilterAllEmails.UseVisualStyleBackColor = True
        '
        'frmIncomingFolder
        '
        Me.frmIncomingFolder.Controls.Add(Me.lstFolderName)
        Me.frmIncomingFolder.Controls.Add(Me.cmdChooseMultiFolder)
        Me.frmIncomingFolder.Controls.Add(Me.cmdChooseSingleFolder)
        Me.frmIncomingFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmIncomingFolder.Location = New System.Drawing.Point(4, 47)
        Me.frmIncomingFolder.Name = "frmIncomingFolder"
        Me.frmIncomingFolder.Size = New System.Drawing.Size(448, 86)
        Me.frmIncomingFolder.TabIndex = 26
        Me.frmIncomingFolder.TabStop = False
        Me.frmIncomingFolder.Text = "Incoming Email Folders To Watch"
        '
        'lstFolderName
        '
        Me.lstFolderName.Caption = "Outlook Folders"
        Me.lstFolderName.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.lstFolderName.DeadAreaBackColor = System.Drawing.SystemColors.ControlDark
        Me.lstFolderName.Images.Add(CType(resources.GetObject("lstFolderName.Images"), System.Drawing.Image))
        Me.lstFolderName.Location = New System.Drawing.Point(10, 17)
        Me.lstFolderName.MatchEntryTimeout = CType(2000, Long)
        Me.lstFolderName.Name = "lstFolderName"
        '
        '
        '
        Me.lstFolderName.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.lstFolderName.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.lstFolderName.PreviewInfo.ZoomFactor = 75.0R
        Me.lstFolderName.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.lstFolderName.Size = New System.Drawing.Size(288, 64)
        Me.lstFolderName.TabIndex = 8
        Me.lstFolderName.Text = "C1List1"
        Me.lstFolderName.PropBag = resources.GetString("lstFolderName.PropBag")
        '
        'cmdChooseMultiFolder
        '
        Me.cmdChooseMultiFolder.Location = New System.Drawing.Point(310, 51)
        Me.cmdChooseMultiFolder.Name = "cmdChooseMultiFolder"
        Me.cmdChooseMultiFolder.Size = New System.Drawing.Size(129, 26)
        Me.cmdChooseMultiFolder.TabIndex = 7
        Me.cmdChooseMultiFolder.Text = "Choose Multi Folder..."
        Me.cmdChooseMultiFolder.UseVisualStyleBackColor = True
        Me.cmdChooseMultiFolder.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cmdChooseSingleFolder
        '
        Me.cmdChooseSingleFolder.Location = New System.Drawing.Point(310, 18)
        Me.cmdChooseSingleFolder.Name = "cmdChooseSingleFolder"
        Me.cmdChooseSingleFolder.Size = New System.Drawing.Size(129, 26)
        Me.cmdChooseSingleFolder.TabIndex = 6
        Me.cmdChooseSingleFolder.Text = "Choose Folder..."
        Me.cmdChooseSingleFolder.UseVisualStyleBackColor = True
        Me.cmdChooseSingleFolder.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'chkAutomaticallyRenameWhenReceiving
        '
        Me.chkAutomaticallyRenameWhenReceiving.AutoSize = True
        Me.chkAutomaticallyRenameWhenReceiving.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutomaticallyRenameWhenReceiving.Location = New System.Drawing.Point(11, 23)
        Me.chkAutomaticallyRenameWhenReceiving.Name = "chkAutomaticallyRenameWhenReceiving"
        Me.chkAutomaticallyRenameWhenReceiving.Size = New System.Drawing.Size(262, 17)
        Me.chkAutomaticallyRenameWhenReceiving.TabIndex = 24
        Me.chkAutomaticallyRenameWhenReceiving.Text = "Automatically rename attachments when receiving"
        Me.chkAutomaticallyRenameWhenReceiving.UseVisualStyleBackColor = True
        '
        'grpRenameWhenSending
        '
        Me.grpRenameWhenSending.Controls.Add(Me.chkAutomaticallyRenameWhenSending)
        Me.grpRenameWhenSending.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRenameWhenSending.Location = New System.Drawing.Point(6, 5)
        Me.grpRenameWhenSending.Name = "grpRenameWhenSending"
        Me.grpRenameWhenSending.Size = New System.Drawing.Size(456, 53)
        Me.grpRenameWhenSending.TabIndex = 24
        Me.grpRenameWhenSending.TabStop = False
        Me.grpRenameWhenSending.Text = "Automatically Rename When Sending"
        '
        'chkAutomaticallyRenameWhenSending
        '
        Me.chkAutomaticallyRenameWhenSending.AutoSize = True
        Me.chkAutomaticallyRenameWhenSending.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutomaticallyRenameWhenSending.Location = New System.Drawing.Point(11, 22)
        Me.chkAutomaticallyRenameWhenSending.Name = "chkAutomaticallyRenameWhenSending"
        Me.chkAutomaticallyRenameWhenSending.Size = New System.Drawing.Size(256, 17)
        Me.chkAutomaticallyRenameWhenSending.TabIndex = 22
        Me.chkAutomaticallyRenameWhenSending.Text = "Automatically rename attachments when sending"
        Me.chkAutomaticallyRenameWhenSending.UseVisualStyleBackColor = True
        '
        'C1DockingTabPage2
        '
        Me.C1DockingTabPage2.Controls.Add(Me.grpManualSettings)
        Me.C1DockingTabPage2.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage2.Name = "C1DockingTabPage2"
        Me.C1DockingTabPage2.Size = New System.Drawing.Size(478, 375)
        Me.C1DockingTabPage2.TabIndex = 1
        Me.C1DockingTabPage2.Text = "&Manual Settings"
        '
        'grpManualSettings
        '
        Me.grpManualSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.grpManualSettings.Controls.Add(Me.chkLockFileExtension)
        Me.grpManualSettings.Controls.Add(Me.chkAlwaysPromptToRename)
        Me.grpManualSettings.Controls.Add(Me.chkShowRenameButtonsInToolbars)
        Me.grpManualSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpManualSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpManualSettings.Location = New System.Drawing.Point(10, 10)
        Me.grpManualSettings.Name = "grpManualSettings"
        Me.grpManualSettings.Padding = New System.Windows.Forms.Padding(0)
        Me.grpManualSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpManualSettings.Size = New System.Drawing.Size(443, 113)
        Me.grpManualSettings.TabIndex = 5
        Me.grpManualSettings.TabStop = False
        Me.grpManualSettings.Text = "Manual Settings"
        '
        'chkLockFileExtension
        '
        Me.chkLockFileExtension.AutoSize = True
        Me.chkLockFileExtension.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLockFileExtension.Location = New System.Drawing.Point(20, 80)
        Me.chkLockFileExtension.Name = "chkLockFileExtension"
        Me.chkLockFileExtension.Size = New System.Drawing.Size(140, 17)
        Me.chkLockFileExtension.TabIndex = 23
        Me.chkLockFileExtension.Text = "Lock filename extension"
        Me.chkLockFileExtension.UseVisualStyleBackColor = True
        '
        'chkAlwaysPromptToRename
        '
        Me.chkAlwaysPromptToRename.AutoSize = True
        Me.chkAlwaysPromptToRename.Location = New System.Drawing.Point(20, 52)
        Me.chkAlwaysPromptToRename.Name = "chkAlwaysPromptToRename"
        Me.chkAlwaysPromptToRename.Size = New System.Drawing.Size(369, 17)
        Me.chkAlwaysPromptToRename.TabIndex = 19
        Me.chkAlwaysPromptToRename.Text = "Always prompt to rename whenever sending an email with an attachment"
        Me.chkAlwaysPromptToRename.UseVisualStyleBackColor = True
        '
        'chkShowRenameButtonsInToolbars
        '
        Me.chkShowRenameButtonsInToolbars.AutoSize = True
        Me.chkShowRenameButtonsInToolbars.Location = New System.Drawing.Point(20, 23)
        Me.chkShowRenameButtonsInToolbars.Name = "chkShowRenameButtonsInToolbars"
        Me.chkShowRenameButtonsInToolbars.Size = New System.Drawing.Size(268, 17)
        Me.chkShowRenameButtonsInToolbars.TabIndex = 18
        Me.chkShowRenameButtonsInToolbars.Text = "Show rename buttons in toolbars and popup menus"
        Me.chkShowRenameButtonsInToolbars.UseVisualStyleBackColor = True
        '
        'C1DockingTabPage3
        '
        Me.C1DockingTabPage3.Controls.Add(Me.grpRenameOptions)
        Me.C1DockingTabPage3.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage3.Name = "C1DockingTabPage3"
        Me.C1DockingTabPage3.Size = New System.Drawing.Size(478, 375)
        Me.C1DockingTabPage3.TabIndex = 2
        Me.C1DockingTabPage3.Text = "&Other Settings"
        '
        'grpRenameOptions
        '
        Me.grpRenameOptions.Controls.Add(Me.txtReplacementCharacter)
        Me.grpRenameOptions.Controls.Add(Me.lblReplacementCharacter)
        Me.grpRenameOptions.Controls.Add(Me.txtExcludedCharacters)
        Me.grpRenameOptions.Controls.Add(Me.lblExcludedCharacters)
        Me.grpRenameOptions.Controls.Add(Me.txtRenameFormatDisplay)
        Me.grpRenameOptions.Controls.Add(Me.txtExceptionsList)
        Me.grpRenameOptions.Controls.Add(Me.lblExceptionsList)
        Me.grpRenameOptions.Controls.Add(Me.cmdRenameFormat)
        Me.grpRenameOptions.Location = New System.Drawing.Point(7, 7)
        Me.grpRenameOptions.Name = "grpRenameOptions"
        Me.grpRenameOptions.Size = New System.Drawing.Size(454, 237)
        Me.grpRenameOptions.TabIndex = 25
        Me.grpRenameOptions.TabStop = False
        Me.grpRenameOptions.Text = "Renaming Options"
        '
        'txtReplacementCharacter
        '
        Me.txtReplacementCharacter.Location = New System.Drawing.Point(239, 199)
        Me.txtReplacementCharacter.Name = "txtReplacementCharacter"
        Me.txtReplacementCharacter.Size = New System.Drawing.Size(27, 20)
        Me.txtReplacementCharacter.TabIndex = 31
        '
        'lblReplacementCharacter
        '
        Me.lblReplacementCharacter.AutoSize = True
        Me.lblReplacementCharacter.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblReplacementCharacter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReplacementCharacter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReplacementCharacter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReplacementCharacter.Location = New System.Drawing.Point(167, 203)
        Me.lblReplacementCharacter.Name = "lblReplacementCharacter"
        Me.lblReplacementCharacter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblReplacementCharacter.Size = New System.Drawing.Size(72, 13)
        Me.lblReplacementCharacter.TabIndex = 30
        Me.lblReplacementCharacter.Text = "Replace with:"
        '
        'txtExcludedCharacters
        '
        Me.txtExcludedCharacters.Location = New System.Drawing.Point(17, 199)
        Me.txtExcludedCharacters.Name = "txtExcludedCharacters"
        Me.txtExcludedCharacters.Size = New System.Drawing.Size(118, 20)
        Me.txtExcludedCharacters.TabIndex = 29
        '
        'lblExcludedCharacters
        '
        Me.lblExcludedCharacters.AutoSize = True
        Me.lblExcludedCharacters.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblExcludedCharacters.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExcludedCharacters.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExcludedCharacters.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExcludedCharacters.Location = New System.Drawing.Point(17, 175)
        Me.lblExcludedCharacters.Name = "lblExcludedCharacters"
        Me.lblExcludedCharacters.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExcludedCharacters.Size = New System.Drawing.Size(389, 13)
        Me.lblExcludedCharacters.TabIndex = 28
        Me.lblExcludedCharacters.Text = "List any characters that should not be included in the newly renamed attachment:"
        '
        'txtRenameFormatDisplay
        '
        Me.txtRenameFormatDisplay.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtRenameFormatDisplay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRenameFormatDisplay.Enabled = False
        Me.txtRenameFormatDisplay.Location = New System.Drawing.Point(17, 38)
        Me.txtRenameFormatDisplay.Name = "txtRenameFormatDisplay"
        Me.txtRenameFormatDisplay.Size = New System.Drawing.Size(295, 18)
        Me.txtRenameFormatDisplay.TabIndex = 27
        Me.txtRenameFormatDisplay.Tag = Nothing
        Me.txtRenameFormatDisplay.TextDetached = True
        Me.txtRenameFormatDisplay.Value = ""
        '
        'txtExceptionsList
        '
        Me.txtExceptionsList.Location = New System.Drawing.Point(17, 116)
        Me.txtExceptionsList.Name = "txtExceptionsList"
        Me.txtExceptionsList.Size = New System.Drawing.Size(401, 20)
        Me.txtExceptionsList.TabIndex = 26
        '
        'lblExceptionsList
        '
        Me.lblExceptionsList.AutoSize = True
        Me.lblExceptionsList.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblExceptionsList.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExceptionsList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExceptionsList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExceptionsList.Location = New System.Drawing.Point(17, 98)
        Me.lblExceptionsList.Name = "lblExceptionsList"
        Me.lblExceptionsList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExceptionsList.Size = New System.Drawing.Size(345, 13)
        Me.lblExceptionsList.TabIndex = 25
        Me.lblExceptionsList.Text = "List any attachment names that should be ignored (wildcards accepted):"
        '
        'cmdRenameFormat
        '
        Me.cmdRenameFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRenameFormat.Location = New System.Drawing.Point(323, 34)
        Me.cmdRenameFormat.Name = "cmdRenameFormat"
        Me.cmdRenameFormat.Size = New System.Drawing.Size(97, 23)
        Me.cmdRenameFormat.TabIndex = 24
        Me.cmdRenameFormat.Text = "&Rename..."
        Me.cmdRenameFormat.UseVisualStyleBackColor = True
        Me.cmdRenameFormat.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.cmdRenameFormat.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'UC1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.Controls.Add(Me.C1DockingTab1)
        Me.Name = "UC1"
        Me.Size = New System.Drawing.Size(480, 400)
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTab1.ResumeLayout(False)
        Me.C1DockingTabPage1.ResumeLayout(False)
        Me.grpRenameWhenReceiving.ResumeLayout(False)
        Me.grpRenameWhenReceiving.PerformLayout()
        Me.frmIncomingFilterRules.ResumeLayout(False)
        Me.frmIncomingFilterRules.PerformLayout()
        CType(Me.txtFilterAttachmentName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFilterSender, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFilterSubject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmIncomingFolder.ResumeLayout(False)
        CType(Me.lstFolderName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdChooseMultiFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdChooseSingleFolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRenameWhenSending.ResumeLayout(False)
        Me.grpRenameWhenSending.PerformLayout()
        Me.C1DockingTabPage2.ResumeLayout(False)
        Me.grpManualSettings.ResumeLayout(False)
        Me.grpManualSettings.PerformLayout()
        Me.C1DockingTabPage3.ResumeLayout(False)
        Me.grpRenameOptions.ResumeLayout(False)
        Me.grpRenameOptions.PerformLayout()
        CType(Me.txtRenameFormatDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdRenameFormat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents C1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Friend WithEvents C1DockingTabPage1 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents grpRenameWhenReceiving As System.Windows.Forms.GroupBox
    Friend WithEvents frmIncomingFilterRules As System.Windows.Forms.GroupBox
    Friend WithEvents txtFilterAttachmentName As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtFilterSender As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtFilterSubject As C1.Win.C1Input.C1TextBox
    Friend WithEvents chkFilterAttachmentName As System.Windows.Forms.CheckBox
    Friend WithEvents chkFilterSender As System.Windows.Forms.CheckBox
    Friend WithEvents chkFilterSubject As System.Windows.Forms.CheckBox
    Friend WithEvents optFilterOnlyThose As System.Windows.Forms.RadioButton
    Friend WithEvents optFilterAllEmails As System.Windows.Forms.RadioButton
    Friend WithEvents frmIncomingFolder As System.Windows.Forms.GroupBox
    Friend WithEvents lstFolderName As C1.Win.C1List.C1List
    Friend WithEvents cmdChooseMultiFolder As C1.Win.C1Input.C1Button
    Friend WithEvents cmdChooseSingleFolder As C1.Win.C1Input.C1Button
    Friend WithEvents chkAutomaticallyRenameWhenReceiving As System.Windows.Forms.CheckBox
    Friend WithEvents grpRenameWhenSending As System.Windows.Forms.GroupBox
    Friend WithEvents chkAutomaticallyRenameWhenSending As System.Windows.Forms.CheckBox
    Friend WithEvents C1DockingTabPage2 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents grpManualSettings As System.Windows.Forms.GroupBox
    Friend WithEvents chkAlwaysPromptToRename As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowRenameButtonsInToolbars As System.Windows.Forms.CheckBox
    Friend WithEvents C1DockingTabPage3 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents cmdRenameFormat As C1.Win.C1Input.C1Button
    Friend WithEvents grpRenameOptions As System.Windows.Forms.GroupBox
    Friend WithEvents txtRenameFormatDisplay As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtExceptionsList As System.Windows.Forms.TextBox
    Friend WithEvents lblExceptionsList As System.Windows.Forms.Label
    Friend WithEvents txtExcludedCharacters As System.Windows.Forms.TextBox
    Friend WithEvents lblExcludedCharacters As System.Windows.Forms.Label
    Friend WithEvents txtReplacementCharacter As System.Windows.Forms.TextBox
    Friend WithEvents lblReplacementCharacter As System.Windows.Forms.Label
    Friend WithEvents chkLockFileExtension As System.Windows.Forms.CheckBox

End Class
