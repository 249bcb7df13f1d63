' Stand-in for the three System.Management (WMI) types that NumberofDevicesV2 uses; Mono's own
' answers every query with NotImplementedException. Whatever the query, it answers with the
' Win32_PnPEntity objects of the attached-device list of UsbDevices.vb, with the called members
' only: the DeviceID property and the escaped object path.
Namespace Global.System.Management

    Public Class ManagementObjectSearcher

        Public Sub New(ByVal queryString As String)
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim colObjects As New ManagementObjectCollection
            For Each objDevice As EasySet_OPOS_Cash.UsbDevice In EasySet_OPOS_Cash.UsbDevice.ReadAll()
                colObjects.Add(New ManagementObject With {.DeviceID = objDevice.InstanceId})
            Next
            Return colObjects
        End Function

    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class ManagementObject

        Friend DeviceID As String

        ''' <summary>
        ''' A property other than DeviceID is empty, as WMI gives a property with no value.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                If propertyName = "DeviceID" Then Return DeviceID
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Path As String
            Get
                Return "\\" & Environment.MachineName & "\root\cimv2:Win32_PnPEntity.DeviceID=""" & Replace(DeviceID, "\", "\\") & """"
            End Get
        End Property

    End Class

End Namespace
