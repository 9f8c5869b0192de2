' Validates FTP client settings against their definition object: the enable flag, the proxy server
' address and port, the timeout and the port number. Each value goes through the inherited
' chkDefineItem, and each failure is recorded with setErrorItem in the shared
' Define.Validater.ErrorLists, which is cleared first. Every check runs regardless of earlier
' failures, and the result is True only when no error was recorded.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects

Namespace Define.Valid.DeviceInfoDetail

    Public Class FtpClient

        Inherits Define.Valid.Check.CommonCheck

        Public Shared Function Valids(ByVal objCheckObject As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.CFtpClient, ByVal objDefObject As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.CFtpClient) As Boolean
            'エラーリスト配列クリア
            Define.Validater.ErrorLists.Clear()

            ' No field is conditional on another, so the proxy is validated even when the client's
            ' Enable value is off or has failed.
            With objCheckObject
                '使用 有効/無効
                If chkDefineItem(.Enable, objDefObject.Enable) = False Then
                    setErrorItem(Define.Constant.Fixed.FTP_CLIENT.Enable)
                End If

                'プロキシサーバー設定
                With .Proxy
                    'プロキシアドレス
                    If chkDefineItem(.ServerAddress, objDefObject.Proxy.ServerAddress) = False Then
                        setErrorItem(Define.Constant.Fixed.FTP_CLIENT.Proxy_ServerAddress)
                    End If

                    'プロキシポート番号
                    If chkDefineItem(.PortNo, objDefObject.Proxy.PortNo) = False Then
                        setErrorItem(Define.Constant.Fixed.FTP_CLIENT.Proxy_PortNo)
                    End If
                End With

                'タイムアウト
                If chkDefineItem(.TimeOut, objDefObject.TimeOut) = False Then
                    setErrorItem(Define.Constant.Fixed.FTP_CLIENT.TimeOut)
                End If

                'ポート番号
                If chkDefineItem(.PortNo, objDefObject.PortNo) = False Then
                    ' The client's own port and the proxy port are separate fields with separate
                    ' definitions and error codes.
                    setErrorItem(Define.Constant.Fixed.FTP_CLIENT.PortNo)
                End If
            End With

            'エラーリストが0件でなければ、戻り値にFalseを返す
            If Define.Validater.ErrorLists.Count > 0 Then
                Return False
            Else
                Return True
            End If

        End Function

    End Class

End Namespace
