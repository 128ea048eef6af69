' Stand-in for the host engine's shared library (the engine is a host program, not rebuilt here):
' the helpers that the panels call, doing their work in the plainest form.
Namespace ElnetoShared

    Public Module CYSUtil
        Private Const m_appTitle As String = "ElnetoInterfaceEngine"
        Private Const m_languageFile As String = "Language.ini"
        Private ReadOnly m_themeBackColor As Color = Color.FromArgb(234, 241, 250)

        Public Function YSUtil_MsgBox(ByVal thePrompt As String, ByVal theButtons As MsgBoxStyle, ByVal theTitle As String) As MsgBoxResult
            Return MsgBox(thePrompt, theButtons, theTitle)
        End Function

        ''' <summary>
        ''' The one title under which every module of the engine keeps its settings, each in its own
        ''' section.
        ''' </summary>
        Public Function YSUtil_GetAppTitle() As String
            Return m_appTitle
        End Function

        ''' <summary>
        ''' The theme is the engine's back colour, given to the control and every child but the
        ''' boxes that are typed into or chosen from.
        ''' </summary>
        Public Sub YSUtil_SetTheme(ByVal theControl As Control)
            If Not TypeOf theControl Is TextBoxBase AndAlso Not TypeOf theControl Is ListControl Then
                theControl.BackColor = m_themeBackColor
            End If
            For Each aChild As Control In theControl.Controls
                YSUtil_SetTheme(aChild)
            Next
        End Sub

        ''' <summary>
        ''' Reads the numbered strings of one section of the language file beside this assembly:
        ''' "[section]" lines, then "key=value" lines.
        ''' </summary>
        Public Sub YSUtil_LoadLanguageStrings(ByRef theStrings As Dictionary(Of String, String), ByVal theSection As String)
            Dim theFolder As String = IO.Path.GetDirectoryName(New Uri(GetType(CYSUtil).Assembly.CodeBase).LocalPath)
            Dim inSection As Boolean = False

            theStrings = New Dictionary(Of String, String)
            For Each aLine As String In IO.File.ReadAllLines(IO.Path.Combine(theFolder, m_languageFile))
                Dim theEquals As Integer = aLine.IndexOf("="c)
                If aLine.StartsWith("[") Then
                    inSection = aLine.Trim() = "[" & theSection & "]"
                ElseIf inSection AndAlso theEquals > 0 Then
                    theStrings(aLine.Substring(0, theEquals).Trim()) = aLine.Substring(theEquals + 1)
                End If
            Next
        End Sub

        Public Function YSUtil_GetHelpForControl(ByVal theStrings As Dictionary(Of String, String), ByVal theKey As String) As String
            Dim theText As String = ""
            theStrings.TryGetValue(theKey, theText)
            Return If(theText, "")
        End Function

        Public Sub YSUtil_CenterForm(ByVal theForm As Form)
            Dim theArea As Rectangle = Screen.PrimaryScreen.WorkingArea
            theForm.StartPosition = FormStartPosition.Manual
            theForm.Location = New Point(theArea.Left + (theArea.Width - theForm.Width) \ 2, theArea.Top + (theArea.Height - theForm.Height) \ 2)
        End Sub
    End Module

End Namespace
