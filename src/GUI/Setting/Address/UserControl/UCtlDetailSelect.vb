' A user control that shows subject or content setting entries as rows in a three-column ListView
' and lets the user mark one row as the chosen entry, using Select and Unselect buttons or the
' matching context menu items. The chosen entry is stored only as a number string in mySelectedNo,
' which is matched against each row's Tag, while the first column of that row shows the mark text.
' A caller fills the list with one of the SetData overloads, which rebuild the columns and rows
' and then set which controls are enabled. GetData, GetValue and GetText read the result by
' scanning the rows for the chosen number. Each Select or Unselect click raises DataChanged.
Namespace GUI.Setting.Address.UserControl
Public Class UCtlDetailSelect
    Inherits System.Windows.Forms.UserControl

#Region "Enum,Delegate"
    ''' <summary>
    ''' Decides which header text InitListView gives the third column; each SetData overload sets it
    ''' before building the list.
    ''' </summary>
    Public Enum ListType
        Subject = 0
        Contents = 1
    End Enum

    ''' <summary>
    ''' イベントハンドラ
    ''' </summary>
    ''' <remarks></remarks>
    Public Delegate Sub DataChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised at the end of every Select or Unselect click, including clicks made while no row is
    ''' highlighted.
    ''' </summary>
    Public Event DataChanged As DataChangedEventHandler

#End Region

#Region "Constructor"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        MyBase.New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化処理を追加します。
        Call myInit()

    End Sub

#End Region

#Region "Private定数"
    ''' <summary>
    ''' Positions within a row, in the order SetData builds them: the mark, then the number, then
    ''' the name.
    ''' </summary>
    Private Const COLUMN_SELECT As Integer = 0
    Private Const COLUMN_NO As Integer = 1
    Private Const COLUMN_NAME As Integer = 2
#End Region

#Region "Property"
    ''' <summary>
    ''' タイトル
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TitleText() As String
        Get
            Return (Me.lblTitle_Acs.Text)
        End Get
        Set(ByVal Value As String)
            Me.lblTitle_Acs.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' ヘルプテキスト
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property HelpText() As String
        Get
            Return (Me.lblDetail.Text)
        End Get
        Set(ByVal Value As String)
            Me.lblDetail.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' 選択ボタンテキスト
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SelectButtonText() As String
        Get
            Return (Me.btnSelect_Acs.Text)
        End Get
        Set(ByVal Value As String)
            Me.btnSelect_Acs.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' 解除ボタンテキスト
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UnSelectButtonText() As String
        Get
            Return (Me.btnUnSelect_Acs.Text)
        End Get
        Set(ByVal Value As String)
            Me.btnUnSelect_Acs.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' 一覧の編集可否
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Property EnabledList() As Boolean
        Get
            Return (Me.lstView.Enabled)
        End Get
        Set(ByVal Value As Boolean)
            ' Besides enabling the list, it swaps the colors so that a disabled list is drawn with
            ' grey control colors instead of window colors.
            With Me.lstView
                .Enabled = Value
                If Value Then
                    .BackColor = System.Drawing.SystemColors.Window
                    .ForeColor = System.Drawing.SystemColors.WindowText
                Else
                    .BackColor = System.Drawing.SystemColors.Control
                    .ForeColor = System.Drawing.SystemColors.ControlDark
                End If
            End With
        End Set
    End Property

    ''' <summary>
    ''' 選択ボタンの押下可否
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Property EnabledSelect() As Boolean
        Get
            Return (Me.btnSelect_Acs.Enabled)
        End Get
        Set(ByVal Value As Boolean)
            ' The context menu item is kept in step with its button, so both always share the same
            ' enabled state.
            Me.btnSelect_Acs.Enabled = Value
            Me.mnuSelect.Enabled = Value
        End Set
    End Property

    ''' <summary>
    ''' 解除ボタンの押下可否
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Property EnabledUnSelect() As Boolean
        Get
            Return (Me.btnUnSelect_Acs.Enabled)
        End Get
        Set(ByVal Value As Boolean)
            Me.btnUnSelect_Acs.Enabled = Value
            Me.mnuUnSelect.Enabled = Value
        End Set
    End Property
#End Region

