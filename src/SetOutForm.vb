''' <summary>
''' Shows a table of setting-out points whose coordinates come from Export.Point_Coord, and lets the
''' user save that table to a text file. The value of Export.datum decides the table's layout. When
''' it is 0, each interval from process.Number_of_kilometraj_and_intervals gets five rows labelled
''' L, B, A, C and R. When it is negative, each interval gets three rows labelled L, A and R. Both
''' save handlers take their values from the grid cells rather than from Point_Coord, so Load must
''' have filled the grid first. One handler writes description-first lines, and the other writes a
''' running point number first with the description last.
''' </summary>
Public Class SetOutForm
    Private Sub SetOutForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.DataGridView1.Size = New Size(530, 500)
        Me.DataGridView1.Location = New Point(30, 50)
        ' Clearing the columns first means the grid always ends up with exactly these four
        ' columns, whatever it held before.
        Me.DataGridView1.Columns.Clear()
        DataGridView1.Columns.Add("Station", "Station")
        DataGridView1.Columns.Add("X", "X")
        DataGridView1.Columns.Add("Y", "Y")
        DataGridView1.Columns.Add("Z", "Z")
        ' The widths add up to 460, which fits inside the 530-wide grid set above.
        DataGridView1.Columns(0).Width = 100
        DataGridView1.Columns(1).Width = 125
        DataGridView1.Columns(2).Width = 125
        DataGridView1.Columns(3).Width = 110

        ' The grid row index and the first index of Point_Coord are kept equal, so row r always
        ' shows Point_Coord(r, 0..3).
        If Export.datum = 0 Then
            '--------------Construct
            DataGridView1.Rows.Add(process.Number_of_kilometraj_and_intervals * 5)
            For i As Integer = 0 To (process.Number_of_kilometraj_and_intervals * 5 - 1) Step 5

                ' Column 0 of Point_Coord is joined after a fixed letter to form the station name.
                ' Columns 1 to 3 are rounded to three decimals for display.
                DataGridView1.Rows(i).Cells(0).Value = "L" & Export.Point_Coord(i, 0)
                DataGridView1.Rows(i).Cells(1).Value = Math.Round(Export.Point_Coord(i, 1), 3)
                DataGridView1.Rows(i).Cells(2).Value = Math.Round(Export.Point_Coord(i, 2), 3)
                DataGridView1.Rows(i).Cells(3).Value = Math.Round(Export.Point_Coord(i, 3), 3)

                DataGridView1.Rows(i + 1).Cells(0).Value = "B" & Export.Point_Coord(i + 1, 0)
                DataGridView1.Rows(i + 1).Cells(1).Value = Math.Round(Export.Point_Coord(i + 1, 1), 3)
                DataGridView1.Rows(i + 1).Cells(2).Value = Math.Round(Export.Point_Coord(i + 1, 2), 3)
                DataGridView1.Rows(i + 1).Cells(3).Value = Math.Round(Export.Point_Coord(i + 1, 3), 3)

                DataGridView1.Rows(i + 2).Cells(0).Value = "A" & Export.Point_Coord(i + 2, 0)
                DataGridView1.Rows(i + 2).Cells(1).Value = Math.Round(Export.Point_Coord(i + 2, 1), 3)
                DataGridView1.Rows(i + 2).Cells(2).Value = Math.Round(Export.Point_Coord(i + 2, 2), 3)
                DataGridView1.Rows(i + 2).Cells(3).Value = Math.Round(Export.Point_Coord(i + 2, 3), 3)

                DataGridView1.Rows(i + 3).Cells(0).Value = "C" & Export.Point_Coord(i + 3, 0)
                DataGridView1.Rows(i + 3).Cells(1).Value = Math.Round(Export.Point_Coord(i + 3, 1), 3)
                DataGridView1.Rows(i + 3).Cells(2).Value = Math.Round(Export.Point_Coord(i + 3, 2), 3)
                DataGridView1.Rows(i + 3).Cells(3).Value = Math.Round(Export.Point_Coord(i + 3, 3), 3)

                DataGridView1.Rows(i + 4).Cells(0).Value = "R" & Export.Point_Coord(i + 4, 0)
                DataGridView1.Rows(i + 4).Cells(1).Value = Math.Round(Export.Point_Coord(i + 4, 1), 3)
                DataGridView1.Rows(i + 4).Cells(2).Value = Math.Round(Export.Point_Coord(i + 4, 2), 3)
                DataGridView1.Rows(i + 4).Cells(3).Value = Math.Round(Export.Point_Coord(i + 4, 3), 3)

            Next

            '----------Filling
        ElseIf Export.datum < 0 Then

            ' With a negative datum each interval has three points. For example, 4 intervals give
            ' 12 rows, and i steps through 0, 3, 6 and 9.
            DataGridView1.Rows.Add(process.Number_of_kilometraj_and_intervals * 3)
            For i As Integer = 0 To (process.Number_of_kilometraj_and_intervals * 3 - 1) Step 3

                ' The same row-to-Point_Coord index mapping is used as in the datum 0 branch, but
                ' with a stride of 3 and no B or C rows.
                DataGridView1.Rows(i).Cells(0).Value = "L" & Export.Point_Coord(i, 0)
                DataGridView1.Rows(i).Cells(1).Value = Math.Round(Export.Point_Coord(i, 1), 3)
                DataGridView1.Rows(i).Cells(2).Value = Math.Round(Export.Point_Coord(i, 2), 3)
                DataGridView1.Rows(i).Cells(3).Value = Math.Round(Export.Point_Coord(i, 3), 3)

                DataGridView1.Rows(i + 1).Cells(0).Value = "A" & Export.Point_Coord(i + 1, 0)
                DataGridView1.Rows(i + 1).Cells(1).Value = Math.Round(Export.Point_Coord(i + 1, 1), 3)
                DataGridView1.Rows(i + 1).Cells(2).Value = Math.Round(Export.Point_Coord(i + 1, 2), 3)
                DataGridView1.Rows(i + 1).Cells(3).Value = Math.Round(Export.Point_Coord(i + 1, 3), 3)

                DataGridView1.Rows(i + 2).Cells(0).Value = "R" & Export.Point_Coord(i + 2, 0)
                DataGridView1.Rows(i + 2).Cells(1).Value = Math.Round(Export.Point_Coord(i + 2, 1), 3)
                DataGridView1.Rows(i + 2).Cells(2).Value = Math.Round(Export.Point_Coord(i + 2, 2), 3)
                DataGridView1.Rows(i + 2).Cells(3).Value = Math.Round(Export.Point_Coord(i + 2, 3), 3)
            Next
        End If
    End Sub

    Private Sub DXYZToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DXYZToolStripMenuItem.Click
        '========== Save Data to new file ========
        Dim FilePath As String
        ' max_count starts at 0. A positive datum matches neither branch, so it stays 0 and the
        ' loop below writes no rows.
        Dim max_count As Integer

        ' These counts must equal the row counts created in Load, because the loop reads exactly
        ' max_count grid rows.
        If Export.datum = 0 Then
            max_count = process.Number_of_kilometraj_and_intervals * 5
        ElseIf Export.datum < 0 Then
            max_count = process.Number_of_kilometraj_and_intervals * 3
        End If

        ' Any dialog result other than Cancel goes on to write the file.
        If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
            FilePath = SaveFileDialog1.FileName
            Dim i As Integer = 0

            If Export.datum = 0 Then
                ' Passing False to WriteAllText overwrites any existing file with this header.
                ' Only the datum 0 header includes the concrete height from Export.Z_Megr.
                My.Computer.FileSystem.WriteAllText(FilePath, "Datum = " & Export.datum.ToString & vbCrLf _
                                                               & "========================================================" & vbCrLf _
                                                               & "Concrete Height = " & Export.Z_Megr.ToString & vbCrLf _
                                                               & "========================================================" & vbCrLf _
                                                               & "Description ,   X   ,   Y   ,   Z  " & vbCrLf & vbCrLf, False)
            Else
                ' This Else covers every non-zero datum, positive as well as negative.
                My.Computer.FileSystem.WriteAllText(FilePath, "Datum = " & Export.datum.ToString & vbCrLf _
                                                               & "========================================================" & vbCrLf _
                                                               & "Description ,   X   ,   Y   ,   Z  " & vbCrLf & vbCrLf, False)
            End If
            Dim Description As String
            Dim X_Point As String
            Dim Y_Point As String
            Dim Z_Point As String
            ' Each row is appended with its own WriteAllText call, which passes True, so the file
            ' is opened and closed once per row. The values are the grid's already-rounded cell
            ' contents, turned back into text.
            For i = 0 To max_count - 1
                Description = DataGridView1.Rows(i).Cells(0).Value.ToString
                X_Point = DataGridView1.Rows(i).Cells(1).Value.ToString
                Y_Point = DataGridView1.Rows(i).Cells(2).Value.ToString
                Z_Point = DataGridView1.Rows(i).Cells(3).Value.ToString

                My.Computer.FileSystem.WriteAllText(FilePath, Description & " , " & X_Point & " , " & Y_Point & " , " & Z_Point & vbCrLf, True)

            Next
        End If
    End Sub

    ''' <summary>
    ''' This handler works the same way as the description-first export. The difference is the line
    ''' layout: a running number comes first, then X, Y, Z, and then the station label.
    ''' </summary>
    Private Sub NXYZDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NXYZDToolStripMenuItem.Click
        '========== Save Data to new file ========
        Dim FilePath As String
        Dim max_count As Integer

        ' These values mirror the row counts from Load. A positive datum leaves max_count at 0.
        If Export.datum = 0 Then
            max_count = process.Number_of_kilometraj_and_intervals * 5
        ElseIf Export.datum < 0 Then
            max_count = process.Number_of_kilometraj_and_intervals * 3
        End If


        If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
            FilePath = SaveFileDialog1.FileName
            Dim i As Integer = 0

            If Export.datum = 0 Then
                ' The header is rewritten with False so the file starts fresh. Z_Megr appears only
                ' when the datum is 0.
                My.Computer.FileSystem.WriteAllText(FilePath, "Datum = " & Export.datum.ToString & vbCrLf _
                                                               & "========================================================" & vbCrLf _
                                                               & "Concrete Height = " & Export.Z_Megr.ToString & vbCrLf _
                                                               & "========================================================" & vbCrLf _
                                                               & "Point Number ,   X   ,   Y   ,   Z   , Description" & vbCrLf & vbCrLf, False)
            Else
                My.Computer.FileSystem.WriteAllText(FilePath, "Datum = " & Export.datum.ToString & vbCrLf _
                                                              & "========================================================" & vbCrLf _
                                                              & "Point Number ,   X   ,   Y   ,   Z   , Description" & vbCrLf & vbCrLf, False)
            End If
            Dim Point_No As String
            Dim X_Point As String
            Dim Y_Point As String
            Dim Z_Point As String
            Dim Description As String
            ' This loop reads the grid in row order, so the point numbers follow the same
            ' L/B/A/C/R or L/A/R sequence that Load produced.
            For i = 0 To max_count - 1
                Description = DataGridView1.Rows(i).Cells(0).Value.ToString
                X_Point = DataGridView1.Rows(i).Cells(1).Value.ToString
                Y_Point = DataGridView1.Rows(i).Cells(2).Value.ToString
                Z_Point = DataGridView1.Rows(i).Cells(3).Value.ToString
                ' The Integer is converted implicitly to a String, and numbering starts at 1. For
                ' example, row 0 becomes point "1" and row 4 becomes point "5".
                Point_No = i + 1

                ' Each line is appended as "number , X , Y , Z , label", which matches the column
                ' order in the header.
                My.Computer.FileSystem.WriteAllText(FilePath, Point_No & " , " & X_Point & " , " & Y_Point & " , " & Z_Point & " , " & Description & vbCrLf, True)

            Next
        End If
    End Sub

End Class
