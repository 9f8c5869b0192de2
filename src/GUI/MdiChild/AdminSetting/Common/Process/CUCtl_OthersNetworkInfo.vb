' Gives a generic admin-setting caller one set of shared helpers per screen, so it can dispatch on
' a CConst.TypeAdminSetting value without knowing the screen's layout. CFaxSetting casts the
' passed Windows Forms control to MfpFaxSetting and handles thirteen fax setting types. For each
' type it can read the child control's stored value or shown text, return the child control, read
' the device's original value, or make the child visible. InitControl connects every child to its
' definition item from GetDefineItem, a CAdmin item list or on/off captions, and the screen's
' shared ToolTip1. GUIToObject hands the whole screen to the control to write into a
' CDeviceAdminSetting, and CNetworkInfo exposes the same shared method signatures for
' MfpNetworkInfo.
Option Explicit On
Imports DRADEVIO.bt.psa.v2
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

Namespace GUI.MdiChild.AdminSetting.Common.Process
''' <summary>
''' FAX設定画面内のコントロール共通処理を行います。
''' </summary>
''' <remarks></remarks>
Public Class CFaxSetting

#Region " コントロールタイプの取得 "

    ''' <summary>
    ''' コントロールタイプに変換します。
    ''' </summary>
    ''' <param name="objControl"> コントロール</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetControlType(ByVal objControl As System.Windows.Forms.Control) As MfpFaxSetting
        ' DirectCast performs no conversion. A control that is not an MfpFaxSetting (or derived
        ' from it) raises InvalidCastException, and Nothing passes through as Nothing, so the
        ' caller's first member access then throws NullReferenceException. Every public method of
        ' this class goes through here, so each one needs the fax settings screen itself, not one
        ' of its child controls.
        Return DirectCast(objControl, MfpFaxSetting)
    End Function

#End Region

#Region " コントロールデータの取得（Value項目） "

    ''' <summary>
    ''' コントロールにセットすべきデータを返します。
    ''' </summary>
    ''' <param name="objControl">メイン画面コントロール</param>
    ''' <param name="enmType">コントロールを識別するID</param>
    ''' <returns>セットするデータ</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDisplayData(ByVal objControl As System.Windows.Forms.Control, _
                                          ByVal enmType As CConst.TypeAdminSetting) As String

        '変数定義
        Dim strData As String = ""

        'コントロール変換
        Dim objCtl As MfpFaxSetting = GetControlType(objControl)

        ' Each setting type reads GetValue on its own child control, which is the stored form,
        ' where GetDisplayValue reads GetText. A type from another screen matches no case, so the
        ' method returns the empty string it started with instead of failing. Callers cannot tell
        ' that result apart from a child whose value is really empty. Adding a fax setting means
        ' adding a case here, in the five other Select blocks of this class, and a line in
        ' InitControl.
        Select Case enmType
            ' The ID and the name below are separate children and separate types, though both come
            ' from the device's FaxID group in GetDefaultData.
            Case CConst.TypeAdminSetting.ctlFaxID
                strData = objCtl.ctlFaxID.GetValue                                             'Fax名称（FAXID）
            Case CConst.TypeAdminSetting.ctlFaxIdName
                strData = objCtl.ctlFaxIdName.GetValue                                         'Fax名称（FAXID名称）
            Case CConst.TypeAdminSetting.ctlTtiInfo
                strData = objCtl.ctlTtiInfo.GetValue                                           'TTI情報
            Case CConst.TypeAdminSetting.ctlRtiInfo
                strData = objCtl.ctlRtiInfo.GetValue                                           'RTI情報
            Case CConst.TypeAdminSetting.ctlDialType
                strData = objCtl.ctlDialType.GetValue                                          'ダイヤル回線種別
            Case CConst.TypeAdminSetting.ctlReceiveType
                strData = objCtl.ctlReceiveType.GetValue                                       '呼出し方法(受信方法）
            ' The receive count, redial count and redial interval children are numeric-only text
            ' boxes (see InitControl). Their GetValue result is still returned as a String, so a
            ' caller that needs a number must convert it.
            Case CConst.TypeAdminSetting.ctlNumberOfReceive
                strData = objCtl.ctlNumberOfReceive.GetValue                                   '受信回数
            Case CConst.TypeAdminSetting.ctlNumberOfRedial
                strData = objCtl.ctlNumberOfRedial.GetValue                                    '再ダイヤル回数
            Case CConst.TypeAdminSetting.ctlIntervalOfRedial
                strData = objCtl.ctlIntervalOfRedial.GetValue                                  '再ダイヤル間隔
            Case CConst.TypeAdminSetting.ctlAutoCircuitChange
                strData = objCtl.ctlAutoCircuitChange.GetValue                                 '外線自動切替
            Case CConst.TypeAdminSetting.ctlAnsweringDevice
                strData = objCtl.ctlAnsweringDevice.GetValue                                   'FAXモード（留守番電話）
            Case CConst.TypeAdminSetting.ctlSoundEnable
                strData = objCtl.ctlSoundEnable.GetValue                                       'サウンド音定期設定
            Case CConst.TypeAdminSetting.ctlSoundVolume
                strData = objCtl.ctlSoundVolume.GetValue                                       'サウンド音定期設定（音量）
        End Select

        'メモリ解放
        objCtl = Nothing

        '結果返却
        Return strData

    End Function

