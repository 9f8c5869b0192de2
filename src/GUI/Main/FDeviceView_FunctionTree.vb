' Builds and runs the device view form's function tree. It holds the shared parameter info, caches
' one view per function, and guards the load, write and close actions. myInit must run before
' CreateParameter, because CreateParameter reads the plugin's title and folder paths.
' CreateParameter also needs m_DeviceInfo and m_DeviceManagementInfo set through their properties.
' FormRefrash disposes the cached views, resizes the cache to the function list, and rebuilds the
' tree. Each node's intItem indexes FunctionStringArray, FunctionValueArray, FunctionNodeArray and
' m_MfpView in step, and its Tag holds the function value that selection and search read back.
' Selecting a node creates or reuses the cached view at that index and shows it. The load and
' write buttons confirm through dialogs before calling beginReLoad or beginWrite, and closing is
' refused while myThread is alive or while edits remain that the user has not confirmed.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine
Imports DRADEVIO.bt.psda.pluginAction.PluginImpl
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address
Imports DRADEVIO.bt.psa.v2.DataObject.Spool
Imports DRADEVIO.bt.psa.v2.DataObject.Job
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Operation
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter

Namespace GUI.Main
Partial Public Class FDeviceView
    Inherits System.Windows.Forms.Form

#Region "変数"

