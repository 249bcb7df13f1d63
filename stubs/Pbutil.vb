' Stand-in for the drawer maker's PBUTIL DLL, which is not to be had here: managed code over the
' attached-device list of UsbDevices.vb, with the called members only. It finds the devices of
' one driver class GUID; a GUID it cannot read matches no device.
Module PbutilStub

    Private Function DevicesOfClass(ByVal strGuid As String) As List(Of UsbDevice)
        Dim objClass As System.Guid
        If Not System.Guid.TryParse(strGuid, objClass) Then Return New List(Of UsbDevice)
        Return UsbDevice.OfClass(objClass)
    End Function

    Public Function PBUTIL_NumberofDevices(ByVal strGuid As String) As Integer
        Return DevicesOfClass(strGuid).Count
    End Function

    ''' <summary>
    ''' Returns the length of the Index-th device's path, and writes the path into strBuffer when
    ''' intBufSize leaves room for it. An index past the list gives 0.
    ''' </summary>
    Public Function PBUTIL_GetDeviceID(ByVal strGuid As String, ByVal Index As Integer, ByVal intBufSize As Integer, ByRef strBuffer As String) As Integer
        Dim colDevices As List(Of UsbDevice) = DevicesOfClass(strGuid)
        If Index < 0 Or Index >= colDevices.Count Then Return 0
        Dim strPath As String = colDevices(Index).DevicePath
        If intBufSize >= Len(strPath) Then strBuffer = strPath
        Return Len(strPath)
    End Function

End Module