#End Region

#Region " コントロールデータの取得（Text項目） "

    ''' <summary>
    ''' コントロールに表示すべきデータを返します。
    ''' </summary>
    ''' <param name="objControl">メイン画面コントロール</param>
    ''' <param name="enmType">コントロールを識別するID</param>
    ''' <returns>表示するデータ</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDisplayValue(ByVal objControl As System.Windows.Forms.Control, _
                                           ByVal enmType As CConst.TypeAdminSetting) As String

        '変数定義
        Dim strData As String = ""

        'コントロール変換
        Dim objCtl As MfpFaxSetting = GetControlType(objControl)

        ' Uses the same thirteen-way dispatch as GetDisplayData, but each case calls the child's
        ' GetText instead of GetValue. Keep both Select blocks identical in coverage and order, so
        ' that any type with a value also has a text. An unmatched type returns the empty string.
        Select Case enmType
            Case CConst.TypeAdminSetting.ctlFaxID
                ' The ID box is the one text input built with the AdminFaxID filter in
                ' InitControl, so its text is limited by that filter rather than accepting any
                ' character.
                strData = objCtl.ctlFaxID.GetText                                             'Fax名称（FAXID）
            Case CConst.TypeAdminSetting.ctlFaxIdName
                strData = objCtl.ctlFaxIdName.GetText                                         'Fax名称（FAXID名称）
            Case CConst.TypeAdminSetting.ctlTtiInfo
                strData = objCtl.ctlTtiInfo.GetText                                           'TTI情報
            Case CConst.TypeAdminSetting.ctlRtiInfo
                strData = objCtl.ctlRtiInfo.GetText                                           'RTI情報
            Case CConst.TypeAdminSetting.ctlDialType
                strData = objCtl.ctlDialType.GetText                                          'ダイヤル回線種別
            Case CConst.TypeAdminSetting.ctlReceiveType
                strData = objCtl.ctlReceiveType.GetText                                       '呼出し方法(受信方法）
            Case CConst.TypeAdminSetting.ctlNumberOfReceive
                strData = objCtl.ctlNumberOfReceive.GetText                                   '受信回数
            Case CConst.TypeAdminSetting.ctlNumberOfRedial
                strData = objCtl.ctlNumberOfRedial.GetText                                    '再ダイヤル回数
            Case CConst.TypeAdminSetting.ctlIntervalOfRedial
                strData = objCtl.ctlIntervalOfRedial.GetText                                  '再ダイヤル間隔
            Case CConst.TypeAdminSetting.ctlAutoCircuitChange
                strData = objCtl.ctlAutoCircuitChange.GetText                                 '外線自動切替
            Case CConst.TypeAdminSetting.ctlAnsweringDevice
                strData = objCtl.ctlAnsweringDevice.GetText                                   'FAXモード（留守番電話）
            Case CConst.TypeAdminSetting.ctlSoundEnable
                strData = objCtl.ctlSoundEnable.GetText                                       'サウンド音定期設定
            Case CConst.TypeAdminSetting.ctlSoundVolume
                strData = objCtl.ctlSoundVolume.GetText                                       'サウンド音定期設定（音量）
        End Select

        'メモリ解放
        objCtl = Nothing

        '結果返却
        Return strData

    End Function

