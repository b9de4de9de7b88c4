' The licence and the device, through the Pocket PC host's stand-ins.
Public Class DeviceTests
    <Fact>
    Public Sub WithoutAStoredKeyTheLicenceIsRefused()
        Assert.False(LicenceOk())
        Assert.False(ClefOk(GetNumUser(), ""))
        ' A key is made of capitals only, so this one can never be right.
        Assert.False(ClefOk("1234567890", "abcdefghij"))
        Assert.Equal(GetNumInstall(), GetNumInstall())
    End Sub

    <Fact>
    Public Sub TheDeviceIdIsTheMachineIdInTwoHexParts()
        Dim strId As String = New DeviceID().GetDeviceIDApp()
        Dim strMachine As String = UCase(Trim(IO.File.ReadAllText("/etc/machine-id")))
        Assert.Equal(Left(strMachine, 16) & "-" & Mid(strMachine, 17, 16), strId)
    End Sub

    <Fact>
    Public Sub MyDocumentsIsTheHomeFolderWithoutPadding()
        Assert.Equal(Environment.GetEnvironmentVariable("HOME"), GetMyDocumentsDir())
    End Sub
End Class
