' Stand-in for the Office-style ribbon control library, written for this project (called members only).
' RibbonTab: one header of the ribbon and the panels shown while it is active.

Imports System.Collections.Generic

Namespace System.Windows.Forms

    Public Class RibbonTab

        Private ReadOnly _panels As New List(Of RibbonPanel)

        Public Property Text As String = ""

        Public ReadOnly Property Panels As List(Of RibbonPanel)
            Get
                Return _panels
            End Get
        End Property

    End Class

End Namespace
