' Dialog for editing one group of abbreviated-dial entries: its name, its send group (Scan or Fax)
' and which entries belong to it. On Load, ObjectToGUI copies EditGroupAbbr into the controls,
' fills the list with only the entries that suit the current send group, and marks the rows whose
' numbers are in the group's AbbrNoList. Group membership is held only in the text of each row's
' first column, which the select, unselect, count and save code all compare with
' SELECTED_TEXT_SELECT. On OK, GUIToObject writes the screen back into EditGroupAbbr, which is
' then validated and link-checked against program keys before the dialog closes with OK.
' EditGroupAbbr must be set before the form loads, because ObjectToGUI reads it without a null
' check.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Common.FFindKeyWord
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant

Namespace GUI.Setting.Address.Group
Public Class FSingleEdit
    Inherits System.Windows.Forms.Form

#Region " コンストラクタ"

    ''' <summary>
    '''     新しいインスタンスを生成します.</summary>
    Public Sub New(ByVal _ParameterInfo As CParameterInfo, _
                    ByVal _DeviceInfo As DataObject.CDevice)

        ' InitializeComponent must run before myInit, because myInit reads and changes designer
        ' controls such as lblItemDisplay, txtName and the radio buttons.
        MyBase.New()

        InitializeComponent()

        myInit(_ParameterInfo, _DeviceInfo)

    End Sub

#End Region

#Region " 変数定義"

    ' ListView
    Private Const SUBITEM_EDIT_MODE As Integer = 0
    ''' <summary>
    ''' Column positions in lstAbbr; position 0 is the item's own Text, so
    ''' SubItems(SUBITEM_EDIT_MODE) and Items(i).Text refer to the same cell.
    ''' </summary>
    Private Const SUBITEM_NUMBER As Integer = 1
    Private Const SUBITEM_NAME As Integer = 2
    Private Const SUBITEM_SEND_MODE As Integer = 3
    Private Const SUBITEM_ADDRESS As Integer = 4

    ' Image
    Private Const IMAGE_INDEX_NO_ENTRY As Integer = 0
    ''' <summary>
    ''' Icon positions used by GetImageIndex when rows are added to lstAbbr, which is styled with
    ''' imgSendMode in InitListView.
    ''' </summary>
    Private Const IMAGE_INDEX_Box As Integer = 1
    Private Const IMAGE_INDEX_Fax As Integer = 2
    Private Const IMAGE_INDEX_Ftp As Integer = 3
    Private Const IMAGE_INDEX_Ifax As Integer = 4
    Private Const IMAGE_INDEX_Email As Integer = 5
    Private Const IMAGE_INDEX_Smb As Integer = 6
    Private Const IMAGE_INDEX_GroupFax As Integer = 7
    Private Const IMAGE_INDEX_GroupScan As Integer = 8
    Private Const IMAGE_INDEX_ProgramFax As Integer = 9
    Private Const IMAGE_INDEX_ProgramScan As Integer = 10
    Private Const IMAGE_INDEX_DELETE As Integer = 11

    ' Text
    Private SELECTED_TEXT_SELECT As String
    ''' <summary>
    ''' These are fields rather than constants because the select marker comes from a resource in
    ''' myInit; the unselect marker is left empty.
    ''' </summary>
    Private SELECTED_TEXT_UNSELECT As String

    ' FORM
    Private myParameterInfo As CParameterInfo                       ' Parameter

    Private myDeviceInfo As DataObject.CDevice                      ' Deviceオブジェクト(非接続)
    Private myMessageBox As Library.CMessageBox                     ' MessageBoxオブジェクト

    ''' <summary>
    ''' myEditGroupAbbr is changed in place by GUIToObject on OK, while myOriginalGroupAbbr is only
    ''' compared with it in the program-key link check.
    ''' </summary>
    Private myEditGroupAbbr As DataObject.Device.Address.CGroupAbbr             ' 編集作業用
    Private myOriginalGroupAbbr As DataObject.Device.Address.CGroupAbbr         ' 編集作業用(Cancel時、ProgramKey設定判定)
    ''' <summary>
    ''' Full set of abbreviated entries to pick from; DispAbbrList tolerates it being Nothing and
    ''' then shows an empty list.
    ''' </summary>
    Private myAbbrCollection As DataObject.Device.Address.CAbbrCollection       ' GUI1

    ''' <summary>
    ''' Maps each shown entry's DispAbbrNo to its row index; it is rebuilt on every DispAbbrList so
    ''' the indexes match the current rows.
    ''' </summary>
    Private myAbbrList As Hashtable
    Private myListColumnCollection As MainControl.CListView.CListColumnCollection

    ''' <summary>
    ''' Unit suffix and separator text for the "selected / shown" counter built in DispEntryCount.
    ''' </summary>
    Private myItemUnit As String
    Private mySpltUnit As String
    ''' <summary>
    ''' Number of rows shown after filtering, which is not the size of myAbbrCollection.
    ''' </summary>
    Private myEntryCount As Integer

