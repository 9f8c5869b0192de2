' Keeps a checked list of nine function permissions and tracks each item's state in hashtables
' keyed by its resource key, so values are read by key rather than by list position. The caller
' clears the list with BeginUpdate, adds each item with SetData, then calls EndUpdate to start
' listening for ItemCheck. After that, each change in the list updates the stored state and raises
' DataChanged. GetChecked, GetText and GetValue read only the stored state, and GetText also needs
' myParameterInfo from InitControl.
Imports System.Windows.Forms
Imports System.Collections
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.MdiChild.AuthSetting.UserControl
''' <summary>
''' WidnowsAuth BASIC認証 認証ミックス チェックリストUserControl
''' </summary>
''' <remarks></remarks>
Public Class UCtlCheckList

#Region " Constructor "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

#Region " Constant "

    ''' <summary>
    ''' Each key is both the hashtable key and the resource name whose text becomes the item's
    ''' displayed title.
    ''' </summary>
    Public Const ITEM_ColorPrint As String = "ListColumn_ColorEnabled" ' "カラー印字許可"
    Public Const ITEM_BwPrint As String = "ListColumn_BwEnabled" 'モノクロ印字許可
    Public Const ITEM_Copy As String = "ListColumn_CopyEnabled"
    Public Const ITEM_Scan As String = "ListColumn_ScanEnabled"
    Public Const ITEM_FaxSend As String = "ListColumn_FaxEnabled" 'FAX送信操作
    Public Const ITEM_Box As String = "ListColumn_BoxEnabled"
    Public Const ITEM_Print As String = "ListColumn_PrintEnabled"
    Public Const ITEM_PrintSend As String = "ListColumn_PrinterSendEnabled"
    Public Const ITEM_ColorSend As String = "ListColumn_ColorSendEnabled"

#End Region

#Region " Member Field "

    ''' <summary>
    ''' myItemIndex maps list position to key, myItemState maps key to CheckState, and myItemTitle
    ''' maps key to displayed title.
    ''' </summary>
    Private myItemIndex As New Hashtable
    Private myItemState As New Hashtable
    Private myItemTitle As New Hashtable
    Private myParameterInfo As CParameterInfo

#End Region

#Region " Public Event "

    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

#End Region

