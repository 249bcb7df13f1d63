''' <summary>
''' The start: EasySetOPOSCash SETUPFILE DEVICETYPE imports that device from the setup file into
''' gobjOPOS, the device that SettingFrm shows, and opens its settings dialog.
''' </summary>
Module MainMdl

    Public gobjOPOS As OPOSCls

    Public Sub Main(ByVal strArgs() As String)
        gobjOPOS = New OPOSCls
        gobjOPOS.Read(strArgs(0), strArgs(1))
        Application.Run(New SettingFrm)
    End Sub

End Module
