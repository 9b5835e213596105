''' <summary>
''' Holds catches in a CollectionBase list; Add inserts at index 0, so Item(0) is the catch added
''' last.
''' </summary>
Public Class Faenge
    Inherits CollectionBase
    Private v_BesuchIdx As Integer

    Public Default Property Item(ByVal index As Short) As Fang
        Get
            Return CType(List(index), Fang)

        End Get
        Set(ByVal Value As Fang)
            List(index) = Value
        End Set
    End Property
    Public Sub Add(ByVal value As Fang)

        List.Insert(0, value)

    End Sub
    Public Sub RemoveAtIdx(ByVal Idx As Integer)

        List.RemoveAt(Idx)

    End Sub

End Class
