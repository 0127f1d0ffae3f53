' Stand-in for ComponentOne's C1SizerLight (C1.Win.C1Sizer), which no registry serves. It only keeps
' the values that the designer sets: fmAP611 turns auto-resize off, so nothing is resized.
Namespace C1.Win.C1Sizer
    Public Class C1SizerLight
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Private mbAutoResize As Boolean

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property Enabled As Boolean
        Public Property ResizeFonts As Boolean

        Public Sub SetAutoResize(ByVal form As Form, ByVal value As Boolean)
            mbAutoResize = value
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
