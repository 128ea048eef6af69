' Lets the user edit three attachment-renaming settings (a file name template, a date/time format
' and an increment), stored under the app title's "RenameAttachments" section through GetSetting
' and SaveSetting. Load reads the stored values, falling back to defaults when a key is absent,
' then applies the theme, centres the form and fills every caption from LangStrings. The exit
' button writes all three text boxes back before closing. Captions are read from LangStrings
' during Load, so it is assigned before the form is shown.
Imports System.Windows.Forms
Imports ElnetoShared

Friend Class frmRenameOptions

#Region "Private Methods"
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        'The user (hopefully) wants to save the template file name into the registry.
        SaveSetting(CYSUtil.YSUtil_GetAppTitle(), "RenameAttachments", "RenameFormat", txtTemplateFileName.Text)
        ' All three values are saved exactly as typed, with no checks, so an invalid date format
        ' or a non-numeric increment is stored as it stands.
        SaveSetting(CYSUtil.YSUtil_GetAppTitle(), "RenameAttachments", "RenameDateTimeFormat", txtDateTimeFormat.Text)
        SaveSetting(CYSUtil.YSUtil_GetAppTitle(), "RenameAttachments", "RenameIncrement", txtRenameIncrement.Text)

        Me.Close()
    End Sub

    Private Sub btnValidateFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidateFormat.Click
        ' With On Error Resume Next, a FormatException from ToString does not escape; it sets
        ' Err.Number and leaves strTestDateFormat empty, which the test below reads.
        On Error Resume Next
        Dim strTestDateFormat As String
        ' Clearing first stops an earlier error from making a valid format look invalid.
        Err.Clear()

        ' The format is tested by actually formatting the current time with it: "hh-mm" at 14:05
        ' gives "02-05".
        strTestDateFormat = Now.ToString(txtDateTimeFormat.Text)

        If Err.Number <> 0 Then
            MsgBox("This is an invalid format.  Please refer to the help file to learn about the different formats.", MsgBoxStyle.OkOnly, "Invalid Format")
        Else
            MsgBox("This is a valid format.  Current date and time in that format: " & strTestDateFormat, MsgBoxStyle.OkOnly, "Valid Format")
        End If

        Err.Clear()
    End Sub
#End Region


    ''' <summary>
    ''' Caption lookup table keyed by numeric strings, set by the caller through LangStrings.
    ''' </summary>
    Private m_langStrings As Dictionary(Of String, String)
    Public Property LangStrings() As Dictionary(Of String, String)
        Get
            Return m_langStrings
        End Get
        Set(ByVal value As Dictionary(Of String, String))
            m_langStrings = value
        End Set
    End Property

    Private Sub frmRenameOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        btnValidateFormat.Visible = False
        CYSUtil.YSUtil_SetTheme(Me)

        ' The defaults apply only when no value has been saved yet; after the first exit, the
        ' saved text always wins.
        txtTemplateFileName.Text = GetSetting(CYSUtil.YSUtil_GetAppTitle(), "RenameAttachments", "RenameFormat", "<subject> - <received date> - <attachment name>")
        ' The default uses "hh", a 12-hour clock, so morning and afternoon times give the same
        ' text.
        txtDateTimeFormat.Text = GetSetting(CYSUtil.YSUtil_GetAppTitle(), "RenameAttachments", "RenameDateTimeFormat", "yyyy-MM-dd hh-mm")
        ' The increment is kept as text; the default is "1".
        txtRenameIncrement.Text = GetSetting(CYSUtil.YSUtil_GetAppTitle(), "RenameAttachments", "RenameIncrement", "1")

        CYSUtil.YSUtil_CenterForm(Me)
        SetControlsWithLocalStrings()
    End Sub

    Private Sub SetControlsWithLocalStrings()
        ' Each caption comes from a fixed key in m_langStrings; a control and its key must stay
        ' paired when captions are added.
        Me.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "151")
        cmdExit.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "152")

        FrameRenameOptions.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "153")

        lblInstructions.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "154")

        lblTemplateFilename.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "155")

        FrameKeywords.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "156")

        lblKeywordAttachmentName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "157")
        lblKeywordSubject.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "159")

        lblKeywordSenderName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "160")
        lblKeywordSenderAddress.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "161")

        lblKeywordTo.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "183")
        lblKeywordReceivedDate.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "162")

        FrameExamples.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "163")

        lblExamples.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "164")

        lblExample1.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "165")
        lblExample1TemplateFileName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "166")
        ' The example templates and results are fixed localized text, not built from the user's
        ' template.
        txtExample1TemplateFilename.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "167")
        lblExample1ResultingFileName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "168")
        txtExample1ResultingFileName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "169")

        lblExample2.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "170")
        lblExample2TemplateFileName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "171")
        txtExample2TemplateFileName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "172")
        lblExample2ResultingFileName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "173")
        txtExample2ResultingFileName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "174")

    End Sub

End Class