#End Region

#Region " コントロールの取得 "

    ''' <summary>
    ''' コントロールオブジェクトを返します。
    ''' </summary>
    ''' <param name="objControl">メイン画面コントロール</param>
    ''' <param name="enmType">コントロールを識別するID</param>
    ''' <returns>コントロールオブジェクト</returns>
    ''' <remarks></remarks>
    Public Shared Function GetControl(ByVal objControl As System.Windows.Forms.Control, _
                                      ByVal enmType As CConst.TypeAdminSetting) As System.Windows.Forms.Control

        'コントロール変換
        Dim objCtl As MfpFaxSetting = GetControlType(objControl)

        ' Hands back the child control itself, typed as a plain Control, so the caller can work on
        ' it directly. Return inside a case leaves the function at once, so the objCtl = Nothing
        ' line below runs only when no case matched.
        Select Case enmType
            Case CConst.TypeAdminSetting.ctlFaxID
                ' The result is the child object held by the screen, not a copy, so changes the
                ' caller makes to it appear on the screen.
                Return objCtl.ctlFaxID                                                                 'Fax名称（FAXID）
            Case CConst.TypeAdminSetting.ctlFaxIdName
                Return objCtl.ctlFaxIdName                                                             'Fax名称（FAXID名称）
            Case CConst.TypeAdminSetting.ctlTtiInfo
                Return objCtl.ctlTtiInfo                                                               'TTI情報
            Case CConst.TypeAdminSetting.ctlRtiInfo
                Return objCtl.ctlRtiInfo                                                               'RTI情報
            Case CConst.TypeAdminSetting.ctlDialType
                Return objCtl.ctlDialType                                                              'ダイヤル回線種別
            Case CConst.TypeAdminSetting.ctlReceiveType
                Return objCtl.ctlReceiveType                                                           '呼出し方法(受信方法）
            Case CConst.TypeAdminSetting.ctlNumberOfReceive
                Return objCtl.ctlNumberOfReceive                                                       '受信回数
            Case CConst.TypeAdminSetting.ctlNumberOfRedial
                Return objCtl.ctlNumberOfRedial                                                        '再ダイヤル回数
            Case CConst.TypeAdminSetting.ctlIntervalOfRedial
                Return objCtl.ctlIntervalOfRedial                                                      '再ダイヤル間隔
            Case CConst.TypeAdminSetting.ctlAutoCircuitChange
                Return objCtl.ctlAutoCircuitChange                                                     '外線自動切替
            Case CConst.TypeAdminSetting.ctlAnsweringDevice
                Return objCtl.ctlAnsweringDevice                                                       'FAXモード（留守番電話）
            Case CConst.TypeAdminSetting.ctlSoundEnable
                Return objCtl.ctlSoundEnable                                                           'サウンド音定期設定
            Case CConst.TypeAdminSetting.ctlSoundVolume
                Return objCtl.ctlSoundVolume                                                           'サウンド音定期設定（音量）
        End Select

        'メモリ解放
        objCtl = Nothing
        ' This line is reached only when no case matched, so callers must check for Nothing before
        ' using the result. Clearing objCtl above only drops a local reference and affects neither
        ' the screen nor the returned value.
        Return Nothing

    End Function

#End Region

#Region " デフォルトデータの取得 "

    ''' <summary>
    ''' オリジナルデバイス管理者設定に設定されていたデータを返します。
    ''' </summary>
    ''' <param name="objOriginalDeviceAdminSetting">オリジナルデバイス管理者設定</param>
    ''' <param name="enmType">コントロールを識別するID</param>
    ''' <param name="objControl">メイン画面コントロール</param>
    ''' <returns>設定するデータ</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting, _
                                          ByVal enmType As CConst.TypeAdminSetting, _
                                          ByVal objControl As System.Windows.Forms.Control) As String

        '変数定義
        Dim strDefault As String = ""

        'ファクス設定マスタインスタンス
        Dim objFaxDefault As DataObject.Device.AdminSetting.Permanent.CPermanentFax = objOriginalDeviceAdminSetting.PermanentSetting.Fax

        ' Values come from PermanentSetting.Fax of the settings object passed in, not from the
        ' screen, so the result reflects the device as loaded, whatever has been edited. A null
        ' settings object or PermanentSetting throws NullReferenceException on the line above,
        ' before the Select is reached. Only one case uses objControl.
        Select Case enmType
            Case CConst.TypeAdminSetting.ctlFaxID
                ' The device-side path FaxID.ID mirrors the FaxID.ID definition path in
                ' GetDefineItem. Keep the two paths aligned when a field is moved.
                strDefault = objFaxDefault.FaxID.ID                                                                 'Fax名称（FAXID）
            Case CConst.TypeAdminSetting.ctlFaxIdName
                strDefault = objFaxDefault.FaxID.Name                                                               'Fax名称（FAXID名称）
            Case CConst.TypeAdminSetting.ctlTtiInfo
                strDefault = objFaxDefault.Information.Tti                                                          'TTI情報
            Case CConst.TypeAdminSetting.ctlRtiInfo
                strDefault = objFaxDefault.Information.Rti                                                          'RTI情報
            Case CConst.TypeAdminSetting.ctlDialType
                ' Dial type and receive type are list settings. The device value is returned as
                ' stored, and the list control built from CAdmin in InitControl has to offer that
                ' value.
                strDefault = objFaxDefault.CircuitParameter.DialType                                                'ダイヤル回線種別
            Case CConst.TypeAdminSetting.ctlReceiveType
                strDefault = objFaxDefault.CircuitParameter.ReceiveType                                             '呼出し方法(受信方法）
            Case CConst.TypeAdminSetting.ctlNumberOfReceive
                ' The receive count, redial count, redial interval and volume are assigned
                ' straight to the String result, with no formatting or range check here.
                strDefault = objFaxDefault.CircuitParameter.NumberOfReceive                                         '受信回数
            Case CConst.TypeAdminSetting.ctlNumberOfRedial
                strDefault = objFaxDefault.CircuitParameter.NumberOfReDial                                          '再ダイヤル回数
            Case CConst.TypeAdminSetting.ctlIntervalOfRedial
                strDefault = objFaxDefault.CircuitParameter.IntervalOfReDial                                        '再ダイヤル間隔
            Case CConst.TypeAdminSetting.ctlAutoCircuitChange
                With objFaxDefault.CircuitParameter                                                                 '外線自動切替
                    ' This setting is spread over three device fields: the on/off flag, whether
                    ' the outer telephone sounds, and its call time. The fax control's own
                    ' CreateValueList packs them into one string. This is the only case that uses
                    ' objControl, and it casts it, so a non-fax control passed in fails only for
                    ' this type.
                    strDefault = GetControlType(objControl).ctlAutoCircuitChange.CreateValueList(.IsAutoCircuitChange, .OuterTelephone.IsSound, .OuterTelephone.CallTime)
                End With
            Case CConst.TypeAdminSetting.ctlAnsweringDevice
                ' The two flag settings, this one and the monitor sound enable below, are turned
                ' into text with ToString(). The other cases assign the source property to the
                ' String result directly.
                strDefault = objFaxDefault.CircuitParameter.IsAnsweringDevice.ToString()                            'FAXモード（留守番電話）
            Case CConst.TypeAdminSetting.ctlSoundEnable
                strDefault = objFaxDefault.CircuitParameter.CircuitMonitorSound.IsEnable.ToString()                 'サウンド音定期設定
            Case CConst.TypeAdminSetting.ctlSoundVolume
                strDefault = objFaxDefault.CircuitParameter.CircuitMonitorSound.Volume                              'サウンド音定期設定（音量）
        End Select

        'メモリ開放
        objFaxDefault = Nothing

        '結果返却
        Return strDefault

    End Function