#End Region

    ''' <summary>
    ''' 初期化処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub myInit(ByVal _GsLpPh20Plugin As CGsLpPh20Plugin)
        ' The plugin reference is stored first because CreateParameter and the title, help and
        ' message calls later read MessageBoxTitle, DataFolderPath and HelpFolderPath from it.
        m_GsLpPh20Plugin = _GsLpPh20Plugin

        ' The form's own message box helper takes the plugin's title, so its dialogs share the
        ' caption used elsewhere in this form.
        m_MessageBox = New CMessageBox(_GsLpPh20Plugin.MessageBoxTitle)

        'フォームスタイルの設定
        CFormUtility.SetFormStyle(Me, _
                                  CFormUtility.FormSizeType.Size_760_550, _
                                  Nothing, _
                                  Nothing, _
                                  Nothing, _
                                  ToolTip1, _
                                  HelpProvider1, _
                                  m_GsLpPh20Plugin.HelpFolderPath, _
                                  True, _
                                  False, _
                                  False)
        ' Menu resources are applied after the form style, once the help provider and tooltip have
        ' been attached to the form.
        CFormUtility.SetResourceMenuV4(Me, mnuMain)
    End Sub

    ''' <summary>
    ''' パラメータ情報の作成と設定を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateParameter()
        'パラメータ情報の作成
        m_ParameterInfo = New CParameterInfo(m_DeviceManagementInfo, m_GsLpPh20Plugin.MessageBoxTitle, m_GsLpPh20Plugin.DataFolderPath, m_GsLpPh20Plugin.HelpFolderPath, m_DeviceInfo)

        'パラメータ情報の設定
        With m_ParameterInfo
            ' Gives the parameter info a back reference to this form before initDefines and the
            ' admin validation run against it.
            .FDeviceView = Me
        End With
        ' initDefines runs only once m_ParameterInfo exists. The title call after it passes -1, so
        ' no view name is looked up in FunctionStringArray at this point.
        initDefines()
        ' タイトルに機種情報を記載
        DispFormTitle(-1)

        '管理者設定が存在する場合、使用不可選択肢を事前にパラメータにセット
        If DoAdminSetting() = True Then
            ' m_DeviceInfo must already be set through TargetDevice, since its admin settings are
            ' dereferenced here and in the CParameterInfo constructor above. The validation covers
            ' the whole AdminAll node type in one call.
            DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility.CAdmin.AllValidator( _
                        m_DeviceInfo.DeviceData.DeviceAdminSetting, _
                        m_ParameterInfo, CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, m_DeviceInfo)
        End If
    End Sub

    ''' <summary>
    ''' 対象デバイスの設定
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property TargetDevice() As CDevice Implements DRADEVIO.bt.psda.pluginAction.PluginImpl.pluginAction.TargetDevice
        Set(ByVal Value As CDevice)
            'デバイス情報
            m_DeviceInfo = Value
        End Set
    End Property

    ''' <summary>
    ''' デバイス管理情報の設定・取得
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property TargetDeviceManagementInfo() As CDeviceManagementInfo
        Get
            'デバイス管理情報のコピーを返す
            Return m_DeviceManagementInfo.Copy
        End Get

        Set(ByVal Value As CDeviceManagementInfo)
            ' The setter keeps the given object itself, while the getter hands out the result of
            ' Copy rather than the field.
            m_DeviceManagementInfo = Value
        End Set
    End Property

    ''' <summary>
    ''' ログフォルダのパスの設定及び取得
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property LogFolderPath() As String
        Get
            Return m_LogFolderPath
        End Get
        Set(ByVal value As String)
            m_LogFolderPath = value
        End Set
    End Property

    '''<summary>
    ''' フォームの名前を更新する。
    ''' </summary>
    ''' <param name="intViewIndex"></param>
    ''' <remarks></remarks>
    Private Sub DispFormTitle(ByVal intViewIndex As Integer)
        ' The title has three parts. First come the loaded parts, joined by "/". Then comes " -
        ' Group:Register:Host", and last an optional " - view name". For example, with address and
        ' admin loading on, group "G", register "R", host "H" and intViewIndex 3, the title is
        ' "A/B - G:R:H - F3", where A and B are the two resource strings and F3 is
        ' FunctionStringArray(3).
        Dim myTitle = ""
        ' デバイス機種を得る
        With m_DeviceManagementInfo
            ' 登録設定内容を取得
            Dim objLoadConfig As CLoadConfig
            Dim i As Integer
            ' グループ名：機種名（ホスト）
            ' 最終読込：
            myTitle = ""
            ' The parts appear in LoadConfigList order, not in the order of the Case branches
            ' below.
            For i = 0 To (.LoadConfigList.Count - 1)
                objLoadConfig = .LoadConfigList.Item(i)
                ' Function kinds other than the three handled here add nothing to the title, even
                ' when their DoLoad is True.
                Select Case objLoadConfig.FunctionKind
                    Case CEnumDefine.EFunction.f_Abbreviated
                        If objLoadConfig.DoLoad = True Then
                            ' The slash goes only before the second and later parts, so one loaded
                            ' part has no leading slash. With none loaded, the title starts
                            ' directly with " - ".
                            If myTitle <> "" Then
                                myTitle = myTitle & "/"
                            End If
                            myTitle = myTitle & CResource.GetResource("Message_LastAccess_AddressSetting", "", "")
                        End If
                    Case CEnumDefine.EFunction.f_LoadAdminInfo
                        If objLoadConfig.DoLoad = True Then
                            If myTitle <> "" Then
                                myTitle = myTitle & "/"
                            End If
                            myTitle = myTitle & CResource.GetResource("Message_LastAccess_AdminSetting", "", "")
                        End If
                    Case CEnumDefine.EFunction.f_LoadAuthInfo
                        If objLoadConfig.DoLoad = True Then
                            If myTitle <> "" Then
                                myTitle = myTitle & "/"
                            End If
                            myTitle = myTitle & CResource.GetResource("Message_LastAccess_AuthSetting", "", "")
                        End If
                End Select
            Next
            ' The group, register and host appear on every title, whatever the load settings are.
            myTitle = myTitle & " - " & .GroupName & ":" & .RegisterName _
                     & ":" & .HostAddress
        End With
        ' -1 means no view is shown. Any other value must be a valid index into
        ' FunctionStringArray. treFunc_AfterSelect passes the index it found for the selected
        ' function.
        If intViewIndex > -1 Then
            'View の画面名
            myTitle = myTitle & " - " & m_ParameterInfo.FunctionStringArray(intViewIndex)
        End If
        ' フォームのタイトルにセット
        Me.Text = myTitle
    End Sub

    ''' <summary>
    ''' FormLoad時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FDeviceView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' FDevicの描画を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FormRefrash(ByVal objSelectedFunction As CGsLpPh20PluginTypes.FunctionTreeNodeType)
        'Viewコントロールの破棄を行う
        If m_MfpView IsNot Nothing Then
            ' Each cached view is disposed before the array is reallocated, because the ReDim
            ' below drops the old references without Preserve. The new length equals
            ' FunctionStringArray.Length, so every intItem that AddNode uses has a slot. The ReDim
            ' must come before InitFunctionTree, which writes slots 28 and 29 while building the
            ' admin tree.
            For Each X As AbstractMfpView In m_MfpView
                If X IsNot Nothing Then
                    X.Dispose()
                    X = Nothing
                End If
            Next
        End If
        'Dimをやりなおす
        ReDim m_MfpView(m_ParameterInfo.FunctionStringArray.Length - 1)
        'ファンクションツリーの初期化
        InitFunctionTree(objSelectedFunction)
    End Sub

    ''' <summary>
    ''' ファンクションツリーの初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitFunctionTree(ByVal objSelectedFunction As CGsLpPh20PluginTypes.FunctionTreeNodeType)
        ' Clearing the tree first means a refresh never duplicates roots. The roots are added
        ' below in call order: device, admin, auth, abbreviated, then box.
        With treFunc
            .Nodes.Clear()
            ' With HideSelection False, the selected node stays highlighted while focus is in the
            ' view panel.
            .HideSelection = False
        End With

        'ファンクションノードのクリア
        If m_ParameterInfo IsNot Nothing Then
            If m_ParameterInfo.FunctionNodeArray IsNot Nothing Then
                For Each objNode As TreeNode In m_ParameterInfo.FunctionNodeArray
                    objNode = Nothing
                Next
            End If
        End If

        'デバイス情報　これは、Rootノードとなる
        Dim DeviceRootNode As TreeNode = CreateNode_DeviceInformation(treFunc)

        '管理者設定
        Dim AdminRootNode As TreeNode
        ' Each optional root appears only when its load option is on, as DoAdminSetting,
        ' DoAuthSetting and DoAbbrSetting report from LoadConfigList.
        If DoAdminSetting() = True Then
            '管理者設定Rootノードの作成
            AdminRootNode = CreateNode_AdminInformation(treFunc)
        End If

        '認証用設定
        Dim AuthRootNode As TreeNode
        If DoAuthSetting() = True Then
            '認証用設定Rootノードの作成
            AuthRootNode = CreateNode_AuthInformation(treFunc)
        End If

        ' Once all roots exist, the node carrying objSelectedFunction is looked up across the
        ' whole tree. If it is absent, for instance because its root was skipped, SearchNode
        ' yields Nothing and no node is selected.
        Dim AbbrRootNode As TreeNode
        If DoAbbrSetting() = True Then
            'ファンクションノードの作成
            AbbrRootNode = CreateNode_AbbrInformation(treFunc)
        End If

        'HDD搭載モデルの場合のみBoxリストを表示
        Dim BoxRootNode As TreeNode
        ' The HDD Installed value is compared with "True" ignoring case, so "true" and "TRUE" both
        ' show the Box root and any other text hides it.
        If m_DeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.LoadingOption.Hdd.Installed.ToUpper.Equals(Boolean.TrueString.ToUpper) Then
            'Boxリストノードの作成
            BoxRootNode = CreateNode_BoxInformation(treFunc)
        End If

        '最終アクセス日時を通知する
        m_GsLpPh20Plugin.NotifyLastAccessDate(m_DeviceManagementInfo)

        '選択するノードを探す
        treFunc.SelectedNode = SelectedNode(objSelectedFunction)

        'ファンクションツリービューにフォーカスを設定
        treFunc.Focus()
    End Sub

    ''' <summary>
    ''' デバイス登録設定ノードを作成する
    ''' </summary>
    ''' <param name="objTreeView"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateNode_DeviceInformation(ByRef objTreeView As TreeView) As TreeNode

        'Root Device Editor
        Dim DeviceRootNode As TreeNode = AddNode(treFunc, m_ParameterInfo.FunctionStringArray(0) & "(" & m_DeviceManagementInfo.RegisterName & ")", 0, 0)
        ' The device root keeps index 0 for its Tag and FunctionNodeArray slot, but its label adds
        ' the register name in parentheses, e.g. "Name(R)". The three-argument overload uses the
        ' fixed label instead.
        Dim objChildNode As TreeNode
        objChildNode = AddNode(DeviceRootNode, 1, 1)
        ' Child 1 is always added. Child 2 is added only when the device is not managed as a local
        ' file.
        If Not m_DeviceManagementInfo.IsLocalFileManagement Then
            objChildNode = AddNode(DeviceRootNode, 2, 2)
        End If

        ' Children are attached through the returned root, so the caller receives the whole
        ' subtree in one node.
        Return DeviceRootNode
    End Function

    ''' <summary>
    ''' 管理者設定ツリーをセットする。
    ''' </summary>
    ''' <param name="objTreeView"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateNode_AdminInformation(ByRef objTreeView As TreeView) As TreeNode
        'Root Administrator
        '管理者設定Rootノード
        Dim AdminRootNode As TreeNode = AddNode(treFunc, 14, 3)
        ' In each AddNode call below, the first number is the function index and the second the
        ' image index. The indentation mirrors the tree depth. Admin indices run from 14 to 46,
        ' and images may repeat; nodes 38 to 42 all use image 25.
        Dim objChildNode As TreeNode
        Dim objGrandChildNode As TreeNode
        Dim objGreatGrandChildNode As TreeNode
        objChildNode = AddNode(AdminRootNode, 15, 39)
        objChildNode = AddNode(AdminRootNode, 16, 6)

        'Fax含有モデルのみ搭載
        If m_DeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.SupportFunction.IsSupportFax = True Then
            ' Node 17 needs fax support. Node 18, nested under it, additionally needs the
            ' second-fax flag, so it never appears without 17.
            objChildNode = AddNode(AdminRootNode, 17, 7)
            'Fax二系含有モデルのみ搭載
            If m_DeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.SupportFunction.IsSupportFax2nd = True Then
                objGrandChildNode = AddNode(objChildNode, 18, 41)
            End If
        End If
        objChildNode = AddNode(AdminRootNode, 19, 9)

        ' Node 20 always has the three children 21, 22 and 23.
        objChildNode = AddNode(AdminRootNode, 20, 12)
            objGrandChildNode = AddNode(objChildNode, 21, 13)
            objGrandChildNode = AddNode(objChildNode, 22, 14)
            objGrandChildNode = AddNode(objChildNode, 23, 15)

        ' Node 24 is the parent of most remaining admin functions. Its child 27 has its own two
        ' children, 28 and 29.
        objChildNode = AddNode(AdminRootNode, 24, 16)
            objGrandChildNode = AddNode(objChildNode, 25, 42)
            objGrandChildNode = AddNode(objChildNode, 26, 43)
            objGrandChildNode = AddNode(objChildNode, 27, 50)
                objGreatGrandChildNode = AddNode(objGrandChildNode, 28, 44)
                objGreatGrandChildNode = AddNode(objGrandChildNode, 29, 45)
            objGrandChildNode = AddNode(objChildNode, 30, 19)
            objGrandChildNode = AddNode(objChildNode, 31, 20)
            objGrandChildNode = AddNode(objChildNode, 32, 21)
            objGrandChildNode = AddNode(objChildNode, 33, 22)
            objGrandChildNode = AddNode(objChildNode, 34, 23)

            ' ADSとパスワード変更ソフトを除く
            If m_DeviceInfo.DeviceDataB01.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.ProductID.StartsWith("1.3.6.1.4.1.18334.1.1.1.2.1.3.1") _
              Or m_DeviceInfo.DeviceDataB01.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.ProductID.StartsWith("1.3.6.1.4.1.18334.1.1.1.2.1.4.1") _
              Or m_DeviceInfo.DeviceDataB01.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.ProductID.StartsWith("1.3.6.1.4.1.18334.1.1.1.2.1.18.1") _
              Or m_DeviceInfo.DeviceDataB01.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.ProductID.StartsWith("1.3.6.1.4.1.18334.1.1.1.2.1.19.1") Then
            Else
                ' This check reads DeviceDataB01, while the other feature checks read DeviceData.
                ' Nodes 35 and 36 are added only when ProductID starts with none of the four
                ' listed prefixes; a match on any of them leaves the Then branch empty.
                objGrandChildNode = AddNode(objChildNode, 35, 24)
                objGrandChildNode = AddNode(objChildNode, 36, 46)
            End If
            objGrandChildNode = AddNode(objChildNode, 37, 47)
                ' Node 37 always has the five children 38 to 42.
                objGreatGrandChildNode = AddNode(objGrandChildNode, 38, 25)
                objGreatGrandChildNode = AddNode(objGrandChildNode, 39, 25)
                objGreatGrandChildNode = AddNode(objGrandChildNode, 40, 25)
                objGreatGrandChildNode = AddNode(objGrandChildNode, 41, 25)
                objGreatGrandChildNode = AddNode(objGrandChildNode, 42, 25)
            objGrandChildNode = AddNode(objChildNode, 43, 48)
            objGrandChildNode = AddNode(objChildNode, 44, 49)
            objGrandChildNode = AddNode(objChildNode, 45, 17)
            objGrandChildNode = AddNode(objChildNode, 46, 5)

        ' The views at slots 28 and 29 are built eagerly each time the admin tree is built. Other
        ' views are built only on first selection. Because of this, selecting nodes 28 and 29
        ' takes the ReView branch in treFunc_AfterSelect even the first time. Both slots rely on
        ' the ReDim in FormRefrash making m_MfpView longer than 29.
        m_MfpView(28) = AbstractMfpView.CreateView(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterAdmissionType, m_DeviceManagementInfo, m_DeviceInfo, m_ParameterInfo)
        m_MfpView(29) = AbstractMfpView.CreateView(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRejectionType, m_DeviceManagementInfo, m_DeviceInfo, m_ParameterInfo)

        Return AdminRootNode
    End Function

    ''' <summary>
    ''' 認証用設定ツリーをセットする
    ''' </summary>
    ''' <param name="objTreeView"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateNode_AuthInformation(ByRef objTreeView As TreeView) As TreeNode
        ' Root Auth Editor
        Dim AuthRootNode As TreeNode = AddNode(treFunc, 3, 28)
        ' User Editor
        Dim objNode As TreeNode
        '内部認証設定の有効判定
        If m_ParameterInfo.DoTrackSetting(m_DeviceInfo.DeviceData.Authentication.AuthSetting) Then
            ' Node 4 depends on DoTrackSetting and node 5 on DoUserSetting. The two checks are
            ' independent, so root 3 can end up with zero, one or two children.
            objNode = AddNode(AuthRootNode, 4, 29)
        End If
        'Header AuthUserInfo
        If m_ParameterInfo.DoUserSetting(m_DeviceInfo.DeviceData.Authentication.AuthSetting) Then
            objNode = AddNode(AuthRootNode, 5, 30)
        End If
        ' The auth root is returned even when neither child was added.
        Return AuthRootNode
    End Function

    ''' <summary>
    ''' よく使う宛先ツリーをセットする
    ''' </summary>
    ''' <param name="objTreeView"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateNode_AbbrInformation(ByRef objTreeView As TreeView) As TreeNode
        'Root Common Settings
        Dim AbbrRootNode As TreeNode = AddNode(treFunc, 6, 31)
        Dim objChildNode As TreeNode
        ' Root 6 always receives the six children 7 to 12, with image indices 32 to 37 in step.
        objChildNode = AddNode(AbbrRootNode, 7, 32)
        objChildNode = AddNode(AbbrRootNode, 8, 33)
        objChildNode = AddNode(AbbrRootNode, 9, 34)
        objChildNode = AddNode(AbbrRootNode, 10, 35)
        objChildNode = AddNode(AbbrRootNode, 11, 36)
        objChildNode = AddNode(AbbrRootNode, 12, 37)
        Return AbbrRootNode
    End Function

    ''' <summary>
    ''' Box管理ツリーをセットする
    ''' </summary>
    ''' <param name="objTreeView"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateNode_BoxInformation(ByRef objTreeView As TreeView) As TreeNode
        'Root Box Editor
        Dim BoxRootNode As TreeNode = AddNode(treFunc, 13, 38) 'ノード[ 13] 主画面　Boxリスト
        ' The Box root has no children and maps to function index 13.
        Return BoxRootNode

    End Function

    ''' <summary>
    ''' 指定されたTreeViewに指定されたノードタイトルのノードを追加する・
    ''' </summary>
    ''' <param name="objTreeView"></param>
    ''' <param name="strText"></param>
    ''' <param name="intItem"></param>
    ''' <param name="intImageIndex"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AddNode(ByVal objTreeView As TreeView, _
                             ByVal strText As String, _
                             ByVal intItem As Integer, _
                             ByVal intImageIndex As Integer) As TreeNode
        ' This overload takes the label text from the caller. intItem still sets the Tag and the
        ' FunctionNodeArray slot.
        Return SetNodeParameter(objTreeView.Nodes.Add(GetNodeTitle(strText)), intItem, intImageIndex)
    End Function

    ''' <summary>
    ''' 指定されたTreeViewに指定されたノードタイトルのノードを追加する・
    ''' </summary>
    ''' <param name="objTreeView"></param>
    ''' <param name="intItem"></param>
    ''' <param name="intImageIndex"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AddNode(ByVal objTreeView As TreeView, _
                             ByVal intItem As Integer, _
                             ByVal intImageIndex As Integer) As TreeNode
        ' The label comes from FunctionStringArray(intItem). intItem must be a valid index into
        ' FunctionStringArray, FunctionValueArray and FunctionNodeArray, or the call throws.
        Return SetNodeParameter(objTreeView.Nodes.Add(GetNodeTitle(m_ParameterInfo.FunctionStringArray(intItem))), intItem, intImageIndex)
    End Function

    ''' <summary>
    ''' 指定されたTreeViewに指定されたノードタイトルのノードを追加する・
    ''' </summary>
    ''' <param name="objTreeNode"></param>
    ''' <param name="intItem"></param>
    ''' <param name="intImageIndex"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AddNode(ByVal objTreeNode As TreeNode, _
                         ByVal intItem As Integer, _
                         ByVal intImageIndex As Integer) As TreeNode
        ' This overload differs from the one above only in attaching the node under a parent node
        ' instead of at the tree's top level. The choice of overload and parent alone sets a
        ' node's depth.
        Return SetNodeParameter(objTreeNode.Nodes.Add(GetNodeTitle(m_ParameterInfo.FunctionStringArray(intItem))), intItem, intImageIndex)
    End Function

    ''' <summary>
    ''' ノードのタイトルを取得する
    ''' </summary>
    ''' <param name="strTitle"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetNodeTitle(ByVal strTitle As String) As String
        ' Leading and trailing spaces are removed from every label. Visual Basic's Trim turns
        ' Nothing into an empty string.
        Return Trim(strTitle)
    End Function

    ''' <summary>
    ''' ノードに値を設定する
    ''' </summary>
    ''' <param name="objTreeNode"></param>
    ''' <param name="intItem"></param>
    ''' <param name="intImageIndex"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SetNodeParameter(ByRef objTreeNode As TreeNode, _
                                      ByVal intItem As Integer, _
                                      ByVal intImageIndex As Integer) As TreeNode
        ' Each node gets its own Font object, built from treFunc's font and style.
        Dim tmpNode As TreeNode = objTreeNode

        '選択した場合太字にする
        tmpNode.NodeFont = New Font(treFunc.Font, treFunc.Font.Style)

        ' The selected and unselected images are the same index, so a node's icon does not change
        ' when it is selected.
        tmpNode.SelectedImageIndex = intImageIndex  'セレクト時の画像をセット
        tmpNode.ImageIndex = intImageIndex          'ノードツリー内の画像をセット
        ' The Tag holds FunctionValueArray(intItem), the value that SelectedFunction and
        ' SearchNode later cast back. For intItem 28, the Tag is the value at position 28, and
        ' IndexOf in treFunc_AfterSelect maps it back to index 28.
        tmpNode.Tag = m_ParameterInfo.FunctionValueArray(intItem)

        tmpNode = Nothing

        ' FunctionNodeArray keeps the latest node for each index. A later AddNode with the same
        ' index, as on every rebuild, overwrites the slot.
        m_ParameterInfo.FunctionNodeArray(intItem) = objTreeNode

        Return objTreeNode
    End Function

    ''' <summary>
    ''' 画面を閉じる処理（キャンセル）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FDeviceView_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' While myThread is alive, closing is cancelled silently and no prompt is shown.
        If Not myThread Is Nothing Then
            If myThread.IsAlive Then
                e.Cancel = True
                '既に閉じる処理が発生している。もしくはキャンセルボタンが押されている
                Return
            End If
        End If
        ' ＯＫ ボタンで正常終了か。
        If Me.myCanClose = False AndAlso Me.myCancelEnd = False Then
            ' キャンセルボタンなし画面なので、閉じるは終了
            e.Cancel = True
            ' Reaching the edit check below requires myCanClose or myCancelEnd to be True; when
            ' both are False, every close attempt is refused.
            Return
        End If
        '編集中、もしくはwrite中の情報があれば確認メッセージを出力
        Dim IsEdited As Boolean = True
        '編集中かを調査するための変数初期化
        Dim myCheckResult As New CCheckResult

        '閉じる選択時に設定が中止されたかを確認するためフラグをクリア
        m_CloseCancel = False
        ' AskEditedOrError fills the Edited and Errors parts of myCheckResult. The close then
        ' counts as edited if either part reports data.
        AskEditedOrError(myCheckResult)
        IsEdited = (myCheckResult.Errors.IsExistsErrorData Or myCheckResult.Edited.IsExistsEditedData)
        Me.Tag = False
        If IsEdited = True Then
            Dim mymessage As String = CResource.GetResource("Message_WindowClose", "", "") & _
                                      ControlChars.CrLf & _
                                      "- " & m_DeviceManagementInfo.RegisterName & _
                                      "(" & m_DeviceManagementInfo.HostAddress & ")"

            ' Answering No cancels the close and sets m_CloseCancel, which was cleared above, so
            ' code reading it after a close attempt can tell that the user stopped it. Answering
            ' Yes lets the close proceed.
            If MessageBox.Show(mymessage, m_ParameterInfo.MessageBoxTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                m_CloseCancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' マニュアル参照処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub treFunc_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treFunc.AfterSelect
        Try
            ' Layout is suspended here and resumed in Finally, so the panel is laid out once even
            ' when an error occurs. Clearing the panel removes the previous view without disposing
            ' it, and the view stays in m_MfpView for reuse.
            Me.SuspendLayout()
            'Viewコントロールの破棄を行う
            pnlView.Controls.Clear()

            Dim Readlog As Boolean = False
            Me.Cursor = Cursors.WaitCursor

            Dim selectedFuncion As CGsLpPh20PluginTypes.FunctionTreeNodeType
            Dim selectedFuncionIndex As Integer

            '選択されたファンクションを取得する
            selectedFuncion = Me.SelectedFunction()
            ' The view cache is indexed by the function's position in FunctionValueArray. This is
            ' the same index AddNode received as intItem. If the function is not in that array,
            ' IndexOf returns -1, the array access throws, and the Catch below reports it,
            ' leaving the panel empty.
            selectedFuncionIndex = Array.IndexOf(Of CGsLpPh20PluginTypes.FunctionTreeNodeType)(m_ParameterInfo.FunctionValueArray, selectedFuncion)

            'コントロールがまだ作成されているか
            If m_MfpView(selectedFuncionIndex) Is Nothing Then
                '各ビュークラスを生成する
                m_MfpView(selectedFuncionIndex) = AbstractMfpView.CreateView(selectedFuncion, m_DeviceManagementInfo, m_DeviceInfo, m_ParameterInfo)
            Else
                ' A cached view is refreshed through ReView, which receives the view itself as its
                ' second argument, instead of being recreated.
                m_MfpView(selectedFuncionIndex).ReView(selectedFuncion, m_MfpView(selectedFuncionIndex))
            End If

            'コントロールをpanelに追加
            Me.pnlView.Controls.Add(m_MfpView(selectedFuncionIndex))

            '縦横MAXサイズに設定する
            Call SetViewStyle(m_MfpView(selectedFuncionIndex))

            With m_ParameterInfo
                'パラメータ情報に値を設定する
                .SelectedFunction = selectedFuncion
                ' The whole view cache is handed to the parameter info along with the selected
                ' function, so both describe the same state.
                .AbstractMfpView = m_MfpView

            End With

            ' Menu enablement is updated only after SelectedFunction has been stored, so it can
            ' reflect the new view.
            SetMenuEnabled()

            ' オプション画面支援費表示のため、タイトルを変更
            DispFormTitle(selectedFuncionIndex)

            ' The cursor is reset both here and in Catch, because Finally only resumes layout.
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Any failure, including an index of -1, is shown to the user with the plugin's title,
            ' and the panel stays empty.
            MessageBox.Show(ex.Message, m_GsLpPh20Plugin.MessageBoxTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' ビューコントロールのスタイル設定を行う
    ''' </summary>
    ''' <param name="ctrl"></param>
    ''' <remarks></remarks>
    Private Sub SetViewStyle(ByVal ctrl As Control)
        Try
            With ctrl
                ' Fill docking makes the view take the whole panel. Any exception raised here is
                ' swallowed, so display continues.
                .Dock = DockStyle.Fill

            End With
        Catch ex As Exception
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' 選択状態のCGsLpPh20PluginTypes.FunctionTreeNodeTypeが取得できます
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelectedFunction() As CGsLpPh20PluginTypes.FunctionTreeNodeType

        ' A node must be selected and its Tag must hold a FunctionTreeNodeType. With no selection,
        ' reading Tag throws, and in treFunc_AfterSelect the Catch reports it.
        Return DirectCast(SelectedNode().Tag, CGsLpPh20PluginTypes.FunctionTreeNodeType)
    End Function

    ''' <summary>
    ''' 選択状態のTreeNodeを取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelectedNode() As TreeNode

        ' This overload returns the current selection. The overload below searches the tree for a
        ' function value instead.
        Return treFunc.SelectedNode
    End Function

    ''' <summary>
    ''' 選択状態のTreeNodeを取得・設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelectedNode(ByVal objSelectedFunction As CGsLpPh20PluginTypes.FunctionTreeNodeType) As TreeNode

        ' The search always starts from the top-level roots, so any depth can be found.
        Return SearchNode(treFunc.Nodes, objSelectedFunction)

    End Function

    ''' <summary>
    ''' ノードを指定された条件で検索する
    ''' </summary>
    ''' <param name="objTreeNodeCollection"></param>
    ''' <param name="objSelectedFunction"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SearchNode(ByVal objTreeNodeCollection As TreeNodeCollection, ByVal objSelectedFunction As CGsLpPh20PluginTypes.FunctionTreeNodeType) As TreeNode
        ' The search is depth-first and checks each node before its children and each earlier
        ' sibling's subtree before later siblings. The first match in display order wins, and
        ' Nothing comes back when none matches. For the value at index 29, the search passes the
        ' device root and its children, then admin nodes 14, 15, 16 and onward, and reaches 29
        ' under 27. Every node must carry a FunctionTreeNodeType Tag for the DirectCast to
        ' succeed, which SetNodeParameter ensures.
        For Each objNode As TreeNode In objTreeNodeCollection
            If DirectCast(objNode.Tag, CGsLpPh20PluginTypes.FunctionTreeNodeType).Equals(objSelectedFunction) Then
                Return objNode
            End If

            If objNode.Nodes IsNot Nothing Then
                Dim objResultNode As TreeNode = SearchNode(objNode.Nodes, objSelectedFunction)

                ' A match from a subtree is returned at once, which ends the search without
                ' visiting later siblings.
                If objResultNode IsNot Nothing Then
                    Return objResultNode
                End If
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' 登録設定に管理者パスワードが含まれているかどうかを返す。
    ''' </summary>
    ''' <returns>
    ''' パスワードが含まれている場合True</returns>
    ''' <remarks></remarks>
    Private Function DoAdminSetting() As Boolean
        Dim Task As CLoadConfig
        ' The load configuration for the admin function is looked up and its DoLoad flag decides
        ' both the admin tree root and the admin validation in CreateParameter.
        Task = m_DeviceManagementInfo.LoadConfigList.ItemByFunction(CEnumDefine.EFunction.f_LoadAdminInfo)
        Return Task.DoLoad
    End Function

    ''' <summary>
    ''' 登録設定に認証用設定が含まれているかどうかを返す。
    ''' </summary>
    ''' <returns>
    ''' 認証用設定が含まれている場合True</returns>
    ''' <remarks></remarks>
    Private Function DoAuthSetting() As Boolean
        Dim Task As CLoadConfig
        ' The same lookup is done for the auth function, and its DoLoad flag decides whether the
        ' auth root is built.
        Task = m_DeviceManagementInfo.LoadConfigList.ItemByFunction(CEnumDefine.EFunction.f_LoadAuthInfo)
        Return Task.DoLoad
    End Function

    ''' <summary>
    ''' 登録設定によく使う宛先情報が含まれているかどうかを返す。
    ''' </summary>
    ''' <returns>
    ''' よく使う宛先情報が含まれている場合True</returns>
    ''' <remarks></remarks>
    Private Function DoAbbrSetting() As Boolean
        Dim Task As CLoadConfig
        ' The same lookup is done for the abbreviated function, and its DoLoad flag decides
        ' whether the abbreviated root is built and whether the address part appears in the title.
        Task = m_DeviceManagementInfo.LoadConfigList.ItemByFunction(CEnumDefine.EFunction.f_Abbreviated)
        Return Task.DoLoad
    End Function

    ''' <summary>
    ''' 読込設定処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnLoad_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad_AcsD.Click

        Dim frmLoadConfig As FLoadConfirm = New FLoadConfirm(m_ParameterInfo.HelpFolderPath)
        '読み込みする対象を確定する機能定義に戻す
        TargetFunction = Me.SelectedFunction

        Try
            With frmLoadConfig
                .ManagementInfo = m_DeviceManagementInfo
                ' Cancelling the dialog ends the click; the Finally block still disposes the
                ' dialog because Return runs it.
                If .ShowDialog(Me) <> DialogResult.OK Then
                    Return
                End If
                ' The management info is replaced by the dialog's value only when the user
                ' confirms with OK.
                m_DeviceManagementInfo = .ManagementInfo
            End With
        Catch ex As Exception
        Finally
            If frmLoadConfig IsNot Nothing Then
                frmLoadConfig.Dispose()
            End If
            frmLoadConfig = Nothing
        End Try

        ' All three buttons are disabled before the reload starts. Cancel is then made visible,
        ' unlike in the write path.
        btnLoad_AcsD.Enabled = False
        btnWrite_AcsD.Enabled = False
        btnCancel_AcsD.Enabled = False


        '読み込みを行う
        Me.btnCancel_AcsD.Visible = True

        ' beginReLoad is reached only after an OK or a swallowed dialog exception, with
        ' m_DeviceManagementInfo already updated.
        beginReLoad()


    End Sub

    ''' <summary>
    ''' 書込設定処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnWrite_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite_AcsD.Click

        Dim frmWriteConfig As FWriteConfirm = New FWriteConfirm(m_ParameterInfo.HelpFolderPath)

        ' These three flags start False and are passed to CheckWriteData before any dialog is
        ' shown.
        Dim IsAdminReset As Boolean = False
        Dim IsAdminSet As Boolean = False
        Dim IsExistsError As Boolean = False

        '書込みする対象を確定する機能定義に戻す
        TargetFunction = Me.SelectedFunction

        '未設定情報を含んでいる場合か権限情報が更新されているかのどちらかが真の場合アカウントなしでの書込み中止を選択できるようにとめる
        If Not CheckWriteData(IsAdminReset, IsAdminSet, IsExistsError) Then
            ' A False result from CheckWriteData ends the click before the confirmation dialog is
            ' shown.
            Return
        End If


        Try
            With frmWriteConfig
                .ManagementInfo = m_DeviceManagementInfo
                ' Unlike the load path, the dialog's ManagementInfo is not copied back after OK.
                If .ShowDialog(Me) <> DialogResult.OK Then
                    Return
                End If
            End With
        Catch ex As Exception
        Finally
            If frmWriteConfig IsNot Nothing Then
                frmWriteConfig.Dispose()
            End If
            frmWriteConfig = Nothing
        End Try

        btnLoad_AcsD.Enabled = False
        btnWrite_AcsD.Enabled = False
        btnCancel_AcsD.Enabled = False
        ' During a write, the cancel button is both disabled and hidden.
        btnCancel_AcsD.Visible = False

        '上書き確認処理
        revise()
        ' revise runs before beginWrite, so the overwrite check completes before writing begins.
        beginWrite()

    End Sub

    ''' <summary>
    ''' 指定されたCCheckResultに編集中およびエラーがあるかを調査し自身に設定する
    ''' </summary>
    ''' <param name="objCheckResult"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AskEditedOrError(ByRef objCheckResult As CCheckResult) As Boolean
        ' When either the device info or the parameter info is missing, as happens before
        ' TargetDevice or CreateParameter has run, the method returns True at once and leaves
        ' objCheckResult as passed in.
        If m_DeviceInfo Is Nothing OrElse m_ParameterInfo Is Nothing Then
            Return True
        End If

        ' Each check receives a source collection or setting plus the matching Edited and Errors
        ' slots of objCheckResult. The subject and content checks also read DeviceDataB02's
        ' permanent settings, and FDeviceView_Closing reads only the combined flags.
        With m_DeviceInfo
            '認証用設定
            CheckAuthSettingUpdate(.DeviceData.Authentication.AuthSetting, objCheckResult.Edited.Auth, objCheckResult.Errors.Auth)

            '内部認証
            CheckTrackUpdate(.DeviceData.Authentication.TrackCollection, objCheckResult.Edited.Track, objCheckResult.Errors.Track)

            'ユーザー認証
            CheckUserUpdate(.DeviceData.Authentication.UserCollection, objCheckResult.Edited.User, objCheckResult.Errors.User)

            '共通設定の標準宛先タイプチェック
            CheckAbbrUpdate(.DeviceData.Address.AbbrCollection, objCheckResult.Edited.Abbr, objCheckResult.Errors.Abbr)

            'グループよく使う宛先
            CheckGroupAbbrUpdate(.DeviceData.Address.GroupAbbrCollection, objCheckResult.Edited.Group, objCheckResult.Errors.Group)

            'プログラムキー
            CheckProgramKeyUpdate(.DeviceData.Address.ProgramKeyCollection, objCheckResult.Edited.Program, objCheckResult.Errors.Program)

            '件名
            CheckSubjectUpdate(.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.SubjectSettingList _
                             , .DeviceData.DeviceAdminSetting.PermanentSetting _
                             , .DeviceDataB02.DeviceAdminSetting.PermanentSetting _
                             , objCheckResult.Edited.Subject, objCheckResult.Errors.Subject)

            'コンテンツ
            CheckContentUpdate(.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.ContentSettingList _
                             , .DeviceData.DeviceAdminSetting.PermanentSetting _
                             , .DeviceDataB02.DeviceAdminSetting.PermanentSetting _
                             , objCheckResult.Edited.Content, objCheckResult.Errors.Content)

            '件名に付加　接頭語と接尾語
            CheckPrefixSuffixUpdate(.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.PrefixSettingList _
                                  , .DeviceData.DeviceAdminSetting.PermanentSetting.Scan.SuffixSettingList _
                                  , objCheckResult.Edited.PrefixSuffix, objCheckResult.Errors.PrefixSuffix)

            '管理者設定
            CheckAdminApdate(objCheckResult.Edited.Admin, objCheckResult.Errors.Admin)

        End With
    End Function

End Class
End Namespace
