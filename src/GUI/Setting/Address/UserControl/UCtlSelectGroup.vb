' Lets the user choose one group abbreviation entry and shows the chosen entry's display number,
' name, send-group name and icon. ObjectToGUI stores the parameter and device info, copies the
' device's group abbreviation collection and keeps the current display number. It then builds a
' ListView of entries that are registered, match the requested send-group type and are enabled for
' the device, and shows the current selection. That ListView is never shown here; the browse
' button passes it to a selection dialog and redisplays after OK. GUIToObject hands back the
' selected display number.
Option Explicit On
Option Strict On

Imports DRADEVIO.bt.psa.v2.DataObject.CDevice
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address.CAddressList
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter.CAddressInfo
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address.CAddressBook
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Namespace GUI.Setting.Address.UserControl
Public Class UCtlSelectGroup

    ' ユーザー選択中グループ
    Private mySelectGroupNo As String
    Private myDeviceInfo As DRADEVIO.bt.psa.v2.DataObject.CDevice
    Private myParameterInfo As CParameterInfo
    ''' <summary>
    ''' Holds the copy made in ObjectToGUI, so building the list and looking up the selection read a
    ''' snapshot that this control never writes back to the device data.
    ''' </summary>
    Private myGroupAbbrCollection As DRADEVIO.bt.psa.v2.DataObject.Device.Address.CGroupAbbrCollection
    ''' <summary>
    ''' Created in myInit but not added to this control. Its only use is as the data passed to
    ''' FSelectList. Each row's second column holds the display number, while its Tag holds
    ''' GroupAbbrNo.
    ''' </summary>
    Private myGroupAbbrList As ListView

    ' イメージインデックス
    Private Const IMAGE_INDEX_NO_ENTRY As Integer = 0
    Private Const IMAGE_INDEX_Box As Integer = 1
    Private Const IMAGE_INDEX_Fax As Integer = 2
    Private Const IMAGE_INDEX_Ftp As Integer = 3
    Private Const IMAGE_INDEX_Ifax As Integer = 4
    Private Const IMAGE_INDEX_Email As Integer = 5
    Private Const IMAGE_INDEX_Smb As Integer = 6
    ''' <summary>
    ''' GetImageIndex picks these two for the "Fax" and "Scan" send groups.
    ''' </summary>
    Private Const IMAGE_INDEX_GroupFax As Integer = 7
    Private Const IMAGE_INDEX_GroupScan As Integer = 8
    Private Const IMAGE_INDEX_ProgramFax As Integer = 9
    Private Const IMAGE_INDEX_ProgramScan As Integer = 10
    Private Const IMAGE_INDEX_DELETE As Integer = 11

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。
        myInit()
    End Sub

    ''' <summary>
    ''' 初期化処理(InitializeComponentの後で実行)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub myInit()
        ' Clears the selection until ObjectToGUI sets one.
        mySelectGroupNo = ""
        ' The list and its columns are created once here, so later calls to CreateListView only
        ' replace rows.
        myGroupAbbrList = New ListView
        '一覧初期化
        Call InitListView()
    End Sub

    ''' <summary>
    ''' 画面コントロールの初期処理を行う
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitControl()
        ' クラウドはタイトルが異なる
        lblTitleGroupNo.Text &= "*"
    End Sub

    ''' <summary>
    ''' 画面上の最新状態を押下されたボタンに応じた制限モードでメモリに反映回収を行う
    ''' GUI=>オブジェクト
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GUIToObject(ByRef strGroupAbbr As String)
        '選択中のグループNoを退避
        strGroupAbbr = mySelectGroupNo

    End Sub

    ''' <summary>
    ''' オブジェクトのデータ=>画面の初期表示
    ''' オブジェクト=>GUI
    ''' </summary>
    ''' <param name="objAddressInfo">表示データ</param>
    ''' <param name="objParameterInfo">ParameterInfo</param>
    ''' <param name="objDeviceInfo">CDevice</param>
    ''' <param name="enmSendGroupType">送信グループタイプ</param>
    ''' <remarks></remarks>
    Public Sub ObjectToGUI(ByVal objAddressInfo As DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter.CAddressInfo, _
                           ByVal objParameterInfo As CParameterInfo, _
                           ByVal objDeviceInfo As DRADEVIO.bt.psa.v2.DataObject.CDevice, _
                           ByVal enmSendGroupType As SendGroupType)
        ' 表示する
        mySelectGroupNo = objAddressInfo.DispGroupAbbrNo
        myParameterInfo = objParameterInfo
        myDeviceInfo = objDeviceInfo
        myGroupAbbrCollection = myDeviceInfo.DeviceData.Address.GroupAbbrCollection.Copy()

        ''' 画面表示前にリストを作成しておく
        Call CreateListView(enmSendGroupType)

        ' 表示データを設定する
        Call DispData()

    End Sub


    ''' <summary>
    ''' リストカラムの設定を行う.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitListView()
        With myGroupAbbrList
            ' Column order must match the subitems added in CreateListView: empty item text, then
            ' display number, name and send-group name.
            .Columns.Add(CResource.GetResource("ListColumn_Select", "", ""), _
                         80, HorizontalAlignment.Left)
            .Columns.Add(CResource.GetResource("ListColumn_GroupNo", "", ""), _
                         90, HorizontalAlignment.Left)
            .Columns.Add(CResource.GetResource("ListColumn_GroupName", "", ""), _
                         120, HorizontalAlignment.Left)
            ' A width of -2 auto-sizes the column to its header, and as the last column it fills
            ' the remaining width.
            .Columns.Add(CResource.GetResource("ListColumn_SendGroup", "", ""), _
                         -2, HorizontalAlignment.Left)
        End With
    End Sub

    ''' <summary>
    ''' リストビューの表示項目を作成する
    ''' </summary>
    ''' <param name="enmSendGroupType">送信グループタイプ</param>
    ''' <remarks></remarks>
    Private Sub CreateListView(ByVal enmSendGroupType As SendGroupType)
        Dim nIndex As Integer = -1  ' 再表示後に選択する行
        Dim nRowCount As Integer = 0    ' 追加した行数
        With myGroupAbbrList
            ' BeginUpdate and EndUpdate suppress redrawing while rows are rebuilt.
            .BeginUpdate()

            ' Clearing first lets repeated ObjectToGUI calls rebuild the list instead of appending
            ' duplicates. Removing the sorter keeps rows in collection order.
            .Items.Clear()
            .ListViewItemSorter = Nothing

            For Each oGroupAbbr As DRADEVIO.bt.psa.v2.DataObject.Device.Address.CGroupAbbr In myGroupAbbrCollection
                If IsView(oGroupAbbr, enmSendGroupType) = True Then
                    'アイテム追加
                    Dim itmGroup As ListViewItem = .Items.Add("")
                    With itmGroup
                        .SubItems.Add(oGroupAbbr.DispGroupAbbrNo)
                        .SubItems.Add(oGroupAbbr.Name)
                        .SubItems.Add(myParameterInfo.GetSendGroupName(oGroupAbbr.SendGroup))
                        ' The Tag keeps the internal GroupAbbrNo, while the visible column shows
                        ' DispGroupAbbrNo.
                        .Tag = oGroupAbbr.GroupAbbrNo
                    End With

                    '２重起動を考慮し、リストの行数をカウントして追加した行数と比べて整合性を保つ
                    nRowCount += 1

                End If
            Next
            .EndUpdate()
        End With
    End Sub

    ''' <summary>
    ''' 該当のグループ見出し番号が選択可能かどうかの判定
    ''' </summary>
    ''' <param name="objGroupAbbr">判定対象</param>
    ''' <param name="enmSendGroupType">送信グループタイプ</param>
    ''' <returns>判定結果</returns>
    ''' <remarks></remarks>
    Private Function IsView(ByVal objGroupAbbr As DRADEVIO.bt.psa.v2.DataObject.Device.Address.CGroupAbbr, _
                                ByVal enmSendGroupType As SendGroupType) As Boolean
        ' AndAlso short-circuits, so the send-group type and enable checks run only for entries
        ' where IsEntry is true. An entry is listed only if all three conditions hold.
        Return ((objGroupAbbr.IsEntry()) AndAlso (objGroupAbbr.WhatIsMySendGroup = enmSendGroupType AndAlso myParameterInfo.IsEnableSendGroup(myDeviceInfo, objGroupAbbr.SendGroup)))
    End Function

    ''' <summary>
    ''' シートデータをGUIに表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DispData()

        ' テキストボックス系
        lblGroupNo.Text = ""
        ' Labels are cleared first, so if no entry matches the selection they stay blank and the
        ' image index stays 0, which is IMAGE_INDEX_NO_ENTRY.
        lblGroupName.Text = ""
        lblSendGroup.Text = ""
        Me.lblSendGroupImage.ImageIndex = 0 'イメージ
        ' 宛先選択画面を使用する場合には、リストは表示しない
        For Each item As DRADEVIO.bt.psa.v2.DataObject.Device.Address.CGroupAbbr In myGroupAbbrCollection
            ' Matches on the display number across the whole copied collection, not only the
            ' filtered rows, and the first match wins.
            If item.DispGroupAbbrNo = mySelectGroupNo Then
                lblGroupNo.Text = item.DispGroupAbbrNo
                lblGroupName.Text = item.Name
                lblSendGroup.Text = myParameterInfo.GetSendGroupName(item.SendGroup)
                Me.lblSendGroupImage.ImageIndex = GetImageIndex(item) 'イメージ

                Exit For
            End If
        Next

        ' 参照ボタンへフォーカス
        btnBrowse_AcsD.Focus()
    End Sub

    ''' <summary>
    ''' 送信先種別のイメージインデックスを返す
    ''' </summary>
    ''' <returns>イメージインデックス</returns>
    ''' <remarks></remarks>
    Private Function GetImageIndex(ByVal objGroupAbbr As DRADEVIO.bt.psa.v2.DataObject.Device.Address.CGroupAbbr) As Integer
        Dim nImageIndex As Integer = 0

        With objGroupAbbr
            ' EditFlag is checked before SendGroup. An entry flagged Delete gets 11 whatever its
            ' group. Otherwise SendGroup "Fax" gives 7, "Scan" gives 8 and any other string gives
            ' 0.
            Select Case .EditFlag
                Case EEditFlag.NotOverWrite
                    nImageIndex = IMAGE_INDEX_NO_ENTRY
                Case EEditFlag.Delete
                    nImageIndex = IMAGE_INDEX_DELETE
                Case Else
                    ' Under the default binary compare this match is case-sensitive, so "fax"
                    ' falls to Case Else.
                    Select Case .SendGroup
                        Case "Scan"
                            nImageIndex = IMAGE_INDEX_GroupScan
                        Case "Fax"
                            nImageIndex = IMAGE_INDEX_GroupFax
                        Case Else
                            nImageIndex = IMAGE_INDEX_NO_ENTRY
                    End Select
            End Select
        End With

        Return nImageIndex
    End Function

    ''' <summary>
    ''' 参照ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnBrowse_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse_AcsD.Click

        ' 選択画面生成
        Dim dlg As New FSelectList(Me.ParentForm, myParameterInfo, myDeviceInfo, Me.myGroupAbbrList, _
                                   "TreeItem_GroupSetting", FSelectList.DataType.SelectGroup)

        ' The dialog receives the hidden list and the current display number so it can preselect
        ' that row.
        With dlg
            ' 現在選択中のIDを設定
            .SelectedID = mySelectGroupNo

            ' The selection and labels change only on OK; cancelling leaves both as they were.
            If .ShowDialog() = DialogResult.OK Then
                mySelectGroupNo = .SelectedID   ' 選択されたIDを設定
                Call DispData()
            End If
        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        dlg.Dispose()
    End Sub

End Class
End Namespace
