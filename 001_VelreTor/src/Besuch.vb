''' <summary>
''' Holds one visit as plain data: the water, the date, the start and end time as text, an active
''' flag and the catches made during it. No property checks or converts its value. The catch
''' collection is not created here, so FaengeCol is Nothing until a caller assigns one.
''' </summary>
Public Class Besuch
    Private V_Gewaesser As String
    Private V_Datum As String
    Private v_Startzeit As String
    Private V_Endezeit As String

    ' Collection of Fangs
    Private V_Faenge As Faenge

    Private v_Aktiv As Boolean

    Public Property Gewaesser() As String
        Get
            Return V_Gewaesser
        End Get

        Set(ByVal Value As String)
            V_Gewaesser = Value
        End Set
    End Property

    ''' <summary>
    ''' Besuche.Sortieren passes this text through CDate, so it must be a date the current culture
    ''' can read.
    ''' </summary>
    Public Property Datum() As String
        Get
            Return V_Datum
        End Get

        Set(ByVal Value As String)
            V_Datum = Value
        End Set
    End Property

    Public Property Startzeit() As String
        Get
            Return v_Startzeit
        End Get

        Set(ByVal Value As String)
            v_Startzeit = Value
        End Set
    End Property

    Public Property Endezeit() As String
        Get
            Return V_Endezeit
        End Get

        Set(ByVal Value As String)
            V_Endezeit = Value
        End Set
    End Property

    Public Property FaengeCol() As Faenge
        Get
            Return V_Faenge
        End Get

        Set(ByVal Value As Faenge)
            V_Faenge = Value
        End Set
    End Property

    Public Property Aktiv() As Boolean
        Get
            Return v_Aktiv
        End Get

        Set(ByVal Value As Boolean)
            v_Aktiv = Value
        End Set
    End Property

End Class