#End Region

#Region " タブごとの表示/非表示（VisibleTargetPanel） "

    ''' <summary>
    ''' タブの表示/非表示設定します。
    ''' </summary>
    ''' <param name="objControl">メイン画面コントロール</param>
    ''' <param name="enmType">コントロールを識別するID</param>
    ''' <remarks></remarks>
    Public Shared Sub VisibleTargetPanel(ByVal objControl As System.Windows.Forms.Control, _
                                         ByVal enmType As CConst.TypeAdminSetting)

        'コントロール変換
        Dim objCtl As MfpFaxSetting = GetControlType(objControl)
        ' This method only ever sets Visible to True, and only on the one child that matches
        ' enmType. Nothing in this class sets Visible to False, so any hiding happens outside it.
        ' An unmatched type changes nothing.
        Select Case enmType
            Case CConst.TypeAdminSetting.ctlFaxID
                objCtl.ctlFaxID.Visible = True                                                              'Fax名称（FAXID）
            Case CConst.TypeAdminSetting.ctlFaxIdName
                objCtl.ctlFaxIdName.Visible = True                                                          'Fax名称（FAXID名称）
            Case CConst.TypeAdminSetting.ctlTtiInfo
                objCtl.ctlTtiInfo.Visible = True                                                            'TTI情報
            Case CConst.TypeAdminSetting.ctlRtiInfo
                objCtl.ctlRtiInfo.Visible = True                                                            'RTI情報
            Case CConst.TypeAdminSetting.ctlDialType
                objCtl.ctlDialType.Visible = True                                                           'ダイヤル回線種別
            Case CConst.TypeAdminSetting.ctlReceiveType
                objCtl.ctlReceiveType.Visible = True                                                        '呼出し方法(受信方法）
            Case CConst.TypeAdminSetting.ctlNumberOfReceive
                objCtl.ctlNumberOfReceive.Visible = True                                                    '受信回数
            Case CConst.TypeAdminSetting.ctlNumberOfRedial
                objCtl.ctlNumberOfRedial.Visible = True                                                     '再ダイヤル回数
            Case CConst.TypeAdminSetting.ctlIntervalOfRedial
                objCtl.ctlIntervalOfRedial.Visible = True                                                   '再ダイヤル間隔
            Case CConst.TypeAdminSetting.ctlAutoCircuitChange
                ' Showing the auto circuit change child reveals the single control that edits all
                ' three device fields combined in GetDefaultData.
                objCtl.ctlAutoCircuitChange.Visible = True                                                  '外線自動切替
            Case CConst.TypeAdminSetting.ctlAnsweringDevice
                objCtl.ctlAnsweringDevice.Visible = True                                                    'FAXモード（留守番電話）
            Case CConst.TypeAdminSetting.ctlSoundEnable
                objCtl.ctlSoundEnable.Visible = True                                                        'サウンド音定期設定
            Case CConst.TypeAdminSetting.ctlSoundVolume
                objCtl.ctlSoundVolume.Visible = True                                                        'サウンド音定期設定（音量）
        End Select

        'メモリ解放
        objCtl = Nothing

    End Sub

