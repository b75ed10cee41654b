''' <summary>
''' Reads the concrete height in metres with '.' as the decimal point, stores it in Export.Z_Megr
''' and then runs Export.Compute_For_Export. Text that is not a number only shows an error.
''' </summary>
Public Class Lean_Conceret_Form

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim ConcreteHeight As Double
        If Not Double.TryParse(TextBox1.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, ConcreteHeight) Then
            MessageBox.Show("Please enter the concrete height in metres", "Concrete Height", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Export.Z_Megr = ConcreteHeight
        Call Export.Compute_For_Export()

    End Sub

End Class
