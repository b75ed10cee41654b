''' <summary>
''' Loads two comma-separated text files picked through MainForm's open dialog: one into a
''' four-column numeric table for the long profile, and one into an eleven-column table for cross
''' sections. Each loader reads the whole file and makes a first pass that counts lines with exactly
''' the required number of fields. That pass rejects the file on any other line that has a comma.
''' The loader then sizes its public array to that count, and a second pass parses the same lines
''' into it. The array is copied into a grid on MainForm, and a public flag records whether the last
''' attempt reached the end.
''' </summary>
Module Load
    ''' <summary>
    ''' One row per accepted data line, with columns 0 to 3 holding that line's four fields in file
    ''' order. Valid rows run from 0 to NumberOfLongPoint - 1.
    ''' </summary>
    Public Long_stxyz(,) As Double
    Public NumberOfLongPoint As Integer
    Public LongProfileLoadState As Boolean = False
    ''' <summary>
    ''' Same layout as Long_stxyz but with eleven columns, and rows 0 to NumberOfCrossSection - 1.
    ''' </summary>
    Public CrossData(,) As Double
    Public NumberOfCrossSection As Integer
    Public CrossSectionsLoadState As Boolean = False
    Public Sub load_longsection()
        ' Cleared first so that only a run reaching the end sets it True. A cancelled dialog or a
        ' rejected file leaves it False, while the old array and grid stay as they were.
        LongProfileLoadState = False
        If MainForm.OpenFileDialog1.ShowDialog = DialogResult.OK Then
            Dim fileReader As String = My.Computer.FileSystem.ReadAllText(MainForm.OpenFileDialog1.FileName)
            ' Splitting on CR and on LF reads CR LF and LF-only files alike. The empty piece
            ' between a CR and its LF has one item and is skipped as blank.
            Dim lines() As String = fileReader.Split(CChar(vbCr), CChar(vbLf))
            Dim Items() As String
            Dim i As Integer
            'найдём кол-во линий в файле
            NumberOfLongPoint = 0
            ' The first pass only counts and validates, so the array can be sized before any value
            ' is written. A line with no comma, such as an empty line or a bare word, splits into
            ' one item and is skipped without error.
            For i = 0 To lines.Count - 1 Step 1
                Items = lines(i).Split(CChar(","))
                If Items.Count = 4 Then
                    NumberOfLongPoint = NumberOfLongPoint + 1
                ElseIf Items.Count > 4 Then
                    ' This return happens before ReDim, so Long_stxyz is untouched, but
                    ' NumberOfLongPoint may already hold a partial count.
                    MessageBox.Show("Data file has line with more than 4 columns", "Data File", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf Items.Count > 1 And Items.Count < 4 Then
                    MessageBox.Show("Data file has line with less than 4 columns", "Data File", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else 'ничего не делаем. Пустая строка.
                End If
            Next
            'Изменяем кол-во строк массива
            ReDim Long_stxyz(NumberOfLongPoint - 1, 3)
            'заполняем массив значениями из файла
            Dim k As Integer = 0
            ' The second pass uses the same four-item test as the first, so k ends equal to
            ' NumberOfLongPoint and never runs past the array.
            For i = 0 To lines.Count - 1 Step 1
                Items = lines(i).Split(CChar(","))
                If Items.Count = 4 Then
                    ' Val reads a leading number with a period as decimal separator and yields 0
                    ' for text that does not start with one. For example, "12.5m" gives 12.5,
                    ' while "abc" or an empty field from ",,," gives 0, without an error.
                    Long_stxyz(k, 0) = Val(Items(0))
                    Long_stxyz(k, 1) = Val(Items(1))
                    Long_stxyz(k, 2) = Val(Items(2))
                    Long_stxyz(k, 3) = Val(Items(3))
                    k = k + 1
                End If
            Next
            'Выводим в таблицу
            MainForm.DataGridView1.Rows.Clear()
            ' Rows.Add with a count below one throws, so this guard keeps a file with no data rows
            ' from failing. In that case ReDim with upper bound -1 has given a zero-length array
            ' and the grid stays empty.
            If NumberOfLongPoint > 0 Then
                MainForm.DataGridView1.Rows.Add(NumberOfLongPoint)
            End If
            ' The grid needs at least four columns, since cells 0 to 3 of each new row are filled.
            For i = 0 To NumberOfLongPoint - 1 Step 1
                MainForm.DataGridView1.Rows.Item(i).Cells(0).Value = Long_stxyz(i, 0)
                MainForm.DataGridView1.Rows.Item(i).Cells(1).Value = Long_stxyz(i, 1)
                MainForm.DataGridView1.Rows.Item(i).Cells(2).Value = Long_stxyz(i, 2)
                MainForm.DataGridView1.Rows.Item(i).Cells(3).Value = Long_stxyz(i, 3)
            Next
            LongProfileLoadState = True
        End If
    End Sub
    Public Sub load_CrossSection()
        ' Follows the same two-pass scheme as load_longsection, with eleven fields per line and
        ' DataGridView2 as the target.
        CrossSectionsLoadState = False
        If MainForm.OpenFileDialog1.ShowDialog = DialogResult.OK Then
            Dim fileReader As String = My.Computer.FileSystem.ReadAllText(MainForm.OpenFileDialog1.FileName)
            Dim lines() As String = fileReader.Split(CChar(vbCr), CChar(vbLf))
            Dim Items() As String
            Dim i As Integer
            'найдём кол-во линий в файле
            NumberOfCrossSection = 0
            For i = 0 To lines.Count - 1 Step 1
                Items = lines(i).Split(CChar(","))
                ' A line with ten commas splits into 11 items and is counted. One with five commas
                ' gives 6 items and rejects the whole file.
                If Items.Count = 11 Then
                    NumberOfCrossSection = NumberOfCrossSection + 1
                ElseIf Items.Count > 11 Then
                    MessageBox.Show("Data file has line with more than 11 columns", "Data File", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf Items.Count > 1 And Items.Count < 11 Then
                    MessageBox.Show("Data file has line with less than 11 columns", "Data File", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else 'ничего не делаем. Пустая строка.
                End If
            Next
            'Изменяем кол-во строк массива
            ReDim CrossData(NumberOfCrossSection - 1, 10)
            '            0   1   2  3   4   5   6   7  8  9   10
            'заполняем массив значениями из файла
            Dim k As Integer = 0
            For i = 0 To lines.Count - 1 Step 1
                Items = lines(i).Split(CChar(","))
                If Items.Count = 11 Then
                    CrossData(k, 0) = Val(Items(0))
                    CrossData(k, 1) = Val(Items(1))
                    CrossData(k, 2) = Val(Items(2))
                    CrossData(k, 3) = Val(Items(3))
                    CrossData(k, 4) = Val(Items(4))
                    CrossData(k, 5) = Val(Items(5))
                    CrossData(k, 6) = Val(Items(6))
                    CrossData(k, 7) = Val(Items(7))
                    CrossData(k, 8) = Val(Items(8))
                    CrossData(k, 9) = Val(Items(9))
                    CrossData(k, 10) = Val(Items(10))
                    k = k + 1
                End If
            Next
            'Выводим в таблицу
            MainForm.DataGridView2.Rows.Clear()
            ' Same guard as for the long profile: zero rows means no Rows.Add call and a
            ' zero-length CrossData.
            If NumberOfCrossSection > 0 Then
                MainForm.DataGridView2.Rows.Add(NumberOfCrossSection)
            End If
            ' DataGridView2 needs at least eleven columns for cells 0 to 10.
            For i = 0 To NumberOfCrossSection - 1 Step 1
                MainForm.DataGridView2.Rows.Item(i).Cells(0).Value = CrossData(i, 0)
                MainForm.DataGridView2.Rows.Item(i).Cells(1).Value = CrossData(i, 1)
                MainForm.DataGridView2.Rows.Item(i).Cells(2).Value = CrossData(i, 2)
                MainForm.DataGridView2.Rows.Item(i).Cells(3).Value = CrossData(i, 3)
                MainForm.DataGridView2.Rows.Item(i).Cells(4).Value = CrossData(i, 4)
                MainForm.DataGridView2.Rows.Item(i).Cells(5).Value = CrossData(i, 5)
                MainForm.DataGridView2.Rows.Item(i).Cells(6).Value = CrossData(i, 6)
                MainForm.DataGridView2.Rows.Item(i).Cells(7).Value = CrossData(i, 7)
                MainForm.DataGridView2.Rows.Item(i).Cells(8).Value = CrossData(i, 8)
                MainForm.DataGridView2.Rows.Item(i).Cells(9).Value = CrossData(i, 9)
                MainForm.DataGridView2.Rows.Item(i).Cells(10).Value = CrossData(i, 10)
            Next
            CrossSectionsLoadState = True
        End If
    End Sub
End Module