#End Region

#Region " コントロールデータ->オブジェクト "

    ''' <summary>
    ''' コントロールのデータをデバイス管理者設定オブジェクトに変換します。
    ''' </summary>
    ''' <param name="objControl">メイン画面コントロール</param>
    ''' <param name="objDeviceAdminSetting">管理者設定オブジェクト</param>
    ''' <remarks></remarks>
    Public Shared Sub GUIToObject(ByVal objControl As System.Windows.Forms.Control, _
                                  ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)

        'オブジェクトへの設定
        GetControlType(objControl).GUIToObject(objDeviceAdminSetting)

    End Sub

#End Region

#Region " コントロール初期化 "

    ''' <summary>
    ''' コントロールを初期化します。
    ''' </summary>
    ''' <param name="objControl">メイン画面コントロール</param>
    ''' <param name="objParameterInfo">DbObject</param>
    ''' <remarks></remarks>
    Public Shared Sub InitControl(ByVal objControl As System.Windows.Forms.Control, _
                                  ByVal objParameterInfo As CParameterInfo)

        'コントロール変換
        Dim objCtl As MfpFaxSetting = GetControlType(objControl)

        ' Every child receives the screen's ToolTip1 and the same objParameterInfo, and the
        ' arguments before them depend on the kind of control. Text boxes get their definition
        ' item, an input filter (AdminFaxID, All or OnlyNumeric) and the flags False, True. List
        ' controls get their definition item, a CAdmin item list and True. The auto circuit change
        ' control gets only its definition item and True. The two on/off controls get captions
        ' instead of a definition item.
        With objCtl
            '--------------------------------------------------------------------------------------------------------
            '初期化（InitControl)
            '--------------------------------------------------------------------------------------------------------
            .ctlFaxID.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlFaxID), UserComponent.PsaInputText.ControlType.AdminFaxID, .ToolTip1, objParameterInfo, False, True)                   'Fax名称（FAXID）
            ' The name box uses the All filter and accepts any characters, while the ID box above
            ' is limited by the AdminFaxID filter.
            .ctlFaxIdName.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlFaxIdName), UserComponent.PsaInputText.ControlType.All, .ToolTip1, objParameterInfo, False, True)            'Fax名称（FAXID名称）
            ' The TTI, RTI, dial type and receive type choices come from the CAdmin list builders,
            ' so the available options are changed there, not here.
            .ctlTtiInfo.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlTtiInfo), CAdmin.GetTtiInfoItemList, .ToolTip1, objParameterInfo, True)                                             'TTI情報
            .ctlRtiInfo.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlRtiInfo), CAdmin.GetRtiInfoItemList, .ToolTip1, objParameterInfo, True)                                             'RTI情報
            .ctlDialType.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlDialType), CAdmin.GetDialTypeItemList, .ToolTip1, objParameterInfo, True)                                          'ダイヤル回線種別
            .ctlReceiveType.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlReceiveType), CAdmin.GetReceiveTypeItemList, .ToolTip1, objParameterInfo, True)                               '呼出し方法(受信方法）
            ' The receive count, redial count, redial interval and sound volume boxes all use
            ' OnlyNumeric. They get the same False, True flags as the FAX ID and name boxes.
            .ctlNumberOfReceive.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlNumberOfReceive), UserComponent.PsaInputText.ControlType.OnlyNumeric, .ToolTip1, objParameterInfo, False, True)  '受信回数
            .ctlNumberOfRedial.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlNumberOfRedial), UserComponent.PsaInputText.ControlType.OnlyNumeric, .ToolTip1, objParameterInfo, False, True)      '再ダイヤル回数
            .ctlIntervalOfRedial.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlIntervalOfRedial), UserComponent.PsaInputText.ControlType.OnlyNumeric, .ToolTip1, objParameterInfo, False, True)  '再ダイヤル間隔
            ' This control takes no item list or input filter, only its definition item, the
            ' tooltip, the parameter info and True.
            .ctlAutoCircuitChange.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlAutoCircuitChange), .ToolTip1, objParameterInfo, True)                                      '外線自動切替
            ' The answering device and sound enable switches are labelled with ManageOnMessage and
            ' ManageOffMessage from objParameterInfo, and GetDefineItem is not called for them on
            ' this line or the next.
            .ctlAnsweringDevice.InitControl(objParameterInfo.ManageOnMessage, objParameterInfo.ManageOffMessage, .ToolTip1, objParameterInfo, True)                                               'FAXモード（留守番電話）
            .ctlSoundEnable.InitControl(objParameterInfo.ManageOnMessage, objParameterInfo.ManageOffMessage, .ToolTip1, objParameterInfo, True)                                                   'サウンド音定期設定
            ' The volume is a numeric text box even though it is grouped with the sound enable
            ' switch; the two are separate children and separate types.
            .ctlSoundVolume.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlSoundVolume), UserComponent.PsaInputText.ControlType.OnlyNumeric, .ToolTip1, objParameterInfo, False, True)       'サウンド音定期設定（音量）

        End With

        'メモリ解放
        objCtl = Nothing

    End Sub

