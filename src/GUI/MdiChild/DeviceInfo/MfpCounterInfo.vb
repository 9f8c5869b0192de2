' Fills a four-column list view with a device's counter values, grouped as main totals, copy,
' print and scan/fax counters, and per-size counters. The constructor builds the columns and
' stretches the last column to the remaining width, and Load then calls updateDisplay, which
' appends every row. Within each group, the group label appears only on its first row and is blank
' on the rest. Per-function rows appear only for values of zero or more. Display texts come from
' resources whose keys are built from enum member names or from size and paper codes.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.MdiChild.DeviceInfo
Public Class MfpCounterInfo
  Inherits AbstractMfpView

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

    'リストビュー設定
    Call CFormUtility.SetListViewStyle(lstCounter, Nothing, Nothing, False)
    Call CDeviceCounterInfo.ResetListColumns(Me.m_ParameterInfo.DeviceCounterInfoColumn, lstCounter)

    'タイトルは右にくっつける
    Dim intColWidth As Integer = 0
    Dim intIx As Integer
    ' Adds up the widths of all columns except the last, plus 6 per column; for example, a
    ' 400-wide list with columns of 100, 80 and 60 before the last gives 400 - 258 = 142 for the
    ' last column.
    For intIx = 0 To Me.lstCounter.Columns.Count - 2
      intColWidth += (Me.lstCounter.Columns(intIx).Width + 6)
    Next
    Dim intWidth As Integer = (Me.lstCounter.Width - intColWidth)
    ' A narrow list or wide columns can make the remainder small or negative, so the last column
    ' is kept at least 20 wide.
    If intWidth < 20 Then
      intWidth = 20
    Else
    End If
    Me.lstCounter.Columns(Me.lstCounter.Columns.Count - 1).Width = intWidth
  End Sub
#End Region

