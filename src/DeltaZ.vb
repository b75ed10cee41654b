Public Class DeltaZ

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim DeltaZValue As Double
        If Not Double.TryParse(TextBox1.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, DeltaZValue) Then
            MessageBox.Show("Please enter delta Z in metres", "Delta Z", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' A datum of 0 is the construct layout, which also needs the concrete height. That form is
        ' not modal: Export.Compute_For_Export closes it and this dialog together.
        Export.datum = DeltaZValue
        If Export.datum = 0 Then
            Lean_Conceret_Form.Show()
        Else
            Call Export.Compute_For_Export()
        End If

    End Sub

End Class
