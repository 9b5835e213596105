<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FoEinstellungen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FoEinstellungen))
        Me.BuOK = New System.Windows.Forms.Button()
        Me.BuCancel = New System.Windows.Forms.Button()
        Me.TbBilderKatalog = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BuAuswahl = New System.Windows.Forms.Button()
        Me.ElbKoeder = New VelreTor.EditListbox()
        Me.ElbFischarten = New VelreTor.EditListbox()
        Me.ElbGewaesser = New VelreTor.EditListbox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'BuOK
        '
        Me.BuOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BuOK.Location = New System.Drawing.Point(420, 436)
        Me.BuOK.Name = "BuOK"
        Me.BuOK.Size = New System.Drawing.Size(75, 23)
        Me.BuOK.TabIndex = 0
        Me.BuOK.Text = "OK"
        Me.BuOK.UseVisualStyleBackColor = True
        '
        'BuCancel
        '
        Me.BuCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BuCancel.Location = New System.Drawing.Point(505, 436)
        Me.BuCancel.Name = "BuCancel"
        Me.BuCancel.Size = New System.Drawing.Size(75, 23)
        Me.BuCancel.TabIndex = 1
        Me.BuCancel.Text = "Abbrechen"
        Me.BuCancel.UseVisualStyleBackColor = True
        '
        'TbBilderKatalog
        '
        Me.TbBilderKatalog.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbBilderKatalog.Location = New System.Drawing.Point(27, 409)
        Me.TbBilderKatalog.Name = "TbBilderKatalog"
        Me.TbBilderKatalog.Size = New System.Drawing.Size(275, 24)
        Me.TbBilderKatalog.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(27, 390)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Bilder Katalog"
        '
        'BuAuswahl
        '
        Me.BuAuswahl.Location = New System.Drawing.Point(308, 409)
        Me.BuAuswahl.Name = "BuAuswahl"
        Me.BuAuswahl.Size = New System.Drawing.Size(75, 23)
        Me.BuAuswahl.TabIndex = 7
        Me.BuAuswahl.Text = "Auswählen"
        Me.BuAuswahl.UseVisualStyleBackColor = True
        '
        'ElbKoeder
        '
        Me.ElbKoeder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ElbKoeder.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ElbKoeder.Items = CType(resources.GetObject("ElbKoeder.Items"), System.Collections.ArrayList)
        Me.ElbKoeder.ListboxName = "Name"
        Me.ElbKoeder.Location = New System.Drawing.Point(430, 31)
        Me.ElbKoeder.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ElbKoeder.Name = "ElbKoeder"
        Me.ElbKoeder.Size = New System.Drawing.Size(150, 305)
        Me.ElbKoeder.TabIndex = 4
        '
        'ElbFischarten
        '
        Me.ElbFischarten.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ElbFischarten.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ElbFischarten.Items = CType(resources.GetObject("ElbFischarten.Items"), System.Collections.ArrayList)
        Me.ElbFischarten.ListboxName = "Name"
        Me.ElbFischarten.Location = New System.Drawing.Point(233, 31)
        Me.ElbFischarten.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ElbFischarten.Name = "ElbFischarten"
        Me.ElbFischarten.Size = New System.Drawing.Size(150, 305)
        Me.ElbFischarten.TabIndex = 3
        '
        'ElbGewaesser
        '
        Me.ElbGewaesser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ElbGewaesser.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ElbGewaesser.Items = CType(resources.GetObject("ElbGewaesser.Items"), System.Collections.ArrayList)
        Me.ElbGewaesser.ListboxName = "Name"
        Me.ElbGewaesser.Location = New System.Drawing.Point(30, 31)
        Me.ElbGewaesser.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ElbGewaesser.Name = "ElbGewaesser"
        Me.ElbGewaesser.Size = New System.Drawing.Size(156, 305)
        Me.ElbGewaesser.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(233, 353)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Fischname;Korpulenzfaktor"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(233, 340)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Eingabe:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(233, 372)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "z.B.  Hecht;1,5"
        '
        'FoEinstellungen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(610, 474)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BuAuswahl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TbBilderKatalog)
        Me.Controls.Add(Me.ElbKoeder)
        Me.Controls.Add(Me.ElbFischarten)
        Me.Controls.Add(Me.ElbGewaesser)
        Me.Controls.Add(Me.BuCancel)
        Me.Controls.Add(Me.BuOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FoEinstellungen"
        Me.Text = "Einstellungen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BuOK As System.Windows.Forms.Button
    Friend WithEvents BuCancel As System.Windows.Forms.Button
    Friend WithEvents ElbGewaesser As VelreTor.EditListbox
    Friend WithEvents ElbFischarten As VelreTor.EditListbox
    Friend WithEvents ElbKoeder As VelreTor.EditListbox
    Friend WithEvents TbBilderKatalog As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BuAuswahl As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
