''' <summary>
''' Typed collection on CollectionBase: Add stores a Culoare, and the default Item indexer casts the
''' entry back with DirectCast.
''' </summary>
Public Class Paleta
    Inherits System.Collections.CollectionBase

    Public Sub Add(ByVal aCuloare As Culoare)
        List.Add(aCuloare)
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As Culoare
        Get
            Return DirectCast(List(index), Culoare)
        End Get
    End Property
End Class
