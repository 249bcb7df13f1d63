' Stand-in for the SetupDi functions of Windows' setupapi.dll, which is not to be had here:
' managed code over the attached-device list of UsbDevices.vb, with the called members only. A
' handle names a snapshot of the devices of one interface class; a member index picks one of them.
Module SetupApiStub

    Private mcolLists As New Dictionary(Of Long, List(Of UsbDevice))
    Private mlngLastHandle As Long

    Public Function SetupDiGetClassDevs(ByRef ClassGuid As Guid, ByVal Enumerator As Object, ByVal hwndParent As IntPtr, ByVal Flags As Integer) As IntPtr
        mlngLastHandle = mlngLastHandle + 1
        mcolLists(mlngLastHandle) = UsbDevice.OfClass(New System.Guid(ClassGuid.Data1, ClassGuid.Data2, ClassGuid.Data3, ClassGuid.Data4))
        Return New IntPtr(mlngLastHandle)
    End Function

    Public Function SetupDiDestroyDeviceInfoList(ByVal DeviceInfoSet As IntPtr) As Integer
        Return mcolLists.Remove(DeviceInfoSet.ToInt64())
    End Function

    Public Function SetupDiEnumDeviceInfo(ByVal DeviceInfoSet As IntPtr, ByVal MemberIndex As Integer, ByRef DeviceInfoData As SP_DEVINFO_DATA) As Integer
        If MemberIndex >= mcolLists(DeviceInfoSet.ToInt64()).Count Then Return 0
        DeviceInfoData.DevInst = MemberIndex
        Return 1
    End Function

    ''' <summary>
    ''' Writes the instance ID and its closing null into the buffer, when DeviceInstanceIdSize
    ''' leaves room for both.
    ''' </summary>
    Public Function SetupDiGetDeviceInstanceId(ByVal DeviceInfoSet As IntPtr, ByRef DeviceInfoData As SP_DEVINFO_DATA, ByRef DeviceInstanceId As String, ByVal DeviceInstanceIdSize As Integer, ByRef RequiredSize As Integer) As Integer
        Dim strId As String = mcolLists(DeviceInfoSet.ToInt64())(DeviceInfoData.DevInst).InstanceId
        RequiredSize = Len(strId) + 1
        If DeviceInstanceIdSize < RequiredSize Then Return 0
        DeviceInstanceId = strId & Chr(0)
        Return 1
    End Function

    ''' <summary>
    ''' Past the end of the list it fails with ERROR_NO_MORE_ITEMS as the last DLL error.
    ''' </summary>
    Public Function SetupDiEnumDeviceInterfaces(ByVal DeviceInfoSet As IntPtr, ByVal DeviceInfoData As IntPtr, ByRef InterfaceClassGuid As Guid, ByVal MemberIndex As Integer, ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA) As Integer
        If MemberIndex >= mcolLists(DeviceInfoSet.ToInt64()).Count Then
            GetType(Runtime.InteropServices.Marshal).GetMethod("SetLastWin32Error", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, {ERROR_NO_MORE_ITEMS})
            Return 0
        End If
        DeviceInterfaceData.InterfaceGuid = InterfaceClassGuid
        DeviceInterfaceData.Reserved = MemberIndex
        Return 1
    End Function

    ''' <summary>
    ''' Gives the size the detail needs in RequiredSize, as Unicode text after the 4-byte cbSize.
    ''' When DeviceInterfaceDetailDataSize is smaller it fails, else it writes the device path and
    ''' its closing null.
    ''' </summary>
    Public Function SetupDiGetDeviceInterfaceDetail(ByVal DeviceInfoSet As IntPtr, ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA, ByRef DeviceInterfaceDetailData As SP_DEVICE_INTERFACE_DETAIL_DATA, ByVal DeviceInterfaceDetailDataSize As Integer, ByRef RequiredSize As Integer, ByVal DeviceInfoData As IntPtr) As Integer
        Dim strPath As String = mcolLists(DeviceInfoSet.ToInt64())(DeviceInterfaceData.Reserved).DevicePath
        RequiredSize = 4 + (Len(strPath) + 1) * 2
        If DeviceInterfaceDetailDataSize < RequiredSize Then Return 0
        DeviceInterfaceDetailData.DevicePath = strPath & Chr(0)
        Return 1
    End Function

End Module
