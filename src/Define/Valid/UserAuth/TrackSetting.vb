' Validates a track setting parameter object against its definition, with the rules depending on
' the device's track mode. In "Password" mode, the track password and track info are forced to be
' required. In any other mode, the track name is forced to be required and may not be a reserved
' word. This is done by temporarily setting Necessary on the definition item and restoring it
' afterwards. The print limit groups, colour/mono print permissions and colour send permission are
' then checked, and the first failure sets ErrorItem_TRACK_SETTING and returns False.
Option Strict On
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Auth
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check

Namespace Define.Valid.UserAuth
    Public Class TrackSetting
        Inherits Valid.Check.CommonCheck

#Region "認証"
        ''' <summary>
        ''' objAuthSetting is used only to read the track mode, which picks the password/info branch
        ''' or the name branch.
        ''' </summary>
        Public Shared Function Valid(ByVal objAuthSetting As DataObject.Device.UserAuth.CAuthSetting, ByVal objCheckObject As Parameter.CTrackSetting, ByVal objDefObject As Objects.Auth.CTrackSetting) As Boolean
            ' Holds a definition item's original Necessary value while it is temporarily
            ' overridden.
            Dim Flg As Boolean

            With objCheckObject

                ' トラックID
                If Not chkDefineItem(.TrackID, objDefObject.TrackID) Then
                    ErrorItem_TRACK_SETTING = Fixed.TRACK_SETTING.TrackID
                    Return False
                End If

                ' トラックパスワード
                If objAuthSetting.TrackMode.TrackType = "Password" Then
                    Flg = objDefObject.TrackPassword.Necessary
                    ' Forcing Necessary to True makes chkDefineItem treat the password as required
                    ' in this mode, whatever the definition says.
                    objDefObject.TrackPassword.Necessary = True
                    If Not chkDefineItem(.TrackPassword, objDefObject.TrackPassword) Then
                        ' Restored before returning, so the shared definition object is not left
                        ' altered for later validations.
                        objDefObject.TrackPassword.Necessary = Flg
                        ErrorItem_TRACK_SETTING = Fixed.TRACK_SETTING.TrackPassword
                        Return False
                    End If
                    ' Restored on the success path too, leaving the definition exactly as it was
                    ' received.
                    objDefObject.TrackPassword.Necessary = Flg

                    ' トラック情報
                    Flg = objDefObject.TrackInfo.Necessary
                    ' The same save, force and restore sequence is applied to TrackInfo.
                    objDefObject.TrackInfo.Necessary = True
                    If Not chkDefineItem(.TrackInfo, objDefObject.TrackInfo) Then
                        objDefObject.TrackInfo.Necessary = Flg
                        ErrorItem_TRACK_SETTING = Fixed.TRACK_SETTING.TrackInfo
                        Return False
                    End If
                    objDefObject.TrackInfo.Necessary = Flg
                Else
                    ' トラック名称
                    Flg = objDefObject.TrackName.Necessary
                    ' Outside password mode, the track name is the required item instead.
                    objDefObject.TrackName.Necessary = True
                    If Not chkDefineItem(.TrackName, objDefObject.TrackName) Then
                        objDefObject.TrackName.Necessary = Flg
                        ErrorItem_TRACK_SETTING = Fixed.TRACK_SETTING.TrackName
                        Return False
                    End If
                    objDefObject.TrackName.Necessary = Flg
                    ' Public/BoxAdmin/Admin はエラー
                    If .TrackName <> "" Then
                        ' The comparison ignores case because both sides are upper-cased; "admin"
                        ' becomes "ADMIN" and is rejected. An empty name skips this check.
                        Select Case .TrackName.ToUpper
                            Case "Public".ToUpper, _
                                 "BoxAdmin".ToUpper, _
                                 "Admin".ToUpper
                                ' ErrorStatus is set as well, so a reserved-word rejection can be
                                ' told apart from an ordinary TrackName format failure.
                                ErrorStatus = Fixed.ERR_STATUS.TRACK_NAME_WORD
                                ErrorItem_TRACK_SETTING = Fixed.TRACK_SETTING.TrackName
                                Return False
                        End Select
                    End If
                    ' In this branch the password keeps the definition's own Necessary value and
                    ' is not forced.
                    If Not chkDefineItem(.TrackPassword, objDefObject.TrackPassword) Then
                        ErrorItem_TRACK_SETTING = Fixed.TRACK_SETTING.TrackPassword
                        Return False
                    End If
                End If

                ' Inside this nested With, a leading dot refers to TotalPrint, not to the outer
                ' parameter object.
                With .TotalPrint

                    If Not chkDefineItem(.LimitOn, objDefObject.TotalPrint.LimitOn) Then
                        ErrorItem_TRACK_SETTING = Fixed.TRACK_SETTING.TotalPrint_LimitOn
                        Return False
                    End If

                    ' 上限ON
                    If .LimitOn.ToUpper = "true".ToUpper Then
                        ' 上限
                        If Not chkDefineItem(.Limit, objDefObject.TotalPrint.Limit) Then
                            ' Limit is checked only when LimitOn equals "true" ignoring case (for
                            ' example "TRUE"); any other value skips the limit check entirely.
                            ErrorItem_TRACK_SETTING = Fixed.TRACK_SETTING.TotalPrint_Limit
                            Return False
                        End If
                    End If
                End With

                ' Colour print adds a Print permission check after the same LimitOn/Limit rule.
                With .ColorPrint

                    ' 上限
                    If Not chkDefineItem(.LimitOn, objDefObject.ColorPrint.LimitOn) Then
                        ErrorItem_TRACK_SETTING = Fixed.TRACK_SETTING.ColorPrint_LimitOn
                        Return False
                    End If

                    ' 上限ON
                    If .LimitOn.ToUpper = "true".ToUpper Then
                        ' 上限
                        If Not chkDefineItem(.Limit, objDefObject.ColorPrint.Limit) Then
                            ErrorItem_TRACK_SETTING = Fixed.TRACK_SETTING.ColorPrint_Limit
                            Return False
                        End If
                    End If

                    ' BasicCopyOnly
                    If Not chkDefineItem(.Print, objDefObject.ColorPrint.Print) Then
                        ' Print is checked whether or not the limit is on.
                        ErrorItem_TRACK_SETTING = Fixed.TRACK_SETTING.ColorPrint_Print
                        Return False
                    End If

                End With
                ' モノクロコピー
                With .BwPrint

                    ' 上限
                    If Not chkDefineItem(.LimitOn, objDefObject.BwPrint.LimitOn) Then
                        ' Mono print applies the same three checks as colour print, against the
                        ' BwPrint definitions.
                        ErrorItem_TRACK_SETTING = Fixed.TRACK_SETTING.BwPrint_LimitOn
                        Return False
                    End If

                    ' 上限ON
                    If .LimitOn.ToUpper = "true".ToUpper Then
                        ' 上限
                        If Not chkDefineItem(.Limit, objDefObject.BwPrint.Limit) Then
                            ErrorItem_TRACK_SETTING = Fixed.TRACK_SETTING.BwPrint_Limit
                            Return False
                        End If
                    End If

                    ' BasicCopyOnly
                    If Not chkDefineItem(.Print, objDefObject.BwPrint.Print) Then
                        ErrorItem_TRACK_SETTING = Fixed.TRACK_SETTING.BwPrint_Print
                        Return False
                    End If

                End With
                ' カラー送信原稿
                With .ColorSend

                    ' BasicScanOnly
                    If Not chkDefineItem(.Send, objDefObject.ColorSend.Send) Then
                        ' Colour send has no limit, only the Send permission check.
                        ErrorItem_TRACK_SETTING = Fixed.TRACK_SETTING.ColorSend_Send
                        Return False
                    End If

                End With

            End With
            ' Reached only when the mode-dependent checks and every permission group have passed.
            Return True
        End Function
#End Region

    End Class
End Namespace