#End Region

#Region " メソッド"

#Region " プロパティ"

    ''' <summary>
    ''' Entry source for the list; it must be set before the form loads, because it is read first in
    ''' ObjectToGUI.
    ''' </summary>
    Public WriteOnly Property AbbrCollection() As DataObject.Device.Address.CAbbrCollection
        Set(ByVal Value As DataObject.Device.Address.CAbbrCollection)
            myAbbrCollection = Value
        End Set
    End Property

    Public Property EditGroupAbbr() As DataObject.Device.Address.CGroupAbbr
        Set(ByVal Value As DataObject.Device.Address.CGroupAbbr)
            myEditGroupAbbr = Value
        End Set
        Get
            Return myEditGroupAbbr
        End Get
    End Property

    ''' <summary>
    ''' Used only to decide, in the OK handler, whether program keys linked to this group need
    ''' confirmation.
    ''' </summary>
    Public WriteOnly Property OriginalGroupAbbr() As DataObject.Device.Address.CGroupAbbr
        Set(ByVal Value As DataObject.Device.Address.CGroupAbbr)
            myOriginalGroupAbbr = Value
        End Set
    End Property

#End Region

    '* @Method <<Initialize>>
    '* @Description <<機能を実行するための初期処理を行います。>>
    Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, _
                        ByVal _DeviceInfo As DataObject.CDevice)

        ' Keep the parameter and device objects; later methods read help paths, message titles,
        ' send-mode names and fax support from them.
        Me.myParameterInfo = _ParameterInfo       ' Parameter
        Me.myDeviceInfo = _DeviceInfo

        ' MessageBoxオブジェクト生成(但し、Verは既に設定済みであること。)
        With Me
            ' The message box takes its title from the parameter object, so myParameterInfo must
            ' already be assigned here.
            myMessageBox = New Library.CMessageBox(myParameterInfo.MessageBoxTitle)
        End With

        ' フォームスタイル設定
        Library.CFormUtility.SetFormStyle(Me, Library.CFormUtility.FormSizeType.Size_600_440, Me.btnOK, Me.btnCancel, Nothing, Me.ToolTip1, Me.HelpProvider1, myParameterInfo.HelpFolderPath, True, False, True)

        ' リソース設定
        Library.CFormUtility.SetResourceContext(Me, Me.mnuContext)

        ' コントロール初期化
        Call Me.InitControl()

        ' リストコントロール設定
        Call Me.InitListView()

        ' テキスト設定
        myItemUnit = Space(1) & lblItemDisplay.Text
        ' Built once from the designer text of lblItemDisplay, before DispEntryCount first
        ' overwrites that label.
        mySpltUnit = Space(1) + "/" + Space(1)

        ' Read once, so every later comparison with the marker uses this same string instance.
        SELECTED_TEXT_SELECT = Library.CResource.GetResource("EditMode_Select", "", "")
        SELECTED_TEXT_UNSELECT = ""

        ' 必須表記
        lblSendType.Text = lblSendType.Text & "*"

    End Sub

