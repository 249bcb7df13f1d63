' Holds one point-of-sale device's settings as public fields and moves them between a per-device
' settings source and the registry. Read picks a family of reader functions from the last
' character of a device type, fills the fields and then calls Save(True) to create a fresh
' registry key. Load fills the fields from an existing key, and Save writes them back. The
' registry holds a subkey per device class, found through GetRegSubKey. That subkey contains one
' subkey per device key name, plus string values that map logical device names (LDNs) to those key
' names. The AddLDN, RenameLDN, RenameKey and Remove methods keep these values consistent.
' Separate functions count or locate attached USB devices whose IDs match a fixed set of VID/PID
' pairs, using SetupAPI, WMI or the PBUTIL helpers.
Option Strict Off
Option Explicit On
Friend Class OPOSCls
    ''' <summary>
    ''' Leaf name of this device's subkey under the class subkey. Save(True) and RenameKey may
    ''' rewrite it to a suffixed form such as "Name_2".
    ''' </summary>
    Public mstrKeyName As String
	Public mstrDeviceClass As String
	Public mstrDeviceName As String
	Public mstrDeviceDesc As String
	Public mstrDriverClassGUID As String
	Public mstrSOName As String
	Public mstrADKConfig As String
	Public mstrTcpIp As String
	Public mstrPort As String
	Public mstrVid As String
	Public mstrPid As String
	Public mstrSymbolicLink As String
	
	''' <summary>
	''' Serial settings held as integers. Every Read branch fills them, Load reads them back and
	''' Save writes them.
	''' </summary>
	Public mlngBaudrate As Integer
	Public mlngBitLength As Integer
	Public mlngParity As Integer
	Public mlngStop As Integer
	Public mlngXonXoff As Integer
	Public mlngHandShake As Integer
	Public mlngInputBuf As Integer
	Public mlngOutputBuf As Integer
	Public mlngTimeout As Integer
	Public mlngPortShare As Integer
	
	''' <summary>
	''' These "Sel" values are kept as strings and are read and written separately from the Integer
	''' fields of the same names above.
	''' </summary>
	Public mstrBaudrateSel As String
	Public mstrBitLengthSel As String
	Public mstrParitySel As String
	Public mstrStopSel As String
	Public mstrXonXoffSel As String
	Public mstrHandShakeSel As String
	
	''' <summary>
	''' These MSR values are read and written only when mstrDeviceClass is "MSR"; otherwise they
	''' keep the defaults set in Clear.
	''' </summary>
	Public mstrISO As String
	Public mstrJISOne As String
	Public mstrJISTwo As String
	Public mstrTransmitSentinels As String
	
	''' <summary>
	''' These LineDisplay values are read and written only when mstrDeviceClass is "LineDisplay".
	''' </summary>
	Public mstrBrightness As String
	Public mstrBlink As String
	Public mstrInterCharWait As String
	Public mstrReverse As String
	Public mstrCharacterSet As String
	
	''' <summary>
	''' Sleep values are read and saved for every device class, not just one.
	''' </summary>
	Public mlngIdleSleep As Integer
	Public mlngInputSleep As Integer
	Public mlngImageSleep As Integer
	
	''' <summary>
	''' These CashDrawer values are read and written only when mstrDeviceClass is "CashDrawer".
	''' </summary>
	Public mlngPulseOnTime As Integer
	Public mlngPulseOffTime As Integer
	Public mlngConnectorPinNo As Integer
	Public mlngOpenLevel As Integer
	
	''' <summary>
	''' In Read these come from ReadDescription and ReadVersion keyed by the device class, not from
	''' the settings file; Load takes them from the registry.
	''' </summary>
	Public mstrDescription As String
	Public mstrVersion As String

    ''' <summary>
    ''' Resets every field to its default. Read and Load call this first, so any field their branch
    ''' does not read keeps the value set here.
    ''' </summary>
    Public Sub Clear()
        mstrKeyName = ""
        mstrDeviceClass = ""
        mstrDeviceName = ""
        mstrDeviceDesc = ""
        mstrDriverClassGUID = ""
        mstrSOName = ""
        mstrADKConfig = ""
        mstrTcpIp = ""
        mstrPort = ""
        mstrVid = ""
        mstrPid = ""
        mstrSymbolicLink = ""

        mlngBaudrate = 0
        mlngBitLength = 0
        mlngParity = 0
        mlngStop = 0
        mlngXonXoff = 0
        mlngHandShake = 0
        mlngInputBuf = 0
        mlngOutputBuf = 0
        mlngTimeout = 0
        mlngPortShare = 0

        mstrBaudrateSel = ""
        mstrBitLengthSel = ""
        mstrParitySel = ""
        mstrStopSel = ""
        mstrXonXoffSel = ""
        mstrHandShakeSel = ""

        ' The MSR and LineDisplay fields get "1" or "0" rather than empty strings. Save writes
        ' them for those classes even when no reader filled them, for example an MSR device read
        ' through the "G" branch.
        mstrISO = "1"
        mstrJISOne = "0"
        mstrJISTwo = "0"
        mstrTransmitSentinels = "1"

        mstrBrightness = "1"
        mstrBlink = "1"
        mstrInterCharWait = "1"
        mstrReverse = "1"
        mstrCharacterSet = "1"

        mlngIdleSleep = 0
        mlngInputSleep = 0
        mlngImageSleep = 0

        mlngPulseOnTime = 0
        mlngPulseOffTime = 0
        mlngConnectorPinNo = 0
        mlngOpenLevel = 0

        mstrDescription = ""
        mstrVersion = ""
    End Sub

    ''' <summary>
    ''' Walks the present device interfaces of one fixed interface class and keeps only those whose
    ''' path holds one of four VID/PID pairs. It returns the path of the match at zero-based
    ''' position Index. For example, with matches at interfaces 0 and 3, Index 1 returns the path of
    ''' interface 3. It returns "" when there are fewer matches and Nothing when the device list
    ''' cannot be opened.
    ''' </summary>
    Public Function GetDeviceID(ByVal Index As Integer) As String

        Dim guid As Guid
        ' Data4 is an array field, so it must be allocated as 8 bytes before its elements can be
        ' set.
        guid.Data4 = New Byte(7) {}

        guid.Data1 = &H28D78FAD
        guid.Data2 = &H5A12
        guid.Data3 = &H11D1
        guid.Data4(0) = &HAE
        guid.Data4(1) = &H5B
        guid.Data4(2) = &H0
        guid.Data4(3) = &H0
        guid.Data4(4) = &HF8
        guid.Data4(5) = &H3
        guid.Data4(6) = &HA8
        guid.Data4(7) = &HC2

        ' The flags restrict the list to devices that are present and that expose this interface
        ' class.
        Dim hDevInfo As IntPtr = SetupDiGetClassDevs(guid, IntPtr.Zero, IntPtr.Zero, DIGCF_PRESENT Or DIGCF_DEVICEINTERFACE)
        If hDevInfo = INVALID_HANDLE_VALUE Then

            Return Nothing

        End If
        ' intCnt is the enumeration position of every interface and is passed to
        ' SetupDiEnumDeviceInterfaces, while intChk counts only matching interfaces and is
        ' compared with Index.
        Dim ret As Integer
        Dim intCnt As Integer = 0
        Dim intChk As Integer = 0
        Dim blnMoreData As Boolean = True
        Dim oDeviceInfo As New SP_DEVINFO_DATA
        oDeviceInfo.ClassGuid.Data4 = New Byte(7) {}
        Dim oInterfaceData As New SP_DEVICE_INTERFACE_DATA
        oInterfaceData.InterfaceGuid.Data4 = New Byte(7) {}
        Dim oDetailData As New SP_DEVICE_INTERFACE_DETAIL_DATA
        Dim oRequiredSize As Integer

        While blnMoreData

            Dim strDevicePath As String
            Dim iRet As Integer = 0
            ' cbSize must hold the structure size before each enumeration call, or the call
            ' rejects the structure.
            oInterfaceData.cbSize = Len(oInterfaceData)
            ret = SetupDiEnumDeviceInterfaces(hDevInfo, Nothing, guid, intCnt, oInterfaceData)
            blnMoreData = (ret <> 0)
            ' The end of the list fails with ERROR_NO_MORE_ITEMS, the ordinary exit.
            If Not blnMoreData Then

                ' Any failure other than the normal end of the list is shown in a message box, and
                ' the loop still ends.
                If Err.LastDllError <> ERROR_NO_MORE_ITEMS Then MsgBox(Err.LastDllError.ToString())

            Else

                ' This first detail call passes no output buffer; it runs only to learn the
                ' required size in oRequiredSize, so its return value is ignored.
                ret = SetupDiGetDeviceInterfaceDetail(hDevInfo, oInterfaceData, Nothing, oDetailData.cbSize, oRequiredSize, Nothing)
                Dim intSize As Integer = oRequiredSize
                oDetailData.cbSize = 5
                oRequiredSize = 0
                ' This second call, given the size learned above, fills oDetailData.DevicePath.
                ret = SetupDiGetDeviceInterfaceDetail(hDevInfo, oInterfaceData, oDetailData, intSize, oRequiredSize, Nothing)
                ' The path is cut at its first null character so that the buffer's trailing
                ' padding is dropped.
                iRet = InStr(oDetailData.DevicePath, Chr(0)) - 1

                strDevicePath = IIf(iRet, Mid(oDetailData.DevicePath, 1, iRet), oDetailData.DevicePath)

                Dim strMatch As String = UCase(Mid(strDevicePath, 9, 17))
                ' CompareMethod.Text compares without regard to case, so the lowercase "a319"
                ' still matches an uppercased path.
                If StrComp("VID_0483&PID_A036", strMatch, CompareMethod.Text) = 0 Or StrComp("VID_0483&PID_A049", strMatch, CompareMethod.Text) = 0 Or StrComp("VID_0483&PID_a319", strMatch, CompareMethod.Text) = 0 Or StrComp("VID_067B&PID_2305", strMatch, CompareMethod.Text) = 0 Then
                    ' Index is zero-based: the first match is returned when Index is 0.
                    If intChk = Index Then

                        ' The device list is released on both return paths, here and after the
                        ' loop.
                        SetupDiDestroyDeviceInfoList(hDevInfo)
                        Return strDevicePath

                    Else

                        intChk = intChk + 1

                    End If
                End If
                ' intCnt advances whether or not the interface matched, so that the next
                ' enumeration call asks for the next interface.
                intCnt = intCnt + 1

            End If

        End While

        Call SetupDiDestroyDeviceInfoList(hDevInfo)
        Return ""

    End Function

    ''' <summary>
    ''' Uses a two-call buffer pattern. The first PBUTIL_GetDeviceID call, with size 0 and no
    ''' buffer, returns the needed length. A blank string of that length is then filled by the
    ''' second call and returned without trimming.
    ''' </summary>
    Public Function GetDeviceIDV3(ByVal DriverClassGUID As String, ByVal Index As Integer) As String

        Dim strDeviceId As String
        Dim intBufSize As Integer
        intBufSize = PBUTIL_GetDeviceID(DriverClassGUID, Index, 0, Nothing)
        strDeviceId = Space(intBufSize)
        PBUTIL_GetDeviceID(DriverClassGUID, Index, intBufSize, strDeviceId)

        Return strDeviceId

    End Function

    ''' <summary>
    ''' Counts present device instances, using the same interface class as GetDeviceID, whose
    ''' instance ID starts with one of four USB VID/PID prefixes. When the list cannot be opened it
    ''' returns INVALID_HANDLE_VALUE in place of a count, so callers must tell that value apart from
    ''' a real count.
    ''' </summary>
    Public Function NumberofDevices() As Integer

        Dim guid As Guid
        guid.Data4 = New Byte(7) {}

        guid.Data1 = &H28D78FAD
        guid.Data2 = &H5A12
        guid.Data3 = &H11D1
        guid.Data4(0) = &HAE
        guid.Data4(1) = &H5B
        guid.Data4(2) = &H0
        guid.Data4(3) = &H0
        guid.Data4(4) = &HF8
        guid.Data4(5) = &H3
        guid.Data4(6) = &HA8
        guid.Data4(7) = &HC2

        ' The list handle is held as a Long here and passed in that form to the later SetupAPI
        ' calls.
        Dim lDeviceInfo As Long = CLng(SetupDiGetClassDevs(guid, vbNullString, 0, DIGCF_PRESENT Or DIGCF_DEVICEINTERFACE))
        Dim oDeviceInfo As SP_DEVINFO_DATA
        If lDeviceInfo = INVALID_HANDLE_VALUE Then

            Return INVALID_HANDLE_VALUE

        End If
        Dim lCnt As Integer
        Dim ret As Integer
        Dim lCntMatch As Integer = 0
        Dim strDeviceId As String
        Dim strMatch As String

        Dim blnMoreData As Boolean = True
        ' cbSize is set once, and the same structure is reused for each SetupDiEnumDeviceInfo
        ' call.
        oDeviceInfo.cbSize = Len(oDeviceInfo)
        While blnMoreData
            Dim lRequiredSize As Integer = 0
            ret = SetupDiEnumDeviceInfo(lDeviceInfo, lCnt, oDeviceInfo)
            blnMoreData = (ret <> 0)
            If blnMoreData Then

                ' A 260-character buffer receives the instance ID, and its length is passed as the
                ' buffer size.
                strDeviceId = Space(260)
                ret = SetupDiGetDeviceInstanceId(lDeviceInfo, oDeviceInfo, strDeviceId, Len(strDeviceId), lRequiredSize)
                If ret Then

                    ' The 21-character prefix covers "USB\" (4), "VID_xxxx" (8), "&" (1) and
                    ' "PID_yyyy" (8): 4 + 8 + 1 + 8 = 21.
                    strMatch = Left(strDeviceId, 21)

                    If StrComp("USB\VID_0483&PID_A036", strMatch, CompareMethod.Text) = 0 Or StrComp("USB\VID_0483&PID_A049", strMatch, CompareMethod.Text) = 0 Or StrComp("USB\VID_0483&PID_A319", strMatch, CompareMethod.Text) = 0 Or StrComp("USB\VID_067B&PID_2305", strMatch, CompareMethod.Text) = 0 Then
                        lCntMatch = lCntMatch + 1
                    End If

                End If

            End If

            ' lCnt starts at the Integer default of 0 and advances on every pass. The loop stops
            ' at the first index for which SetupDiEnumDeviceInfo fails.
            lCnt = lCnt + 1

        End While

        Call SetupDiDestroyDeviceInfoList(lDeviceInfo)
        Return lCntMatch

    End Function

    ''' <summary>
    ''' Counts USB devices through a WMI query over all Plug and Play entities instead of SetupAPI.
    ''' Any exception ends the count and returns the matches found so far, which is 0 if the query
    ''' itself fails.
    ''' </summary>
    Public Function NumberofDevicesV2() As Integer
        Dim intResult As Integer = 0
        Try
            Dim objWMIService As New Management.ManagementObjectSearcher("SELECT * From Win32_PnPEntity")

            Dim objItems As Management.ManagementObjectCollection = objWMIService.Get()
            Dim objItem As Management.ManagementObject
            Dim strDeviceName As String
            For Each objItem In objItems
                strDeviceName = CStr(objItem("Caption"))
                Dim strDeviceID As String = CStr(objItem("DeviceID"))
                ' WMI object paths escape backslashes, so a DeviceID that begins "USB\" shows up
                ' as "USB\\" in the path string. CompareMethod.Binary makes this test
                ' case-sensitive.
                If InStr(objItem.Path.ToString(), "USB\\", CompareMethod.Binary) Then
                    ' InStr finds the prefix anywhere in the DeviceID, whereas NumberofDevices
                    ' tests only its first 21 characters.
                    If InStr(strDeviceID, "USB\VID_0483&PID_A036", CompareMethod.Text) <> 0 Or InStr(strDeviceID, "USB\VID_0483&PID_A049", CompareMethod.Text) <> 0 Or InStr(strDeviceID, "USB\VID_0483&PID_A319", CompareMethod.Text) <> 0 Or InStr(strDeviceID, "USB\VID_067B&PID_2305", CompareMethod.Text) <> 0 Then
                        intResult = intResult + 1
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
        Return intResult

    End Function

    ''' <summary>
    ''' Passes the interface class GUID string straight to PBUTIL_NumberofDevices and returns its
    ''' count unchanged.
    ''' </summary>
    Public Function NumberofDevicesV3(ByVal guid As String) As Integer

        Return PBUTIL_NumberofDevices(guid)

    End Function

    ''' <summary>
    ''' Fills the fields from strFileName using one reader family chosen by the last character of
    ''' strDeviceType: "S", "P", "U", "N" or "G". It then saves them under a new registry key. Any
    ''' other final character reads nothing, but Save(True) still runs with the cleared fields.
    ''' </summary>
    Public Sub Read(ByVal strFileName As String, ByVal strDeviceType As String)

        Clear()

        Dim strCheck As String
        ' This takes just the last character of strDeviceType: "xxxS" gives "S", and an empty
        ' strDeviceType gives "".
        strCheck = Right(strDeviceType, 1)

        If strCheck = "S" Then

            ' The key name is set from the same value as the device name. Save(True) at the end
            ' may add a "_2", "_3", and so on suffix if that key already exists.
            mstrKeyName = ReadDeviceNameS(strFileName)
            mstrDeviceClass = ReadDeviceClassS(strFileName)
            mstrDeviceName = ReadDeviceNameS(strFileName)
            mstrDeviceDesc = ReadDeviceDescS(strFileName)
            mstrSOName = ReadSONameS(strFileName)
            mstrADKConfig = ReadADKConfigS(strFileName)
            mstrPort = ReadPortS(strFileName)
            mlngBaudrate = ReadBaudrateS(strFileName)
            mlngBitLength = ReadBitLengthS(strFileName)
            mlngParity = ReadParityS(strFileName)
            mlngStop = ReadStopS(strFileName)
            mlngXonXoff = ReadXonXoffS(strFileName)
            mlngHandShake = ReadHandShakeS(strFileName)
            mlngInputBuf = ReadInputBufS(strFileName)
            mlngOutputBuf = ReadOutputBufS(strFileName)
            mlngTimeout = ReadTimeoutS(strFileName)
            mlngPortShare = ReadPortShareS(strFileName)
            mstrBaudrateSel = ReadBaudrateSelS(strFileName)
            mstrBitLengthSel = ReadBitLengthSelS(strFileName)
            mstrParitySel = ReadParitySelS(strFileName)
            mstrStopSel = ReadStopSelS(strFileName)
            mstrXonXoffSel = ReadXonXoffSelS(strFileName)
            mstrHandShakeSel = ReadHandShakeSelS(strFileName)
            mlngIdleSleep = ReadIdleSleepS(strFileName)
            mlngInputSleep = ReadInputSleepS(strFileName)
            mlngImageSleep = ReadImageSleepS(strFileName)

            ' The class read just above selects which extra group to read, so ReadDeviceClass must
            ' run before this test.
            If mstrDeviceClass = "CashDrawer" Then

                mlngOpenLevel = ReadOpenLevelS(strFileName)
                mlngConnectorPinNo = ReadConnectorPinNoS(strFileName)
                mlngPulseOnTime = ReadPulseOnTimeS(strFileName)
                mlngPulseOffTime = ReadPulseOffTimeS(strFileName)

            ElseIf mstrDeviceClass = "MSR" Then

                mstrISO = ReadISOS(strFileName)
                mstrJISOne = ReadJISOneS(strFileName)
                mstrJISTwo = ReadJISTwoS(strFileName)
                mstrTransmitSentinels = ReadTransmitSentinelsS(strFileName)

            ElseIf mstrDeviceClass = "LineDisplay" Then

                mstrBrightness = ReadBrightnessS(strFileName)
                mstrBlink = ReadBlinkS(strFileName)
                mstrInterCharWait = ReadInterCharWaitS(strFileName)
                mstrReverse = ReadReverseS(strFileName)
                mstrCharacterSet = ReadCharacterSetS(strFileName)

            End If

            ' Description and version are looked up by device class after the class is known.
            mstrDescription = ReadDescription(mstrDeviceClass)
            mstrVersion = ReadVersion(mstrDeviceClass)

        ElseIf strCheck = "P" Then

            mstrKeyName = ReadDeviceNameP(strFileName)
            mstrDeviceClass = ReadDeviceClassP(strFileName)
            mstrDeviceName = ReadDeviceNameP(strFileName)
            mstrDeviceDesc = ReadDeviceDescP(strFileName)
            mstrSOName = ReadSONameP(strFileName)
            mstrADKConfig = ReadADKConfigP(strFileName)
            mstrPort = ReadPortP(strFileName)
            mlngBaudrate = ReadBaudrateP(strFileName)
            mlngBitLength = ReadBitLengthP(strFileName)
            mlngParity = ReadParityP(strFileName)
            mlngStop = ReadStopP(strFileName)
            mlngXonXoff = ReadXonXoffP(strFileName)
            mlngHandShake = ReadHandShakeP(strFileName)
            mlngInputBuf = ReadInputBufP(strFileName)
            mlngOutputBuf = ReadOutputBufP(strFileName)
            mlngTimeout = ReadTimeoutP(strFileName)
            mlngPortShare = ReadPortShareP(strFileName)
            mstrBaudrateSel = ReadBaudrateSelP(strFileName)
            mstrBitLengthSel = ReadBitLengthSelP(strFileName)
            mstrParitySel = ReadParitySelP(strFileName)
            mstrStopSel = ReadStopSelP(strFileName)
            mstrXonXoffSel = ReadXonXoffSelP(strFileName)
            mstrHandShakeSel = ReadHandShakeSelP(strFileName)
            mlngIdleSleep = ReadIdleSleepP(strFileName)
            mlngInputSleep = ReadInputSleepP(strFileName)
            mlngImageSleep = ReadImageSleepP(strFileName)

            If mstrDeviceClass = "CashDrawer" Then

                mlngOpenLevel = ReadOpenLevelP(strFileName)
                mlngConnectorPinNo = ReadConnectorPinNoP(strFileName)
                mlngPulseOnTime = ReadPulseOnTimeP(strFileName)
                mlngPulseOffTime = ReadPulseOffTimeP(strFileName)

            ElseIf mstrDeviceClass = "MSR" Then

                mstrISO = ReadISOP(strFileName)
                mstrJISOne = ReadJISOneP(strFileName)
                mstrJISTwo = ReadJISTwoP(strFileName)
                mstrTransmitSentinels = ReadTransmitSentinelsP(strFileName)

            ElseIf mstrDeviceClass = "LineDisplay" Then

                mstrBrightness = ReadBrightnessP(strFileName)
                mstrBlink = ReadBlinkP(strFileName)
                mstrInterCharWait = ReadInterCharWaitP(strFileName)
                mstrReverse = ReadReverseP(strFileName)
                mstrCharacterSet = ReadCharacterSetP(strFileName)

            End If
            mstrDescription = ReadDescription(mstrDeviceClass)
            mstrVersion = ReadVersion(mstrDeviceClass)

        ElseIf strCheck = "U" Then

            mstrKeyName = ReadDeviceNameU(strFileName)
            mstrDeviceClass = ReadDeviceClassU(strFileName)
            mstrDeviceName = ReadDeviceNameU(strFileName)
            mstrDeviceDesc = ReadDeviceDescU(strFileName)
            ' Only the "U" branch reads the driver class GUID, VID and PID.
            mstrDriverClassGUID = ReadDriverClassGUIDU(strFileName)
            mstrSOName = ReadSONameU(strFileName)
            mstrADKConfig = ReadADKConfigU(strFileName)
            mstrPort = ReadPortU(strFileName)
            mstrVid = ReadVidU(strFileName)
            mstrPid = ReadPidU(strFileName)
            mlngBaudrate = ReadBaudrateU(strFileName)
            mlngBitLength = ReadBitLengthU(strFileName)
            mlngParity = ReadParityU(strFileName)
            mlngStop = ReadStopU(strFileName)
            mlngXonXoff = ReadXonXoffU(strFileName)
            mlngHandShake = ReadHandShakeU(strFileName)
            mlngInputBuf = ReadInputBufU(strFileName)
            mlngOutputBuf = ReadOutputBufU(strFileName)
            mlngTimeout = ReadTimeoutU(strFileName)
            mlngPortShare = ReadPortShareU(strFileName)
            mstrBaudrateSel = ReadBaudrateSelU(strFileName)
            mstrBitLengthSel = ReadBitLengthSelU(strFileName)
            mstrParitySel = ReadParitySelU(strFileName)
            mstrStopSel = ReadStopSelU(strFileName)
            mstrXonXoffSel = ReadXonXoffSelU(strFileName)
            mstrHandShakeSel = ReadHandShakeSelU(strFileName)
            mlngIdleSleep = ReadIdleSleepU(strFileName)
            mlngInputSleep = ReadInputSleepU(strFileName)
            mlngImageSleep = ReadImageSleepU(strFileName)

            If mstrDeviceClass = "CashDrawer" Then

                mlngOpenLevel = ReadOpenLevelU(strFileName)
                mlngConnectorPinNo = ReadConnectorPinNoU(strFileName)
                mlngPulseOnTime = ReadPulseOnTimeU(strFileName)
                mlngPulseOffTime = ReadPulseOffTimeU(strFileName)

            ElseIf mstrDeviceClass = "MSR" Then

                mstrISO = ReadISOU(strFileName)
                mstrJISOne = ReadJISOneU(strFileName)
                mstrJISTwo = ReadJISTwoU(strFileName)
                mstrTransmitSentinels = ReadTransmitSentinelsU(strFileName)

            ElseIf mstrDeviceClass = "LineDisplay" Then

                mstrBrightness = ReadBrightnessU(strFileName)
                mstrBlink = ReadBlinkU(strFileName)
                mstrInterCharWait = ReadInterCharWaitU(strFileName)
                mstrReverse = ReadReverseU(strFileName)
                mstrCharacterSet = ReadCharacterSetU(strFileName)

            End If

            mstrDescription = ReadDescription(mstrDeviceClass)
            mstrVersion = ReadVersion(mstrDeviceClass)

        ElseIf strCheck = "N" Then

            mstrKeyName = ReadDeviceNameN(strFileName)
            mstrDeviceClass = ReadDeviceClassN(strFileName)
            mstrDeviceName = ReadDeviceNameN(strFileName)
            mstrDeviceDesc = ReadDeviceDescN(strFileName)
            mstrSOName = ReadSONameN(strFileName)
            mstrADKConfig = ReadADKConfigN(strFileName)
            ' Only the "N" branch reads a TCP/IP value.
            mstrTcpIp = ReadTcpIpN(strFileName)
            mstrPort = ReadPortN(strFileName)
            mlngBaudrate = ReadBaudrateN(strFileName)
            mlngBitLength = ReadBitLengthN(strFileName)
            mlngParity = ReadParityN(strFileName)
            mlngStop = ReadStopN(strFileName)
            mlngXonXoff = ReadXonXoffN(strFileName)
            mlngHandShake = ReadHandShakeN(strFileName)
            mlngInputBuf = ReadInputBufN(strFileName)
            mlngOutputBuf = ReadOutputBufN(strFileName)
            mlngTimeout = ReadTimeoutN(strFileName)
            mlngPortShare = ReadPortShareN(strFileName)
            mstrBaudrateSel = ReadBaudrateSelN(strFileName)
            mstrBitLengthSel = ReadBitLengthSelN(strFileName)
            mstrParitySel = ReadParitySelN(strFileName)
            mstrStopSel = ReadStopSelN(strFileName)
            mstrXonXoffSel = ReadXonXoffSelN(strFileName)
            mstrHandShakeSel = ReadHandShakeSelN(strFileName)
            mlngIdleSleep = ReadIdleSleepN(strFileName)
            mlngInputSleep = ReadInputSleepN(strFileName)
            mlngImageSleep = ReadImageSleepN(strFileName)

            If mstrDeviceClass = "CashDrawer" Then

                mlngOpenLevel = ReadOpenLevelN(strFileName)
                mlngConnectorPinNo = ReadConnectorPinNoN(strFileName)
                mlngPulseOnTime = ReadPulseOnTimeN(strFileName)
                mlngPulseOffTime = ReadPulseOffTimeN(strFileName)

            ElseIf mstrDeviceClass = "MSR" Then

                mstrISO = ReadISON(strFileName)
                mstrJISOne = ReadJISOneN(strFileName)
                mstrJISTwo = ReadJISTwoN(strFileName)
                mstrTransmitSentinels = ReadTransmitSentinelsN(strFileName)

            ElseIf mstrDeviceClass = "LineDisplay" Then

                mstrBrightness = ReadBrightnessN(strFileName)
                mstrBlink = ReadBlinkN(strFileName)
                mstrInterCharWait = ReadInterCharWaitN(strFileName)
                mstrReverse = ReadReverseN(strFileName)
                mstrCharacterSet = ReadCharacterSetN(strFileName)

            End If

            mstrDescription = ReadDescription(mstrDeviceClass)
            mstrVersion = ReadVersion(mstrDeviceClass)
        ElseIf strCheck = "G" Then
            mstrKeyName = ReadDeviceNameG(strFileName)
            mstrDeviceClass = ReadDeviceClassG(strFileName)
            mstrDeviceName = ReadDeviceNameG(strFileName)
            mstrDeviceDesc = ReadDeviceDescG(strFileName)
            mstrSOName = ReadSONameG(strFileName)
            mstrADKConfig = ReadADKConfigG(strFileName)
            mstrPort = ReadPortG(strFileName)
            ' The "G" readers' results pass through CInt. A value that CInt cannot convert raises
            ' an exception out of Read before Save runs.
            mlngBaudrate = CInt(ReadBaudrateG(strFileName))
            mlngBitLength = CInt(ReadBitLengthG(strFileName))
            mlngParity = CInt(ReadParityG(strFileName))
            mlngStop = CInt(ReadStopG(strFileName))
            mlngXonXoff = CInt(ReadXonXoffG(strFileName))
            mlngHandShake = CInt(ReadHandShakeG(strFileName))
            mlngInputBuf = CInt(ReadInputBufG(strFileName))
            mlngOutputBuf = CInt(ReadOutputBufG(strFileName))
            mlngTimeout = CInt(ReadTimeoutG(strFileName))
            mlngPortShare = CInt(ReadPortShareG(strFileName))
            mstrBaudrateSel = ReadBaudrateSelG(strFileName)
            mstrBitLengthSel = ReadBitLengthSelG(strFileName)
            mstrParitySel = ReadParitySelG(strFileName)
            mstrStopSel = ReadStopSelG(strFileName)
            mstrXonXoffSel = ReadXonXoffSelG(strFileName)
            mstrHandShakeSel = ReadHandShakeSelG(strFileName)
            mlngIdleSleep = CInt(ReadIdleSleepG(strFileName))
            mlngInputSleep = CInt(ReadInputSleepG(strFileName))
            mlngImageSleep = CInt(ReadImageSleepG(strFileName))
            ' The "G" branch reads only the CashDrawer extras, so MSR and LineDisplay devices read
            ' this way keep the defaults from Clear.
            If mstrDeviceClass = "CashDrawer" Then
                mlngOpenLevel = CInt(ReadOpenLevelG(strFileName))
                mlngConnectorPinNo = CInt(ReadConnectorPinNoG(strFileName))
                mlngPulseOnTime = CInt(ReadPulseOnTimeG(strFileName))
                mlngPulseOffTime = CInt(ReadPulseOffTimeG(strFileName))
            End If
            mstrDescription = ReadDescription(mstrDeviceClass)
            mstrVersion = ReadVersion(mstrDeviceClass)
        End If

        ' Passing True makes Save choose an unused key name rather than overwrite an existing key,
        ' and it stores that name back into mstrKeyName.
        Save(True)

    End Sub

    ''' <summary>
    ''' Moves this device's settings to a key named strKeyName. It deletes the old key, reserves a
    ''' free name, repoints every LDN value that named the old key, and then saves all fields under
    ''' the new key. Nothing changes when the class has no registry subkey.
    ''' </summary>
    Public Sub RenameKey(ByVal strKeyName As String)

        Dim strSub As String = GetRegSubKey(mstrDeviceClass)

        If strSub = "" Then

            Exit Sub

        End If
        Dim strNames() As String
        Dim strValues() As String

        Dim i As Integer
        Dim intCount As Short

        ' With blnIsNew False this is the existing key's path, with no suffix search.
        Dim strKey As String = GetSubKeyName(mstrDeviceClass, mstrKeyName, False)
        If ExistKeyName(strKey) Then DeleteKeyName(strKey)
        ' With the old key gone, strKeyName becomes the free name that Save(True) will pick below.
        Call GetSubKeyName(mstrDeviceClass, strKeyName, True)

        Call GetLDN(strNames, strValues, intCount)

        If intCount > 0 Then

            For i = 0 To (intCount - 1)

                ' mstrKeyName still holds the old name here, which is why it is reassigned only
                ' after this loop.
                If strValues(i) = mstrKeyName Then

                    ' The value is deleted and rewritten under the same LDN name, now with the new
                    ' key name as its data.
                    Call DeleteRegValue(HKEY_LOCAL_MACHINE, strSub, strNames(i))
                    Call SetRegStringV2(HKEY_LOCAL_MACHINE, strSub, strNames(i), strKeyName)

                End If

            Next i

        End If

        mstrKeyName = strKeyName
        ' The old key was deleted with all its values, so every field is written again under the
        ' new key.
        Save(True)

    End Sub

    ''' <summary>
    ''' Builds the full path of a device key under the class subkey taken from mstrDeviceClass, and
    ''' returns "" when there is none. With blnIsNew True it tries the name, then name_2, name_3 and
    ''' so on until no key exists. For example, if "Dev" and "Dev_2" exist it returns "...\Dev_3".
    ''' The chosen leaf is written back through the ByRef strKeyName. It only checks for existence
    ''' and creates nothing.
    ''' </summary>
    Private Function GetSubKeyName(ByVal strDeviceClass As String, ByRef strKeyName As String, ByVal blnIsNew As Boolean) As String

        Dim strSub As String = GetRegSubKey(mstrDeviceClass)

        If strSub = "" Then

            Return ""

        ElseIf blnIsNew Then
            Dim strKey As String = strKeyName
            Dim fullKeyName As String = strSub & "\" & strKey
            ' Suffixes start at 2, so the first key keeps the bare name.
            Dim i As Integer = 2
            While ExistKeyName(fullKeyName)
                strKey = strKeyName & "_" & i
                fullKeyName = strSub & "\" & strKey
                i += 1
            End While
            strKeyName = strKey
            Return fullKeyName

        Else

            ' Without blnIsNew the path is returned as is, even if no such key exists.
            Return strSub & "\" & strKeyName

        End If

    End Function

    ''' <summary>
    ''' Writes every field under the device's key. With blnIsNew True, GetSubKeyName picks a free
    ''' name and updates mstrKeyName through ByRef, so the object then refers to the key actually
    ''' written. The class-specific groups are written only for their classes.
    ''' </summary>
    Public Sub Save(ByVal blnIsNew As Boolean)

        Dim strKey As String = GetSubKeyName(mstrDeviceClass, mstrKeyName, blnIsNew)

        SetSOName(strKey, mstrSOName)
        SetADKConfig(strKey, mstrADKConfig)
        SetBaudrate(strKey, mlngBaudrate)
        SetBaudrateSel(strKey, mstrBaudrateSel)
        SetBitLength(strKey, mlngBitLength)
        SetBitLengthSel(strKey, mstrBitLengthSel)
        SetDescription(strKey, mstrDescription)
        SetDeviceDesc(strKey, mstrDeviceDesc)
        SetDriverClassGUID(strKey, mstrDriverClassGUID)
        SetDeviceName(strKey, mstrDeviceName)
        SetHandShake(strKey, mlngHandShake)
        SetHandShakeSel(strKey, mstrHandShakeSel)
        SetIdleSleep(strKey, mlngIdleSleep)
        SetInputBuf(strKey, mlngInputBuf)
        SetImageSleep(strKey, mlngImageSleep)
        SetInputSleep(strKey, mlngInputSleep)
        SetOutputBuf(strKey, mlngOutputBuf)
        SetParity(strKey, mlngParity)
        SetParitySel(strKey, mstrParitySel)
        SetPort(strKey, mstrPort)
        ' The last character of the device name decides which extra values are written. "U" names
        ' also store VID, PID and the symbolic link.
        Dim strTest As String = Right(mstrDeviceName, 1)
        If strTest = "U" Then
            SetVid(strKey, mstrVid)
            SetPid(strKey, mstrPid)
            SetSymbolicLink(strKey, mstrSymbolicLink)
        ElseIf mstrDeviceName = "A8N" Or mstrDeviceName = "A7N" Or mstrDeviceName = "StandardCashN" Then
            SetTcpIp(strKey, mstrTcpIp)
        End If
        SetPortShare(strKey, mlngPortShare)
        SetStop(strKey, mlngStop)
        SetStopSel(strKey, mstrStopSel)
        SetTimeout(strKey, mlngTimeout)
        SetVersion(strKey, mstrVersion)
        SetXonXoff(strKey, mlngXonXoff)
        SetXonXoffSel(strKey, mstrXonXoffSel)

        ' For any other class none of the extra groups is written.
        If mstrDeviceClass = "CashDrawer" Then

            SetOpenLevel(strKey, mlngOpenLevel)
            SetConnectorPinNo(strKey, mlngConnectorPinNo)
            SetPulseOnTime(strKey, mlngPulseOnTime)
            SetPulseOffTime(strKey, mlngPulseOffTime)

        ElseIf mstrDeviceClass = "MSR" Then

            SetISO(strKey, mstrISO)
            SetJISOne(strKey, mstrJISOne)
            SetJISTwo(strKey, mstrJISTwo)
            SetTransmitSentinels(strKey, mstrTransmitSentinels)

        ElseIf mstrDeviceClass = "LineDisplay" Then

            SetBrightness(strKey, mstrBrightness)
            SetBlink(strKey, mstrBlink)
            SetInterCharWait(strKey, mstrInterCharWait)
            SetReverse(strKey, mstrReverse)
            SetCharacterSet(strKey, mstrCharacterSet)

        End If

    End Sub

    ''' <summary>
    ''' Fills the fields from the existing key strKeyName under strDeviceClass without any suffix
    ''' search. VID, PID and symbolic link are read for every device, though Save writes them only
    ''' for names ending in "U".
    ''' </summary>
    Public Sub Load(ByVal strDeviceClass As String, ByVal strKeyName As String)

        Clear()
        mstrDeviceClass = strDeviceClass
        mstrKeyName = strKeyName
        Dim strKey As String = GetSubKeyName(mstrDeviceClass, mstrKeyName, False)

        mstrSOName = GetSOName(strKey)
        mstrADKConfig = GetADKConfig(strKey)

        mlngBaudrate = GetBaudrate(strKey)
        mstrBaudrateSel = GetBaudrateSel(strKey)
        mlngBitLength = GetBitLength(strKey)
        mstrBitLengthSel = GetBitLengthSel(strKey)
        mstrDescription = GetDescription(strKey)
        mstrDeviceDesc = GetDeviceDesc(strKey)
        mstrDriverClassGUID = GetDriverClassGUID(strKey)
        mstrDeviceName = GetDeviceName(strKey)
        mlngHandShake = GetHandShake(strKey)
        mstrHandShakeSel = GetHandShakeSel(strKey)
        mlngIdleSleep = GetIdleSleep(strKey)
        mlngInputBuf = GetInputBuf(strKey)
        mlngInputSleep = GetInputSleep(strKey)
        mlngImageSleep = GetImageSleep(strKey)
        mlngOutputBuf = GetOutputBuf(strKey)
        mlngParity = GetParity(strKey)
        mstrParitySel = GetParitySel(strKey)
        mstrPort = GetPort(strKey)
        mstrVid = GetVid(strKey)
        mstrPid = GetPid(strKey)
        mstrSymbolicLink = GetSymbolicLink(strKey)
        mlngPortShare = GetPortShare(strKey)
        mlngStop = GetStop(strKey)
        mstrStopSel = GetStopSel(strKey)
        mlngTimeout = GetTimeout(strKey)
        mstrVersion = GetVersion(strKey)
        mlngXonXoff = GetXonXoff(strKey)
        mstrXonXoffSel = GetXonXoffSel(strKey)

        ' mstrTcpIp stays "" from Clear unless the device name is one of these three.
        If mstrDeviceName = "A8N" Or mstrDeviceName = "A7N" Or mstrDeviceName = "StandardCashN" Then

            mstrTcpIp = GetTcpIp(strKey)

        End If

        ' Groups for other classes keep the defaults set in Clear.
        If mstrDeviceClass = "CashDrawer" Then

            mlngOpenLevel = GetOpenLevel(strKey)
            mlngConnectorPinNo = GetConnectorPinNo(strKey)
            mlngPulseOnTime = GetPulseOnTime(strKey)
            mlngPulseOffTime = GetPulseOffTime(strKey)

        ElseIf mstrDeviceClass = "MSR" Then

            mstrISO = GetISO(strKey)
            mstrJISOne = GetJISOne(strKey)
            mstrJISTwo = GetJISTwo(strKey)
            mstrTransmitSentinels = GetTransmitSentinels(strKey)

        ElseIf mstrDeviceClass = "LineDisplay" Then

            mstrBrightness = GetBrightness(strKey)
            mstrBlink = GetBlink(strKey)
            mstrInterCharWait = GetInterCharWait(strKey)
            mstrReverse = GetReverse(strKey)
            mstrCharacterSet = GetCharacterSet(strKey)
        End If

    End Sub

    ''' <summary>
    ''' Adds a registry value named strLDN under the class subkey, with the current key name as its
    ''' data. Several LDNs can therefore point to the same device key. It returns False only when
    ''' the class has no subkey.
    ''' </summary>
    Public Function AddLDN(ByVal strLDN As String) As Boolean

        Dim strSub As String = GetRegSubKey(mstrDeviceClass)

        If strSub = "" Then

            Return False

        End If
        SetRegStringV2(HKEY_LOCAL_MACHINE, strSub, strLDN, mstrKeyName)
        Return True

    End Function

    ''' <summary>
    ''' Deletes only the LDN value; the device key it pointed to is left in place.
    ''' </summary>
    Public Sub RemoveLDN(ByVal strLDN As String)

        Dim strSub As String = GetRegSubKey(mstrDeviceClass)

        If strSub = "" Then

            Exit Sub

        End If
        Call DeleteRegValue(HKEY_LOCAL_MACHINE, strSub, strLDN)

    End Sub

    ''' <summary>
    ''' The renamed value points at the current mstrKeyName, not at whatever the old value held.
    ''' </summary>
    Public Function RenameLDN(ByVal strCurrent As String, ByVal strNew As String) As Boolean

        Dim strSub As String = GetRegSubKey(mstrDeviceClass)

        If strSub = "" Then

            Return False

        End If
        Call DeleteRegValue(HKEY_LOCAL_MACHINE, strSub, strCurrent)
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strSub, strNew, mstrKeyName)
        Return True

    End Function

    ''' <summary>
    ''' Lists the LDN name/value pairs of the class subkey through the ByRef arguments. When the
    ''' class has no subkey the arguments are left untouched, so a freshly declared intCount stays
    ''' 0.
    ''' </summary>
    Public Sub GetLDN(ByRef strEnvNames() As String, ByRef strEnvValues() As String, ByRef intCount As Short)

        Dim strSub As String = GetRegSubKey(mstrDeviceClass)

        If strSub = "" Then

            Exit Sub

        End If
        Call GetRegEnumValueV2(HKEY_LOCAL_MACHINE, strSub, strEnvNames, strEnvValues, intCount)

    End Sub

    ''' <summary>
    ''' Deletes every LDN value pointing at this device's key, then the key itself, and then clears
    ''' the fields. The LDN pass must come first because it matches on mstrKeyName, which Clear
    ''' wipes.
    ''' </summary>
    Public Sub Remove()

        Dim strSub As String = GetRegSubKey(mstrDeviceClass)

        If strSub = "" Then

            Exit Sub

        End If
        Dim strNames() As String
        Dim strValues() As String

        Dim i As Integer
        Dim intCount As Short

        Call GetLDN(strNames, strValues, intCount)

        If intCount > 0 Then

            For i = 0 To (intCount - 1)

                If strValues(i) = mstrKeyName Then

                    Call DeleteRegValue(HKEY_LOCAL_MACHINE, strSub, strNames(i))

                End If

            Next i

        End If

        Dim strKey As String = GetSubKeyName(mstrDeviceClass, mstrKeyName, False)
        If ExistKeyName(strKey) Then DeleteKeyName(strKey)
        Clear()

    End Sub

    ''' <summary>
    ''' Stores strPname as the data of value strPvalue under RegKeyTemp rather than under a class
    ''' subkey, and always returns True.
    ''' </summary>
    Public Function ListPrinter(ByVal strPvalue As String, ByVal strPname As String) As Boolean

        Dim strSub As String = RegKeyTemp
        Call SetRegStringV2(HKEY_LOCAL_MACHINE, strSub, strPvalue, strPname)
        Return True

    End Function

    ''' <summary>
    ''' Reads back the name/value pairs that ListPrinter stored under RegKeyTemp.
    ''' </summary>
    Public Sub GetListPrinter(ByRef strEnvNames() As String, ByRef strEnvValues() As String, ByRef intCount As Short)

        Dim strSub As String = RegKeyTemp
        Call GetRegEnumValueV2(HKEY_LOCAL_MACHINE, strSub, strEnvNames, strEnvValues, intCount)

    End Sub

End Class
