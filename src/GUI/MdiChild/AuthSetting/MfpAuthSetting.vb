' Provides an MDI child screen that lists a device's authentication settings as rows of a ListView
' and edits each one through a matching editor control that fills the detail area. On Load,
' ObjectToGUI copies the working m_DeviceInfo.DeviceData values into the editors. InitForm then
' builds one row per applicable setting and stores each row number in its editor's Tag, and only
' after that are the DataChanged handlers attached. Every edit funnels into DataChengedProcess,
' which writes all editors back with GUIToObject, validates, and repaints the row's status, value
' and error cells. It then sets EditFlag by comparing against the DeviceDataB02 copy, and
' selecting a row shows only that row's editor.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Auth.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant.Fixed
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

Namespace GUI.MdiChild.AuthSetting
''' <summary>
''' Works on two copies of the device data: m_DeviceInfo.DeviceData holds the values being edited,
''' and m_DeviceInfo.DeviceDataB02 is the baseline they are compared with. That comparison decides
''' the per-row update marks and the EditFlag of the working AuthSetting.
''' </summary>
Public Class MfpAuthSetting
#Region "定数"
    ''' <summary>
    ''' Pixels taken off the list width before it is split into columns; myInit passes it to
    ''' InitListView.
    ''' </summary>
    Private Const SCROLLBAR_WIDTH As Integer = 22
    ''' <summary>
    ''' Column indexes of lstSetting. Index 0 is the item's own Text, which holds the update or
    ''' error mark, and 1 to 3 are the sub-items added in CreateViewSubItem (name, value, result).
    ''' InitForm writes the literals 0 and 3 for the same status and result cells.
    ''' </summary>
    Private Const COLUMN_STATUS As Integer = 0
    Private Const COLUMN_ITEM As Integer = 1
    Private Const COLUMN_VALUE As Integer = 2
    Private Const COLUMN_RESULT As Integer = 3
    ''' <summary>
    ''' Identifies each setting. A list row's Tag holds one of these values, and GetControl,
    ''' GetDisplayData, GetDefaultData, GetDisplayValue and the selection handler all dispatch on
    ''' it. noData has no editor, so GetControl returns Nothing for it.
    ''' </summary>
    Public Enum TypeSetting
        noData = 0                  '0データなし 
        ctlCounterLimitAction       '1カウンタ上限値到達時の動作
        ctlUserCounter              '2ユーザカウンタの割当数
        ctlConnect                  '3ユーザ認証と部門認証を連動する
        ctlNotSpecify               '4認証指定なしのプリントを許可する
        ctlScanner                  '5スキャナ設定を許可する
        ctlUserMethod               '6ユーザー認証
        ctlNetworkServer            '7サーバータイプ
        ctlActDirectName            '8ActiveDirectoryデフォルトドメイン
        ctlSmbName                  '9SMBデフォルトドメイン名
        ctlNDSName                  '10NDSデフォルトツリー名
        ctlCopy                     '11外部ユーザのコピー操作を許可する
        ctlScan                     '12外部ユーザのスキャン操作を許可する
        ctlFaxSend                  '13外部ユーザのファックス操作を許可する
        ctlBox                      '14外部ユーザの蓄積文書操作を許可する
        ctlPrint                    '15外部ユーザのプリンタ印刷を許可する
        ctlPrintSend                '16外部ユーザのプリンタ送信を許可する
        ctlUserList                 '17ユーザリストを表示する
        ctlPublicUser               '18パブリックユーザを許可する
    End Enum
#End Region
#Region "変数"
    ' メッセージボックス
    Private myMessageBox As CMessageBox
    ''' <summary>
    ''' Next row number to hand out while InitForm builds the list. CreateViewSubItem stores it as
    ''' text in the editor's Tag and then increments it, so after InitForm it equals the number of
    ''' rows.
    ''' </summary>
    Private myListIndex As Integer
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' The order is needed: the base constructor receives the parameter info that myInit reads
    ''' through m_ParameterInfo, and InitializeComponent must create the editors before myInit
    ''' configures them. Device values are not loaded here; that waits for the Load event.
    ''' </summary>
    Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, ByVal _DeviceInfo As CDevice, ByVal _ParameterInfo As CParameterInfo)
        ' m_ParameterInfo の値を格納
        Call MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        ' Windows フォーム デザイナでは、この呼び出しが必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Call myInit()
    End Sub
#End Region

#Region "初期処理"
    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub myInit()

        ' メッセージボックスの生成
        myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)

        ' フォームの設定
        Call CFormUtility.SetControlStyle(Me, Me.ToolTip1)

        ' コントロールの初期化
        Call Me.InitControl()

        '全てのコントロールの設定
        Call AllInitialize()

        ' ヘッダー作成
        InitListView(SCROLLBAR_WIDTH)

        ' Hides every editor; the list has no rows yet at this point, since InitForm adds them on
        ' Load, and the selection handler makes one editor visible later.
        AllOff()

    End Sub

    ''' <summary>
    ''' コントロールの初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitControl()

        ' Gives every editor the shared tooltip and the parameter info. The three editors that
        ' InitCombo later fills with item lists take an extra first argument, passed as Nothing
        ' here. The three text editors also receive the DefAuth_AuthSetting definition node for
        ' their field and an input ControlType.
        ctlCounterLimitAction.InitControl(Nothing, Me.ToolTip1, m_ParameterInfo) 'カウンタ上限値到達時の動作
        ctlUserCounter.InitControl(Me.ToolTip1, m_ParameterInfo)
        ctlConnect.InitControl(Me.ToolTip1, m_ParameterInfo) 'ユーザ認証と部門認証を連動する
        ctlNotSpecify.InitControl(Me.ToolTip1, m_ParameterInfo) '認証指定なしのプリントを許可する
        ctlScanner.InitControl(Me.ToolTip1, m_ParameterInfo) 'スキャナ設定を許可する
        ctlUserMethod.InitControl(Nothing, Me.ToolTip1, m_ParameterInfo) 'ユーザー認証
        ctlNetworkServer.InitControl(Nothing, Me.ToolTip1, m_ParameterInfo) 'サーバータイプ
        ' Only the Active Directory editor also gets m_DeviceInfo. The NDS editor is given the
        ' whole ServerSetting definition, matching its SetData and GetData, which handle both
        ' NdsTree and NdsContext.
        ctlActDirectName.InitControl(DefAuth_AuthSetting.AuthMode.ServerSetting.ActiveDirectoryDomainInfoList.ActiveDirectoryDomainInfo.ActiveDirectoryDomain, UserComponent.PsaInputText.ControlType.All, Nothing, Me.ToolTip1, m_ParameterInfo, m_DeviceInfo) 'ActiveDirectoryデフォルトドメイン
        ctlSmbName.InitControl(DefAuth_AuthSetting.AuthMode.ServerSetting.NtlmDomain, UserComponent.PsaInputText.ControlType.All, Nothing, Me.ToolTip1, m_ParameterInfo) 'SMBデフォルトドメイン名
        ctlNDSName.InitControl(DefAuth_AuthSetting.AuthMode.ServerSetting, UserComponent.PsaInputText.ControlType.All, Nothing, Me.ToolTip1, m_ParameterInfo) 'NDSデフォルトツリー名
        ctlCopy.InitControl(Me.ToolTip1, m_ParameterInfo) '外部ユーザのコピー操作を許可する
        ctlScan.InitControl(Me.ToolTip1, m_ParameterInfo) '外部ユーザのスキャン操作を許可する
        ctlFaxSend.InitControl(Me.ToolTip1, m_ParameterInfo) '外部ユーザのファックス操作を許可する
        ctlBox.InitControl(Me.ToolTip1, m_ParameterInfo) '外部ユーザの蓄積文書操作を許可する
        ctlPrint.InitControl(Me.ToolTip1, m_ParameterInfo) '外部ユーザのプリンタ印刷を許可する
        ctlPrintSend.InitControl(Me.ToolTip1, m_ParameterInfo) '外部ユーザのプリンタ送信を許可する
        ctlUserList.InitControl(Me.ToolTip1, m_ParameterInfo) 'ユーザリストを表示する
        ctlPublicUser.InitControl(Me.ToolTip1, m_ParameterInfo) 'パブリックユーザを許可する

    End Sub

    ''' <summary>
    ''' すべてのコントロールの設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AllInitialize()

        ' Each editor fills its container; which one the user sees is decided only by Visible, set
        ' by AllOff and lstSetting_SelectedIndexChanged.
        ctlCounterLimitAction.Dock = DockStyle.Fill 'カウンタ上限値到達時の動作
        ctlUserCounter.Dock = DockStyle.Fill
        ctlConnect.Dock = DockStyle.Fill 'ユーザ認証と部門認証を連動する
        ctlNotSpecify.Dock = DockStyle.Fill '認証指定なしのプリントを許可する
        ctlScanner.Dock = DockStyle.Fill 'スキャナ設定を許可する
        ctlUserMethod.Dock = DockStyle.Fill 'ユーザー認証
        ctlNetworkServer.Dock = DockStyle.Fill 'サーバータイプ
        ctlActDirectName.Dock = DockStyle.Fill 'ActiveDirectoryデフォルトドメイン
        ctlSmbName.Dock = DockStyle.Fill 'SMBデフォルトドメイン名
        ctlNDSName.Dock = DockStyle.Fill 'NDSデフォルトツリー名
        ctlCopy.Dock = DockStyle.Fill '外部ユーザのコピー操作を許可する
        ctlScan.Dock = DockStyle.Fill '外部ユーザのスキャン操作を許可する
        ctlFaxSend.Dock = DockStyle.Fill '外部ユーザのファックス操作を許可する
        ctlBox.Dock = DockStyle.Fill '外部ユーザの蓄積文書操作を許可する
        ctlPrint.Dock = DockStyle.Fill '外部ユーザのプリンタ印刷を許可する
        ctlPrintSend.Dock = DockStyle.Fill '外部ユーザのプリンタ送信を許可する
        ctlUserList.Dock = DockStyle.Fill 'ユーザリストを表示する
        ctlPublicUser.Dock = DockStyle.Fill 'パブリックユーザを許可する

    End Sub

    ''' <summary>
    ''' ListViewのヘッダー作成
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitListView(ByVal intScrollBarWidth As Integer)
        ' Builds the four column headers in Details view with single, full-row selection. Calling
        ' it again would append four more columns, since existing columns are not cleared.
        Dim dblWidth As Double
        Dim intColumnWidth_1 As Integer
        Dim intColumnWidth_2 As Integer
        Dim intColumnWidth_3 As Integer
        Dim intColumnWidth_4 As Integer

        '幅の設定
        dblWidth = Me.lstSetting.Width - intScrollBarWidth
        ' Columns take 10%, 15% and 30% of the usable width, and the last column gets whatever
        ' remains, so rounding in CType never makes the total differ from the usable width.
        ' Example: a width of 622 minus 22 gives 600, so the columns are 60, 90 and 180, and 600 -
        ' 330 = 270.
        intColumnWidth_1 = CType(dblWidth * 0.1, Integer)
        intColumnWidth_2 = CType(dblWidth * 0.15, Integer)
        intColumnWidth_3 = CType(dblWidth * 0.3, Integer)
        intColumnWidth_4 = CType(dblWidth, Integer) - (intColumnWidth_1 + intColumnWidth_2 + intColumnWidth_3)

        ' ListViewの設定
        With Me.lstSetting
            ' BeginUpdate and EndUpdate suspend redrawing while the view style and the columns are
            ' set.
            .BeginUpdate()
            .View = View.Details
            .MultiSelect = False
            .GridLines = True
            .CheckBoxes = False
            .HideSelection = False
            .HeaderStyle = ColumnHeaderStyle.Nonclickable
            .FullRowSelect = True
            .HoverSelection = False
            ' Header captions come from resources, in the order COLUMN_STATUS, COLUMN_ITEM,
            ' COLUMN_VALUE, COLUMN_RESULT.
            .Columns.Add(CResource.GetResource("ColumnName_Status", "", ""), intColumnWidth_1, HorizontalAlignment.Left)
            .Columns.Add(CResource.GetResource("ColumnName_Item", "", ""), intColumnWidth_2, HorizontalAlignment.Left)
            .Columns.Add(CResource.GetResource("ColumnName_Value", "", ""), intColumnWidth_3, HorizontalAlignment.Left)
            .Columns.Add(CResource.GetResource("ColumnName_Result", "", ""), intColumnWidth_4, HorizontalAlignment.Left)
            .EndUpdate()
        End With

    End Sub

    ''' <summary>
    '''  フォーム情報の初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitForm()
        ' Builds the rows in a fixed order and then validates the loaded settings once.
        ' UserCounter and Connect get rows only when IsUserAuthAndTrack is true, and the
        ' user-auth, server and external-user rows only when DoUserSetting is true. Scanner and
        ' Print get no row here. Example: with IsUserAuthAndTrack false and DoUserSetting true,
        ' the rows are CounterLimitAction 0, NotSpecify 1, UserList 2, PublicUser 3, UserMethod 4,
        ' NetworkServer 5 and so on to PrintSend 13.
        Dim strMessage As String = ""
        Dim strMessageItem() As String = Nothing
        Dim ErrorItem() As AUTH_SETTING = Nothing
        Dim listIndex As Integer = -1

        Dim numErrorIndex As Integer
        Dim intCount As Integer

        ' 表示用のデフォルトインデックス
        myListIndex = 0

        '1カウンタ上限値到達時の動作
        CreateViewSubItem(CResource.GetResource("ColumnName_CounterLimitAction", "", ""), TypeSetting.ctlCounterLimitAction)

        '2ユーザカウンタの割当数
        If Utility.CAuthSetting.IsUserAuthAndTrack(m_DeviceInfo.DeviceData.Authentication.AuthSetting) = True Then
            ' Row position matters: each call hands the next row number to the editor's Tag.
            ' Inserting, removing or reordering calls here shifts every later Tag, and with it the
            ' row that GetErrorIndex reports for an error.
            CreateViewSubItem(CResource.GetResource("ColumnName_UserCounter", "", ""), TypeSetting.ctlUserCounter)

            '3ユーザ認証と部門認証を連動する
            CreateViewSubItem(CResource.GetResource("ColumnName_Connect", "", ""), TypeSetting.ctlConnect)
        End If

        '4認証指定なしのプリントを許可する
        CreateViewSubItem(CResource.GetResource("ColumnName_NotSpecify", "", ""), TypeSetting.ctlNotSpecify)

        ' Rows in this block are not in enum order; UserList and PublicUser come before
        ' UserMethod. Only the display order depends on this, because every lookup goes through
        ' the editors' Tags.
        If m_ParameterInfo.DoUserSetting(m_DeviceInfo.DeviceData.Authentication.AuthSetting) Then
            '16ユーザリストを表示する
            CreateViewSubItem(CResource.GetResource("ColumnName_UserList", "", ""), TypeSetting.ctlUserList)

            '17パブリックユーザを許可する
            CreateViewSubItem(CResource.GetResource("ColumnName_PublicUser", "", ""), TypeSetting.ctlPublicUser)

            '6ユーザー認証
            CreateViewSubItem(CResource.GetResource("ColumnName_UserMethod", "", ""), TypeSetting.ctlUserMethod)

            '7サーバータイプ
            CreateViewSubItem(CResource.GetResource("ColumnName_NetworkServer", "", ""), TypeSetting.ctlNetworkServer)

            '8ActiveDirectoryデフォルトドメイン
            CreateViewSubItem(CResource.GetResource("ColumnName_ActDirectName", "", ""), TypeSetting.ctlActDirectName)

            '9SMBデフォルトドメイン名
            CreateViewSubItem(CResource.GetResource("ColumnName_SmbName", "", ""), TypeSetting.ctlSmbName)

            'NDSデフォルトツリー名
            CreateViewSubItem(CResource.GetResource("ColumnName_NDSName", "", ""), TypeSetting.ctlNDSName)

            '10外部ユーザのコピー操作を許可する
            CreateViewSubItem(CResource.GetResource("ColumnName_AuthSetting_Copy", "", ""), TypeSetting.ctlCopy)

            '11外部ユーザのスキャン操作を許可する
            CreateViewSubItem(CResource.GetResource("ColumnName_AuthSetting_Scan", "", ""), TypeSetting.ctlScan)

            '12外部ユーザのファックス操作を許可する
            CreateViewSubItem(CResource.GetResource("ColumnName_AuthSetting_FaxSend", "", ""), TypeSetting.ctlFaxSend)

            '13外部ユーザの蓄積文書操作を許可する
            CreateViewSubItem(CResource.GetResource("ColumnName_AuthSetting_Box", "", ""), TypeSetting.ctlBox)

            '15外部ユーザのプリンタ送信を許可する
            CreateViewSubItem(CResource.GetResource("ColumnName_AuthSetting_PrintSend", "", ""), TypeSetting.ctlPrintSend)

        End If

        ' Validator reports a single-item error as a resource key in strMessage. Multi-item errors
        ' come back as ErrorItem, with the message key for each item at the same index in
        ' strMessageItem. On failure the working AuthSetting is flagged Invalid, and the tree icon
        ' is refreshed.
        If Not Utility.CAuthSetting.Validator(m_DeviceInfo.DeviceData.Authentication.AuthSetting, _
                                    m_DeviceInfo.DeviceDataB02.DeviceAdminSetting.PermanentSetting.Security, strMessage, strMessageItem, ErrorItem) Then
            'エラー処理
            m_DeviceInfo.DeviceData.Authentication.AuthSetting.EditFlag = CEnumDefine.EEditFlag.Invalid

            ' An empty strMessage means there is no single-item error. GetErrorIndex returns -1
            ' for items without a row, and such errors are not shown in the list.
            If strMessage <> "" Then
                '単項目エラーの表示
                numErrorIndex = GetErrorIndex()
                If numErrorIndex <> -1 Then
                    With lstSetting

                        ' The status cell gets the error mark and the result cell the translated
                        ' message; the row index is valid because the list is built once here and
                        ' not reordered afterwards.
                        .Items(numErrorIndex).SubItems(0).Text = CResource.GetResource("EditMode_Error", "", "")

                        .Items(numErrorIndex).SubItems(3).Text = CResource.GetResource(strMessage, "", "")

                    End With
                End If
            End If

            ' Each ErrorItem entry is paired with strMessageItem at the same index, so
            ' strMessageItem must have at least as many entries as ErrorItem. A later entry
            ' mapping to the same row overwrites the earlier one's cells.
            If ErrorItem IsNot Nothing Then
                '多項目エラーの表示
                For intCount = 0 To UBound(ErrorItem)
                    numErrorIndex = GetErrorIndex(ErrorItem(intCount))
                    If numErrorIndex <> -1 Then
                        With lstSetting

                            .Items(numErrorIndex).SubItems(0).Text = CResource.GetResource("EditMode_Error", "", "")

                            .Items(numErrorIndex).SubItems(3).Text = CResource.GetResource(strMessageItem(intCount), "", "")

                        End With
                    End If
                Next
            End If

            listIndex = 0

            '対象のアイコンの変更
            m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)

        End If

    End Sub

    ''' <summary>
    ''' 各ノードを作成
    ''' </summary>
    ''' <param name="strName">項目名</param>
    ''' <param name="enmType">コントロールの種類</param>
    ''' <remarks></remarks>
    Private Sub CreateViewSubItem(ByVal strName As String, ByVal enmType As TypeSetting)
        ' Adds one row whose Text is the update mark, followed by the item name, the readable
        ' value and an empty result cell. The mark compares GetDisplayData with GetDefaultData as
        ' strings, so a row shows as updated on first display whenever the editor's value text
        ' differs from the baseline text. The row Tag gets the TypeSetting, and the editor's Tag
        ' gets the row number.
        Dim objDisplayData As String = GetDisplayData(enmType)
        Dim objDefaultData As String = GetDefaultData(enmType)
        Dim objDisplayValue As String = GetDisplayValue(enmType)
        Dim objListViewItem As ListViewItem
        ' Active Directory uses the Boolean form of GetEditMode. The row is marked when the
        ' ActiveDirectoryDomainInfoList or the DefaultActiveDirectoryDomain of DeviceData differs
        ' from DeviceDataB02's, the same test DataChengedProcess applies later.
        If enmType = TypeSetting.ctlActDirectName Then
            objListViewItem = Me.lstSetting.Items.Add(GetEditMode(Not (m_DeviceInfo.DeviceDataB02.Authentication.AuthSetting.AuthMode.ServerSetting.ActiveDirectoryDomainInfoList.Equals(m_DeviceInfo.DeviceData.Authentication.AuthSetting.AuthMode.ServerSetting.ActiveDirectoryDomainInfoList) AndAlso m_DeviceInfo.DeviceDataB02.Authentication.AuthSetting.AuthMode.ServerSetting.DefaultActiveDirectoryDomain.Equals(m_DeviceInfo.DeviceData.Authentication.AuthSetting.AuthMode.ServerSetting.DefaultActiveDirectoryDomain))))
        Else
            objListViewItem = Me.lstSetting.Items.Add(GetEditMode(objDisplayData, objDefaultData))
        End If

        With objListViewItem
            With .SubItems
                '項目名
                .Add(strName)
                '設定値
                .Add(objDisplayValue)
                'EditBox
                .Add("")
            End With

            ' タグを設定
            .Tag = enmType

            ' 文字色の変更
            Call SetForeColor(objListViewItem, enmType)
        End With

        ' The editor's Tag gets the row number as a string. The DataChanged handlers and
        ' GetErrorIndex convert it back with CType, and ChangeEnabled treats a Tag of Nothing as
        ' an editor without a row.
        With GetControl(enmType)
            .Tag = CType(myListIndex.ToString, String)

            ' 表示用インデックスの更新
            myListIndex += 1
        End With

    End Sub

    ''' <summary>
    ''' 文字色の変更
    ''' </summary>
    ''' <param name="objListViewItem">Listitem</param>
    ''' <param name="enmType">コントロールの種類</param>
    ''' <remarks></remarks>
    Private Sub SetForeColor(ByVal objListViewItem As ListViewItem, ByVal enmType As TypeSetting)
        ' Greys the row when its editor is disabled and uses normal window text otherwise. It
        ' reads Enabled at call time, so it has to run after any change to Enabled;
        ' DataChengedProcess calls it again for that reason.
        With objListViewItem
            If GetControl(enmType).Enabled = True Then
                .ForeColor = SystemColors.WindowText
            Else
                .ForeColor = SystemColors.ControlDark
            End If
        End With
    End Sub

    ''' <summary>
    ''' コントロールの有効/無効を切り替え
    ''' </summary>
    ''' <param name="enmType">コントロールの種類</param>
    ''' <param name="blnEnabled">有効/無効</param>
    ''' <remarks></remarks>
    Private Sub ChangeEnabled(ByVal enmType As TypeSetting, ByVal blnEnabled As Boolean)
        ' Setting Enabled re-runs the whole DataChengedProcess for that setting's row, so a
        ' dependent row refreshes its value, colour and marks. This nests: enabling NetworkServer
        ' from ChangeUserMethod reaches BeforeProcess for NetworkServer, and through it
        ' ChangeNetworkServer. Editors without a row (Tag is Nothing) only change Enabled.
        With GetControl(enmType)
            .Enabled = blnEnabled
            If .Tag IsNot Nothing Then
                DataChengedProcess(CType(.Tag, Integer), enmType)
            End If
        End With
    End Sub

    ''' <summary>
    ''' ユーザー認証で値を変更した時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChangeUserMethod()
        ' Reads the selected user method once. It enables the server type editor and the six
        ' external-user function editors only when IsAuthTypeServer is true for that method, and
        ' disables them otherwise.
        Dim strUserMethod As String = ""

        ctlUserMethod.GetData(strUserMethod)
        ChangeEnabled(TypeSetting.ctlNetworkServer, m_ParameterInfo.IsAuthTypeServer(strUserMethod))
        ' Runs after the server type editor's Enabled has been set, so the domain editors also
        ' follow the new user method, not only a change of server type.
        Call Me.ChangeNetworkServer()
        If m_ParameterInfo.IsAuthTypeServer(strUserMethod) Then
            ChangeEnabled(TypeSetting.ctlCopy, True)
            ChangeEnabled(TypeSetting.ctlScan, True)
            ChangeEnabled(TypeSetting.ctlFaxSend, True)
            ChangeEnabled(TypeSetting.ctlBox, True)
            ChangeEnabled(TypeSetting.ctlPrint, True)
            ChangeEnabled(TypeSetting.ctlPrintSend, True)
        Else
            ChangeEnabled(TypeSetting.ctlCopy, False)
            ChangeEnabled(TypeSetting.ctlScan, False)
            ChangeEnabled(TypeSetting.ctlFaxSend, False)
            ChangeEnabled(TypeSetting.ctlBox, False)
            ChangeEnabled(TypeSetting.ctlPrint, False)
            ChangeEnabled(TypeSetting.ctlPrintSend, False)
        End If
    End Sub

    ''' <summary>
    ''' サーバーが選択された時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChangeNetworkServer()
        ' At most one of the Active Directory, NDS and SMB editors is enabled. The choice is the
        ' first of IsActiveDirectory, IsNDS and IsNTLM that is true for the current user method
        ' and server type. If none is true, all three are disabled. Each switch goes through
        ' ChangeEnabled and so refreshes that row.
        Dim strUserMethod As String = ""
        Dim strNetworkServer As String = ""

        ctlUserMethod.GetData(strUserMethod)
        ctlNetworkServer.GetData(strNetworkServer)

        'ActiveDirectory
        If m_ParameterInfo.IsActiveDirectory(strUserMethod, strNetworkServer) Then
            ChangeEnabled(TypeSetting.ctlActDirectName, True)
            ChangeEnabled(TypeSetting.ctlNDSName, False)
            ChangeEnabled(TypeSetting.ctlSmbName, False)
            'NDS
        ElseIf m_ParameterInfo.IsNDS(strUserMethod, strNetworkServer) Then
            ChangeEnabled(TypeSetting.ctlActDirectName, False)
            ChangeEnabled(TypeSetting.ctlNDSName, True)
            ChangeEnabled(TypeSetting.ctlSmbName, False)
            'SMB
        ElseIf m_ParameterInfo.IsNTLM(strUserMethod, strNetworkServer) Then
            ChangeEnabled(TypeSetting.ctlActDirectName, False)
            ChangeEnabled(TypeSetting.ctlNDSName, False)
            ChangeEnabled(TypeSetting.ctlSmbName, True)
        Else
            ChangeEnabled(TypeSetting.ctlActDirectName, False)
            ChangeEnabled(TypeSetting.ctlNDSName, False)
            ChangeEnabled(TypeSetting.ctlSmbName, False)
        End If
    End Sub
#End Region

#Region "無名メソッド"
    ''' <summary>
    ''' Returns the EditMode_Update resource text when the value differs from the baseline, and an
    ''' empty string otherwise. Any exception is swallowed and also gives an empty string, so a
    ''' failed resource lookup leaves the row unmarked.
    ''' </summary>
    Private Function GetEditMode(ByVal strValue As String, ByVal strDefaultValue As String) As String

        Try

            If strValue <> strDefaultValue Then
                Return CResource.GetResource("EditMode_Update", "", "")
            End If
            Return ""

        Catch ex As Exception
        Finally
        End Try

        Return ""

    End Function

    ''' <summary>
    ''' Boolean form, used where the caller has already decided whether the setting differs, as for
    ''' Active Directory.
    ''' </summary>
    Private Function GetEditMode(ByVal isDirty As Boolean) As String

        Try

            If isDirty Then
                Return CResource.GetResource("EditMode_Update", "", "")
            End If
            Return ""

        Catch ex As Exception
        Finally
        End Try

        Return ""

    End Function
