Public Class IntervalForm

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' The interval is read with '.' as the decimal point, as the data files are. Every added
        ' station is a whole multiple of it, so it must be above zero.
        Dim IntervalValue As Double
        If Not Double.TryParse(TextBox1.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, IntervalValue) OrElse IntervalValue <= 0 Then
            MessageBox.Show("Please enter an interval in metres greater than 0", "Interval", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        process.Interval = IntervalValue
        Call process.Process_Run()

        ' The results exist from here on, so their views and the export become available.
        MainForm.DisplayToolStripMenuItem.Enabled = True
        MainForm.ExportToolStripMenuItem.Enabled = True
        MainForm.CoordinatesToolStripMenuItem.Enabled = True
        Me.Close()

    End Sub

End Class
