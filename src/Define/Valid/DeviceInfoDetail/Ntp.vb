' Checks an NTP setting's Enable, ServerAddress and PortNo against the definition object,
' recording a Constant.Fixed.NTP key for each failure and returning True only when the shared
' ErrorLists is still empty.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check.CommonCheck

Namespace Define.Valid.DeviceInfoDetail

    Public Class Ntp
        Inherits DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check.CommonCheck
        Shared Function Valids(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CNtp, ByVal objDefObject As Define.Objects.DeviceInfoDetail.CNtp) As Boolean
            Valids = False
            ErrorLists.Clear()

            With objCheckObject
                ' All three fields are checked unconditionally, so ServerAddress and PortNo are
                ' checked even when Enable is off, unlike the gated fields in the other
                ' validators.
                If Not chkDefineItem(.Enable, objDefObject.Enable) Then setErrorItem(Constant.Fixed.NTP.Enable)
                If Not chkDefineItem(.ServerAddress, objDefObject.ServerAddress) Then setErrorItem(Constant.Fixed.NTP.ServerAddress)
                If Not chkDefineItem(.PortNo, objDefObject.PortNo) Then setErrorItem(Constant.Fixed.NTP.PortNo)
            End With

            '----------------------------------------------------------------------
            'チェック終了
            '----------------------------------------------------------------------
            If ErrorLists.Count > 0 Then
                'エラー有り
                Return False
            End If

            '正常終了
            Return True
        End Function
    End Class

End Namespace
