' Shows the device's user setting templates in a list so one can be chosen as a starting point.
' The constructor stores the parameters, styles the form and builds the columns. The Load event
' fills one row per entry of UserTemplateList, marks the default with "*" and preselects it. Each
' row's Tag keeps its position in that list. OK maps the selected Tag back to the list and exposes
' a copy through SelectedTemplate; the caller reads it after the dialog returns OK.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl

Namespace GUI.Setting.Authentication.User.Template
''' <summary>
''' テンプレート設定一覧
''' </summary>
Public Class FList
    ''' <summary>車内番号列</summary>
    Private Const SUBITEM_NUMBER As Integer = 0
    ''' <summary>テンプレート名列</summary>
    Private Const SUBITEM_NAME As Integer = 1
    ''' <summary>印字許可列</summary>
    Private Const SUBITEM_PRINT_ENABLED As Integer = 2
    ''' <summary>使用制限管理列</summary>
    Private Const SUBITEM_LIMIT_MANAGE As Integer = 3
    ''' <summary>パラメータ</summary>
    Private myParameterInfo As CParameterInfo
    ''' <summary>デバイス情報</summary>
    Private myDeviceInfo As DataObject.CDevice
    ''' <summary>MessageBox</summary>
    Private myMessageBox As CMessageBox
    ''' <summary>ListViewのコラム情報</summary>
    Private myListColumnCollection As CListView.CListColumnCollection
    ''' <summary>選択したテンプレート</summary>
    Private myTemplate As InterfaceDefine.Template.CUserSettingTemplate

    Private LIMIT_MANAGE_TOTAL As String
    Private LIMIT_MANAGE_BW_COLOR As String
    Private LIMIT_MANAGE_COLOR As String
    Private LIMIT_MANAGE_BW As String
    Private LIMIT_MANAGE_NOTHING As String

    ''' <summary>選択したテンプレート</summary>
    Public ReadOnly Property SelectedTemplate() As InterfaceDefine.Template.CUserSettingTemplate
        Get
            ' Stays Nothing unless OK was clicked, so callers should check DialogResult before
            ' using it.
            Return myTemplate
        End Get
    End Property
    ''' <summary>
    ''' コンストラクタ。
    ''' </summary>
    Public Sub New(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DataObject.CDevice)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        myInit(_ParameterInfo, _DeviceInfo)

    End Sub

    ''' <summary>初期化</summary>
    Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DataObject.CDevice)
        myParameterInfo = _ParameterInfo
        myDeviceInfo = _DeviceInfo
        myMessageBox = New CMessageBox(myParameterInfo.MessageBoxTitle)
        ' Cleared here so a dialog closed by Cancel or Alt+F4 reports no template.
        myTemplate = Nothing
        CFormUtility.SetFormStyle(Me, CFormUtility.FormSizeType.Size_600_440, btnOK, btnCancel, Nothing, ttlSelectAuthMode, hlpSelectAuthMode, myParameterInfo.HelpFolderPath, True, False, True)
        InitListView()
        LIMIT_MANAGE_TOTAL = ""
        LIMIT_MANAGE_BW_COLOR = ""
        LIMIT_MANAGE_COLOR = ""
        LIMIT_MANAGE_BW = ""
        LIMIT_MANAGE_NOTHING = ""
    End Sub

    ''' <summary>ListViewの初期化</summary>
    Private Sub InitListView()
        ' The column definitions must exist before ResetListColumns walks the collection.
        CreateListColumns()
        CFormUtility.SetListViewStyle(lstAuthTemplate, Nothing, Nothing, False)
        ResetListColumns()
    End Sub

    ''' <summary>ListViewのコラム情報を作成</summary>
    Private Sub CreateListColumns()
        myListColumnCollection = New CListView.CListColumnCollection
        With myListColumnCollection
            ' The SUBITEM_ constants give each column's position, matching the order in which
            ' DispList adds the number text and then three subitems.
            .Add(New CListView.CListColumn(SUBITEM_NUMBER, CResource.GetResource("ListColumn_No", "", ""), 40, HorizontalAlignment.Center, True))
            .Add(New CListView.CListColumn(SUBITEM_NAME, CResource.GetResource("ListColumn_TemplateName", "", ""), -2, HorizontalAlignment.Left, True))
            .Add(New CListView.CListColumn(SUBITEM_PRINT_ENABLED, CResource.GetResource("ListColumn_FunctionSetting", "", ""), 170, HorizontalAlignment.Left, True))
            .Add(New CListView.CListColumn(SUBITEM_LIMIT_MANAGE, CResource.GetResource("ListColumn_LimitOn", "", ""), 170, HorizontalAlignment.Left, True))
        End With
    End Sub

    ''' <summary>ListViewのコラムを再設定</summary>
    Private Sub ResetListColumns()
        Dim objColumn As CListView.CListColumn
        With lstAuthTemplate
            ' ListView.Clear removes columns as well as items, so every column is rebuilt from
            ' myListColumnCollection.
            .Clear()
            For Each objColumn In myListColumnCollection
                objColumn.AddColumn(.Columns)
            Next
        End With
    End Sub

    ''' <summary>OKボタン押下</summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' SelectedItems(0) needs a selection; SetEnabledButtons disables OK when none exists, and
        ' PerformClick from a double-click does nothing on a disabled button. The Tag is the
        ' zero-based list position written by DispList.
        Dim intIndex As Integer = CInt(lstAuthTemplate.SelectedItems(0).Tag)
        ' GetTemplate() is read again here, so the index is right only while the list keeps the
        ' order it had when DispList ran.
        myTemplate = myParameterInfo.FDeviceView.GetTemplate().UserTemplateList(intIndex).Copy()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>キャンセルボタン押下</summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>フォームロード</summary>
    Private Sub FList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DispList()
    End Sub

    ''' <summary>テンプレート一覧を表示</summary>
    Private Sub DispList()
        ' -1 means no entry is flagged as default, so nothing is preselected.
        Dim intDefault As Integer = -1
        Dim intIndex As Integer = 0
        Dim strNumber As String
        Dim objItem As ListViewItem
        Dim objTemplate As InterfaceDefine.Template.CUserSettingTemplate

        With lstAuthTemplate
            .BeginUpdate()
            .Items.Clear()
            ' With no sorter, rows keep insertion order, so row position, Tag and list position
            ' agree and Items(intDefault) is the default row.
            .ListViewItemSorter = Nothing
            If myParameterInfo.FDeviceView.GetTemplate().UserTemplateList IsNot Nothing Then
                For Each objTemplate In myParameterInfo.FDeviceView.GetTemplate().UserTemplateList
                    ' Numbers are one-based. For example, if the third entry is the default, its
                    ' row shows "3*", its Tag is "2" and intDefault becomes 2.
                    strNumber = (intIndex + 1).ToString()
                    If objTemplate.IsDefault Then
                        strNumber &= "*"
                        ' If several entries are flagged default, the last one wins.
                        intDefault = intIndex
                    End If
                    objItem = .Items.Add(strNumber)
                    With objItem
                        .SubItems.Add(objTemplate.TemplateName)
                        .SubItems.Add(myParameterInfo.GetUserPrintEnabled(objTemplate.Template.AuthUserSetting))
                        .SubItems.Add(myParameterInfo.GetLimitManage(objTemplate.Template.AuthUserSetting.TotalPrint, objTemplate.Template.AuthUserSetting.ColorPrint, objTemplate.Template.AuthUserSetting.BwPrint))
                        .Tag = intIndex.ToString()
                    End With
                    intIndex += 1
                Next
            End If
            .EndUpdate()
            ' Selecting after EndUpdate raises SelectedIndexChanged, which enables OK.
            If intDefault <> -1 Then
                .Items(intDefault).Selected = True
            End If
        End With
        ' Also covers an empty list or a list with no default, where OK stays disabled until the
        ' user picks a row.
        SetEnabledButtons()
    End Sub

    ''' <summary>ボタンの有効/無効を設定</summary>
    Private Sub SetEnabledButtons()
        If lstAuthTemplate.SelectedItems.Count = 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End Sub

    Private Sub lstAuthTemplate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAuthTemplate.SelectedIndexChanged
        SetEnabledButtons()
    End Sub

    Private Sub lstAuthTemplate_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAuthTemplate.DoubleClick
        ' A double-click takes the same path as OK.
        btnOK.PerformClick()
    End Sub

    Private Sub FList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Alt+F4 goes through the Cancel handler so DialogResult becomes Cancel.
        If e.Alt AndAlso e.KeyCode = Keys.F4 Then
            btnCancel.PerformClick()
        End If
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        CFormUtility.DoShowHelp(Me, hlpSelectAuthMode)
    End Sub
End Class
End Namespace
