Public Class Plan

    ' Where the mouse button went down on the plan, for panning.
    Private DragStart As Point

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        Call DrawPlan.Draw_Plan()
    End Sub

    ' The wheel reaches the form from whichever of its controls has it.
    Private Sub Plan_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        If e.Delta > 0 Then DrawPlan.zoom *= 1.25 Else DrawPlan.zoom /= 1.25
        Call DrawPlan.Draw_Plan()
    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        DragStart = e.Location
    End Sub

    ' Dragging moves the plan by the distance the mouse moved while its button was down.
    Private Sub PictureBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseUp
        DrawPlan.PanX += e.X - DragStart.X
        DrawPlan.PanY += e.Y - DragStart.Y
        Call DrawPlan.Draw_Plan()
    End Sub

End Class