#Region "メンバー 変数"
    ''' <summary>
    ''' Set by SetData before InitListView runs, so that the matching name column header is created.
    ''' </summary>
    Private myListType As ListType

    ''' <summary>
    ''' Mark text, loaded once from resources in myInit, written into the first column of the chosen
    ''' row.
    ''' </summary>
    Private mySelect As String

    ''' <summary>
    ''' Number of the chosen entry, compared as a string with each row's Tag; SetData and DoUnSelect
    ''' reset it to "0".
    ''' </summary>
    Private mySelectedNo As String
#End Region

#Region "Private Sub初期化"
    ''' <summary>
    ''' 初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub myInit()
        Me.mySelect = Me.GetResource("EditMode_Select")
    End Sub

    ''' <summary>
    ''' ListViewの初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitListView()
        Const WIDTH_VSCROLL As Integer = 22
        ' Column widths are shared out of the width left after a 22-pixel scrollbar allowance. For
        ' example, a width of 222 gives 200, so the mark and number columns get 20 each and the
        ' name column gets 200 - 40 = 160.
        Dim width As Double = Me.lstView.Width - WIDTH_VSCROLL
        Dim w1 As Integer = CType(width * 0.1, Integer)
        Dim w2 As Integer = CType(width * 0.1, Integer)
        Dim w3 As Integer = CType(width, Integer) - (w1 + w2)

        With Me.lstView
            '最初にClear()を実行しないとエラーや変なことになります。
            Call .BeginUpdate()
            ' Clear removes columns as well as items, so calling SetData again rebuilds the list
            ' rather than adding a second set of columns.
            Call .Clear()
            'Each type of view has its own properties to set up.  Set up for first View Type
            .View = System.Windows.Forms.View.Details
            .MultiSelect = False
            .GridLines = True
            .CheckBoxes = False
            .HideSelection = False
            .HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            .FullRowSelect = True
            .HoverSelection = False
            .ContextMenu = Me.mnuContext
            Call .Columns.Add(Me.GetResource("ListColumn_Select"), w1, System.Windows.Forms.HorizontalAlignment.Center)
            Call .Columns.Add(Me.GetResource("ColumnName_Number"), w2, System.Windows.Forms.HorizontalAlignment.Center)
            Select Case Me.myListType
                Case ListType.Subject
                    Call .Columns.Add(Me.GetResource("ColumnName_EmailSubjectName"), w3, System.Windows.Forms.HorizontalAlignment.Left)
                Case ListType.Contents
                    Call .Columns.Add(Me.GetResource("ColumnName_EmailContentsName"), w3, System.Windows.Forms.HorizontalAlignment.Left)
            End Select
            Call .EndUpdate()
        End With
    End Sub
#End Region

#Region "ビジネスロジック処理"
    Private Function GetResource(ByVal strResource As String) As String
        ' Resource text is looked up by key alone, with the two other arguments passed as empty
        ' strings.
        Return (Global.DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library.CResource.GetResource(strResource, "", ""))
    End Function
#End Region

#Region "Private Sub有効・無効制御"
    ''' <summary>
    ''' 一覧・選択ボタン・解除ボタンの有効・無効化処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetEnabled()
        ' With no rows, the list and both buttons are disabled, so there is nothing to choose or
        ' clear.
        If Me.lstView.Items.Count = 0 Then
            Me.EnabledList = False
            Me.EnabledSelect = False
            Me.EnabledUnSelect = False
        Else
            Me.EnabledList = True
            Dim intIndex As Integer
            Dim strNo As String = Nothing
            Dim strName As String = Nothing
            ' Only the row index is used here; it is -1 when no row's Tag equals mySelectedNo.
            Call Me.PickUpSelectData(strNo, strName, intIndex)
            With Me.lstView
                ' When no entry is chosen, the first row is highlighted and only Select is
                ' offered. Otherwise the chosen row is highlighted, and only Unselect is offered.
                If intIndex < 0 Then
                    .Items(0).Selected = True
                    Me.EnabledSelect = True
                    Me.EnabledUnSelect = False
                Else
                    .Items(intIndex).Selected = True
                    Me.EnabledSelect = False
                    Me.EnabledUnSelect = True
                End If
            End With
        End If
    End Sub
#End Region

#Region "Public Sub設定"
    ''' <summary>
    ''' データ表示処理
    ''' </summary>
    ''' <param name="_SubjectNo"></param>
    ''' <param name="_SubjectSettingCollection"></param>
    ''' <remarks></remarks>
    Public Sub SetData(ByVal _SubjectNo As String, ByVal _SubjectSettingCollection As DataObject.Device.AdminSetting.Permanent.Parameter.CSubjectSettingCollection)
        Me.myListType = ListType.Subject
        Call Me.InitListView()
        ' Starts with no chosen entry; the loop replaces this only if a listed entry's number
        ' equals the requested one.
        Me.mySelectedNo = "0"

        Dim strSelect As String = Nothing
        Dim obj As System.Windows.Forms.ListViewItem = Nothing
        Dim item As DataObject.Device.AdminSetting.Permanent.Parameter.CSubjectSetting
        For Each item In _SubjectSettingCollection
            ' Entries whose IsEntry is false get no row, so they can be neither shown nor chosen.
            If item.IsEntry = True Then
                If _SubjectNo = item.SubjectNo Then
                    Me.mySelectedNo = item.SubjectNo
                    strSelect = Me.mySelect
                Else
                    strSelect = ""
                End If
                obj = Me.lstView.Items.Add(strSelect)
                With obj
                    With .SubItems
                        Call .Add(item.SubjectNo)
                        Call .Add(item.SubjectTitle)
                    End With
                    ' The Tag carries the number that PickUpSelectData and SetEnabledButton
                    ' compare with mySelectedNo.
                    .Tag = item.SubjectNo
                End With
            End If
        Next
        ' Runs after all rows exist, because it highlights a row by index and enables controls by
        ' row count.
        Call Me.SetEnabled()
    End Sub

    ''' <summary>
    ''' データ表示処理
    ''' </summary>
    ''' <param name="_ContectsNo"></param>
    ''' <param name="_ContentSettingCollection"></param>
    ''' <remarks></remarks>
    Public Sub SetData(ByVal _ContectsNo As String, ByVal _ContentSettingCollection As DataObject.Device.AdminSetting.Permanent.Parameter.CContentSettingCollection)
        ' Works like the subject overload, but reads the content number and content text and uses
        ' the content column header.
        Me.myListType = ListType.Contents
        Call Me.InitListView()
        Me.mySelectedNo = "0"

        Dim strSelect As String = Nothing
        Dim obj As System.Windows.Forms.ListViewItem = Nothing
        Dim item As DataObject.Device.AdminSetting.Permanent.Parameter.CContentSetting
        For Each item In _ContentSettingCollection
            If item.IsEntry = True Then
                If _ContectsNo = item.ContentNo Then
                    Me.mySelectedNo = item.ContentNo
                    strSelect = Me.mySelect
                Else
                    strSelect = ""
                End If
                obj = Me.lstView.Items.Add(strSelect)
                With obj
                    With .SubItems
                        Call .Add(item.ContentNo)
                        Call .Add(item.Content)
                    End With
                    .Tag = item.ContentNo
                End With
            End If
        Next
        Call Me.SetEnabled()
    End Sub
#End Region

#Region "Public Sub取得"
    ''' <summary>
    ''' 選択されているリスト行を特定します。
    ''' </summary>
    ''' <param name="strNo"></param>
    ''' <param name="strName"></param>
    ''' <param name="intIndex"></param>
    ''' <remarks></remarks>
    Private Sub PickUpSelectData(ByRef strNo As String, ByRef strName As String, ByRef intIndex As Integer)
        ' These are the results when no row matches: number "0", empty name and index -1.
        strNo = "0"
        strName = ""
        intIndex = -1
        Dim i As Integer = 0
        Dim obj As System.Windows.Forms.ListViewItem = Nothing
        For Each obj In Me.lstView.Items
            With obj
                ' The first row whose Tag equals mySelectedNo wins, and the scan stops there.
                If CStr(.Tag) = Me.mySelectedNo Then
                    intIndex = i
                    ' Sub-items 1 and 2 are the number and name columns added by SetData.
                    strNo = .SubItems(1).Text
                    strName = .SubItems(2).Text
                    Exit For
                End If
                i += 1
            End With
        Next
    End Sub

    ''' <summary>
    ''' 選択されているデータを取得します。
    ''' </summary>
    ''' <param name="_Value"></param>
    ''' <remarks></remarks>
    Public Sub GetData(ByRef _Value As String)
        Dim intIndex As Integer
        Dim strNo As String = ""
        Dim strName As String = ""
        Call Me.PickUpSelectData(strNo, strName, intIndex)
        ' Passes back the chosen number, or "0" when no row is chosen.
        _Value = strNo
    End Sub

    ''' <summary>
    ''' 選択されている表示データを取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetText() As String
        Dim intIndex As Integer
        Dim strNo As String = ""
        Dim strName As String = ""
        Call Me.PickUpSelectData(strNo, strName, intIndex)
        ' Returns the chosen row's name text, or an empty string when no row is chosen.
        Return (strName)
    End Function

    ''' <summary>
    ''' 選択されているデータを取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetValue() As String
        Dim intIndex As Integer
        Dim strNo As String = ""
        Dim strName As String = ""
        Call Me.PickUpSelectData(strNo, strName, intIndex)
        ' Returns the chosen row's number text, or "0" when no row is chosen.
        Return (strNo)
    End Function
#End Region

#Region "Private Sub有効・無効制御"
    ''' <summary>
    ''' 選択・解除ボタンの有効状態を設定します
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetEnabledButton()
        With Me.lstView
            ' When no row is highlighted, both buttons keep their current state.
            If .SelectedItems.Count > 0 Then
                ' If the highlighted row is already the chosen one, only Unselect makes sense. For
                ' any other row, only Select does, so Unselect is always set to the opposite of
                ' Select.
                If CStr(.SelectedItems.Item(0).Tag) = Me.mySelectedNo Then
                    Me.EnabledSelect = False
                Else
                    Me.EnabledSelect = True
                End If
                Me.EnabledUnSelect = Not Me.EnabledSelect
            End If
        End With
    End Sub
#End Region

#Region "Private Subイベント"
    ''' <summary>
    ''' キー アップイベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lstView_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstView.KeyUp
        ' Keyboard navigation can move the highlight to another row, so the buttons are
        ' re-evaluated after each key.
        Call Me.SetEnabledButton()
    End Sub

    ''' <summary>
    ''' マウス アップイベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lstView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstView.MouseUp
        ' A click can highlight a different row, so the buttons are re-evaluated after each mouse
        ' release.
        Call Me.SetEnabledButton()
    End Sub

    ''' <summary>
    ''' 選択解除処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoUnSelect()
        ' Clears the mark from whichever row is currently chosen, which is not necessarily the
        ' highlighted row, then resets the chosen number. If no row matches, only the reset
        ' happens.
        Dim intIndex As Integer
        Dim strNo As String = ""
        Dim strName As String = ""
        Call Me.PickUpSelectData(strNo, strName, intIndex)
        If intIndex <> -1 Then
            Me.lstView.Items(intIndex).SubItems(COLUMN_SELECT).Text = ""
        End If
        Me.mySelectedNo = "0"
    End Sub

    ''' <summary>
    ''' 選択ボタン押下イベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSelect_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect_Acs.Click
        With Me.lstView
            If .SelectedItems.Count > 0 Then
                ' The old mark is removed first so that at most one row shows the mark; then the
                ' highlighted row's Tag becomes the chosen number.
                Call Me.DoUnSelect()
                Me.mySelectedNo = CStr(.SelectedItems.Item(0).Tag)
                .SelectedItems.Item(0).SubItems(COLUMN_SELECT).Text = Me.mySelect
                Call Me.SetEnabledButton()
            End If
        End With
        ' Runs whether or not a row was highlighted, so the button state is refreshed before
        ' listeners are told of the change.
        Call Me.SetEnabledButton()
        RaiseEvent DataChanged(Me, e)
    End Sub

    ''' <summary>
    ''' 解除ボタン押下イベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnUnSelect_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnSelect_Acs.Click
        With Me.lstView
            ' A highlighted row is required, but DoUnSelect clears the chosen entry by
            ' mySelectedNo, not the highlighted row.
            If .SelectedItems.Count > 0 Then
                Call Me.DoUnSelect()
            End If
        End With
        Call Me.SetEnabledButton()
        RaiseEvent DataChanged(Me, e)
    End Sub

    ''' <summary>
    ''' 選択メニュー押下イベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mnuSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelect.Click
        ' Routes the menu item through the button's click handler, so both paths share one
        ' implementation and raise DataChanged once.
        Me.btnSelect_Acs.PerformClick()
    End Sub

    ''' <summary>
    ''' 解除メニュー押下イベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mnuUnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnSelect.Click
        ' Routes through the Unselect button's click handler, so the menu item and the button
        ' behave the same.
        Me.btnUnSelect_Acs.PerformClick()
    End Sub
#End Region

#Region "処理"
    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitControl()
    End Sub
#End Region

End Class
End Namespace
