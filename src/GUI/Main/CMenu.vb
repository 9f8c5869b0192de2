' Decides which File and Edit menu items of an FDeviceView are enabled, from the function tree
' node the user has selected and from counts and edit or error state read from the device data.
' SetMenuEnabled is the entry point. It switches the two top-level menus on, then the File branch
' sets the import and export sub-items. Per-node helpers count free and used tracks, users and
' speed-dial entries for that branch. The Edit branch sets the edit items and four settings
' sub-menus. Lower levels derive a parent item's Enabled value, or their return value, as the OR
' of its children. All members are Shared and keep no state, so the form's menu items are the only
' state touched.
Option Strict On
Option Explicit On 

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

Namespace GUI.Main
Public Class CMenu
#Region "メニュー"

    ''' <summary>
    ''' ファイル、その他メニュー以外のメニューの項目の有効、無効設定
    ''' </summary>
    ''' <param name="objCurrentFunction">選択中の項目</param>
    Public Shared Function SetMenuEnabled( _
        ByVal frmDeviceView As FDeviceView, _
        ByVal objCurrentFunction As CGsLpPh20PluginTypes.FunctionTreeNodeType, _
        ByVal objDeviceData As DataObject.Device.CDeviceData _
        ) As Boolean

        ' The two top-level menus are switched on unconditionally, so their enablement does not
        ' depend on the results of the File and Edit helpers called below.
        With frmDeviceView
            .mnuFile.Enabled = True
            .mnuEdit.Enabled = True
        End With


        'ファイルメニューにたいしてのEnabled設定
        SetFileMenuEnabled(frmDeviceView, objCurrentFunction, objDeviceData)

        '編集メニューにたいしてのEnabled設定
        SetEditMenuEnabled(frmDeviceView, objCurrentFunction, objDeviceData)

    End Function

