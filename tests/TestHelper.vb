Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test class inherits this: the registry store is a temporary folder of its own, emptied
''' before each test, and no USB device is attached until a test lists one.
''' </summary>
Public MustInherit Class TestBase

    Protected Shared ReadOnly SetupFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OPOSSetup.ini")
    Protected Shared ReadOnly CashDrawerKey As String = GetRegSubKey("CashDrawer")

    Shared Sub New()
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName()))
    End Sub

    Protected Sub New()
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE", False)
        Environment.SetEnvironmentVariable("USB_DEVICES", Nothing)
    End Sub

    ''' <summary>
    ''' Imports a device from the shipped setup file into gobjOPOS and opens its dialog, as Main does.
    ''' </summary>
    Friend Function OpenDialog(ByVal strDeviceType As String) As SettingFrm
        gobjOPOS = New OPOSCls
        gobjOPOS.Read(SetupFile, strDeviceType)
        Return ShowDialogOf(gobjOPOS)
    End Function

    Friend Function ShowDialogOf(ByVal objOPOS As OPOSCls) As SettingFrm
        gobjOPOS = objOPOS
        Dim frmSetting As New SettingFrm
        frmSetting.Show()
        Return frmSetting
    End Function

    Friend Function LoadDevice(ByVal strDeviceClass As String, ByVal strKeyName As String) As OPOSCls
        Dim objOPOS As New OPOSCls
        objOPOS.Load(strDeviceClass, strKeyName)
        Return objOPOS
    End Function

    Protected Sub AttachUsbDevices(ByVal ParamArray strLines() As String)
        Dim strFile As String = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(strFile, strLines)
        Environment.SetEnvironmentVariable("USB_DEVICES", strFile)
    End Sub

End Class

''' <summary>
''' Closes each message box that opens while it lives, keeping the message.
''' </summary>
Public Class MessageCloser
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private WithEvents mobjTimer As New Timer With {.Interval = 50, .Enabled = True}

    Private Sub mobjTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mobjTimer.Tick
        For Each objForm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If objForm.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(objForm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objForm)))
                objForm.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mobjTimer.Dispose()
    End Sub

End Class
