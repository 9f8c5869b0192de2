' Shows a device's boxes in a sortable list view and the total box count in a label. The
' constructor runs the designer setup and then myInit, which styles the form, builds the columns
' from the parameter info's box column settings, fixes a sort mode for each column and reads the
' unit text. On Load, DispListView fills rows from the device's user box list and sorts them, then
' DispEntryCount writes the total of user, bulletin board and relay boxes. The count label's
' designer text is read in myInit as the unit suffix, so myInit must run before DispEntryCount
' overwrites that label.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.MdiChild.BoxInfo
Public Class MfpBoxInfo
  Inherits AbstractMfpView

#Region "Member definition"
  ''' <summary>
  ''' One sort mode per list column, handed to a new comparer in DoSort; index 0 compares
  ''' numerically and indexes 1 to 3 compare as strings.
  ''' </summary>
  Private myColumnModes As DRADEVIO.bt.psa.v2.Library.GUI.ListViewLibrary.CListViewComparer.EComparerMode()

  ''' <summary>
  ''' A space plus the count label's initial text, captured before the label is overwritten and
  ''' later written after the count.
  ''' </summary>
  Private myItemUnit As String
  Private mySpltUnit As String
#End Region

#Region "Constructor/Destructor"
  Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, ByVal _DeviceInfo As CDevice, ByVal _ParameterInfo As CParameterInfo)
    MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

    ' この呼び出しは、Windows フォーム デザイナで必要です。
    InitializeComponent()

    ' InitializeComponent() 呼び出しの後で初期化を追加します。

    Call myInit()
  End Sub
#End Region

