' Shows the device's IP filtering settings read-only, as two list views of permitted and rejected
' address ranges, each with a label that appears only when that side is enabled. The lists are
' filled on Load and filled again whenever ReviewSubItem is called. Two template buttons work on
' the same base-class m_DeviceInfo object. One replaces the IP filtering setting with a chosen
' template and reports the change through the control helper. The other saves the current setting
' as a new named template. The constructor must set up the base class and the designer controls
' before myInit runs.
Imports System.ComponentModel
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library


Namespace GUI.MdiChild.AdminSetting.Network
Partial Public Class MfpIPFilteringInfo
    Inherits AbstractMfpView

#Region "メンバー変数"

    Private myMessageBox As CMessageBox
    Private myControl As Common.CControl
    Private myTypeList() As Common.CConst.TypeAdminSetting
    Private mySelectedIndex As Integer

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="_DeviceManagementInfo"></param>
    ''' <param name="_DeviceInfo"></param>
    ''' <param name="_ParameterInfo"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, _
                   ByVal _DeviceInfo As CDevice, _
                   ByVal _ParameterInfo As CParameterInfo)

        ' Runs first because myInit and every handler read m_ParameterInfo and m_DeviceInfo from
        ' the base class.
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        InitializeComponent()

        ' Comes after InitializeComponent because myInit styles the form's controls, lblName and
        ' ToolTip1, which must already exist.
        Me.myInit()
    End Sub

#End Region '"コンストラクタ"

#Region "メソッド"

    Private Sub myInit()

        myMessageBox = New CMessageBox(MyBase.m_ParameterInfo.MessageBoxTitle)

        ' The control helper is bound to the admin settings of DeviceDataB02, while InitForm and
        ' the template handlers use DeviceData.
        myControl = New Common.CControl(Me, MyBase.m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, _
                                        Nothing, MyBase.m_ParameterInfo, -1)

        CFormUtility.SetControlStyle(Me, ToolTip1)

        'E.2.1 パネルタイトル対応
        UserComponent.CTitle.InitPanel(Me.lblName, Nothing, Nothing)

        '機能ツリーからの情報を取得し制御を初期化
        myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRootType, MyBase.m_ParameterInfo)


    End Sub

    ''' <summary>
    ''' 画面に情報をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ObjectToGUI()
        Me.InitForm()
    End Sub

    ''' <summary>
    ''' 許可・拒否それぞれのアドレス範囲一覧を作り、有効のときだけ「有効」表示を出す
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitForm()
        ' The lists and both labels are all read from the one current IPFiltering object, so a
        ' redisplay after a template is applied shows the replaced setting.
        With MyBase.m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting.IPFiltering
            CreateList(Me.lstAdmission, .Admission.AddressRangeList)
            CreateList(Me.lstRejection, .Rejection.AddressRangeList)
            ' Only the labels depend on the enabled flags, so a disabled side still lists its
            ' ranges.
            Me.lblAdmissionEnable.Visible = .Admission.IsEnable
            Me.lblRejectionEnable.Visible = .Rejection.IsEnable
        End With
    End Sub

    ''' <summary>
    ''' フォームロード処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MfpIPFilteringInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.ObjectToGUI()

    End Sub

    ''' <summary>
    ''' アドレス範囲リストを生成する
    ''' </summary>
    ''' <param name="objListView"></param>
    ''' <param name="objAddressRangeList"></param>
    ''' <remarks></remarks>
    Private Sub CreateList(ByVal objListView As ListView, _
                           ByVal objAddressRangeList As DataObject.Device.AdminSetting.Network.Parameter.CFilteringAddressRangeList)

        ' Each call fully rebuilds the view, so it can be repeated on Load and on every
        ' ReviewSubItem.
        With (objListView)
            ' Redrawing is suspended until EndUpdate, so the rebuild is drawn once rather than
            ' once per column and row.
            .BeginUpdate()

            ' Clear removes columns as well as items. Without it, each later call would add a
            ' second pair of header columns.
            .Clear()

            .View = View.Details

            .MultiSelect = False


            '2009-12-17 --->>>
            .GridLines = True
            .CheckBoxes = False
            '2009-12-17 ---<<<

            .HideSelection = False
            .HeaderStyle = ColumnHeaderStyle.Nonclickable

            '2009-12-17 --->>>
            .FullRowSelect = True
            .HoverSelection = False
            '2009-12-17 ---<<<


            .Columns.Add(CResource.GetResource("ColumnName_Number", "", ""), 50, HorizontalAlignment.Left)
            .Columns.Add(CResource.GetResource("ColumnName_Value", "", ""), 200, HorizontalAlignment.Left)

            ' An empty range list leaves the loop unrun, and the view shows only its two headers.
            For intLoop As Integer = 0 To (objAddressRangeList.Count - 1)
                Dim objListViewItem As ListViewItem
                objListViewItem = New ListViewItem(objAddressRangeList.Item(intLoop).Index)
                objListViewItem.SubItems.Add(objAddressRangeList.Item(intLoop).StartAddress & _
                                             " - " & _
                                             objAddressRangeList.Item(intLoop).EndAddress)
                .Items.Add(objListViewItem)

            Next

            .EndUpdate()
        End With

    End Sub

    ''' <summary>
    ''' 画面情報を読み込み、表示する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReviewSubItem() As Device.Common.CEnumDefine.EEditFlag

        ' Only redraws from the current data and always reports NotEdit.
        Me.InitForm()

        Return Device.Common.CEnumDefine.EEditFlag.NotEdit

    End Function

    ''' <summary>
    ''' パネルを生成
    ''' </summary>
    ''' <param name="strNameResource">タイトル用名称リソースファイルID（アイコンファイルIDも兼ねる）</param>
    ''' <param name="intAutoConfigIndex"></param>
    ''' <param name="strAutoConfigName"></param>
    ''' <remarks></remarks>
    Private Sub CreateViewSubItem(ByVal strNameResource As String, _
                                  ByVal enmType As Common.CConst.TypeAdminSetting, _
                                  ByRef intListIndex As Common.CConst.TypeAdminSetting(), _
                                  Optional ByVal intAutoConfigIndex As Integer = -1, _
                                  Optional ByVal strAutoConfigName As String = "")

    End Sub

    ''' <summary>
    ''' 項目の表示値を取得する
    ''' </summary>
    ''' <param name="enmType"></param>
    ''' <param name="intAutoConfigIndex"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetDisplayValue(ByVal enmType As Common.CConst.TypeAdminSetting, _
                                     ByVal intAutoConfigIndex As Integer) As String

        Return ""

    End Function


