' Stand-in for DevComponents DotNetBar (DevComponents.DotNetBar): a small working replacement written
' for UKFields from its callers. This file holds the base of the item lists of NavigationPane and
' TabControl: an item put in is tied to the list's owner, an item taken out is untied, and the owner
' is told after every change.
Imports System.Collections.ObjectModel

Namespace DevComponents.DotNetBar

    ''' <summary>A list whose items know the control holding them; that control is told after every change.</summary>
    Public MustInherit Class OwnedItemsCollection(Of T)
        Inherits Collection(Of T)

        ''' <summary>Ties item to the owner, or unties it when owned is False.</summary>
        Protected MustOverride Sub SetOwner(ByVal item As T, ByVal owned As Boolean)

        ''' <summary>Tells the owner that the list has changed.</summary>
        Protected MustOverride Sub OnItemsChanged()

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            SetOwner(item, True)
            OnItemsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            SetOwner(Me(index), False)
            MyBase.RemoveItem(index)
            OnItemsChanged()
        End Sub
    End Class

End Namespace
