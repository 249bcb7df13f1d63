' Stand-in for the USB devices attached to the machine, which the SetupAPI, PBUTIL and WMI
' stand-ins all read. The list is a text file named by the environment variable USB_DEVICES, one
' device a line: its instance ID and its interface class GUID, such as
' "USB\VID_0483&PID_A036\0001 {28D78FAD-5A12-11D1-AE5B-0000F803A8C2}". Unset means nothing
' attached.
Friend Class UsbDevice

    Public InstanceId As String
    Public ClassGuid As System.Guid

    ''' <summary>
    ''' The interface path, as "\\?\usb#vid_0483&amp;pid_a036#0001#{28d78fad-...}".
    ''' </summary>
    Public ReadOnly Property DevicePath As String
        Get
            Return "\\?\" & LCase(Replace(InstanceId, "\", "#")) & "#" & ClassGuid.ToString("B")
        End Get
    End Property

    Public Shared Function ReadAll() As List(Of UsbDevice)
        Dim colDevices As New List(Of UsbDevice)
        Dim strFile As String = Environment.GetEnvironmentVariable("USB_DEVICES")
        If strFile = "" Then Return colDevices
        For Each strLine As String In IO.File.ReadAllLines(strFile)
            Dim strParts() As String = Split(Trim(strLine), " ")
            If UBound(strParts) = 1 Then
                colDevices.Add(New UsbDevice With {.InstanceId = strParts(0), .ClassGuid = New System.Guid(strParts(1))})
            End If
        Next
        Return colDevices
    End Function

    Public Shared Function OfClass(ByVal objClass As System.Guid) As List(Of UsbDevice)
        Return ReadAll().FindAll(Function(objDevice) objDevice.ClassGuid = objClass)
    End Function

End Class
