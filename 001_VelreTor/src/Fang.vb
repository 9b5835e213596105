''' <summary>
''' One catch, stored without checks. Laenge and Gewicht are whole numbers, so fractions are not
''' kept, and nothing here validates the text in Uhrzeit.
''' </summary>
Public Class Fang
    ''' <summary>
    ''' Each setter stores its value unchanged, so a new catch keeps Nothing in its String fields
    ''' and 0 in its Integer fields until assigned, and an unset weight or length reads the same as
    ''' zero.
    ''' </summary>
    Private V_Fisch As String
    Private V_Gewicht As Integer
    Private v_Koeder As String
    Private V_Laenge As Integer
    ''' <summary>
    ''' Starts as False, so a catch counts as not released unless the setter is called with True.
    ''' </summary>
    Private V_Zurueckgesetzt As Boolean
    Private V_Uhrzeit As String
    Private v_Bild As String

    Public Property Bild() As String
        Get
            Return v_Bild
        End Get
        Set(ByVal Value As String)
            v_Bild = Value

        End Set
    End Property
    ''' <summary>
    ''' Setters overwrite the earlier value and raise no change notification.
    ''' </summary>
    Public Property Fisch() As String
        Get
            Return V_Fisch

        End Get
        Set(ByVal Value As String)
            V_Fisch = Value
        End Set
    End Property
    Public Property Koeder() As String
        Get
            Return v_Koeder
        End Get
        Set(ByVal Value As String)
            v_Koeder = Value

        End Set
    End Property
    ''' <summary>
    ''' A Double assigned here under Option Strict Off is rounded by Visual Basic, with .5 going to
    ''' the even neighbour, so 12.5 is stored as 12.
    ''' </summary>
    Public Property Laenge() As Integer
        Get
            Return V_Laenge
        End Get
        Set(ByVal Value As Integer)
            V_Laenge = Value

        End Set
    End Property
    Public Property Gewicht() As Integer
        Get
            Return V_Gewicht
        End Get
        Set(ByVal Value As Integer)
            V_Gewicht = Value

        End Set
    End Property
    Public Property Zurueckgesetzt() As Boolean
        Get
            Return V_Zurueckgesetzt
        End Get
        Set(ByVal Value As Boolean)
            V_Zurueckgesetzt = Value

        End Set
    End Property
    Public Property Uhrzeit() As String
        Get
            Return V_Uhrzeit
        End Get
        Set(ByVal Value As String)
            V_Uhrzeit = Value

        End Set
    End Property


End Class
