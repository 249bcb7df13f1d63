''' <summary>
''' Runs Main with the setup file and a device name, as from the command line. A timer checks the
''' open forms every 100 ms, records the dialog's title and name, then closes it. Main returns only
''' after the dialog closes, which lets the test check the imported device.
''' </summary>
Public Class StartTests
    Inherits TestBase

    <Fact>
    Public Sub MainImportsTheDeviceAndOpensItsDialog()
        Dim strTitle As String = Nothing
        Dim strName As String = Nothing
        Using objTimer As New Timer With {.Interval = 100}
            AddHandler objTimer.Tick,
                Sub()
                    Dim frmSetting As SettingFrm = Application.OpenForms.OfType(Of SettingFrm)().FirstOrDefault()
                    ' The handler exits until the dialog exists.
                    If frmSetting Is Nothing Then Exit Sub
                    objTimer.Stop()
                    strTitle = frmSetting.Text
                    strName = frmSetting.lblName(0).Text
                    frmSetting.Close()
                End Sub
            objTimer.Start()
            MainMdl.Main({SetupFile, "StandardCashN"})
        End Using

        Assert.Equal("StandardCashN Device Settings ", strTitle)
        Assert.Equal("StandardCashN", strName)
        Assert.Equal("127.0.0.1", LoadDevice("CashDrawer", "StandardCashN").mstrTcpIp)
    End Sub

End Class
