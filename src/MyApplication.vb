Namespace My
    ' The application framework starts the program with MainForm.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Road3D_Set_Out.MainForm
        End Sub
    End Class
End Namespace
