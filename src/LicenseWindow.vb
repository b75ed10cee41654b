''' <summary>
''' Shown by Data > Profile when the licence file does not hold the licence code. MainForm writes
''' the message into Label1 and the request code into TextBox1, which is read-only so it can be
''' copied.
''' </summary>
Public Class LicenseWindow

End Class
