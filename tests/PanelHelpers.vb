<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Stands for the engine that hosts the panel: the three members that UC1 calls late-bound.
''' </summary>
Public Class TestHost
    Public StatusChanges As Integer
    Public ReadOnly HotHelp As New List(Of String)

    Public ReadOnly Property OutlookApplication As New Outlook.Application()

    Public Sub OnStatusChange()
        StatusChanges += 1
    End Sub

    Public Sub SetHotHelp(ByVal theHelp As String, ByVal theErrorState As String)
        HotHelp.Add(theHelp)
    End Sub
End Class

''' <summary>
''' Answers the modal dialogs that open while it lives: a message box is closed and its text kept;
''' any other dialog is handed to the answer.
''' </summary>
Public Class DialogWatcher
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly m_answer As Action(Of Form)
    Private ReadOnly m_timer As New Timer With {.Interval = 50}

    Public Sub New(Optional ByVal theAnswer As Action(Of Form) = Nothing)
        m_answer = theAnswer
        AddHandler m_timer.Tick, AddressOf Tick
        m_timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        For Each aForm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If aForm.Modal AndAlso aForm.Visible Then
                Dim theText = aForm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If theText IsNot Nothing Then
                    Messages.Add(aForm.Text & ": " & CStr(theText.GetValue(aForm)))
                    aForm.Close()
                Else
                    m_answer(aForm)
                End If
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Dispose()
    End Sub
End Class

Public Module PanelHelpers
    Public Const Section As String = "RenameAttachments"

    Public Function Setting(ByVal theKey As String) As String
        Return GetSetting(YSUtil_GetAppTitle(), Section, theKey, "")
    End Function

    Public Sub Store(ByVal theKey As String, ByVal theValue As String)
        SaveSetting(YSUtil_GetAppTitle(), Section, theKey, theValue)
    End Sub

    Public Sub ClearSettings()
        If GetAllSettings(YSUtil_GetAppTitle(), Section) IsNot Nothing Then
            DeleteSetting(YSUtil_GetAppTitle(), Section)
        End If
    End Sub

    ''' <summary>
    ''' Shows a new panel in a window, as the host does, after SetHost.
    ''' </summary>
    Public Function OpenPanel(ByVal theHost As TestHost) As UC1
        Dim thePanel As New UC1()
        Dim theWindow As New Form With {.ClientSize = New Drawing.Size(480, 400)}
        thePanel.SetHost(theHost)
        theWindow.Controls.Add(thePanel)
        theWindow.Show()
        Application.DoEvents()
        Return thePanel
    End Function

    Public Sub ClosePanel(ByVal thePanel As UC1)
        thePanel.FindForm().Dispose()
    End Sub
End Module
