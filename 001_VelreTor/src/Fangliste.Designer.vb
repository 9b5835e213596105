<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fangliste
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
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.PvTabelleCtl1 = New VelreTor.PVTabelleCtl()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Location = New System.Drawing.Point(17, 277)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'PvTabelleCtl1
        '
        Me.PvTabelleCtl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PvTabelleCtl1.Location = New System.Drawing.Point(13, 13)
        Me.PvTabelleCtl1.Name = "PvTabelleCtl1"
        Me.PvTabelleCtl1.RandZelleSeite = 5
        Me.PvTabelleCtl1.RandZelleOben = 3
        Me.PvTabelleCtl1.Size = New System.Drawing.Size(148, 148)
        Me.PvTabelleCtl1.Spaltenbreite = 50
        Me.PvTabelleCtl1.TabIndex = 1
        Me.PvTabelleCtl1.Zeilenhoehe = 15
        '
        'Fangliste
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(421, 315)
        Me.Controls.Add(Me.PvTabelleCtl1)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fangliste"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fangliste"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents PvTabelleCtl1 As PVTabelleCtl

End Class
