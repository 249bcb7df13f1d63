' Loads the settings of one device from the shared gobjOPOS object into the form's controls, and
' writes the edited values back to it. On load, each Setting* routine builds a combo list from a
' comma-separated code string, and the matching Set* routine then selects the stored code. The
' port prefix decides which serial controls are shown, and the device class decides which of the
' shared txtData boxes appear and what their labels say. Save reads everything back through the
' Get* routines and Val, then calls gobjOPOS.Save. The buttons either save and run a cash drawer
' test, or query the drawer state through the CASH control's Open, Claim, Enable, Release and
' Close sequence.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports AxOposCashDrawer_CCO

Friend Class SettingFrm

    Public procStep As Integer
    Public oldDrawerState As Integer
    Public Const DISP_DT_NORMAL As Integer = &H0
    Public Const DISP_DT_BLINK As Integer = &H1
    Public Const DISP_DT_REVERSE As Integer = &H2
    Public Const DISP_DT_BLINK_REVERSE As Integer = &H3

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

    End Sub

    ''' <summary>
    ''' All three buttons are disabled while CheckDrawerStatus runs, so a second click cannot start
    ''' another Open/Claim sequence on CASH during the first. CheckDrawerStatus returns False both
    ''' when the drawer is closed and when any step of the sequence fails, so "CheckDrawer[CLOSE]"
    ''' appears in either case.
    ''' </summary>
    Private Sub btnCheckDrawer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckDrawer.Click
        Me.btnCheckDrawer.Enabled = False
        Me._cmdExecute_0.Enabled = False
        Me._cmdExecute_1.Enabled = False

        If CheckDrawerStatus() = True Then
            Me.btnCheckDrawer.Text = "CheckDrawer[OPEN]"

        Else
            Me.btnCheckDrawer.Text = "CheckDrawer[CLOSE]"

        End If


        Me.btnCheckDrawer.Enabled = True
        Me._cmdExecute_0.Enabled = True
        Me._cmdExecute_1.Enabled = True
    End Sub

    ''' <summary>
    ''' cmdExecute is a control array, and GetIndex gives the clicked member: 0 saves and then
    ''' tests, 1 saves and then closes the form. Save always runs first, so DeviceTest reads the
    ''' values just written into gobjOPOS rather than the ones loaded at start.
    ''' </summary>
    Private Sub cmdExecute_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExecute.Click
        Dim intIndex As Short = cmdExecute.GetIndex(eventSender)

        Me.btnCheckDrawer.Enabled = False
        Me._cmdExecute_0.Enabled = False
        Me._cmdExecute_1.Enabled = False

        Select Case intIndex
            Case 0
                Save()
                DeviceTest()

            Case 1
                Save()
                Me.Close()

        End Select

        Me.btnCheckDrawer.Enabled = True
        Me._cmdExecute_0.Enabled = True
        Me._cmdExecute_1.Enabled = True
    End Sub

    Private Sub SettingFrm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '-- 2009.12.17
        With Me
            .Text = gobjOPOS.mstrDeviceName & " Device Settings "
        End With

        With gobjOPOS

            lblName(0).Text = .mstrDeviceName

            'Set Port
            If Mid(.mstrPort, 1, 3) = "LPT" Or Mid(.mstrPort, 1, 3) = "USB" Or Mid(.mstrPort, 1, 3) = "TCP" Then
                ' Any port other than LPT, USB or TCP passes True. SettingPort still lists COM1 to
                ' COM10 only when the port also starts with "COM", so a GPIO port reaches its own
                ' branch there.
                SettingPort(False)
            Else
                SettingPort(True)
            End If

            ' For USB ports, the stored port is pushed into the combo only for the listed models.
            ' For other USB devices, the combo shows the port only if SettingPort found between 1
            ' and 99 devices and set the text itself.
            If Mid(.mstrPort, 1, 3) = "USB" Then
                If .mstrDeviceName = "A7U" Or .mstrDeviceName = "A8U" Or .mstrDeviceName = "A9U" _
                Or .mstrDeviceName = "A10U" Or .mstrDeviceName = "A10PLUSU" Or .mstrDeviceName = "MINIOU" _
                Or .mstrDeviceName = "ECP500U" Or .mstrDeviceName = "StandardCashU" Then
                    SetPort(.mstrPort)
                End If
            Else
                SetPort(.mstrPort)
            End If

            'Set BaudRate
            SettingBaudRate(.mstrBaudrateSel)
            SetBaudrate(.mlngBaudrate)

            'Set Bit-Length
            SettingBitLength(.mstrBitLengthSel)
            SetBitLength(.mlngBitLength)

            'Set Parity
            SettingParity(.mstrParitySel)
            SetParity(.mlngParity)

            'Set Stop
            SettingStop(.mstrStopSel)
            SetStop(.mlngStop)

            'Set Handshake
            SettingHandshake(.mstrHandShakeSel)
            SetHandShake(.mlngHandShake)

            ' txtData(4), (5), (7), (8) and (9) are reused per class: pulse times for CashDrawer,
            ' JIS2/Transmit Sentinels/ISO/JIS1 for MSR, and five LineDisplay values. Save reads
            ' the same indices per class, so any change here must be mirrored there.
            If gobjOPOS.mstrDeviceClass = "CashDrawer" Then
                SettingOpenLevel()
                SetOpenLevel(.mlngOpenLevel)

                SettingConnectorPinNo()
                SetConnectorPinNo(.mlngConnectorPinNo)

                ' Setting these texts fires txtData_Change, which checks txtData(4) and (5) for
                ' every class. A stored value outside 0 to 255, such as 300, shows the range
                ' message during load and is replaced by 100.
                txtData(4).Text = CStr(.mlngPulseOnTime)
                txtData(5).Text = CStr(.mlngPulseOffTime)

            ElseIf gobjOPOS.mstrDeviceClass = "Scanner" Then
                'nop

            ElseIf gobjOPOS.mstrDeviceClass = "MSR" Then
                txtData(4).Text = .mstrJISTwo
                txtData(5).Text = .mstrTransmitSentinels
                txtData(7).Text = .mstrISO
                txtData(8).Text = .mstrJISOne
            ElseIf gobjOPOS.mstrDeviceClass = "LineDisplay" Then
                txtData(4).Text = .mstrInterCharWait
                txtData(5).Text = .mstrReverse
                txtData(7).Text = .mstrBlink
                txtData(8).Text = .mstrBrightness
                txtData(9).Text = .mstrCharacterSet
            Else
            End If

            ' These five boxes are filled for every device class; the class-specific boxes above
            ' share the remaining indices.
            txtData(0).Text = CStr(.mlngInputBuf)
            txtData(1).Text = CStr(.mlngOutputBuf)
            txtData(2).Text = CStr(.mlngInputSleep)
            txtData(3).Text = CStr(.mlngTimeout)
            txtData(6).Text = CStr(.mlngImageSleep)


            ' LPT, USB, TCP and GPIO ports all hide the baud, bit length, parity, stop and
            ' handshake combos (cboData 1 to 5) and their labels 2 to 6. Only TCP shows Text1 with
            ' the stored IP text; any other prefix, such as COM, shows the serial controls.
            If Mid(.mstrPort, 1, 3) = "LPT" Or Mid(.mstrPort, 1, 3) = "USB" Then
                cboData(1).Visible = False
                cboData(2).Visible = False
                cboData(3).Visible = False
                cboData(4).Visible = False
                cboData(5).Visible = False
                lblName(2).Visible = False
                lblName(3).Visible = False
                lblName(4).Visible = False
                lblName(5).Visible = False
                lblName(6).Visible = False
                Text1.Enabled = False
                Text1.Visible = False
                Label1.Enabled = False
                Label1.Visible = False
            ElseIf Mid(.mstrPort, 1, 3) = "TCP" Then
                Text1.Text = .mstrTcpIp
                Text1.Enabled = True
                Text1.Visible = True
                Label1.Enabled = True
                Label1.Visible = True
                cboData(1).Visible = False
                cboData(2).Visible = False
                cboData(3).Visible = False
                cboData(4).Visible = False
                cboData(5).Visible = False
                lblName(2).Visible = False
                lblName(3).Visible = False
                lblName(4).Visible = False
                lblName(5).Visible = False
                lblName(6).Visible = False
            ElseIf Mid(.mstrPort, 1, 4) = "GPIO" Then
                cboData(1).Visible = False
                cboData(2).Visible = False
                cboData(3).Visible = False
                cboData(4).Visible = False
                cboData(5).Visible = False
                lblName(2).Visible = False
                lblName(3).Visible = False
                lblName(4).Visible = False
                lblName(5).Visible = False
                lblName(6).Visible = False
                Text1.Enabled = False
                Text1.Visible = False
                Label1.Enabled = False
                Label1.Visible = False
            Else
                cboData(1).Visible = True
                cboData(2).Visible = True
                cboData(3).Visible = True
                cboData(4).Visible = True
                cboData(5).Visible = True
                lblName(2).Visible = True
                lblName(3).Visible = True
                lblName(4).Visible = True
                lblName(5).Visible = True
                lblName(6).Visible = True
                Text1.Enabled = False
                Text1.Visible = False
                Label1.Enabled = False
                Label1.Visible = False
            End If

            '-- 초기화.
            Me._FrameName_3.Enabled = False
            ' Every class-specific control is first hidden and the frame disabled. Each branch
            ' below then turns on only its own controls, so Scanner and unknown classes keep the
            ' frame disabled with everything hidden.
            Me.cboData(6).Visible = False
            Me.cboData(7).Visible = False
            Me.txtData(4).Visible = False
            Me.txtData(5).Visible = False
            Me.txtData(7).Visible = False
            Me.txtData(8).Visible = False
            Me.txtData(9).Visible = False
            Me.txtData(10).Visible = False
            Me._lblName_13.Visible = False
            Me._lblName_14.Visible = False
            Me._lblName_15.Visible = False
            Me._lblName_16.Visible = False
            Me._lblName_19.Visible = False
            Me._lblName_20.Visible = False
            btnCheckDrawer.Visible = False
            btnCheckDrawer.Text = "CheckDrawer(unknown)"

            ' Only CashDrawer shows the open level and pin combos (cboData 6 and 7) and the check
            ' button; txtData(4) and (5) hold the pulse times here.
            If .mstrDeviceClass = "CashDrawer" Then
                '-- 캐쉬드로워 설정.
                Me._FrameName_3.Text = "CashDrawer Settings"

                Me._FrameName_3.Enabled = True
                Me.cboData(6).Visible = True
                Me.cboData(7).Visible = True
                Me.txtData(4).Visible = True
                Me.txtData(5).Visible = True
                Me._lblName_13.Visible = True
                Me._lblName_14.Visible = True
                Me._lblName_15.Visible = True
                Me._lblName_16.Visible = True
                Me.btnCheckDrawer.Visible = True

                '-- 2009.12.17
                Me._lblName_13.Text = "Open Level :"
                Me._lblName_14.Text = "Pin No :"
                Me._lblName_15.Text = "Pulse ON Time :"
                Me._lblName_16.Text = "Pulse OFF Time :"
            ElseIf gobjOPOS.mstrDeviceClass = "Scanner" Then
                '-- 스캐너 설정.
                Me._FrameName_3.Text = "Scanner Settings"
            ElseIf gobjOPOS.mstrDeviceClass = "LineDisplay" Then
                ' LineDisplay shows five boxes and uses label 19 as well; txtData(10) and label 20
                ' stay hidden for every class.
                Me._FrameName_3.Text = "LineDisplay Settings"

                Me._FrameName_3.Enabled = True
                Me._lblName_13.Visible = True
                Me._lblName_14.Visible = True
                Me._lblName_15.Visible = True
                Me._lblName_16.Visible = True
                Me._lblName_19.Visible = True
                Me.txtData(4).Visible = True
                Me.txtData(5).Visible = True
                Me.txtData(7).Visible = True
                Me.txtData(8).Visible = True
                Me.txtData(9).Visible = True

                '-- 2009.12.17
                Me._lblName_13.Text = "Blink :"
                Me._lblName_14.Text = "Brightness :"
                Me._lblName_15.Text = "InterCharWait :"
                Me._lblName_16.Text = "Reverse :"
                Me._lblName_19.Text = "CharacterSet :"

            ElseIf gobjOPOS.mstrDeviceClass = "MSR" Then
                '-- MSR
                Me._FrameName_3.Text = "MSR Settings"

                ' MSR shows four boxes, txtData(4), (5), (7) and (8), with labels 13 to 16.
                Me._FrameName_3.Enabled = True
                Me._lblName_13.Visible = True
                Me._lblName_14.Visible = True
                Me._lblName_15.Visible = True
                Me._lblName_16.Visible = True
                Me.txtData(4).Visible = True
                Me.txtData(5).Visible = True
                Me.txtData(7).Visible = True
                Me.txtData(8).Visible = True


                '-- 2009.12.17
                Me._lblName_13.Text = "ISO :"
                Me._lblName_14.Text = "JIS :"
                Me._lblName_15.Text = "JIS2 :"
                Me._lblName_16.Text = "Transmit Sentinel :"

            Else
                ' Classes not named above only get a generic frame title, and nothing else in the
                ' frame is shown.
                Me._FrameName_3.Text = "[ Device Description ]"
            End If

        End With

    End Sub

    ''' <summary>
    ''' Values from text boxes pass through Val, which keeps only a leading number, so "12abc" saves
    ''' as 12 and an empty box as 0. A Get* routine whose combo text matches none of its cases
    ''' returns 0. For a USB port the baud list is empty, so mlngBaudrate is saved as 0.
    ''' </summary>
    Private Sub Save()
        Dim intIndex As Integer

        With gobjOPOS

            ' GetPort returns the combo's Text rather than a selected item, so the port text set
            ' during load is kept even when it is not in the list.
            .mstrPort = GetPort()

            ' The number after the three-letter port kind counts: "USB003" gives 3 and "USB010"
            ' gives 10. A port text without a number, such as "USB" or "", gives 0.
            intIndex = Val(Mid(.mstrPort, 4))

            If intIndex >= 0 Then
                ' The device index is zero-based, so "USB003" asks for device 2.
                .mstrSymbolicLink = GetSymbolicLink(intIndex - 1)
                ' These serial fields are written for every port kind, including ports whose
                ' combos were hidden at load.
                .mlngBaudrate = GetBaudrate()
                .mlngBitLength = GetBitLength()
                .mlngParity = GetParity()
                .mlngStop = GetStop()
                .mlngHandShake = GetHandShake()
                .mlngInputBuf = CInt(Val(txtData(0).Text))
                .mlngOutputBuf = CInt(Val(txtData(1).Text))
                .mlngInputSleep = CInt(Val(txtData(2).Text))
                .mlngImageSleep = CInt(Val(txtData(6).Text))
                .mlngTimeout = CInt(Val(txtData(3).Text))
                ''-- TCP/IP.
                .mstrTcpIp = Text1.Text

                ' The class branches read the same txtData indices that SettingFrm_Load filled.
                ' LineDisplay and MSR values are stored as the text of Val's result, so " 05"
                ' becomes "5" and "abc" becomes "0".
                If .mstrDeviceClass = "CashDrawer" Then
                    .mlngOpenLevel = GetOpenLevel()
                    .mlngConnectorPinNo = GetConnectorPinNo()
                    .mlngPulseOnTime = CInt(Val(txtData(4).Text))
                    .mlngPulseOffTime = CInt(Val(txtData(5).Text))
                ElseIf .mstrDeviceClass = "Scanner" Then

                ElseIf .mstrDeviceClass = "LineDisplay" Then
                    .mstrInterCharWait = Val(txtData(4).Text).ToString
                    .mstrReverse = Val(txtData(5).Text).ToString
                    .mstrBlink = Val(txtData(7).Text).ToString
                    .mstrBrightness = Val(txtData(8).Text).ToString
                    .mstrCharacterSet = Val(txtData(9).Text).ToString

                ElseIf .mstrDeviceClass = "MSR" Then
                    .mstrJISTwo = Val(txtData(4).Text).ToString
                    .mstrTransmitSentinels = Val(txtData(5).Text).ToString
                    .mstrISO = Val(txtData(7).Text).ToString
                    .mstrJISOne = Val(txtData(8).Text).ToString
                Else
                End If

                ' Persisting happens once, after every field on gobjOPOS has been updated from the
                ' form.
                .Save(False)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fills the port combo for the kind given by the stored port prefix. USB entries are numbered
    ''' from the count that NumberofDevicesV3 returns for the driver class GUID. A count of 0, or of
    ''' 100 or more, leaves the list empty. Names ending in "P" get LPT1 to LPT8, and any other case
    ''' gets no entries.
    ''' </summary>
    Private Sub SettingPort(ByVal blnCOM As Boolean)
        Dim i As Integer
        Dim intCount As Integer
        Dim strPort As String

        cboData(0).Items.Clear()

        If blnCOM = True And Mid(gobjOPOS.mstrPort, 1, 3) = "COM" Then
            cboData(0).Items.Add("COM1")
            cboData(0).Items.Add("COM2")
            cboData(0).Items.Add("COM3")
            cboData(0).Items.Add("COM4")
            cboData(0).Items.Add("COM5")
            cboData(0).Items.Add("COM6")
            cboData(0).Items.Add("COM7")
            cboData(0).Items.Add("COM8")
            cboData(0).Items.Add("COM9")
            cboData(0).Items.Add("COM10")
        Else
            With gobjOPOS
                If Mid(.mstrPort, 1, 3) = "USB" Then
                    'USBF001~
                    intCount = .NumberofDevicesV3(gobjOPOS.mstrDriverClassGUID)

                    If intCount <> 0 And intCount < 100 Then
                        ' Rewrites gobjOPOS.mstrPort itself, not just the combo, so a bare "USB"
                        ' for this model is saved as "USB001" later.
                        If .mstrDeviceName = "StandardCashU" And .mstrPort = "USB" Then
                            .mstrPort = "USB001"
                        End If

                        cboData(0).Text = .mstrPort

                        For i = 0 To intCount - 1
                            ' Keeps three digits in the name: i = 8 gives "USB009" and i = 9 gives
                            ' "USB010". The count limit below 100 keeps i + 1 at two digits or
                            ' fewer.
                            If i < 9 Then
                                strPort = "USB00" & CStr(i + 1)
                            Else
                                strPort = "USB0" & CStr(i + 1)
                            End If

                            cboData(0).Items.Add(strPort)
                        Next i
                    End If
                ElseIf Mid(.mstrPort, 1, 3) = "TCP" Then
                    cboData(0).Items.Add("TCP9100")
                ElseIf Mid(.mstrPort, 1, 4) = "GPIO" Then
                    cboData(0).Items.Add("GPIO1")
                Else
                    If VB.Right(.mstrDeviceName, 1) = "P" Then
                        cboData(0).Items.Add("LPT1")
                        cboData(0).Items.Add("LPT2")
                        cboData(0).Items.Add("LPT3")
                        cboData(0).Items.Add("LPT4")
                        cboData(0).Items.Add("LPT5")
                        cboData(0).Items.Add("LPT6")
                        cboData(0).Items.Add("LPT7")
                        cboData(0).Items.Add("LPT8")

                    End If
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' If setting the text raises an error, falls back to the first list entry.
    ''' </summary>
    Private Sub SetPort(ByVal strPort As String)
        On Error GoTo ErrHandler

        cboData(0).Text = strPort

        Exit Sub
ErrHandler:
        cboData(0).SelectedIndex = 0
    End Sub

    Private Function GetPort() As String
        GetPort = cboData(0).Text
    End Function

    ''' <summary>
    ''' Only device names ending in "U" get a device ID, read by index from the same driver class
    ''' GUID used to build the USB port list. Other names, or a device count of 0, leave the result
    ''' as Nothing.
    ''' </summary>
    Private Function GetSymbolicLink(ByVal Index As Integer) As String
        Dim intCount As Integer

        If VB.Right(gobjOPOS.mstrDeviceName, 1) = "U" Then
            intCount = gobjOPOS.NumberofDevicesV3(gobjOPOS.mstrDriverClassGUID)

            If intCount <> 0 Then
                GetSymbolicLink = gobjOPOS.GetDeviceIDV3(gobjOPOS.mstrDriverClassGUID, Index)
            End If
        End If
    End Function

    ''' <summary>
    ''' Baud codes 4 to 10 map to 2400 through 115200 bps; codes outside that range are skipped. For
    ''' example, "6,99,10" lists 9600 and 115200 bps, and an empty string lists nothing.
    ''' </summary>
    Private Sub SettingBaudRate(ByVal strBaudrateSel As String)
        Dim i As Integer
        Dim strArray As Object

        cboData(1).Items.Clear()

        strArray = Split(strBaudrateSel, ",", -1, CompareMethod.Text)

        If Not IsDBNull(strArray) Then
            ' Only COM ports use the selection string; GPIO always gets the single 9600 bps entry,
            ' and other port kinds get an empty list.
            If Mid(gobjOPOS.mstrPort, 1, 3) = "COM" Then
                For i = 0 To UBound(strArray)
                    Select Case strArray(i)
                        Case "4"
                            cboData(1).Items.Add("2400 bps")
                        Case "5"
                            cboData(1).Items.Add("4800 bps")
                        Case "6"
                            cboData(1).Items.Add("9600 bps")
                        Case "7"
                            cboData(1).Items.Add("19200 bps")
                        Case "8"
                            cboData(1).Items.Add("38400 bps")
                        Case "9"
                            cboData(1).Items.Add("57600 bps")
                        Case "10"
                            cboData(1).Items.Add("115200 bps")
                    End Select
                Next i
            ElseIf Mid(gobjOPOS.mstrPort, 1, 4) = "GPIO" Then
                cboData(1).Items.Add("9600 bps")
            End If

            strArray = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Uses the same code table as SettingBaudRate and GetBaudrate, so all three must change
    ''' together. A code outside 4 to 10 leaves the combo text unchanged.
    ''' </summary>
    Private Sub SetBaudrate(ByVal lngBaudrate As Integer)
        On Error GoTo ErrHandler

        If Mid(gobjOPOS.mstrPort, 1, 3) = "COM" Then
            Select Case lngBaudrate
                Case 4 : cboData(1).Text = "2400 bps"
                Case 5 : cboData(1).Text = "4800 bps"
                Case 6 : cboData(1).Text = "9600 bps"
                Case 7 : cboData(1).Text = "19200 bps"
                Case 8 : cboData(1).Text = "38400 bps"
                Case 9 : cboData(1).Text = "57600 bps"
                Case 10 : cboData(1).Text = "115200 bps"
            End Select
        ElseIf Mid(gobjOPOS.mstrPort, 1, 4) = "GPIO" Then
            cboData(1).Text = "9600 bps"
        End If

        Exit Sub