#End Region 'メソッド

#Region "イベントハンドラ"

    Private Sub btnSelectTemplate_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectTemplate_AcsD.Click

        Dim FList As Template.FList = New Template.FList(MyBase.m_ParameterInfo, MyBase.m_DeviceInfo)
        If FList.ShowDialog = DialogResult.OK Then
            '選択されたテンプレートを適用
            With MyBase.m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting
                ' Replaces the whole IPFiltering setting with a copy of the selected template's
                ' data, so both lists and both enabled flags change together.
                .IPFiltering = FList.SelectedTemplate.Template.Copy
            End With
            ' Reports the change under ctlIPFiltering. The lists here are not rebuilt by this
            ' handler.
            myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIPFiltering, _
                                        MyBase.m_ParameterInfo, _
                                        MyBase.m_DeviceInfo)

        End If
        FList.Dispose()

    End Sub

    Private Sub bntAddTemplate_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntAddTemplate_Acs.Click

        ' Asks for the new template's name, and the template is built and saved only when the user
        ' presses OK.
        Dim FNameSetting As Template.FNameSetting = New Template.FNameSetting(MyBase.m_ParameterInfo, MyBase.m_DeviceInfo)
        If FNameSetting.ShowDialog = DialogResult.OK Then

            'テンプレートのインスタンスを生成
            Dim objTemplate As New InterfaceDefine.Template.CIPFilteringTemplate

            With objTemplate
                ' Marked as neither default nor system, so the new entry counts as a user
                ' template.
                .IsDefault = False
                .IsSystemTemplate = False
                ' Takes a copy of the current setting at the moment of saving.
                .Template = MyBase.m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting.IPFiltering.Copy
                .TemplateName = FNameSetting.SettingTemplateName
            End With

            'テンプレートをファイルに書き込み
            With MyBase.m_ParameterInfo.FDeviceView.GetTemplate
                ' The template is added to the shared template list, and Save then writes the
                ' whole list to its file.
                .IPFilteringTemplateList.Add(objTemplate)
                .Save()
            End With

        End If
        FNameSetting.Dispose()

    End Sub

#End Region 'イベントハンドラ

End Class
End Namespace
