''' <summary>
''' Holds visits in a CollectionBase list with the visit added last at the front, and can move that
''' front visit into date order.
''' </summary>
Public Class Besuche
    Inherits CollectionBase
    Private v_bilderkatalog As String
    ' Minderer Index - Zugriff auf einzelne Besuch Objekte
    Public Default Property Item(ByVal index As Short) As Besuch
        Get
            Return CType(List(index), Besuch)

        End Get
        Set(ByVal Value As Besuch)
            List(index) = Value
        End Set
    End Property
    Public Sub Add(ByVal value As Besuch)

        List.Insert(0, value)
    End Sub
    Public Sub RemoveAtIdx(ByVal Idx As Integer)

        List.RemoveAt(Idx)

    End Sub
    ''' <summary>
    ''' Moves the front visit to just before the first later visit dated earlier than it: for days
    ''' 10, 12, 8 the list becomes 12, 10, 8. The Return ends the For Each right after the list is
    ''' changed, because advancing the enumerator after that would throw. An empty list throws at
    ''' List(0).
    ''' </summary>
    Public Sub Sortieren()
        Dim KopieBesuch As Besuch
        Dim EinzelBesuch As Besuch

        KopieBesuch = CType(List(0), Besuch)

        For Each EinzelBesuch In List
            If CDate(EinzelBesuch.Datum) < CDate(KopieBesuch.Datum) Then
                List.Insert(List.IndexOf(EinzelBesuch), KopieBesuch)
                List.RemoveAt(0)
                Return
            End If
        Next EinzelBesuch
    End Sub

    Public Property Bilderkatalog() As String
        Get
            Return v_bilderkatalog
        End Get
        Set(ByVal Value As String)
            v_bilderkatalog = Value

        End Set
    End Property

End Class
