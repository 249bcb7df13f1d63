''' <summary>
''' AttachUsbDevices writes lines of hardware ID and class to a file named by USB_DEVICES, and
''' OPOSCls counts and builds device paths from them.
''' </summary>
Public Class UsbTests
    Inherits TestBase

    Private Const PrintClass As String = "{28D78FAD-5A12-11D1-AE5B-0000F803A8C2}"

    <Fact>
    Public Sub AttachedDevicesAreCountedAndFoundThreeWays()
        Dim objOPOS As New OPOSCls
        ' With no file attached, all three counts are 0.
        Assert.Equal(0, objOPOS.NumberofDevicesV3(PrintClass))
        Assert.Equal(0, objOPOS.NumberofDevices())
        Assert.Equal(0, objOPOS.NumberofDevicesV2())

        AttachUsbDevices("USB\VID_0483&PID_A036\0001 " & PrintClass,
                         "USB\VID_1234&PID_0001\0002 " & PrintClass,
                         "USB\VID_067B&PID_2305\0003 " & PrintClass,
                         "USB\VID_0483&PID_A049\0004 {A5DCBF10-6530-11D2-901F-00C04FB951ED}",
                         "USB\VID_0483&PID_A319\0005 {A5DCBF10-6530-11D2-901F-00C04FB951ED}")
        ' V3 counts only lines of the given class, three of five. The path is lowercased, with "#"
        ' for "\" and the class appended.
        Assert.Equal(3, objOPOS.NumberofDevicesV3(PrintClass))
        Assert.Equal("\\?\usb#vid_1234&pid_0001#0002#{28d78fad-5a12-11d1-ae5b-0000f803a8c2}", objOPOS.GetDeviceIDV3(PrintClass, 1))
        ' NumberofDevices counts two of the three PrintClass lines, skipping VID 1234, and keeps
        ' their order.
        Assert.Equal(2, objOPOS.NumberofDevices())
        Assert.Equal("\\?\usb#vid_0483&pid_a036#0001#{28d78fad-5a12-11d1-ae5b-0000f803a8c2}", objOPOS.GetDeviceID(0))
        Assert.Equal("\\?\usb#vid_067b&pid_2305#0003#{28d78fad-5a12-11d1-ae5b-0000f803a8c2}", objOPOS.GetDeviceID(1))
        ' V2 counts four, every line but the VID 1234 one, across both classes.
        Assert.Equal(4, objOPOS.NumberofDevicesV2())
    End Sub

    <Fact>
    Public Sub TheDialogListsAttachedDevicesAndOkSavesTheChosenPath()
        ' Two devices with the same IDs are listed as USB001 and USB002 in order, and OK stores
        ' the chosen port with its device path.
        AttachUsbDevices("USB\VID_0483&PID_A036\0001 " & PrintClass, "USB\VID_0483&PID_A036\0002 " & PrintClass)
        Dim frmSetting As SettingFrm = OpenDialog("StandardCashU")
        Assert.Equal({"USB001", "USB002"}, frmSetting.cboData(0).Items.Cast(Of String))
        Assert.False(frmSetting.cboData(1).Visible)
        frmSetting.cboData(0).Text = "USB002"
        frmSetting._cmdExecute_1.PerformClick()

        Dim objLoaded As OPOSCls = LoadDevice("CashDrawer", "StandardCashU")
        Assert.Equal("USB002", objLoaded.mstrPort)
        Assert.Equal("\\?\usb#vid_0483&pid_a036#0002#{28d78fad-5a12-11d1-ae5b-0000f803a8c2}", objLoaded.mstrSymbolicLink)
    End Sub

End Class
