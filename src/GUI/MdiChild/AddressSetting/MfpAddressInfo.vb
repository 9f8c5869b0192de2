Option Explicit On
Option Strict On

Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

Namespace GUI.MdiChild.AddressSetting
    ''' <summary>
    ''' アドレス帳情報画面：短縮ダイヤル・グループ・プログラムキーの登録件数を表示する
    ''' </summary>
    Public Class MfpAddressInfo
        Inherits AbstractMfpView

        ''' <summary>
        ''' Sets up a two-column list whose columns come from CreateBasicListColumns; no context
        ''' menu or image list is attached.
        ''' </summary>
        Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, ByVal _DeviceInfo As CDevice, ByVal _ParameterInfo As CParameterInfo)
            MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

            InitializeComponent()
            Library.CFormUtility.SetControlStyle(Me, ToolTip1)
            Library.CFormUtility.SetListViewStyle(lstAddressInfo, Nothing, Nothing, False)
            Utility.CDeviceBasicInfo.ResetListColumns(Utility.CDeviceBasicInfo.CreateBasicListColumns(), lstAddressInfo)
        End Sub

        Private Sub MfpAddressInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' Counts are filled in on load; DispData is public, so they can be shown again after
            ' changes.
            DispData()
        End Sub

        ''' <summary>
        ''' 各一覧の「登録件数 / 全件数」を表示し直す
        ''' </summary>
        Public Sub DispData()
            Dim intEntry As Integer
            Dim intEmpty As Integer
            Dim intError As Integer

            lstAddressInfo.BeginUpdate()
            lstAddressInfo.Items.Clear()
            With m_DeviceInfo.DeviceData.Address
                ' The three DataCount calls reuse the same variables, and each call overwrites the
                ' previous result before its AddRow. Only the registered count is shown; the empty
                ' and error counts go unused.
                Utility.CAbbr.DataCount(.AbbrCollection, intEntry, intEmpty, intError)
                AddRow(CParameterInfo.TreeItem_AddressSetting, intEntry, .AbbrCollection.Count)
                Utility.CGroupAbbr.DataCount(.GroupAbbrCollection, intEntry, intEmpty, intError)
                AddRow(CParameterInfo.TreeItem_GroupSetting, intEntry, .GroupAbbrCollection.Count)
                Utility.CProgramKey.DataCount(.ProgramKeyCollection, intEntry, intEmpty, intError)
                AddRow(CParameterInfo.TreeItem_ProgramKeySetting, intEntry, .ProgramKeyCollection.Count)
            End With
            lstAddressInfo.EndUpdate()
        End Sub

        Private Sub AddRow(ByVal intTreeItem As Integer, ByVal intEntryCount As Integer, ByVal intAllCount As Integer)
            ' The row title is the function name for the tree item. The second cell reads, for
            ' example, "5 / 50" for 5 registered entries out of 50 slots.
            Dim objItem As ListViewItem = lstAddressInfo.Items.Add(m_ParameterInfo.FunctionStringArray(intTreeItem))
            objItem.SubItems.Add(intEntryCount.ToString + " / " + intAllCount.ToString)
        End Sub

    End Class
End Namespace
