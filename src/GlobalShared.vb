Namespace Global.RenameAttachments.RenameAttachmentsShared

    ''' <summary>
    ''' The add-in's own helpers that the settings panel shares.
    ''' </summary>
    Public Class GlobalShared

        ''' <summary>
        ''' Appends a dated line with the source and the text to the add-in's log file in the user's
        ''' application-data folder.
        ''' </summary>
        Public Shared Sub WriteToLog(ByVal theSource As String, ByVal theText As String)
            Dim theFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "RenameAttachments")

            IO.Directory.CreateDirectory(theFolder)
            IO.File.AppendAllText(IO.Path.Combine(theFolder, "RenameAttachments.log"), Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & theSource & vbTab & theText & vbCrLf)
        End Sub
    End Class

End Namespace
