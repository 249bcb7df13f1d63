''' <summary>
''' Checks SettingFrm, which takes its device from the shared gobjOPOS. OpenDialog and ShowDialogOf
''' set gobjOPOS before creating and showing the form, and that order is needed for the controls to
''' show that device. _cmdExecute_1 saves the edits and disposes the form, and _cmdExecute_0 saves
''' and then opens the drawer. MessageCloser closes any message boxes these steps raise and records
''' their text, so the tests run without user input. Stored results are read back with LoadDevice.
''' </summary>
Public Class SettingFrmTests
    Inherits TestBase

    <Fact>
    Public Sub TheDialogShowsASerialDrawer()
        Using frmSetting As SettingFrm = OpenDialog("StandardCashS")
            ' The title keeps a trailing space.
            Assert.Equal("StandardCashS Device Settings ", frmSetting.Text)
            Assert.Equal("StandardCashS", frmSetting.lblName(0).Text)
            Assert.Equal(10, frmSetting.cboData(0).Items.Count)
            Assert.Equal("COM1", frmSetting.cboData(0).Text)
            ' The baud list has seven entries, as many as the codes in the BaudrateSel value that
            ' Read gives, and the imported code 6 shows as "9600 bps".
            Assert.Equal(7, frmSetting.cboData(1).Items.Count)
            Assert.Equal("9600 bps", frmSetting.cboData(1).Text)
            Assert.Equal("8 bit", frmSetting.cboData(2).Text)
            Assert.Equal("DTR/DSR", frmSetting.cboData(5).Text)
            Assert.True(frmSetting.cboData(5).Visible)
            ' Text1 holds the TCP address and is hidden for a serial port.
            Assert.False(frmSetting.Text1.Visible)
            Assert.Equal("CashDrawer Settings", frmSetting._FrameName_3.Text)
            Assert.Equal("2", frmSetting.cboData(7).Text)
            Assert.Equal("100", frmSetting.txtData(4).Text)
            Assert.True(frmSetting.btnCheckDrawer.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ThePortListFollowsThePortKind()
        Using frmSetting As SettingFrm = OpenDialog("StandardCashP")
            ' A parallel device lists eight ports and hides the baud list.
            Assert.Equal(8, frmSetting.cboData(0).Items.Count)
            Assert.Equal("LPT1", frmSetting.cboData(0).Text)
            Assert.False(frmSetting.cboData(1).Visible)
        End Using
        Using frmSetting As SettingFrm = OpenDialog("StandardCashN")
            ' A network device lists only its own port and shows the address box.
            Assert.Equal({"TCP9100"}, frmSetting.cboData(0).Items.Cast(Of String))
            Assert.True(frmSetting.Text1.Visible)
            Assert.Equal("127.0.0.1", frmSetting.Text1.Text)
            Assert.False(frmSetting.cboData(1).Visible)
        End Using
        Using frmSetting As SettingFrm = OpenDialog("StandardCashG")
            ' A GPIO device shows neither the baud list nor the address box.
            Assert.Equal({"GPIO1"}, frmSetting.cboData(0).Items.Cast(Of String))
            Assert.False(frmSetting.cboData(1).Visible)
            Assert.False(frmSetting.Text1.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub TheClassFrameShowsMSRAndLineDisplayValues()
        ' The device is built by hand without an import, so nothing is in the store and the form
        ' shows only the object's fields.
        Dim objOPOS As New OPOSCls
        objOPOS.Clear()
        objOPOS.mstrDeviceClass = "MSR"
        objOPOS.mstrDeviceName = "CardS"
        objOPOS.mstrPort = "COM2"
        objOPOS.mstrJISOne = "1"
        Using frmSetting As SettingFrm = ShowDialogOf(objOPOS)
            Assert.Equal("MSR Settings", frmSetting._FrameName_3.Text)
            Assert.Equal("JIS :", frmSetting._lblName_14.Text)
            Assert.Equal("1", frmSetting.txtData(8).Text)
            ' The connector pin list and the CheckDrawer button are shown only for a cash drawer.
            Assert.False(frmSetting.cboData(7).Visible)
            Assert.False(frmSetting.btnCheckDrawer.Visible)
        End Using

        ' The same object is reused with its class changed, and the frame and labels follow the
        ' new class.
        objOPOS.mstrDeviceClass = "LineDisplay"
        objOPOS.mstrCharacterSet = "932"
        Using frmSetting As SettingFrm = ShowDialogOf(objOPOS)
            Assert.Equal("LineDisplay Settings", frmSetting._FrameName_3.Text)
            Assert.Equal("CharacterSet :", frmSetting._lblName_19.Text)
            Assert.Equal("932", frmSetting.txtData(9).Text)
            Assert.True(frmSetting.txtData(9).Visible)
        End Using
    End Sub

    <Fact>
    Public Sub OkSavesTheEditedValuesAndCloses()
        ' No Using block is needed, because OK disposes the form itself.
        Dim frmSetting As SettingFrm = OpenDialog("StandardCashS")
        frmSetting.cboData(0).Text = "COM3"
        frmSetting.cboData(1).Text = "19200 bps"
        frmSetting.cboData(6).Text = "1"
        frmSetting.txtData(5).Text = "150"
        frmSetting._cmdExecute_1.PerformClick()

        Assert.True(frmSetting.IsDisposed)
        Dim objLoaded As OPOSCls = LoadDevice("CashDrawer", "StandardCashS")
        Assert.Equal("COM3", objLoaded.mstrPort)
        ' Choosing "19200 bps" is stored as code 7.
        Assert.Equal(7, objLoaded.mlngBaudrate)
        Assert.Equal(1, objLoaded.mlngOpenLevel)
        Assert.Equal(150, objLoaded.mlngPulseOffTime)

        frmSetting = OpenDialog("StandardCashU")
        frmSetting.cboData(0).Text = "USB"
        ' A port name typed freely is kept as typed, and text that is not a number for the pin is
        ' stored as 0.
        frmSetting.cboData(7).Text = "x"
        frmSetting._cmdExecute_1.PerformClick()
        Assert.True(frmSetting.IsDisposed)
        objLoaded = LoadDevice("CashDrawer", "StandardCashU")
        Assert.Equal("USB", objLoaded.mstrPort)
        Assert.Equal(0, objLoaded.mlngConnectorPinNo)
    End Sub

    <Fact>
    Public Sub DeviceTestSavesThenOpensTheDrawer()
        Using frmSetting As SettingFrm = OpenDialog("StandardCashS"), objCloser As New MessageCloser
            frmSetting.cboData(0).Text = "COM4"
            ' The device test saves first, so the new port is in the store before the drawer is
            ' opened.
            frmSetting._cmdExecute_0.PerformClick()
            Assert.Equal({"CASH.OpenDrawer()", "DrawerOpened "}, objCloser.Messages)
            Assert.Equal("COM4", LoadDevice("CashDrawer", "StandardCashS").mstrPort)
        End Using
    End Sub

    <Fact>
    Public Sub CheckDrawerShowsCloseUntilTheDrawerIsOpened()
        Using frmSetting As SettingFrm = OpenDialog("StandardCashS"), objCloser As New MessageCloser
            frmSetting.btnCheckDrawer.PerformClick()
            ' Until the device test opens the drawer, the check reports CLOSE.
            Assert.Equal("CheckDrawer[CLOSE]", frmSetting.btnCheckDrawer.Text)
            frmSetting._cmdExecute_0.PerformClick()
            frmSetting.btnCheckDrawer.PerformClick()
            Assert.Equal("CheckDrawer[OPEN]", frmSetting.btnCheckDrawer.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CheckDrawerShowsCloseForADeviceTheControlCannotFind()
        Using frmSetting As SettingFrm = OpenDialog("StandardCashS"), objCloser As New MessageCloser
            frmSetting._cmdExecute_0.PerformClick()
            ' The key is deleted after the drawer was opened, and the check then reports CLOSE
            ' instead of failing.
            Call DeleteKeyName(CashDrawerKey & "\StandardCashS")
            frmSetting.btnCheckDrawer.PerformClick()
            Assert.Equal("CheckDrawer[CLOSE]", frmSetting.btnCheckDrawer.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PulseTimesOutOfRangeAreSetBackTo100()
        Using frmSetting As SettingFrm = OpenDialog("StandardCashS"), objCloser As New MessageCloser
            ' 300 is outside 0–255, so the range message appears and the box is reset to 100 as
            ' soon as the text changes. 150 raises no message.
            frmSetting.txtData(4).Text = "300"
            frmSetting.txtData(5).Text = "150"
            Assert.Equal({"Range : 0 ≤ t1 ≤ 255, Default = 100"}, objCloser.Messages)
            Assert.Equal("100", frmSetting.txtData(4).Text)
            frmSetting._cmdExecute_1.PerformClick()
        End Using
        Dim objLoaded As OPOSCls = LoadDevice("CashDrawer", "StandardCashS")
        Assert.Equal(100, objLoaded.mlngPulseOnTime)
        Assert.Equal(150, objLoaded.mlngPulseOffTime)
    End Sub

End Class
