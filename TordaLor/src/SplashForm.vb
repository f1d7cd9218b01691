''' <summary>
''' A window that the user moves by dragging its MenuPanel, shows the serial and protime values from
''' AppHost2.Options when it loads, and has buttons to minimize and close it. The three mouse
''' handlers share the drag flag and offsets: MouseDown records them, MouseMove uses them and
''' MouseUp ends the drag.
''' </summary>
Public NotInheritable Class SplashForm

    Private _dragging As Boolean
    Private _dragOffsetX As Integer
    Private _dragOffsetY As Integer

    Private Sub MenuPanel_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MenuPanel.MouseDown
        _dragging = True
        ' The offset is the grab point inside the form in screen coordinates. For example, with
        ' the cursor at X 500 and Left at 400 the offset is 100.
        _dragOffsetX = System.Windows.Forms.Cursor.Position.X - Me.Left
        _dragOffsetY = System.Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    Private Sub MenuPanel_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MenuPanel.MouseMove
        If _dragging Then
            ' Subtracting the offset keeps the grab point under the cursor. For example, the
            ' cursor moving to X 650 gives Left 550.
            Me.Top = System.Windows.Forms.Cursor.Position.Y - _dragOffsetY
            Me.Left = System.Windows.Forms.Cursor.Position.X - _dragOffsetX
        End If
    End Sub

    Private Sub MenuPanel_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MenuPanel.MouseUp
        ' Once the flag is cleared, further moves leave the form where it is.
        _dragging = False
    End Sub

    Private Sub SplashForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        SerialLabel.Text = AppHost2.Options.serial
        ProtimeLabel.Text = AppHost2.Options.protime
    End Sub

    Private Sub MinimizeButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MinimizeButton.Click
        WindowState = FormWindowState.Minimized
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseButton.Click
        Close()
    End Sub

End Class
