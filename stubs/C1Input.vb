' Stand-in for ComponentOne's C1Input controls (not served by any registry): a plain text box and
' button with the members that the designers set.
Namespace C1.Win.C1Input

    Public Enum VisualStyle
        Office2007Blue
    End Enum

    Public Class C1TextBox
        Inherits TextBox
        Implements System.ComponentModel.ISupportInitialize

        Public Property BorderColor As Color
        Public Property TextDetached As Boolean
        Public Property Value As Object

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1Button
        Inherits Button
        Implements System.ComponentModel.ISupportInitialize

        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
