' Shows a modal dialog that lists the device view's track-setting templates and hands back the one
' the user picks. On Load, DispList fills the list view with one row per template, numbered from
' 1, and adds an asterisk to the default template's number and preselects that row. Each row's Tag
' holds its list index. OK is enabled only while a row is selected. OK reads the Tag back, fetches
' the template at that index into SelectedTemplate and closes with DialogResult.OK. Double-click
' acts as OK, while Cancel and Alt+F4 close with DialogResult.Cancel.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.DataObject.Message
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.Template

Namespace GUI.Setting.Authentication.Track.Template
Public Class FList
    Inherits System.Windows.Forms.Form

#Region "定数定義"
    ''' <summary>
    ''' リスト項目番号
    ''' </summary>
    Private Const SUBITEM_NUMBER As Integer = 0
    ''' <summary>
    ''' サブ項目位置
    ''' </summary>
    Private Const SUBITEM_NAME As Integer = 1

    ''' <summary>
    ''' Column index of the function-setting summary, filled from GetTrackPrintEnabled.
    ''' </summary>
    Private Const SUBITEM_PRINT_ENABLED As Integer = 2

    ''' <summary>
    ''' Column index of the limit summary, filled from GetLimitManage.
    ''' </summary>
    Private Const SUBITEM_LIMIT_MANAGE As Integer = 3

#End Region


#Region "内部変数定義"

    Private myParameterInfo As CParameterInfo
    Private myDeviceInfo As CDevice
    Private myMessageBox As CMessageBox


    Private myListColumnCollection As CListColumnCollection
    ''' <summary>
    ''' Stays Nothing until OK is clicked, so callers that read SelectedTemplate after a cancel get
    ''' Nothing.
    ''' </summary>
    Private myTemplate As CTrackSettingTemplate
#End Region

    Private LIMIT_MANAGE_TOTAL As String
    Private LIMIT_MANAGE_BW_COLOR As String
    Private LIMIT_MANAGE_COLOR As String
    Private LIMIT_MANAGE_BW As String
    Private LIMIT_MANAGE_NOTHING As String


    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As CDevice)
        ' myInit must run after InitializeComponent, because it styles btnOK, btnCancel and
        ' lstAuthTemplate, which the designer creates.
        Call MyBase.New()

        '               この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '               InitializeComponent() 呼び出しの後で初期化を追加します。

        Call myInit(_ParameterInfo, _DeviceInfo)
    End Sub

