''' <summary>
''' A titled list whose entries are typed into the text box and added with Enter or the add
''' button, and deleted with the delete button. Items holds the entries.
''' </summary>
Public Class EditListbox

    Private v_Items As New ArrayList

    Public Property Items() As ArrayList
        Get
            Return v_Items
        End Get
        Set(ByVal Value As ArrayList)
            v_Items = Value
        End Set
    End Property

    Public Property ListboxName() As String
        Get
            Return LaName.Text
        End Get
        Set(ByVal Value As String)
            LaName.Text = Value
        End Set
    End Property

    ' zeigt die Eintraege von Items neu an
    Public Sub RefreshListbox()
        LbEintraege.Items.Clear()
        LbEintraege.Items.AddRange(v_Items.ToArray)
    End Sub

    Private Sub Hinzufuegen()
        ' ein leerer Text fuegt nichts hinzu
        If TbEingabe.Text = "" Then
            Exit Sub
        End If
        v_Items.Add(TbEingabe.Text)
        TbEingabe.Text = ""
        RefreshListbox()
    End Sub

    Private Sub BuHinzufuegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuHinzufuegen.Click
        Call Hinzufuegen()
    End Sub

    Private Sub TbEingabe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TbEingabe.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Call Hinzufuegen()
        End If
    End Sub

    Private Sub BuLoeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuLoeschen.Click
        If LbEintraege.SelectedIndex >= 0 Then
            v_Items.RemoveAt(LbEintraege.SelectedIndex)
            RefreshListbox()
        End If
    End Sub
End Class
