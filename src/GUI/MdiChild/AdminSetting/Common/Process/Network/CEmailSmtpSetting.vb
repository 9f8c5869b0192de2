' Maps each mail-send (SMTP) admin-setting item type to its child control on an
' MfpEmailSmtpSetting panel. Every public method receives the panel as a plain Control, casts it
' through GetControlType, and then switches on enmType to do one of several things: read the
' stored code value, read the display text, return the child control, show it, or build the
' default value from the device's original settings. InitControl configures every child at once
' and feeds them their define items, messages and shared tooltip, so it has to run before the
' value getters give meaningful results. The ctlMailSendSslTslPortNo type has no control of its
' own: its port travels inside the SSL/TLS control's value, so each switch skips it. GUIToObject
' hands the whole write-back to the panel itself.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

Namespace GUI.MdiChild.AdminSetting.Common.Process.Network

    ''' <summary>
    ''' メール送信（SMTP機能）
    ''' </summary>
    Public Class CEmailSmtpSetting

        ''' <summary>
        ''' コントロールの型変換を行う処理を行う
        ''' </summary>
        ''' <param name="objControl">コントロール型の変数</param>
        ''' <returns>MfpEmailSmtpSetting 型の変数</returns>
        Private Shared Function GetControlType(ByVal objControl As Control) As MfpEmailSmtpSetting
            ' CType throws InvalidCastException when the control is some other type. A Nothing
            ' argument comes back as Nothing, and the caller's With block then fails on its first
            ' member access.
            Return CType(objControl, MfpEmailSmtpSetting)
        End Function

        ''' <summary>
        ''' コントロールから現在の値を返す
        ''' </summary>
        ''' <param name="objControl">コントロール</param>
        ''' <param name="enmType">機器管理詳細の項目タイプ</param>
        ''' <returns>「:」区切りのコントロールから取得した値(コードのみ)を返す</returns>
        Public Shared Function GetDisplayData( _
            ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As String

            'オブジェクトタイプを取得する処理
            Dim objConType As MfpEmailSmtpSetting = GetControlType(objControl)

            'data value
            Dim strValue As String = ""

            ' Each branch forwards to the child control's GetValue, so the string format of that
            ' item, such as the combined text-and-checkbox form, is defined by the child control
            ' and not here.
            With objConType
                ' A type that is not listed matches no Case, so the method returns the empty
                ' string it started with rather than throwing.
                Select Case enmType
                    Case CConst.TypeAdminSetting.ctlMailSendEnable
                        '有効/無効
                        'OnOffデータフォーマット
                        strValue = .ctlMailSendEnable.GetValue()
                    Case CConst.TypeAdminSetting.ctlMailSendScanSending
                        'スキャンデータの送信
                        'OnOffデータフォーマット
                        strValue = .ctlMailSendScanSending.GetValue()
                    Case CConst.TypeAdminSetting.ctlMailSendStatusNotify
                        'ステータス通知
                        'OnOffデータフォーマット
                        strValue = .ctlMailSendStatusNotify.GetValue()
                    Case CConst.TypeAdminSetting.ctlMailSendTotalCounterNotify
                        '合計カウンター通知
                        'OnOffデータフォーマット
                        strValue = .ctlMailSendTotalCounterNotify.GetValue()
                    Case CConst.TypeAdminSetting.ctlMailSendServerAddress
                        'サーバーアドレス設定
                        strValue = .ctlMailSendServerAddress.GetValue()
                    Case CConst.TypeAdminSetting.ctlMailSendPortNo
                        'ポート番号設定
                        strValue = .ctlMailSendPortNo.GetValue()
                    Case CConst.TypeAdminSetting.ctlMailSendUserSslTsl
                        'SSL/TLS機能の使用
                        'NOTE
                        'text+'|'+checkbox
                        strValue = .ctlMailSendUserSslTsl.GetValue()
                    ' The SSL/TLS port is already part of the ctlMailSendUserSslTsl value, so
                    ' asking for it separately yields an empty string. Callers comparing values
                    ' should use the SSL/TLS item instead.
                    Case CConst.TypeAdminSetting.ctlMailSendSslTslPortNo
                        '上記項目と統合
                        Exit Select
                    Case CConst.TypeAdminSetting.ctlMailSendTimeOut
                        'タイムアウト設定
                        'コンボボックス(秒)
                        strValue = .ctlMailSendTimeOut.GetValue()
                    Case CConst.TypeAdminSetting.ctlMailSendServerLimit
                        '制限サイズ設定
                        'NOTE
                        'text+'|'+checkbox
                        strValue = .ctlMailSendServerLimit.GetValue()
                    ' The sender address, authentication and binary-division items have no notes,
                    ' but they follow the same pattern: the child control's GetValue decides the
                    ' string format.
                    Case CConst.TypeAdminSetting.ctlMailSendFrom
                        strValue = .ctlMailSendFrom.GetValue()
                    Case CConst.TypeAdminSetting.ctlMailSendAuthSetting
                        strValue = .ctlMailSendAuthSetting.GetValue()
                    Case CConst.TypeAdminSetting.ctlMailSendBinaryDivision
                        strValue = .ctlMailSendBinaryDivision.GetValue()
                End Select
            End With

            ' The result is the empty string for ctlMailSendSslTslPortNo and for any type outside
            ' the mail-send group.
            Return strValue
        End Function

        ''' <summary>
        ''' コントロールから現在の値を返す
        ''' </summary>
        ''' <param name="objControl">コントロール</param>
        ''' <param name="enmType">機器管理詳細の項目タイプ</param>
        ''' <returns>表示するための値</returns>
        Public Shared Function GetDisplayValue( _
            ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As String

            'オブジェクトタイプを取得する処理
            Dim objConType As MfpEmailSmtpSetting = GetControlType(objControl)

            ' Unlike GetDisplayData, this method collects GetText output, which is the
            ' human-readable form shown on screen, not the code value. Comparisons should
            ' therefore use GetDisplayData, and this result is only for display.
            Dim strVal As String = ""

            ' The cases mirror GetDisplayData one for one, so any new mail-send item has to be
            ' added to both switches (and to the other methods) to stay consistent.
            With objConType
                Select Case enmType
                    Case CConst.TypeAdminSetting.ctlMailSendEnable
                        '有効/無効
                        strVal = .ctlMailSendEnable.GetText()
                    Case CConst.TypeAdminSetting.ctlMailSendScanSending
                        'スキャンデータの送信
                        strVal = .ctlMailSendScanSending.GetText()
                    Case CConst.TypeAdminSetting.ctlMailSendStatusNotify
                        'ステータス通知
                        strVal = .ctlMailSendStatusNotify.GetText()
                    Case CConst.TypeAdminSetting.ctlMailSendTotalCounterNotify
                        '合計カウンター通知
                        strVal = .ctlMailSendTotalCounterNotify.GetText()
                    Case CConst.TypeAdminSetting.ctlMailSendServerAddress
                        'サーバーアドレス設定
                        strVal = .ctlMailSendServerAddress.GetText()
                    Case CConst.TypeAdminSetting.ctlMailSendPortNo
                        'ポート番号設定
                        strVal = .ctlMailSendPortNo.GetText()
                    Case CConst.TypeAdminSetting.ctlMailSendUserSslTsl
                        'SSL/TLS機能の使用
                        strVal = .ctlMailSendUserSslTsl.GetText()
                    ' The SSL/TLS port has no separate text here either. Its display comes from
                    ' the ctlMailSendUserSslTsl branch above.
                    Case CConst.TypeAdminSetting.ctlMailSendSslTslPortNo
                        '上記項目と統合
                        Exit Select
                    Case CConst.TypeAdminSetting.ctlMailSendTimeOut
                        'タイムアウト設定
                        strVal = .ctlMailSendTimeOut.GetText()
                    Case CConst.TypeAdminSetting.ctlMailSendServerLimit
                        '制限サイズ設定
                        strVal = .ctlMailSendServerLimit.GetText()
                    Case CConst.TypeAdminSetting.ctlMailSendFrom
                        '差出人アドレス
                        strVal = .ctlMailSendFrom.GetText()
                    Case CConst.TypeAdminSetting.ctlMailSendAuthSetting
                        strVal = .ctlMailSendAuthSetting.GetText()
                    Case CConst.TypeAdminSetting.ctlMailSendBinaryDivision
                        strVal = .ctlMailSendBinaryDivision.GetText()
                End Select
            End With

            Return strVal
        End Function

        ''' <summary>
        ''' 対象項目のコントロールを返す
        ''' </summary>
        ''' <param name="objControl">取得対象コントロール</param>
        ''' <param name="enmType">機器管理詳細の項目タイプ</param>
        ''' <returns>コントロール</returns>
        Public Shared Function GetControl( _
            ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As Control

            'オブジェクトタイプを取得する処理
            Dim objConType As MfpEmailSmtpSetting = GetControlType(objControl)
            ' The early Return inside the With block exits the method directly, so only unmatched
            ' types reach the final Return Nothing.
            With objConType

                Select Case enmType

                    Case CConst.TypeAdminSetting.ctlMailSendEnable
                        Return .ctlMailSendEnable
                    Case CConst.TypeAdminSetting.ctlMailSendScanSending
                        Return .ctlMailSendScanSending
                    Case CConst.TypeAdminSetting.ctlMailSendStatusNotify
                        Return .ctlMailSendStatusNotify
                    Case CConst.TypeAdminSetting.ctlMailSendTotalCounterNotify
                        Return .ctlMailSendTotalCounterNotify
                    Case CConst.TypeAdminSetting.ctlMailSendServerAddress
                        Return .ctlMailSendServerAddress
                    Case CConst.TypeAdminSetting.ctlMailSendPortNo
                        Return .ctlMailSendPortNo
                    Case CConst.TypeAdminSetting.ctlMailSendUserSslTsl
                        Return .ctlMailSendUserSslTsl
                    ' No control is returned for the SSL/TLS port type. Callers that iterate over
                    ' all item types must tolerate Nothing here.
                    Case CConst.TypeAdminSetting.ctlMailSendSslTslPortNo
                        '上記項目と統合
                        Exit Select
                    Case CConst.TypeAdminSetting.ctlMailSendTimeOut
                        Return .ctlMailSendTimeOut
                    Case CConst.TypeAdminSetting.ctlMailSendServerLimit
                        Return .ctlMailSendServerLimit
                    Case CConst.TypeAdminSetting.ctlMailSendFrom
                        Return .ctlMailSendFrom
                    Case CConst.TypeAdminSetting.ctlMailSendAuthSetting
                        Return .ctlMailSendAuthSetting
                    Case CConst.TypeAdminSetting.ctlMailSendBinaryDivision
                        Return .ctlMailSendBinaryDivision

                End Select

            End With

            ' Callers get Nothing for ctlMailSendSslTslPortNo and for any type outside this group,
            ' so they must check before use.
            Return Nothing
        End Function

        ''' <summary>
        ''' システムから取得した値を表示用データに変換する
        ''' </summary>
        ''' <param name="objOriginalDeviceAdminSetting">機器管理詳細のオリジナルデータを格納しているオブジェクト</param>
        ''' <returns>入力チェック用データ</returns>
        Public Shared Function GetDefaultData( _
            ByVal objOriginalDeviceAdminSetting As CDeviceAdminSetting, ByVal enmType As CConst.TypeAdminSetting, ByVal objControl As Control) As String

            ' The default value is read from the original device settings, not from the screen.
            ' For comparison with GetDisplayData it must be written in the same form the control's
            ' GetValue produces.
            Dim strDefValue As String = ""
            ' For the simple items the control is never touched. A Nothing objControl only fails
            ' in the composite branches that call GetControlType.
            With objOriginalDeviceAdminSetting.NetworkSetting.MailSend

                Select Case enmType

                    Case CConst.TypeAdminSetting.ctlMailSendEnable
                        ' The flag items produce their value via ToString of the stored setting.
                        ' This matches the on/off format only as far as the child control's
                        ' GetValue produces the same text.
                        strDefValue = .IsEnable.ToString
                    Case CConst.TypeAdminSetting.ctlMailSendScanSending
                        'スキャンデータの送信
                        strDefValue = .IsScanSending.ToString()
                    Case CConst.TypeAdminSetting.ctlMailSendStatusNotify
                        'ステータス通知
                        strDefValue = .IsStatusNotify.ToString()
                    Case CConst.TypeAdminSetting.ctlMailSendTotalCounterNotify
                        '合計カウンター通知
                        strDefValue = .IsTotalCounterNotify.ToString()
                    Case CConst.TypeAdminSetting.ctlMailSendServerAddress
                        'サーバーアドレス設定
                        strDefValue = .ServerAddress
                    Case CConst.TypeAdminSetting.ctlMailSendPortNo
                        'ポート番号設定
                        strDefValue = .PortNo
                    Case CConst.TypeAdminSetting.ctlMailSendUserSslTsl
                        'SSL/TLS機能の使用
                        strDefValue = GetControlType(objControl).ctlMailSendUserSslTsl.CreateValueList(.IsUserSslTsl, .SslTslPortNo)
                    ' The port number is already included in the SSL/TLS value built just above,
                    ' so this case leaves the default empty.
                    Case CConst.TypeAdminSetting.ctlMailSendSslTslPortNo
                        '上記項目と統合
                        Exit Select
                    Case CConst.TypeAdminSetting.ctlMailSendTimeOut
                        'タイムアウト設定
                        'コンボボックス(秒)
                        strDefValue = .TimeOut
                    Case CConst.TypeAdminSetting.ctlMailSendServerLimit
                        '制限サイズ設定
                        strDefValue = GetControlType(objControl).ctlMailSendServerLimit.CreateValueList(.ServerLimit.IsEnable, .ServerLimit.LimitSize)
                    Case CConst.TypeAdminSetting.ctlMailSendFrom
                        '差出人アドレス
                        strDefValue = .From
                    Case CConst.TypeAdminSetting.ctlMailSendAuthSetting
                        '送信認証設定
                        With .Authentication
                            ' Six source fields go into a single authentication value: the auth
                            ' type, the POP-before-SMTP setting, and the SMTP-auth user, password
                            ' flag, password and realm. Their order must match the parameters of
                            ' the control's CreateValueList.
                            strDefValue = GetControlType(objControl).ctlMailSendAuthSetting.CreateValueList( _
                                .Type, .PopBeforeSmtpSetting, _
                                .SmtpAuthSetting.User, .SmtpAuthSetting.IsPasswordEnable, .SmtpAuthSetting.Password, _
                                .SmtpAuthSetting.Realm)
                        End With
                    Case CConst.TypeAdminSetting.ctlMailSendBinaryDivision
                        '分割ファイルサイズ
                        strDefValue = GetControlType(objControl).ctlMailSendBinaryDivision.CreateValueList(.BinaryDivision.IsEnable, .BinaryDivision.DispDivisionSize)
                End Select
            End With

            ' An unlisted type or the SSL/TLS port type returns the empty string.
            Return strDefValue
        End Function

        ''' <summary>
        ''' ：対象項目をパネルに表示する
        ''' </summary>
        ''' <param name="objControl">表示対象コントロール</param>
        ''' <param name="enmType">機器管理詳細の項目タイプ</param>
        Public Shared Sub VisibleTargetPanel( _
            ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting)

            'オブジェクトタイプを取得する処理
            Dim objConType As MfpEmailSmtpSetting = GetControlType(objControl)

            ' Only the matching child is made visible, and nothing is hidden. Hiding the other
            ' items is left to the caller, so several items may be visible after repeated calls.
            With objConType
                Select Case enmType
                    Case CConst.TypeAdminSetting.ctlMailSendEnable
                        .ctlMailSendEnable.Visible = True
                    Case CConst.TypeAdminSetting.ctlMailSendScanSending
                        .ctlMailSendScanSending.Visible = True
                    Case CConst.TypeAdminSetting.ctlMailSendStatusNotify
                        .ctlMailSendStatusNotify.Visible = True
                    Case CConst.TypeAdminSetting.ctlMailSendTotalCounterNotify
                        .ctlMailSendTotalCounterNotify.Visible = True
                    Case CConst.TypeAdminSetting.ctlMailSendServerAddress
                        .ctlMailSendServerAddress.Visible = True
                    Case CConst.TypeAdminSetting.ctlMailSendPortNo
                        .ctlMailSendPortNo.Visible = True
                    Case CConst.TypeAdminSetting.ctlMailSendUserSslTsl
                        .ctlMailSendUserSslTsl.Visible = True
                    ' There is no separate port control to show. Showing ctlMailSendUserSslTsl
                    ' already displays the port field.
                    Case CConst.TypeAdminSetting.ctlMailSendSslTslPortNo
                        '上記項目と統合
                        Exit Select
                    Case CConst.TypeAdminSetting.ctlMailSendTimeOut
                        .ctlMailSendTimeOut.Visible = True
                    Case CConst.TypeAdminSetting.ctlMailSendServerLimit
                        .ctlMailSendServerLimit.Visible = True
                    Case CConst.TypeAdminSetting.ctlMailSendFrom
                        .ctlMailSendFrom.Visible = True
                    Case CConst.TypeAdminSetting.ctlMailSendAuthSetting
                        .ctlMailSendAuthSetting.Visible = True
                    Case CConst.TypeAdminSetting.ctlMailSendBinaryDivision
                        .ctlMailSendBinaryDivision.Visible = True
                End Select
            End With

        End Sub

        ''' <summary>
        ''' 画面からDeviceAdminSettingオブジェクトにセットする
        ''' </summary>
        ''' <param name="objControl">機器管理詳細情報取得対象コントロール</param>
        ''' <param name="objDeviceAdminSetting">機器管理詳細オブジェクト</param>
        Public Shared Sub GUIToObject( _
            ByVal objControl As Control, ByRef objDeviceAdminSetting As CDeviceAdminSetting)

            'オブジェクトタイプを取得する処理
            Dim objConType As MfpEmailSmtpSetting = GetControlType(objControl)

            '画面にデータを設定
            objConType.GUIToObject(objDeviceAdminSetting)

        End Sub

        ''' <summary>
        ''' 対象項目のコントロール初期化処理を行う
        ''' </summary>
        ''' <param name="objParameterInfo">確認・編集アイテムのパラメータ(コード・表示名称)</param>
        ''' <remarks>設定可能な機種名の一覧をコンボボックスに格納する</remarks>
        Public Shared Sub InitControl(ByVal objControl As Control, ByVal objParameterInfo As CParameterInfo)

            'オブジェクトタイプを取得する処理
            Dim objConType As MfpEmailSmtpSetting = GetControlType(objControl)

            ' The four on/off switches all share the same OnMessage/OffMessage pair and the
            ' panel's single ToolTip1, so changing those messages affects all four at once.
            With objConType
                .ctlMailSendEnable.InitControl(objParameterInfo.OnMessage, objParameterInfo.OffMessage, _
                    .ToolTip1, objParameterInfo, True)
                .ctlMailSendScanSending.InitControl(objParameterInfo.OnMessage, objParameterInfo.OffMessage, _
                    .ToolTip1, objParameterInfo, True)
                .ctlMailSendStatusNotify.InitControl(objParameterInfo.OnMessage, objParameterInfo.OffMessage, _
                    .ToolTip1, objParameterInfo, True)
                .ctlMailSendTotalCounterNotify.InitControl(objParameterInfo.OnMessage, objParameterInfo.OffMessage, _
                    .ToolTip1, objParameterInfo, True)

                ' Server address and sender address accept any text (ControlType.All), while the
                ' port number uses the PortNumber input type. Each gets its limits from the define
                ' item returned by GetDefineItem.
                .ctlMailSendServerAddress.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlMailSendServerAddress), _
                    PsaInputText.ControlType.All, .ToolTip1, objParameterInfo, False, True)

                .ctlMailSendPortNo.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlMailSendPortNo), _
                    PsaInputText.ControlType.PortNumber, .ToolTip1, objParameterInfo, False, True)

                ' The SSL/TLS control is given the define item of ctlMailSendSslTslPortNo, not of
                ' ctlMailSendUserSslTsl, because its text field holds the port number. The
                ' checkbox part uses the manage on/off messages, and its column caption comes from
                ' a resource key.
                .ctlMailSendUserSslTsl.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlMailSendSslTslPortNo), _
                    PsaInputText.ControlType.PortNumber, .ToolTip1, objParameterInfo, _
                    objParameterInfo.ManageOnMessage, objParameterInfo.ManageOffMessage, _
                    CResource.GetResource("ColumnName_MailSendSslTslPortNo", "", ""), False, False, True)

                ' The timeout combo box is filled from CAdmin.GetMailSendTimeOutItemList, so the
                ' selectable seconds are defined there and not in this class.
                .ctlMailSendTimeOut.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlMailSendTimeOut), _
                    CAdmin.GetMailSendTimeOutItemList(), .ToolTip1, objParameterInfo, True)

                ' The size-limit field accepts digits only and is bound to the
                ' ServerLimit.LimitSize define item. Its checkbox uses the same manage messages as
                ' the SSL/TLS control.
                .ctlMailSendServerLimit.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlMailSendServerLimit), _
                    PsaInputText.ControlType.OnlyNumeric, .ToolTip1, objParameterInfo, _
                    objParameterInfo.ManageOnMessage, objParameterInfo.ManageOffMessage, _
                    CResource.GetResource("ColumnName_MailSendLimit", "", ""), True, False, True)

                .ctlMailSendFrom.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlMailSendFrom), _
                    PsaInputText.ControlType.All, .ToolTip1, objParameterInfo, False, True)

                ' The authentication control receives the whole Authentication define group
                ' directly, because GetDefineItem deliberately returns Nothing for
                ' ctlMailSendAuthSetting.
                .ctlMailSendAuthSetting.InitControl( _
                        DefDeviceInfoDetail_MailSend.Authentication, _
                        CAdmin.GetMailSendAuthTypeItemList(), _
                        objParameterInfo, .ToolTip1, True)

                ' The binary-division control is bound to the DivisionSize define item and has its
                ' own column caption resource for the size field.
                .ctlMailSendBinaryDivision.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlMailSendBinaryDivision), _
                    .ToolTip1, objParameterInfo, objParameterInfo.ManageOnMessage, objParameterInfo.ManageOffMessage, _
                    CResource.GetResource("ColumnName_MailSendBinaryDivisionSize", "", ""), True, True)
            End With

        End Sub

        ''' <summary>
        ''' Returns the definition entry that describes input limits for an item in the
        ''' DefDeviceInfoDetail_MailSend group. Within this class it is used only by InitControl to
        ''' configure the child controls.
        ''' </summary>
        Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As CDefineItem
            'メール送信
            With DefDeviceInfoDetail_MailSend

                ' Each matched Case returns at once. Anything that falls through reaches the
                ' Return Nothing at the end of the method.
                Select Case enmType

                    Case CConst.TypeAdminSetting.ctlMailSendEnable
                        Return .Enable
                    Case CConst.TypeAdminSetting.ctlMailSendScanSending
                        Return .ScanSending
                    Case CConst.TypeAdminSetting.ctlMailSendStatusNotify
                        Return .StatusNotify
                    Case CConst.TypeAdminSetting.ctlMailSendTotalCounterNotify
                        Return .TotalCounterNotify
                    Case CConst.TypeAdminSetting.ctlMailSendServerAddress
                        Return .ServerAddress
                    Case CConst.TypeAdminSetting.ctlMailSendPortNo
                        Return .PortNo
                    Case CConst.TypeAdminSetting.ctlMailSendUserSslTsl
                        Return .UserSslTsl
                    ' This is the one place where the SSL/TLS port type is mapped. InitControl
                    ' uses it to configure the SSL/TLS control's text field.
                    Case CConst.TypeAdminSetting.ctlMailSendSslTslPortNo
                        Return .SslTslPortNo
                    Case CConst.TypeAdminSetting.ctlMailSendTimeOut
                        Return .TimeOut
                    Case CConst.TypeAdminSetting.ctlMailSendServerLimit
                        ' The composite limit and division items are mapped to their nested size
                        ' definitions, since the text field is the only part needing input rules.
                        Return .ServerLimit.LimitSize
                    Case CConst.TypeAdminSetting.ctlMailSendFrom
                        Return .From
                    ' The authentication type has no single define item. It falls out of the
                    ' Select and gets Nothing, which is why InitControl passes the Authentication
                    ' group itself.
                    Case CConst.TypeAdminSetting.ctlMailSendAuthSetting
                        '何もしない
                    Case CConst.TypeAdminSetting.ctlMailSendBinaryDivision
                        Return .BinaryDivision.DivisionSize

                End Select
            End With

            ' Reached for the authentication type and for any type outside the mail-send group.
            ' Callers passing such types receive Nothing as the define item.
            Return Nothing

        End Function

    End Class

End Namespace