#End Region

#Region " 定義データの取得（共通クラス参照版） "

    ''' <summary>
    ''' 定義情報の取得を行います。
    ''' </summary>
    ''' <param name="enmType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As Define.Objects.Defines.Parameter.CDefineItem
        '定義データインスタンス
        Dim objDefineItem As Define.Objects.DevicePermanentSetting.CFax = Define.Validater.DefDevicePermanentSetting_Fax

        ' Reads each setting's definition from Define.Validater.DefDevicePermanentSetting_Fax. It
        ' follows the same FaxID, Information and CircuitParameter structure that GetDefaultData
        ' reads from the device values, so a new setting needs matching entries in both places.
        ' Every type that InitControl passes here has a case, so none of those calls gets Nothing.
        Select Case enmType
            Case CConst.TypeAdminSetting.ctlFaxID
                ' The definition for the ID is the one InitControl pairs with the AdminFaxID input
                ' filter.
                Return objDefineItem.FaxID.ID                                                                 'Fax名称（FAXID）
            Case CConst.TypeAdminSetting.ctlFaxIdName
                Return objDefineItem.FaxID.Name                                                               'Fax名称（FAXID名称）
            Case CConst.TypeAdminSetting.ctlTtiInfo
                Return objDefineItem.Information.Tti                                                          'TTI情報
            Case CConst.TypeAdminSetting.ctlRtiInfo
                Return objDefineItem.Information.Rti                                                          'RTI情報
            Case CConst.TypeAdminSetting.ctlDialType
                Return objDefineItem.CircuitParameter.DialType                                                'ダイヤル回線種別
            Case CConst.TypeAdminSetting.ctlReceiveType
                Return objDefineItem.CircuitParameter.ReceiveType                                             '呼出し方法(受信方法）
            Case CConst.TypeAdminSetting.ctlNumberOfReceive
                ' The receive count, redial count and redial interval definitions sit under
                ' CircuitParameter, like their device values.
                Return objDefineItem.CircuitParameter.NumberOfReceive                                         '受信回数
            Case CConst.TypeAdminSetting.ctlNumberOfRedial
                Return objDefineItem.CircuitParameter.NumberOfReDial                                          '再ダイヤル回数
            Case CConst.TypeAdminSetting.ctlIntervalOfRedial
                Return objDefineItem.CircuitParameter.IntervalOfReDial                                        '再ダイヤル間隔
            Case CConst.TypeAdminSetting.ctlAutoCircuitChange
                ' GetDefaultData reads three separate device fields for this setting, but the
                ' definition side has a single AutoCircuitChange entry.
                Return objDefineItem.CircuitParameter.AutoCircuitChange                                       '外線自動切替
            Case CConst.TypeAdminSetting.ctlAnsweringDevice
                Return objDefineItem.CircuitParameter.AnsweringDevice                                         'FAXモード（留守番電話）
            Case CConst.TypeAdminSetting.ctlSoundEnable
                ' The monitor sound definitions sit one level deeper, under CircuitMonitorSound,
                ' matching the device-side path used in GetDefaultData.
                Return objDefineItem.CircuitParameter.CircuitMonitorSound.Enable                              'サウンド音定期設定
            Case CConst.TypeAdminSetting.ctlSoundVolume
                Return objDefineItem.CircuitParameter.CircuitMonitorSound.Volume                              'サウンド音定期設定（音量）
        End Select

        'メモリ解放
        objDefineItem = Nothing
        ' This line is reached only for types outside this screen. A caller that got Nothing would
        ' pass it on to the child's InitControl unchecked.
        Return Nothing

    End Function

