' Checks a mail-send network setting against its definition object field by field, and records a
' Constant.Fixed.MAIL_SEND key for every field that chkDefineItem rejects. A failure does not stop
' the checks, so one call gathers every bad field into the inherited ErrorLists. Some fields are
' checked only when a controlling value turns them on: the top-level Enable flag, the
' authentication Type, the password flag, and the Enable flags of the server limit and binary
' division. The Boolean result depends only on whether ErrorLists is empty at the end.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check.CommonCheck

Namespace Define.Valid.DeviceInfoDetail

    Public Class MailSend
        Inherits DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check.CommonCheck
        ''' <summary>
        ''' Returns True only when no check added an error; the caller reads the details from
        ''' ErrorLists, which holds only this call's failures because it is cleared first.
        ''' </summary>
        Shared Function Valids(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CMailSend, ByVal objDefObject As Define.Objects.DeviceInfoDetail.CMailSend) As Boolean
            Valids = False
            ' ErrorLists is used from a Shared function, so it is one shared store; clearing it
            ' here drops errors left by any earlier Valids call on this base, so callers must read
            ' the errors before the next validation.
            ErrorLists.Clear()

            With objCheckObject
                '/// Enable
                If Not chkDefineItem(.Enable, objDefObject.Enable) Then setErrorItem(Constant.Fixed.MAIL_SEND.Enable)
                'Enableがoffならば、値のチェックを行わない
                If .IsEnable Then
                    '/// 04. ScanSending
                    If Not chkDefineItem(.ScanSending, objDefObject.ScanSending) Then setErrorItem(Constant.Fixed.MAIL_SEND.ScanSending)

                    '/// 05. StatusNotify
                    If Not chkDefineItem(.StatusNotify, objDefObject.StatusNotify) Then setErrorItem(Constant.Fixed.MAIL_SEND.StatusNotify)

                    '/// 06. TotalCounterNotify
                    If Not chkDefineItem(.TotalCounterNotify, objDefObject.TotalCounterNotify) Then setErrorItem(Constant.Fixed.MAIL_SEND.TotalCounterNotify)
                End If

                '/// 07. ServerAddress
                If Not chkDefineItem(.ServerAddress, objDefObject.ServerAddress) Then setErrorItem(Constant.Fixed.MAIL_SEND.ServerAddress)

                '/// 08. PortNo
                If Not chkDefineItem(.PortNo, objDefObject.PortNo) Then setErrorItem(Constant.Fixed.MAIL_SEND.PortNo)

                '/// 09. From
                If Not chkDefineItem(.From, objDefObject.From) Then setErrorItem(Constant.Fixed.MAIL_SEND.From)

                '/// 10. ReplyTo
                If Not chkDefineItem(.ReplyTo, objDefObject.ReplyTo) Then setErrorItem(Constant.Fixed.MAIL_SEND.ReplyTo)

                '/// 11. UserSslTsl
                If Not chkDefineItem(.UserSslTsl, objDefObject.UserSslTsl) Then setErrorItem(Constant.Fixed.MAIL_SEND.UserSslTsl)

                '/// 12. SslTslPortNo
                If Not chkDefineItem(.SslTslPortNo, objDefObject.SslTslPortNo) Then setErrorItem(Constant.Fixed.MAIL_SEND.SslTslPortNo)

                ' Inside this block the leading dot means Authentication, so the definition side
                ' must be spelled out through objDefObject.Authentication. Type picks which
                ' settings below are checked: "Both" checks both, "PopBeforeSmtp" or
                ' "SmtpAuthentication" checks one, and any other value checks neither, even when
                ' Type itself failed its check.
                With .Authentication
                    '/// 13. Authentication_Type
                    If Not chkDefineItem(.Type, objDefObject.Authentication.Type) Then setErrorItem(Constant.Fixed.MAIL_SEND.Authentication_Type)

                    '/// 14. Authentication_PopBeforeSmtpSetting
                    If (.Type = "Both") OrElse (.Type = "PopBeforeSmtp") Then
                        If Not chkDefineItem(.PopBeforeSmtpSetting, objDefObject.Authentication.PopBeforeSmtpSetting) Then setErrorItem(Constant.Fixed.MAIL_SEND.Authentication_PopBeforeSmtpSetting)
                    End If

                    '/// 15. Authentication_SmtpAuthSetting
                    If (.Type = "Both") OrElse (.Type = "SmtpAuthentication") Then
                        With .SmtpAuthSetting
                            '/// 15-1. Authentication_SmtpAuthSetting_User
                            If Not chkDefineItem(.User, objDefObject.Authentication.SmtpAuthSetting.User) Then setErrorItem(Constant.Fixed.MAIL_SEND.Authentication_SmtpAuthSetting_User)

                            '/// 15-2. Authentication_SmtpAuthSetting_Password
                            If .IsPasswordEnable Then
                                ' When IsPasswordEnable is False the password is skipped, while
                                ' User and Realm are still checked whenever SMTP authentication
                                ' applies.
                                If Not chkDefineItem(.Password, objDefObject.Authentication.SmtpAuthSetting.Password) Then setErrorItem(Constant.Fixed.MAIL_SEND.Authentication_SmtpAuthSetting_Password)
                            End If

                            '/// 15-3. Authentication_SmtpAuthSetting_Realm
                            If Not chkDefineItem(.Realm, objDefObject.Authentication.SmtpAuthSetting.Realm) Then setErrorItem(Constant.Fixed.MAIL_SEND.Authentication_SmtpAuthSetting_Realm)

                        End With
                    End If

                End With

                '/// 16. TimeOut
                If Not chkDefineItem(.TimeOut, objDefObject.TimeOut) Then setErrorItem(Constant.Fixed.MAIL_SEND.TimeOut)

                '/// 17. ServerLimit
                With .ServerLimit
                    '/// 17-1. ServerLimit_Enable
                    If Not chkDefineItem(.Enable, objDefObject.ServerLimit.Enable) Then setErrorItem(Constant.Fixed.MAIL_SEND.ServerLimit_Enable)

                    '/// 17-2. ServerLimit_LimitSize
                    If .IsEnable Then
                        ' LimitSize is checked only when the server limit is enabled, but the
                        ' Enable flag itself is always checked; ServerAddress through TimeOut
                        ' above do not depend on the top-level Enable either.
                        If Not chkDefineItem(.LimitSize, objDefObject.ServerLimit.LimitSize) Then setErrorItem(Constant.Fixed.MAIL_SEND.ServerLimit_LimitSize)
                    End If
                End With

                '/// 18. BinaryDivision
                With .BinaryDivision
                    '/// 18-1. BinaryDivision_Enable
                    If Not chkDefineItem(.Enable, objDefObject.BinaryDivision.Enable) Then setErrorItem(Constant.Fixed.MAIL_SEND.BinaryDivision_Enable)

                    '/// 18-2. BinaryDivision_DivisionSize
                    If .IsEnable Then
                        ' This follows the same rule as the server limit: a disabled binary
                        ' division passes whatever DivisionSize holds.
                        If Not chkDefineItem(.DivisionSize, objDefObject.BinaryDivision.DivisionSize) Then setErrorItem(Constant.Fixed.MAIL_SEND.BinaryDivision_DivisionSize)
                    End If
                End With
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
