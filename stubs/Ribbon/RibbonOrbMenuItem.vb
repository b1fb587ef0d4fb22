' Stand-in for the Office-style ribbon control library, written for this project (called members only).
' RibbonOrbMenuItem: an item of the orb menu; raises Click when chosen.

Imports System.Drawing

Namespace System.Windows.Forms

    Public Class RibbonOrbMenuItem

        Public Event Click As EventHandler

        Public Property Text As String = ""
        Public Property Image As Image
        Public Property SmallImage As Image
        Public Property DropDownArrowDirection As RibbonArrowDirection

        ' Called by the orb menu when the user chooses this item.
        Friend Sub PerformClick()
            OnClick(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

    End Class

End Namespace