#Region " 画面初期化"
    '* @Method <<InitControl>>
    '* @Description <<コントロールの初期処理を行います。>>
    Private Sub InitControl()

        ' Binds the name box to the group-name validation definition and its label, required
        ' marker and tooltip.
        txtName.InitControl(Define.Validater.DefAddress_GroupAbbr.Name, UserComponent.PsaInputText.ControlType.All, lblName_Acs, lblNecessary, ToolTip1)

        ' Both send-group radio buttons get the shared radio-button setup; their change handling
        ' is wired separately through AddHandlers.
        UserComponent.CRadioButton.InitControl(rdoScan_Acs, ToolTip1)
        UserComponent.CRadioButton.InitControl(rdoFax_Acs, ToolTip1)

    End Sub

    '* @Method <<InitListView>>
    '* @Description <<一覧の初期処理を行います。>>
    Private Sub InitListView()

        ' 列の作成
        Call CreateListColumns()

        ' リストコントロール設定
        Library.CFormUtility.SetListViewStyle(Me.lstAbbr, Me.mnuContext, Me.imgSendMode, True)

        ' リストコントロールにカラムを設定
        Call Me.ResetListColumns()

    End Sub
    '* @Method <<CreateListColumns>>
    '* @Description <<一覧に列を設定します。>>
    Private Sub CreateListColumns()

        ' Column definitions are built once and then applied to the list by ResetListColumns.
        myListColumnCollection = New MainControl.CListView.CListColumnCollection

        With myListColumnCollection
            .Add(New MainControl.CListView.CListColumn(SUBITEM_EDIT_MODE, Library.CResource.GetResource("ListColumn_Select", "", ""), 65, HorizontalAlignment.Left, True))
            .Add(New MainControl.CListView.CListColumn(SUBITEM_NUMBER, Library.CResource.GetResource("ListColumn_No", "", ""), 50, HorizontalAlignment.Center, True))
            .Add(New MainControl.CListView.CListColumn(SUBITEM_NAME, Library.CResource.GetResource("ListColumn_DialName", "", ""), 150, HorizontalAlignment.Left, True))
            .Add(New MainControl.CListView.CListColumn(SUBITEM_SEND_MODE, Library.CResource.GetResource("ListColumn_SendMode", "", ""), 55, HorizontalAlignment.Left, True))
            ' The address column comes last and is given the special width -2, unlike the fixed
            ' widths above.
            .Add(New MainControl.CListView.CListColumn(SUBITEM_ADDRESS, Library.CResource.GetResource("ListColumn_Address", "", ""), -2, HorizontalAlignment.Left, True))
        End With

    End Sub

    '* @Method <<ResetListColumns>>
    '* @Description <<一覧の列の再設定を行います。>>
    Private Sub ResetListColumns()

        With lstAbbr
            ' Clear drops both items and columns, so the columns are added again from the
            ' definitions right after.
            .Clear()
            Dim DefColumn As MainControl.CListView.CListColumn
            For Each DefColumn In myListColumnCollection
                DefColumn.AddColumn(.Columns)
            Next
        End With

    End Sub

    '* @Method <<DispAbbrList>>
    '* @Description <<一覧の内容をGUI1のデータ元から(再)表示します。>>
    Private Sub DispAbbrList()

        ' The counter and row map are reset together so that row indexes start at 0, matching the
        ' order of Items.Add.
        myEntryCount = 0
        myAbbrList = New Hashtable

        Dim objItem As ListViewItem
        Dim objAbbr As DataObject.Device.Address.CAbbr

        With lstAbbr

            .BeginUpdate()
            .Items.Clear()
            ' Sorting is turned off so rows stay in collection order; the row indexes in
            ' myAbbrList depend on that order.
            .ListViewItemSorter = Nothing

            If (Not Nothing Is myAbbrCollection) Then

                For Each objAbbr In myAbbrCollection

                    ' Only registered entries of a send mode that suits the checked radio button
                    ' are shown; the rest get no row and no map key.
                    If Me.IsAbbrView(objAbbr) Then

                        ' Column 0 starts empty, which is the unselected state; ObjectToGUI marks
                        ' group members afterwards.
                        objItem = .Items.Add("", GetImageIndex(objAbbr))

                        With objItem
                            .SubItems.Add(objAbbr.DispAbbrNo)
                            .SubItems.Add(objAbbr.Name)
                            '                          (スピードダイヤル)
                            .SubItems.Add(myParameterInfo.GetSendModeNameSpeedDial(objAbbr.SendConfiguration.AddressInfo.SendMode))
                            .SubItems.Add(myParameterInfo.GetAddressPhone(objAbbr.SendConfiguration.AddressInfo, Nothing, Nothing))
                            ' The entry object is kept on the row so the select handler can check
                            ' its Box send mode.
                            .Tag = objAbbr
                        End With

                        ' Hashtable.Add throws if two shown entries share a DispAbbrNo. Example:
                        ' the third shown row with number "0012" stores "0012" mapped to 2, and
                        ' myEntryCount becomes 3.
                        myAbbrList.Add(objAbbr.DispAbbrNo, myEntryCount)
                        myEntryCount = myEntryCount + 1

                    End If

                Next

            End If

            .EndUpdate()

        End With

        ' Refreshes the counter so the shown total matches the new rows; no row is marked yet at
        ' this point.
        DispEntryCount()
    End Sub

    '* @Method <<GetImageIndex>>
    '* @Description <<送信モードに応じた image index を返します。>>
    Private Function GetImageIndex(ByVal objAbbr As DataObject.Device.Address.CAbbr) As Integer

        ' Stays 0 (the no-entry icon) for any send mode not listed below.
        Dim i As Integer = 0

        With objAbbr
            ' The edit flag wins over the send mode: unregistered and deleted entries get their
            ' own icons whatever their mode.
            Select Case .EditFlag
                Case DataObject.Device.Common.CEnumDefine.EEditFlag.NoEntry
                    i = IMAGE_INDEX_NO_ENTRY
                Case DataObject.Device.Common.CEnumDefine.EEditFlag.Delete
                    i = IMAGE_INDEX_DELETE
                Case Else ' Update or NoChange
                    Select Case .WhatIsMySendMode
                        Case DataObject.Device.Common.CEnumDefine.SendModeType.Email
                            i = IMAGE_INDEX_Email       ' Email
                        Case DataObject.Device.Common.CEnumDefine.SendModeType.FtpServer
                            i = IMAGE_INDEX_Ftp         ' Ftp
                        Case DataObject.Device.Common.CEnumDefine.SendModeType.Server
                            i = IMAGE_INDEX_Smb         ' Smb
                        Case DataObject.Device.Common.CEnumDefine.SendModeType.Fax
                            i = IMAGE_INDEX_Fax         ' Fax
                        Case DataObject.Device.Common.CEnumDefine.SendModeType.Box
                            i = IMAGE_INDEX_Box         ' Box
                        Case DataObject.Device.Common.CEnumDefine.SendModeType.Ifax
                            i = IMAGE_INDEX_Ifax        ' Ifax
                        ' Group and program-key entries reuse the no-entry icon, though IsAbbrView
                        ' never shows these modes.
                        Case DataObject.Device.Common.CEnumDefine.SendModeType.GroupAbbr
                            i = IMAGE_INDEX_NO_ENTRY    ' abbr
                        Case DataObject.Device.Common.CEnumDefine.SendModeType.ProgramKey
                            i = IMAGE_INDEX_NO_ENTRY    ' key
                    End Select
            End Select
        End With

        Return i

    End Function

