''' <summary>
''' The upgrade window, in its plainest form. The purchase and activation service behind it is not
''' rebuilt: nothing here makes or accepts a key, and nothing here sets the pro setting.
''' </summary>
Public NotInheritable Class MyProForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.BackColor = System.Drawing.Color.FromArgb(41, 41, 41)
        Me.ClientSize = New System.Drawing.Size(400, 160)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringDecoder.Decode("jOXM^[Z" & ChrW(31) & "KP" & ChrW(31) & "omp")
    End Sub

End Class
