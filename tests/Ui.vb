''' <summary>
''' Drives the program's own forms as a user does: menus, grids, and the modal dialogs they open.
''' </summary>
Friend Module Ui

    ' A profile of 4 stations: north 40 m, east 30 m, south 30 m. Each plan distance equals its
    ' chainage difference.
    Friend Const ProfileText As String =
        "1000,500,1000,100" & vbCrLf & "1040,500,1040,102" & vbCrLf & "1070,530,1040,103" & vbCrLf & "1100,530,1010,101.5" & vbCrLf

    ' Cross sections at 1000 and 1100, which the profile has, and at 1060, which it has not.
    Friend Const CrossText As String =
        "1000,2,1,1.5,3.5,-2,-2,3.5,1.5,1,2" & vbCrLf & "1060,2,1,2,4,-3,-1,4,2,1,2" & vbCrLf & "1100,3,1,1.5,3.5,-2,-2,3.5,1.5,1,3" & vbCrLf

    ''' <summary>
    ''' My.Forms of the program, which holds the default instance of each form.
    ''' </summary>
    Friend ReadOnly Property Forms As Object
        Get
            Return GetType(MainForm).Assembly.GetType("Road3D_Set_Out.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        End Get
    End Property

    ''' <summary>
    ''' The default instance of form T, as the program's own code reaches it.
    ''' </summary>
    Friend Function Instance(Of T As Form)() As T
        Return Forms.GetType().GetProperty(GetType(T).Name).GetValue(Forms)
    End Function

    Friend Function DataFile(text As String) As String
        Dim Path As String = IO.Path.GetTempFileName()
        File.WriteAllText(Path, text)
        Return Path
    End Function

    ''' <summary>
    ''' Runs action and hands each form it opens, newest first, to the next answer. A dialog
    ''' that no answer is left for is pressed and counted in Unexpected.
    ''' </summary>
    Friend Sub Answer(action As Action, ParamArray answers() As Action(Of Form))
        Pending = New Queue(Of Action(Of Form))(answers)
        Seen = New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Unexpected = 0
        Captions.Clear()
        Watch()
        Try
            action()
        Finally
            Watcher.Dispose()
        End Try
        Assert.Empty(Pending)
        Assert.Equal(0, Unexpected)
    End Sub

    Private Pending As Queue(Of Action(Of Form))
    Private Seen As HashSet(Of Form)
    Private Unexpected As Integer
    Private Watcher As Timer

    ' A new timer for each dialog, since an answer may open a dialog of its own inside its tick.
    Private Sub Watch()
        Watcher = New Timer With {.Interval = 50}
        Dim Mine As Timer = Watcher
        AddHandler Mine.Tick,
            Sub()
                Dim Dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso Not Seen.Contains(f))
                If Dialog Is Nothing Then Return
                Mine.Dispose()
                Seen.Add(Dialog)
                ' A dialog that was closed may be shown again, as Mono's file dialogs are.
                AddHandler Dialog.VisibleChanged, Sub() If Not Dialog.Visible Then Seen.Remove(Dialog)
                Dim Reply As Action(Of Form) = AddressOf Press
                If Pending.Count > 0 Then Reply = Pending.Dequeue() Else Unexpected += 1
                Watch()
                Reply(Dialog)
            End Sub
        Watcher.Start()
    End Sub

    ''' <summary>
    ''' Presses a dialog's accept button, or its button "OK" where it names none.
    ''' </summary>
    Friend Sub Press(dialog As Form)
        If dialog.AcceptButton IsNot Nothing Then
            dialog.AcceptButton.PerformClick()
        Else
            FindOK(dialog).PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Presses the dialog, as Press does, and notes its caption in Captions.
    ''' </summary>
    Friend Sub PressNoted(dialog As Form)
        Captions.Add(dialog.Text)
        Press(dialog)
    End Sub

    Friend ReadOnly Captions As New List(Of String)

    ''' <summary>
    ''' Types text into the dialog's TextBox1 and presses its accept button.
    ''' </summary>
    Friend Sub Enter(dialog As Form, text As String)
        dialog.Controls("TextBox1").Text = text
        Press(dialog)
    End Sub

    Private Function FindOK(parent As Control) As Button
        For Each Child As Control In parent.Controls
            If TypeOf Child Is Button AndAlso Child.Text = "OK" Then Return Child
            Dim Found As Button = FindOK(Child)
            If Found IsNot Nothing Then Return Found
        Next
        Return Nothing
    End Function

    Friend Function StartMain() As MainForm
        Dim Main As MainForm = Instance(Of MainForm)()
        Main.Show()
        ' The size of its maximized window, which the test display has no window manager for.
        Main.Bounds = New Rectangle(0, 0, 1300, 800)
        ' Its first paint, which would wipe what is drawn before it.
        Application.DoEvents()
        Return Main
    End Function

    ''' <summary>
    ''' Picks file in MainForm's OpenFileDialog1 when action opens it.
    ''' </summary>
    Friend Sub Pick(file As String, action As Action, ParamArray more() As Action(Of Form))
        Instance(Of MainForm)().OpenFileDialog1.FileName = file
        Answer(action, New Action(Of Form)() {AddressOf Press}.Concat(more).ToArray())
    End Sub

    ''' <summary>
    ''' Loads the profile, as Data > Profile does once the licence passes, and the cross sections.
    ''' </summary>
    Friend Function LoadData(Optional profile As String = ProfileText, Optional cross As String = CrossText) As MainForm
        Dim Main As MainForm = StartMain()
        Pick(DataFile(profile), AddressOf Load.load_longsection)
        Main.CrossSectionToolStripMenuItem.Enabled = Load.LongProfileLoadState
        Pick(DataFile(cross), AddressOf Main.CrossSectionToolStripMenuItem.PerformClick)
        Return Main
    End Function

    ''' <summary>
    ''' Both loads, then Analyze > Run with an interval of 25.
    ''' </summary>
    Friend Function Analyse() As MainForm
        Dim Main As MainForm = LoadData()
        RunAnalysis("25")
        Return Main
    End Function

    ''' <summary>
    ''' Analyze > Run, with the interval typed into IntervalForm.
    ''' </summary>
    Friend Sub RunAnalysis(text As String, ParamArray answers() As Action(Of Form))
        Instance(Of MainForm)().RunToolStripMenuItem.PerformClick()
        Dim Interval As IntervalForm = Instance(Of IntervalForm)()
        Interval.TextBox1.Text = text
        Answer(AddressOf Interval.Button1.PerformClick, answers)
    End Sub

    ''' <summary>
    ''' Raises one of a control's protected On... event methods, as the host does.
    ''' </summary>
    Friend Sub Raise(target As Control, method As String, e As EventArgs)
        Dim Found As MethodInfo = Nothing
        Dim Type As Type = target.GetType()
        While Found Is Nothing
            Found = Type.GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
            Type = Type.BaseType
        End While
        Found.Invoke(target, New Object() {e})
    End Sub

    ''' <summary>
    ''' A click on a row's header: the grid moves to that row, then raises RowHeaderMouseClick.
    ''' </summary>
    Friend Sub ClickRowHeader(grid As DataGridView, row As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(0)
        Raise(grid, "OnRowHeaderMouseClick", New DataGridViewCellMouseEventArgs(-1, row, 0, 0, Mouse(MouseButtons.Left, 0)))
    End Sub

    Friend Function Mouse(button As MouseButtons, x As Integer, Optional y As Integer = 0, Optional delta As Integer = 0) As MouseEventArgs
        Return New MouseEventArgs(button, 1, x, y, delta)
    End Function

    ''' <summary>
    ''' The picture box as the screen shows it, so that what was drawn on it can be seen.
    ''' </summary>
    Friend Function Shot(box As PictureBox) As Bitmap
        Dim Result As New Bitmap(box.Width, box.Height)
        Using g As Graphics = Graphics.FromImage(Result)
            g.CopyFromScreen(box.PointToScreen(Point.Empty), Point.Empty, box.Size)
        End Using
        Return Result
    End Function

    Friend Function CountColour(image As Bitmap, colour As Color) As Integer
        Dim Count As Integer = 0
        For x As Integer = 0 To image.Width - 1
            For y As Integer = 0 To image.Height - 1
                If image.GetPixel(x, y).ToArgb() = colour.ToArgb() Then Count += 1
            Next
        Next
        Return Count
    End Function

End Module

''' <summary>
''' Each test starts with new forms, as the program does.
''' </summary>
Public MustInherit Class UiTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each DefaultForm As PropertyInfo In Forms.GetType().GetProperties()
            DefaultForm.SetValue(Forms, Nothing)
        Next
    End Sub

End Class
