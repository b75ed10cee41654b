''' <summary>
''' Shows the coordinate table of every station in a grid. On load it rebuilds the sixteen columns
''' and then fills one row per station from process.Station_Coordinate.
''' </summary>
Public Class Coordinates

    Private Sub Coordinates_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' One column for each column of process.Station_Coordinate, in the same order.
        DataGridView1.Columns.Clear()
        For Each Header As String In {"Station", "Left Outer X", "Left Outer Y", "Left Outer Z", "Left Inner X", "Left Inner Y", "Left Inner Z",
                                      "Axis X", "Axis Y", "Axis Z", "Right Inner X", "Right Inner Y", "Right Inner Z", "Right Outer X", "Right Outer Y", "Right Outer Z"}
            ' The header with its spaces removed becomes the column name, such as LeftOuterX.
            DataGridView1.Columns.Add(Header.Replace(" ", ""), Header)
        Next

        DataGridView1.Rows.Clear()
        ' With no stations counted, the loop adds no rows and the grid stays empty.
        For i As Integer = 0 To process.Number_of_kilometraj_and_intervals - 1
            DataGridView1.Rows.Add()
            For j As Integer = 0 To 15
                DataGridView1.Rows(i).Cells(j).Value = process.Station_Coordinate(i, j)
            Next
        Next

    End Sub

End Class