#Region "ファイルメニュー"

    ''' <summary>
    ''' ファイルメニューの項目の有効、無効設定
    ''' </summary>
    ''' <param name="objCurrentFunction">選択中の項目</param>
    ''' <param name="objDeviceData">デバイスの情報</param>
    Private Shared Function SetFileMenuEnabled( _
                ByVal frmDeviceView As FDeviceView, _
                ByVal objCurrentFunction As CGsLpPh20PluginTypes.FunctionTreeNodeType, _
                ByVal objDeviceData As DataObject.Device.CDeviceData _
            ) As Boolean
        ' Both flags start False and are filled ByRef by SetImportExportMenuEnabled, which also
        ' assigns every import and export sub-item before the parent items below read the flags.
        Dim blnImportEnabled As Boolean
        Dim blnExportEnabled As Boolean

        '機器から読み込む、機器に書き込むメニューの設定
        SetImportExportMenuEnabled(frmDeviceView, objCurrentFunction, objDeviceData, blnImportEnabled, blnExportEnabled)

        ' mnuWriteToDevice is not assigned here, so its value comes from elsewhere; because
        ' mnuLoadFromDevice and mnuFileClose are set True in this block, the value returned after
        ' it is always True.
        With frmDeviceView
            ' Loading from the device and closing are available whatever node is selected; the
            ' Import and Export parents mirror whether any of their sub-items ended up enabled.
            .mnuLoadFromDevice.Enabled = True
            .mnuFileImport.Enabled = blnImportEnabled
            .mnuFileExport.Enabled = blnExportEnabled
            .mnuFileClose.Enabled = True
        End With

        'ファイルメニューで使用可能な項目が一つでも有効ならば、有効にする。
        Return frmDeviceView.mnuLoadFromDevice.Enabled Or frmDeviceView.mnuWriteToDevice.Enabled Or frmDeviceView.mnuFileImport.Enabled _
                Or frmDeviceView.mnuFileExport.Enabled Or frmDeviceView.mnuFileClose.Enabled

    End Function

#Region "インポート・エクスポートメニュー"

    ''' <summary>
    ''' インポート・エクスポートメニューの項目の有効、無効設定
    ''' </summary>
    ''' <param name="objCurrentFunction">選択中の項目</param>
    ''' <param name="objDeviceData">デバイスの情報</param>
    Private Shared Sub SetImportExportMenuEnabled( _
                ByVal frmDeviceView As FDeviceView, _
                ByVal objCurrentFunction As CGsLpPh20PluginTypes.FunctionTreeNodeType, _
                ByVal objDeviceData As DataObject.Device.CDeviceData, _
                ByRef blnImportEnabled As Boolean, _
                ByRef blnExportEnabled As Boolean _
            )
        ' Scratch flags filled ByRef by the Enabled*Import helpers; they stay False for node types
        ' whose case calls no helper.
        Dim blnImport As Boolean
        Dim blnExport As Boolean
        Dim blnLDAPImport As Boolean

        With frmDeviceView
            ' Every case assigns all eight import and export sub-items, so nothing from the
            ' previously selected node survives. mnuFileExportAll is True in every case, so
            ' blnExportEnabled is always True. The address root, speed-dial, group and program
            ' cases all turn on mnuFileImportFromFileAll, which makes import conditional only on
            ' the account and user nodes.
            Select Case objCurrentFunction
                ' Account node: file import follows free track slots, and LDAP and device import
                ' also need a non-password track type. Track export needs at least one existing
                ' track. Example: 2 free slots, 0 tracks and a password type give file import on,
                ' LDAP and device import off, track export off, and export-all on.
                Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType
                    'TrackによるEnabled制御
                    EnabledTrackImport(frmDeviceView, objDeviceData, blnImport, blnExport, blnLDAPImport)
                    .mnuFileImportFromFile.Enabled = blnImport
                    .mnuFileImportFromLDAP.Enabled = blnLDAPImport
                    .mnuFileImportFromDevice.Enabled = blnLDAPImport
                    .mnuFileImportFromFileAll.Enabled = False
                    .mnuFileExportTrack.Enabled = blnExport
                    .mnuFileExportUser.Enabled = False
                    .mnuFileExportAddress.Enabled = False
                    .mnuFileExportAll.Enabled = True
                ' User node: file and LDAP import share one flag taken from free user slots;
                ' device import is never offered here, and user export needs at least one existing
                ' user.
                Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthUserType
                    'UserによるEnabled制御
                    EnabledUserImport(objDeviceData, blnImport, blnExport)
                    .mnuFileImportFromFile.Enabled = blnImport
                    .mnuFileImportFromLDAP.Enabled = blnImport
                    .mnuFileImportFromDevice.Enabled = False
                    .mnuFileImportFromFileAll.Enabled = False
                    .mnuFileExportTrack.Enabled = False
                    .mnuFileExportUser.Enabled = blnExport
                    .mnuFileExportAddress.Enabled = False
                    .mnuFileExportAll.Enabled = True
                Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressRootType
                    .mnuFileImportFromFile.Enabled = False
                    .mnuFileImportFromLDAP.Enabled = False
                    .mnuFileImportFromDevice.Enabled = False
                    .mnuFileImportFromFileAll.Enabled = True
                    .mnuFileExportTrack.Enabled = False
                    .mnuFileExportUser.Enabled = False
                    .mnuFileExportAddress.Enabled = False
                    .mnuFileExportAll.Enabled = True
                ' Speed-dial node: one flag from the entry counts drives file, LDAP and device
                ' import, while bulk file import and export-all stay on regardless of the counts.
                Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressSpeedDialType
                    'アドレス帳データを取得
                    EnabledAbbrImport(objDeviceData, blnImport, blnExport)
                    .mnuFileImportFromFile.Enabled = blnImport
                    .mnuFileImportFromLDAP.Enabled = blnImport
                    .mnuFileImportFromDevice.Enabled = blnImport
                    .mnuFileImportFromFileAll.Enabled = True
                    .mnuFileExportTrack.Enabled = False
                    .mnuFileExportUser.Enabled = False
                    .mnuFileExportAddress.Enabled = blnExport
                    .mnuFileExportAll.Enabled = True
                Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressGroupType
                    .mnuFileImportFromFile.Enabled = False
                    .mnuFileImportFromLDAP.Enabled = False
                    .mnuFileImportFromDevice.Enabled = False
                    .mnuFileImportFromFileAll.Enabled = True
                    .mnuFileExportTrack.Enabled = False
                    .mnuFileExportUser.Enabled = False
                    .mnuFileExportAddress.Enabled = False
                    .mnuFileExportAll.Enabled = True
                Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressProgramType
                    .mnuFileImportFromFile.Enabled = False
                    .mnuFileImportFromLDAP.Enabled = False
                    .mnuFileImportFromDevice.Enabled = False
                    .mnuFileImportFromFileAll.Enabled = True
                    .mnuFileExportTrack.Enabled = False
                    .mnuFileExportUser.Enabled = False
                    .mnuFileExportAddress.Enabled = False
                    .mnuFileExportAll.Enabled = True
                ' Any other node, including the auth root and the address title, text and
                ' prefix/suffix nodes, leaves only export-all enabled.
                Case Else
                    .mnuFileImportFromFile.Enabled = False
                    .mnuFileImportFromLDAP.Enabled = False
                    .mnuFileImportFromDevice.Enabled = False
                    .mnuFileImportFromFileAll.Enabled = False
                    .mnuFileExportTrack.Enabled = False
                    .mnuFileExportUser.Enabled = False
                    .mnuFileExportAddress.Enabled = False
                    .mnuFileExportAll.Enabled = True
            End Select

            'すべての項目でカレントの機能中の項目でどちらかのメニュー項目が一つでも有効ならば、メニュー全体を有効にする。
            blnImportEnabled = .mnuFileImportFromFile.Enabled Or .mnuFileImportFromLDAP.Enabled Or .mnuFileImportFromDevice.Enabled Or .mnuFileImportFromFileAll.Enabled
            ' Both parent flags go back to SetFileMenuEnabled through the ByRef parameters, each
            ' as the OR of the sub-items just assigned.
            blnExportEnabled = .mnuFileExportTrack.Enabled Or .mnuFileExportUser.Enabled Or .mnuFileExportAddress.Enabled Or .mnuFileExportAll.Enabled
        End With
    End Sub

    ''' <summary>
    ''' インポートメニューの有効無効制御
    ''' </summary>
    Private Shared Sub EnabledTrackImport(ByVal frmDeviceView As FDeviceView, ByVal objDeviceData As DataObject.Device.CDeviceData, ByRef blnImport As Boolean, ByRef blnExport As Boolean, ByRef blnLDAPImport As Boolean)
        ' Only the two track values are read below; the other two outputs of CTrack.DataCount are
        ' received but not used.
        Dim intTrackNum As Integer
        Dim intUserNum As Integer
        Dim intTrackEmpty As Integer
        Dim intUserEmpty As Integer

        'track件数の取得
        CTrack.DataCount(objDeviceData.Authentication, intUserEmpty, intTrackNum, intTrackEmpty, intUserNum)

        'メニューの有効制御
        If intTrackEmpty > 0 Then
            blnImport = True
        Else
            blnImport = False
        End If
        If intTrackNum > 0 Then
            blnExport = True
        Else
            blnExport = False
        End If

        ' LDAPインポートが有効な場合にチェック
        If blnImport Then
            ' LDAP import is withheld whenever the form reports a password track type, even with
            ' free slots. With no free slots it is off without asking the form.
            blnLDAPImport = Not frmDeviceView.IsTrackTypePassword()
        Else
            blnLDAPImport = False
        End If

    End Sub

    ''' <summary>
    ''' ユーザー一括引込みの有効・無効設定
    ''' </summary>
    Private Shared Sub EnabledUserImport(ByVal objDeviceData As DataObject.Device.CDeviceData, ByRef blnImport As Boolean, ByRef blnExport As Boolean)
        ' CUser.DataCount fills four outputs, and only the second (existing users) and third (free
        ' user slots) are read. Example: 0 free and 5 existing gives import off and export on.
        Dim intUserNum As Integer
        Dim intEmptyUser As Integer
        Dim intOtherCount1 As Integer
        Dim intOtherCount2 As Integer

        CUser.DataCount(objDeviceData.Authentication, intOtherCount1, intUserNum, intEmptyUser, intOtherCount2)

        If intEmptyUser > 0 Then
            blnImport = True
        Else
            blnImport = False
        End If
        If intUserNum > 0 Then
            blnExport = True
        Else
            blnExport = False
        End If


    End Sub

    ''' <summary>
    ''' 短縮一括引込みの設定
    ''' </summary>
    ''' <param name="objDeviceData">DeviceData</param>
    ''' <param name="blnImport">短縮一括引込みの有効無効</param>
    ''' <param name="blnExport">短縮一括書き込みの有効無効</param>
    Private Shared Sub EnabledAbbrImport(ByVal objDeviceData As DataObject.Device.CDeviceData, _
                                ByRef blnImport As Boolean, ByRef blnExport As Boolean)
        ' Import needs CAbbr.DataCount to report at least one entry in its second output, and
        ' export needs at least one in its first; the third output is not read. Example: 10 and 0
        ' give export on and import off.
        Dim intAbbrNum As Integer
        Dim intNotExists As Integer
        Dim intOtherCount As Integer

        CAbbr.DataCount(objDeviceData.Address.AbbrCollection, _
                        intAbbrNum, intNotExists, intOtherCount)

        If intNotExists > 0 Then
            blnImport = True
        Else
            blnImport = False
        End If
        If intAbbrNum > 0 Then
            blnExport = True
        Else
            blnExport = False
        End If

    End Sub

