' Collects the JPG pictures of one folder whose EXIF recording date passes the chosen filter, then
' hands out their file names one at a time. SucheBilder fills the shared list and resets the
' position. getNext, getCurrent and getCurrentDate only read that list and position, so until a
' search has run they return Nothing or Date.MinValue. ConvertDate turns the EXIF date text into a
' Date for the filter.
Imports System.IO
Friend Class BilderCl
    Public Structure BildStr
        Friend Filename As String
        Friend Aufnahmezeit As Date
    End Structure
    Public Structure DatumStr
        Friend Jahr As Integer
        Friend Monat As Integer
        Friend tag As Integer
    End Structure
    Public Enum FilterEnum
        alle
        alleSpaeter
        alleGenau
    End Enum


    Dim v_idx As Integer
    Private v_List As New ArrayList

    Private v_directory As Object   ' wird als string übergeben
    ' Filteroption : alle , nur neuere wie das eingestellte Datum, nur genau am Datum

    Private v_filter As FilterEnum = FilterEnum.alleSpaeter

    Public Sub New(ByVal Dir As String)
        v_directory = Dir
    End Sub

    Public Property Filter() As FilterEnum
        Get
            Return v_filter
        End Get

        Set(ByVal value As FilterEnum)
            v_filter = value
        End Set
    End Property

    Public Sub SucheBilder(ByVal Datum As DateTime)
        Dim BildFile As BildStr
        Dim strFile() As String
        Dim propItem() As System.Drawing.Imaging.PropertyItem
        Dim Datumseintrag As System.Drawing.Imaging.PropertyItem
        Dim mystr As String
        Dim Einzelbild As Bitmap
        Dim i As Integer
        Dim Dateiname As String
        Dim Dateiinfo As System.IO.FileInfo
        ' ein ASCII Byte wird in x2Byte UNICODE umkodiert.
        Try
            ' If the folder cannot be listed, the method leaves before Clear, so the previous list
            ' and position stay as they were.
            strFile = Directory.GetFiles(CType(v_directory, String))
        Catch ex As Exception
            Return
        End Try

        v_List.Clear()
        For Each Dateiname In strFile
            Dateiinfo = New System.IO.FileInfo(Dateiname)
            If Dateiinfo.Extension = ".jpg" Or Dateiinfo.Extension = ".JPG" Then
                Einzelbild = New Bitmap(Dateiname)
                propItem = Einzelbild.PropertyItems
                ' The property items are read before Dispose, so the file is not kept open while
                ' the loop goes on.
                Einzelbild.Dispose()
                mystr = ""
                ' A picture without a date tag gets none, not the one of the picture before.
                BildFile = New BildStr
                ' selektiere die Bilder des Fanges nach gewaehlten des Datums
                Datumseintrag = Array.Find(propItem, Function(p) p.Id = &H132)
                If Not Datumseintrag Is Nothing Then
                    ' The DateTime tag (&H132) is read one byte per character and must be in the
                    ' form ConvertDate parses.
                    For i = 0 To Datumseintrag.Len - 1
                        mystr &= Chr(Datumseintrag.Value(i))
                    Next
                    BildFile.Aufnahmezeit = ConvertDate(mystr)
                End If
                BildFile.Filename = Dateiname

                ' Only the date parts are compared. A picture without the tag keeps the default
                ' Date of year 1, and a failed conversion also falls in that first day. For any
                ' later Datum, alleGenau and alleSpaeter therefore drop both kinds of picture,
                ' while alle keeps them.
                Select Case v_filter
                    Case FilterEnum.alle
                        v_List.Add(BildFile)
                    Case FilterEnum.alleGenau
                        If BildFile.Aufnahmezeit.Date = Datum.Date Then
                            v_List.Add(BildFile)
                        End If
                    Case FilterEnum.alleSpaeter
                        If BildFile.Aufnahmezeit.Date >= Datum.Date Then
                            v_List.Add(BildFile)
                        End If
                End Select
            End If                         ' .extension="JPG...."

        Next

        ' Index 0 makes getCurrent return the first match right after a search.
        v_idx = 0
    End Sub
    Public Function ConvertDate(ByVal DateAsString As String) As Date
        Dim myDate As DatumStr
        Dim strSingle As String
        Dim strZeit As String
        Dim ISt As Integer
        Dim i2 As Integer

        Try
            ' Expects the form YYYY:MM:DD hh:mm:ss. The time part keeps its leading space, so the
            ' two parts join back into one string. Without a space, IndexOf gives -1, Substring
            ' throws and the fallback is returned.
            strSingle = DateAsString.Substring(0, DateAsString.IndexOf(" "))
            strZeit = DateAsString.Substring(DateAsString.IndexOf(" "), DateAsString.Length - DateAsString.IndexOf(" "))

            ISt = strSingle.IndexOf(":", 0)
            myDate.Jahr = CInt(strSingle.Substring(0, ISt))

            i2 = strSingle.IndexOf(":", ISt + 1)
            myDate.Monat = CInt(strSingle.Substring(ISt + 1, i2 - ISt - 1))

            myDate.tag = CInt(strSingle.Substring(i2 + 1, strSingle.Length - i2 - 1))
            ' The fields are rebuilt day first with dots, and DateTime.Parse reads that text by
            ' the current culture's rules.
            strSingle = myDate.tag & "." & myDate.Monat & "." & myDate.Jahr

            Return DateTime.Parse(strSingle & strZeit)
        Catch
            ' New DateTime(2000, Utc) takes 2000 as ticks, so this is a moment in the first day of
            ' year 1, not a date in the year 2000.
            Return New DateTime(2000, System.DateTimeKind.Utc)
        End Try

    End Function

    ''' <summary>
    ''' Advances before reading and wraps from the last entry to 0. With three pictures the index
    ''' goes 0, 1, 2, 0, so the first call after SucheBilder returns the second picture.
    ''' </summary>
    Public Function getNext() As String
        Dim BildFile As BildStr
        If v_List.Count = 0 Then
            Return Nothing
        End If

        If v_idx >= v_List.Count - 1 Then v_idx = 0 Else v_idx += 1
        BildFile = CType(v_List.Item(v_idx), BildStr)
        Return BildFile.Filename

    End Function
    Public Function getCurrent() As String
        Dim BildFile As BildStr
        If v_List.Count = 0 Then
            Return Nothing
        End If

        BildFile = CType(v_List.Item(v_idx), BildStr)
        Return BildFile.Filename

    End Function
    ''' <summary>
    ''' An empty list gives Date.MinValue, the same value a picture without a date tag carries.
    ''' </summary>
    Public Function getCurrentDate() As Date
        Dim BildFile As BildStr
        If v_List.Count = 0 Then
            Return Date.MinValue
        End If

        BildFile = CType(v_List.Item(v_idx), BildStr)
        Return BildFile.Aufnahmezeit

    End Function

End Class
