' Stand-in for the Office-style ribbon control library, written for this project (called members only).
' RibbonOrbDropDown: the orb's menu; holds its items (MenuItems).

Imports System.Collections.Generic

Namespace System.Windows.Forms

    Public Class RibbonOrbDropDown
        Inherits Control

        Private ReadOnly _menuItems As New List(Of RibbonOrbMenuItem)

        Public Property BorderRoundness As Integer

        Public ReadOnly Property MenuItems As List(Of RibbonOrbMenuItem)
            Get
                Return _menuItems
            End Get
        End Property

    End Class

End Namespace
