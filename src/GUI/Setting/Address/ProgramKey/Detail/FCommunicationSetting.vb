' Runs a modal dialog that edits the communication settings of one program key held in
' myEditProgramKey. Construction styles and positions the form, prepares the detail controls and
' creates the five list columns. The caller must set EditProgramKey and OriginalProgramKey before
' the form loads, because the Load handler runs ObjectToGUI, and that reads both objects.
' ObjectToGUI copies the key into the detail controls, builds one summary row per setting and then
' hooks the controls' DataChanged events. Each detail control's Tag holds its row index and each
' row's Tag holds its setting type, which is how selecting a row shows a control and how editing a
' control refreshes its row. OK copies the controls back with GUIToObject, then runs field
' validation and a combination check, and it closes the dialog only when both pass.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Address.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library


Namespace GUI.Setting.Address.ProgramKey.Detail
Partial Public Class FCommunicationSetting
    '-----------------------------------------------------------------------------------------------------
    ' 定数定義
    '-----------------------------------------------------------------------------------------------------
    Private Const SCROLLBAR_WIDTH As Integer = 22

    ''' <summary>
    ''' Column positions in lstSetting. They match the order in which InitListView adds the columns
    ''' and the order in which CreateViewSubItem fills a row: status mark, group title, item name,
    ''' display value and error result.
    ''' </summary>
    Private Const COLUMN_STATUS As Integer = 0
    Private Const COLUMN_SUBJECT As Integer = 1
    Private Const COLUMN_ITEM As Integer = 2
    Private Const COLUMN_VALUE As Integer = 3
    Private Const COLUMN_RESULT As Integer = 4

#Region " 変数定義 "
    ' 配列をシャローコピーにするとObjectToGUI後の値の保持とDefault値の保持が1個の配列になる為
    ' strDefaultItemをしようして常に初期値を保持しておき次のDataChengedProcess時に利用する。

    '-----------------------------------------------------------------------------------------------------
    ' 変数定義
    '-----------------------------------------------------------------------------------------------------
    private myEditProgramKey As CProgramKey      ' Publicメンバーに向かない
    ''' <summary>
    ''' Baseline key that is only read. GetDefaultData compares every row against it to decide
    ''' whether the row shows the update mark.
    ''' </summary>
    private myOriginalProgramKey As CProgramKey

    ''' <summary>
    ''' Supplies the message box title, the help folder, the data folder for the combination rules
    ''' and the ON/OFF/no-setting captions used in the Value column.
    ''' </summary>
    Private myParameterInfo As CParameterInfo
    Private myDeviceInfo As DataObject.CDevice

    ''' <summary>
    ''' Counter of the next list row index. InitForm resets it to 0 and CreateViewSubItem stamps it
    ''' into each detail control's Tag before incrementing it.
    ''' </summary>
    Private myListIndex As Integer
    ''' <summary>
    ''' Error dialog helper, created in myInit with the title from myParameterInfo and used by
    ''' btnOK_Click when any check fails.
    ''' </summary>
    Private myMessageBox As Library.CMessageBox

#End Region

#Region " コンストラクタ "
    '=============================================================================
    ''' <summary>
    ''' FCommunicationSettingコンストラクタ
    '''   - オーバーロード
    ''' </summary>
    '''   - 
    ''' <param name="_Parent">Parent画面情報</param>
    ''' <param name="_ParameterInfo">パラメータ情報</param>
    ''' <param name="_DeviceInfo">プラグインが動作している機器情報</param>
    ''' <remarks>
    ''' (*) 
    ''' </remarks>
    Public Sub New(ByVal _Parent As System.Windows.Forms.Form, _
                   ByVal _ParameterInfo As CParameterInfo, _
                   ByVal _DeviceInfo As DataObject.CDevice)
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent must run first, because myInit and the routines it calls use the
        ' designer-created controls such as lstSetting, btnOK and the detail controls.
        Call myInit(_Parent, _ParameterInfo, _DeviceInfo)
    End Sub
#End Region

