' Stand-in for the Office-style ribbon control library, written for this project (called members only).
' RibbonPanel: a group of buttons inside a tab, with its caption (Text) shown under them.

Imports System.Collections.Generic

Namespace System.Windows.Forms

    Public Class RibbonPanel

        Private ReadOnly _items As New List(Of RibbonButton)

        Public Property Text As String = ""
        Public Property ButtonMoreEnabled As Boolean = True
        Public Property ButtonMoreVisible As Boolean = True

        Public ReadOnly Property Items As List(Of RibbonButton)
            Get
                Return _items
            End Get
        End Property

    End Class

End Namespace
