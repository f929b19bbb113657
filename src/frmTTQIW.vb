''' <summary>
''' Sizes the window to 90% of the primary screen's height, scales the picture to keep its
''' proportions, centres the window, and scrolls the panel when the picture is dragged with the left
''' button.
''' </summary>
Public Class frmTTQIW
    Dim m_PanStartPoint As New Point

    Private Sub frmTTQIW_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Panel1.AutoScroll = True
        Me.Height = Screen.PrimaryScreen.Bounds.Height * 0.9
        ' AutoSize first gives the box the image's own size, so the ratio is the image's; a
        ' 600x900 image gives 0.667.
        pb1.SizeMode = PictureBoxSizeMode.AutoSize
        Dim ratio = pb1.Width / pb1.Height
        pb1.SizeMode = PictureBoxSizeMode.StretchImage
        pb1.Height = Me.Height * 0.9
        pb1.Width = pb1.Height * ratio
        Me.Width = pb1.Width * 1.1
        pb1.Left = ((Me.Width - pb1.Width) / 2) - 10
        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2
        ' A window larger than the screen would start off its edge, so it is moved back to 10
        ' pixels.
        If Me.Top < 0 Then
            Me.Top = 10
        End If
        If Me.Left < 0 Then
            Me.Left = 10
        End If
    End Sub


    Private Sub pb1_MouseDown(sender As Object, e As MouseEventArgs) Handles pb1.MouseDown
        m_PanStartPoint = New Point(e.X, e.Y)
    End Sub

    Private Sub pb1_MouseMove(sender As Object, e As MouseEventArgs) Handles pb1.MouseMove
        If (e.Button = MouseButtons.Left) Then
            Dim DeltaX As Integer = m_PanStartPoint.X - e.X
            Dim DeltaY As Integer = m_PanStartPoint.Y - e.Y
            ' The getter returns negated offsets, so subtracting it adds the drag distance to the
            ' current scroll position.
            Panel1.AutoScrollPosition = New System.Drawing.Point(DeltaX - Panel1.AutoScrollPosition.X, DeltaY - Panel1.AutoScrollPosition.Y)
        End If
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
