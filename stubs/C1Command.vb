' Stand-in for ComponentOne's C1Command controls (not served by any registry): a plain tab control
' and tab page with the members that the designers set.
Namespace C1.Win.C1Command

    Public Enum TabStyleEnum
        Office2007
    End Enum

    Public Enum VisualStyle
        Office2010Blue
    End Enum

    Public Class C1DockingTab
        Inherits TabControl
        Implements System.ComponentModel.ISupportInitialize

        Public Property TabsSpacing As Integer
        Public Property TabStyle As TabStyleEnum
        Public Property TabTextAlignment As StringAlignment
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1DockingTabPage
        Inherits TabPage
    End Class

End Namespace