#Region " IProgramKey プロパティ "
    ''' <summary>
    ''' The object the dialog edits in place. btnOK_Click writes the control values into it through
    ''' GUIToObject even when validation then fails, so after a rejected OK it already holds the
    ''' edited values.
    ''' </summary>
    Public Property EditProgramKey() As CProgramKey
        Get
            Return myEditProgramKey
        End Get
        Set(ByVal Value As CProgramKey)
            myEditProgramKey = Value
        End Set
    End Property

    ''' <summary>
    ''' Baseline used only for the status column comparison. It is not written anywhere in this
    ''' form.
    ''' </summary>
    Public Property OriginalProgramKey() As CProgramKey
        Get
            Return myOriginalProgramKey
        End Get
        Set(ByVal Value As CProgramKey)
            myOriginalProgramKey = Value
        End Set
    End Property
#End Region

#Region " 画面表示 "

    '=============================================================================
    ''' <summary>
    ''' 初期化ルーチン
    ''' </summary>
    ''' <param name="_Parent">Parent画面情報</param>
    ''' <param name="_ParameterInfo">パラメーター情報</param>
    ''' <param name="_DeviceInfo">プラグインが動作してる機器情報</param>
    ''' <remarks>Parent画面、パラメーター情報、デバイス情報を設定し、
    ''' FormOKボタン 名称クラス インスタンス生成
    ''' FormOKボタン クラス インスタンス生成 を行います。
    ''' そして、フォームの初期設定を行い先頭の明細データを表示します。</remarks>
    Private Sub myInit(ByVal _Parent As System.Windows.Forms.Form, _
                       ByVal _ParameterInfo As CParameterInfo, _
                       ByVal _DeviceInfo As DataObject.CDevice)
        ' パラメタの情報
        myParameterInfo = _ParameterInfo
        myDeviceInfo = _DeviceInfo
        ' FormOKボタン 名称クラス インスタンス生成
        myMessageBox = New Library.CMessageBox(myParameterInfo.MessageBoxTitle)

        ' フォームの設定を行う
        Call CFormUtility.SetFormStyle(Me, _
                                       CFormUtility.FormSizeType.Size_600_440, _
                                       btnOK, btnCancel, Nothing, _
                                       ttpScanSetting, hlpScanSetting, _
                                       _ParameterInfo.HelpFolderPath, _
                                       True, False, True)

        ' Positioning uses the parent form and needs the size fixed by SetFormStyle just above.
        Call CFormUtility.SetFormPosition(_Parent, Me)
        Call InitControl()
        ' Docks every detail control to fill its parent. Which one the user sees is then decided
        ' only by Visible, through AllOff and the selection handler.
        Call AllInitialize()

        ' Only the columns are created here. The rows depend on the edit key and are added later
        ' from the Load handler through ObjectToGUI and InitForm.
        Call InitListView(SCROLLBAR_WIDTH)

        ' Error時のみ表示を行う。
        Call VisibleCombinationErrorList(False)
    End Sub

    '=============================================================================
    ''' <summary>
    ''' FunctionColorSettingコントロール初期処理
    ''' </summary>
    ''' <remarks>
    ''' FunctionSetting 明細表示部のComboControl初期化する。
    ''' </remarks>
    Private Sub InitControl()
        ' 通信設定 Radio
        CRadioButton.InitControl(rdoEntryOn_Acs, ttpScanSetting)
        ' Both radio buttons are initialised alike. Their checked state is set later in
        ' ObjectToGUI from IsEnableCommunicationSetting.
        CRadioButton.InitControl(rdoEntryFalse_Acs, ttpScanSetting)

        ' E-Mail通知先
        ctlEmail.InitControl(DefAddress_ProgramKey.SendConfiguration.NotificationMode.EmailMode.ToInfo, PsaInputText.ControlType.All, lblNecessary, ttpScanSetting)

        ' ファイル名
        ctlFileName.InitControl(DefAddress_ProgramKey.JobCommonConfiguration.JobInfo.JobName, PsaInputText.ControlType.All, lblNecessary, ttpScanSetting)

        ' Eメールタイトル（参照ボタン）
        ctlEmailTitle.InitControl()
        ' Eメール本文（参照ボタン）
        ctlEmailContent.InitControl()
        ' クイック送信
        ctlQuickSend.InitControl(ttpScanSetting)
        ' ポーリング送信
        ctlPollingSend.InitControl(ttpScanSetting)
        'Ｆコード指定送信
        ctlFCode.InitControl(DefAddress_ProgramKey.FaxConfiguration.FaxSendMode, lblNecessary, ttpScanSetting)
        'Password
        ctlPasswordSend.InitControl(DefAddress_ProgramKey.FaxConfiguration.FaxSendMode.TxPWD, PsaInputText.ControlType.OnlyNumeric, lblNecessary, ttpScanSetting)
        ' 時間設定
        ctlTime.InitControl(DefAddress_ProgramKey.FaxConfiguration.FaxSendMode.Timer, ttpScanSetting)

    End Sub

    ''' <summary>
    ''' Splits the usable list width into five columns in the proportions 10/10/15/30 percent, with
    ''' the rest going to the result column. Each call appends five more columns, so it is meant to
    ''' run once on an empty list, as myInit does.
    ''' </summary>
    Public Sub InitListView(ByVal intScrollBarWidth As Integer)
        Dim sngColWidth As Double
        Dim intColWidthStatus As Integer = 0
        Dim intColWidthSubject As Integer = 0
        Dim intColWidthItem As Integer = 0
        Dim intColWidthValue As Integer = 0
        Dim intColWidthResult As Integer = 0

        ' Removes the scrollbar allowance from the list width before the split. For example, a
        ' width of 522 gives 500 usable pixels.
        sngColWidth = lstSetting.Width - intScrollBarWidth
        intColWidthStatus = CInt(sngColWidth * 0.1)
        intColWidthSubject = CInt(sngColWidth * 0.1)
        intColWidthItem = CInt(sngColWidth * 0.15)
        intColWidthValue = CInt(sngColWidth * 0.3)
        ' The result column takes whatever is left, so rounding in the other columns never leaves
        ' a gap. With 500 pixels the columns are 50, 50, 75 and 150, and the result column gets
        ' 500 - 325 = 175.
        intColWidthResult = CInt(sngColWidth) - (intColWidthStatus + intColWidthSubject _
                                                      + intColWidthItem + intColWidthValue)

        With lstSetting
            ' The property and column changes are batched between BeginUpdate and EndUpdate so the
            ' list repaints once.
            .BeginUpdate()
            .View = View.Details
            .MultiSelect = False                        ' Boolean:複数行選択をさせない
            .GridLines = True                           ' Boolean:罫線を表示
            .CheckBoxes = False                         ' Boolean:ListView(値なしキーマン)はチェックなし
            .HideSelection = False                      ' クリックしてフォーカスが外れても選択を反転表示
            .HeaderStyle = ColumnHeaderStyle.Nonclickable    ' 再ソートかけるとDB登録順序がおかしくなる
            .FullRowSelect = True                       ' 行をクリックして複数選択
            .HoverSelection = False                     ' マウスをあてただけで行選択（Microsoft:リリースノート記載あり）

            ' 列を追加します
            .Columns.Add(GetResource("ColumnName_Status"), intColWidthStatus, HorizontalAlignment.Left)
            .Columns.Add(GetResource("ColumnName_Subject"), intColWidthSubject, HorizontalAlignment.Left)
            .Columns.Add(GetResource("ColumnName_Item"), intColWidthItem, HorizontalAlignment.Left)
            .Columns.Add(GetResource("ColumnName_Value"), intColWidthValue, HorizontalAlignment.Left)
            .Columns.Add(GetResource("ColumnName_Result"), intColWidthResult, HorizontalAlignment.Left)

            .EndUpdate()
        End With
    End Sub

    '=============================================================================
    ''' <summary>
    ''' リソースファイルから内容を返す
    ''' </summary>
    ''' <param name="strResource">リソースキー</param>
    ''' <returns>リソースファイルから取り出した内容</returns>
    '''<remarks></remarks>
    Private Function GetResource(ByVal strResource As String) As String
        ' Every column caption, status mark and error text on this form is looked up through this
        ' helper by resource key.
        Return CResource.GetResource(strResource, "", "")
    End Function

    '=============================================================================
    ''' <summary>
    ''' フォームの初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitForm()
        ' Ｆコード指定送信あり
        myListIndex = 0     ' ListView Init

        ' 共通
        Call DispCommonSetting()
        ' Fax
        DispFaxSetting()
    End Sub