#End Region

#Region "名前付きメソッド"
    ''' <summary>
    ''' リストにて表示されている内容を取得する
    ''' </summary>
    ''' <param name="enmType">取得したい項目</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDisplayData(ByVal enmType As TypeSetting) As String
        ' Returns the editor's raw value text for comparison with GetDefaultData, not for display.
        ' UserCounter always gives an empty string, matching its empty default, so that row is
        ' never marked as updated. noData gives an empty string as well.
        GetDisplayData = ""
        With Me
            Select Case enmType
                Case TypeSetting.ctlCounterLimitAction
                    GetDisplayData = .ctlCounterLimitAction.GetValue

                Case TypeSetting.ctlUserCounter
                    GetDisplayData = ""

                Case TypeSetting.ctlConnect
                    GetDisplayData = .ctlConnect.GetValue

                Case TypeSetting.ctlNotSpecify
                    GetDisplayData = .ctlNotSpecify.GetValue

                Case TypeSetting.ctlScanner
                    GetDisplayData = .ctlScanner.GetValue

                Case TypeSetting.ctlUserMethod
                    GetDisplayData = .ctlUserMethod.GetValue

                ' When the user method editor's value is not "Server", the baseline server type is
                ' returned instead of the editor's. The row then compares equal to the baseline
                ' and shows no update mark while the server type does not apply.
                Case TypeSetting.ctlNetworkServer
                    'ユーザー認証が外部サーバーの時のみ画面の値
                    If Me.ctlUserMethod.GetValue = "Server" Then
                        GetDisplayData = .ctlNetworkServer.GetValue
                    Else
                        GetDisplayData = m_DeviceInfo.DeviceDataB02.Authentication.AuthSetting.AuthMode.ServerSetting.ServerType
                    End If
                Case TypeSetting.ctlActDirectName
                    GetDisplayData = .ctlActDirectName.GetValue

                Case TypeSetting.ctlSmbName
                    GetDisplayData = .ctlSmbName.GetValue
                Case TypeSetting.ctlNDSName
                    GetDisplayData = .ctlNDSName.GetValue

                Case TypeSetting.ctlCopy
                    GetDisplayData = .ctlCopy.GetValue

                Case TypeSetting.ctlScan
                    GetDisplayData = .ctlScan.GetValue

                Case TypeSetting.ctlFaxSend
                    GetDisplayData = .ctlFaxSend.GetValue

                Case TypeSetting.ctlBox
                    GetDisplayData = .ctlBox.GetValue

                Case TypeSetting.ctlPrint
                    GetDisplayData = .ctlPrint.GetValue

                Case TypeSetting.ctlPrintSend
                    GetDisplayData = .ctlPrintSend.GetValue

                Case TypeSetting.ctlUserList
                    GetDisplayData = .ctlUserList.GetValue

                Case TypeSetting.ctlPublicUser
                    GetDisplayData = .ctlPublicUser.GetValue
            End Select

        End With

    End Function

    ''' <summary>
    ''' 装置からのデフォルト値を取得する
    ''' </summary>
    ''' <param name="enmType">取得したい項目</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetDefaultData(ByVal enmType As TypeSetting) As String
        ' Builds the comparison text from the DeviceDataB02 copy in the same form GetDisplayData
        ' uses. Composite editors produce it through their own CreateValueList, so both sides
        ' share one format.
        GetDefaultData = ""
        With m_DeviceInfo.DeviceDataB02.Authentication.AuthSetting
            Select Case enmType
                Case TypeSetting.ctlCounterLimitAction
                    GetDefaultData = .CommonMode.LimitAction

                Case TypeSetting.ctlUserCounter
                    GetDefaultData = ""

                Case TypeSetting.ctlConnect
                    ' CStr of a Boolean gives "True" or "False", so the editor's GetValue must use
                    ' the same text for an unchanged value to compare equal and leave the row
                    ' unmarked.
                    GetDefaultData = CStr(.TrackMode.IsWithUserAuthentication)

                Case TypeSetting.ctlNotSpecify
                    GetDefaultData = CStr(.CommonMode.IsNoAuthPrintOn)

                Case TypeSetting.ctlScanner
                    GetDefaultData = CStr(.CommonMode.IsNoAuthPullScanOn)

                Case TypeSetting.ctlUserMethod
                    GetDefaultData = .AuthMode.AuthType

                Case TypeSetting.ctlNetworkServer
                    GetDefaultData = .AuthMode.ServerSetting.ServerType

                Case TypeSetting.ctlActDirectName
                    GetDefaultData = Me.ctlActDirectName.CreateValueList(.AuthMode.ServerSetting.ActiveDirectoryDomain)

                Case TypeSetting.ctlSmbName
                    GetDefaultData = .AuthMode.ServerSetting.NtlmDomain

                Case TypeSetting.ctlNDSName
                    ' NdsTree and NdsContext are combined into one value, so a change to either
                    ' marks the single NDS row.
                    GetDefaultData = ctlNDSName.CreateValueList(.AuthMode.ServerSetting.NdsTree, .AuthMode.ServerSetting.NdsContext)

                Case TypeSetting.ctlCopy
                    GetDefaultData = CStr(.AuthMode.ServerSetting.FunctionLimit.IsEnableCopy)

                Case TypeSetting.ctlScan
                    GetDefaultData = CStr(.AuthMode.ServerSetting.FunctionLimit.IsEnableScan)

                Case TypeSetting.ctlFaxSend
                    GetDefaultData = CStr(.AuthMode.ServerSetting.FunctionLimit.IsEnableFaxSend)

                Case TypeSetting.ctlBox
                    GetDefaultData = CStr(.AuthMode.ServerSetting.FunctionLimit.IsEnableBox)

                Case TypeSetting.ctlPrint
                    GetDefaultData = CStr(.AuthMode.ServerSetting.FunctionLimit.IsEnablePrint)

                Case TypeSetting.ctlPrintSend
                    GetDefaultData = CStr(.AuthMode.ServerSetting.FunctionLimit.IsEnablePrintSend)

                Case TypeSetting.ctlUserList
                    GetDefaultData = CStr(.AuthMode.IsListOn)

                ' Combines IsPublicUser with the PublicUserSetting colour and black-and-white
                ' print, function-limit and colour-send flags into one value, so changing any of
                ' them marks the public user row.
                Case TypeSetting.ctlPublicUser
                    'PublicUser
                    GetDefaultData = Me.ctlPublicUser.CreateValueList(.AuthMode.IsPublicUser, .PublicUserSetting.ColorPrint.IsPrint, .PublicUserSetting.BwPrint.IsPrint, .PublicUserSetting.FunctionLimit.IsEnableCopy, _
                                                   .PublicUserSetting.FunctionLimit.IsEnableScan, .PublicUserSetting.FunctionLimit.IsEnableFaxSend, .PublicUserSetting.FunctionLimit.IsEnableBox, _
                                                   .PublicUserSetting.FunctionLimit.IsEnablePrint, .PublicUserSetting.FunctionLimit.IsEnablePrintSend, .PublicUserSetting.ColorSend.IsSend)

            End Select

        End With

    End Function

    ''' <summary>
    ''' 表示用に変換された値を取得する
    ''' </summary>
    ''' <param name="enmType">取得したいコントロールの種類</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDisplayValue(ByVal enmType As TypeSetting) As String

        ' Returns the readable text shown in the value column. On/off editors receive the enabled
        ' and disabled captions from m_ParameterInfo, and Connect gets its own pair of captions.
        ' Unlike GetDisplayData, the server type row always shows the editor's text, whatever the
        ' user method.
        GetDisplayValue = ""

        With Me
            Select Case enmType
                Case TypeSetting.ctlCounterLimitAction
                    GetDisplayValue = .ctlCounterLimitAction.GetText

                Case TypeSetting.ctlUserCounter
                    GetDisplayValue = .ctlUserCounter.GetText

                Case TypeSetting.ctlConnect
                    GetDisplayValue = .ctlConnect.GetText(m_ParameterInfo.ConnectEnabledMessage, m_ParameterInfo.ConnectDisabledMessage)

                Case TypeSetting.ctlNotSpecify
                    GetDisplayValue = .ctlNotSpecify.GetText(m_ParameterInfo.EnabledMessage, m_ParameterInfo.DisabledMessage)

                Case TypeSetting.ctlScanner
                    GetDisplayValue = .ctlScanner.GetText(m_ParameterInfo.EnabledMessage, m_ParameterInfo.DisabledMessage)

                Case TypeSetting.ctlUserMethod
                    GetDisplayValue = .ctlUserMethod.GetText

                Case TypeSetting.ctlNetworkServer
                    GetDisplayValue = .ctlNetworkServer.GetText

                Case TypeSetting.ctlActDirectName
                    GetDisplayValue = .ctlActDirectName.GetText

                Case TypeSetting.ctlSmbName
                    GetDisplayValue = .ctlSmbName.GetText

                Case TypeSetting.ctlNDSName
                    GetDisplayValue = .ctlNDSName.GetText

                Case TypeSetting.ctlCopy
                    GetDisplayValue = .ctlCopy.GetText(m_ParameterInfo.EnabledMessage, m_ParameterInfo.DisabledMessage)

                Case TypeSetting.ctlScan
                    GetDisplayValue = .ctlScan.GetText(m_ParameterInfo.EnabledMessage, m_ParameterInfo.DisabledMessage)

                Case TypeSetting.ctlFaxSend
                    GetDisplayValue = .ctlFaxSend.GetText(m_ParameterInfo.EnabledMessage, m_ParameterInfo.DisabledMessage)

                Case TypeSetting.ctlBox
                    GetDisplayValue = .ctlBox.GetText(m_ParameterInfo.EnabledMessage, m_ParameterInfo.DisabledMessage)

                Case TypeSetting.ctlPrint
                    GetDisplayValue = .ctlPrint.GetText(m_ParameterInfo.EnabledMessage, m_ParameterInfo.DisabledMessage)

                Case TypeSetting.ctlPrintSend
                    GetDisplayValue = .ctlPrintSend.GetText(m_ParameterInfo.EnabledMessage, m_ParameterInfo.DisabledMessage)

                Case TypeSetting.ctlUserList
                    GetDisplayValue = .ctlUserList.GetText(m_ParameterInfo.EnabledMessage, m_ParameterInfo.DisabledMessage)

                Case TypeSetting.ctlPublicUser
                    GetDisplayValue = .ctlPublicUser.GetText(m_ParameterInfo.EnabledMessage, m_ParameterInfo.DisabledMessage)
            End Select
        End With

    End Function

    ''' <summary>
    ''' コントロールの参照を返す
    ''' </summary>
    ''' <param name="enmType">コントロールの種類</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetControl(ByVal enmType As TypeSetting) As Control
        ' Maps a setting to its editor. It returns Nothing for noData, and CreateViewSubItem,
        ' SetForeColor and ChangeEnabled use the result without checking, so they must be given a
        ' real setting.
        Select Case enmType
            Case TypeSetting.ctlCounterLimitAction
                Return ctlCounterLimitAction

            Case TypeSetting.ctlUserCounter
                Return ctlUserCounter

            Case TypeSetting.ctlConnect
                Return ctlConnect

            Case TypeSetting.ctlNotSpecify
                Return ctlNotSpecify

            Case TypeSetting.ctlScanner
                Return ctlScanner

            Case TypeSetting.ctlUserMethod
                Return ctlUserMethod

            Case TypeSetting.ctlNetworkServer
                Return ctlNetworkServer

            Case TypeSetting.ctlActDirectName
                Return ctlActDirectName

            Case TypeSetting.ctlSmbName
                Return ctlSmbName

            Case TypeSetting.ctlNDSName
                Return ctlNDSName

            Case TypeSetting.ctlCopy
                Return ctlCopy

            Case TypeSetting.ctlScan
                Return ctlScan

            Case TypeSetting.ctlFaxSend
                Return ctlFaxSend

            Case TypeSetting.ctlBox
                Return ctlBox

            Case TypeSetting.ctlPrint
                Return ctlPrint

            Case TypeSetting.ctlPrintSend
                Return ctlPrintSend

            Case TypeSetting.ctlUserList
                Return ctlUserList

            Case TypeSetting.ctlPublicUser
                Return ctlPublicUser

        End Select
        Return Nothing
    End Function