#Region "Internal procedure"
  Private Sub myInit()
    '初期設定
    Call CFormUtility.SetControlStyle(Me, Me.ToolTip1)

    'ListView初期化
    Call InitListView()

    '単位を設定する
    Me.myItemUnit = Space(1) & Me.lblBoxItemCount.Text
    Me.mySpltUnit = Space(1) & "/" & Space(1)
  End Sub

  '   <M> InitListView </M>
  Private Sub InitListView()

    Call CFormUtility.SetListViewStyle(lstBox, Nothing, Nothing, True)
    'カラム設定
    Call CBox.ResetListColumns(Me.m_ParameterInfo.BoxListColumn, lstBox)

    '対象リストのソートモードを設定(昇順)
    Me.myColumnModes = New DRADEVIO.bt.psa.v2.Library.GUI.ListViewLibrary.CListViewComparer.EComparerMode(3) {}
    Me.myColumnModes(0) = DRADEVIO.bt.psa.v2.Library.GUI.ListViewLibrary.CListViewComparer.EComparerMode.Numeric 'No
    Me.myColumnModes(1) = DRADEVIO.bt.psa.v2.Library.GUI.ListViewLibrary.CListViewComparer.EComparerMode.StringCompare '名前
    Me.myColumnModes(2) = DRADEVIO.bt.psa.v2.Library.GUI.ListViewLibrary.CListViewComparer.EComparerMode.StringCompare '属性
    Me.myColumnModes(3) = DRADEVIO.bt.psa.v2.Library.GUI.ListViewLibrary.CListViewComparer.EComparerMode.StringCompare 'オーナー

  End Sub

  ''' <summary>
  ''' ユーザーボックス件数取得。
  ''' </summary>
  ''' <returns>ユーザーボックス件数</returns>
  Private Function UserBoxCount() As Integer
    ' Each count and object accessor reads the device box data at call time, so results follow the
    ' current lists rather than a copy held by the form.
    Return Me.m_DeviceInfo.DeviceData.DeviceBox.UserBoxList.Count
  End Function

  ''' <summary>
  ''' 掲示板ボックス件数取得。
  ''' </summary>
  ''' <returns>掲示板ボックス件数</returns>
  Private Function BulletinBoardBoxCount() As Integer
    Return Me.m_DeviceInfo.DeviceData.DeviceBox.BulletinBoardBoxList.Count
  End Function

  ''' <summary>
  ''' 中継ボックス件数取得。
  ''' </summary>
  ''' <returns>中継ボックス件数</returns>
  Private Function RelayBoxCount() As Integer
    Return Me.m_DeviceInfo.DeviceData.DeviceBox.RelayBoxList.Count
  End Function

  ''' <summary>
  ''' ユーザーボックスオブジェクト取得。
  ''' </summary>
  ''' <param name="intIndex">インデックス</param>
  ''' <returns>オブジェクト</returns>
  Private Function UserBoxObject(ByVal intIndex As Integer) As DataObject.Device.Box.CBoxInfo
    ' intIndex is a zero-based position in the user box list; DispListView only passes values from
    ' 0 to UserBoxCount - 1.
    Return Me.m_DeviceInfo.DeviceData.DeviceBox.UserBoxList(intIndex)
  End Function

  ''' <summary>
  ''' 掲示板ボックスオブジェクト取得。
  ''' </summary>
  ''' <param name="intIndex">インデックス</param>
  ''' <returns>オブジェクト</returns>
  Private Function BulletinBoardBoxObject(ByVal intIndex As Integer) As DataObject.Device.Box.CBoxInfo
    Return Me.m_DeviceInfo.DeviceData.DeviceBox.BulletinBoardBoxList(intIndex)
  End Function

  ''' <summary>
  ''' 中継ボックスオブジェクト取得。
  ''' </summary>
  ''' <param name="intIndex">インデックス</param>
  ''' <returns>オブジェクト</returns>
  Private Function RelayBoxObject(ByVal intIndex As Integer) As DataObject.Device.Box.CBoxInfo
    Return Me.m_DeviceInfo.DeviceData.DeviceBox.RelayBoxList(intIndex)
  End Function

  '   <M> DispListView </M>
  ''' <summary>
  ''' リストビュー表示
  ''' </summary>
  Private Sub DispListView()
    Me.Cursor = Cursors.WaitCursor
    Dim colIndex As Integer
    Dim intIndex As Integer
    Dim objItem As ListViewItem

    With Me.lstBox
      .BeginUpdate()
      .Items.Clear()
      ' Removing the sorter stops the list from re-sorting on every Add during the fill; DoSort
      ' installs a fresh comparer once all rows exist.
      .ListViewItemSorter = Nothing

      If Me.UserBoxCount > 0 Then
        For intIndex = 0 To Me.UserBoxCount - 1
          ' The first cell always holds the box ID; the loop below starts at setting index 1 and
          ' adds a subitem only for columns flagged visible, so hidden settings leave no empty
          ' cell.
          objItem = .Items.Add(Me.GetItemData(Me.UserBoxObject(intIndex), CBox.SUBITEM_BOX_ID))
          With objItem
            For colIndex = 1 To Me.m_ParameterInfo.BoxListColumn.Count - 1
              If Me.m_ParameterInfo.BoxListColumn.Item(colIndex).ColumnVisible <> False Then
                .SubItems.Add(Me.GetItemData(Me.UserBoxObject(intIndex), Me.m_ParameterInfo.BoxListColumn.Item(colIndex).ItemNo))
              End If
            Next
            ' Tag keeps the row's index into the user box list, which still identifies the box
            ' after sorting reorders the rows.
            .Tag = intIndex
          End With
        Next
      End If

      .EndUpdate()
    End With

    ' Sorting runs after EndUpdate, on the finished set of rows.
    Call Me.DoSort()
    Me.Cursor = Cursors.Default
  End Sub

  ''' <summary>
  ''' Maps a column item number to the box's text; unknown item numbers give an empty string, and
  ''' the attribute code is turned into display text by the parameter info.
  ''' </summary>
  Private Function GetItemData(ByVal objDeviceInfo As DataObject.Device.Box.CBoxInfo, ByVal intItemNo As Integer) As String
    With objDeviceInfo
      Select Case intItemNo
        Case CBox.SUBITEM_BOX_ID
          Return .BoxID
        Case CBox.SUBITEM_BOX_NAME
          Return .ComInf.BoxName
        Case CBox.SUBITEM_BOX_ATTRIBUTE
          Return Me.m_ParameterInfo.GetBoxAttribute(.ComInf.BoxAttribute.Attribute)
        Case CBox.SUBITEM_OWNER
          Return .CreateInf.UserName
        Case Else
          Return ""
      End Select
    End With
  End Function

#End Region

#Region "Event handler"

  Private Sub MfpBoxInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Call DispListView()

    ' Runs after the list fill; the count comes from the data lists, not from the rows shown.
    Call DispEntryCount()
  End Sub

  Private Sub DoSort()
    With Me.lstBox
      .ListViewItemSorter = New DRADEVIO.bt.psa.v2.Library.GUI.ListViewLibrary.CListViewComparer(Me.myColumnModes)
      .Sort()
    End With
  End Sub

  Private Sub MfpBoxInfo_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles Me.SizeChanged
  End Sub

  Private Sub DispEntryCount()
    ' Adds the user, bulletin board and relay box counts, while the list shows user boxes alone;
    ' for example, counts 5, 2 and 0 give "7 / 1000" followed by the unit text.
    Me.lblBoxItemCount.Text = (Me.UserBoxCount + Me.BulletinBoardBoxCount + Me.RelayBoxCount).ToString & _
    Me.mySpltUnit & CStr(1000) & Me.myItemUnit
  End Sub

#End Region


End Class
End Namespace
