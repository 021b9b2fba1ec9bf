''' <summary>
''' Wraps the inner list of CollectionBase so that code adding, removing and indexing works with
''' SearchControl objects instead of plain Object values.
''' </summary>
Friend Class SearchControlCollection
    Inherits System.Collections.CollectionBase

    Public Sub Add(ByVal newSearchControl As SearchControl)

        ' Call the IList.Add method.
        List.Add(newSearchControl)

    End Sub

    Public Sub Insert(ByVal theIndex As Integer, ByVal newsearchcontrol As SearchControl)

        ' Call the IList.Insert method.
        List.Insert(theIndex, newsearchcontrol)

    End Sub

    Public Sub Remove(ByVal removeSearchControl As SearchControl)

        ' Call the IList.Remove method.
        List.Remove(removeSearchControl)

    End Sub

    Public Sub Clear()

        ' Call the IList.Clear method.
        List.Clear()

    End Sub

    Default Public Property Item(ByVal theIndex As Integer) As SearchControl

        Get
            ' The cast turns the stored Object back into a SearchControl; an index outside 0 to
            ' Count - 1 throws from the inner list.
            Item = CType(List(theIndex), SearchControl)
        End Get
        Set(ByVal Value As SearchControl)
            List(theIndex) = Value
        End Set

    End Property

End Class