#End Region

End Class

''' <summary>
''' ネットワーク情報画面内のコントロール共通処理を行います。
''' </summary>
''' <remarks></remarks>
Public Class CNetworkInfo

#Region " コントロールタイプの取得 "

    ''' <summary>
    ''' コントロールタイプに変換します。
    ''' </summary>
    ''' <param name="objControl"> コントロール</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetControlType(ByVal objControl As System.Windows.Forms.Control) As MfpNetworkInfo
        ' This is the same strict cast as in CFaxSetting. Every method of this class that calls it
        ' needs an MfpNetworkInfo and raises InvalidCastException for any other control type.
        Return DirectCast(objControl, MfpNetworkInfo)
    End Function

#End Region

#Region " コントロールデータの取得（Value項目） "

    ''' <summary>
    ''' コントロールにセットすべきデータを返します。
    ''' </summary>
    ''' <param name="objControl">メイン画面コントロール</param>
    ''' <param name="enmType">コントロールを識別するID</param>
    ''' <returns>セットするデータ</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDisplayData(ByVal objControl As System.Windows.Forms.Control, _
                                          ByVal enmType As CConst.TypeAdminSetting) As String

        '変数定義
        Dim strData As String = ""

        'コントロール変換
        Dim objCtl As MfpNetworkInfo = GetControlType(objControl)

        Select Case enmType
        End Select

        'メモリ解放
        objCtl = Nothing

        '結果返却
        Return strData

    End Function

#End Region