ErrHandler:
        cboData(1).SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' This is the inverse of SetBaudrate's table; text that matches no entry, including an empty
    ''' combo, returns 0.
    ''' </summary>
    Private Function GetBaudrate() As Integer
        Select Case cboData(1).Text
            Case "2400 bps" : GetBaudrate = 4
            Case "4800 bps" : GetBaudrate = 5
            Case "9600 bps" : GetBaudrate = 6
            Case "19200 bps" : GetBaudrate = 7
            Case "38400 bps" : GetBaudrate = 8
            Case "57600 bps" : GetBaudrate = 9
            Case "115200 bps" : GetBaudrate = 10
        End Select

    End Function

    ''' <summary>
    ''' Code "0" lists 7 bit and "1" lists 8 bit; other codes add nothing.
    ''' </summary>
    Private Sub SettingBitLength(ByVal strBitLengthSel As String)
        Dim i As Integer
        Dim strArray As Object

        cboData(2).Items.Clear()

        strArray = Split(strBitLengthSel, ",", -1, CompareMethod.Text)

        If Not IsDBNull(strArray) Then
            For i = 0 To UBound(strArray)
                Select Case strArray(i)
                    Case "0"
                        cboData(2).Items.Add("7 bit")
                    Case "1"
                        cboData(2).Items.Add("8 bit")
                End Select
            Next i

            strArray = Nothing
        End If
    End Sub

    ''' <summary>
    ''' A code other than 0 or 1 leaves the combo text unchanged, and errors are ignored.
    ''' </summary>
    Private Sub SetBitLength(ByVal lngBitLength As Integer)
        On Error GoTo ErrHandler

        Select Case lngBitLength
            Case 0 : cboData(2).Text = "7 bit"
            Case 1 : cboData(2).Text = "8 bit"
        End Select

        Exit Sub