#End Region

#Region " データ操作"


    '* @Method <<ObjectToGUI>>
    '* @Description <<データオブジェクトから画面に表示します。>>
    Private Sub ObjectToGUI()

        With myEditGroupAbbr

            ' Group No
            txtGroupAbbrNo.Text = .DispGroupAbbrNo

            ' Name
            txtName.Text = .Name

            ' Send Type
            Select Case .SendGroup
                Case "Fax"
                    rdoScan_Acs.Checked = False
                Case "Scan"
                    rdoScan_Acs.Checked = True
            End Select

            ' A device without fax support always edits as a Scan group, and Fax cannot be picked.
            If myParameterInfo.IsSupportFax(myDeviceInfo, "") = False Then
                rdoScan_Acs.Checked = True
                rdoFax_Acs.Enabled = False
            End If
            ' Keeps the two buttons opposite, also when SendGroup was neither "Fax" nor "Scan" and
            ' so changed nothing.
            rdoFax_Acs.Checked = Not rdoScan_Acs.Checked

            ' Group List Display.
            Me.DispAbbrList()

            ' Selected
            If .AbbrNoList.Count > 0 Then
                Dim i As Integer
                Dim strKey As String

                For i = 0 To .AbbrNoList.Count - 1
                    ' Stored numbers are padded to four digits to match the keys from DispAbbrNo,
                    ' e.g. "12" becomes "0012"; numbers whose entry is not shown are skipped and
                    ' stay unmarked.
                    strKey = .AbbrNoList.Item(i).PadLeft(4, "0"c)
                    If myAbbrList.ContainsKey(strKey) Then
                        lstAbbr.Items(CType(myAbbrList.Item(strKey), Integer)).SubItems(SUBITEM_EDIT_MODE).Text = SELECTED_TEXT_SELECT
                    End If
                Next
            End If

        End With

        Call Me.DispEntryCount()

        ' Buttons Enabled
        Me.SetButtonEnabled()

        ' The change handler is attached only after the radio buttons have been set, so loading
        ' does not trigger the send-group prompt or a second list rebuild.
        Me.AddHandlers()

    End Sub

    '* @Method <<IsAbbrView>>
    '* @Description <<表示するアドレスか判定します。>>
    Private Function IsAbbrView(ByVal objAbbr As DataObject.Device.Address.CAbbr) As Boolean

        ' Entry ?
        If objAbbr.IsEntry = False Then
            ' Unregistered entries are never listed, whatever the send group.
            Return False
        End If

        Dim enumType As DataObject.Device.Common.CEnumDefine.SendModeType = objAbbr.WhatIsMySendMode

        ' Scan groups accept Email, FTP, SMB server and Box entries; Email and Box are also
        ' allowed for Fax groups.
        If rdoScan_Acs.Checked Then
            Select Case enumType
                Case DataObject.Device.Common.CEnumDefine.SendModeType.Email, _
                    DataObject.Device.Common.CEnumDefine.SendModeType.FtpServer, _
                    DataObject.Device.Common.CEnumDefine.SendModeType.Server, _
                    DataObject.Device.Common.CEnumDefine.SendModeType.Box
                    Return True
            End Select

            Return False
        End If

        If rdoFax_Acs.Checked Then
            Select Case enumType
                Case DataObject.Device.Common.CEnumDefine.SendModeType.Email, _
                    DataObject.Device.Common.CEnumDefine.SendModeType.Fax, _
                    DataObject.Device.Common.CEnumDefine.SendModeType.Box
                    Return True
            End Select
            Return False
        End If

        ' Reached only when neither radio button is checked, in which case nothing is listed.
        Return False

    End Function

    '* @Method <<GUIToObject>>
    '* @Description <<画面のデータをデータオブジェクトに設定します。>>
    Private Sub GUIToObject(ByVal objEditGroupAbbr As DataObject.Device.Address.CGroupAbbr)

        With objEditGroupAbbr

            .Name = txtName.Text

            ' Send Type
            If rdoScan_Acs.Checked Then
                .SendGroup = "Scan"
            Else
                .SendGroup = "Fax"
            End If

            ' The number list is replaced, not merged, so members whose rows are hidden by the
            ' send-group filter drop out of the group.
            .AbbrNoList = New DataObject.Device.Address.Parameter.CAbbrNoList

            ' Selected.
            If lstAbbr.Items.Count > 0 Then

                Dim i As Integer

                For i = 0 To lstAbbr.Items.Count - 1
                    If lstAbbr.Items(i).SubItems(SUBITEM_EDIT_MODE).Text = SELECTED_TEXT_SELECT Then
                        ' CInt removes the padding from the shown number, e.g. "0012" is saved as
                        ' "12", the reverse of the padding in ObjectToGUI.
                        .AbbrNoList.Add(CInt(lstAbbr.Items(i).SubItems(SUBITEM_NUMBER).Text).ToString)
                    End If
                Next

            End If

        End With

    End Sub
