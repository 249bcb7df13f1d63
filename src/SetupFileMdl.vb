''' <summary>
''' Reads a device from a setup file for OPOSCls.Read. The file is INI text with one section per
''' port kind, picked by the last letter of the reader's name: S [Serial], P [Parallel], U [USB],
''' N [Network] and G [GPIO]. Each key is named like the field. A key that is not there reads as
''' the Clear value of its field. The G readers return the text, which Read converts.
''' </summary>
Module SetupFileMdl

    ''' <summary>
    ''' Section and key names are compared without regard to case, as in any INI file.
    ''' </summary>
    Private Function ReadIni(ByVal strFileName As String, ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String) As String
        ' Name of the section the scan is in. Lines before the first header belong to section "",
        ' which no reader below asks for, so they never match.
        Dim strCurrent As String = ""
        ' 1-based position of the first "=" on the current line, or 0 when the line has none.
        Dim intPos As Integer
        ' ReadAllLines loads the whole file on every call, so each reader rereads the file. A
        ' missing file makes whichever reader runs first throw FileNotFoundException. The text is
        ' decoded as UTF-8 unless a byte order mark says otherwise.
        For Each strLine As String In IO.File.ReadAllLines(strFileName)
            ' Trim strips the surrounding spaces, so indented headers and keys still match.
            strLine = Trim(strLine)
            ' Only the first "=" splits the line. For "ADKConfig=a=b", intPos is 10, the key is
            ' "ADKConfig" and the value is "a=b".
            intPos = InStr(strLine, "=")
            ' The header test runs before the "=" test, so a bracketed line always becomes the
            ' current section. Mid(line, 2, Len - 2) drops the brackets, so "[Serial]" gives
            ' "Serial". An empty line fails both tests, because Left of "" is "" and intPos is 0.
            If Left(strLine, 1) = "[" And Right(strLine, 1) = "]" Then
                strCurrent = Mid(strLine, 2, Len(strLine) - 2)
            ElseIf intPos > 0 And StrComp(strCurrent, strSection, CompareMethod.Text) = 0 Then
                ' The key is the trimmed text left of the first "=", so "  Port = COM1" yields key
                ' "Port". A line "=x" yields key "" and matches no reader.
                If StrComp(Trim(Left(strLine, intPos - 1)), strKey, CompareMethod.Text) = 0 Then
                    ' The first matching line wins, so a repeated key, or the same section
                    ' repeated later in the file, is never seen. A key present with nothing after
                    ' "=" returns "" rather than strDefault, and a numeric reader then throws
                    ' InvalidCastException in CInt.
                    Return Trim(Mid(strLine, intPos + 1))
                End If
            End If
        Next
        ' Reached when the section or the key is absent, which includes an empty file.
        Return strDefault
    End Function

    Public Function ReadDescription(ByVal strDeviceClass As String) As String
        ' Built from the class name alone, without reading any file: "CashDrawer" gives "OPOS
        ' CashDrawer Service Object".
        Return "OPOS " & strDeviceClass & " Service Object"
    End Function

    Public Function ReadVersion(ByVal strDeviceClass As String) As String
        ' Gives this program's assembly version as four dotted numbers from Version.ToString. The
        ' result does not depend on the class passed in.
        Return My.Application.Info.Version.ToString()
    End Function

    Public Function ReadDeviceNameS(ByVal strFileName As String) As String
        ' Each reader below is one ReadIni call on a fixed section and key, so importing a device
        ' with all its fields scans the file once per field.
        Return ReadIni(strFileName, "Serial", "DeviceName", "")
    End Function

    Public Function ReadDeviceClassS(ByVal strFileName As String) As String
        ' Returned as written. No check is made here against the four classes GetRegSubKey knows.
        Return ReadIni(strFileName, "Serial", "DeviceClass", "")
    End Function

    Public Function ReadDeviceDescS(ByVal strFileName As String) As String
        ' Free text. A key present but empty returns "", the same result a missing key gives.
        Return ReadIni(strFileName, "Serial", "DeviceDesc", "")
    End Function

    Public Function ReadSONameS(ByVal strFileName As String) As String
        ' The file keeps the SO name under the key SOName, while the registry side stores it as
        ' the device key's default value.
        Return ReadIni(strFileName, "Serial", "SOName", "")
    End Function

    Public Function ReadADKConfigS(ByVal strFileName As String) As String
        ' Returned verbatim. Anything after the first "=" on its line, including further "="
        ' signs, belongs to the value.
        Return ReadIni(strFileName, "Serial", "ADKConfig", "")
    End Function

    Public Function ReadPortS(ByVal strFileName As String) As String
        ' Port text such as "COM1" is returned unconverted.
        Return ReadIni(strFileName, "Serial", "Port", "")
    End Function

    Public Function ReadBaudrateS(ByVal strFileName As String) As Integer
        ' CInt turns "9600" into 9600. The "0" default keeps a missing key valid, but a present
        ' key holding non-numeric text throws InvalidCastException.
        Return CInt(ReadIni(strFileName, "Serial", "Baudrate", "0"))
    End Function

    Public Function ReadBitLengthS(ByVal strFileName As String) As Integer
        ' "8" becomes 8 by the same CInt rules as Baudrate.
        Return CInt(ReadIni(strFileName, "Serial", "BitLength", "0"))
    End Function

    Public Function ReadParityS(ByVal strFileName As String) As Integer
        ' Numeric form of parity; ParitySel holds its text form under a separate key.
        Return CInt(ReadIni(strFileName, "Serial", "Parity", "0"))
    End Function

    Public Function ReadStopS(ByVal strFileName As String) As Integer
        ' A missing Stop key gives 0.
        Return CInt(ReadIni(strFileName, "Serial", "Stop", "0"))
    End Function

    Public Function ReadXonXoffS(ByVal strFileName As String) As Integer
        ' A value such as "1" becomes 1, and "abc" throws.
        Return CInt(ReadIni(strFileName, "Serial", "XonXoff", "0"))
    End Function

    Public Function ReadHandShakeS(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Serial", "HandShake", "0"))
    End Function

    Public Function ReadInputBufS(ByVal strFileName As String) As Integer
        ' Buffer sizes pass through CInt, so "4096" gives 4096.
        Return CInt(ReadIni(strFileName, "Serial", "InputBuf", "0"))
    End Function

    Public Function ReadOutputBufS(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Serial", "OutputBuf", "0"))
    End Function

    Public Function ReadTimeoutS(ByVal strFileName As String) As Integer
        ' Timeout "1000" gives 1000, and a missing key gives 0.
        Return CInt(ReadIni(strFileName, "Serial", "Timeout", "0"))
    End Function

    Public Function ReadPortShareS(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Serial", "PortShare", "0"))
    End Function

    Public Function ReadBaudrateSelS(ByVal strFileName As String) As String
        ' Kept as text and read independently of the numeric Baudrate key.
        Return ReadIni(strFileName, "Serial", "BaudrateSel", "")
    End Function

    Public Function ReadBitLengthSelS(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Serial", "BitLengthSel", "")
    End Function

    Public Function ReadParitySelS(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Serial", "ParitySel", "")
    End Function

    Public Function ReadStopSelS(ByVal strFileName As String) As String
        ' Read independently of ReadStopS; the two keys are not checked against each other.
        Return ReadIni(strFileName, "Serial", "StopSel", "")
    End Function

    Public Function ReadXonXoffSelS(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Serial", "XonXoffSel", "")
    End Function

    Public Function ReadHandShakeSelS(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Serial", "HandShakeSel", "")
    End Function

    Public Function ReadIdleSleepS(ByVal strFileName As String) As Integer
        ' The sleep values all follow the same CInt path, with 0 for a missing key.
        Return CInt(ReadIni(strFileName, "Serial", "IdleSleep", "0"))
    End Function

    Public Function ReadInputSleepS(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Serial", "InputSleep", "0"))
    End Function

    Public Function ReadImageSleepS(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Serial", "ImageSleep", "0"))
    End Function

    Public Function ReadOpenLevelS(ByVal strFileName As String) As Integer
        ' A missing OpenLevel key gives 0.
        Return CInt(ReadIni(strFileName, "Serial", "OpenLevel", "0"))
    End Function

    Public Function ReadConnectorPinNoS(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Serial", "ConnectorPinNo", "0"))
    End Function

    Public Function ReadPulseOnTimeS(ByVal strFileName As String) As Integer
        ' PulseOnTime and PulseOffTime are independent keys.
        Return CInt(ReadIni(strFileName, "Serial", "PulseOnTime", "0"))
    End Function

    Public Function ReadPulseOffTimeS(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Serial", "PulseOffTime", "0"))
    End Function

    Public Function ReadISOS(ByVal strFileName As String) As String
        ' A missing key gives "1", matching GetISO, so the file and the registry agree when the
        ' field is absent.
        Return ReadIni(strFileName, "Serial", "ISO", "1")
    End Function

    Public Function ReadJISOneS(ByVal strFileName As String) As String
        ' JISOne and JISTwo default to the text "0", not the integer 0.
        Return ReadIni(strFileName, "Serial", "JISOne", "0")
    End Function

    Public Function ReadJISTwoS(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Serial", "JISTwo", "0")
    End Function

    Public Function ReadTransmitSentinelsS(ByVal strFileName As String) As String
        ' Missing keys in this group of text flags all read as "1".
        Return ReadIni(strFileName, "Serial", "TransmitSentinels", "1")
    End Function

    Public Function ReadBrightnessS(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Serial", "Brightness", "1")
    End Function

    Public Function ReadBlinkS(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Serial", "Blink", "1")
    End Function

    Public Function ReadInterCharWaitS(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Serial", "InterCharWait", "1")
    End Function

    Public Function ReadReverseS(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Serial", "Reverse", "1")
    End Function

    Public Function ReadCharacterSetS(ByVal strFileName As String) As String
        ' Last Serial reader. CharacterSet stays text, with "1" for a missing key.
        Return ReadIni(strFileName, "Serial", "CharacterSet", "1")
    End Function

    Public Function ReadDeviceNameP(ByVal strFileName As String) As String
        ' The Parallel readers use the same keys and defaults as the Serial ones, with only the
        ' section name changed.
        Return ReadIni(strFileName, "Parallel", "DeviceName", "")
    End Function

    Public Function ReadDeviceClassP(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Parallel", "DeviceClass", "")
    End Function

    Public Function ReadDeviceDescP(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Parallel", "DeviceDesc", "")
    End Function

    Public Function ReadSONameP(ByVal strFileName As String) As String
        ' Read from the key SOName in the Parallel section.
        Return ReadIni(strFileName, "Parallel", "SOName", "")
    End Function

    Public Function ReadADKConfigP(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Parallel", "ADKConfig", "")
    End Function

    Public Function ReadPortP(ByVal strFileName As String) As String
        ' Parallel port text is returned as written.
        Return ReadIni(strFileName, "Parallel", "Port", "")
    End Function

    Public Function ReadBaudrateP(ByVal strFileName As String) As Integer
        ' Converted through CInt with a "0" default, as in the Serial section.
        Return CInt(ReadIni(strFileName, "Parallel", "Baudrate", "0"))
    End Function

    Public Function ReadBitLengthP(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Parallel", "BitLength", "0"))
    End Function

    Public Function ReadParityP(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Parallel", "Parity", "0"))
    End Function

    Public Function ReadStopP(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Parallel", "Stop", "0"))
    End Function

    Public Function ReadXonXoffP(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Parallel", "XonXoff", "0"))
    End Function

    Public Function ReadHandShakeP(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Parallel", "HandShake", "0"))
    End Function

    Public Function ReadInputBufP(ByVal strFileName As String) As Integer
        ' "4096" becomes 4096; an empty value after "=" throws.
        Return CInt(ReadIni(strFileName, "Parallel", "InputBuf", "0"))
    End Function

    Public Function ReadOutputBufP(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Parallel", "OutputBuf", "0"))
    End Function

    Public Function ReadTimeoutP(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Parallel", "Timeout", "0"))
    End Function

    Public Function ReadPortShareP(ByVal strFileName As String) As Integer
        ' A missing key gives 0.
        Return CInt(ReadIni(strFileName, "Parallel", "PortShare", "0"))
    End Function

    Public Function ReadBaudrateSelP(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Parallel", "BaudrateSel", "")
    End Function

    Public Function ReadBitLengthSelP(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Parallel", "BitLengthSel", "")
    End Function

    Public Function ReadParitySelP(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Parallel", "ParitySel", "")
    End Function

    Public Function ReadStopSelP(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Parallel", "StopSel", "")
    End Function

    Public Function ReadXonXoffSelP(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Parallel", "XonXoffSel", "")
    End Function

    Public Function ReadHandShakeSelP(ByVal strFileName As String) As String
        ' Text selection, returned as written.
        Return ReadIni(strFileName, "Parallel", "HandShakeSel", "")
    End Function

    Public Function ReadIdleSleepP(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Parallel", "IdleSleep", "0"))
    End Function

    Public Function ReadInputSleepP(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Parallel", "InputSleep", "0"))
    End Function

    Public Function ReadImageSleepP(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Parallel", "ImageSleep", "0"))
    End Function

    Public Function ReadOpenLevelP(ByVal strFileName As String) As Integer
        ' A missing OpenLevel key gives 0.
        Return CInt(ReadIni(strFileName, "Parallel", "OpenLevel", "0"))
    End Function

    Public Function ReadConnectorPinNoP(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Parallel", "ConnectorPinNo", "0"))
    End Function

    Public Function ReadPulseOnTimeP(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Parallel", "PulseOnTime", "0"))
    End Function

    Public Function ReadPulseOffTimeP(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Parallel", "PulseOffTime", "0"))
    End Function

    Public Function ReadISOP(ByVal strFileName As String) As String
        ' Text default "1", as in the Serial section.
        Return ReadIni(strFileName, "Parallel", "ISO", "1")
    End Function

    Public Function ReadJISOneP(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Parallel", "JISOne", "0")
    End Function

    Public Function ReadJISTwoP(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Parallel", "JISTwo", "0")
    End Function

    Public Function ReadTransmitSentinelsP(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Parallel", "TransmitSentinels", "1")
    End Function

    Public Function ReadBrightnessP(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Parallel", "Brightness", "1")
    End Function

    Public Function ReadBlinkP(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Parallel", "Blink", "1")
    End Function

    Public Function ReadInterCharWaitP(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Parallel", "InterCharWait", "1")
    End Function

    Public Function ReadReverseP(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Parallel", "Reverse", "1")
    End Function

    Public Function ReadCharacterSetP(ByVal strFileName As String) As String
        ' Last Parallel reader, with the text default "1".
        Return ReadIni(strFileName, "Parallel", "CharacterSet", "1")
    End Function

    Public Function ReadDeviceNameU(ByVal strFileName As String) As String
        ' The USB section adds the DriverClassGUID, Vid and Pid keys to the common set.
        Return ReadIni(strFileName, "USB", "DeviceName", "")
    End Function

    Public Function ReadDeviceClassU(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "USB", "DeviceClass", "")
    End Function

    Public Function ReadDeviceDescU(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "USB", "DeviceDesc", "")
    End Function

    Public Function ReadDriverClassGUIDU(ByVal strFileName As String) As String
        ' The GUID text is returned as written, braces included if present.
        Return ReadIni(strFileName, "USB", "DriverClassGUID", "")
    End Function

    Public Function ReadSONameU(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "USB", "SOName", "")
    End Function

    Public Function ReadADKConfigU(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "USB", "ADKConfig", "")
    End Function

    Public Function ReadPortU(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "USB", "Port", "")
    End Function

    Public Function ReadVidU(ByVal strFileName As String) As String
        ' Vid and Pid stay text, so leading zeros are kept.
        Return ReadIni(strFileName, "USB", "Vid", "")
    End Function

    Public Function ReadPidU(ByVal strFileName As String) As String
        ' Read independently of Vid, with no pairing check between them.
        Return ReadIni(strFileName, "USB", "Pid", "")
    End Function

    Public Function ReadBaudrateU(ByVal strFileName As String) As Integer
        ' Converted through CInt with a "0" default, as in the other numeric sections.
        Return CInt(ReadIni(strFileName, "USB", "Baudrate", "0"))
    End Function

    Public Function ReadBitLengthU(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "USB", "BitLength", "0"))
    End Function

    Public Function ReadParityU(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "USB", "Parity", "0"))
    End Function

    Public Function ReadStopU(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "USB", "Stop", "0"))
    End Function

    Public Function ReadXonXoffU(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "USB", "XonXoff", "0"))
    End Function

    Public Function ReadHandShakeU(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "USB", "HandShake", "0"))
    End Function

    Public Function ReadInputBufU(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "USB", "InputBuf", "0"))
    End Function

    Public Function ReadOutputBufU(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "USB", "OutputBuf", "0"))
    End Function

    Public Function ReadTimeoutU(ByVal strFileName As String) As Integer
        ' "500" gives 500, and a missing key gives 0.
        Return CInt(ReadIni(strFileName, "USB", "Timeout", "0"))
    End Function

    Public Function ReadPortShareU(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "USB", "PortShare", "0"))
    End Function

    Public Function ReadBaudrateSelU(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "USB", "BaudrateSel", "")
    End Function

    Public Function ReadBitLengthSelU(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "USB", "BitLengthSel", "")
    End Function

    Public Function ReadParitySelU(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "USB", "ParitySel", "")
    End Function

    Public Function ReadStopSelU(ByVal strFileName As String) As String
        ' Text selection, returned as written.
        Return ReadIni(strFileName, "USB", "StopSel", "")
    End Function

    Public Function ReadXonXoffSelU(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "USB", "XonXoffSel", "")
    End Function

    Public Function ReadHandShakeSelU(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "USB", "HandShakeSel", "")
    End Function

    Public Function ReadIdleSleepU(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "USB", "IdleSleep", "0"))
    End Function

    Public Function ReadInputSleepU(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "USB", "InputSleep", "0"))
    End Function

    Public Function ReadImageSleepU(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "USB", "ImageSleep", "0"))
    End Function

    Public Function ReadOpenLevelU(ByVal strFileName As String) As Integer
        ' Integer read with the same CInt rules.
        Return CInt(ReadIni(strFileName, "USB", "OpenLevel", "0"))
    End Function

    Public Function ReadConnectorPinNoU(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "USB", "ConnectorPinNo", "0"))
    End Function

    Public Function ReadPulseOnTimeU(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "USB", "PulseOnTime", "0"))
    End Function

    Public Function ReadPulseOffTimeU(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "USB", "PulseOffTime", "0"))
    End Function

    Public Function ReadISOU(ByVal strFileName As String) As String
        ' Missing key gives "1".
        Return ReadIni(strFileName, "USB", "ISO", "1")
    End Function

    Public Function ReadJISOneU(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "USB", "JISOne", "0")
    End Function

    Public Function ReadJISTwoU(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "USB", "JISTwo", "0")
    End Function

    Public Function ReadTransmitSentinelsU(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "USB", "TransmitSentinels", "1")
    End Function

    Public Function ReadBrightnessU(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "USB", "Brightness", "1")
    End Function

    Public Function ReadBlinkU(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "USB", "Blink", "1")
    End Function

    Public Function ReadInterCharWaitU(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "USB", "InterCharWait", "1")
    End Function

    Public Function ReadReverseU(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "USB", "Reverse", "1")
    End Function

    Public Function ReadCharacterSetU(ByVal strFileName As String) As String
        ' Last USB reader, with the text default "1".
        Return ReadIni(strFileName, "USB", "CharacterSet", "1")
    End Function

    Public Function ReadDeviceNameN(ByVal strFileName As String) As String
        ' The Network section adds the TcpIp key to the common set.
        Return ReadIni(strFileName, "Network", "DeviceName", "")
    End Function

    Public Function ReadDeviceClassN(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Network", "DeviceClass", "")
    End Function

    Public Function ReadDeviceDescN(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Network", "DeviceDesc", "")
    End Function

    Public Function ReadSONameN(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Network", "SOName", "")
    End Function

    Public Function ReadADKConfigN(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Network", "ADKConfig", "")
    End Function

    Public Function ReadTcpIpN(ByVal strFileName As String) As String
        ' Address text is returned as written, dots and all.
        Return ReadIni(strFileName, "Network", "TcpIp", "")
    End Function

    Public Function ReadPortN(ByVal strFileName As String) As String
        ' Port is read as text here as well, so a number such as "9100" stays a string.
        Return ReadIni(strFileName, "Network", "Port", "")
    End Function

    Public Function ReadBaudrateN(ByVal strFileName As String) As Integer
        ' Converted through CInt with a "0" default.
        Return CInt(ReadIni(strFileName, "Network", "Baudrate", "0"))
    End Function

    Public Function ReadBitLengthN(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Network", "BitLength", "0"))
    End Function

    Public Function ReadParityN(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Network", "Parity", "0"))
    End Function

    Public Function ReadStopN(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Network", "Stop", "0"))
    End Function

    Public Function ReadXonXoffN(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Network", "XonXoff", "0"))
    End Function

    Public Function ReadHandShakeN(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Network", "HandShake", "0"))
    End Function

    Public Function ReadInputBufN(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Network", "InputBuf", "0"))
    End Function

    Public Function ReadOutputBufN(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Network", "OutputBuf", "0"))
    End Function

    Public Function ReadTimeoutN(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Network", "Timeout", "0"))
    End Function

    Public Function ReadPortShareN(ByVal strFileName As String) As Integer
        ' A missing key gives 0.
        Return CInt(ReadIni(strFileName, "Network", "PortShare", "0"))
    End Function

    Public Function ReadBaudrateSelN(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Network", "BaudrateSel", "")
    End Function

    Public Function ReadBitLengthSelN(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Network", "BitLengthSel", "")
    End Function

    Public Function ReadParitySelN(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Network", "ParitySel", "")
    End Function

    Public Function ReadStopSelN(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Network", "StopSel", "")
    End Function

    Public Function ReadXonXoffSelN(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Network", "XonXoffSel", "")
    End Function

    Public Function ReadHandShakeSelN(ByVal strFileName As String) As String
        ' Text selection, returned as written.
        Return ReadIni(strFileName, "Network", "HandShakeSel", "")
    End Function

    Public Function ReadIdleSleepN(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Network", "IdleSleep", "0"))
    End Function

    Public Function ReadInputSleepN(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Network", "InputSleep", "0"))
    End Function

    Public Function ReadImageSleepN(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Network", "ImageSleep", "0"))
    End Function

    Public Function ReadOpenLevelN(ByVal strFileName As String) As Integer
        ' Integer read with the same CInt rules.
        Return CInt(ReadIni(strFileName, "Network", "OpenLevel", "0"))
    End Function

    Public Function ReadConnectorPinNoN(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Network", "ConnectorPinNo", "0"))
    End Function

    Public Function ReadPulseOnTimeN(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Network", "PulseOnTime", "0"))
    End Function

    Public Function ReadPulseOffTimeN(ByVal strFileName As String) As Integer
        Return CInt(ReadIni(strFileName, "Network", "PulseOffTime", "0"))
    End Function

    Public Function ReadISON(ByVal strFileName As String) As String
        ' Missing key gives "1".
        Return ReadIni(strFileName, "Network", "ISO", "1")
    End Function

    Public Function ReadJISOneN(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Network", "JISOne", "0")
    End Function

    Public Function ReadJISTwoN(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Network", "JISTwo", "0")
    End Function

    Public Function ReadTransmitSentinelsN(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Network", "TransmitSentinels", "1")
    End Function

    Public Function ReadBrightnessN(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Network", "Brightness", "1")
    End Function

    Public Function ReadBlinkN(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Network", "Blink", "1")
    End Function

    Public Function ReadInterCharWaitN(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Network", "InterCharWait", "1")
    End Function

    Public Function ReadReverseN(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "Network", "Reverse", "1")
    End Function

    Public Function ReadCharacterSetN(ByVal strFileName As String) As String
        ' Last Network reader, with the text default "1".
        Return ReadIni(strFileName, "Network", "CharacterSet", "1")
    End Function

    Public Function ReadDeviceNameG(ByVal strFileName As String) As String
        ' The GPIO readers cover the common keys only, with no ISO, JIS, display or character-set
        ' keys.
        Return ReadIni(strFileName, "GPIO", "DeviceName", "")
    End Function

    Public Function ReadDeviceClassG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "DeviceClass", "")
    End Function

    Public Function ReadDeviceDescG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "DeviceDesc", "")
    End Function

    Public Function ReadSONameG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "SOName", "")
    End Function

    Public Function ReadADKConfigG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "ADKConfig", "")
    End Function

    Public Function ReadPortG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "Port", "")
    End Function

    Public Function ReadBaudrateG(ByVal strFileName As String) As String
        ' Unlike the other sections, this returns the raw text, so a missing key gives the string
        ' "0" and non-numeric text does not throw here.
        Return ReadIni(strFileName, "GPIO", "Baudrate", "0")
    End Function

    Public Function ReadBitLengthG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "BitLength", "0")
    End Function

    Public Function ReadParityG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "Parity", "0")
    End Function

    Public Function ReadStopG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "Stop", "0")
    End Function

    Public Function ReadXonXoffG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "XonXoff", "0")
    End Function

    Public Function ReadHandShakeG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "HandShake", "0")
    End Function

    Public Function ReadInputBufG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "InputBuf", "0")
    End Function

    Public Function ReadOutputBufG(ByVal strFileName As String) As String
        ' Text with a "0" default; "4096" stays the string "4096".
        Return ReadIni(strFileName, "GPIO", "OutputBuf", "0")
    End Function

    Public Function ReadTimeoutG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "Timeout", "0")
    End Function

    Public Function ReadPortShareG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "PortShare", "0")
    End Function

    Public Function ReadBaudrateSelG(ByVal strFileName As String) As String
        ' Text selection, returned as written.
        Return ReadIni(strFileName, "GPIO", "BaudrateSel", "")
    End Function

    Public Function ReadBitLengthSelG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "BitLengthSel", "")
    End Function

    Public Function ReadParitySelG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "ParitySel", "")
    End Function

    Public Function ReadStopSelG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "StopSel", "")
    End Function

    Public Function ReadXonXoffSelG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "XonXoffSel", "")
    End Function

    Public Function ReadHandShakeSelG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "HandShakeSel", "")
    End Function

    Public Function ReadIdleSleepG(ByVal strFileName As String) As String
        ' Returned as text, like every GPIO numeric key.
        Return ReadIni(strFileName, "GPIO", "IdleSleep", "0")
    End Function

    Public Function ReadInputSleepG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "InputSleep", "0")
    End Function

    Public Function ReadImageSleepG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "ImageSleep", "0")
    End Function

    Public Function ReadOpenLevelG(ByVal strFileName As String) As String
        ' A missing key gives the string "0".
        Return ReadIni(strFileName, "GPIO", "OpenLevel", "0")
    End Function

    Public Function ReadConnectorPinNoG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "ConnectorPinNo", "0")
    End Function

    Public Function ReadPulseOnTimeG(ByVal strFileName As String) As String
        Return ReadIni(strFileName, "GPIO", "PulseOnTime", "0")
    End Function

    Public Function ReadPulseOffTimeG(ByVal strFileName As String) As String
        ' Last GPIO reader; a missing key returns the string "0".
        Return ReadIni(strFileName, "GPIO", "PulseOffTime", "0")
    End Function

End Module