#Region " ListView "

    '=============================================================================
    ''' <summary>
    ''' 共通時のListView作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DispCommonSetting()
        ' Adds the four common rows in a fixed order: e-mail notification, file name, e-mail title
        ' and e-mail body. Because InitForm starts the counter at 0, these rows take indices 0 to
        ' 3.
        Dim strTitle As String

        ' Ｆコード指定送信なし
        strTitle = GetResource("ColumnTitleName_Common")
        ' E-Mail通知先
        CreateViewSubItem(strTitle, GetResource("ColumnName_EmailDest"), CConst.TypeProgramKey.ctlEmail)
        ' ファイル名
        CreateViewSubItem(strTitle, GetResource("ColumnName_FileName"), CConst.TypeProgramKey.ctlFileName)
        ' Eメールタイトル
        CreateViewSubItem(strTitle, GetResource("ColumnName_EmailTitle"), CConst.TypeProgramKey.ctlEmailTitle)
        ' Eメール本文
        CreateViewSubItem(strTitle, GetResource("ColumnName_EmailContent"), CConst.TypeProgramKey.ctlEmailContent)
    End Sub

    '=============================================================================
    ''' <summary>
    ''' ファックス時のListView作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DispFaxSetting()
        ' Adds the F-code, password and timer rows, which become rows 4 to 6. Only a key whose
        ' send group is Fax gets them, so for other groups these three controls get no row and no
        ' Tag from this form.
        Dim strTitle As String

        ' Ｆコード指定送信あり
        strTitle = GetResource("ColumnTitleName_Fax")
        ' The check reads the edit key, so that key has to be set before Load.
        If Me.myEditProgramKey.WhatIsMySendGroup = CEnumDefine.SendGroupType.Fax Then
            ' Ｆコード指定送信
            CreateViewSubItem(strTitle, GetResource("ColumnName_FCode"), CConst.TypeProgramKey.ctlFCode)
            ' Fコード指定送信（pass）
            CreateViewSubItem(strTitle, GetResource("ColumnName_FCodePassWord"), CConst.TypeProgramKey.ctlPassWordSend)
            ' 時間指定送信
            CreateViewSubItem(strTitle, GetResource("ColumnName_TimeSend"), CConst.TypeProgramKey.ctlTime)
        End If
    End Sub

    '=============================================================================
    ''' <summary>
    ''' 各明細データのリストビューへの追加処理
    ''' </summary>
    ''' <param name="strTitle">ScreenDataの設定情報</param>
    ''' <param name="strName">ScreenData名</param>
    ''' <remarks>ScreenDataをリストビュー(lstSetting）に追加する</remarks>
    Private Sub CreateViewSubItem(ByVal strTitle As String _
                                  , ByVal strName As String _
                                  , ByVal enmType As CConst.TypeProgramKey)
        ' Builds one summary row and links it to its detail control in both directions. The row's
        ' Tag stores the setting type and the control's Tag stores the row index. The status
        ' column is worked out by comparing the control's current value (GetDisplayData) with the
        ' value in the original key (GetDefaultData).
        Dim strValue As String
        Dim strDefaultItem As String
        Dim strDisplayItem As String

        ' 初期値取得（List用の編集は行わない)
        strValue = GetDisplayData(enmType)
        ' The default comes from myOriginalProgramKey rather than the edit key, so a row shows the
        ' update mark whenever the value loaded into the control differs from the original, even
        ' before the user touches anything.
        strDefaultItem = GetDefaultData(enmType)

        ' 表示用Text作成
        strDisplayItem = GetDisplayValue(enmType)

        ' リストに追加する。
        With lstSetting.Items.Add(GetEditMode(strValue, strDefaultItem))
            .SubItems.Add(strTitle)             ' グループ名
            .SubItems.Add(strName)              ' Sub機能名
            .SubItems.Add(strDisplayItem)       ' 値
            .SubItems.Add("")                   ' Result Blank
            ' The setting type is stored on the row so that lstSetting_SelectedIndexChanged can
            ' cast the Tag back with CInt and pick the control to show.
            .Tag = enmType
        End With

        ' 各コントロールにリストのIndex番号を設定する(リストと関連付け)
        With GetControl(enmType)
            ' The index is stored as a string. The change handlers and error routines turn it back
            ' into a row number with CInt. For example, the e-mail title control on a Fax key gets
            ' "2", and its DataChanged event updates row 2.
            .Tag = myListIndex.ToString
            ' The row index matches the row's position only because rows are appended in the same
            ' order and the list starts empty when InitForm resets the counter.
            myListIndex = myListIndex + 1
        End With
    End Sub

    '=============================================================================
    ''' <summary>
    ''' タイプに応じた操作対象のコントロールを取得する
    ''' </summary>
    ''' <returns>操作対象のコントロール</returns>
    ''' <remarks>CreateViewSubItem:リストビューを作成する
    ''' </remarks>
    Public Function GetControl(ByVal enmType As CConst.TypeProgramKey) As Control
        ' Maps a setting type to its detail control. CreateViewSubItem depends on this to stamp
        ' the row index.
        Select Case enmType
            Case CConst.TypeProgramKey.ctlEmail
                Return ctlEmail

            Case CConst.TypeProgramKey.ctlFileName
                Return ctlFileName

            Case CConst.TypeProgramKey.ctlEmailTitle
                Return ctlEmailTitle

            Case CConst.TypeProgramKey.ctlEmailContent
                Return ctlEmailContent

            Case CConst.TypeProgramKey.ctlQuickSend
                Return ctlQuickSend

            Case CConst.TypeProgramKey.ctlPollingSend
                Return ctlPollingSend

            Case CConst.TypeProgramKey.ctlFCode
                Return ctlFCode
            Case CConst.TypeProgramKey.ctlPassWordSend
                Return ctlPasswordSend

            Case CConst.TypeProgramKey.ctlTime
                Return ctlTime

        End Select
        ' Reached for a type with no case above. CreateViewSubItem would then fail at With
        ' GetControl(...).Tag, so every type that gets a row must be listed here.
        Return Nothing
    End Function


#End Region

#End Region

#Region " オブジェクト <-> ＧＵＩ "

    '=============================================================================
    ''' <summary>
    ''' オブジェクト情報→ＧＵＩコントロール
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ObjectToGUI()
        ' コンボボックスの初期化
        Call InitCombo()

        ' This is the same reference as myEditProgramKey, not a copy, so anything read here
        ' reflects the caller's object directly.
        Dim objEditProgramKey As CProgramKey = Me.myEditProgramKey

        ' The password-send and F-code settings share one TxPWD field. Each control gets the
        ' stored password only when its own switch is on, and an empty string otherwise, so a
        ' password never shows under the switch that is off. Quick and polling send are loaded
        ' into their controls here but get no list row.
        With objEditProgramKey
            With .SendConfiguration
                ' 通信設定(E-Mail通知先)
                ctlEmail.SetData(.NotificationMode.IsNotification, .NotificationMode.EmailMode.ToInfo)
                ' 通信設定(Eメールタイトル)
                ctlEmailTitle.SetData(.EmailInfo.SubjectNo, _
                                      myDeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.SubjectSettingList)
                ' E-mail本文
                ctlEmailContent.SetData(.EmailInfo.ContentsNo, _
                                      myDeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.ContentSettingList)
            End With

            '基本設定
            With .JobCommonConfiguration.JobInfo
                ' ファイル名
                ctlFileName.SetData(.JobName)
            End With

            ' FaxMode
            With .FaxConfiguration.FaxSendMode
                ' クイックメモリ送信
                ctlQuickSend.SetData(.IsQuickSend)
                ' ポーリング送信
                ctlPollingSend.SetData(.IsPollingSend)
                'Password
                If .IsPasswordSend Then ctlPasswordSend.SetData(.IsPasswordSend, .TxPWD) _
                                   Else ctlPasswordSend.SetData(.IsPasswordSend, String.Empty)
                'F-Code
                If .IsFCode Then ctlFCode.SetData(.IsFCode, .TxSUB, .TxPWD) _
                                     Else ctlFCode.SetData(.IsFCode, .TxSUB, String.Empty)
                'Time
                ctlTime.SetData(.Timer.IsEnable, .Timer.TimeAccessValue.Hour, .Timer.TimeAccessValue.Minute)
            End With
        End With

        ' フォームの初期化
        Call InitForm()

        ' OFF時からONに変化した時に 
        ' デフォルト値として保持している値のSw(Default:OFF/ON/ON)
        ' 上記デフォルト値を情報として保持するのは未設定行の表示色を
        ' デフォルト値と異なる値を設定したラインの表示と未設定ラインの表示
        ' かを区別する為 (Default:Blue/Black)と表示される。
        rdoEntryOn_Acs.Checked = objEditProgramKey.IsEnableCommunicationSetting
        ' Setting Checked raises the radio handlers only when the value actually changes, which is
        ' why SetEnableSetting is also called directly below.
        rdoEntryFalse_Acs.Checked = Not objEditProgramKey.IsEnableCommunicationSetting

        ' The DataChanged handlers are attached only after this point, by AddHandlerProcess.
        ' Loading values with SetData earlier therefore never runs DataChengedProcess, whose
        ' sender Tag must already hold a row index.
        Call SetEnableSetting(objEditProgramKey.IsEnableCommunicationSetting)

        ' クイックメモリ送信event
        ' ポーリング送信event
        ' Ｆコード指定送信の設定を行うコントロールにイベントを追加する
        Call AddHandlerProcess()

    End Sub

    ''' <summary>
    ''' Greys the list out or restores it to reflect the communication switch, and sets the enabled
    ''' state of the title, the list and the detail panel together.
    ''' </summary>
    Private Sub SetEnableSetting(ByVal blnEnabled As Boolean)
        With lstSetting
            If blnEnabled = True Then
                .BackColor = System.Drawing.SystemColors.Window
                .ForeColor = System.Drawing.SystemColors.WindowText
                .GridLines = True
                ' When the list is enabled and has rows but nothing is selected, the first row is
                ' selected, which also shows its detail control through the selection handler.
                If .Items.Count > 0 Then
                    If .SelectedItems.Count = 0 Then
                        .Items(0).Selected = True
                    End If
                End If
            Else
                .BackColor = SystemColors.Control
                .ForeColor = SystemColors.ControlDark
                .GridLines = False
                ' When disabling, the first selected row is deselected. Otherwise row 0 is
                ' selected, which requires at least one row to exist.
                If .SelectedItems.Count > 0 Then
                    .SelectedItems(0).Selected = False
                Else
                    ' If nothing is selected while disabling, row 0 becomes selected and its
                    ' detail control is shown, even though the panel is then disabled.
                    .Items(0).Selected = True
                End If
            End If
        End With
        ' lstSetting.Enabled and pnlSetting.Enabled follow the same flag, so the detail controls
        ' cannot be edited while communication setting is off.
        lblTitle.Enabled = blnEnabled
        lstSetting.Enabled = blnEnabled
        ' ListControlのClickイベント発生 
        pnlSetting.Enabled = blnEnabled      ' '07/04/26
    End Sub

    ''' <summary>
    ''' Resets every communication field of the key to a blank state. Strings become empty, switches
    ''' become False, and the e-mail subject/content numbers and the timer hour/minute become "0".
    ''' GUIToObject calls it when the Off button is checked, so any values entered before switching
    ''' off are discarded.
    ''' </summary>
    Private Sub InitObject(ByVal objEditProgramKey As CProgramKey)
        With objEditProgramKey
            With .SendConfiguration
                ' 通信設定(E-Mail通知先)
                With .NotificationMode
                    .IsNotification = False
                    .EmailMode.ToInfo = String.Empty
                End With

                With .EmailInfo
                    ' Subject and content numbers are stored as strings, so the blank value is the
                    ' text "0" rather than a number.
                    .SubjectNo = "0"
                    .ContentsNo = "0"
                End With
            End With

            '基本設定
            With .JobCommonConfiguration.JobInfo
                .JobName = String.Empty
            End With

            With .FaxConfiguration.FaxSendMode
                .IsQuickSend = False
                .IsPollingSend = False
                .IsPasswordSend = False
                .IsFCode = False
                .TxSUB = String.Empty
                .TxPWD = String.Empty
                With .Timer
                    .IsEnable = False
                    With .TimeAccessValue
                        .Hour = "0"
                        .Minute = "0"
                    End With
                End With
            End With
        End With
    End Sub

    '=============================================================================
    ''' <summary>
    ''' ＧＵＩコントロール→オブジェクト情報
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GUIToObject(ByVal objEditProgramKey As CProgramKey)

        ' Temporary holder for the password text read from both the password and the F-code
        ' controls. It is reused, so the F-code read replaces whatever the password read left in
        ' it.
        Dim strTmpData As String = String.Empty


        ' With Off checked, the flag is stored as False and the whole section is reset, so nothing
        ' in the controls is saved.
        If rdoEntryFalse_Acs.Checked = True Then
            objEditProgramKey.IsEnableCommunicationSetting = False
            Call InitObject(objEditProgramKey)
        Else
            ' 行ObjectにGUIの値を設定
            With objEditProgramKey

                ' This branch runs whenever Off is not checked. If neither button were checked,
                ' the flag would be stored as False while the control values would still be
                ' copied.
                .IsEnableCommunicationSetting = rdoEntryOn_Acs.Checked
                With .SendConfiguration
                    ' 通信設定(E-Mail通知先)
                    With .NotificationMode
                        ' Each detail control writes its state straight into the key's fields.
                        ctlEmail.GetData(.IsNotification, .EmailMode.ToInfo)
                    End With
                    With .EmailInfo
                        ctlEmailTitle.GetData(.SubjectNo)
                        ctlEmailContent.GetData(.ContentsNo)
                    End With
                End With

                ' ジョブ指定設定
                With .JobCommonConfiguration.JobInfo
                    ' ファイル名
                    ctlFileName.GetData(.JobName)
                End With

                ' TxPWD is shared. It is first taken from the password control when password send
                ' is on, then overwritten by the F-code control when F-code is on. For example,
                ' password "1234" with password send on and "5678" with F-code on stores "5678".
                ' With both switches off, TxPWD keeps whatever value it already had.
                With .FaxConfiguration.FaxSendMode
                    ' クイック送信
                    ctlQuickSend.GetData(.IsQuickSend)
                    ' ポーリング送信
                    ctlPollingSend.GetData(.IsPollingSend)
                    'Password
                    ctlPasswordSend.GetData(.IsPasswordSend, strTmpData)
                    ' The password text is saved only when password send is on, so a password
                    ' typed while the switch is off is dropped.
                    If .IsPasswordSend Then .TxPWD = strTmpData

                    'F-Code

                    ctlFCode.GetData(.IsFCode, .TxSUB, strTmpData)
                    ' Runs after the password assignment, so when both switches are on, the F-code
                    ' password wins.
                    If .IsFCode Then .TxPWD = strTmpData
                    'Time
                    ctlTime.GetData(.Timer.IsEnable, .Timer.TimeAccessValue.Hour, .Timer.TimeAccessValue.Minute)

                End With
            End With
        End If

    End Sub
#End Region

#Region " DataChanged共通処理 "

    '=============================================================================
    ''' <summary>
    ''' データ表示コントロールからグリッドへの変換
    ''' </summary>
    ''' <param name="enmType"></param>
    ''' <returns>表示コントロールの設定値（Stringの配列）</returns>
    ''' <remarks></remarks>
    Public Function GetDisplayData(ByVal enmType As CConst.TypeProgramKey) As String
        ' Returns each control's raw value as a string for comparison with GetDefaultData in
        ' GetEditMode. It does no formatting for display; the Value column text comes from
        ' GetDisplayValue. An unknown type returns "".
        Dim strValue As String = ""

        ' GUI->表示データ
        ' 文字の扱いだけの処理をしています。
        Select Case enmType
            Case CConst.TypeProgramKey.ctlEmail
                strValue = ctlEmail.GetValue
            Case CConst.TypeProgramKey.ctlFileName
                strValue = ctlFileName.GetValue
            Case CConst.TypeProgramKey.ctlEmailTitle
                strValue = ctlEmailTitle.GetValue
            Case CConst.TypeProgramKey.ctlEmailContent
                strValue = ctlEmailContent.GetValue
            Case CConst.TypeProgramKey.ctlQuickSend
                strValue = ctlQuickSend.GetValue
            Case CConst.TypeProgramKey.ctlPollingSend
                strValue = ctlPollingSend.GetValue
            Case CConst.TypeProgramKey.ctlFCode
                strValue = ctlFCode.GetValue
            Case CConst.TypeProgramKey.ctlPassWordSend
                strValue = ctlPasswordSend.GetValue
            Case CConst.TypeProgramKey.ctlTime
                strValue = ctlTime.GetValue
        End Select

        Return strValue

    End Function


    '=============================================================================
    ''' <summary>
    ''' 初期値
    ''' </summary>
    ''' <param name="enmType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetDefaultData(ByVal enmType As CConst.TypeProgramKey) As String
        Dim strValue As String = ""

        ' Reads the original key, not the edit key. The composite controls' CreateValueList builds
        ' the comparison string from the stored fields. For the status to be correct, it must
        ' produce the same form as that control's GetValue.
        Dim objEditProgramKey As CProgramKey = myOriginalProgramKey

        With objEditProgramKey
            Select Case enmType
                Case CConst.TypeProgramKey.ctlEmail
                    ' E-mail notification combines the notify switch and the address into one
                    ' comparison value, so changing either one marks the row as updated.
                    strValue = ctlEmail.CreateValueList(.SendConfiguration.NotificationMode.IsNotification, .SendConfiguration.NotificationMode.EmailMode.ToInfo)
                Case CConst.TypeProgramKey.ctlFileName
                    strValue = .JobCommonConfiguration.JobInfo.JobName
                Case CConst.TypeProgramKey.ctlEmailTitle
                    strValue = .SendConfiguration.EmailInfo.SubjectNo
                Case CConst.TypeProgramKey.ctlEmailContent
                    strValue = .SendConfiguration.EmailInfo.ContentsNo
                Case CConst.TypeProgramKey.ctlQuickSend
                    ' A Boolean is assigned to a String here, so the comparison value becomes the
                    ' Boolean's text form.
                    strValue = .FaxConfiguration.FaxSendMode.IsQuickSend
                Case CConst.TypeProgramKey.ctlPollingSend
                    strValue = .FaxConfiguration.FaxSendMode.IsPollingSend
                Case CConst.TypeProgramKey.ctlFCode
                    strValue = ctlFCode.CreateValueList(.FaxConfiguration.FaxSendMode.IsFCode, .FaxConfiguration.FaxSendMode.TxSUB, .FaxConfiguration.FaxSendMode.TxPWD)
                Case CConst.TypeProgramKey.ctlPassWordSend
                    strValue = ctlPasswordSend.CreateValueList(.FaxConfiguration.FaxSendMode.IsPasswordSend, .FaxConfiguration.FaxSendMode.TxPWD)
                Case CConst.TypeProgramKey.ctlTime
                    strValue = ctlTime.CreateValueList(.FaxConfiguration.FaxSendMode.Timer.IsEnable, .FaxConfiguration.FaxSendMode.Timer.TimeAccessValue.Hour, .FaxConfiguration.FaxSendMode.Timer.TimeAccessValue.Minute)


            End Select
        End With

        Return strValue
    End Function

    '============================================================================
    ''' <summary>
    ''' 表示領域用のデータの取得
    ''' </summary>
    ''' <param name="enmType"></param>
    ''' <returns>表示コントロールの設定値（Stringの配列）</returns>
    ''' <remarks></remarks>
    Public Function GetDisplayValue(ByVal enmType As CConst.TypeProgramKey) As String
        ' Builds the text shown in the Value column. The ON, OFF and no-setting captions come from
        ' myParameterInfo and are passed to each control to word its state.
        Dim strValue As String = ""

        ' GUI->表示データ
        Select Case enmType
            Case CConst.TypeProgramKey.ctlEmail
                strValue = ctlEmail.GetText(myParameterInfo.MsgFuncNoSetting)
            Case CConst.TypeProgramKey.ctlFileName
                 strValue = ctlFileName.GetText()
            Case CConst.TypeProgramKey.ctlEmailTitle
                strValue = ctlEmailTitle.GetText()
            Case CConst.TypeProgramKey.ctlEmailContent
                strValue = ctlEmailContent.GetText()
            Case CConst.TypeProgramKey.ctlQuickSend
                strValue = ctlQuickSend.GetText(myParameterInfo.MsgFuncON, myParameterInfo.MsgFuncOFF)
            Case CConst.TypeProgramKey.ctlPollingSend
                 strValue = ctlPollingSend.GetText(myParameterInfo.MsgFuncON, myParameterInfo.MsgFuncOFF)
            Case CConst.TypeProgramKey.ctlFCode
                strValue = ctlFCode.GetText(myParameterInfo.MsgFuncOFF)
            Case CConst.TypeProgramKey.ctlPassWordSend
                strValue = ctlPasswordSend.GetText(myParameterInfo.MsgFuncOFF)
            Case CConst.TypeProgramKey.ctlTime
                strValue = ctlTime.GetText(myParameterInfo.MsgFuncNoSetting)
        End Select
        Return strValue
    End Function

    '=============================================================================
    ''' <summary>
    ''' Lst行の編集モード
    ''' </summary>
    ''' <param name="strValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetEditMode(ByVal strValue As String, _
                               ByVal strDefaultValue As String) As String
        ' Returns "" when the current value equals the original and the update-mark resource
        ' otherwise. For example, a file name changed from "" to "scan" gives the update mark, and
        ' changing it back to "" clears it.
        Try
            ' Default値と異なる値が設定されていればUpdateマーク表示
            If strValue = strDefaultValue Then
                Return "" '"：未設定"
            Else
                Return GetResource("EditMode_Update")    ' "○：更新"
            End If
        Catch ex As Exception
        Finally

        End Try
        ' Reached only if the resource lookup throws, because the Catch block discards the
        ' exception. The status cell then receives Nothing.
        Return Nothing
    End Function
