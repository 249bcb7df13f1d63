''' <summary>
''' Checks OPOSCls against the shipped setup file and the registry store that TestBase empties
''' before each test. Read imports one device name from the setup file and saves it under a key of
''' its class, and LoadDevice reads that key back through Load, so most tests pair the two to prove
''' a value was stored. Logical device names are values on the class key whose data is the device
''' key name, and AddLDN, RenameLDN, RemoveLDN, RenameKey and Remove are checked to keep those
''' values consistent. ListPrinter and GetListPrinter are checked as a pair.
''' </summary>
Public Class OPOSClsTests
    Inherits TestBase

    <Fact>
    Public Sub ReadImportsTheDeviceAndSavesItUnderAFreeKeyName()
        Dim objOPOS As New OPOSCls
        ' The first import finds the key name free and keeps the device name as it is.
        objOPOS.Read(SetupFile, "StandardCashS")
        Assert.Equal("CashDrawer", objOPOS.mstrDeviceClass)
        Assert.Equal("COM1", objOPOS.mstrPort)
        Assert.Equal(6, objOPOS.mlngBaudrate)
        Assert.Equal("4,5,6,7,8,9,10", objOPOS.mstrBaudrateSel)
        Assert.Equal(100, objOPOS.mlngPulseOnTime)
        ' mstrSOName is asserted only through LoadDevice, which shows Read has already written the
        ' device to the store.
        Assert.Equal("StandardCash.CashDrawer", LoadDevice("CashDrawer", "StandardCashS").mstrSOName)

        ' Earlier imports stay in the store within one test, so each further Read of the same name
        ' takes the next free suffix: _2, then _3.
        objOPOS.Read(SetupFile, "StandardCashS")
        Assert.Equal("StandardCashS_2", objOPOS.mstrKeyName)
        objOPOS.Read(SetupFile, "StandardCashS")
        Assert.Equal("StandardCashS_3", objOPOS.mstrKeyName)
    End Sub

    <Fact>
    Public Sub EachDeviceTypeReadsItsOwnSection()
        Dim objOPOS As New OPOSCls
        ' The four device names give an LPT, a USB, a TCP and a GPIO port, each with fields of its
        ' own kind.
        objOPOS.Read(SetupFile, "StandardCashP")
        Assert.Equal("LPT1", objOPOS.mstrPort)

        objOPOS.Read(SetupFile, "StandardCashU")
        Assert.Equal("USB001", objOPOS.mstrPort)
        Assert.Equal("{28D78FAD-5A12-11D1-AE5B-0000F803A8C2}", objOPOS.mstrDriverClassGUID)
        Assert.Equal("0483", objOPOS.mstrVid)
        Assert.Equal("A036", objOPOS.mstrPid)

        objOPOS.Read(SetupFile, "StandardCashN")
        Assert.Equal("TCP9100", objOPOS.mstrPort)
        Assert.Equal("127.0.0.1", objOPOS.mstrTcpIp)
        ' The USB read just before set mstrVid to "0483", so an empty value here shows Read clears
        ' fields the new section does not set.
        Assert.Equal("", objOPOS.mstrVid)

        objOPOS.Read(SetupFile, "StandardCashG")
        Assert.Equal("GPIO1", objOPOS.mstrPort)
        Assert.Equal(4096, objOPOS.mlngInputBuf)
        Assert.Equal(100, objOPOS.mlngPulseOffTime)
        ' Likewise the TCP address from the previous read is cleared.
        Assert.Equal("", objOPOS.mstrTcpIp)
    End Sub

    <Fact>
    Public Sub ClassValuesAreReadForTheirClassAndMissingKeysGiveClearValues()
        ' A temporary setup file lets the test pick exactly which keys each section holds.
        Dim strFile As String = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(strFile, {"[Network]", "DeviceName=CardN", "DeviceClass=MSR", "ISO=0", "PulseOnTime=50",
                                        "[Serial]", "DeviceName=PoleS", "DeviceClass=LineDisplay", "Brightness=4",
                                        "[GPIO]", "DeviceName=CardG", "DeviceClass=MSR", "ISO=0"})
        Dim objOPOS As New OPOSCls
        ' JISTwo and TransmitSentinels are absent from the file but come back as "0" and "1".
        ' PulseOnTime=50 is present but reads as 0, so it is not taken for an MSR device.
        objOPOS.Read(strFile, "CardN")
        Assert.Equal("0", objOPOS.mstrISO)
        Assert.Equal("0", objOPOS.mstrJISTwo)
        Assert.Equal("1", objOPOS.mstrTransmitSentinels)
        Assert.Equal(0, objOPOS.mlngPulseOnTime)

        objOPOS.Read(strFile, "PoleS")
        Assert.Equal("4", objOPOS.mstrBrightness)
        Assert.Equal("1", objOPOS.mstrBlink)
        ' The device is saved under the LineDisplay class key, not under CashDrawer.
        Assert.Equal("4", LoadDevice("LineDisplay", "PoleS").mstrBrightness)

        ' The file gives ISO=0 in the GPIO section, yet the read gives "1", and the baud rate
        ' stays 0.
        objOPOS.Read(strFile, "CardG")
        Assert.Equal("1", objOPOS.mstrISO)
        Assert.Equal(0, objOPOS.mlngBaudrate)
    End Sub

    <Fact>
    Public Sub LoadGivesBackWhatSaveWroteAndClearValuesForMissingOnes()
        Dim objOPOS As New OPOSCls
        objOPOS.Read(SetupFile, "StandardCashN")
        objOPOS.mlngPulseOnTime = 40
        objOPOS.mstrTcpIp = "127.0.0.2"
        ' After the save, one stored value is deleted by hand so the load must fall back for a
        ' missing value.
        objOPOS.Save(False)
        Call DeleteRegValue(HKEY_LOCAL_MACHINE, CashDrawerKey & "\StandardCashN", "Timeout")

        Dim objLoaded As OPOSCls = LoadDevice("CashDrawer", "StandardCashN")
        Assert.Equal("StandardCashN", objLoaded.mstrDeviceName)
        Assert.Equal("TCP9100", objLoaded.mstrPort)
        Assert.Equal(40, objLoaded.mlngPulseOnTime)
        Assert.Equal("127.0.0.2", objLoaded.mstrTcpIp)
        Assert.Equal(4096, objLoaded.mlngInputBuf)
        ' A value missing from the key loads as 0 rather than failing.
        Assert.Equal(0, objLoaded.mlngTimeout)
    End Sub

    <Fact>
    Public Sub LogicalDeviceNamesAreAddedListedRenamedAndRemoved()
        Dim objOPOS As New OPOSCls
        objOPOS.Read(SetupFile, "StandardCashS")
        ' Both adds succeed, and the later rename and remove leave only "Front", whose data is the
        ' device key name.
        Assert.True(objOPOS.AddLDN("Drawer1"))
        Assert.True(objOPOS.AddLDN("Drawer2"))
        Assert.True(objOPOS.RenameLDN("Drawer2", "Front"))
        objOPOS.RemoveLDN("Drawer1")

        Dim strNames() As String
        Dim strValues() As String
        Dim intCount As Short
        objOPOS.GetLDN(strNames, strValues, intCount)
        Assert.Equal(1, intCount)
        Assert.Equal("Front", strNames(0))
        Assert.Equal("StandardCashS", strValues(0))

        ' With the class switched to POSPrinter, where nothing has been imported, both calls
        ' return False.
        objOPOS.mstrDeviceClass = "POSPrinter"
        Assert.False(objOPOS.AddLDN("Drawer1"))
        Assert.False(objOPOS.RenameLDN("Front", "Back"))
    End Sub

    ''' <summary>
    ''' Imports StandardCashP, named "Slip", and returns StandardCashS, named "Till".
    ''' </summary>
    Private Function ImportTwoDrawersWithNames() As OPOSCls
        ' Two devices with one name each let later tests check that only the names of the device
        ' acted on change.
        Dim objOther As New OPOSCls
        objOther.Read(SetupFile, "StandardCashP")
        objOther.AddLDN("Slip")
        Dim objOPOS As New OPOSCls
        objOPOS.Read(SetupFile, "StandardCashS")
        objOPOS.AddLDN("Till")
        Return objOPOS
    End Function

    <Fact>
    Public Sub RenameKeyMovesTheDeviceAndItsLogicalNames()
        Dim objOPOS As OPOSCls = ImportTwoDrawersWithNames()

        ' The key moves and every logical name pointing at it is rewritten, while "Slip", which
        ' points elsewhere, is untouched.
        objOPOS.RenameKey("Counter")

        Assert.False(ExistKeyName(CashDrawerKey & "\StandardCashS"))
        Assert.Equal("COM1", LoadDevice("CashDrawer", "Counter").mstrPort)
        Dim objKey As RegistryKey = HKEY_LOCAL_MACHINE.OpenSubKey(CashDrawerKey)
        Assert.Equal("Counter", objKey.GetValue("Till"))
        Assert.Equal("StandardCashP", objKey.GetValue("Slip"))

        ' Renaming onto a key name already taken gets the next free suffix, and "Till" follows the
        ' new name.
        objOPOS.RenameKey("StandardCashP")
        Assert.Equal("StandardCashP_2", objOPOS.mstrKeyName)
        objKey = HKEY_LOCAL_MACHINE.OpenSubKey(CashDrawerKey)
        Assert.Equal("StandardCashP_2", objKey.GetValue("Till"))
        Assert.Equal("StandardCashP", objKey.GetValue("Slip"))
    End Sub

    <Fact>
    Public Sub RemoveDeletesTheDeviceAndOnlyItsLogicalNames()
        Dim objOPOS As OPOSCls = ImportTwoDrawersWithNames()

        ' Remove deletes the key and clears mstrKeyName, and drops only the logical names that
        ' pointed at it.
        objOPOS.Remove()

        Assert.False(ExistKeyName(CashDrawerKey & "\StandardCashS"))
        Assert.Equal("", objOPOS.mstrKeyName)
        Dim objKey As RegistryKey = HKEY_LOCAL_MACHINE.OpenSubKey(CashDrawerKey)
        Assert.Equal({"Slip"}, objKey.GetValueNames())
        Assert.True(ExistKeyName(CashDrawerKey & "\StandardCashP"))
    End Sub

    <Fact>
    Public Sub ListPrinterKeepsThePrintersThatGetListPrinterLists()
        Dim objOPOS As New OPOSCls
        Dim strNames() As String
        Dim strValues() As String
        Dim intCount As Short
        objOPOS.GetListPrinter(strNames, strValues, intCount)
        ' With the store empty, the count is 0.
        Assert.Equal(0, intCount)

        Assert.True(objOPOS.ListPrinter("Printer1", "Receipt"))
        Assert.True(objOPOS.ListPrinter("Printer2", "Slip"))
        objOPOS.GetListPrinter(strNames, strValues, intCount)
        Assert.Equal(2, intCount)
        ' The lookup goes through IndexOf, so the test does not depend on the order in which names
        ' are listed.
        Assert.Equal("Slip", strValues(Array.IndexOf(strNames, "Printer2")))
    End Sub

End Class
