''' <summary>
''' The SetupAPI constants and structures that GetDeviceID and NumberofDevices hand to the
''' SetupDi functions. Guid is the project's own four-part GUID, not System.Guid.
''' </summary>
Module SetupApiMdl

    Public Const DIGCF_PRESENT As Integer = &H2
    Public Const DIGCF_DEVICEINTERFACE As Integer = &H10
    Public Const INVALID_HANDLE_VALUE As Integer = -1
    Public Const ERROR_NO_MORE_ITEMS As Integer = 259

End Module

Public Structure Guid
    Public Data1 As Integer
    Public Data2 As Short
    Public Data3 As Short
    <VBFixedArray(7)> Public Data4() As Byte
End Structure

Public Structure SP_DEVINFO_DATA
    Public cbSize As Integer
    Public ClassGuid As Guid
    Public DevInst As Integer
    Public Reserved As Integer
End Structure

Public Structure SP_DEVICE_INTERFACE_DATA
    Public cbSize As Integer
    Public InterfaceGuid As Guid
    Public Flags As Integer
    Public Reserved As Integer
End Structure

Public Structure SP_DEVICE_INTERFACE_DETAIL_DATA
    Public cbSize As Integer
    <VBFixedString(256)> Public DevicePath As String
End Structure
