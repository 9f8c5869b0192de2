' Validates IPP settings against their definition object: the general fields, the authentication
' block and the list of operations that require authentication. Each value goes through the
' inherited chkDefineItem. Each failure is recorded with setErrorItem in the shared
' Define.Validater.ErrorLists, which is cleared on entry, and ErrorArrayPoint marks the failing
' operation row. Unlike the flat checks, the authentication fields are checked only depending on
' IsEnable, the authentication type and IsPasswordEnable. The result is False exactly when any
' error was recorded.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects
Namespace Define.Valid.DeviceInfoDetail

    Public Class Ipp
        Inherits Define.Valid.Check.CommonCheck

        Public Shared Function Valids(ByVal objCheckObject As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.CIpp, ByVal objDefObject As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.CIpp) As Boolean
            'エラーリスト配列クリア
            Define.Validater.ErrorLists.Clear()
            Dim iLoopCnt As Integer

            With objCheckObject
                '使用 有効/無効
                If chkDefineItem(.Enable, objDefObject.Enable) = False Then
                    setErrorItem(Define.Constant.Fixed.IPP.Enable)
                End If

                'プリンター名
                If chkDefineItem(.PrinterName, objDefObject.PrinterName) = False Then
                    setErrorItem(Define.Constant.Fixed.IPP.PrinterName)
                End If

                '詳細設置場所情報
                If chkDefineItem(.Location, objDefObject.Location) = False Then
                    setErrorItem(Define.Constant.Fixed.IPP.Location)
                End If

                'プリンター情報
                If chkDefineItem(.Info, objDefObject.Info) = False Then
                    setErrorItem(Define.Constant.Fixed.IPP.Info)
                End If

                '受付中 有効/無効
                If chkDefineItem(.AcceptingJob, objDefObject.AcceptingJob) = False Then
                    setErrorItem(Define.Constant.Fixed.IPP.AcceptingJob)
                End If

                With .IppAuthentication
                    '認証 有効/無効
                    If chkDefineItem(.Enable, objDefObject.IppAuthentication.Enable) = False Then
                        ' The Enable value is checked whatever its state. The IsEnable flag below
                        ' then decides whether the remaining authentication fields are checked at
                        ' all.
                        setErrorItem(Define.Constant.Fixed.IPP.IppAuthentication_Enable)
                    End If

                    ' When authentication is off, the type, user name, password and realm are
                    ' skipped, so whatever values they hold raise no error.
                    If (.IsEnable = True) Then
                        '認証方式
                        If chkDefineItem(.AuthenticationType, objDefObject.IppAuthentication.AuthenticationType) = False Then
                            setErrorItem(Define.Constant.Fixed.IPP.IppAuthentication_AuthenticationType)
                        End If

                        'BasicかDigestの場合
                        If .AuthenticationType = "Basic" OrElse .AuthenticationType = "Digest" Then
                            'ユーザー名
                            If chkDefineItem(.UserName, objDefObject.IppAuthentication.UserName) = False Then
                                ' The user name is checked only for the type strings "Basic" or
                                ' "Digest". This happens even if the type itself failed its
                                ' definition check just above.
                                setErrorItem(Define.Constant.Fixed.IPP.IppAuthentication_UserName)
                            End If

                            'パスワード設定 有効/無効が「有効」の場合のみ
                            If (.IsPasswordEnable = True) Then
                                ' The password needs IsPasswordEnable as well, so Basic or Digest
                                ' with the password turned off checks only the user name.
                                If chkDefineItem(.Password, objDefObject.IppAuthentication.Password) = False Then
                                    setErrorItem(Define.Constant.Fixed.IPP.IppAuthentication_Password)
                                End If
                            End If
                        End If

                        'Realm
                        If chkDefineItem(.Realm, objDefObject.IppAuthentication.Realm) = False Then
                            ' Realm sits outside the Basic/Digest test, so it is checked for every
                            ' authentication type once authentication is enabled.
                            setErrorItem(Define.Constant.Fixed.IPP.IppAuthentication_Realm)
                        End If
                    End If
                End With

                '認証要求する操作
                If .OperationList Is Nothing = True Then
                    '配列数チェック
                    If chkDefineItem("0", objDefObject.OperationList.ArraySize) = False Then
                        ' A missing operation list is checked as a count of "0", the same as an
                        ' empty list, which also runs no rows.
                        setErrorItem(Define.Constant.Fixed.IPP.OperationList_ArraySize)
                    End If
                Else
                    '配列数チェック
                    If chkDefineItem(.OperationList.Count.ToString, objDefObject.OperationList.ArraySize) = False Then
                        ' A count that fails the ArraySize definition skips the per-row checks.
                        ' For example, four operations against a rule that rejects "4" produce
                        ' only this error.
                        setErrorItem(Define.Constant.Fixed.IPP.OperationList_ArraySize)
                    Else
                        'データ範囲チェック
                        For iLoopCnt = 0 To .OperationList.Count - 1
                            With .OperationList(iLoopCnt)
                                'INDEX
                                If chkDefineItem(.Index, objDefObject.OperationList.Operation.Index) = False Then
                                    ' Every row is checked against the single Operation
                                    ' definition. The row index is stored in ErrorArrayPoint
                                    ' before each error is recorded, so each failing field of the
                                    ' same row carries the same index.
                                    Define.Validater.ErrorArrayPoint = iLoopCnt
                                    setErrorItem(Constant.Fixed.IPP.OperationList_Operation_Index)
                                End If

                                'TYPE
                                If chkDefineItem(.Type, objDefObject.OperationList.Operation.Type) = False Then
                                    Define.Validater.ErrorArrayPoint = iLoopCnt
                                    setErrorItem(Constant.Fixed.IPP.OperationList_Operation_Type)
                                End If

                                '実行許可 有効/無効
                                If chkDefineItem(.Enable, objDefObject.OperationList.Operation.Enable) = False Then
                                    Define.Validater.ErrorArrayPoint = iLoopCnt
                                    setErrorItem(Define.Constant.Fixed.IPP.OperationList_Operation_Enable)
                                End If
                            End With
                        Next
                    End If
                End If
            End With

            'エラーリストが0件でなければ、戻り値にFalseを返す
            If Define.Validater.ErrorLists.Count > 0 Then
                ' Errors from the general fields, the authentication block and the operation list
                ' all count the same toward a False result.
                Return False
            Else
                Return True
            End If

        End Function

    End Class

End Namespace