#Region "プロパティ"
    ''' <summary>
    ''' Returns Nothing unless btnOK_Click has run and set a template.
    ''' </summary>
    Public ReadOnly Property SelectedTemplate() As CTrackSettingTemplate
        Get
            Return (myTemplate)
        End Get
    End Property
#End Region

#Region "メソッド"

    ''' <summary>
    ''' フォームの初期処理を行います
    ''' </summary>
    Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As CDevice)
        myParameterInfo = _ParameterInfo
        myDeviceInfo = _DeviceInfo
        myMessageBox = New CMessageBox(myParameterInfo.MessageBoxTitle)
        ' Cleared so a dialog closed without OK reports no selection.
        myTemplate = Nothing

        Call CFormUtility.SetFormStyle(Me, CFormUtility.FormSizeType.Size_600_440, btnOK, btnCancel, Nothing, _
                                        ttlSelectAuthMode, hlpSelectAuthMode, myParameterInfo.HelpFolderPath, True, False, True)

        ' Columns are built here in the constructor, so they already exist when the Load handler
        ' adds rows and subitems.
        Call InitListView()

        LIMIT_MANAGE_TOTAL = ""
        LIMIT_MANAGE_BW_COLOR = ""
        LIMIT_MANAGE_COLOR = ""
        LIMIT_MANAGE_BW = ""
        LIMIT_MANAGE_NOTHING = ""

    End Sub

    ''' <summary>
    ''' リストビューの初期処理を行います
    ''' </summary>
    Private Sub InitListView()
        Call CreateListColumns()
        Call CFormUtility.SetListViewStyle(lstAuthTemplate, Nothing, Nothing, False)
        Call ResetListColumns()
    End Sub

    ''' <summary>
    ''' リストカラムコレクション生成処理を行います
    ''' </summary>
    Private Sub CreateListColumns()
        myListColumnCollection = New CListColumnCollection

        With myListColumnCollection

            Call .Add(New CListColumn(SUBITEM_NUMBER, CResource.GetResource("ListColumn_No"), 40, HorizontalAlignment.Center))
            Call .Add(New CListColumn(SUBITEM_NAME, CResource.GetResource("ListColumn_TemplateName"), -2, HorizontalAlignment.Left))
            Call .Add(New CListColumn(SUBITEM_PRINT_ENABLED, CResource.GetResource("ListColumn_FunctionSetting"), 170, HorizontalAlignment.Left))
            Call .Add(New CListColumn(SUBITEM_LIMIT_MANAGE, CResource.GetResource("ListColumn_LimitOn"), 170, HorizontalAlignment.Left))

        End With
    End Sub

    ''' <summary>
    ''' テンプレートリストのカラムを再設定します
    ''' </summary>
    Private Sub ResetListColumns()
        Dim lstView As ListView
        Dim listColumn As CListColumn

        lstView = lstAuthTemplate

        With lstView
            ' Clear removes both items and columns. Columns are then re-added in collection order,
            ' which must match the SUBITEM_ constants and the order in which DispList adds
            ' subitems.
            .Clear()

            For Each listColumn In myListColumnCollection
                listColumn.AddColumn(.Columns)
            Next listColumn
        End With
    End Sub


    ''' <summary>
    ''' OKボタンをクリックしたとき、
    ''' 選択されているテンプレートをコピーし、格納します
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' The Tag holds the row's list index as a string, so the third row ("3") carries "2" and
        ' gives index 2. SelectedItems(0) needs a selection, which is why OK is disabled without
        ' one.
        Dim selectIndex As Integer = CInt(Me.lstAuthTemplate.SelectedItems(0).Tag)

        ' The index is only valid while the device view's list is unchanged since DispList ran.
        myTemplate = myParameterInfo.FDeviceView.GetTemplate().TrackTemplateList(selectIndex).Copy()

        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub FList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ロード時にリスト表示
        Me.DispList()
    End Sub

    ''' <summary>
    ''' テンプレートリストを表示します
    ''' </summary>
    Private Sub DispList()
        Dim defaultItemIndex As Integer = -1
        Dim itemIndex As Integer = 0
        Dim lstView As ListView
        Dim item As ListViewItem
        Dim strNum As String
        Dim template As CTrackSettingTemplate

        lstView = lstAuthTemplate
        With lstView
            .BeginUpdate()
            .Items.Clear()
            ' Removing the sorter keeps rows in list order, so a row's position equals its Tag
            ' index, which the preselection by defaultItemIndex relies on.
            .ListViewItemSorter = Nothing

            If myParameterInfo.FDeviceView.GetTemplate().TrackTemplateList IsNot Nothing Then
                For Each template In myParameterInfo.FDeviceView.GetTemplate().TrackTemplateList
                    strNum = (itemIndex + 1).ToString()
                    ' If the default template is second in the list, its row shows "2*" and
                    ' defaultItemIndex becomes 1.
                    If template.IsDefault Then
                        strNum += "*"
                        defaultItemIndex = itemIndex
                    End If

                    ' リストの値を取得する
                    item = .Items.Add(strNum)
                    With item
                        .SubItems.Add(template.TemplateName)
                        ' Subitems are added in column order: name, then function setting, then
                        ' limit.
                        .SubItems.Add(myParameterInfo.GetTrackPrintEnabled(template.Template.TrackSetting))
                        .SubItems.Add(myParameterInfo.GetLimitManage(template.Template.TrackSetting.TotalPrint, template.Template.TrackSetting.ColorPrint, template.Template.TrackSetting.BwPrint))
                        ' タグにリストID(配列インデックス)を設定
                        .Tag = itemIndex.ToString()
                    End With

                    itemIndex += 1
                Next
            End If

            .EndUpdate()

            ' The default row is selected after EndUpdate. A list with no default template opens
            ' with nothing selected.
            If defaultItemIndex <> -1 Then
                .Items(defaultItemIndex).Selected = True
            End If
        End With
        ' Called directly because with no default row no selection event fires, and OK must still
        ' start disabled.
        Me.SetEnabledButtons()
    End Sub

    ''' <summary>
    ''' ボタンの制御を行います
    ''' </summary>
    Private Sub SetEnabledButtons()
        If Me.lstAuthTemplate.SelectedItems.Count = 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End Sub

    Private Sub lstAuthTemplate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAuthTemplate.SelectedIndexChanged
        SetEnabledButtons()
    End Sub

    Private Sub lstAuthTemplate_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAuthTemplate.DoubleClick
        ' Going through PerformClick means a double-click has no effect while OK is disabled, so
        ' btnOK_Click never runs without a selection.
        btnOK.PerformClick()
    End Sub

    Private Sub FList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' キー制御
        If e.Alt AndAlso e.KeyCode = Keys.F4 Then
            ' Routes Alt+F4 through the Cancel button so it closes with DialogResult.Cancel.
            Me.btnCancel.PerformClick()
            Exit Sub
        End If
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        ' Opens the help for the topic given by hlpSelectAuthMode, the same one passed to
        ' SetFormStyle in myInit.
        Call CFormUtility.DoShowHelp(Me, hlpSelectAuthMode)
    End Sub
#End Region
End Class
End Namespace
