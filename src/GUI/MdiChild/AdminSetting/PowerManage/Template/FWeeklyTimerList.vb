' Modal picker that lists the weekly timer templates held by the device view and returns a copy of
' the one chosen. Construction builds the two list columns and styles the form. The Load event
' then fills the rows from GetTemplate().WeeklyTimerTemplateList, marks and preselects the default
' template, and enables OK only while a row is selected. Each row's Tag stores that row's position
' in the template list, and btnOK_Click uses it to fetch the template and expose it through
' SelectedTemplate.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.Template

Namespace GUI.MdiChild.AdminSetting.PowerManage.Template
Public Class FWeeklyTimerList
    Inherits System.Windows.Forms.Form


    '***************************************************************
    '*  Private Const
    '***************************************************************

    Private Const SUBITEM_NUMBER As Integer = 0
    ''' <summary>
    ''' Column positions: 0 holds the row number, with an asterisk for the default, and 1 holds the
    ''' template name, matching the order in which DispList adds the text and the subitem.
    ''' </summary>
    Private Const SUBITEM_NAME As Integer = 1

    '***************************************************************
    '*  Private
    '***************************************************************

    Private myParameterInfo As CParameterInfo
    Private myDeviceInfo As DataObject.CDevice
    Private myMessageBox As CMessageBox
    ''' <summary>
    ''' Column definitions are built once in CreateListColumns and then replayed onto the ListView
    ''' by ResetListColumns.
    ''' </summary>
    Private myListColumnCollection As CListView.CListColumnCollection

    '*************************************************************************************************
    ' 選択されたテンプレート
    '*************************************************************************************************
    Private myTemplate As CWeeklyTimerTemplate

    Private Sub InitListView()

        ' The columns must be defined before ResetListColumns iterates the collection, since until
        ' then the collection field is Nothing.
        Me.CreateListColumns()

        CFormUtility.SetListViewStyle(Me.lstTemplate, Nothing, Nothing, False)

        Me.ResetListColumns()

    End Sub

    Private Sub CreateListColumns()

        ' Create list collection.
        Me.myListColumnCollection = New CListView.CListColumnCollection()

        ' Create columns and add to list collection.
        With myListColumnCollection
            .Add(New CListView.CListColumn(SUBITEM_NUMBER, CResource.GetResource("ListColumn_No", "", ""), 40, HorizontalAlignment.Center, True))
            .Add(New CListView.CListColumn(SUBITEM_NAME, CResource.GetResource("ListColumn_TemplateName", "", ""), -2, HorizontalAlignment.Left, True))
        End With

    End Sub

    Private Sub ResetListColumns()

        Dim objColumn As CListView.CListColumn

        ' Clear list collection.
        With Me.lstTemplate
            ' Clear removes existing items and columns alike, so the AddColumn loop rebuilds the
            ' header from scratch instead of appending duplicates.
            .Clear()
            For Each objColumn In myListColumnCollection
                objColumn.AddColumn(.Columns)
            Next
        End With

    End Sub

#Region " 構築・破棄 "

    '--------------------------------------------------------------------
    '   機能:コンストラクタ
    '   引数:
    '   戻値:無し
    '   機能説明: 
    '   備考:
    '--------------------------------------------------------------------
    Public Sub New(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DataObject.CDevice)
        MyBase.New()
        InitializeComponent()
        ' Runs after InitializeComponent because it styles controls the designer creates; the rows
        ' themselves are loaded later, in the Load handler.
        myInit(_ParameterInfo, _DeviceInfo)
    End Sub

#End Region

#Region " プロパティ "
    ''' <summary>
    ''' 選択されたテンプレート
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Public ReadOnly Property SelectedTemplate() As CWeeklyTimerTemplate
        Get
            ' Nothing until OK is pressed, so after Cancel or a close the caller should check
            ' DialogResult before using this.
            Return Me.myTemplate
        End Get
    End Property


#End Region

