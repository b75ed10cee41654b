''' <summary>
''' Data > Profile's licence check, which stays in force: no test makes or writes a licence code.
''' </summary>
Public Class LicenseTests
    Inherits UiTest

    ''' <summary>
    ''' Returns a property of the first object a WMI query returns, or Nothing when it returns none.
    ''' The test builds the expected request code from these values for this machine.
    ''' </summary>
    Private Shared Function MachineValue(className As String, propertyName As String) As String
        For Each Found As System.Management.ManagementObject In New System.Management.ManagementObjectSearcher("select * from " & className).Get
            Return Found(propertyName)
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub DataProfile_WithoutLicence_ShowsRequestCodeAndLoadsNothing()
        ' Mono puts the licence folder and file into the current folder: a new one, with none.
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        ' With no licence file in the new folder, the check must fail.
        Dim Main As MainForm = StartMain()

        Main.LongSectionToolStripMenuItem.PerformClick()

        Dim Window As LicenseWindow = Instance(Of LicenseWindow)()
        Assert.True(Window.Visible)
        ' The request code is the fixed prefix followed by the processor ID and then the board
        ' serial.
        Assert.Equal("HS0001Road3D" & MachineValue("Win32_Processor", "ProcessorId") & MachineValue("Win32_BaseBoard", "SerialNumber"), Window.TextBox1.Text)
        Assert.Contains("Request Code", Window.Label1.Text)
        ' After the check the licence file exists but holds nothing.
        Assert.Equal("", File.ReadAllText("C:\HSPrograms\HSCaspianRoad3D.txt"))
        Assert.False(Load.LongProfileLoadState)
        Assert.Equal(0, Main.DataGridView1.Rows.Count)
        Assert.False(Main.CrossSectionToolStripMenuItem.Enabled)
    End Sub

    ''' <summary>
    ''' Sets the request code on GarroNiaRoad3dRequestLicense, has it produce the licence code and
    ''' returns that code. Because these values are shared, a refused request leaves the previous
    ''' code in place.
    ''' </summary>
    Private Shared Function LicenceCodeFor(requestCode As String) As String
        GarroNiaRoad3dRequestLicense.RequestCode_GarroNiaRoad3D = requestCode
        GarroNiaRoad3dRequestLicense.Produce_License_Code_for_GarroNiaRoad3D()
        Return GarroNiaRoad3dRequestLicense.LicenseCode_GarroNiaRoad3D
    End Function

    <Fact>
    Public Sub LicenceCode_IsUpperCaseHS0001AtMost60CharactersAndFollowsTheRequestCode()
        ' The two request codes differ only after the prefix, yet they must give different licence
        ' codes.
        Dim First As String = LicenceCodeFor("HS0001Road3DVendorA-1-2-3serial-one")
        Dim Second As String = LicenceCodeFor("HS0001Road3DVendorB-4-5-6serial-two")

        Assert.StartsWith("HS0001", First)
        Assert.Equal(First.ToUpperInvariant(), First)
        Assert.Equal(60, First.Length)
        Assert.NotEqual(First, Second)
    End Sub

    <Fact>
    Public Sub LicenceCode_RequestCodeWithoutNumberIsRefused()
        Dim Before As String = LicenceCodeFor("HS0001Road3DVendorA-1-2-3serial-one")

        ' This request code is refused with a single message box, which PressNoted presses and
        ' records.
        Answer(Sub() LicenceCodeFor("HSxy01Road3DVendorA"), AddressOf PressNoted)

        Assert.Single(Captions)
        Assert.Equal(Before, GarroNiaRoad3dRequestLicense.LicenseCode_GarroNiaRoad3D)
    End Sub

End Class
