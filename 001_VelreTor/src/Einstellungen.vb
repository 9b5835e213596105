Imports System.Xml.Serialization

''' <summary>
''' XmlSerializer writes the public fields, so renaming one changes its XML element, and values
''' stored under the old name are not read back.
''' </summary>
Public Class Einstellungen
    ' dient der Verwaltung der Einstellungen und Voreinstellungen des Programms
    Public Structure Str_Fische
        Dim Fisch As String             ' Fischbezeichnung
        Dim Korpulenz As Single         ' Korpulenzfaktor
    End Structure
    ''' <summary>
    ''' VB array bounds are upper indices, so these hold 21, 31 and 51 entries.
    ''' </summary>
    Public Fische(20) As Str_Fische      ' die Fischdaten
    Public Gewaesser(30) As String       ' die Gewaesser
    Public Koeder(50) As String          ' die Koeder

    Public Datei As String               ' Zugriffsname der Datei
    Public BilderKatalog As String       ' Katalog in dem die Bilder liegen

    ''' <summary>
    ''' The serializer is built for Einstellungen, so Save_obj must be one. FName is joined to the
    ''' program folder.
    ''' </summary>
    Public Sub Save(ByVal FName As String, ByVal Save_obj As Object)
        ' speichert das übergebene Objekt (Save_obj) im XML Format
        ' FName : XML Datei
        ' Save_obj : Objekt, das abgelegt werden soll
        Dim xs As New XmlSerializer(GetType(Einstellungen))
        Dim FilePath As String = Me.App_Path & FName
        Dim myStreamWriter As New System.IO.StreamWriter(FilePath)

        xs.Serialize(myStreamWriter, Save_obj)
        myStreamWriter.Close()

    End Sub
    ''' <summary>
    ''' The data comes back through Load_obj; the return value only carries the status code.
    ''' </summary>
    Public Function Load(ByVal FName As String, ByRef Load_obj As Object) As Object
        ' Parameter:
        '  FName     : Name der XML Datei
        '  Load_obj  : Objekt, in dem die Daten stehen
        ' Rückgabewerte
        '  -1  : Datei existiert nicht
        '  -2  : Beim Deserialisieren trat Fehler auf
        '   0  : o.k.
        Try
            Dim FilePath As String = Me.App_Path & FName

            If Not System.IO.File.Exists(FilePath) = True Then
                Return -1   ' Datei existiert nicht
            End If
            Using myStreamReader As New System.IO.StreamReader(FilePath)
                Dim xs As New XmlSerializer(GetType(Einstellungen))

                Load_obj = xs.Deserialize(myStreamReader)
            End Using
            Return 0

        Catch
            Return -2
        End Try
    End Function
    ''' <summary>
    ''' The entries of a list: up to its first empty slot, or all slots when none is empty.
    ''' </summary>
    Public Shared Function Anzahl(Of T)(ByVal Liste As T()) As Integer
        Dim Ende As Integer = Array.IndexOf(Liste, Nothing)
        If Ende < 0 Then Return Liste.Length
        Return Ende
    End Function
    Private Function App_Path() As String
        Return System.Windows.Forms.Application.StartupPath & "\"
    End Function
End Class