#Region "Event handler"
  Private Sub MfpCounterInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Call updateDisplay()

  End Sub

  ''' <summary>
  ''' Rows are appended to whatever the list already holds; nothing here clears it first.
  ''' </summary>
  Private Sub updateDisplay()
    ' Every counter list comes from the device's admin info and is read once into a local here.
    Dim cTotalCounter As DataObject.Device.AdminInfo.Counter.CTotalCounterInfoList = Me.m_DeviceInfo.AdminDeviceInfo.CounterInfo.TotalCounterInfoList
    Dim cCopyCounter As DataObject.Device.AdminInfo.Counter.CCopyCounterInfoList = Me.m_DeviceInfo.AdminDeviceInfo.CounterInfo.CopyCounterInfoList
    Dim cPrintCounter As DataObject.Device.AdminInfo.Counter.CPrintCounterInfoList = Me.m_DeviceInfo.AdminDeviceInfo.CounterInfo.PrintCounterInfoList
    Dim cScanFaxCounter As DataObject.Device.AdminInfo.Counter.CScanFaxCounterInfoList = Me.m_DeviceInfo.AdminDeviceInfo.CounterInfo.ScanFaxCounterInfoList
    Dim cModeCounter As DataObject.Device.AdminInfo.Counter.Parameter.CModeCounterInfoList = Me.m_DeviceInfo.AdminDeviceInfo.CounterInfo.DetailCounterInfo.ModeCounterInfoList
    Dim cBySizeCounter As DataObject.Device.AdminInfo.Counter.Parameter.CBySizeCounterInfoList = Me.m_DeviceInfo.AdminDeviceInfo.CounterInfo.DetailCounterInfo.BySizeCounterInfoList

    Dim title As String
    Dim kind As String
    Dim name As String

    '主な合計カウンタ（total/duplex-total/document/paper/total-large）

    'リスト表示
    title = Library.CResource.GetResource("Message_Counter_TotalCounter", "", "")
    kind = Library.CResource.GetResource("Message_Counter_TotalCounter.Total", "", "")
    ' Main total rows put the group title in the first cell of the first row only, the total kind
    ' in the second cell, a dash in the third and the value in the last.
    Dim itmx As ListViewItem = Me.lstCounter.Items.Add(title)
    itmx.SubItems.Add(kind)
    itmx.SubItems.Add("-")
    itmx.SubItems.Add(cTotalCounter.GetByType(DataObject.Device.AdminInfo.Counter.CTotalCounterInfoList.ETotalCounterType2.Total).ToString)

    itmx = Me.lstCounter.Items.Add("")
    kind = Library.CResource.GetResource("Message_Counter_TotalCounter.DuplexTotal", "", "")
    itmx.SubItems.Add(kind)
    itmx.SubItems.Add("-")
    itmx.SubItems.Add(cTotalCounter.GetByType(DataObject.Device.AdminInfo.Counter.CTotalCounterInfoList.ETotalCounterType2.DuplexTotal).ToString)

    itmx = Me.lstCounter.Items.Add("")
    kind = Library.CResource.GetResource("Message_Counter_TotalCounter.Document", "", "")
    itmx.SubItems.Add(kind)
    itmx.SubItems.Add("-")
    ' Each of the five total rows pairs one resource label with one total counter type, exactly as
    ' written in these calls.
    itmx.SubItems.Add(cTotalCounter.GetByType(DataObject.Device.AdminInfo.Counter.CTotalCounterInfoList.ETotalCounterType2.SimplexTotal).ToString)

    itmx = Me.lstCounter.Items.Add("")
    kind = Library.CResource.GetResource("Message_Counter_TotalCounter.Paper", "", "")
    itmx.SubItems.Add(kind)
    itmx.SubItems.Add("-")
    itmx.SubItems.Add(cTotalCounter.GetByType(DataObject.Device.AdminInfo.Counter.CTotalCounterInfoList.ETotalCounterType2.FullColor).ToString)

    itmx = Me.lstCounter.Items.Add("")
    kind = Library.CResource.GetResource("Message_Counter_TotalCounter.TotalLarge", "", "")
    itmx.SubItems.Add(kind)
    itmx.SubItems.Add("-")
    itmx.SubItems.Add(cTotalCounter.GetByType(DataObject.Device.AdminInfo.Counter.CTotalCounterInfoList.ETotalCounterType2.GoLiloT).ToString)

    ' ------------------------------

    'コピーカウンタ
    name = Library.CResource.GetResource("Message_Counter_Function", "", "")
    title = Library.CResource.GetResource("Message_Counter_Function.CopyCounter", "", "")

    Dim itmLast As ListViewItem
    ' Enum.GetValues returns the members in ascending order of their values, so rows follow that
    ' order; a negative value leaves that counter type out.
    For Each cntType As DataObject.Device.AdminInfo.Counter.CCopyCounterInfoList.ETotalCopyCounterType In [Enum].GetValues(GetType(DataObject.Device.AdminInfo.Counter.CCopyCounterInfoList.ETotalCopyCounterType))
      Dim intData As Long = cCopyCounter.GetByType(cntType)
      If intData >= 0 Then
        itmLast = Me.lstCounter.Items.Add(name)
        itmLast.SubItems.Add(title)

        ' Clearing after the first added row leaves later rows with blank group cells; name is
        ' never set again, so it appears once across the copy, print and scan/fax sections, while
        ' title is reset at the start of each section.
        name = ""
        title = ""

        ' The resource key ends with the enum member's name, so each counter type needs its own
        ' matching resource entry.
        itmLast.SubItems.Add(Library.CResource.GetResource("Message_Counter_CopyCounter." & cntType.ToString, "", ""))
        itmLast.SubItems.Add(intData.ToString)
      End If
    Next

    'プリントカウンタ
    title = Library.CResource.GetResource("Message_Counter_Function.PrintCounter", "", "")
    For Each cntType As DataObject.Device.AdminInfo.Counter.CPrintCounterInfoList.ETotalPrintCounterType In [Enum].GetValues(GetType(DataObject.Device.AdminInfo.Counter.CPrintCounterInfoList.ETotalPrintCounterType))
      Dim lngData As Long = cPrintCounter.GetByType(cntType)
      If lngData >= 0 Then
        itmLast = Me.lstCounter.Items.Add(name)
        itmLast.SubItems.Add(title)

        name = ""
        title = ""

        itmLast.SubItems.Add(Library.CResource.GetResource("Message_Counter_PrintCounter." & cntType.ToString, "", ""))
        itmLast.SubItems.Add(lngData.ToString)
      End If
    Next

    'スキャン・ファックスカウンタ
    title = Library.CResource.GetResource("Message_Counter_Function.ScanFaxCounter", "", "")
    For Each cntType As DataObject.Device.AdminInfo.Counter.CScanFaxCounterInfoList.ETotalScanFaxCounterType In [Enum].GetValues(GetType(DataObject.Device.AdminInfo.Counter.CScanFaxCounterInfoList.ETotalScanFaxCounterType))
      Dim lngData As Long = cScanFaxCounter.GetByType(cntType)
      If lngData >= 0 Then
        itmLast = Me.lstCounter.Items.Add(name)
        itmLast.SubItems.Add(title)

        name = ""
        title = ""

        itmLast.SubItems.Add(Library.CResource.GetResource("Message_Counter_ScanFaxCounter." & cntType.ToString, "", ""))
        itmLast.SubItems.Add(lngData.ToString)
      End If
    Next

    'サイズ別カウンタ
    kind = Library.CResource.GetResource("Message_Counter_BySizeCounter", "", "")
    ' Per-size rows put the section label on the first row only, then the size name and paper type
    ' looked up by their codes, and the count; an empty list adds no rows.
    For intCnt As Integer = 0 To cBySizeCounter.Count - 1
      Dim cBySizeInfo As DataObject.Device.AdminInfo.Counter.Parameter.CBySizeCounterInfo = cBySizeCounter(intCnt)
      name = Library.CResource.GetResource("Message_Counter_BySize." & cBySizeInfo.SizeCode, "", "")
      title = Library.CResource.GetResource("Message_Counter_PaperType." & cBySizeInfo.PaperType, "", "")
      itmx = Me.lstCounter.Items.Add(kind)
      kind = ""
      itmx.SubItems.Add(name)
      itmx.SubItems.Add(title)
      itmx.SubItems.Add(cBySizeInfo.Count.ToString)
    Next

  End Sub

#End Region

End Class
End Namespace