#End Region

#Region "GUI制御"
    ''' <summary>
    ''' コンボボックス初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitCombo()
        'カウンタ上限値到達時の動作
        ctlCounterLimitAction.InitCombo(Utility.CAuthSetting.GetLimitActionItemList())
        'ユーザー認証
        ctlUserMethod.InitCombo(Utility.CAuthSetting.GetAuthTypeItemList())
        'サーバータイプ
        ctlNetworkServer.InitCombo(Utility.CAuthSetting.GetServerTypeItemList())

    End Sub

    ''' <summary>
    ''' オブジェクトからGUIへ格納
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ObjectToGUI()

        ' Loads the working DeviceData into the editors and builds the list, or hides the editing
        ' area when DoAuthSetting is false. Order matters here. The combos are filled before
        ' SetData selects their values, and the editors are loaded before InitForm reads their
        ' values and Enabled state. The handlers are attached only after InitForm has given every
        ' listed editor its row-number Tag.
        With m_DeviceInfo.DeviceData

            '設定モードの表示
            lblSettingMode.Text = Me.m_ParameterInfo.GetAuthModeDisplayExpression(.Authentication.AuthSetting)

            If m_ParameterInfo.DoAuthSetting(m_DeviceInfo.DeviceData.Authentication.AuthSetting) Then
                SetSettingPanelVisible(True)
                'コンボボックス初期化
                InitCombo()

                'ユーザーカウンタ
                ctlUserCounter.SetData(.Authentication)

                With .Authentication.AuthSetting
                    With .CommonMode
                        ' The Boolean last argument is True for settings that always apply. For
                        ' the dependent editors it follows the same user method and server type
                        ' tests that ChangeUserMethod and ChangeNetworkServer later use for
                        ' Enabled.
                        ctlCounterLimitAction.SetData(.LimitAction, True)
                        ctlScanner.SetData(.IsNoAuthPullScanOn, True)
                        ctlNotSpecify.SetData(.IsNoAuthPrintOn, True)
                    End With
                    ctlConnect.SetData(.TrackMode.IsWithUserAuthentication, True)
                    With .AuthMode
                        Dim isSever As Boolean = .IsAuthTypeServer()
                        '外部サーバーに共通
                        ctlUserMethod.SetData(.AuthType, True)
                        ctlNetworkServer.SetData(.ServerSetting.ServerType, isSever)
                        ' Each domain editor gets True only for its own server kind, mirroring the
                        ' choice ChangeNetworkServer makes when the user edits.
                        ctlActDirectName.SetData(.ServerSetting, m_ParameterInfo.IsActiveDirectory(.AuthType, .ServerSetting.ServerType))
                        ctlSmbName.SetData(.ServerSetting.NtlmDomain, m_ParameterInfo.IsNTLM(.AuthType, .ServerSetting.ServerType))

                        ctlNDSName.SetData(.ServerSetting.NdsTree, .ServerSetting.NdsContext, m_ParameterInfo.IsNDS(.AuthType, .ServerSetting.ServerType))

                        With .ServerSetting.FunctionLimit
                            ctlCopy.SetData(.IsEnableCopy, isSever)
                            ctlScan.SetData(.IsEnableScan, isSever)
                            ctlBox.SetData(.IsEnableBox, isSever)
                            ctlFaxSend.SetData(.IsEnableFaxSend, isSever)
                            ctlPrintSend.SetData(.IsEnablePrintSend, isSever)
                        End With

                        ctlUserList.SetData(.IsListOn, True)
                    End With
                    ' The public user editor receives both the IsPublicUser flag and the whole
                    ' PublicUserSetting, and GUIToObject writes both back the same way.
                    ctlPublicUser.SetData(.AuthMode.IsPublicUser, .PublicUserSetting, True)
                End With

                ' Must follow the SetData calls, since CreateViewSubItem reads each editor's
                ' value, text and Enabled state for the row's mark, value and colour.
                InitForm()

                ' Handlers are attached after InitForm because each one converts sender.Tag to a
                ' row number. Selecting row 0 next is safe because InitForm always adds the
                ' CounterLimitAction row first. That selection raises SelectedIndexChanged, which
                ' shows its editor.
                AddHandlerProcess()

                '最初の行を選択中にする
                Me.lstSetting.Items(0).Selected = True


            Else
                ' Only the editing area is hidden; lblSettingMode still shows the mode text set
                ' above.
                SetSettingPanelVisible(False)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shows or hides the detail panel, splitter, title label and list together, so they never get
    ''' out of step.
    ''' </summary>
    Private Sub SetSettingPanelVisible(ByVal blnVisible As Boolean)

        Me.pnlDetail.Visible = blnVisible
        Me.Splitter1.Visible = blnVisible
        Me.lblTitle_Acs.Visible = blnVisible
        Me.lstSetting.Visible = blnVisible

    End Sub

    ''' <summary>
    ''' GUIから値を取得
    ''' </summary>
    ''' <param name="objAuthSetting">認証設定クラス</param>
    ''' <remarks></remarks>
    Private Sub GUIToObject(ByVal objAuthSetting As DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CAuthSetting)

        ' Copies every editor back into objAuthSetting through GetData's output arguments.
        ' TrackMode and AuthType are written only under the same conditions InitForm uses for
        ' their rows. The server, domain, function-limit, user list and public user values are
        ' written unconditionally, including from disabled editors.
        With objAuthSetting
            With .CommonMode
                ctlCounterLimitAction.GetData(.LimitAction)
                ctlScanner.GetData(.IsNoAuthPullScanOn)
                ctlNotSpecify.GetData(.IsNoAuthPrintOn)
            End With

            ' Tested against m_DeviceInfo.DeviceData rather than objAuthSetting; in
            ' DataChengedProcess, the only caller shown, they are the same object.
            If Utility.CAuthSetting.IsUserAuthAndTrack(m_DeviceInfo.DeviceData.Authentication.AuthSetting) Then
                With .TrackMode
                    ctlConnect.GetData(.IsWithUserAuthentication)
                End With
            End If

            If m_ParameterInfo.DoUserSetting(m_DeviceInfo.DeviceData.Authentication.AuthSetting) Then
                With .AuthMode
                    ctlUserMethod.GetData(.AuthType)
                End With
            End If
            '外部サーバーに共通
            With .AuthMode
                ctlNetworkServer.GetData(.ServerSetting.ServerType)
                ctlActDirectName.GetData(.ServerSetting)
                ctlSmbName.GetData(.ServerSetting.NtlmDomain)
                ctlNDSName.GetData(.ServerSetting.NdsTree, .ServerSetting.NdsContext)

                With .ServerSetting.FunctionLimit
                    ctlCopy.GetData(.IsEnableCopy)
                    ctlScan.GetData(.IsEnableScan)
                    ctlBox.GetData(.IsEnableBox)
                    ctlFaxSend.GetData(.IsEnableFaxSend)
                    ctlPrintSend.GetData(.IsEnablePrintSend)
                End With
            End With

            With .AuthMode
                ctlUserList.GetData(.IsListOn)
            End With

            ctlPublicUser.GetData(.AuthMode.IsPublicUser, .PublicUserSetting)
        End With

    End Sub

    ''' <summary>
    ''' 画面が表示された時の処理
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub MfpAuthSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All loading that depends on device data starts here rather than in the constructor,
        ' which only prepares the controls.
        ObjectToGUI()
    End Sub

    ''' <summary>
    ''' リストの行が変わった時の処理
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub lstSetting_SelectedIndexChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    ) Handles lstSetting.SelectedIndexChanged

        ' With no selected item, nothing changes and the last shown editor stays visible.
        ' Otherwise every editor is hidden, and only the one named by the row's Tag is shown.
        If lstSetting.SelectedIndices.Count > 0 Then
            AllOff()
            ' The row Tag holds a TypeSetting set in CreateViewSubItem, unlike the editors' Tags,
            ' which hold row numbers.
            Select Case CType(lstSetting.Items(lstSetting.SelectedIndices(0)).Tag, TypeSetting)
                '1カウンタ上限値到達時の動作
                Case TypeSetting.ctlCounterLimitAction
                    ctlCounterLimitAction.Visible = True
                    '2ユーザカウンタの割当数
                Case TypeSetting.ctlUserCounter
                    ctlUserCounter.Visible = True
                    '3ユーザ認証と部門認証を連動する
                Case TypeSetting.ctlConnect
                    ctlConnect.Visible = True
                    '4認証指定なしのプリントを許可する
                Case TypeSetting.ctlNotSpecify
                    ctlNotSpecify.Visible = True
                    '5スキャナ設定を許可する
                Case TypeSetting.ctlScanner
                    ctlScanner.Visible = True
                    '6ユーザー認証
                Case TypeSetting.ctlUserMethod
                    ctlUserMethod.Visible = True
                    '7サーバータイプ
                Case TypeSetting.ctlNetworkServer
                    ctlNetworkServer.Visible = True
                    '8ActiveDirectoryデフォルトドメイン
                Case TypeSetting.ctlActDirectName
                    ctlActDirectName.Visible = True
                    '9SMBデフォルトドメイン名
                Case TypeSetting.ctlSmbName
                    ctlSmbName.Visible = True
                    'NDSデフォルトツリー名
                Case TypeSetting.ctlNDSName
                    ctlNDSName.Visible = True
                    '10外部ユーザのコピー操作を許可する
                Case TypeSetting.ctlCopy
                    ctlCopy.Visible = True
                    '11外部ユーザのスキャン操作を許可する
                Case TypeSetting.ctlScan
                    ctlScan.Visible = True
                    '12外部ユーザのファックス操作を許可する
                Case TypeSetting.ctlFaxSend
                    ctlFaxSend.Visible = True
                    '13外部ユーザの蓄積文書操作を許可する
                Case TypeSetting.ctlBox
                    ctlBox.Visible = True
                    '14外部ユーザのプリンタ印刷を許可する
                Case TypeSetting.ctlPrint
                    ctlPrint.Visible = True
                    '15外部ユーザのプリンタ送信を許可する
                Case TypeSetting.ctlPrintSend
                    ctlPrintSend.Visible = True
                    '16ユーザリストを表示する
                Case TypeSetting.ctlUserList
                    ctlUserList.Visible = True
                    'パブリックユーザを許可する
                Case TypeSetting.ctlPublicUser
                    ctlPublicUser.Visible = True
            End Select
        End If
    End Sub
    ''' <summary>
    ''' 全てを非表示に設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AllOff()
        ' Hides all eighteen editors, including Scanner and Print, which have no row; myInit calls
        ' it, and so does the selection handler before showing the chosen editor.
        ctlCounterLimitAction.Visible = False
        ctlUserCounter.Visible = False
        ctlConnect.Visible = False
        ctlNotSpecify.Visible = False
        ctlScanner.Visible = False
        ctlUserMethod.Visible = False
        ctlNetworkServer.Visible = False
        ctlActDirectName.Visible = False
        ctlSmbName.Visible = False
        ctlNDSName.Visible = False
        ctlCopy.Visible = False
        ctlScan.Visible = False
        ctlFaxSend.Visible = False
        ctlBox.Visible = False
        ctlPrint.Visible = False
        ctlPrintSend.Visible = False
        ctlUserList.Visible = False
        ctlPublicUser.Visible = False
    End Sub


#End Region

#Region "GUI変化時処理"
    ''' <summary>
    ''' GUI変化時処理を追加
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddHandlerProcess()
        '1カウンタ上限値到達時の動作
        AddHandler ctlCounterLimitAction.DataChanged, AddressOf ctlCounterLimitAction_DataChanged
        '3ユーザ認証と部門認証を連動する
        AddHandler ctlConnect.DataChanged, AddressOf ctlConnect_DataChanged
        '4認証指定なしのプリントを許可する
        AddHandler ctlNotSpecify.DataChanged, AddressOf ctlNotSpecify_DataChanged
        '5スキャナ設定を許可する
        AddHandler ctlScanner.DataChanged, AddressOf ctlScanner_DataChanged
        '6ユーザー認証
        AddHandler ctlUserMethod.DataChanged, AddressOf ctlUserMethod_DataChanged
        '7サーバータイプ
        AddHandler ctlNetworkServer.DataChanged, AddressOf ctlNetworkServer_DataChanged
        '8ActiveDirectoryデフォルトドメイン
        AddHandler ctlActDirectName.DataChanged, AddressOf ctlActDirectName_DataChanged
        '9SMBデフォルトドメイン名
        AddHandler ctlSmbName.DataChanged, AddressOf ctlSmbName_DataChanged
        'NDSデフォルトツリー名
        AddHandler ctlNDSName.DataChanged, AddressOf ctlNDSName_DataChanged
        '10外部ユーザのコピー操作を許可する
        AddHandler ctlCopy.DataChanged, AddressOf ctlCopy_DataChanged
        '11外部ユーザのスキャン操作を許可する
        AddHandler ctlScan.DataChanged, AddressOf ctlScan_DataChanged
        '12外部ユーザのファックス操作を許可する
        AddHandler ctlFaxSend.DataChanged, AddressOf ctlFaxSend_DataChanged
        '13外部ユーザの蓄積文書操作を許可する
        AddHandler ctlBox.DataChanged, AddressOf ctlBox_DataChanged
        '14外部ユーザのプリンタ印刷を許可する
        AddHandler ctlPrint.DataChanged, AddressOf ctlPrint_DataChanged
        '15外部ユーザのプリンタ送信を許可する
        AddHandler ctlPrintSend.DataChanged, AddressOf ctlPrintSend_DataChanged
        '16ユーザリストを表示する
        AddHandler ctlUserList.DataChanged, AddressOf ctlUserList_DataChanged
        '17パブリックユーザを許可する
        AddHandler ctlPublicUser.DataChanged, AddressOf ctlPublicUser_DataChanged
    End Sub

    ''' <summary>
    ''' GUI変化時処理を削除
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RemoveHandlerProcess()
        '1カウンタ上限値到達時の動作
        RemoveHandler ctlCounterLimitAction.DataChanged, AddressOf ctlCounterLimitAction_DataChanged
        '3ユーザ認証と部門認証を連動する
        RemoveHandler ctlConnect.DataChanged, AddressOf ctlConnect_DataChanged
        '4認証指定なしのプリントを許可する
        RemoveHandler ctlNotSpecify.DataChanged, AddressOf ctlNotSpecify_DataChanged
        '5スキャナ設定を許可する
        RemoveHandler ctlScanner.DataChanged, AddressOf ctlScanner_DataChanged
        '6ユーザー認証
        RemoveHandler ctlUserMethod.DataChanged, AddressOf ctlUserMethod_DataChanged
        '7サーバータイプ
        RemoveHandler ctlNetworkServer.DataChanged, AddressOf ctlNetworkServer_DataChanged
        '8ActiveDirectoryデフォルトドメイン
        RemoveHandler ctlActDirectName.DataChanged, AddressOf ctlActDirectName_DataChanged
        '9SMBデフォルトドメイン名
        RemoveHandler ctlSmbName.DataChanged, AddressOf ctlSmbName_DataChanged
        'NDSデフォルトツリー名
        RemoveHandler ctlNDSName.DataChanged, AddressOf ctlNDSName_DataChanged
        '10外部ユーザのコピー操作を許可する
        RemoveHandler ctlCopy.DataChanged, AddressOf ctlCopy_DataChanged
        '11外部ユーザのスキャン操作を許可する
        RemoveHandler ctlScan.DataChanged, AddressOf ctlScan_DataChanged
        '12外部ユーザのファックス操作を許可する
        RemoveHandler ctlFaxSend.DataChanged, AddressOf ctlFaxSend_DataChanged
        '13外部ユーザの蓄積文書操作を許可する
        RemoveHandler ctlBox.DataChanged, AddressOf ctlBox_DataChanged
        '14外部ユーザのプリンタ印刷を許可する
        RemoveHandler ctlPrint.DataChanged, AddressOf ctlPrint_DataChanged
        '15外部ユーザのプリンタ送信を許可する
        RemoveHandler ctlPrintSend.DataChanged, AddressOf ctlPrintSend_DataChanged
        '16ユーザリストを表示する
        RemoveHandler ctlUserList.DataChanged, AddressOf ctlUserList_DataChanged
        '17パブリックユーザを許可する
        RemoveHandler ctlPublicUser.DataChanged, AddressOf ctlPublicUser_DataChanged
    End Sub

    ''' <summary>
    ''' GUI変化時処理
    ''' </summary>
    ''' <param name="intListIndex">ListのIndex</param>
    ''' <param name="enmType">種別</param>
    ''' <remarks></remarks>
    Private Sub DataChengedProcess(ByVal intListIndex As Integer, ByVal enmType As TypeSetting)
        ' Runs on every edit and on every ChangeEnabled of a listed editor. BeforeProcess updates
        ' dependent editors, which may recurse into this method, and GUIToObject writes all
        ' editors into the working AuthSetting. Validator then decides EditFlag, the edited row's
        ' cells are rebuilt and error marks painted, EditFlag may fall back to Default, and the
        ' device-wide check and tree icon update run last.
        Dim strMessage As String = ""
        Dim strMessageItem() As String = Nothing
        Dim ErrorItem() As AUTH_SETTING = Nothing
        ' Keeps the row of the single-item error so it is painted after the multi-item errors and
        ' overrides them on a shared row.
        Dim ErrorIndex As Integer = -1

        Dim numErrorIndex As Integer
        Dim intCount As Integer

        ' Filled only for the final update-mark test, which compares the two as plain text.
        Dim strDefaultValue As String
        Dim strDisplayData As String

        Dim strEditMode As String

        '初期処理
        Call BeforeProcess(enmType)

        'オブジェクトへ反映
        Call GUIToObject(m_DeviceInfo.DeviceData.Authentication.AuthSetting)

        ' Valid settings get EditFlag Write when they differ from the baseline. When
        ' SettingValueEquals finds them equal, they take the baseline's own EditFlag instead.
        If Utility.CAuthSetting.Validator(m_DeviceInfo.DeviceData.Authentication.AuthSetting, _
            m_DeviceInfo.DeviceDataB02.DeviceAdminSetting.PermanentSetting.Security, strMessage, strMessageItem, ErrorItem) Then

            If SettingValueEquals() Then
                m_DeviceInfo.DeviceData.Authentication.AuthSetting.EditFlag = m_DeviceInfo.DeviceDataB02.Authentication.AuthSetting.EditFlag
            Else
                m_DeviceInfo.DeviceData.Authentication.AuthSetting.EditFlag = CEnumDefine.EEditFlag.Write
            End If

        Else

            'エラー処理            
            m_DeviceInfo.DeviceData.Authentication.AuthSetting.EditFlag = CEnumDefine.EEditFlag.Invalid

            ' Only the row is recorded here. Painting waits until this row's cells have been reset
            ' below, since the reset would otherwise erase the error.
            If strMessage <> "" Then
                numErrorIndex = GetErrorIndex()
                If numErrorIndex <> -1 Then
                    '保存時エラーリストインデックス設定
                    ErrorIndex = numErrorIndex
                End If
            End If

        End If

        ' Only the edited row's status and result cells are cleared. Other rows keep their marks
        ' until their own change runs, except those repainted by the error loops below.
        If lstSetting.Items.Count > 0 Then
            ' Active Directory's mark is set here from the domain list and default domain
            ' comparison, and this row is excluded from the default-value test further down.
            If enmType = TypeSetting.ctlActDirectName Then
                strEditMode = GetEditMode(Not (m_DeviceInfo.DeviceDataB02.Authentication.AuthSetting.AuthMode.ServerSetting.ActiveDirectoryDomainInfoList.Equals(m_DeviceInfo.DeviceData.Authentication.AuthSetting.AuthMode.ServerSetting.ActiveDirectoryDomainInfoList) AndAlso m_DeviceInfo.DeviceDataB02.Authentication.AuthSetting.AuthMode.ServerSetting.DefaultActiveDirectoryDomain.Equals(m_DeviceInfo.DeviceData.Authentication.AuthSetting.AuthMode.ServerSetting.DefaultActiveDirectoryDomain)))
                lstSetting.Items(intListIndex).SubItems(COLUMN_STATUS).Text = strEditMode
            Else
                lstSetting.Items(intListIndex).SubItems(COLUMN_STATUS).Text = ""
            End If

            ' The value cell shows GetDisplayValue's readable text, while the update decision
            ' below uses GetDisplayData's raw text.
            lstSetting.Items(intListIndex).SubItems(COLUMN_VALUE).Text = GetDisplayValue(enmType)
            lstSetting.Items(intListIndex).SubItems(COLUMN_RESULT).Text = ""

            ' 文字色の変更
            Call SetForeColor(lstSetting.Items(intListIndex), enmType)

            '最後にまとめてエラー処理をする
            If ErrorItem IsNot Nothing Then
                '多項目エラーの表示
                For intCount = 0 To UBound(ErrorItem)
                    ' Multi-item errors can land on any row, not only the edited one. This is the
                    ' only place here where other rows' cells change.
                    numErrorIndex = GetErrorIndex(ErrorItem(intCount))
                    If numErrorIndex <> -1 Then
                        lstSetting.Items(numErrorIndex).SubItems(COLUMN_STATUS).Text = CResource.GetResource("EditMode_Error", "", "")
                        lstSetting.Items(numErrorIndex).SubItems(COLUMN_RESULT).Text = CResource.GetResource(strMessageItem(intCount), "", "")
                    End If
                Next

            End If

            ' Painted last, so on a shared row the single-item message replaces a multi-item one;
            ' only this first error's message is shown.
            If ErrorIndex <> -1 Then
                lstSetting.Items(ErrorIndex).SubItems(COLUMN_STATUS).Text = CResource.GetResource("EditMode_Error", "", "")
                lstSetting.Items(ErrorIndex).SubItems(COLUMN_RESULT).Text = CResource.GetResource(strMessage, "", "") '最初に見つけたエラーのみ表示
            End If

            ' The update mark is set only when this row carries no error: it is not the
            ' single-error row and is not already showing the error text from the loop above.
            ' Example: a valid NotSpecify edit whose value text differs from the baseline ends
            ' with EditMode_Update in its status cell.
            If ErrorIndex <> intListIndex AndAlso enmType <> TypeSetting.ctlActDirectName AndAlso lstSetting.Items(intListIndex).SubItems(COLUMN_STATUS).Text <> CResource.GetResource("EditMode_Error", "", "") Then

                strDefaultValue = GetDefaultData(enmType)
                strDisplayData = GetDisplayData(enmType)

                '更新状態の設定
                If strDefaultValue <> strDisplayData Then
                    lstSetting.Items(intListIndex).SubItems(COLUMN_STATUS).Text = CResource.GetResource("EditMode_Update", "", "")
                End If

            End If
        End If

        '後処理
        Call AfterProcess(enmType)


        ' 認証を含むすべての設定内容が初期値から変更がない場合、編集フラグを初期状態に戻す
        With m_DeviceInfo.DeviceData.Authentication
            ' When the settings are not Invalid and equal the baseline by Equals, EditFlag goes
            ' back to Default. This replaces the Write or copied flag chosen above.
            If .AuthSetting.EditFlag <> CEnumDefine.EEditFlag.Invalid AndAlso .AuthSetting.Equals(m_DeviceInfo.DeviceDataB02.Authentication.AuthSetting) Then
                .AuthSetting.EditFlag = CEnumDefine.EEditFlag.Default
            End If
        End With

        ' 全体チェック
        CCommon.AllValidator(Me.m_DeviceInfo.DeviceData, Me.m_DeviceInfo)

        '対象のアイコンの変更
        CType(Me.m_ParameterInfo, CParameterInfo).UpdateTree(Me.m_DeviceInfo, True, True)
    End Sub

    ''' <summary>
    ''' GUIの変更時
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BeforeProcess(ByVal enmType As TypeSetting)
        ' Only user method and server type edits change other editors' Enabled state. They do it
        ' before GUIToObject and validation of the edited row, so the dependent rows are refreshed
        ' first.
        Select Case enmType
            Case TypeSetting.ctlUserMethod
                ChangeUserMethod()
            Case TypeSetting.ctlNetworkServer
                ChangeNetworkServer()
        End Select
    End Sub

    ''' <summary>
    ''' GUIの変更時
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AfterProcess(ByVal enmType As TypeSetting)

    End Sub

    ''' <summary>
    ''' エラー対象の項目のIndexを返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetErrorIndex() As Integer
        ' Resolves the single-item error through ErrorItem_AUTH_SETTING, using the same mapping as
        ' the overload below.
        Return GetErrorIndex(ErrorItem_AUTH_SETTING)
    End Function

    ''' <summary>
    ''' エラー対象の項目のIndexを返す
    ''' </summary>
    ''' <param name="objSecurityErrorItemList"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetErrorIndex(ByVal objSecurityErrorItemList As AUTH_SETTING) As Integer
        ' Maps a validator item to the row number stored in its editor's Tag, converting the Tag
        ' string back with CType. Example: with ctlNotSpecify on row 1, CommonMode_NoAuthPrintOn
        ' gives 1. Items without a row, such as pull scan, auth type and the function limits,
        ' return -1.
        Dim Index As Integer = -1
        Select Case objSecurityErrorItemList

            'BinのLimitActionの項目なし
            'CommonMode_LimitActionのDefinitionが違う
            Case AUTH_SETTING.CommonMode_LimitAction
                Index = CType(ctlCounterLimitAction.Tag, Integer) 'カウンタ上限値到達時の動作

            Case AUTH_SETTING.CommonMode_NoAuthPrintOn
                Index = CType(ctlNotSpecify.Tag, Integer) '認証指定なしのプリントを許可する

            Case AUTH_SETTING.CommonMode_NoAuthPullScanOn

            Case AUTH_SETTING.AuthMode_AuthType '6ユーザー認証

            Case AUTH_SETTING.AuthMode_ListOn '16ユーザリストを表示する
                Index = CType(ctlUserList.Tag, Integer)

            Case AUTH_SETTING.AuthMode_AssignedAuthUser

            Case AUTH_SETTING.AuthMode_PublicUser
                Index = CType(ctlPublicUser.Tag, Integer) 'パブリックユーザ

            Case AUTH_SETTING.AuthMode_BoxAdmin

            Case AUTH_SETTING.AuthMode_ServerSetting_ServerType
                '外部サーバータイプ
                Index = CType(ctlNetworkServer.Tag, Integer) '7サーバータイプ
            ' Four Active Directory items share the one Active Directory row. When several are in
            ' error, the last in ErrorItem order decides that row's message.
            Case AUTH_SETTING.AuthMode_ServerSetting_DefaultActiveDirectoryDomain, _
                AUTH_SETTING.AuthMode_ServerSetting_ActiveDirectoryDomainInfoList_ActiveDirectoryDomainInfo_Index, _
                AUTH_SETTING.AuthMode_ServerSetting_ActiveDirectoryDomainInfoList_ActiveDirectoryDomainInfo_Entry, _
                AUTH_SETTING.AuthMode_ServerSetting_ActiveDirectoryDomainInfoList_ActiveDirectoryDomainInfo_ActiveDirectoryDomain

                Index = CType(ctlActDirectName.Tag, Integer) '8ActiveDirectoryデフォルトドメイン
                '単項目エラー

            Case AUTH_SETTING.AuthMode_ServerSetting_NtlmDomain
                Index = CType(ctlSmbName.Tag, Integer) '9SMBデフォルトドメイン名

            ' NdsTree and NdsContext both map to the single NDS row.
            Case AUTH_SETTING.AuthMode_ServerSetting_NdsTree
                Index = CType(ctlNDSName.Tag, Integer) 'NDSデフォルトツリー名

            Case AUTH_SETTING.AuthMode_ServerSetting_NdsContext
                Index = CType(ctlNDSName.Tag, Integer) 'NDSデフォルトツリー名

            ' This item, the function-limit items and the track type leave Index at -1. Their
            ' errors still make the setting Invalid but mark no row.
            Case AUTH_SETTING.AuthMode_ServerSetting_AuthenticationWithPassword
                '外部サーバーに共通

            Case AUTH_SETTING.AuthMode_ServerSetting_FunctionLimit_EnablePrint
                '単項目エラー（copy）
            Case AUTH_SETTING.AuthMode_ServerSetting_FunctionLimit_EnableScan
                '単項目エラー（copy）
            Case AUTH_SETTING.AuthMode_ServerSetting_FunctionLimit_EnablePrintSend
                '単項目エラー（copy）
            Case AUTH_SETTING.AuthMode_ServerSetting_FunctionLimit_EnableCopy
                '単項目エラー（copy）
            Case AUTH_SETTING.AuthMode_ServerSetting_FunctionLimit_EnableFaxSend
                '単項目エラー（copy）
            Case AUTH_SETTING.AuthMode_ServerSetting_FunctionLimit_EnableBox
                '単項目エラー（copy）
            Case AUTH_SETTING.TrackMode_TrackType

        End Select

        Return Index
    End Function

    ''' <summary>
    ''' True only when the working AuthSetting equals the baseline by Equals and the TrackMode
    ''' IsWithUserAuthentication flags also match; that flag is compared explicitly, in addition to
    ''' Equals.
    ''' </summary>
    Private Function SettingValueEquals() As Boolean
        If Not m_DeviceInfo.DeviceData.Authentication.AuthSetting.Equals(m_DeviceInfo.DeviceDataB02.Authentication.AuthSetting) Then Return False
        With m_DeviceInfo.DeviceData.Authentication.AuthSetting.TrackMode
            If Not .IsWithUserAuthentication = m_DeviceInfo.DeviceDataB02.Authentication.AuthSetting.TrackMode.IsWithUserAuthentication Then Return False
        End With
        Return True
    End Function
