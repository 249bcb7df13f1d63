''' <summary>
''' The registry layer under OPOSCls. Devices live in the OPOS tree of HKEY_LOCAL_MACHINE: a device
''' is a subkey of its class key, its default value is the SO name and each other field is a string
''' value named like the field. A logical device name is a value of the class key whose data is the
''' device's key name. A value that is not there reads as the Clear value of its field.
''' </summary>
Module RegistryMdl

    ''' <summary>
    ''' Every helper below opens its subkeys from this root and wraps only those subkeys in Using
    ''' blocks, so this shared root handle is never disposed. In a 32-bit process on 64-bit Windows,
    ''' paths under SOFTWARE opened through it land in the WOW6432Node view.
    ''' </summary>
    Public ReadOnly HKEY_LOCAL_MACHINE As RegistryKey = Registry.LocalMachine

    ''' <summary>
    ''' The program's own key, which holds the printer list.
    ''' </summary>
    Public Const RegKeyTemp As String = "SOFTWARE\EasySet_OPOS_Cash\Temp"

    ''' <summary>
    ''' Returns "" for a class outside the OPOS tree, which callers take as "nothing to do".
    ''' </summary>
    Public Function GetRegSubKey(ByVal strDeviceClass As String) As String
        ' For example "Scanner" maps to SOFTWARE\OLEforRetail\ServiceOPOS\Scanner, while any other
        ' text, such as "POSPrinter", falls to Case Else and yields the empty string.
        Select Case strDeviceClass
            Case "CashDrawer", "MSR", "LineDisplay", "Scanner"
                Return "SOFTWARE\OLEforRetail\ServiceOPOS\" & strDeviceClass
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Opens the key read-only only to test for it and disposes the handle at once through Using.
    ''' OpenSubKey returns Nothing rather than throwing when the path is not there, and that Nothing
    ''' is what gives False.
    ''' </summary>
    Public Function ExistKeyName(ByVal strKey As String) As Boolean
        Using objKey As RegistryKey = HKEY_LOCAL_MACHINE.OpenSubKey(strKey)
            Return objKey IsNot Nothing
        End Using
    End Function

    Public Sub DeleteKeyName(ByVal strKey As String)
        ' DeleteSubKeyTree removes the key together with all its subkeys and values. This overload
        ' throws ArgumentException when the key does not exist, so ExistKeyName is the test to run
        ' first. The path is relative to HKEY_LOCAL_MACHINE and needs write rights there.
        HKEY_LOCAL_MACHINE.DeleteSubKeyTree(strKey)
    End Sub

    Public Sub DeleteRegValue(ByVal hKey As RegistryKey, ByVal strSubKey As String, ByVal strValueName As String)
        ' The True argument opens the key writable, which DeleteValue requires. A missing key is
        ' skipped by the Nothing check, and a missing value is skipped because throwOnMissingValue
        ' is False, so both cases do nothing.
        Using objKey As RegistryKey = hKey.OpenSubKey(strSubKey, True)
            If objKey IsNot Nothing Then objKey.DeleteValue(strValueName, False)
        End Using
    End Sub

    Public Sub SetRegStringV2(ByVal hKey As RegistryKey, ByVal strSubKey As String, ByVal strValueName As String, ByVal strValue As String)
        ' CreateSubKey opens the key writable when it exists and creates it, with any missing
        ' parents, when it does not. Because of that, no setter needs the device key to be made
        ' first.
        Using objKey As RegistryKey = hKey.CreateSubKey(strSubKey)
            ' SetValue with a String stores a REG_SZ value and rejects Nothing, so a Nothing
            ' argument is written as the empty string instead. An empty value name writes the
            ' key's unnamed default value.
            objKey.SetValue(strValueName, If(strValue, ""))
        End Using
    End Sub

    ''' <summary>
    ''' Lists the values of a key, names and data side by side. A key that is not there gives a
    ''' count of 0.
    ''' </summary>
    Public Sub GetRegEnumValueV2(ByVal hKey As RegistryKey, ByVal strSubKey As String, ByRef strNames() As String, ByRef strValues() As String, ByRef intCount As Short)
        ' Set before the key is opened so that a missing key still reports 0. In that case
        ' strNames and strValues keep whatever the caller passed in, so the count is the thing to
        ' rely on, not the arrays' lengths.
        intCount = 0
        Using objKey As RegistryKey = hKey.OpenSubKey(strSubKey)
            If objKey Is Nothing Then Exit Sub
            strNames = objKey.GetValueNames()
            ' CShort limits the count to 32767; a key with more values than that makes CShort
            ' throw an OverflowException.
            intCount = CShort(strNames.Length)
            ' ReDim sizes strValues to match strNames. With zero values, the upper bound of -1
            ' gives an empty array, and the loop below then runs no times.
            ReDim strValues(intCount - 1)
            For i As Integer = 0 To intCount - 1
                ' CStr turns each value's data into text, so a DWORD holding 9600 arrives as
                ' "9600". The entry at index i always pairs with the name at index i.
                strValues(i) = CStr(objKey.GetValue(strNames(i)))
            Next i
        End Using
    End Sub

    ''' <summary>
    ''' Shared read path behind every Get function. A missing key, caught by the Nothing check, and
    ''' a missing value, through GetValue's default argument, both come back as strDefault, so the
    ''' result cannot tell the two apart.
    ''' </summary>
    Private Function GetRegString(ByVal strKey As String, ByVal strValueName As String, ByVal strDefault As String) As String
        Using objKey As RegistryKey = HKEY_LOCAL_MACHINE.OpenSubKey(strKey)
            If objKey Is Nothing Then Return strDefault
            ' CStr also converts non-string data, so a DWORD written by another tool still reads
            ' as its decimal text and passes through CInt in the numeric getters.
            Return CStr(objKey.GetValue(strValueName, strDefault))
        End Using
    End Function

    ''' <summary>
    ''' Each Set/Get pair below uses the same literal value name in both calls. If the name is
    ''' changed on one side only, the getter silently falls back to its default.
    ''' </summary>
    Public Sub SetADKConfig(ByVal strKey As String, ByVal strADKConfig As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "ADKConfig", strADKConfig)
    End Sub

    Public Function GetADKConfig(ByVal strKey As String) As String
        ' ADKConfig is kept as opaque text. It is not parsed here, and a missing value reads as
        ' "".
        Return GetRegString(strKey, "ADKConfig", "")
    End Function

    Public Sub SetBaudrate(ByVal strKey As String, ByVal lngBaudrate As Integer)
        ' Numbers are stored as REG_SZ text, not as DWORD, because SetRegStringV2 writes only
        ' strings. For example, SetBaudrate(k, 9600) stores "9600", and GetBaudrate reads it back
        ' through CInt.
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "Baudrate", CStr(lngBaudrate))
    End Sub

    Public Function GetBaudrate(ByVal strKey As String) As Integer
        ' The "0" default keeps CInt valid when the value is missing. A value that exists but
        ' holds "" or non-numeric text makes CInt throw InvalidCastException instead.
        Return CInt(GetRegString(strKey, "Baudrate", "0"))
    End Function

    Public Sub SetBaudrateSel(ByVal strKey As String, ByVal strBaudrateSel As String)
        ' The Sel fields are stored and returned as raw text next to the numeric field of the same
        ' base name; nothing here keeps BaudrateSel and Baudrate in step.
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "BaudrateSel", strBaudrateSel)
    End Sub

    Public Function GetBaudrateSel(ByVal strKey As String) As String
        Return GetRegString(strKey, "BaudrateSel", "")
    End Function

    Public Sub SetBitLength(ByVal strKey As String, ByVal lngBitLength As Integer)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "BitLength", CStr(lngBitLength))
    End Sub

    Public Function GetBitLength(ByVal strKey As String) As Integer
        ' Same round trip as Baudrate: SetBitLength(k, 8) stores "8" and this returns 8.
        Return CInt(GetRegString(strKey, "BitLength", "0"))
    End Function

    Public Sub SetBitLengthSel(ByVal strKey As String, ByVal strBitLengthSel As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "BitLengthSel", strBitLengthSel)
    End Sub

    Public Function GetBitLengthSel(ByVal strKey As String) As String
        Return GetRegString(strKey, "BitLengthSel", "")
    End Function

    Public Sub SetBlink(ByVal strKey As String, ByVal strBlink As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "Blink", strBlink)
    End Sub

    Public Function GetBlink(ByVal strKey As String) As String
        ' This getter, together with Brightness, CharacterSet, ISO, InterCharWait, Reverse and
        ' TransmitSentinels, reads a missing value as "1". The other text fields read a missing
        ' value as "".
        Return GetRegString(strKey, "Blink", "1")
    End Function

    Public Sub SetBrightness(ByVal strKey As String, ByVal strBrightness As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "Brightness", strBrightness)
    End Sub

    Public Function GetBrightness(ByVal strKey As String) As String
        Return GetRegString(strKey, "Brightness", "1")
    End Function

    Public Sub SetCharacterSet(ByVal strKey As String, ByVal strCharacterSet As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "CharacterSet", strCharacterSet)
    End Sub

    Public Function GetCharacterSet(ByVal strKey As String) As String
        ' Returned as text even though it holds a number such as "1"; no conversion happens on
        ' either side.
        Return GetRegString(strKey, "CharacterSet", "1")
    End Function

    Public Sub SetConnectorPinNo(ByVal strKey As String, ByVal lngConnectorPinNo As Integer)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "ConnectorPinNo", CStr(lngConnectorPinNo))
    End Sub

    Public Function GetConnectorPinNo(ByVal strKey As String) As Integer
        ' Stored as text like the other integer fields: 2 becomes "2" on write and 2 again on
        ' read.
        Return CInt(GetRegString(strKey, "ConnectorPinNo", "0"))
    End Function

    Public Sub SetDescription(ByVal strKey As String, ByVal strDescription As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "Description", strDescription)
    End Sub

    Public Function GetDescription(ByVal strKey As String) As String
        ' Free text. An empty string written by a setter reads back as "", the same result a
        ' missing value gives.
        Return GetRegString(strKey, "Description", "")
    End Function

    Public Sub SetDeviceDesc(ByVal strKey As String, ByVal strDeviceDesc As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "DeviceDesc", strDeviceDesc)
    End Sub

    Public Function GetDeviceDesc(ByVal strKey As String) As String
        Return GetRegString(strKey, "DeviceDesc", "")
    End Function

    Public Sub SetDeviceName(ByVal strKey As String, ByVal strDeviceName As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "DeviceName", strDeviceName)
    End Sub

    Public Function GetDeviceName(ByVal strKey As String) As String
        Return GetRegString(strKey, "DeviceName", "")
    End Function

    Public Sub SetDriverClassGUID(ByVal strKey As String, ByVal strDriverClassGUID As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "DriverClassGUID", strDriverClassGUID)
    End Sub

    Public Function GetDriverClassGUID(ByVal strKey As String) As String
        ' The GUID is kept as plain text, braces and all, exactly as the setter received it.
        Return GetRegString(strKey, "DriverClassGUID", "")
    End Function

    Public Sub SetHandShake(ByVal strKey As String, ByVal lngHandShake As Integer)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "HandShake", CStr(lngHandShake))
    End Sub

    Public Function GetHandShake(ByVal strKey As String) As Integer
        ' A missing value gives 0 through the "0" default; a stored "1" gives 1.
        Return CInt(GetRegString(strKey, "HandShake", "0"))
    End Function

    Public Sub SetHandShakeSel(ByVal strKey As String, ByVal strHandShakeSel As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "HandShakeSel", strHandShakeSel)
    End Sub

    Public Function GetHandShakeSel(ByVal strKey As String) As String
        Return GetRegString(strKey, "HandShakeSel", "")
    End Function

    Public Sub SetISO(ByVal strKey As String, ByVal strISO As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "ISO", strISO)
    End Sub

    Public Function GetISO(ByVal strKey As String) As String
        ' Text flag with a default of "1", unlike the integer fields, which default to 0.
        Return GetRegString(strKey, "ISO", "1")
    End Function

    Public Sub SetIdleSleep(ByVal strKey As String, ByVal lngIdleSleep As Integer)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "IdleSleep", CStr(lngIdleSleep))
    End Sub

    Public Function GetIdleSleep(ByVal strKey As String) As Integer
        Return CInt(GetRegString(strKey, "IdleSleep", "0"))
    End Function

    Public Sub SetImageSleep(ByVal strKey As String, ByVal lngImageSleep As Integer)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "ImageSleep", CStr(lngImageSleep))
    End Sub

    Public Function GetImageSleep(ByVal strKey As String) As Integer
        ' Integer round trip through text, with the same CInt rules as Baudrate.
        Return CInt(GetRegString(strKey, "ImageSleep", "0"))
    End Function

    Public Sub SetInputBuf(ByVal strKey As String, ByVal lngInputBuf As Integer)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "InputBuf", CStr(lngInputBuf))
    End Sub

    Public Function GetInputBuf(ByVal strKey As String) As Integer
        Return CInt(GetRegString(strKey, "InputBuf", "0"))
    End Function

    Public Sub SetInputSleep(ByVal strKey As String, ByVal lngInputSleep As Integer)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "InputSleep", CStr(lngInputSleep))
    End Sub

    Public Function GetInputSleep(ByVal strKey As String) As Integer
        ' A stored "-1" reads back as -1, since CInt accepts a sign.
        Return CInt(GetRegString(strKey, "InputSleep", "0"))
    End Function

    Public Sub SetInterCharWait(ByVal strKey As String, ByVal strInterCharWait As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "InterCharWait", strInterCharWait)
    End Sub

    Public Function GetInterCharWait(ByVal strKey As String) As String
        Return GetRegString(strKey, "InterCharWait", "1")
    End Function

    Public Sub SetJISOne(ByVal strKey As String, ByVal strJISOne As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "JISOne", strJISOne)
    End Sub

    Public Function GetJISOne(ByVal strKey As String) As String
        ' JISOne and JISTwo read a missing value as "0" text, not as the integer 0.
        Return GetRegString(strKey, "JISOne", "0")
    End Function

    Public Sub SetJISTwo(ByVal strKey As String, ByVal strJISTwo As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "JISTwo", strJISTwo)
    End Sub

    Public Function GetJISTwo(ByVal strKey As String) As String
        Return GetRegString(strKey, "JISTwo", "0")
    End Function

    Public Sub SetOpenLevel(ByVal strKey As String, ByVal lngOpenLevel As Integer)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "OpenLevel", CStr(lngOpenLevel))
    End Sub

    Public Function GetOpenLevel(ByVal strKey As String) As Integer
        ' OpenLevel is an integer field, unlike the text flags; a missing value reads as 0.
        Return CInt(GetRegString(strKey, "OpenLevel", "0"))
    End Function

    Public Sub SetOutputBuf(ByVal strKey As String, ByVal lngOutputBuf As Integer)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "OutputBuf", CStr(lngOutputBuf))
    End Sub

    Public Function GetOutputBuf(ByVal strKey As String) As Integer
        Return CInt(GetRegString(strKey, "OutputBuf", "0"))
    End Function

    Public Sub SetParity(ByVal strKey As String, ByVal lngParity As Integer)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "Parity", CStr(lngParity))
    End Sub

    Public Function GetParity(ByVal strKey As String) As Integer
        ' Parity is numeric here, and ParitySel holds its text form separately.
        Return CInt(GetRegString(strKey, "Parity", "0"))
    End Function

    Public Sub SetParitySel(ByVal strKey As String, ByVal strParitySel As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "ParitySel", strParitySel)
    End Sub

    Public Function GetParitySel(ByVal strKey As String) As String
        Return GetRegString(strKey, "ParitySel", "")
    End Function

    Public Sub SetPid(ByVal strKey As String, ByVal strPid As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "Pid", strPid)
    End Sub

    Public Function GetPid(ByVal strKey As String) As String
        ' Vid and Pid stay text, so leading zeros or hex letters are kept exactly as written.
        Return GetRegString(strKey, "Pid", "")
    End Function

    Public Sub SetPort(ByVal strKey As String, ByVal strPort As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "Port", strPort)
    End Sub

    Public Function GetPort(ByVal strKey As String) As String
        ' Port is plain text such as "COM1" and is never converted to a number.
        Return GetRegString(strKey, "Port", "")
    End Function

    Public Sub SetPortShare(ByVal strKey As String, ByVal lngPortShare As Integer)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "PortShare", CStr(lngPortShare))
    End Sub

    Public Function GetPortShare(ByVal strKey As String) As Integer
        ' The same integer round trip as the other numeric fields.
        Return CInt(GetRegString(strKey, "PortShare", "0"))
    End Function

    Public Sub SetPulseOffTime(ByVal strKey As String, ByVal lngPulseOffTime As Integer)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "PulseOffTime", CStr(lngPulseOffTime))
    End Sub

    Public Function GetPulseOffTime(ByVal strKey As String) As Integer
        ' PulseOnTime and PulseOffTime are separate integer values, with nothing linking them.
        Return CInt(GetRegString(strKey, "PulseOffTime", "0"))
    End Function

    Public Sub SetPulseOnTime(ByVal strKey As String, ByVal lngPulseOnTime As Integer)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "PulseOnTime", CStr(lngPulseOnTime))
    End Sub

    Public Function GetPulseOnTime(ByVal strKey As String) As Integer
        Return CInt(GetRegString(strKey, "PulseOnTime", "0"))
    End Function

    Public Sub SetReverse(ByVal strKey As String, ByVal strReverse As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "Reverse", strReverse)
    End Sub

    Public Function GetReverse(ByVal strKey As String) As String
        Return GetRegString(strKey, "Reverse", "1")
    End Function

    Public Sub SetSOName(ByVal strKey As String, ByVal strSOName As String)
        ' The empty value name addresses the key's unnamed default value, the one Registry Editor
        ' shows as (Default).
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "", strSOName)
    End Sub

    Public Function GetSOName(ByVal strKey As String) As String
        ' Reads that same unnamed value. A key whose default value was never set gives "".
        Return GetRegString(strKey, "", "")
    End Function

    Public Sub SetStop(ByVal strKey As String, ByVal lngStop As Integer)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "Stop", CStr(lngStop))
    End Sub

    Public Function GetStop(ByVal strKey As String) As Integer
        ' The integer field Stop is kept separate from the text in StopSel.
        Return CInt(GetRegString(strKey, "Stop", "0"))
    End Function

    Public Sub SetStopSel(ByVal strKey As String, ByVal strStopSel As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "StopSel", strStopSel)
    End Sub

    Public Function GetStopSel(ByVal strKey As String) As String
        Return GetRegString(strKey, "StopSel", "")
    End Function

    Public Sub SetSymbolicLink(ByVal strKey As String, ByVal strSymbolicLink As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "SymbolicLink", strSymbolicLink)
    End Sub

    Public Function GetSymbolicLink(ByVal strKey As String) As String
        ' The symbolic link text is stored and returned unchanged.
        Return GetRegString(strKey, "SymbolicLink", "")
    End Function

    Public Sub SetTcpIp(ByVal strKey As String, ByVal strTcpIp As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "TcpIp", strTcpIp)
    End Sub

    Public Function GetTcpIp(ByVal strKey As String) As String
        ' TcpIp is text, so an address keeps its dots and any port suffix as written.
        Return GetRegString(strKey, "TcpIp", "")
    End Function

    Public Sub SetTimeout(ByVal strKey As String, ByVal lngTimeout As Integer)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "Timeout", CStr(lngTimeout))
    End Sub

    Public Function GetTimeout(ByVal strKey As String) As Integer
        ' Timeout follows the same text-to-integer path, so "1000" reads back as 1000.
        Return CInt(GetRegString(strKey, "Timeout", "0"))
    End Function

    Public Sub SetTransmitSentinels(ByVal strKey As String, ByVal strTransmitSentinels As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "TransmitSentinels", strTransmitSentinels)
    End Sub

    Public Function GetTransmitSentinels(ByVal strKey As String) As String
        ' Reads a missing value as "1", like the other text flags.
        Return GetRegString(strKey, "TransmitSentinels", "1")
    End Function

    Public Sub SetVersion(ByVal strKey As String, ByVal strVersion As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "Version", strVersion)
    End Sub

    Public Function GetVersion(ByVal strKey As String) As String
        ' Free text. No version format is checked on either side.
        Return GetRegString(strKey, "Version", "")
    End Function

    Public Sub SetVid(ByVal strKey As String, ByVal strVid As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "Vid", strVid)
    End Sub

    Public Function GetVid(ByVal strKey As String) As String
        Return GetRegString(strKey, "Vid", "")
    End Function

    Public Sub SetXonXoff(ByVal strKey As String, ByVal lngXonXoff As Integer)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "XonXoff", CStr(lngXonXoff))
    End Sub

    Public Function GetXonXoff(ByVal strKey As String) As Integer
        ' XonXoff is numeric, and XonXoffSel holds its text form separately.
        Return CInt(GetRegString(strKey, "XonXoff", "0"))
    End Function

    Public Sub SetXonXoffSel(ByVal strKey As String, ByVal strXonXoffSel As String)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strKey, "XonXoffSel", strXonXoffSel)
    End Sub

    Public Function GetXonXoffSel(ByVal strKey As String) As String
        ' Last of the accessor pairs; a missing value reads as "".
        Return GetRegString(strKey, "XonXoffSel", "")
    End Function

End Module