ErrHandler:
    End Sub

    ''' <summary>
    ''' Unmatched or empty text returns 0, the same code as "7 bit".
    ''' </summary>
    Private Function GetBitLength() As Integer
        Select Case cboData(2).Text
            Case "7 bit" : GetBitLength = 0
            Case "8 bit" : GetBitLength = 1
        End Select
    End Function


    ''' <summary>
    ''' Parity codes are 0 = NONE, 1 = EVEN and 2 = ODD; these match SetParity, GetParity and the
    ''' letters chosen in DeviceTest.
    ''' </summary>
    Private Sub SettingParity(ByVal strParitySel As String)
        Dim i As Integer
        Dim strArray As Object

        cboData(3).Items.Clear()

        strArray = Split(strParitySel, ",", -1, CompareMethod.Text)
        If Not IsDBNull(strArray) Then
            For i = 0 To UBound(strArray)
                Select Case strArray(i)
                    Case "0"
                        cboData(3).Items.Add("NONE")
                    Case "1"
                        cboData(3).Items.Add("EVEN")
                    Case "2"
                        cboData(3).Items.Add("ODD")
                End Select
            Next i

            strArray = Nothing
        End If
    End Sub

    Private Sub SetParity(ByVal lngParity As Integer)
        On Error GoTo ErrHandler

        Select Case lngParity
            Case 0 : cboData(3).Text = "NONE"
            Case 1 : cboData(3).Text = "EVEN"
            Case 2 : cboData(3).Text = "ODD"
        End Select

        Exit Sub
ErrHandler:
    End Sub

    ''' <summary>
    ''' Unmatched or empty text returns 0, the same code as "NONE".
    ''' </summary>
    Private Function GetParity() As Integer
        Select Case cboData(3).Text
            Case "NONE" : GetParity = 0
            Case "EVEN" : GetParity = 1
            Case "ODD" : GetParity = 2
        End Select
    End Function

    ''' <summary>
    ''' Only code "1" produces an entry; any other code in the selection string is dropped.
    ''' </summary>
    Private Sub SettingStop(ByVal strStopSel As String)
        Dim i As Integer
        Dim strArray As Object

        cboData(4).Items.Clear()

        strArray = Split(strStopSel, ",", -1, CompareMethod.Text)
        If Not IsDBNull(strArray) Then
            For i = 0 To UBound(strArray)
                Select Case strArray(i)
                    Case "1"
                        cboData(4).Items.Add("1 bit")
                End Select
            Next i

            strArray = Nothing
        End If
    End Sub

    Private Sub SetStop(ByVal lngStop As Integer)
        On Error GoTo ErrHandler

        Select Case lngStop
            Case 1
                cboData(4).Text = "1 bit"
            Case Else
                '-- 1.5 bit는 사용하지 않는다.
        End Select

        Exit Sub
ErrHandler:
    End Sub

    ''' <summary>
    ''' Any text other than "1 bit", including an empty combo, returns 0.
    ''' </summary>
    Private Function GetStop() As Integer
        Select Case cboData(4).Text
            Case "1 bit" : GetStop = 1

            Case Else
                '-- 1.5 bit
        End Select
    End Function


    ''' <summary>
    ''' Only handshake code "2" (DTR/DSR) is offered; every other code is skipped.
    ''' </summary>
    Private Sub SettingHandshake(ByVal strHandShakeSel As String)
        Dim i As Integer
        Dim strArray As Object

        cboData(5).Items.Clear()

        strArray = Split(strHandShakeSel, ",", -1, CompareMethod.Text)
        If Not IsDBNull(strArray) Then
            For i = 0 To UBound(strArray)
                Select Case strArray(i)
                    Case "2"
                        cboData(5).Items.Add("DTR/DSR")
                End Select
            Next i

            strArray = Nothing
        End If
    End Sub

    Private Sub SetHandShake(ByVal lngHandShake As Integer)
        On Error GoTo ErrHandler

        Select Case lngHandShake
            Case 2
                cboData(5).Text = "DTR/DSR"
        End Select

        Exit Sub
ErrHandler:
        cboData(5).SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Any text other than "DTR/DSR" returns 0.
    ''' </summary>
    Private Function GetHandShake() As Integer
        Select Case cboData(5).Text
            Case "DTR/DSR" : GetHandShake = 2
        End Select
    End Function

    ''' <summary>
    ''' The open level list is fixed at "0" and "1" and ignores any selection string.
    ''' </summary>
    Private Sub SettingOpenLevel()
        cboData(6).Items.Clear()
        cboData(6).Items.Add("0")
        cboData(6).Items.Add("1")
    End Sub

    Private Sub SetOpenLevel(ByVal lngOpenLevel As Integer)
        On Error GoTo ErrHandler

        cboData(6).Text = CStr(lngOpenLevel)
        Exit Sub
ErrHandler:
        cboData(6).SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The IsNumeric check keeps CInt from raising on bad text, so non-numeric text returns 0.
    ''' Numeric text outside the list, such as "3", is returned as is.
    ''' </summary>
    Private Function GetOpenLevel() As Integer
        If IsNumeric(cboData(6).Text) Then
            GetOpenLevel = CInt(cboData(6).Text)
        End If
    End Function

    ''' <summary>
    ''' The pin list is fixed at "2" and "5". SetConnectorPinNo writes the stored number as text, so
    ''' a value not in the list still shows in the combo.
    ''' </summary>
    Private Sub SettingConnectorPinNo()
        cboData(7).Items.Clear()
        cboData(7).Items.Add("2")
        cboData(7).Items.Add("5")
    End Sub

    Private Sub SetConnectorPinNo(ByVal lngConnectorPinNo As Integer)
        On Error GoTo ErrHandler

        cboData(7).Text = CStr(lngConnectorPinNo)
        Exit Sub
ErrHandler:
        cboData(7).SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Val keeps only the leading number, so a non-numeric text returns 0.
    ''' </summary>
    Private Function GetConnectorPinNo() As Integer
        GetConnectorPinNo = CInt(Val(cboData(7).Text))
    End Function


    ''' <summary>
    ''' Runs Open with the stored key name, ClaimDevice with a 1000 ms timeout, and enabling, then
    ''' reads DrawerOpened before releasing and closing. Each failed step undoes the earlier ones in
    ''' reverse order and leaves the result at its default of False. DeviceEnabled is a property
    ''' with no return value, so its outcome is read from ResultCode.
    ''' </summary>
    Private Function CheckDrawerStatus() As Boolean
        Dim ret As Integer

        '-- 드로워 사용을 위해서는 반드시 Open() method를 실행해주어야 한다.
        ret = CASH.Open(gobjOPOS.mstrKeyName)
        If ret <> 0 Then
            Exit Function
        End If

        '--  드로워 사용을 위해서는 반드시 ClaimDevice() method를 실행해 주어야 한다.
        ret = CASH.ClaimDevice(1000)
        If (ret <> 0) Then
            CASH.Close()
            Exit Function
        End If

        '--  "열림" 메소드를 사용하기 위해서는 장치가 활성화 상태여야 한다.
        CASH.FreezeEvents = True
        ' FreezeEvents is set to True first, so the StatusUpdate raised by enabling is held back
        ' instead of being delivered while this routine runs.
        CASH.DeviceEnabled = True     ' After this proprety is set to TRUE, opos generates a StatusUpdate event.
        If CASH.ResultCode <> 0 Then
            CASH.ReleaseDevice()
            CASH.Close()
            Exit Function
        End If

        CheckDrawerStatus = CASH.DrawerOpened

        '-- 드로워 사용이 완료된 후, release설정을 해주어야 한다.
        CASH.ReleaseDevice()

        '-- 드로워 사용을 종료하기 전에 반드시 Close method를 실행시켜줘야 한다.
        CASH.Close()

    End Function

    ''' <summary>
    ''' Follows the same Open, Claim, Enable order as CheckDrawerStatus, but with a 3000 ms claim
    ''' timeout, and then pulses the drawer. Unlike the status check, it sets DeviceEnabled back to
    ''' False before ReleaseDevice, on both the failure path and the normal path.
    ''' </summary>
    Private Sub PrintingTest_CashDrawer()
        Dim ret As Integer

        '-- 드로워 사용을 위해서는 반드시 Open() method를 실행해주어야 한다.
        ret = CASH.Open(gobjOPOS.mstrKeyName)
        If ret <> 0 Then Exit Sub       'errcaseopen

        '--  드로워 사용을 위해서는 반드시 ClaimDevice() method를 실행해 주어야 한다.
        ret = CASH.ClaimDevice(3000)
        If (ret <> 0) Then
            CASH.Close()
            Exit Sub    ' errclaim
        End If

        '--  "열림" 메소드를 사용하기 위해서는 장치가 활성화 상태여야 한다.
        CASH.FreezeEvents = True
        CASH.DeviceEnabled = True     ' After this proprety is set to TRUE, opos generates a StatusUpdate event.
        If CASH.ResultCode <> 0 Then
            CASH.ReleaseDevice()
            CASH.Close()
            Exit Sub ' errenable
        End If

        MsgBox("CASH.OpenDrawer()")

        '--  드로워를 연다.
        ret = CASH.OpenDrawer()

        ' DrawerOpened is read right after OpenDrawer returns, so the message appears only if the
        ' device already reports the drawer as open at that moment.
        If CASH.DrawerOpened = True Then
            MsgBox("DrawerOpened ")
        End If

        '--  If pulse fails, then destroy the device objects.
        If (CASH.ResultCode <> 0) Then
            CASH.DeviceEnabled = False
            CASH.ReleaseDevice()
            CASH.Close()
            Exit Sub    ' errPulse
        End If

        '-- 드로워 사용이 완료된 후, disable설정과 release설정을 해주어야 한다.
        CASH.DeviceEnabled = False
        CASH.ReleaseDevice()

        '-- 드로워 사용을 종료하기 전에 반드시 Close method를 실행시켜줘야 한다.
        CASH.Close()

        Exit Sub

    End Sub

    ''' <summary>
    ''' Runs on every text change, including typing and the assignments made in Load. Typing "256"
    ''' passes at "2" and "25" and fails at "256"; a negative value such as "-5" also fails. Writing
    ''' 100 fires this handler again, and that value passes.
    ''' </summary>
    Private Sub txtData_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtData.TextChanged
        Dim Index As Short = txtData.GetIndex(eventSender)
        Select Case Index
            Case 4
                '-- Pulse ON
                Dim lngPulseOn As Long = CLng(Val(txtData(4).Text))
                If lngPulseOn < 0 Or 255 < lngPulseOn Then
                    MsgBox("Range : 0 ≤ t1 ≤ 255, Default = 100")
                    ' Option Strict Off lets the integer 100 convert to the text "100".
                    txtData(4).Text = 100
                End If

            Case 5
                '-- Pulse OFF
                Dim lngPulseOff As Long = CLng(Val(txtData(5).Text))
                If lngPulseOff < 0 Or 255 < lngPulseOff Then
                    MsgBox("Range : 0 ≤ t2 ≤ 255, Default = 100")
                    txtData(5).Text = 100
                End If
        End Select
    End Sub

    Private Sub DeviceTest()
        Dim strParity As String
        Select Case gobjOPOS.mlngParity
            Case 0 : strParity = "N"
            Case 1 : strParity = "E"
            Case 2 : strParity = "O"
        End Select

        Dim strBaudrate As String
        Select Case gobjOPOS.mlngBaudrate
            Case 4 : strBaudrate = "2400"
            Case 5 : strBaudrate = "4800"
            Case 6 : strBaudrate = "9600"
            Case 7 : strBaudrate = "19200"
            Case 8 : strBaudrate = "38400"
            Case 9 : strBaudrate = "57600"
            Case 10 : strBaudrate = "115200"
        End Select

        Dim strByte As String
        If gobjOPOS.mlngBitLength = 1 Then
            strByte = "8"
        End If

        ' Only the CashDrawer class has a device test; every other class does nothing after the
        ' save.
        Select Case gobjOPOS.mstrDeviceClass
            Case "CashDrawer" : Call PrintingTest_CashDrawer()

            Case Else
        End Select
    End Sub
End Class
