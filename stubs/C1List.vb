' Stand-in for ComponentOne's C1List (not served by any registry): a plain list box that shows the
' items added to it, with the members that the designer and UC1 use.
Namespace C1.Win.C1List

    Public Enum DataModeEnum
        AddItem
    End Enum

    Public Class PreviewSettings
        Public Property Location As Point
        Public Property Size As Size
        Public Property ZoomFactor As Double
    End Class

    Public Class C1List
        Inherits ListBox
        Implements System.ComponentModel.ISupportInitialize

        Public Property Caption As String
        Public Property ColumnHeaders As Boolean
        Public Property ExtendRightColumn As Boolean
        Public Property DataMode As DataModeEnum
        Public Property DeadAreaBackColor As Color
        Public ReadOnly Property Images As New List(Of Image)
        Public Property MatchEntryTimeout As Long
        Public ReadOnly Property PreviewInfo As New PreviewSettings
        Public Property RowSubDividerColor As Color
        Public Property PropBag As String

        Public Sub AddItem(ByVal theItem As String)
            Items.Add(theItem)
        End Sub

        Public Sub ClearItems()
            Items.Clear()
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
