' Stand-in for the host engine's shared library: a folder that a panel keeps.
Namespace ElnetoShared

    Public Class CFolder
        Public Property Name As String
        Public Property StoreId As String
        Public Property EntryId As String
    End Class

End Namespace
