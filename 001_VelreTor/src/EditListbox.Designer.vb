<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditListbox
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LaName = New System.Windows.Forms.Label()
        Me.TbEingabe = New System.Windows.Forms.TextBox()
        Me.BuHinzufuegen = New System.Windows.Forms.Button()
        Me.BuLoeschen = New System.Windows.Forms.Button()
        Me.LbEintraege = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'LaName
        '
        Me.LaName.Dock = System.Windows.Forms.DockStyle.Top
        Me.LaName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LaName.Location = New System.Drawing.Point(0, 0)
        Me.LaName.Name = "LaName"
        Me.LaName.Size = New System.Drawing.Size(148, 20)
        Me.LaName.TabIndex = 0
        Me.LaName.Text = "Name"
        '
        'TbEingabe
        '
        Me.TbEingabe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TbEingabe.Location = New System.Drawing.Point(2, 22)
        Me.TbEingabe.Name = "TbEingabe"
        Me.TbEingabe.Size = New System.Drawing.Size(92, 24)
        Me.TbEingabe.TabIndex = 1
        '
        'BuHinzufuegen
        '
        Me.BuHinzufuegen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BuHinzufuegen.Image = My.Resources.Resources.NewDocumentHS
        Me.BuHinzufuegen.Location = New System.Drawing.Point(96, 22)
        Me.BuHinzufuegen.Name = "BuHinzufuegen"
        Me.BuHinzufuegen.Size = New System.Drawing.Size(24, 24)
        Me.BuHinzufuegen.TabIndex = 2
        Me.BuHinzufuegen.UseVisualStyleBackColor = True
        '
        'BuLoeschen
        '
        Me.BuLoeschen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BuLoeschen.Image = My.Resources.Resources.DeleteHS
        Me.BuLoeschen.Location = New System.Drawing.Point(122, 22)
        Me.BuLoeschen.Name = "BuLoeschen"
        Me.BuLoeschen.Size = New System.Drawing.Size(24, 24)
        Me.BuLoeschen.TabIndex = 3
        Me.BuLoeschen.UseVisualStyleBackColor = True
        '
        'LbEintraege
        '
        Me.LbEintraege.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbEintraege.IntegralHeight = False
        Me.LbEintraege.Location = New System.Drawing.Point(2, 50)
        Me.LbEintraege.Name = "LbEintraege"
        Me.LbEintraege.Size = New System.Drawing.Size(144, 253)
        Me.LbEintraege.TabIndex = 4
        '
        'EditListbox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LbEintraege)
        Me.Controls.Add(Me.BuLoeschen)
        Me.Controls.Add(Me.BuHinzufuegen)
        Me.Controls.Add(Me.TbEingabe)
        Me.Controls.Add(Me.LaName)
        Me.Name = "EditListbox"
        Me.Size = New System.Drawing.Size(148, 305)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LaName As System.Windows.Forms.Label
    Friend WithEvents TbEingabe As System.Windows.Forms.TextBox
    Friend WithEvents BuHinzufuegen As System.Windows.Forms.Button
    Friend WithEvents BuLoeschen As System.Windows.Forms.Button
    Friend WithEvents LbEintraege As System.Windows.Forms.ListBox

End Class
