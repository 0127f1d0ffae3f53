' Stand-in for ComponentOne's C1SizerLight (C1.Win.C1Sizer), which no registry serves. It keeps the
' values that the designer sets; fmAP611 turns auto-resize off, so nothing is resized.
Namespace C1.Win.C1Sizer
    Public Class C1SizerLight
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property Enabled As Boolean
        Public Property ResizeFonts As Boolean

        ''' <summary>
        ''' The form turns auto-resize off, and nothing is resized either way.
        ''' </summary>
        Public Sub SetAutoResize(ByVal form As Form, ByVal value As Boolean)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