#End Region

#Region "GUI変化時"
    '1カウンタ上限値到達時の動作
    Private Sub ctlCounterLimitAction_DataChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        ' Each handler passes the sender's Tag, converted back from the row-number string
        ' CreateViewSubItem stored, together with the setting the editor stands for. All handlers
        ' below follow this pattern.
        DataChengedProcess(CType(CType(sender, Control).Tag, Integer), TypeSetting.ctlCounterLimitAction)
    End Sub
    '3ユーザ認証と部門認証を連動する
    Private Sub ctlConnect_DataChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        DataChengedProcess(CType(CType(sender, Control).Tag, Integer), TypeSetting.ctlConnect)
    End Sub
    '4認証指定なしのプリントを許可する
    Private Sub ctlNotSpecify_DataChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        DataChengedProcess(CType(CType(sender, Control).Tag, Integer), TypeSetting.ctlNotSpecify)
    End Sub
    '8ActiveDirectoryデフォルトドメイン
    Private Sub ctlActDirectName_DataChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        DataChengedProcess(CType(CType(sender, Control).Tag, Integer), TypeSetting.ctlActDirectName)
    End Sub
    '13外部ユーザの蓄積文書操作を許可する
    Private Sub ctlBox_DataChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        DataChengedProcess(CType(CType(sender, Control).Tag, Integer), TypeSetting.ctlBox)
    End Sub
    '10外部ユーザのコピー操作を許可する
    Private Sub ctlCopy_DataChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        DataChengedProcess(CType(CType(sender, Control).Tag, Integer), TypeSetting.ctlCopy)
    End Sub
    '12外部ユーザのファックス操作を許可する
    Private Sub ctlFaxSend_DataChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        DataChengedProcess(CType(CType(sender, Control).Tag, Integer), TypeSetting.ctlFaxSend)
    End Sub
    'NDSデフォルトツリー名
    Private Sub ctlNDSName_DataChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        DataChengedProcess(CType(CType(sender, Control).Tag, Integer), TypeSetting.ctlNDSName)
    End Sub
    '7サーバータイプ
    Private Sub ctlNetworkServer_DataChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        ' A server type change reaches ChangeNetworkServer through BeforeProcess, so the domain
        ' rows are refreshed before this row's own cells.
        DataChengedProcess(CType(CType(sender, Control).Tag, Integer), TypeSetting.ctlNetworkServer)
    End Sub
    '14外部ユーザのプリンタ印刷を許可する
    Private Sub ctlPrint_DataChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        DataChengedProcess(CType(CType(sender, Control).Tag, Integer), TypeSetting.ctlPrint)
    End Sub
    '15外部ユーザのプリンタ送信を許可する
    Private Sub ctlPrintSend_DataChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        DataChengedProcess(CType(CType(sender, Control).Tag, Integer), TypeSetting.ctlPrintSend)
    End Sub
    '17パブリックユーザを許可する 
    Private Sub ctlPublicUser_DataChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        DataChengedProcess(CType(CType(sender, Control).Tag, Integer), TypeSetting.ctlPublicUser)
    End Sub
    '11外部ユーザのスキャン操作を許可する 
    Private Sub ctlScan_DataChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        DataChengedProcess(CType(CType(sender, Control).Tag, Integer), TypeSetting.ctlScan)
    End Sub
    '5スキャナ設定を許可する 
    Private Sub ctlScanner_DataChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        DataChengedProcess(CType(CType(sender, Control).Tag, Integer), TypeSetting.ctlScanner)
    End Sub
    '9SMBデフォルトドメイン名 
    Private Sub ctlSmbName_DataChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        DataChengedProcess(CType(CType(sender, Control).Tag, Integer), TypeSetting.ctlSmbName)
    End Sub
    '16ユーザリストを表示する
    Private Sub ctlUserList_DataChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        DataChengedProcess(CType(CType(sender, Control).Tag, Integer), TypeSetting.ctlUserList)
    End Sub
    '6ユーザー認証 
    Private Sub ctlUserMethod_DataChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )
        ' A user method change reaches ChangeUserMethod through BeforeProcess. One selection can
        ' therefore refresh the server type, domain and function-limit rows before this row is
        ' repainted.
        DataChengedProcess(CType(CType(sender, Control).Tag, Integer), TypeSetting.ctlUserMethod)
    End Sub
#End Region

#Region "非同期処理"
    ''' <summary>
    ''' Pushes the working limit action, user method and server type back into their editors. The
    ''' server type editor's flag follows IsAuthTypeServer, as in ObjectToGUI. List rows and the
    ''' other editors are not refreshed here.
    ''' </summary>
    Public Sub Refrash()
        With m_DeviceInfo.DeviceData.Authentication.AuthSetting
            With .CommonMode
                '1カウンタ上限値到達時の動作
                ctlCounterLimitAction.SetData(.LimitAction, True)
            End With
            With .AuthMode
                '6ユーザー認証
                ctlUserMethod.SetData(.AuthType, True)
                '7サーバータイプ
                ctlNetworkServer.SetData(.ServerSetting.ServerType, .IsAuthTypeServer())
            End With
        End With
    End Sub
#End Region


End Class
End Namespace