#Region " コントロールデータの取得（Text項目） "

    ''' <summary>
    ''' コントロールに表示すべきデータを返します。
    ''' </summary>
    ''' <param name="objControl">メイン画面コントロール</param>
    ''' <param name="enmType">コントロールを識別するID</param>
    ''' <returns>表示するデータ</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDisplayValue(ByVal objControl As System.Windows.Forms.Control, _
                                           ByVal enmType As CConst.TypeAdminSetting) As String

        '変数定義
        Dim strData As String = ""

        'コントロール変換
        Dim objCtl As MfpNetworkInfo = GetControlType(objControl)

        Select Case enmType
        End Select

        'メモリ解放
        objCtl = Nothing

        '結果返却
        Return strData

    End Function

#End Region

#Region " コントロールの取得 "

    ''' <summary>
    ''' コントロールオブジェクトを返します。
    ''' </summary>
    ''' <param name="objControl">メイン画面コントロール</param>
    ''' <param name="enmType">コントロールを識別するID</param>
    ''' <returns>コントロールオブジェクト</returns>
    ''' <remarks></remarks>
    Public Shared Function GetControl(ByVal objControl As System.Windows.Forms.Control, _
                                      ByVal enmType As CConst.TypeAdminSetting) As System.Windows.Forms.Control

        'コントロール変換
        Dim objCtl As MfpNetworkInfo = GetControlType(objControl)

        Select Case enmType
        End Select

        'メモリ解放
        objCtl = Nothing
        Return Nothing

    End Function

#End Region

#Region " デフォルトデータの取得 "

    ''' <summary>
    ''' オリジナルデバイス管理者設定に設定されていたデータを返します。
    ''' </summary>
    ''' <param name="objOriginalDeviceAdminSetting">オリジナルデバイス管理者設定</param>
    ''' <param name="enmType">コントロールを識別するID</param>
    ''' <param name="objControl">メイン画面コントロール</param>
    ''' <returns>設定するデータ</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting, _
                                          ByVal enmType As CConst.TypeAdminSetting, _
                                          ByVal objControl As System.Windows.Forms.Control) As String

        '変数定義
        Dim strDefault As String = ""

        Dim objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting = objOriginalDeviceAdminSetting

        Select Case enmType

        End Select

        'メモリ開放
        objDeviceAdminSetting = Nothing

        '結果返却
        Return strDefault

    End Function

#End Region

#Region " タブごとの表示/非表示（VisibleTargetPanel） "

    ''' <summary>
    ''' タブの表示/非表示設定します。
    ''' </summary>
    ''' <param name="objControl">メイン画面コントロール</param>
    ''' <param name="enmType">コントロールを識別するID</param>
    ''' <remarks></remarks>
    Public Shared Sub VisibleTargetPanel(ByVal objControl As System.Windows.Forms.Control, _
                                         ByVal enmType As CConst.TypeAdminSetting)

        'コントロール変換
        Dim objCtl As MfpNetworkInfo = GetControlType(objControl)
        Select Case enmType
        End Select

        'メモリ解放
        objCtl = Nothing

    End Sub

#End Region

#Region " コントロールデータ->オブジェクト "

    ''' <summary>
    ''' コントロールのデータをデバイス管理者設定オブジェクトに変換します。
    ''' </summary>
    ''' <param name="objControl">メイン画面コントロール</param>
    ''' <param name="objDeviceAdminSetting">管理者設定オブジェクト</param>
    ''' <remarks></remarks>
    Public Shared Sub GUIToObject(ByVal objControl As System.Windows.Forms.Control, _
                                  ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)
    End Sub

#End Region

#Region " コントロール初期化 "

    ''' <summary>
    ''' コントロールを初期化します。
    ''' </summary>
    ''' <param name="objControl">メイン画面コントロール</param>
    ''' <param name="objParameterInfo">DbObject</param>
    ''' <remarks></remarks>
    Public Shared Sub InitControl(ByVal objControl As System.Windows.Forms.Control, _
                                  ByVal objParameterInfo As CParameterInfo)

        'コントロール変換
        Dim objCtl As MfpNetworkInfo = GetControlType(objControl)

        With objCtl

        End With

        'メモリ解放
        objCtl = Nothing

    End Sub

#End Region

#Region " 定義データの取得（共通クラス参照版） "

    ''' <summary>
    ''' 定義情報の取得を行います。
    ''' </summary>
    ''' <param name="enmType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As Define.Objects.Defines.Parameter.CDefineItem

        Select Case enmType
        End Select

        Return Nothing

    End Function

#End Region

End Class

End Namespace
