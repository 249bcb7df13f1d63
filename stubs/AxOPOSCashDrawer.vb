' Stand-in for the OPOS CashDrawer ActiveX control (AxOposCashDrawer_CCO.AxOPOSCashDrawer) and
' the drawer behind it, neither of which is to be had here. It derives from Control, since
' Mono's AxHost cannot make a window. Open finds the device as a key or a logical device name
' under the CashDrawer class key of the OPOS registry tree; claim, enable and OpenDrawer follow
' the OPOS order and answer with the OPOS result codes. Once opened, the drawer stays open.
Namespace Global.AxOposCashDrawer_CCO

    Public Class AxOPOSCashDrawer
        Inherits Control
        Implements ISupportInitialize

        Private Const OPOS_SUCCESS As Integer = 0
        Private Const OPOS_E_CLOSED As Integer = 101
        Private Const OPOS_E_NOTCLAIMED As Integer = 103
        Private Const OPOS_E_DISABLED As Integer = 105
        Private Const OPOS_E_ILLEGAL As Integer = 106
        Private Const OPOS_E_NOEXIST As Integer = 109

        Private mblnOpened As Boolean
        Private mblnClaimed As Boolean
        Private mblnEnabled As Boolean
        Private mblnDrawerOpened As Boolean
        Private mlngResultCode As Integer

        Public Property OcxState As AxHost.State

        Public Property FreezeEvents As Boolean

        Public ReadOnly Property ResultCode As Integer
            Get
                Return mlngResultCode
            End Get
        End Property

        Public ReadOnly Property DrawerOpened As Boolean
            Get
                Return mblnDrawerOpened
            End Get
        End Property

        Public Property DeviceEnabled As Boolean
            Get
                Return mblnEnabled
            End Get
            Set(ByVal blnValue As Boolean)
                If Answer(mblnClaimed, OPOS_E_NOTCLAIMED) = OPOS_SUCCESS Then mblnEnabled = blnValue
            End Set
        End Property

        Public Function Open(ByVal DeviceName As String) As Integer
            If mblnOpened Then Return Answer(False, OPOS_E_ILLEGAL)

            Dim strSub As String = EasySet_OPOS_Cash.GetRegSubKey("CashDrawer")
            Dim strNames() As String
            Dim strValues() As String
            Dim intCount As Short
            EasySet_OPOS_Cash.GetRegEnumValueV2(EasySet_OPOS_Cash.HKEY_LOCAL_MACHINE, strSub, strNames, strValues, intCount)
            mblnOpened = EasySet_OPOS_Cash.ExistKeyName(strSub & "\" & DeviceName) _
                Or (intCount > 0 AndAlso Array.IndexOf(strNames, DeviceName) >= 0)
            Return Answer(mblnOpened, OPOS_E_NOEXIST)
        End Function

        Public Function ClaimDevice(ByVal Timeout As Integer) As Integer
            mblnClaimed = mblnOpened
            Return Answer(mblnOpened, OPOS_E_CLOSED)
        End Function

        Public Function OpenDrawer() As Integer
            If mblnEnabled Then mblnDrawerOpened = True
            Return Answer(mblnEnabled, OPOS_E_DISABLED)
        End Function

        Public Function ReleaseDevice() As Integer
            Answer(mblnClaimed, OPOS_E_NOTCLAIMED)
            mblnClaimed = False
            mblnEnabled = False
            Return mlngResultCode
        End Function

        Public Function Close() As Integer
            Answer(mblnOpened, OPOS_E_CLOSED)
            mblnOpened = False
            mblnClaimed = False
            mblnEnabled = False
            Return mlngResultCode
        End Function

        Private Function Answer(ByVal blnDone As Boolean, ByVal lngError As Integer) As Integer
            mlngResultCode = If(blnDone, OPOS_SUCCESS, lngError)
            Return mlngResultCode
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
