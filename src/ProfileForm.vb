Public Class ProfileForm

    ' Where the mouse button went down on the profile, for panning.
    Private DragStart As Point

    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged, CheckBox2.CheckedChanged, CheckBox3.CheckedChanged
        Call DrawProfile.DrawLongProfile()
    End Sub

    ' The wheel reaches the form from whichever of its controls has it.
    Private Sub ProfileForm_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        If e.Delta > 0 Then DrawProfile.zoomProfile *= 1.25 Else DrawProfile.zoomProfile /= 1.25
        Call DrawProfile.DrawLongProfile()
    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        DragStart = e.Location
    End Sub

    ' Dragging moves the profile by the distance the mouse moved while its button was down.
    Private Sub PictureBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseUp
        DrawProfile.PanXProfile += e.X - DragStart.X
        DrawProfile.PanYProfile += e.Y - DragStart.Y
        Call DrawProfile.DrawLongProfile()
    End Sub

End Class