#End Region

#Region " リストのイベント処理 "
    '=============================================================================
    ''' <summary>
    ''' Listの行が選択された時の処理
    ''' </summary>
    ''' <remarks>選択が解除された時の処理
    ''' </remarks>
    Private Sub lstSetting_SelectedIndexChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                                                Handles lstSetting.SelectedIndexChanged

        ' 全ての表示状態を解除
        If lstSetting.SelectedIndices.Count > 0 Then
            '   TabNo拾いローカル変数宣言（If-Ifだと最終判定時にタグ取得が多発する)

            ' 解除処理
            Call AllOff()
            ' Listが選択されていれば2行目以降が選択されてもNothingにはならない
            Select Case CInt(lstSetting.Items(lstSetting.SelectedIndices.Item(0)).Tag)
                ' Runs only while a row is selected. AllOff hides every detail control first, then
                ' the control named by the first selected row's Tag is shown. When the selection
                ' is cleared, the last control stays visible.
                Case CConst.TypeProgramKey.ctlEmail
                    ctlEmail.Visible = True
                Case CConst.TypeProgramKey.ctlFileName
                    ctlFileName.Visible = True
                Case CConst.TypeProgramKey.ctlEmailTitle
                    ctlEmailTitle.Visible = True
                Case CConst.TypeProgramKey.ctlEmailContent
                    ctlEmailContent.Visible = True
                Case CConst.TypeProgramKey.ctlQuickSend
                    ctlQuickSend.Visible = True
                Case CConst.TypeProgramKey.ctlPollingSend
                    ctlPollingSend.Visible = True
                Case CConst.TypeProgramKey.ctlFCode
                    ctlFCode.Visible = True
                Case CConst.TypeProgramKey.ctlPassWordSend
                    ctlPasswordSend.Visible = True
                Case CConst.TypeProgramKey.ctlTime
                    ctlTime.Visible = True
            End Select

        End If
    End Sub

    '=============================================================================
    ''' <summary>
    ''' 全ての表示状態を解除
    ''' </summary>
    ''' <remarks>選択解除を行う
    ''' </remarks>
    Private Sub AllOff()

        ' Hides all nine detail controls so that at most one is visible after the selection
        ' handler runs.
        ctlEmail.Visible = False
        ctlFileName.Visible = False
        ctlEmailTitle.Visible = False
        ctlEmailContent.Visible = False
        ctlQuickSend.Visible = False
        ctlPollingSend.Visible = False
        ctlFCode.Visible = False
        ctlPasswordSend.Visible = False
        ctlTime.Visible = False

    End Sub

    '=============================================================================
    ''' <summary>
    ''' すべてのGLコントロールの解除
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AllInitialize()
        ' All detail controls fill the same space and rely on Visible to take turns.
        ctlEmail.Dock = DockStyle.Fill
        ctlFileName.Dock = DockStyle.Fill
        ctlEmailTitle.Dock = DockStyle.Fill
        ctlEmailContent.Dock = DockStyle.Fill
        ctlQuickSend.Dock = DockStyle.Fill
        ctlPollingSend.Dock = DockStyle.Fill
        ctlFCode.Dock = DockStyle.Fill
        ctlPasswordSend.Dock = DockStyle.Fill
        ctlTime.Dock = DockStyle.Fill
    End Sub

    '=============================================================================
    ''' <summary>
    ''' 「ＯＫボタン」クリック イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Flags that let both the field validation and the combination check run and report before
        ' the dialog decides whether to close.
        Dim strErrorMessage As String = ""
        Dim strCombiErrorLists As String = ""
        Dim blnErrorExist As Boolean = False
        ' The controls are copied into the edit key before validation, because both checks read
        ' the key rather than the controls.
        GUIToObject(myEditProgramKey)

        ' ListView 存在するErrorの解除
        With lstSetting
            ' Error text from an earlier OK attempt is cleared first so that only the current
            ' errors are shown. Status cells already set to the error mark are left unchanged
            ' here.
            For i As Integer = 0 To .Items.Count - 1
                .Items(i).SubItems(COLUMN_RESULT).Text = ""
            Next
        End With

        ' Enable組み合わせエラー解除
        VisibleCombinationErrorList(False)
        ' The combination error text box is emptied and hidden, and it is shown again only if the
        ' combination check below fails.
        txtCombiErrorList.Text = ""
        ' チェック処理

        If Utility.CProgramKey.Validator(myEditProgramKey, strErrorMessage, "", False) = False Then
            ' Both error routines read ErrorLists, and SetFocusErrorControl takes its first entry,
            ' so they rely on the validator having filled it whenever it returns False.
            blnErrorExist = True
            ' Marks every failing row before focus is moved, so all rows with errors show their
            ' messages and not only the one that gets focus.
            Call SetErrorMessageControl()
            Call SetFocusErrorControl()
        End If

      

        ' チェック処理(Enable組み合わせエラー)
        If chkDisableCombination(myEditProgramKey, strCombiErrorLists) = False Then
            ' The combination check runs even when field validation failed, so both kinds of error
            ' are shown at the same time.
            blnErrorExist = True
            txtCombiErrorList.Text = strCombiErrorLists
            Call VisibleCombinationErrorList(True)
        End If

        ' Validate Check (初期起動時点で不正な場合は下記Check処理によって抑止)
        If blnErrorExist = True Then
            ' Any error keeps the dialog open. DialogResult is left unchanged, so the modal form
            ' does not close.
            myMessageBox.ShowErrorMsgBackDetail("Error_ErrorDataExist", "")
            Exit Sub
        End If
        ' Setting DialogResult on the modal form closes it, and the caller can then read
        ' EditProgramKey.
        DialogResult = DialogResult.OK
    End Sub

    '=============================================================================
    ''' <summary>
    ''' Enable組み合わせエラーのチェック
    ''' </summary>
    ''' <param name="objEditProgramKey">編集中プログラムキー</param>
    ''' <param name="strErrorMessage">組み合わせエラー一覧</param>
    ''' <returns>True:組み合わせエラーなし False:組み合わせエラーあり</returns>
    ''' <remarks>Enable指定による組み合わせ制御を行う</remarks>
    Private Function chkDisableCombination(ByVal objEditProgramKey As CProgramKey, _
                                               ByRef strErrorMessage As String) As Boolean
        ' Checks the edit key against the combination rules for its send group. It appends one
        ' message per violation to strErrorMessage, each followed by a line break, and returns
        ' True only when there are no violations.
        Dim intCount As Integer

        ' Rule messages are loaded from the data folder given in the parameter info.
        Dim objDisableCombination As New DisableCombination.CDisableDefines(myParameterInfo.DataFolderPath)
        ' The rule set is chosen by the "ProgramKey" category and the key's SendGroup.
        Dim objDefineItem As DisableCombination.CDisableDefine = DisableCombination.CDisableDefines.CreateDisableDefine("", "ProgramKey", objEditProgramKey.SendConfiguration.SendGroup)
        ' Each entry in the returned list is a violation, which GetErrorMessage below turns into
        ' text.
        Dim objErrors As ArrayList = objDefineItem.CheckCombination(objEditProgramKey)

        ' With no violations this is declared as 0 To -1, which gives an empty array, so both
        ' loops below are skipped.
        Dim strLists(0 To objErrors.Count - 1) As String

        For intCount = 0 To objErrors.Count - 1
            strLists(intCount) = objDisableCombination.GetErrorMessage(objErrors.Item(intCount))
        Next

        If strLists.Length > 0 Then
            For intCount = 0 To strLists.Length - 1
                ' Appends to the value the caller passed in. For example, two violations A and B
                ' produce "A" + CRLF + "B" + CRLF after the caller's starting "".
                strErrorMessage = strErrorMessage + strLists(intCount) + vbCrLf
            Next
        End If

        ' The result depends only on whether CheckCombination returned anything.
        If objErrors.Count = 0 Then
            Return True
        End If
        Return False
    End Function

    '-----------------------------------------------------------------------------------------------------
    ' イベントハンドラ
    '-----------------------------------------------------------------------------------------------------
    '=============================================================================
    ''' <summary>
    ''' 「キャンセルボタン」クリック イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel only sets DialogResult. The edit key is not touched here, although an earlier
        ' rejected OK may already have written into it.
        DialogResult = DialogResult.Cancel

    End Sub

    '=============================================================================
    ''' <summary>
    ''' データ変更処理(内部変数に移動してある）
    ''' </summary>
    ''' <param name="intListIndex">情報の格納位置</param>
    ''' <param name="enmType">情報のタイプ</param>
    ''' <remarks>
    ''' データに変更があった時に、
    ''' </remarks>
    Private Sub DataChengedProcess(ByVal intListIndex As Integer _
                                   , ByVal enmType As CConst.TypeProgramKey)
        ' Refreshes one row after its control changes. The status is recomputed against the
        ' original key, the Value text is rebuilt and the old error text is cleared. The status
        ' and value are computed from enmType, while intListIndex, taken from the control's Tag,
        ' picks the row.
        With lstSetting
            ' Skips the update while the list has no rows.
            If .Items.Count > 0 Then
                ' Status
                .Items(intListIndex).SubItems(COLUMN_STATUS).Text = GetEditMode( _
                                                GetDisplayData(enmType) _
                                                        , GetDefaultData(enmType))
                ' Value
                .Items(intListIndex).SubItems(COLUMN_VALUE).Text = GetDisplayValue(enmType)
                ' Result
                .Items(intListIndex).SubItems(COLUMN_RESULT).Text = ""
            End If
        End With

    End Sub

#End Region

#Region " イベントのインスタンス化 "

    '=============================================================================
    ''' <summary>
    ''' 各種ComboBoxSetItemヘルパーFunction
    ''' </summary>
    ''' <remarks>コンボボックスごとに項目の追加処理を行っている
    ''' </remarks>
    Private Sub InitCombo()

    End Sub

    '=============================================================================
    ''' <summary>
    ''' イベントハンドラ
    ''' </summary>
    ''' <remarks>Ｆコード指定送信の設定を行うコントロールにイベントの追加を行う
    ''' </remarks>
    Private Sub AddHandlerProcess()
        ' クイックメモリ送信event
        ' ポーリング送信event
        ' Ｆコード指定送信の設定を行うコントロールにイベントを追加する
        AddHandler ctlEmail.DataChanged, AddressOf ctlEmail_DataChanged
        ' Every detail control is routed to its own handler, and each handler passes its sender's
        ' Tag as the row index. If this method ran a second time, each control would get a
        ' duplicate handler.
        AddHandler ctlFileName.DataChanged, AddressOf ctlFileName_DataChanged

        AddHandler ctlEmailTitle.DataChanged, AddressOf ctlEmailTitle_DataChanged
        AddHandler ctlEmailContent.DataChanged, AddressOf ctlEmailContent_DataChanged

        AddHandler ctlQuickSend.DataChanged, AddressOf ctlQuickSend_DataChanged
        AddHandler ctlPollingSend.DataChanged, AddressOf ctlPolling_DataChanged
        AddHandler ctlFCode.DataChanged, AddressOf ctlFCode_DataChanged
        AddHandler ctlPasswordSend.DataChanged, AddressOf ctlPassWord_DataChanged
        AddHandler ctlTime.DataChanged, AddressOf ctlTime_DataChanged


    End Sub


    '=============================================================================
    ''' <summary>
    ''' Ｅメール通知先が変更された時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlEmail_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The sender's Tag is the row index string set by CreateViewSubItem. CInt turns it back
        ' into a number, for example "0" for the e-mail notification row.
        DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), _
                            CConst.TypeProgramKey.ctlEmail)
    End Sub

    Private Sub ctlFileName_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), _
                           CConst.TypeProgramKey.ctlFileName)
    End Sub

    Private Sub ctlEmailTitle_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), _
                            CConst.TypeProgramKey.ctlEmailTitle)
    End Sub

    Private Sub ctlEmailContent_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), _
                           CConst.TypeProgramKey.ctlEmailContent)
    End Sub

    '=============================================================================
    ''' <summary>
    ''' クイックメモリ送信が変更された時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlQuickSend_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), _
                            CConst.TypeProgramKey.ctlQuickSend)
    End Sub

    '=============================================================================
    ''' <summary>
    ''' Ｆコード指定送信が変更された時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlFCode_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), _
                           CConst.TypeProgramKey.ctlFCode)
    End Sub

    '=============================================================================
    ''' <summary>
    ''' Ｆコード指定送信が変更された時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlPassWord_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), _
                           CConst.TypeProgramKey.ctlPassWordSend)

    End Sub

    '=============================================================================
    ''' <summary>
    ''' ポーリング送信が変更された時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlPolling_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), _
                           CConst.TypeProgramKey.ctlPollingSend)
    End Sub

    '=============================================================================
    ''' <summary>
    ''' 時間設定が変更された時、行の状態を変更する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlTime_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
        DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), _
                           CConst.TypeProgramKey.ctlTime)
    End Sub

#End Region

#Region " 通信設定 "
    ''' <summary>
    ''' Both radio handlers pass rdoEntryOn_Acs.Checked, so the list state follows the On button
    ''' whichever button raised the event.
    ''' </summary>
    Private Sub rdoEntryOn_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoEntryOn_Acs.CheckedChanged
        SetEnableSetting(rdoEntryOn_Acs.Checked)


    End Sub
    Private Sub rdoEntryFalse_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoEntryFalse_Acs.CheckedChanged
        ' Uses the On button's state, not this button's, so that both handlers apply the same
        ' value.
        SetEnableSetting(rdoEntryOn_Acs.Checked)
    End Sub

#End Region


    Private Sub FOriginalBasicModeSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All loading of values, list building and handler hookup starts here, so EditProgramKey
        ' and OriginalProgramKey must be assigned before the form is shown.
        Call ObjectToGUI()

    End Sub

    '=============================================================================
    ''' <summary>
    ''' コントロールでのキー入力を処理するEvent
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FCommunicationSetting_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' Alt+F4 is handled as a press of the Cancel button, so closing that way sets
        ' DialogResult.Cancel through btnCancel_Click.
        If (e.Alt = True) AndAlso (e.KeyCode = System.Windows.Forms.Keys.F4) Then
            ' 閉じるボタン押下をシミュレート
            btnCancel.PerformClick()
        End If
    End Sub

#Region " ErrorMessage処理 "

    '=============================================================================
    ''' <summary>
    ''' ListViewの該当のListIndexにErrorMessageを設定する。
    ''' </summary>
    ''' <param name="strListIndex">ListIndex情報</param>
    ''' <param name="objErrorListItem">ErrorListItem情報</param>
    ''' <remarks>指定されたListIndexにErrorMessageを設定する
    ''' </remarks>
    Private Sub SetErrorMessage(ByVal strListIndex As String, _
                                ByVal objErrorListItem As ErrorListItem)
        ' The error status and format pattern are first turned into a resource key, which
        ' GetResource then turns into display text.
        Dim strErrorItem As String
        strErrorItem = Utility.CValidateError.ToResource(objErrorListItem.ErrorStatus, objErrorListItem.ErrorFormatPatternValue)

        With lstSetting.Items(CInt(strListIndex))
            ' Several errors on the same row are joined with ", ". For example, errors on both
            ' hour and minute leave "hour text, minute text" on the timer row.
            If .SubItems(COLUMN_RESULT).Text = "" Then
                .SubItems(COLUMN_RESULT).Text = GetResource(strErrorItem)
            Else
                .SubItems(COLUMN_RESULT).Text &= ", " & GetResource(strErrorItem)
            End If

            ' The status cell is overwritten with the error mark, replacing the update mark until
            ' DataChengedProcess recomputes the status for that row.
            .SubItems(COLUMN_STATUS).Text = GetResource("EditMode_Error")
        End With
    End Sub

    '=============================================================================
    ''' <summary>
    ''' ListViewに存在するErrorListの各Errorに対してErrorMessageを設定する
    ''' </summary>
    ''' <remarks>Errorが存在するListViewにErrorMessageを設定し、
    ''' ListViewのSelect状態にする
    ''' </remarks>
    Private Sub SetErrorMessageControl()
        Dim intCount As Integer
        ' Goes through every validation error and writes it to the row of the control that owns
        ' the failing field. Several fields can map to one row, such as notification switch and
        ' address to the e-mail row, or enable, hour and minute to the timer row.
        For intCount = 0 To ErrorLists.Count - 1

            Dim objErrorListItem As ErrorListItem = ErrorLists.Item(intCount)
            With objErrorListItem
                Select Case .ErrorItem_PROGRAM_KEY
                    Case Fixed.PROGRAM_KEY.SendConfiguration_NotificationMode_Notification
                        Call SetErrorMessage(ctlEmail.Tag, objErrorListItem)
                    Case Fixed.PROGRAM_KEY.SendConfiguration_NotificationMode_EmailMode_ToInfo
                        Call SetErrorMessage(ctlEmail.Tag, objErrorListItem)

                    Case Fixed.PROGRAM_KEY.JobCommonConfiguration_JobInfo_JobName
                        Call SetErrorMessage(ctlFileName.Tag, objErrorListItem)

                    Case Fixed.PROGRAM_KEY.SendConfiguration_EmailInfo_SubjectNo
                        Call SetErrorMessage(ctlEmailTitle.Tag, objErrorListItem)
                    Case Fixed.PROGRAM_KEY.SendConfiguration_EmailInfo_ContentsNo
                        Call SetErrorMessage(ctlEmailContent.Tag, objErrorListItem)
                    Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_QuickSend
                        ' Quick and polling send get no row from this form, so the Tag check keeps
                        ' their errors from being written when no row index is stored.
                        If ctlQuickSend.Tag IsNot Nothing Then Call SetErrorMessage(ctlQuickSend.Tag, objErrorListItem)
                    Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_PollingSend
                        If ctlPollingSend.Tag IsNot Nothing Then Call SetErrorMessage(ctlPollingSend.Tag, objErrorListItem)
                    Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_FCode
                        Call SetErrorMessage(ctlFCode.Tag, objErrorListItem)
                   
                    Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_TxSUB
                        Call SetErrorMessage(ctlFCode.Tag, objErrorListItem)

                    Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_TxPWD
                        ' TxPWD errors go to the row whose switch owns the password, which matches
                        ' how GUIToObject fills the shared field.
                        If myEditProgramKey.FaxConfiguration.FaxSendMode.IsPasswordSend Then
                            Call SetErrorMessage(ctlPasswordSend.Tag, objErrorListItem)
                        Else
                            Call SetErrorMessage(ctlFCode.Tag, objErrorListItem)
                        End If

                    Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_PasswordSend
                        Call SetErrorMessage(ctlPasswordSend.Tag, objErrorListItem)


                    Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_Timer_Enable
                        Call SetErrorMessage(ctlTime.Tag, objErrorListItem)
                    Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_Timer_TimeAccessValue_Hour
                        Call SetErrorMessage(ctlTime.Tag, objErrorListItem)
                    Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_Timer_TimeAccessValue_Minute
                        Call SetErrorMessage(ctlTime.Tag, objErrorListItem)
                End Select
            End With
        Next
    End Sub

    '=============================================================================
    ''' <summary>
    ''' ListView の行選択処理
    ''' </summary>
    ''' <param name="strListIndex">ListViewの行情報</param>
    ''' <remarks>指定されたListIndexのListViewを選択状態にする
    ''' </remarks>
    Private Sub SelectListRow(ByVal strListIndex As String)
        ' Clears the current selection, selects the given row and scrolls it into view. The
        ' selection change runs lstSetting_SelectedIndexChanged, which makes the row's detail
        ' control visible.
        With lstSetting
            .SelectedItems.Clear()
            .Items(CInt(strListIndex)).Selected = True
            .EnsureVisible(CInt(strListIndex))
        End With
    End Sub

    '=============================================================================
    ''' <summary>
    ''' Validate エラーコントロールへのフォーカス設定処理
    ''' </summary>
    ''' <remarks>Error内容を参考にFocusの設定を行っています。
    ''' </remarks>
    Private Sub SetFocusErrorControl()
        ' Focus
        Select Case CType(ErrorLists.Item(0), ErrorListItem).ErrorItem_PROGRAM_KEY
            ' Only the first error decides where focus goes. SelectListRow runs first so that the
            ' detail control is visible before its inner field is focused.
            Case Fixed.PROGRAM_KEY.SendConfiguration_NotificationMode_Notification
                Call SelectListRow(ctlEmail.Tag)
                Me.ctlEmail.chkData_Acs.Focus()
            Case Fixed.PROGRAM_KEY.SendConfiguration_NotificationMode_EmailMode_ToInfo
                Call SelectListRow(ctlEmail.Tag)
                Me.ctlEmail.txtItem.Focus()

            Case Fixed.PROGRAM_KEY.JobCommonConfiguration_JobInfo_JobName
                Call SelectListRow(ctlFileName.Tag)
                Me.ctlFileName.txtData.Focus()
                
            Case Fixed.PROGRAM_KEY.SendConfiguration_EmailInfo_SubjectNo
                Call SelectListRow(ctlEmailTitle.Tag)
                Me.ctlEmailTitle.lstView.Focus()

            Case Fixed.PROGRAM_KEY.SendConfiguration_EmailInfo_ContentsNo
                Call SelectListRow(ctlEmailContent.Tag)
                Me.ctlEmailContent.lstView.Focus()

            Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_QuickSend
                If ctlQuickSend.Tag IsNot Nothing Then
                    Call SelectListRow(ctlQuickSend.Tag)
                    Me.ctlQuickSend.chkData_Acs.Focus()
                End If

            Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_PollingSend
                If ctlPollingSend.Tag IsNot Nothing Then
                    Call SelectListRow(ctlPollingSend.Tag)
                    Me.ctlPollingSend.chkData_Acs.Focus()
                End If

            Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_FCode
                Call SelectListRow(ctlFCode.Tag)
                Me.ctlFCode.chkData_Acs.Focus()
       
            Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_TxSUB
                Call SelectListRow(ctlFCode.Tag)
                Me.ctlFCode.txtSUB.Focus()

            Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_TxPWD

                ' As in SetErrorMessageControl, a TxPWD error focuses the password-send field when
                ' password send is on, and the F-code password field otherwise.
                If myEditProgramKey.FaxConfiguration.FaxSendMode.IsPasswordSend Then
                    Call SelectListRow(ctlPasswordSend.Tag)
                    Me.ctlPasswordSend.txtItem.Focus()
                Else
                    Call SelectListRow(ctlFCode.Tag)
                    Me.ctlFCode.txtPWD.Focus()
                End If

            Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_PasswordSend
                Call SelectListRow(ctlPasswordSend.Tag)
                Me.ctlPasswordSend.chkData_Acs.Focus()

           
            Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_Timer_Enable
                Call SelectListRow(ctlTime.Tag)
                Me.ctlTime.chkData_Acs.Focus()
            Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_Timer_TimeAccessValue_Hour
                Call SelectListRow(ctlTime.Tag)
                Me.ctlTime.numHour.Focus()
            Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_Timer_TimeAccessValue_Minute
                Call SelectListRow(ctlTime.Tag)
                Me.ctlTime.numMinutes.Focus()
        End Select
    End Sub

#End Region

#Region " Divisional multifunction 手動で追加 "

    ''' <summary>
    ''' The splitter and the combination error text box are shown and hidden together. myInit hides
    ''' them, and btnOK_Click shows them only when the combination check fails.
    ''' </summary>
    Private Sub VisibleCombinationErrorList(ByVal blnVisible As Boolean)
        Splitter2.Visible = blnVisible
        txtCombiErrorList.Visible = blnVisible
    End Sub

#End Region

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        ' Opens help through the help provider that SetFormStyle configured with the help folder
        ' from the parameter info.
        Call CFormUtility.DoShowHelp(Me, hlpScanSetting)
    End Sub

End Class
End Namespace