#Region " 初期化処理 "

    '--------------------------------------------------------------------
    '   機能:初期化処理
    '   引数:
    '   戻値:無し
    '   機能説明: 
    '   備考:
    '--------------------------------------------------------------------
    Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DataObject.CDevice)

        myParameterInfo = _ParameterInfo
        myDeviceInfo = _DeviceInfo

        myMessageBox = New CMessageBox(myParameterInfo.MessageBoxTitle)

        myTemplate = Nothing

        Call CFormUtility.SetFormStyle(Me, CFormUtility.FormSizeType.Size_600_440, _
                                       btnOK, btnCancel, Nothing, ttlSelect, _
                                       hlpSelect, myParameterInfo.HelpFolderPath, _
                                       True, False, True)

        InitListView()


    End Sub

#End Region

#Region " ボタン操作処理 "

    ''' <summary>
    ''' Assumes a row is selected, which SetEnabledButtons guarantees by disabling OK otherwise. Tag
    ''' holds the zero-based list index as text, for example "1" for the second template, and CInt
    ''' turns it back into the index into WeeklyTimerTemplateList. What is returned is that entry's
    ''' Copy(), not the list entry itself.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim idx As Integer

        '選択されたインデックス取得
        idx = CInt(lstTemplate.SelectedItems(0).Tag)

        '選択されたテンプレート取得
        myTemplate = myParameterInfo.FDeviceView.GetTemplate.WeeklyTimerTemplateList(idx).Copy()

        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


#End Region

#Region "テンプレートリストの表示"

    Private Sub FList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DispList()
    End Sub

    Private Sub DispList()
        'リストに表示する文字列

        Dim str As String
        'デフォルトテンプレートのインデックスを保持
        Dim defaultItemIdx As Integer = -1
        Dim idx As Integer = 0
        Dim item As ListViewItem
        Dim theTemplate As CWeeklyTimerTemplate

        With lstTemplate
            .BeginUpdate()
            .Items.Clear()

            ' Removing the sorter keeps the rows in list order, which both the Tag index and
            ' defaultItemIdx depend on.
            .ListViewItemSorter = Nothing
            ' A Nothing list leaves the view empty, so OK stays disabled.
            If Not myParameterInfo.FDeviceView.GetTemplate().WeeklyTimerTemplateList Is Nothing Then
                For Each theTemplate In myParameterInfo.FDeviceView.GetTemplate().WeeklyTimerTemplateList
                    ' Row numbers shown to the user are one-based, while idx stays zero-based for
                    ' the Tag.
                    str = (idx + 1).ToString

                    ' Example: with three templates where the second is the default, the rows read
                    ' 1, 2*, 3 with tags 0, 1, 2, and defaultItemIdx ends at 1.
                    If theTemplate.IsDefault = True Then
                        str &= "*"
                        ' If more than one template is flagged as default, the last one overwrites
                        ' this index and is the one preselected.
                        defaultItemIdx = idx
                    End If

                    item = .Items.Add(str)
                    With item
                        .SubItems.Add(theTemplate.TemplateName)
                        .Tag = idx.ToString
                        idx += 1
                    End With
                Next
            End If
            .EndUpdate()

            If defaultItemIdx <> -1 Then
                ' Preselection runs after EndUpdate, and SetEnabledButtons is called below as
                ' well, so OK is also set correctly when no default exists.
                .Items(defaultItemIdx).Selected = True
            End If
        End With

        SetEnabledButtons()
    End Sub

    Private Sub SetEnabledButtons()

        If lstTemplate.SelectedItems.Count = 0 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If

    End Sub

    Private Sub lstAuthTemplate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTemplate.SelectedIndexChanged
        SetEnabledButtons()
    End Sub

    Private Sub lstAuthTemplate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTemplate.DoubleClick
        ' Routes through PerformClick so that OK's enabled state still governs whether a selection
        ' is returned.
        btnOK.PerformClick()
    End Sub

    Private Sub FList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'Alt+F4キー押下時の処理
        If e.Alt AndAlso e.KeyCode = Keys.F4 Then
            ' Goes through Cancel so that closing with Alt+F4 sets DialogResult to Cancel and
            ' SelectedTemplate stays Nothing.
            btnCancel.PerformClick()
        End If
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        ' Uses hlpSelect, the provider that SetFormStyle received along with the help folder path.
        CFormUtility.DoShowHelp(Me, hlpSelect)
    End Sub
#End Region

End Class
End Namespace