#Region " Public Method "

    Public Sub BeginUpdate()
        With clbList
            .BeginUpdate()
            ' Only the list's items are cleared; the three hashtables keep their entries.
            .Items.Clear()
            .EndUpdate()
        End With
    End Sub


    Public Sub EndUpdate()
        ' Attaching the handler here keeps check states set while loading out of DataChanged. Each
        ' call attaches one more handler, so a second call would raise DataChanged twice per
        ' change.
        AddHandler clbList.ItemCheck, AddressOf clbList_ItemCheck
    End Sub


    Public Sub SetData(ByVal strItem As String, ByVal blnEnable As Boolean)

        ' The position is the number of items added so far, which matches the item's index in
        ' clbList because each SetData appends exactly one item; for example, the third call
        ' stores index 2.
        Dim i As Integer = myItemState.Count
        myItemIndex.Add(i, strItem)

        ' myItemState.Add throws ArgumentException if strItem was already added.
        If (blnEnable) Then
            myItemState.Add(strItem, CheckState.Checked)
        Else
            myItemState.Add(strItem, CheckState.Unchecked)
        End If

        myItemTitle.Add(strItem, CResource.GetResource(strItem, "", ""))

        clbList.Items.Add(CType(myItemTitle.Item(strItem), String), CType(myItemState.Item(strItem), Windows.Forms.CheckState))

    End Sub


    Public Sub GetData(ByVal strItem As String, ByRef blnEnable As Boolean)
        blnEnable = GetChecked(strItem)
    End Sub

    Public Function GetChecked(ByVal strItem As String) As Boolean
        ' A key that was never added yields Nothing, which converts to CheckState.Unchecked (0),
        ' so a missing item reads as False; Indeterminate also reads as False.
        Select Case CType(myItemState.Item(strItem), CheckState)
            Case CheckState.Checked
                Return True
            Case CheckState.Unchecked
                Return False
            Case CheckState.Indeterminate
                Return False
        End Select
    End Function

    Private Function IsAllChecked() As Boolean
        ' And evaluates all nine lookups, and one unchecked or missing item makes the result
        ' False.
        Return (GetChecked(ITEM_ColorPrint) And _
                GetChecked(ITEM_BwPrint) And _
                GetChecked(ITEM_Copy) And _
                GetChecked(ITEM_Scan) And _
                GetChecked(ITEM_FaxSend) And _
                GetChecked(ITEM_Box) And _
                GetChecked(ITEM_Print) And _
                GetChecked(ITEM_PrintSend) And _
                GetChecked(ITEM_ColorSend))
    End Function
    Public Function GetText() As String

        If (IsAllChecked()) Then
            Return myParameterInfo.GetAllEnabledMessage
        Else

            ' Otherwise each of the nine items appears as its title, a colon and the enabled text,
            ' joined with no separator in the order of the constants.
            Return CStr(myItemTitle.Item(ITEM_ColorPrint)) & ":" & myParameterInfo.GetFunctionEnabled(GetChecked(ITEM_ColorPrint)) _
                & CStr(myItemTitle.Item(ITEM_BwPrint)) & ":" & myParameterInfo.GetFunctionEnabled(GetChecked(ITEM_BwPrint)) _
                & CStr(myItemTitle.Item(ITEM_Copy)) & ":" & myParameterInfo.GetFunctionEnabled(GetChecked(ITEM_Copy)) _
                & CStr(myItemTitle.Item(ITEM_Scan)) & ":" & myParameterInfo.GetFunctionEnabled(GetChecked(ITEM_Scan)) _
                & CStr(myItemTitle.Item(ITEM_FaxSend)) & ":" & myParameterInfo.GetFunctionEnabled(GetChecked(ITEM_FaxSend)) _
                & CStr(myItemTitle.Item(ITEM_Box)) & ":" & myParameterInfo.GetFunctionEnabled(GetChecked(ITEM_Box)) _
                & CStr(myItemTitle.Item(ITEM_Print)) & ":" & myParameterInfo.GetFunctionEnabled(GetChecked(ITEM_Print)) _
                & CStr(myItemTitle.Item(ITEM_PrintSend)) & ":" & myParameterInfo.GetFunctionEnabled(GetChecked(ITEM_PrintSend)) _
                & CStr(myItemTitle.Item(ITEM_ColorSend)) & ":" & myParameterInfo.GetFunctionEnabled(GetChecked(ITEM_ColorSend))
        End If
    End Function


    Public Function GetValue() As String
        Return CreateValueList(GetChecked(ITEM_ColorPrint), GetChecked(ITEM_BwPrint), GetChecked(ITEM_Copy), GetChecked(ITEM_Scan), GetChecked(ITEM_FaxSend), GetChecked(ITEM_Box), GetChecked(ITEM_Print), GetChecked(ITEM_PrintSend), GetChecked(ITEM_ColorSend))
    End Function

    Public Function CreateValueList(ByVal blnEnableColorPrint As Boolean, _
                           ByVal blnEnableBwPrint As Boolean, _
                           ByVal blnEnableCopy As Boolean, _
                           ByVal blnEnableScan As Boolean, _
                           ByVal blnEnableFaxSend As Boolean, _
                           ByVal blnEnableBox As Boolean, _
                           ByVal blnEnablePrint As Boolean, _
                           ByVal blnEnablePrintSend As Boolean, _
                           ByVal blnEnableColorSend As Boolean) As String

        Dim strValue As String = ""
        ' Booleans concatenate as "True" or "False". The output puts FaxSend before Scan, unlike
        ' the parameter order; for example, only Scan off gives
        ' "True,True,True,True,False,True,True,True,True".
        strValue = strValue & blnEnableColorPrint & ","
        strValue = strValue & blnEnableBwPrint & ","
        strValue = strValue & blnEnableCopy & ","
        strValue = strValue & blnEnableFaxSend & ","
        strValue = strValue & blnEnableScan & ","
        strValue = strValue & blnEnableBox & ","
        strValue = strValue & blnEnablePrint & ","
        strValue = strValue & blnEnablePrintSend & ","
        strValue = strValue & blnEnableColorSend

        Return strValue

    End Function

    ''' <summary>
    ''' コントロールの初期化
    ''' </summary>
    ''' <param name="objParameterInfo"></param>
    ''' <remarks></remarks>
    Public Sub InitControl(ByVal objParameterInfo As CParameterInfo)
        myParameterInfo = objParameterInfo
    End Sub

#End Region

#Region " Private Method "

    Private Sub clbList_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        With clbList
            ' ItemCheck fires before the list applies the change, so the new state is taken from
            ' e.NewValue, and the index is mapped back to the item's key through myItemIndex.
            myItemState.Item(CStr(myItemIndex.Item(e.Index))) = e.NewValue
        End With
        RaiseEvent DataChanged(Me, e)
    End Sub

#End Region

End Class
End Namespace
