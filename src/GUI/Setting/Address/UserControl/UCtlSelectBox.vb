' Lets the user pick a destination box for an address parameter, either a user box from the
' device's user box list or a typed box name. ObjectToGUI stores the incoming box ID and name, the
' parameter info and the device. It then fills an internal ListView from the device's user boxes,
' and DispData picks the checked radio button and shows the matching box. The browse button hands
' that ListView to an FSelectList dialog and redisplays after OK. GUIToObject writes the result
' back, and ObjectToGUI must run before browsing because the dialog and DispData read the device
' info it stores.
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Box
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Address.Parameter.Abbr
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent

Namespace GUI.Setting.Address.UserControl
    Public Class UCtlSelectBox
        Inherits System.Windows.Forms.UserControl

#Region " リソース変数定義 "
        ''' <summary>
        ''' Selected user box ID. An empty string means no box is chosen from the list; it is set by
        ''' ObjectToGUI, the browse dialog and the unselect button.
        ''' </summary>
        Private mySelectBoxID As String
        ''' <summary>
        ''' Name taken from the parameter object, read by DispData only when no ID is set, to choose
        ''' between typed-name mode and list mode.
        ''' </summary>
        Private mySelectBoxName As String
        Private myDeviceInfo As DataObject.CDevice
        Private myParameterInfo As CParameterInfo
        ' Sort用変数
        Private myBoxList As ListView

        ''' <summary>
        ''' Passed unchanged to FSelectList when the browse dialog is opened.
        ''' </summary>
        Private myParentType As FSelectList.DataType

#End Region

#Region " オーバーライドメソッド "

#Region " コンストラクタ "
        Public Sub New()
            MyBase.New()
            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()
            myInit()
        End Sub
#End Region

#End Region

#Region " 初期化処理 "
        Private Sub myInit()
            Me.mySelectBoxID = ""
            Me.mySelectBoxName = ""
            ' This ListView is the item source handed to the FSelectList dialog, so it must exist
            ' before CreateListView or the browse click use it.
            Me.myBoxList = New ListView
            InitListView()
        End Sub

        ' ListView共通設定処理
        Private Sub InitListView()
            With Me.myBoxList
                .Columns.Add(CResource.GetResource("ListColumn_Select", "選択", ""), 80, HorizontalAlignment.Left)
                .Columns.Add(CResource.GetResource("ListColumn_BoxID", "ボックスNo.", ""), 65, HorizontalAlignment.Left)
                ' A width of -2 makes WinForms size the box name column to its header text.
                .Columns.Add(CResource.GetResource("ListColumn_BoxName", "ボックス名", ""), -2, HorizontalAlignment.Left)
                .Columns.Add(CResource.GetResource("ListColumn_BoxType", "ボックスの種類", ""), 100, HorizontalAlignment.Left)
                .Columns.Add(CResource.GetResource("ListColumn_BoxOwner", "所有者", ""), 120, HorizontalAlignment.Left)
            End With
        End Sub

        Public Sub InitControl( _
                ByVal objDefine As CBoxMode, _
                ByRef objToolTip As ToolTip, ByVal objParentType As FSelectList.DataType, ByVal objSecurity As DataObject.Device.AdminSetting.Permanent.CSecurity)

            ' データ範囲と入力必須の設定
            Me.txtBox.InitControl(objDefine.Name, PsaInputText.ControlType.All, Me.lblTitleBoxName_Acs, Nothing, objToolTip)

            ' ToolTipテキスト設定処理 Like文字列の設定
            CRadioButton.InitControl(Me.rdoInputBox_Acs, objToolTip)
            CRadioButton.InitControl(Me.rdoSelectList_Acs, objToolTip)

            ' 入力必須にする * の表示
            Me.lblTitleBoxID.Text += "*"
            Me.lblTitleBoxName_Acs.Text += "*"

            ' ユーザボックス用
            Me.myParentType = objParentType

            ' When a password agreement is in force, the typed-name path is hidden, so only the
            ' browse and unselect controls remain usable.
            If objSecurity.IsPasswordAgreement() = True Then
                Me.rdoSelectList_Acs.Visible = False
                Me.rdoInputBox_Acs.Visible = False
                Me.lblTitleBoxName_Acs.Visible = False
                Me.txtBox.Visible = False
            End If
        End Sub

        Public Sub GUIToObject(ByRef objBoxMode As DataObject.Device.Address.Parameter.CBoxMode)
            ' In list mode the name comes from lblBoxName, which DispData fills only when the
            ' stored ID matched a device box; otherwise an ID is written with an empty name.
            If Me.rdoSelectList_Acs.Checked = True Then   ' ボックス一覧から選択
                objBoxMode.BoxID = Me.mySelectBoxID
                objBoxMode.Name = Me.lblBoxName.Text
            Else
                ' In typed-name mode the ID is cleared so only the typed name identifies the box.
                objBoxMode.BoxID = ""
                objBoxMode.Name = Me.txtBox.Text
            End If
        End Sub

        Public Sub ObjectToGUI( _
                ByVal objBoxMode As DataObject.Device.Address.Parameter.CBoxMode, _
                ByVal objParameterInfo As CParameterInfo, _
                ByVal objDeviceInfo As DataObject.CDevice)
            ' These fields must be set before CreateListView and DispData, which both read the
            ' device's user box list.
            Me.mySelectBoxID = objBoxMode.BoxID
            Me.mySelectBoxName = objBoxMode.Name
            Me.myParameterInfo = objParameterInfo
            Me.myDeviceInfo = objDeviceInfo

            ' リスト作成
            Me.CreateListView()

            Me.DispData()
        End Sub

        Private Sub CreateListView()

            ' Sort初期化
            Dim colSort As Integer = -1
            Dim nRowIndex As Integer = 0

            Dim objNewIList As ListViewItem

            Dim objList As ListView = Me.myBoxList
            objList.BeginUpdate()
            objList.Items.Clear()
            objList.ListViewItemSorter = Nothing

            Dim objBoxInfo As CBoxInfo
            ' ユーザーボックス情報を更新
            For Each objBoxInfo In Me.myDeviceInfo.DeviceData.DeviceBox.UserBoxList

                ' The first (Select) column is left blank, and the Tag carries the BoxID for each
                ' row.
                objNewIList = objList.Items.Add("")
                With objNewIList
                    .SubItems.Add(objBoxInfo.BoxID)
                    .SubItems.Add(objBoxInfo.ComInf.BoxName)
                    .SubItems.Add(Me.myParameterInfo.GetBoxAttribute(objBoxInfo.ComInf.BoxAttribute.Attribute))
                    .SubItems.Add(objBoxInfo.CreateInf.UserName)
                    .Tag = objBoxInfo.BoxID
                End With
                nRowIndex += 1
            Next
            objList.EndUpdate()
            objList = Nothing
        End Sub

        ' データ表示処理
        Private Sub DispData()
            ' 未設定の場合、自動作成の共有ボックスを選択
            Me.lblBoxID.Text = ""
            Me.lblBoxName.Text = ""
            Me.txtBox.Text = ""
            ' Example: ID "" with name "" checks the list radio with nothing selected; ID "" with
            ' name "Shared" puts "Shared" in txtBox and checks the input radio; any non-empty ID
            ' searches the box list.
            If Me.mySelectBoxID = "" Then
                ' 自動作成の共有ボックス
                Me.txtBox.Text = Me.mySelectBoxName
                If Me.mySelectBoxName = "" Then
                    ' ボックス一覧から選択
                    Me.rdoSelectList_Acs.Checked = True
                Else
                    ' ボックス名入力
                    Me.rdoInputBox_Acs.Checked = True
                End If
            Else
                ' ボックスリストからボックス情報の検索し選択されているBOX情報を取得する
                Dim objBoxInfo As CBoxInfo
                ' If no box has the stored ID, both labels stay empty but list mode is still
                ' checked, and SetButtonEnabled then disables the unselect button.
                For Each objBoxInfo In Me.myDeviceInfo.DeviceData.DeviceBox.UserBoxList
                    ' IDが一致するデータを取得する
                    If objBoxInfo.BoxID = Me.mySelectBoxID Then
                        ' BOX情報を表示
                        Me.lblBoxID.Text = objBoxInfo.BoxID
                        Me.lblBoxName.Text = objBoxInfo.ComInf.BoxName
                        Exit For
                    End If
                Next
                ' ボックス一覧から選択
                Me.rdoSelectList_Acs.Checked = True
            End If

            'ボタンイネーブル設定
            Me.SetButtonEnabled()
        End Sub
#End Region


        ' SelectListボタンのクリック
        Private Sub btnBrowse_AcsD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowse_AcsD.Click

            ' The dialog receives the same ListView built by CreateListView, plus the resource key
            ' for its tree item.
            Dim objSelectList As FSelectList = New FSelectList(Me.ParentForm, Me.myParameterInfo, myDeviceInfo, myBoxList, "TreeItem_BoxInfo", myParentType)
            With objSelectList

                '画面の初期表示項目IDの設定
                .SelectedID = Me.mySelectBoxID

                Dim resultFSelectList As DialogResult = .ShowDialog()

                '戻り値で処理
                If (resultFSelectList = DialogResult.OK) Then
                    'ID取得
                    mySelectBoxID = .SelectedID
                    ' Only the ID comes back from the dialog, so DispData looks up the name again
                    ' from the device's box list.
                    Me.DispData()
                End If
            End With
            ' ShowDialog forms are not disposed on close, so it is disposed explicitly here.
            objSelectList.Dispose()

        End Sub

        ' ボタンのEnabled制御
        Private Sub SetButtonEnabled()
            ' 自動作成の共有ボックスの場合は、一覧選択領域を禁止する
            Me.btnBrowse_AcsD.Enabled = Not Me.rdoInputBox_Acs.Checked
            ' Both list-area titles follow the browse button, so they are disabled together
            ' whenever typed-name mode is checked.
            Me.lblTitleBoxID.Enabled = Me.btnBrowse_AcsD.Enabled
            Me.lblTitleBoxName.Enabled = Me.btnBrowse_AcsD.Enabled
            ' Unselect is offered only when a box is actually shown in list mode.
            If Me.lblBoxID.Text = "" Then
                Me.btnUnSelect_Acs.Enabled = False
            Else
                Me.btnUnSelect_Acs.Enabled = Not Me.rdoInputBox_Acs.Checked
            End If
            Me.lblTitleBoxName_Acs.Enabled = Me.rdoInputBox_Acs.Checked
            Me.txtBox.Enabled = Me.rdoInputBox_Acs.Checked
        End Sub

        ' ラジオON/OFF検知処理
        Private Sub rdoInputBox_Acs_CheckedChanged(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles rdoInputBox_Acs.CheckedChanged

            Me.SetButtonEnabled()
        End Sub

        ' ラジオON/OFF検知処理
        Private Sub rdoSelectList_Acs_CheckedChanged(ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) Handles rdoSelectList_Acs.CheckedChanged

            Me.SetButtonEnabled()
        End Sub

        ''' <summary>
        ''' Clearing both the ID and the name makes DispData fall back to list mode with nothing
        ''' selected.
        ''' </summary>
        Private Sub btnUnSelect_Acs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUnSelect_Acs.Click
            mySelectBoxID = ""
            mySelectBoxName = ""
            Me.DispData()
        End Sub
    End Class
End Namespace