#End Region

#Region " GROUP Control"

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        'Validate
        '   1 画面の入力チェック

        Dim strErrorResource As String = ""

        ' The edit object is changed before validation, so after a failed check or a "No" below it
        ' already holds the screen values while the dialog stays open.
        GUIToObject(myEditGroupAbbr)

        If Not Utility.CGroupAbbr.Validator(myEditGroupAbbr, strErrorResource) Then

            ' On failure the dialog stays open with DialogResult unset, and the error is reported
            ' and focused.
            Call SetFocusErrorControl(strErrorResource)

            Exit Sub

        End If

        'LinkCheck
        If Utility.CGroupAbbr.LinkCancelToProgram(myOriginalGroupAbbr, myEditGroupAbbr, myDeviceInfo.DeviceData.Address.ProgramKeyCollection, myParameterInfo) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'はい-ＯＫを選択
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Setting DialogResult closes the modal dialog; the edit object is left as it was, because
        ' GUIToObject runs only on OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub


    '* @Method <<SetButtonEnabled>>
    '* @Description <<ボタン類の有効/無効を制御します。>>
    Private Sub SetButtonEnabled()

        With lstAbbr

            ' With no rows, search and both marking actions are disabled together with their
            ' context-menu items.
            If .Items.Count = 0 Then
                Call Me.EnableSearchButton(False)
                Call Me.EnableSelectButton(False)
                Call Me.EnableUnSelectButton(False)

            Else

                Call Me.EnableSearchButton(True)

                Dim i, iCount1, iCount2 As Integer
                ' Marking acts on highlighted rows, so with nothing highlighted both actions are
                ' off.
                If .SelectedItems.Count = 0 Then
                    Call Me.EnableSelectButton(False)
                    Call Me.EnableUnSelectButton(False)

                Else

                    For i = 0 To .SelectedItems.Count - 1
                        ' Text is column 0, the marker cell. Highlighted marked rows enable
                        ' Unselect, and highlighted unmarked rows enable Select; a mixed highlight
                        ' enables both.
                        Select Case .SelectedItems(i).Text
                            Case SELECTED_TEXT_SELECT
                                iCount1 = iCount1 + 1
                            Case SELECTED_TEXT_UNSELECT
                                iCount2 = iCount2 + 1
                        End Select
                    Next

                    If iCount1 > 0 Then
                        Call Me.EnableUnSelectButton(True)
                    Else
                        Call Me.EnableUnSelectButton(False)
                    End If

                    If iCount2 > 0 Then
                        Call Me.EnableSelectButton(True)
                    Else
                        Call Me.EnableSelectButton(False)
                    End If

                End If

            End If

        End With

    End Sub

    '* @Method <<FoundSelectedItem>>
    '* @Description <<いずれか一件でも  "Selected"がないか。>>
    Private Function FoundSelectedItem() As Boolean

        ' Returns True on the first marked row; SendGroupChangeSelected uses it to decide whether
        ' switching the group would lose marks.
        With lstAbbr

            If .Items.Count > 0 Then
                Dim i As Integer
                For i = 0 To .Items.Count - 1
                    If .Items(i).SubItems(SUBITEM_EDIT_MODE).Text = SELECTED_TEXT_SELECT Then
                        Return True
                    End If
                Next
            End If

        End With

        Return False

    End Function


    ''' <summary>
    ''' Each helper keeps a button and its context-menu item in the same enabled state.
    ''' </summary>
    Private Sub EnableSelectButton(ByVal blnEnabled As Boolean)
        btnSelect_Acs.Enabled = blnEnabled
        mnuSelect.Enabled = blnEnabled
    End Sub

    Private Sub EnableUnSelectButton(ByVal blnEnabled As Boolean)
        btnUnselect_Acs.Enabled = blnEnabled
        mnuUnSelect.Enabled = blnEnabled
    End Sub

    Private Sub EnableSearchButton(ByVal blnEnabled As Boolean)
        btnSearch_AcsD.Enabled = blnEnabled
        mnuSearch.Enabled = blnEnabled
    End Sub

    ' 抓住用户选择列表项的“选择状态”(“选择”或者“解除”)
    Private Sub lstAbbr_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAbbr.DoubleClick

        ' Highlighting changes from the mouse or keyboard do not update the buttons by themselves,
        ' so each of these events re-evaluates them.
        Me.SetButtonEnabled()

    End Sub

    Private Sub lstAbbr_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstAbbr.KeyUp

        Me.SetButtonEnabled()

    End Sub

    Private Sub lstAbbr_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstAbbr.MouseUp

        Me.SetButtonEnabled()

    End Sub

    Private Sub btnSearch_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch_AcsD.Click

        'List上の表示中リストを検索対象とする。
        Dim FormA As New Common.FFindKeyWord(myParameterInfo.MessageBoxTitle, myParameterInfo.HelpFolderPath, lstAbbr, SUBITEM_EDIT_MODE, SUBITEM_NAME, "")
        With FormA
            ' The keyword is stored back in the shared parameter object, so the next search dialog
            ' opens with the last word used.
            .FindWord = myParameterInfo.FindKeyWord
            .ShowDialog()
            myParameterInfo.FindKeyWord = .FindWord
            .Dispose()
        End With
        FormA = Nothing

        ' Focus goes back to the list so any highlight left by the search can be acted on right
        ' away.
        lstAbbr.Focus()

    End Sub

    Private Sub btnSelect_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect_Acs.Click

        Dim i As Integer
        Dim iAlreadyCount As Integer = 0

        'Validater:Greate ソフトウェア仕様書 1/110 修正仕様 注番4)
        Dim intArraySizeMax As Integer = Define.Validater.DefAddress_GroupAbbr.AbbrNoList.ArraySize.Max

        ' Counts Box entries among the rows that would be members after marking.
        Dim intSelectBoxCount As Integer = 0
        Dim strMessage As String

        With lstAbbr
            For i = 0 To .Items.Count - 1
                With .Items(i)
                    ' Counts rows that are highlighted or already marked, which is the group size
                    ' after marking; e.g. 3 marked rows plus 2 highlighted new rows, one of them
                    ' already marked, gives 4.
                    If .Selected Or .SubItems(SUBITEM_EDIT_MODE).Text = SELECTED_TEXT_SELECT Then
                        iAlreadyCount = iAlreadyCount + 1

                        '選択された台数の中にBOXが、いくつあるか
                        If CType(.Tag, DataObject.Device.Address.CAbbr).IsSendModeTypeBox Then
                            intSelectBoxCount = intSelectBoxCount + 1
                        End If
                    End If
                End With
            Next
        End With

        ' A group may hold at most one Box entry; if there are more, nothing is marked.
        If intSelectBoxCount > 1 Then
            myMessageBox.ShowErrorMsg("Message_FailedSelectedMultiBoxAbbr", "")
            Exit Sub
        End If
        ' The limit is checked before marking. If the maximum were 10 and the count 12, the
        ' message would read 2 entries over a limit of 10, and no row would change.
        If iAlreadyCount > intArraySizeMax Then
            strMessage = Library.CResource.GetResource("Message_FailedAbbrListLimitOver", "", "")
            strMessage = String.Format(strMessage, (iAlreadyCount - intArraySizeMax).ToString, intArraySizeMax.ToString)
            myMessageBox.ShowErrorMsgJapanese(strMessage, "")
        Else
            Call Me.SetSelection(SELECTED_TEXT_SELECT)
        End If

    End Sub

    Private Sub btnUnselect_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnselect_Acs.Click

        ' Unmarking has no limit check, as it can only shrink the group.
        Call Me.SetSelection(SELECTED_TEXT_UNSELECT)

    End Sub

    '* @Method <<SetSelection>>
    '* @Description <<一覧の選択状態を変更します。>>
    Private Sub SetSelection(ByVal strSelect As String)

        Dim i As Integer

        With lstAbbr
            If .SelectedItems.Count > 0 Then
                For i = 0 To .SelectedItems.Count - 1
                    ' Only the marker cell changes; the row stays highlighted, so SetButtonEnabled
                    ' then reflects its new state.
                    .SelectedItems(i).SubItems(SUBITEM_EDIT_MODE).Text = strSelect
                Next
            End If
        End With

        ' Counter first, then buttons, since both read the markers that were just written.
        Call Me.DispEntryCount()

        Call Me.SetButtonEnabled()

    End Sub

    '* @Method <<CountSelection>>
    '* @Description <<一覧で選択されている項目数を返します。>>
    Private Function CountSelection() As Integer

        Dim iCount As Integer = 0
        Dim i As Integer

        With lstAbbr
            If .Items.Count > 0 Then
                For i = 0 To .Items.Count - 1
                    ' Counts marked rows among all rows, not just the highlighted ones.
                    If .Items(i).SubItems(SUBITEM_EDIT_MODE).Text = SELECTED_TEXT_SELECT Then
                        iCount = iCount + 1
                    End If
                Next
            End If
        End With

        Return iCount

    End Function

    '* @Method <<DispEntryCount>>
    '* @Description <<一覧の項目数を表示します。>>
    Private Sub DispEntryCount()

        ' Shows marked rows over shown rows, e.g. 3 marked of 20 shown gives "3 / 20" followed by
        ' the unit text.
        Me.lblItemDisplay.Text = CountSelection() & mySpltUnit & myEntryCount & myItemUnit

    End Sub
#End Region

#End Region

#Region " Forms Event"

    Private Sub FSingleEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Controls are filled only on Load, so the properties must be set between construction and
        ' showing the dialog.
        Call Me.ObjectToGUI()
    End Sub

    '* @Method <<FSingleEdit_KeyDown>>
    '* @Description <<Alt+F4キー押下時の独自キーダウン処理>>
    Private Sub FSingleEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Alt+F4 goes through the Cancel button, so it takes the same path as Cancel.
        If e.Alt AndAlso e.KeyCode = Keys.F4 Then  'F4
            Me.btnCancel.PerformClick()
        End If
    End Sub

    Private Sub mnuSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelect.Click
        ' Menu items click their buttons, so the limit and Box checks in the select handler also
        ' apply to menu use.
        btnSelect_Acs.PerformClick()
    End Sub

    Private Sub mnuUnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnSelect.Click
        btnUnselect_Acs.PerformClick()
    End Sub

    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        btnSearch_AcsD.PerformClick()
    End Sub


#End Region

#Region "Validate"
    ''' <summary>
    ''' The error field comes from shared state left by the validator; only a name error moves
    ''' focus, and the other cases just show the message.
    ''' </summary>
    Private Sub SetFocusErrorControl(ByRef strErrorResource As String)

        Select Case Define.Validater.ErrorItem_GROUP_ABBR
            Case Define.Constant.Fixed.GROUP_ABBR.Name
                txtName.Focus()
            Case Define.Constant.Fixed.GROUP_ABBR.GroupAbbrNo
            Case Define.Constant.Fixed.GROUP_ABBR.SendGroup

            Case Define.Constant.Fixed.GROUP_ABBR.AbbrNoList_ArraySize
                '1件も選択されていない場合
                If Define.Validater.ErrorArrayPoint = 0 Then
                    ' Replaces the caller's resource key (ByRef) when the error is an empty
                    ' selection, i.e. the error position is 0.
                    strErrorResource = "Error_NoSelectItem"     '  "[取込みデータ一覧]領域を1件もしくは、複数選択してください。"
                End If

            Case Define.Constant.Fixed.GROUP_ABBR.AbbrNoList_AbbrNo
        End Select

        ' The detail pattern also comes from the shared validator state.
        myMessageBox.ShowErrorMsgBackDetail(strErrorResource, Define.Validater.ErrorFormatPatternValue)

    End Sub

    ' ラジオボタンが変更された場合
    Private Sub rdoScan_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Not bound with Handles; AddHandlers and RemoveHandlers attach and detach it so changes
        ' made in code do not re-enter.
        Call SendGroupChangeSelected()

    End Sub

    ' ラジオボタンの送信グループ変更時選択状態リセット
    Private Sub SendGroupChangeSelected()

        ' Detached first so that reverting the radio buttons below does not call this method
        ' again.
        Call Me.RemoveHandlers()

        If Me.FoundSelectedItem Then

            ' Rebuilding the list drops every mark, so the user confirms first; on No the previous
            ' group is restored and the list is left as it was.
            If myMessageBox.ShowYesNoMsg("Message_ChangeSendGroup") = DialogResult.No Then
                rdoScan_Acs.Checked = Not rdoScan_Acs.Checked
                ' Toggling one radio button does not check its partner when the change is made in
                ' code, so Fax is checked explicitly when Scan is cleared.
                If rdoScan_Acs.Checked = False Then
                    rdoFax_Acs.Checked = True
                    rdoFax_Acs.Focus()
                Else
                    rdoScan_Acs.Focus()
                End If
            Else
                Me.DispAbbrList()
            End If
        Else
            ' With no marks there is nothing to lose, so the list is rebuilt for the new group
            ' straight away.
            Me.DispAbbrList()
        End If

        Me.AddHandlers()

    End Sub

    Private Sub AddHandlers()
        ' Called once from ObjectToGUI and again at the end of each SendGroupChangeSelected, after
        ' a RemoveHandlers, so only one subscription is active.
        AddHandler rdoScan_Acs.CheckedChanged, AddressOf Me.rdoScan_Acs_CheckedChanged
    End Sub

    Private Sub RemoveHandlers()
        RemoveHandler rdoScan_Acs.CheckedChanged, AddressOf Me.rdoScan_Acs_CheckedChanged
    End Sub
#End Region


    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        ' Shows help through the form's HelpProvider, set up in myInit with the help folder path.
        Library.CFormUtility.DoShowHelp(Me, Me.HelpProvider1)
    End Sub
End Class
End Namespace
