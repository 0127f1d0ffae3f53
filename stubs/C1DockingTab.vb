' Stand-in for ComponentOne's C1DockingTab and C1DockingTabPage (C1.Win.C1Command), which no
' registry serves: a plain TabControl and TabPage that keep the designer's extra values.
Namespace C1.Win.C1Command
    Public Enum TabStyleEnum
        [Default]
    End Enum

    Public Enum VisualStyle
        [Default]
    End Enum

    Public Class C1DockingTab
        Inherits TabControl
        Implements System.ComponentModel.ISupportInitialize

        Public Property TabsSpacing As Integer
        Public Property TabStyle As TabStyleEnum
        Public Property VisualStyleBase As VisualStyle

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1DockingTabPage
        Inherits TabPage

        Public Property CaptionText As String
    End Class
End Namespace