#End Region

#End Region

#Region "編集メニュー"

    ''' <summary>
    ''' 編集メニューの項目の有効、無効設定
    ''' </summary>
    ''' <param name="objCurrentFunction">選択中の項目</param>
    Private Shared Function SetEditMenuEnabled( _
                ByVal frmDeviceView As FDeviceView, _
                ByVal objCurrentFunction As CGsLpPh20PluginTypes.FunctionTreeNodeType, _
                ByVal objDeviceData As DataObject.Device.CDeviceData _
            ) As Boolean

        ' Cases for known node types first call the form's SetButtonsEnabled and then switch
        ' specific items off. Because those assignments run after the call, they override whatever
        ' it set on the same items, and items a case does not touch keep their value from that
        ' call. Case Else skips SetButtonsEnabled and disables all eight edit items. After the
        ' Select, the four settings sub-menus are set by their own helpers, but the returned
        ' Boolean ORs only the eight edit items.
        With frmDeviceView
            Select Case objCurrentFunction
                Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType  'アカウント

                    frmDeviceView.SetButtonsEnabled()

                    .mnuEditSearch.Enabled = False
                    .mnuEditSetDefault.Enabled = False
                Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthUserType 'ユーザー

                    frmDeviceView.SetButtonsEnabled()

                    .mnuEditSearch.Enabled = False
                    .mnuEditSetDefault.Enabled = False
                ' Speed-dial, group and program nodes keep copy, paste and search as they stand
                ' after SetButtonsEnabled, but never allow add, column settings or set-default.
                Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressSpeedDialType, _
                    CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressGroupType, _
                    CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressProgramType

                    frmDeviceView.SetButtonsEnabled()

                    .mnuEditAdd.Enabled = False
                    .mnuListColumnSetting.Enabled = False
                    .mnuEditSetDefault.Enabled = False
                ' Title and text nodes leave mnuEditSetDefault as it stands after
                ' SetButtonsEnabled, unlike the prefix/suffix case below, which also disables it.
                Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressTitleType, _
                    CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressTextType

                    frmDeviceView.SetButtonsEnabled()

                    .mnuEditAdd.Enabled = False
                    .mnuListColumnSetting.Enabled = False
                    .mnuEditCopy.Enabled = False
                    .mnuEditPaste.Enabled = False
                    .mnuEditSearch.Enabled = False
                Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressPrefixSuffixType

                    frmDeviceView.SetButtonsEnabled()

                    .mnuEditAdd.Enabled = False
                    .mnuListColumnSetting.Enabled = False
                    .mnuEditCopy.Enabled = False
                    .mnuEditPaste.Enabled = False
                    .mnuEditSearch.Enabled = False
                    .mnuEditSetDefault.Enabled = False
                Case Else
                    .mnuEditAdd.Enabled = False
                    .mnuEditModify.Enabled = False
                    .mnuEditRemove.Enabled = False
                    .mnuListColumnSetting.Enabled = False
                    .mnuEditCopy.Enabled = False
                    .mnuEditPaste.Enabled = False
                    .mnuEditSearch.Enabled = False
                    .mnuEditSetDefault.Enabled = False
            End Select

            '制限の設定  インスタンスを作り、もし編集項目があればセットする。
            .mnuSettingLimit.Enabled = SetLimitSettingEnabled(frmDeviceView, objCurrentFunction)

            'カウンタクリア
            .mnuClearCounter.Enabled = SetCounterClearEnabled(frmDeviceView, objCurrentFunction)

            '認証設定の設定
            .mnuAuthSetting.Enabled = SetAuthSettingEnabled(frmDeviceView, objCurrentFunction, objDeviceData)

            '短縮設定の設定
            .mnuAbbrSetting.Enabled = SetAbbrSettingEnabled(frmDeviceView, objCurrentFunction)

            'すべての項目でカレントの機能中の項目でどれか一つでも有効ならば、メニュー全体を有効にする。
            Return .mnuEditAdd.Enabled Or .mnuEditModify.Enabled Or .mnuEditRemove.Enabled Or .mnuListColumnSetting.Enabled _
                    Or .mnuEditCopy.Enabled Or .mnuEditPaste.Enabled Or .mnuEditSearch.Enabled Or .mnuEditSetDefault.Enabled

        End With


    End Function

    ''' <summary>
    ''' 制限の設定
    ''' </summary>
    ''' <param name="objCurrentFunction">表示対象</param>
    Private Shared Function SetLimitSettingEnabled(ByVal frmDeviceView As FDeviceView, _
                                                    ByVal objCurrentFunction As CGsLpPh20PluginTypes.FunctionTreeNodeType) As Boolean

        ' Only the account node enables the track limit item and only the user node enables the
        ' user limit item, so the parent mnuSettingLimit is on for exactly those two nodes.
        With frmDeviceView
            Select Case objCurrentFunction
                Case (CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType) 'アカウントを選択していた場合メニューは有効
                    .mnuSettingLimitTrack.Enabled = True
                    .mnuSettingLimitUser.Enabled = False
                Case (CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthUserType) 'ユーザーを選択していた場合Enabled
                    .mnuSettingLimitTrack.Enabled = False
                    .mnuSettingLimitUser.Enabled = True
                Case Else                               'それ以外の項目なら無効
                    .mnuSettingLimitTrack.Enabled = False
                    .mnuSettingLimitUser.Enabled = False
            End Select

            'すべての項目でカレントの機能中の項目でどれか一つでも有効ならば、メニュー全体を有効にする。  
            Return .mnuSettingLimitTrack.Enabled Or .mnuSettingLimitUser.Enabled
        End With

    End Function

    ''' <summary>
    ''' カウンタークリアの設定
    ''' </summary>
    Private Shared Function SetCounterClearEnabled(ByVal frmDeviceView As FDeviceView, _
                                                    ByVal objCurrentFunction As CGsLpPh20PluginTypes.FunctionTreeNodeType) As Boolean

        ' Same pattern for counter clearing: track counters on the account node, user counters on
        ' the user node, nothing elsewhere.
        With frmDeviceView
            Select Case objCurrentFunction
                Case (CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType) 'アカウントを選択していた場合メニューは有効
                    .mnuClearCounterTrack.Enabled = True
                    .mnuClearCounterUser.Enabled = False
                Case (CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthUserType) 'ユーザーを選択していた場合Disabled
                    .mnuClearCounterTrack.Enabled = False
                    .mnuClearCounterUser.Enabled = True
                Case Else                               'それ以外の項目なら無効
                    .mnuClearCounterTrack.Enabled = False
                    .mnuClearCounterUser.Enabled = False
            End Select

            'すべての項目でカレントの機能中の項目でどれか一つでも有効ならば、メニュー全体を有効にする。
            Return .mnuClearCounterTrack.Enabled Or .mnuClearCounterUser.Enabled
        End With

    End Function

    ''' <summary>
    ''' 認証設定の設定
    ''' </summary>
    Private Shared Function SetAuthSettingEnabled(ByVal frmDeviceView As FDeviceView, _
                                                ByVal objCurrentFunction As CGsLpPh20PluginTypes.FunctionTreeNodeType, _
                                                    ByVal objDeviceData As DataObject.Device.CDeviceData) As Boolean
        ' Mode change is allowed only when the auth settings, tracks and users have no pending
        ' edits or errors; counter-division change also requires CAuthSetting.IsUserAuthAndTrack.
        ' Or, unlike OrElse, evaluates all six checks each time. Example: one track with an error
        ' makes blnModeEnable False, so both items are off even on the auth root node.
        Dim blnModeEnable As Boolean
        Dim blnAuthCountEnable As Boolean

        '編集を確定する前にユーザ情報一括設定を起動した場合の動作に関する処理の追加に伴う、ルートイメージにも該当する処理の追加
        With objDeviceData.Authentication
            blnModeEnable = Not (CAuthSetting.IsEdited(.AuthSetting) Or _
                                CAuthSetting.IsError(.AuthSetting) Or _
                                CTrack.IsEdited(.TrackCollection) Or _
                                CTrack.IsError(.TrackCollection) Or _
                                CUser.IsEdited(.UserCollection) Or _
                                CUser.IsError(.UserCollection))
            blnAuthCountEnable = blnModeEnable And CAuthSetting.IsUserAuthAndTrack(.AuthSetting)
        End With

        With frmDeviceView
            '選択しているリスト名称によるEnabledの制御
            Select Case objCurrentFunction
                ' Only the auth root node uses the computed flags; the account, user and all other
                ' nodes force both items off.
                Case (CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthRootType)
                    .mnuAuthModeChange.Enabled = blnModeEnable
                    .mnuAuthCounterDivisionChange.Enabled = blnAuthCountEnable
                Case (CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType) 'アカウントを選択していた場合メニューは有効
                    .mnuAuthModeChange.Enabled = False
                    .mnuAuthCounterDivisionChange.Enabled = False
                Case (CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthUserType) 'ユーザーを選択していた場合Disabled
                    .mnuAuthModeChange.Enabled = False
                    .mnuAuthCounterDivisionChange.Enabled = False
                Case Else                               'それ以外の項目なら無効
                    .mnuAuthModeChange.Enabled = False
                    .mnuAuthCounterDivisionChange.Enabled = False
            End Select

            'すべての項目でカレントの機能中の項目でどれか一つでも有効ならば、メニュー全体を有効にする。
            Return .mnuAuthModeChange.Enabled Or .mnuAuthCounterDivisionChange.Enabled
        End With

    End Function

    ''' <summary>
    ''' 短縮設定の設定
    ''' </summary>
    Private Shared Function SetAbbrSettingEnabled(ByVal frmDeviceView As FDeviceView, _
                                                  ByVal objCurrentFunction As CGsLpPh20PluginTypes.FunctionTreeNodeType) As Boolean

        ' Clearing address settings is offered on all seven address node types and on no other
        ' node.
        With frmDeviceView
            Select Case objCurrentFunction
                Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressRootType, _
                      CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressSpeedDialType, _
                      CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressGroupType, _
                      CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressProgramType, _
                      CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressTitleType, _
                      CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressTextType, _
                      CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressPrefixSuffixType 'アドレス帳を選択していた場合メニュー有効
                    .mnuAddressSettingClear.Enabled = True
                Case Else                                                                 'それ以外の項目なら無効
                    .mnuAddressSettingClear.Enabled = False
            End Select

            'すべての項目でカレントの機能中の項目でどれか一つでも有効ならば、メニュー全体を有効にする。
            Return .mnuAddressSettingClear.Enabled
        End With
    End Function

#End Region

#End Region

End Class
End Namespace
