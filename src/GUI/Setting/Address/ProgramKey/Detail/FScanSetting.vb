' Dialog that edits the scan settings of one program key. On load it fills a set of detail
' controls from the edit key, lists one row per setting in a ListView, and shows the detail
' control of whichever row is selected. The rows depend on the key's send group (Mail or Fax) and,
' for one row, on the device's product ID or model name. Each row's Tag holds the setting type and
' each control's Tag holds its row index, and the change, error and focus paths use these to find
' each other. OK copies the controls back into the edit key, runs the field validator and the
' combination check, marks failing rows, and closes with OK only if both checks pass.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

Imports ENUM_RESOLUTION = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.Resolution_Type
Imports ENUM_FILEFORMAT = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.FileFormatType_Scan
Imports ENUM_ORIGIN = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.OriginalImageType
Imports ENUM_FEED = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.FeedDirectionType
Imports ENUM_UNIT = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.DeviceUnitType
Imports ENUM_COPYTYPE = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.BookType
Imports ENUM_SENDGROUP = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.SendGroupType

Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter

Namespace GUI.Setting.Address.ProgramKey.Detail
Partial Public Class FScanSetting
    Inherits System.Windows.Forms.Form
#Region "Const"
    ''' <summary>
    ''' Pixels subtracted from the list width in InitListView before the five columns are sized, so
    ''' that much width is left unassigned to any column.
    ''' </summary>
    Private Const SCROLLBAR_WIDTH As Integer = 22

    ''' <summary>
    ''' Column indexes into each row's SubItems. Index 0 is the item's own text, which
    ''' CreateViewSubItem fills with the changed or error marker.
    ''' </summary>
    Private Const COLUMN_STATUS As Integer = 0
    Private Const COLUMN_SUBJECT As Integer = 1
    Private Const COLUMN_ITEM As Integer = 2
    Private Const COLUMN_VALUE As Integer = 3
    ''' <summary>
    ''' The result column holds validation messages; it is cleared on each OK and on each edit, and
    ''' SetErrorMessage appends to it.
    ''' </summary>
    Private Const COLUMN_RESULT As Integer = 4
#End Region

#Region "メンバ変数"
    ''' <summary>
    ''' Key being edited. SetData reads from it on load and GUIToObject writes into it on OK. Its
    ''' send group decides which rows are listed and which density control is used throughout the
    ''' form.
    ''' </summary>
    Private myEditProgramKey As DataObject.Device.Address.CProgramKey
    ''' <summary>
    ''' Baseline key. GetDefaultData builds comparison values from it, so a row shows the updated
    ''' marker only when the control's value differs from this key's value.
    ''' </summary>
    Private myOriginalProgramKey As DataObject.Device.Address.CProgramKey
    ''' <summary>
    ''' Supplies the message box title, the help and data folder paths, and the ON, OFF, AUTO and
    ''' not-set texts shown in the value column.
    ''' </summary>
    Private myParameterInfo As CParameterInfo
    ''' <summary>
    ''' Device whose unit type configures the size, book copy and erase controls, and whose product
    ''' ID or model name decides whether the fill image row is listed.
    ''' </summary>
    Private myDeviceInfo As DataObject.CDevice

    ''' <summary>
    ''' Next row index handed out by CreateViewSubItem. InitForm resets it to 0, so each listed
    ''' control's Tag equals the position of its row in lstSetting.
    ''' </summary>
    Private myListIndex As Integer

    ''' <summary>
    ''' Built once in myInit with the parameter title and used for the error summary shown on OK.
    ''' </summary>
    Private myMessageBox As CMessageBox
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' Must be assigned before the form's Load event, because ObjectToGUI and the Disp methods call
    ''' WhatIsMySendGroup on it. OK modifies this same object in place.
    ''' </summary>
    Public Property EditProgramKey() As DataObject.Device.Address.CProgramKey
        Set(ByVal Value As DataObject.Device.Address.CProgramKey)
            myEditProgramKey = Value
        End Set
        Get
            Return myEditProgramKey
        End Get
    End Property


    ''' <summary>
    ''' Must also be assigned before Load. It is only read, as the baseline for the changed marker
    ''' in each row.
    ''' </summary>
    Public Property OriginalProgramKey() As DataObject.Device.Address.CProgramKey
        Set(ByVal Value As DataObject.Device.Address.CProgramKey)
            myOriginalProgramKey = Value
        End Set
        Get
            Return myOriginalProgramKey
        End Get
    End Property
#End Region

#Region "Init"
    ''' <summary>
    ''' The constructor only lays out the form and reads no key data; that waits for Load. The
    ''' caller can therefore set both key properties after construction and before showing the
    ''' dialog.
    ''' </summary>
    Public Sub New(ByVal _Parent As Form, ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DataObject.CDevice)
        InitializeComponent()

        myInit(_Parent, _ParameterInfo, _DeviceInfo)
    End Sub

    ''' <summary>
    ''' The controls are initialised and docked before the list columns are created. The combination
    ''' error area starts hidden and is shown only when an OK finds combination errors.
    ''' </summary>
    Private Sub myInit(ByVal _Parent As Form, ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DataObject.CDevice)
        myParameterInfo = _ParameterInfo
        myDeviceInfo = _DeviceInfo

        myMessageBox = New CMessageBox(myParameterInfo.MessageBoxTitle)

        '### 画面の設定を行う
        CFormUtility.SetFormStyle(Me, CFormUtility.FormSizeType.Size_600_440, btnOK, btnCancel, Nothing, ttpComSetting, hlpComSetting, myParameterInfo.HelpFolderPath, True, False, True)

        '### 表示位置を設定する
        CFormUtility.SetFormPosition(_Parent, Me)

        '### コントロールライブラリの初期化
        Call Me.InitControl()

        '## Control 初期化
        Call Me.AllInitialize()

        '## ListView 初期化
        Me.InitListView(Me.SCROLLBAR_WIDTH)

        '## Combination ErrorList 初期化
        Call Me.VisibleCombinationErrorList(False)
    End Sub

    ''' <summary>
    ''' Links each detail control to the shared tooltip and, where the control needs it, to the
    ''' parameter info. The size, book copy and erase controls also get their validator definitions
    ''' and the device's unit type.
    ''' </summary>
    Private Sub InitControl()
        GUI.UserComponent.CRadioButton.InitControl(Me.rdoEntryOn_Acs, Me.ttpComSetting)
        GUI.UserComponent.CRadioButton.InitControl(Me.rdoEntryFalse_Acs, Me.ttpComSetting)

        Me.ctlResolution.InitControl(Me.ttpComSetting)
        Me.ctlFileFormat.InitControl(Me.ttpComSetting, Me.myParameterInfo)
        Me.ctlDuplexMode.InitControl(Me.ttpComSetting, Me.myParameterInfo)
        Me.ctlOriginalImage.InitControl(Me.ttpComSetting)

        Me.ctlAutoColor.InitControl(Me.ttpComSetting)
        Me.ctlDensity.InitControl(Me.ttpComSetting)
        Me.ctlDensity_Scan.InitControl(Me.ttpComSetting)
        Me.ctlBackDensity.InitControl(Me.ttpComSetting)
        Me.ctlBrightness.InitControl(Me.ttpComSetting)

        Me.ctlSize.InitControl(Validater.DefAddress_ProgramKey.ScanConfiguration.OriginalSize, Me.myDeviceInfo.DeviceData.WhatIsMyUnitType(), DataObject.Device.Common.CEnumDefine.NumericType.Areas)

        Me.ctlOrientation.InitControl(Me.myParameterInfo)
        Me.ctlFillImage.InitControl(Me.ttpComSetting)
        Me.ctlBindDirection.InitControl(Me.ttpComSetting, Me.myParameterInfo)
        Me.ctlSpecial.InitControl(Me.ttpComSetting)
        Me.ctlThick.InitControl(Me.ttpComSetting)
        Me.ctlBookCopy.InitControl(Validater.DefAddress_ProgramKey.ScanConfiguration.OriginalErase, Me.ttpComSetting, Me.myParameterInfo, Me.myDeviceInfo.DeviceData.WhatIsMyUnitType(), DataObject.Device.Common.CEnumDefine.NumericType.Center)
        Me.ctlPageCopy.InitControl(Me.ttpComSetting, Me.myParameterInfo)
        Me.ctlZoom.InitControl(Validater.DefAddress_ProgramKey.ScanConfiguration.Zoom, Me.ttpComSetting)
        Me.ctlDividedReading.InitControl(Me.ttpComSetting)
        Me.ctlNegPosReverse.InitControl(Me.ttpComSetting)
        Me.ctlNoImageAreaErase.InitControl(Me.ttpComSetting)
        Me.ctlErase.InitControl(Validater.DefAddress_ProgramKey.ScanConfiguration.OriginalErase, Me.myDeviceInfo.DeviceData.WhatIsMyUnitType(), DataObject.Device.Common.CEnumDefine.NumericType.Threshold)
        Me.ctlStamp.InitControl(Me.ttpComSetting)
    End Sub

    ''' <summary>
    ''' Splits the list width, minus the given scroll bar width, into 10%, 10%, 15% and 30% for the
    ''' first four columns and gives the remainder to the result column. Example: a 522 pixel list
    ''' with 22 reserved leaves 500, so the widths are 50, 50, 75, 150 and 175. They sum to exactly
    ''' 500 because the last column takes whatever CInt rounding leaves.
    ''' </summary>
    Public Sub InitListView(ByVal intScrollBarWidth As Integer)
        Dim sngWidth As Double = Me.lstSetting.Width - intScrollBarWidth
        Dim intColStatusWidth As Integer = CInt(sngWidth * 0.1)
        Dim intColSubjectWidth As Integer = CInt(sngWidth * 0.1)
        Dim intColItemWidth As Integer = CInt(sngWidth * 0.15)
        Dim intColValueWidth As Integer = CInt(sngWidth * 0.3)
        Dim intColResultWidth As Integer = CInt(sngWidth) - (intColStatusWidth + intColSubjectWidth + intColItemWidth + intColValueWidth)

        With Me.lstSetting
            ' BeginUpdate and EndUpdate bracket the property and column changes so the list
            ' repaints once at the end.
            .BeginUpdate()
            ' 詳細表示に
            .View = System.Windows.Forms.View.Details
            ' 複数選択の禁止
            .MultiSelect = False
            ' グリッド線
            .GridLines = True
            ' ListViewItemにチェックボックスを表示させないようにする
            .CheckBoxes = False
            ' 選択状態を常に表示する
            .HideSelection = False
            .HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable

            ' 行選択を行う
            .FullRowSelect = True

            'マウスホバー選択
            .HoverSelection = False

            ' Columns are added in the order the COLUMN_ constants assume. Reordering them would
            ' send status, value and result writes to the wrong cells.
            .Columns.Add(Me.GetResource("ColumnName_Status"), intColStatusWidth, HorizontalAlignment.Left)
            .Columns.Add(Me.GetResource("ColumnName_Subject"), intColSubjectWidth, HorizontalAlignment.Left)
            .Columns.Add(Me.GetResource("ColumnName_Item"), intColItemWidth, HorizontalAlignment.Left)
            .Columns.Add(Me.GetResource("ColumnName_Value"), intColValueWidth, HorizontalAlignment.Left)
            .Columns.Add(Me.GetResource("ColumnName_Result"), intColResultWidth, HorizontalAlignment.Left)

            .EndUpdate()
        End With
    End Sub

    ''' <summary>
    ''' Looks up a localized string by key, passing empty strings for the two remaining arguments of
    ''' CResource.GetResource.
    ''' </summary>
    Private Function GetResource(ByVal strResource As String) As String
        Return CResource.GetResource(strResource, "", "")
    End Function
#End Region

#Region "表示項目の設定"
    ''' <summary>
    ''' Rebuilds the rows in the fixed order basic, original, other, restarting myListIndex at 0 so
    ''' the indexes stored in control Tags match the rows added here. ObjectToGUI calls it after the
    ''' controls have their data, because each row reads its value and marker from its control.
    ''' </summary>
    Private Sub InitForm()
        myListIndex = 0

        '### 基本設定
        Call DispBasicSetting()

        '### 原稿設定
        Call DispOriginalSetting()

        '### 共通設定
        Call DispOtherSetting()
    End Sub


    ''' <summary>
    ''' Basic rows. Mail keys get separate density and background density rows, while other groups
    ''' get a single density row.
    ''' </summary>
    Private Sub DispBasicSetting()
        Dim strTitle As String

        strTitle = Me.GetResource("ColumnTitleName_Basic")    '基本設定
        Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_Resolution"), CConst.TypeProgramKey.ctlResolution)
        Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_FileFormat"), CConst.TypeProgramKey.ctlFileFormat)
        Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_Duplex"), CConst.TypeProgramKey.ctlDuplexMode)
        Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_OriginalImage"), CConst.TypeProgramKey.ctlOriginalImage)
        'メールのみ
        If Me.myEditProgramKey.WhatIsMySendGroup() = ENUM_SENDGROUP.Mail Then
            Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_Density"), CConst.TypeProgramKey.ctlDensity)
            Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_BackDensity"), CConst.TypeProgramKey.ctlBackDensity)
        Else
            ' For non-Mail groups the density type resolves to ctlDensity_Scan in GetControl,
            ' GetDisplayData and GetDisplayValue, so that control receives this row's index.
            Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_Density"), CConst.TypeProgramKey.ctlDensity)
        End If
        Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_Size"), CConst.TypeProgramKey.ctlSize)

    End Sub

    ''' <summary>
    ''' Original-document rows. Orientation, book copy, page copy and zoom appear only for Fax keys,
    ''' and bind direction and special mode appear for any group.
    ''' </summary>
    Private Sub DispOriginalSetting()
        Dim strTitle As String

        strTitle = Me.GetResource("ColumnTitleName_Original")    '原稿設定
        '機能_画像方向
        If Me.myEditProgramKey.WhatIsMySendGroup() = ENUM_SENDGROUP.Fax Then
            Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_Direction"), CConst.TypeProgramKey.ctlOrientation)
        End If
        If Me.myEditProgramKey.WhatIsMySendGroup() = ENUM_SENDGROUP.Fax Then
            ' The fill image row needs a Fax key and a device whose product ID starts with one of
            ' the four listed prefixes or whose model name equals one of the two listed names.
            ' Otherwise the row is omitted and the control gets no row index.
            If Me.myDeviceInfo.DeviceDataB01.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.ProductID.StartsWith("1.3.6.1.4.1.18334.1.1.1.2.1.3.") OrElse _
               Me.myDeviceInfo.DeviceDataB01.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.ProductID.StartsWith("1.3.6.1.4.1.18334.1.1.1.2.1.4.") OrElse _
               myDeviceInfo.ModelName = "DRADEVIO bizhub 750/600" OrElse _
               Me.myDeviceInfo.DeviceDataB01.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.ProductID.StartsWith("1.3.6.1.4.1.18334.1.2.1.2.1.3.") OrElse _
               Me.myDeviceInfo.DeviceDataB01.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.ProductID.StartsWith("1.3.6.1.4.1.18334.1.2.1.2.1.4.") OrElse _
               myDeviceInfo.ModelName = "Generic 75/60BW-1" Then
                Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_FillImage"), CConst.TypeProgramKey.ctlFillImage)
            End If
        End If
        Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_BindDirection"), CConst.TypeProgramKey.ctlBindDirection)
        Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_Supecial"), CConst.TypeProgramKey.ctlSpecial)
        If Me.myEditProgramKey.WhatIsMySendGroup() = ENUM_SENDGROUP.Fax Then
            Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_BookCopy"), CConst.TypeProgramKey.ctlBookCopy)
            Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_PageCopy"), CConst.TypeProgramKey.ctlPageCopy)
            Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_Zoom"), CConst.TypeProgramKey.ctlZoom)
        End If
    End Sub

    ''' <summary>
    ''' Common rows. Divided reading and erase are listed for any group, negative/positive reverse
    ''' and no-image-area erase only for Fax, and stamp only for Mail.
    ''' </summary>
    Private Sub DispOtherSetting()
        Dim strTitle As String

        strTitle = Me.GetResource("ColumnTitleName_Other")    '共通設定
        Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_DividedReading"), CConst.TypeProgramKey.ctlDividedReading)
        If Me.myEditProgramKey.WhatIsMySendGroup() = ENUM_SENDGROUP.Fax Then
            Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_NegPosReverse"), CConst.TypeProgramKey.ctlNegPosReverse)
            Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_NoImageAreaErase"), CConst.TypeProgramKey.ctlNoImageAreaErase)
        End If
        Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_Erase"), CConst.TypeProgramKey.ctlErase)
        If Me.myEditProgramKey.WhatIsMySendGroup() = ENUM_SENDGROUP.Mail Then
            Me.CreateViewSubItem(strTitle, Me.GetResource("ColumnName_Stamp"), CConst.TypeProgramKey.ctlStamp)
        End If
    End Sub

    ''' <summary>
    ''' Adds one row for a setting type. The status cell compares the control's value with the
    ''' original key's value, the value cell holds the control's display text, and the result cell
    ''' starts empty.
    ''' </summary>
    Private Sub CreateViewSubItem(ByVal strTitle As String, ByVal strName As String, ByVal enmType As CConst.TypeProgramKey)
        Dim strViewValue As String = Me.GetDisplayData(enmType)
        Dim strDefaultValue As String = Me.GetDefaultData(enmType)
        Dim strViewDisplayValue As String = Me.GetDisplayValue(enmType)

        ' Items.Add with the status text creates the item, so the status lands in column 0 and the
        ' next four SubItems.Add calls fill columns 1 to 4 in order.
        With Me.lstSetting.Items.Add(Me.GetEditMode(strViewValue, strDefaultValue))
            With .SubItems
                .Add(strTitle)
                .Add(strName)
                .Add(strViewDisplayValue)
                .Add("")    '結果
            End With

            ' The row's Tag stores the setting type, which SelectedIndexChanged uses to choose the
            ' detail control to show.
            .Tag = enmType
        End With

        ' The control's Tag gets the row index as a string, which the change, error and focus
        ' handlers convert back with CInt. GetControl returns a control for each type the Disp
        ' methods pass.
        With Me.GetControl(enmType)
            .Tag = Me.myListIndex.ToString     'ListView の Index を設定
        End With

        ' Incremented only after both Tags are set, so the next row gets the next index.
        Me.myListIndex += 1
    End Sub
#End Region

#Region "Object to GUI"
    ''' <summary>
    ''' Loads the edit key into the controls on Load. Combos are filled first so SetData can select
    ''' values in them, and the rows are built only after the controls hold their data. The change
    ''' handlers are attached last, once each listed control has its row index in Tag.
    ''' </summary>
    Private Sub ObjectToGUI()
        Call Me.InitCombo()

        '### オブジェクトからGUI項目を反映する
        With Me.myEditProgramKey
            ' Read once and passed to the file format and bind controls, which take the send group
            ' as an argument.
            Dim enmGroupType As ENUM_SENDGROUP = .WhatIsMySendGroup()
            '--------------------------------------------------------------------------------------------------------------
            '１．基本設定
            '--------------------------------------------------------------------------------------------------------------
            With .ScanConfiguration
                '機能_解像度
                Me.ctlResolution.SetData(.Resolution.Type)

                'ファイル形式
                Me.ctlFileFormat.SetData(.FileFormat, .OutputPageMode, enmGroupType)

                '機能_両面ボタン
                Me.ctlDuplexMode.SetData(.IsDuplexMode, .IsCoverAndDuplex)

                '機能_原稿種類
                Me.ctlOriginalImage.SetData(.OriginalImage.Type)

                '機能_原稿サイズ
                Me.ctlSize.SetData(.OriginalSize, Me.myDeviceInfo, Me.myEditProgramKey)
            End With

            ' Mail keys use ctlDensity for Density and ctlBackDensity for BackGroundDensity. Other
            ' groups use the single ctlDensity_Scan control, which takes BackGroundDensity as its
            ' density value.
            With .JobCommonConfiguration
                With .ImageAdjust
                    If Me.myEditProgramKey.WhatIsMySendGroup() = ENUM_SENDGROUP.Mail Then
                        Me.ctlDensity.SetData(.IsAutoExpo, .Density)
                        Me.ctlBackDensity.SetData(.BackGroundDensity)
                    Else
                        Me.ctlDensity_Scan.SetData(.IsAutoExpo, .BackGroundDensity)
                    End If
                End With
            End With

            '--------------------------------------------------------------------------------------------------------------
            '２．原稿設定
            '--------------------------------------------------------------------------------------------------------------
            With .ScanConfiguration
                '機能_拡大・縮小
                Me.ctlZoom.SetData(.Zoom.IsAutoInfo, .Zoom.XYZoom.X, .Zoom.XYZoom.Y)

                '機能_ファイル方向
                Me.ctlOrientation.SetData(.OriginalOrientation.Direction)

                '機能_全画像読取り
                Me.ctlFillImage.SetData(.IsFullRangeImage)

                '機能_とじしろ
                Me.ctlBindDirection.SetData(.Bind.IsAutoInfo, .Bind.Direction, enmGroupType)

                '機能_特殊原稿モード
                Me.ctlSpecial.SetData(.SpecialOriginModeType)

                '機能_ブック連写
                Me.ctlBookCopy.SetData(.BookCopy.IsEnable, .BookCopy.BookCopyType, .BookCopy.Bind, .OriginalErase.Center)
                ' Book copy and page copy both read the same BookCopy fields; book copy also gets
                ' the center erase value.
                Me.ctlPageCopy.SetData(.BookCopy.IsEnable, .BookCopy.BookCopyType, .BookCopy.Bind)

                '機能_連続読込
                Me.ctlDividedReading.SetData(.IsDividedReading)

                '機能_ネガポジ反転
                Me.ctlNegPosReverse.SetData(.IsNegPosReverse)

                '機能_原稿外消去
                Me.ctlNoImageAreaErase.SetData(.IsNoImageAreaErase)

                '機能_スタンプ処理
                Me.ctlStamp.SetData(.IsDoneStamp)

                '機能_枠消し
                Me.ctlErase.SetData(.OriginalErase)

            End With

            '### 初期化＆設定
            Call Me.InitForm()
            ' Setting Checked raises the radio handlers only when the state actually changes, so
            ' SetEnableSetting is also called directly to apply the enabled state in any case.
            Me.rdoEntryOn_Acs.Checked = .IsEnableScanSetting
            Me.rdoEntryFalse_Acs.Checked = Not .IsEnableScanSetting
            Call Me.SetEnableSetting(.IsEnableScanSetting)

            ' Called once per Load. A second call would attach each handler again, so each change
            ' would refresh its row twice.
            Call Me.AddHandlerProcess()
        End With

    End Sub
#End Region

#Region "Init Object"
    ''' <summary>
    ''' Resets the key when scan settings are switched off. Color info becomes automatic full color,
    ''' and density and background density become "0" with automatic exposure off.
    ''' CProgramKey.SetDefaultValue_ScanFax runs last, so any field it also sets ends with its
    ''' value.
    ''' </summary>
    Private Sub InitObject(ByVal objEditProgramKey As DataObject.Device.Address.CProgramKey)
        '------------------------------------------------------------------------------------------------------------------
        '1. 基本設定 初期化
        '------------------------------------------------------------------------------------------------------------------
        '### 機能_カラーモード
        With objEditProgramKey
            With .JobCommonConfiguration
                With .ColorInfo
                    .IsAutoInfo = True
                    .Mode = "FullColor"
                End With

                With .ImageAdjust
                    .Density = "0"
                    .IsAutoExpo = False
                    .BackGroundDensity = "0"    '### 機能_背景消去
                End With
            End With
        End With
        Call CProgramKey.SetDefaultValue_ScanFax(objEditProgramKey)

    End Sub
#End Region

#Region "Gui To Object"
    ''' <summary>
    ''' Copies the dialog into the given key. With the off radio checked, only the flag is cleared
    ''' and the key is reset through InitObject. Otherwise each GetData call mirrors the SetData
    ''' call in ObjectToGUI for the same fields.
    ''' </summary>
    Private Sub GUIToObject(ByVal objEditProgramKey As DataObject.Device.Address.CProgramKey)

        If Me.rdoEntryFalse_Acs.Checked = True Then
            objEditProgramKey.IsEnableScanSetting = False
            ' InitObject overwrites color, density and the defaults, so values entered in the
            ' detail controls are not carried into the key in this branch.
            Call Me.InitObject(objEditProgramKey)
        Else
            With objEditProgramKey
                ' In this branch the off radio is unchecked, so the flag follows the on radio.
                .IsEnableScanSetting = Me.rdoEntryOn_Acs.Checked

                '--------------------------------------------------------------------------------------------------------------
                '１．基本設定
                '--------------------------------------------------------------------------------------------------------------
                With .ScanConfiguration
                    '機能_解像度
                    Me.ctlResolution.GetData(.Resolution.Type)

                    'ファイル形式
                    Me.ctlFileFormat.GetData(.FileFormat, .OutputPageMode)

                    '機能_両面ボタン
                    Me.ctlDuplexMode.GetData(.IsDuplexMode, .IsCoverAndDuplex)

                    '機能_原稿種類
                    Me.ctlOriginalImage.GetData(.OriginalImage.Type)

                    '機能_原稿サイズ
                    Me.ctlSize.GetData(.OriginalSize)

                End With
                With .JobCommonConfiguration
                    With .ImageAdjust
                        ' The send group is read from myEditProgramKey, the same object btnOK
                        ' passes in. This is the same Mail split as in ObjectToGUI, so density
                        ' values come back from the controls that loaded them.
                        If myEditProgramKey.WhatIsMySendGroup() = DataObject.Device.Common.CEnumDefine.SendGroupType.Mail Then
                            Me.ctlDensity.GetData(.IsAutoExpo, .Density)
                            Me.ctlBackDensity.GetData(.BackGroundDensity)
                        Else
                            Me.ctlDensity_Scan.GetData(.IsAutoExpo, .BackGroundDensity)
                        End If
                    End With

                End With
                '--------------------------------------------------------------------------------------------------------------
                '２．原稿設定
                '--------------------------------------------------------------------------------------------------------------
                With .ScanConfiguration

                    '機能_拡大・縮小
                    Me.ctlZoom.GetData(.Zoom.IsAutoInfo, .Zoom.XYZoom.X, .Zoom.XYZoom.Y)

                    '機能_ファイル方向
                    Me.ctlOrientation.GetData(.OriginalOrientation.Direction)

                    '機能_全画像読取り
                    Me.ctlFillImage.GetData(.IsFullRangeImage)

                    '機能_とじしろ
                    With .Bind
                        ' The bind control also writes Bind.IsEnable, which ObjectToGUI does not
                        ' pass to it on load.
                        Me.ctlBindDirection.GetData(.IsAutoInfo, .Direction, .IsEnable)
                    End With

                    '機能_特殊原稿モード
                    Me.ctlSpecial.GetData(.SpecialOriginModeType)

                    '機能_ブック連写
                    Me.ctlBookCopy.GetData(.BookCopy.IsEnable, .BookCopy.BookCopyType, .BookCopy.Bind, .OriginalErase.Center)
                    Me.ctlPageCopy.GetData(.BookCopy.IsEnable, .BookCopy.BookCopyType, .BookCopy.Bind)

                    '機能_連続読込
                    Me.ctlDividedReading.GetData(.IsDividedReading)

                    '機能_ネガポジ反転
                    Me.ctlNegPosReverse.GetData(.IsNegPosReverse)

                    '機能_原稿外消去
                    Me.ctlNoImageAreaErase.GetData(.IsNoImageAreaErase)

                    '機能_スタンプ処理
                    Me.ctlStamp.GetData(.IsDoneStamp)

                    '機能_枠消し
                    Me.ctlErase.GetData(.OriginalErase)

                End With

                '２．２．枠消し エラーなし時の表示を初期化時に戻す
                With .ScanConfiguration.OriginalErase
                    ' When all five erase margins are zero, the frame erase flag is cleared
                    ' whatever the erase control set. Example: top, bottom, left, right and center
                    ' all 0 give IsFrameErase False; a left value of 5 leaves the flag as GetData
                    ' wrote it. And is used rather than AndAlso, so all five comparisons are
                    ' evaluated.
                    If .BottomValue = 0 And .CenterValue = 0 And
                        .LeftValue = 0 And .RightValue = 0 And
                        .TopValue = 0 Then
                        '## 枠消しの値がすべて「0」の場合は「FrameErase」を無効に設定する
                        .IsFrameErase = False
                    End If
                End With
            End With
        End If


    End Sub
#End Region

#Region "List 操作"
    ''' <summary>
    ''' Switches the list between active and greyed colors and enables or disables the title, list
    ''' and detail panel together. When enabling with rows present and none selected, row 0 is
    ''' selected, and SelectedIndexChanged then makes a detail control visible.
    ''' </summary>
    Private Sub SetEnableSetting(ByVal blnEnabled As Boolean)
        With Me.lstSetting
            If blnEnabled = True Then
                '#### Active
                .BackColor = System.Drawing.SystemColors.Window
                .ForeColor = System.Drawing.SystemColors.WindowText
                .GridLines = True

                If 0 < .Items.Count Then
                    If 0 = .SelectedItems.Count Then
                        .Items(0).Selected = True
                    End If
                End If
            Else
                '#### Disabled
                .BackColor = System.Drawing.SystemColors.Control
                .ForeColor = System.Drawing.SystemColors.ControlDark
                .GridLines = False

                ' With MultiSelect off at most one row can be selected, so deselecting
                ' SelectedItems(0) clears the selection.
                If 0 < .SelectedItems.Count Then
                    .SelectedItems(0).Selected = False
                Else
                    .Items(0).Selected = True
                End If
            End If
        End With

        Me.lblTitle.Enabled = blnEnabled
        Me.lstSetting.Enabled = blnEnabled
        Me.pnlSetting.Enabled = blnEnabled
    End Sub

    ''' <summary>
    ''' Returns the control's raw value for a setting type. CreateViewSubItem and DataChengedProcess
    ''' compare it with GetDefaultData to set the changed marker, so for each type both methods must
    ''' produce values in the same form. A type with no case returns an empty string.
    ''' </summary>
    Public Function GetDisplayData(ByVal enmType As CConst.TypeProgramKey) As String
        Dim strResult As String = ""

        Select Case enmType
            Case CConst.TypeProgramKey.ctlResolution
                '解像度
                strResult = Me.ctlResolution.GetValue()
            Case CConst.TypeProgramKey.ctlFileFormat
                'ファイル形式
                strResult = Me.ctlFileFormat.GetValue()
            Case CConst.TypeProgramKey.ctlDuplexMode
                '両面ボタン
                strResult = Me.ctlDuplexMode.GetValue()
            Case CConst.TypeProgramKey.ctlOriginalImage
                '原稿種類
                strResult = Me.ctlOriginalImage.GetValue()
            Case CConst.TypeProgramKey.ctlAutoColor
                'カラーモード
                strResult = Me.ctlAutoColor.GetValue()
            ' Follows the same Mail split as GetControl, so the value comes from whichever density
            ' control owns the row.
            Case CConst.TypeProgramKey.ctlDensity
                '濃度調整
                If Me.myEditProgramKey.WhatIsMySendGroup() = ENUM_SENDGROUP.Mail Then
                    strResult = Me.ctlDensity.GetValue()
                Else
                    strResult = Me.ctlDensity_Scan.GetValue()
                End If

            Case CConst.TypeProgramKey.ctlBackDensity
                '背景濃度調整
                strResult = Me.ctlBackDensity.GetValue()
            Case CConst.TypeProgramKey.ctlBrightness
                '明度調整
                strResult = Me.ctlBrightness.GetValue()
            Case CConst.TypeProgramKey.ctlSize
                '原稿サイズ
                strResult = Me.ctlSize.GetValue()
            Case CConst.TypeProgramKey.ctlOrientation
                'ファイル方向
                strResult = Me.ctlOrientation.GetValue()
            Case CConst.TypeProgramKey.ctlFillImage
                '全画像読取り
                strResult = Me.ctlFillImage.GetValue()
            Case CConst.TypeProgramKey.ctlBindDirection
                '間隔
                strResult = Me.ctlBindDirection.GetValue()
            Case CConst.TypeProgramKey.ctlSpecial
                '特殊原稿モード
                strResult = Me.ctlSpecial.GetValue()
            Case CConst.TypeProgramKey.ctlThick
                '厚紙原稿
                strResult = Me.ctlThick.GetValue()
            Case CConst.TypeProgramKey.ctlBookCopy
                'ブック連写
                strResult = Me.ctlBookCopy.GetValue()
            Case CConst.TypeProgramKey.ctlPageCopy
                'ページコピー
                strResult = Me.ctlPageCopy.GetValue()
            Case CConst.TypeProgramKey.ctlZoom
                '拡大・縮小
                strResult = Me.ctlZoom.GetValue()
            Case CConst.TypeProgramKey.ctlDividedReading
                '連続読込
                strResult = Me.ctlDividedReading.GetValue()
            Case CConst.TypeProgramKey.ctlNegPosReverse
                'ネガポジ反転
                strResult = Me.ctlNegPosReverse.GetValue()
            Case CConst.TypeProgramKey.ctlNoImageAreaErase
                '原稿外消去
                strResult = Me.ctlNoImageAreaErase.GetValue()
            Case CConst.TypeProgramKey.ctlErase
                '枠消し
                strResult = Me.ctlErase.GetValue()
            Case CConst.TypeProgramKey.ctlStamp
                'スタンプ処理
                strResult = Me.ctlStamp.GetValue()
        End Select

        Return strResult
    End Function

    ''' <summary>
    ''' Builds the comparison value for a type from myOriginalProgramKey. Simple fields are returned
    ''' directly. Compound settings go through the same control's CreateValueList, so they match
    ''' what GetValue produces from the live control. A type with no case gives an empty string.
    ''' </summary>
    Private Function GetDefaultData(ByVal enmType As CConst.TypeProgramKey) As String
        Dim strResult As String = ""

        With Me.myOriginalProgramKey
            Select Case enmType
                Case CConst.TypeProgramKey.ctlResolution
                    '解像度
                    strResult = .ScanConfiguration.Resolution.Type
                Case CConst.TypeProgramKey.ctlFileFormat
                    'ファイル形式
                    strResult = Me.ctlFileFormat.CreateValueList(.ScanConfiguration.FileFormat, .ScanConfiguration.OutputPageMode)
                Case CConst.TypeProgramKey.ctlDuplexMode
                    '両面ボタン
                    strResult = Me.ctlDuplexMode.CreateValueList(.ScanConfiguration.IsDuplexMode, .ScanConfiguration.IsCoverAndDuplex)
                Case CConst.TypeProgramKey.ctlOriginalImage
                    '原稿種類
                    strResult = .ScanConfiguration.OriginalImage.Type
                Case CConst.TypeProgramKey.ctlAutoColor
                    'カラーモード
                    strResult = Me.ctlAutoColor.CreateValueList(.JobCommonConfiguration.ColorInfo.IsAutoInfo, .JobCommonConfiguration.ColorInfo.Mode)
                Case CConst.TypeProgramKey.ctlDensity
                    '濃度調整
                    If Me.myEditProgramKey.WhatIsMySendGroup() = ENUM_SENDGROUP.Mail Then
                        strResult = Me.ctlDensity.CreateValueList(.JobCommonConfiguration.ImageAdjust.IsAutoExpo, .JobCommonConfiguration.ImageAdjust.Density)
                    Else
                        ' The non-Mail branch uses BackGroundDensity, mirroring how
                        ' ctlDensity_Scan is loaded and saved.
                        strResult = Me.ctlDensity_Scan.CreateValueList(.JobCommonConfiguration.ImageAdjust.IsAutoExpo, .JobCommonConfiguration.ImageAdjust.BackGroundDensity)
                    End If
                Case CConst.TypeProgramKey.ctlBackDensity
                    '背景濃度調整
                    strResult = .JobCommonConfiguration.ImageAdjust.BackGroundDensity
                Case CConst.TypeProgramKey.ctlBrightness
                    '明度調整
                    strResult = .JobCommonConfiguration.ImageAdjust.Brightness
                Case CConst.TypeProgramKey.ctlSize
                    '原稿サイズ
                    strResult = Me.ctlSize.CreateValueList(.ScanConfiguration.OriginalSize.IsAutoInfo, .ScanConfiguration.OriginalSize.SizeCode, .ScanConfiguration.OriginalSize.FeedDirection, .ScanConfiguration.OriginalSize.Dimension.X, .ScanConfiguration.OriginalSize.Dimension.Y)
                Case CConst.TypeProgramKey.ctlOrientation
                    'ファイル方向
                    strResult = .ScanConfiguration.OriginalOrientation.Direction
                Case CConst.TypeProgramKey.ctlFillImage
                    '全画像読取り
                    strResult = .ScanConfiguration.IsFullRangeImage
                Case CConst.TypeProgramKey.ctlBindDirection
                    '間隔
                    strResult = Me.ctlBindDirection.CreateValueList(.ScanConfiguration.Bind.IsAutoInfo, .ScanConfiguration.Bind.Direction)
                Case CConst.TypeProgramKey.ctlSpecial
                    '特殊原稿モード
                    strResult = .ScanConfiguration.SpecialOriginModeType
                Case CConst.TypeProgramKey.ctlThick
                    '厚紙原稿
                    strResult = .ScanConfiguration.IsThick
                Case CConst.TypeProgramKey.ctlBookCopy
                    'ブック連写
                    strResult = Me.ctlBookCopy.CreateValueList(.ScanConfiguration.BookCopy.IsEnable, .ScanConfiguration.BookCopy.BookCopyType, .ScanConfiguration.BookCopy.Bind, .ScanConfiguration.OriginalErase.Center)
                Case CConst.TypeProgramKey.ctlPageCopy
                    'ページコピー
                    strResult = Me.ctlPageCopy.CreateValueList(.ScanConfiguration.BookCopy.IsEnable, .ScanConfiguration.BookCopy.BookCopyType, .ScanConfiguration.BookCopy.Bind)
                Case CConst.TypeProgramKey.ctlZoom
                    '拡大・縮小
                    strResult = Me.ctlZoom.CreateValueList(.ScanConfiguration.Zoom.IsAutoInfo, .ScanConfiguration.Zoom.XYZoom.X, .ScanConfiguration.Zoom.XYZoom.Y)
                Case CConst.TypeProgramKey.ctlDividedReading
                    '連続読込
                    strResult = .ScanConfiguration.IsDividedReading
                Case CConst.TypeProgramKey.ctlNegPosReverse
                    'ネガポジ反転
                    strResult = .ScanConfiguration.IsNegPosReverse
                Case CConst.TypeProgramKey.ctlNoImageAreaErase
                    '原稿外消去
                    strResult = .ScanConfiguration.IsNoImageAreaErase
                Case CConst.TypeProgramKey.ctlErase
                    '枠消し
                    strResult = Me.ctlErase.CreateValueList(.ScanConfiguration.OriginalErase.IsFrameErase, .ScanConfiguration.OriginalErase.Top, .ScanConfiguration.OriginalErase.Bottom, .ScanConfiguration.OriginalErase.Left, .ScanConfiguration.OriginalErase.Right, .ScanConfiguration.OriginalErase.Top)
                Case CConst.TypeProgramKey.ctlStamp
                    'スタンプ処理
                    strResult = .ScanConfiguration.IsDoneStamp
            End Select
        End With

        Return strResult
    End Function

    ''' <summary>
    ''' Returns the localized text shown in the value column, passing each control the ON, OFF, AUTO
    ''' or not-set messages it needs for its states. Unlike GetDisplayData, its result is only
    ''' displayed and never compared.
    ''' </summary>
    Public Function GetDisplayValue(ByVal enmType As CConst.TypeProgramKey) As String
        Dim strResult As String = ""

        Select Case enmType
            Case CConst.TypeProgramKey.ctlResolution
                '解像度
                strResult = Me.ctlResolution.GetText()
            Case CConst.TypeProgramKey.ctlFileFormat
                'ファイル形式
                strResult = Me.ctlFileFormat.GetText()
            Case CConst.TypeProgramKey.ctlDuplexMode
                '両面ボタン
                strResult = Me.ctlDuplexMode.GetText()
            Case CConst.TypeProgramKey.ctlOriginalImage
                '原稿種類
                strResult = Me.ctlOriginalImage.GetText()
            Case CConst.TypeProgramKey.ctlAutoColor
                'カラーモード
                strResult = Me.ctlAutoColor.GetText(Me.myParameterInfo.MsgFuncAUTO)
            Case CConst.TypeProgramKey.ctlDensity
                '濃度調整
                If Me.myEditProgramKey.WhatIsMySendGroup() = ENUM_SENDGROUP.Mail Then
                    strResult = Me.ctlDensity.GetText(Me.myParameterInfo.MsgFuncAUTO)
                Else
                    strResult = Me.ctlDensity_Scan.GetText(Me.myParameterInfo.MsgFuncAUTO)
                End If
            Case CConst.TypeProgramKey.ctlBackDensity
                '背景濃度調整
                strResult = Me.ctlBackDensity.GetText()
            Case CConst.TypeProgramKey.ctlBrightness
                '明度調整
                strResult = Me.ctlBrightness.GetText()
            Case CConst.TypeProgramKey.ctlSize
                '原稿サイズ
                strResult = Me.ctlSize.GetText()
            Case CConst.TypeProgramKey.ctlOrientation
                'ファイル方向
                strResult = Me.ctlOrientation.GetText()
            Case CConst.TypeProgramKey.ctlFillImage
                '全画像読取り
                strResult = Me.ctlFillImage.GetText(Me.myParameterInfo.MsgFuncON, Me.myParameterInfo.MsgFuncOFF)
            Case CConst.TypeProgramKey.ctlBindDirection
                '間隔
                strResult = Me.ctlBindDirection.GetText(Me.myParameterInfo.MsgFuncAUTO)
            Case CConst.TypeProgramKey.ctlSpecial
                '特殊原稿モード
                strResult = Me.ctlSpecial.GetText(CResource.GetResource("AuthModeSimple_None", "", ""))
            Case CConst.TypeProgramKey.ctlThick
                '厚紙原稿
                strResult = Me.ctlThick.GetText(Me.myParameterInfo.MsgFuncON, Me.myParameterInfo.MsgFuncOFF)
            Case CConst.TypeProgramKey.ctlBookCopy
                'ブック連写
                strResult = Me.ctlBookCopy.GetText(Me.myParameterInfo.MsgFuncNoSetting, Me.myParameterInfo.MsgFuncNoSetting)
            Case CConst.TypeProgramKey.ctlPageCopy
                'ページコピー
                strResult = Me.ctlPageCopy.GetText(Me.myParameterInfo.MsgFuncNoSetting)
            Case CConst.TypeProgramKey.ctlZoom
                '拡大・縮小
                strResult = Me.ctlZoom.GetText(Me.myParameterInfo.MsgFuncAUTO)
            Case CConst.TypeProgramKey.ctlDividedReading
                '連続読込
                strResult = Me.ctlDividedReading.GetText(Me.myParameterInfo.MsgFuncON, Me.myParameterInfo.MsgFuncOFF)
            Case CConst.TypeProgramKey.ctlNegPosReverse
                'ネガポジ反転
                strResult = Me.ctlNegPosReverse.GetText(Me.myParameterInfo.MsgFuncON, Me.myParameterInfo.MsgFuncOFF)
            Case CConst.TypeProgramKey.ctlNoImageAreaErase
                '原稿外消去
                strResult = Me.ctlNoImageAreaErase.GetText(Me.myParameterInfo.MsgFuncON, Me.myParameterInfo.MsgFuncOFF)
            Case CConst.TypeProgramKey.ctlErase
                '枠消し
                strResult = Me.ctlErase.GetText(Me.myParameterInfo.MsgFuncNoSetting, Me.myParameterInfo.MsgFuncNoSetting)
            Case CConst.TypeProgramKey.ctlStamp
                'スタンプ処理
                strResult = Me.ctlStamp.GetText(Me.myParameterInfo.MsgFuncON, Me.myParameterInfo.MsgFuncOFF)
        End Select

        Return strResult
    End Function

    ''' <summary>
    ''' Maps a setting type to its detail control, so CreateViewSubItem can store the row index and
    ''' the error and focus code can read it back. The density type resolves by send group, and a
    ''' type with no case returns Nothing.
    ''' </summary>
    Public Function GetControl(ByVal enmType As CConst.TypeProgramKey) As System.Windows.Forms.Control
        Select Case enmType
            Case CConst.TypeProgramKey.ctlResolution
                Return Me.ctlResolution
            Case CConst.TypeProgramKey.ctlFileFormat
                Return Me.ctlFileFormat
            Case CConst.TypeProgramKey.ctlDuplexMode
                Return Me.ctlDuplexMode
            Case CConst.TypeProgramKey.ctlOriginalImage
                Return Me.ctlOriginalImage
            Case CConst.TypeProgramKey.ctlAutoColor
                Return Me.ctlAutoColor
            Case CConst.TypeProgramKey.ctlDensity
                If Me.myEditProgramKey.WhatIsMySendGroup() = ENUM_SENDGROUP.Mail Then
                    Return Me.ctlDensity
                Else
                    Return Me.ctlDensity_Scan
                End If
            Case CConst.TypeProgramKey.ctlBackDensity
                Return Me.ctlBackDensity
            Case CConst.TypeProgramKey.ctlBrightness
                Return Me.ctlBrightness
            Case CConst.TypeProgramKey.ctlSize
                Return Me.ctlSize
            Case CConst.TypeProgramKey.ctlOrientation
                Return Me.ctlOrientation
            Case CConst.TypeProgramKey.ctlFillImage
                Return Me.ctlFillImage
            Case CConst.TypeProgramKey.ctlBindDirection
                Return Me.ctlBindDirection
            Case CConst.TypeProgramKey.ctlSpecial
                Return Me.ctlSpecial
            Case CConst.TypeProgramKey.ctlThick
                Return Me.ctlThick
            Case CConst.TypeProgramKey.ctlBookCopy
                Return Me.ctlBookCopy
            Case CConst.TypeProgramKey.ctlPageCopy
                Return Me.ctlPageCopy
            Case CConst.TypeProgramKey.ctlZoom
                Return Me.ctlZoom
            Case CConst.TypeProgramKey.ctlDividedReading
                Return Me.ctlDividedReading
            Case CConst.TypeProgramKey.ctlNegPosReverse
                Return Me.ctlNegPosReverse
            Case CConst.TypeProgramKey.ctlNoImageAreaErase
                Return Me.ctlNoImageAreaErase
            Case CConst.TypeProgramKey.ctlErase
                Return Me.ctlErase
            Case CConst.TypeProgramKey.ctlStamp
                Return Me.ctlStamp
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Returns the updated marker text when the current and original values differ, and an empty
    ''' string when they match or when an exception is raised. Example: a resolution value equal to
    ''' the original key's Resolution.Type gives an empty status cell; any other value gives the
    ''' marker.
    ''' </summary>
    Private Function GetEditMode(ByVal strValue As String, ByVal strDefaultValue As String) As String
        Try
            If strValue <> strDefaultValue Then
                Return Me.GetResource("EditMode_Update")    '変更
            Else
                Return ""
            End If
        Catch ex As Exception
        Finally
        End Try
        Return ""
    End Function
#End Region

#Region "ボタンクリック"
    ''' <summary>
    ''' OK writes the controls into the edit key before any check. The key therefore holds the
    ''' entered values even when validation fails and the dialog stays open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim blnHasError As Boolean = False
        Dim strCombiErrorListMessage As String = ""
        'チェックツール結果
        Dim strToolMessage As String = ""

        '### GUI の表示を変数へ設定する
        Call Me.GUIToObject(Me.myEditProgramKey)

        '### エラー表示をクリアする
        With Me.lstSetting
            ' Clears the results of the previous attempt so only this attempt's errors remain in
            ' the list.
            Dim i As Integer
            For i = 0 To .Items.Count - 1
                .Items(i).SubItems(Me.COLUMN_RESULT).Text = ""
            Next
            Call Me.VisibleCombinationErrorList(False)
            Me.txtCombiErrorList.Text = ""
        End With

        'チェック処理
        If Not CProgramKey.Validator(Me.myEditProgramKey, strToolMessage, "", False) Then
            blnHasError = True

            'エラーメッセージ設定
            Call Me.SetErrorMessageControl()

            'エラー項目へフォーカス移動
            Call Me.SetFocusErrorControl()
        End If

        ' The combination check runs whether or not the field validator failed, so both kinds of
        ' error can appear together. Combination errors are listed in the text box below the list
        ' rather than per row.
        If Not Me.chkDisableCombination(Me.myEditProgramKey, strCombiErrorListMessage) Then
            blnHasError = True

            '組合せエラーメッセージ
            Me.txtCombiErrorList.Text = strCombiErrorListMessage
            '組合せエラーメッセージ表示
            Call Me.VisibleCombinationErrorList(True)
        End If

        ' Setting DialogResult closes the modal dialog. On error the dialog stays open and only
        ' the error message box appears.
        If blnHasError Then
            'エラーメッセージ表示
            Me.myMessageBox.ShowErrorMsgBackDetail("Error_ErrorDataExist", "")
        Else
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    '<summary>
    ' 組合せエラーチェック処理
    '</summary>
    Private Function chkDisableCombination(ByVal objEditProgramKey As DataObject.Device.Address.CProgramKey, ByRef strErrorMessage As String) As Boolean
        ' Looks up the disabled-combination definition for program keys of the key's send group
        ' and checks the key together with the book copy and page copy enabled states. Each item
        ' returned becomes one message, and the result is True only when no items come back.
        Dim cDisableDefines As DisableCombination.CDisableDefines = _
        New DisableCombination.CDisableDefines(Me.myParameterInfo.DataFolderPath)
        Dim objCombinationDef As DisableCombination.CDisableDefine = _
        DisableCombination.CDisableDefines.CreateDisableDefine _
        ("", "ProgramKey", objEditProgramKey.SendConfiguration.SendGroup)
        Dim objList As ArrayList = objCombinationDef.CheckCombination( _
                objEditProgramKey, Me.ctlBookCopy.isEnable(), Me.ctlPageCopy.isEnable())

        ' With zero items the upper bound is -1, which gives an empty array, so both loops are
        ' skipped and the message stays as passed in.
        Dim strErrors(objList.Count - 1) As String
        Dim i As Integer = 0

        For i = 0 To objList.Count - 1
            strErrors(i) = cDisableDefines.GetErrorMessage(CType(objList(i), DisableCombination.CDisableDefineItem))
        Next

        If strErrors.Length > 0 Then
            Dim k As Integer = 0
            For k = 0 To strErrors.Length - 1
                ' Each message is appended with a trailing CRLF, so two items yield "A" CRLF "B"
                ' CRLF. The caller passes an empty string, so the text holds only this check's
                ' messages.
                strErrorMessage = strErrorMessage + strErrors(k) + vbCrLf
            Next
        End If

        If objList.Count = 0 Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Cancel does not touch either key. Values already written into the edit key by an earlier
    ''' failed OK stay there.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        '## 「Cancel」ボタンクリック
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
#End Region

    ''' <summary>
    ''' Shows exactly one detail control: all are hidden, then the one matching the selected row's
    ''' Tag type is made visible. When a selection changes, the event can also fire with nothing
    ''' selected, and that case does nothing.
    ''' </summary>
    Private Sub lstSetting_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged
        If 0 < Me.lstSetting.SelectedIndices.Count Then
            Call Me.AllOff()

            ' The Tag holds the enum value set in CreateViewSubItem. The density case picks its
            ' control by send group, like GetControl.
            Select Case CInt(Me.lstSetting.Items(Me.lstSetting.SelectedIndices(0)).Tag)
                Case CConst.TypeProgramKey.ctlResolution
                    '解像度
                    Me.ctlResolution.Visible = True
                Case CConst.TypeProgramKey.ctlFileFormat
                    'ファイル形式
                    Me.ctlFileFormat.Visible = True
                Case CConst.TypeProgramKey.ctlDuplexMode
                    '両面ボタン
                    Me.ctlDuplexMode.Visible = True
                Case CConst.TypeProgramKey.ctlOriginalImage
                    '原稿種類
                    Me.ctlOriginalImage.Visible = True
                Case CConst.TypeProgramKey.ctlAutoColor
                    'カラーモード
                    Me.ctlAutoColor.Visible = True
                Case CConst.TypeProgramKey.ctlDensity
                    '濃度調整
                    If Me.myEditProgramKey.WhatIsMySendGroup() = ENUM_SENDGROUP.Mail Then
                        Me.ctlDensity.Visible = True
                    Else
                        Me.ctlDensity_Scan.Visible = True
                    End If
                Case CConst.TypeProgramKey.ctlBackDensity
                    '背景濃度調整
                    Me.ctlBackDensity.Visible = True
                Case CConst.TypeProgramKey.ctlBrightness
                    '明度調整
                    Me.ctlBrightness.Visible = True
                Case CConst.TypeProgramKey.ctlSize
                    '原稿サイズ
                    Me.ctlSize.Visible = True
                Case CConst.TypeProgramKey.ctlOrientation
                    'ファイル方向
                    Me.ctlOrientation.Visible = True
                Case CConst.TypeProgramKey.ctlFillImage
                    '全画像読取り
                    Me.ctlFillImage.Visible = True
                Case CConst.TypeProgramKey.ctlBindDirection
                    '間隔
                    Me.ctlBindDirection.Visible = True
                Case CConst.TypeProgramKey.ctlSpecial
                    '特殊原稿モード
                    Me.ctlSpecial.Visible = True
                Case CConst.TypeProgramKey.ctlThick
                    '厚紙原稿
                    Me.ctlThick.Visible = True
                Case CConst.TypeProgramKey.ctlBookCopy
                    'ブック連写
                    Me.ctlBookCopy.Visible = True
                Case CConst.TypeProgramKey.ctlPageCopy
                    'ページコピー
                    Me.ctlPageCopy.Visible = True
                Case CConst.TypeProgramKey.ctlZoom
                    '拡大・縮小
                    Me.ctlZoom.Visible = True
                Case CConst.TypeProgramKey.ctlDividedReading
                    '連続読込
                    Me.ctlDividedReading.Visible = True
                Case CConst.TypeProgramKey.ctlNegPosReverse
                    'ネガポジ反転
                    Me.ctlNegPosReverse.Visible = True
                Case CConst.TypeProgramKey.ctlNoImageAreaErase
                    '原稿外消去
                    Me.ctlNoImageAreaErase.Visible = True
                Case CConst.TypeProgramKey.ctlErase
                    '枠消し
                    Me.ctlErase.Visible = True
                Case CConst.TypeProgramKey.ctlStamp
                    'スタンプ処理
                    Me.ctlStamp.Visible = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Hides every detail control. They are all docked to fill the same area, so leaving two
    ''' visible would stack them.
    ''' </summary>
    Private Sub AllOff()
        '機能設定
        Me.ctlResolution.Visible = False                            '解像度
        Me.ctlFileFormat.Visible = False                            'ファイル形式
        Me.ctlDuplexMode.Visible = False                            '両面ボタン
        Me.ctlOriginalImage.Visible = False                         '原稿種類
        Me.ctlAutoColor.Visible = False                             'カラーモード
        Me.ctlDensity.Visible = False                               '濃度調整
        Me.ctlDensity_Scan.Visible = False                          '濃度調整（読込モード時）
        Me.ctlBackDensity.Visible = False                           '背景濃度調整
        Me.ctlBrightness.Visible = False                            '明度調整
        Me.ctlSize.Visible = False                                  '原稿サイズ
        Me.ctlOrientation.Visible = False                           'ファイル方向
        Me.ctlFillImage.Visible = False                             '全画像読取り
        Me.ctlBindDirection.Visible = False                         '間隔
        Me.ctlSpecial.Visible = False                               '特殊原稿モード
        Me.ctlThick.Visible = False                                 '厚紙原稿
        Me.ctlBookCopy.Visible = False                              'ブック連写
        Me.ctlPageCopy.Visible = False                              'ページコピー
        Me.ctlZoom.Visible = False                                  '拡大・縮小
        Me.ctlDividedReading.Visible = False                        '連続読込
        Me.ctlNegPosReverse.Visible = False                         'ネガポジ反転
        Me.ctlNoImageAreaErase.Visible = False                      '原稿外消去
        Me.ctlErase.Visible = False                                 '枠消し
        Me.ctlStamp.Visible = False                                 'スタンプ処理
    End Sub

    ''' <summary>
    ''' Docks each detail control to fill its parent, so whichever one is visible takes the whole
    ''' detail area.
    ''' </summary>
    Private Sub AllInitialize()
        '機能設定
        Me.ctlResolution.Dock = DockStyle.Fill                      '解像度
        Me.ctlFileFormat.Dock = DockStyle.Fill                      'ファイル形式
        Me.ctlDuplexMode.Dock = DockStyle.Fill                      '両面ボタン
        Me.ctlOriginalImage.Dock = DockStyle.Fill                   '原稿種類
        Me.ctlAutoColor.Dock = DockStyle.Fill                       'カラーモード
        Me.ctlDensity.Dock = DockStyle.Fill                         '濃度調整
        Me.ctlDensity_Scan.Dock = DockStyle.Fill                    '濃度調整(読込)
        Me.ctlBackDensity.Dock = DockStyle.Fill                     '背景濃度調整
        Me.ctlBrightness.Dock = DockStyle.Fill                      '明度調整
        Me.ctlSize.Dock = DockStyle.Fill                            '原稿サイズ
        Me.ctlOrientation.Dock = DockStyle.Fill                     'ファイル方向
        Me.ctlFillImage.Dock = DockStyle.Fill                       '全画像読取り
        Me.ctlBindDirection.Dock = DockStyle.Fill                   '間隔
        Me.ctlSpecial.Dock = DockStyle.Fill                         '特殊原稿モード
        Me.ctlThick.Dock = DockStyle.Fill                           '厚紙原稿
        Me.ctlBookCopy.Dock = DockStyle.Fill                        'ブック連写
        Me.ctlPageCopy.Dock = DockStyle.Fill                        'ページコピー
        Me.ctlZoom.Dock = DockStyle.Fill                            '拡大・縮小
        Me.ctlDividedReading.Dock = DockStyle.Fill                  '連続読込
        Me.ctlNegPosReverse.Dock = DockStyle.Fill                   'ネガポジ反転
        Me.ctlNoImageAreaErase.Dock = DockStyle.Fill                '原稿外消去
        Me.ctlErase.Dock = DockStyle.Fill                           '枠消し
        Me.ctlStamp.Dock = DockStyle.Fill                           'スタンプ処理
    End Sub

    ''' <summary>
    ''' Fills the combo controls before SetData runs. The resolution, file format, original image,
    ''' color and special mode lists come from the edit key; the others take no arguments.
    ''' ctlDensity_Scan uses the background density list, matching the BackGroundDensity field it
    ''' holds.
    ''' </summary>
    Private Sub InitCombo()
        'Combobox初期化
        Me.ctlResolution.InitCombo(CProgramKey.GetResolutionItemList(Me.myEditProgramKey))  '解像度
        Me.ctlFileFormat.InitCombo(CProgramKey.GetFileFormatItemList(Me.myEditProgramKey))  'ファイル形式
        Me.ctlOriginalImage.InitCombo(CProgramKey.GetOriginalImageItemList(Me.myEditProgramKey)) '原稿種類
        Me.ctlAutoColor.InitCombo(CProgramKey.GetAutoColorItemList(Me.myEditProgramKey))    'カラーモード
        Me.ctlDensity.InitCombo(CProgramKey.GetDensityItemList())                           '濃度調整
        Me.ctlDensity_Scan.InitCombo(CProgramKey.GetBackDensityItemList())                  '濃度調整（読込モード時）
        Me.ctlBackDensity.InitCombo(CProgramKey.GetBackDensityItemList())                   '背景濃度調整
        Me.ctlBrightness.InitCombo(CProgramKey.GetBrightnessItemList())                     '明度調整
        Me.ctlSpecial.InitCombo(CProgramKey.GetSpecialOriginItemList(Me.myEditProgramKey))  '特殊原稿モード
    End Sub

    ''' <summary>
    ''' When exactly one radio is checked, both handlers pass the same state: enabled when the on
    ''' radio is checked.
    ''' </summary>
    Private Sub rdoEntryOn_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoEntryOn_Acs.CheckedChanged
        Call Me.SetEnableSetting(Me.rdoEntryOn_Acs.Checked)
    End Sub

    Private Sub rdoEntryFalse_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoEntryFalse_Acs.CheckedChanged
        Call Me.SetEnableSetting(Not Me.rdoEntryFalse_Acs.Checked)
    End Sub

#Region "DataChanged"
    ''' <summary>
    ''' Refreshes one row after its control changes. The status is recomputed against the original
    ''' key, the value text is redrawn, and old error text is cleared. An empty list is skipped.
    ''' </summary>
    Private Sub DataChengedProcess(ByVal intListIndex As Integer, ByVal enmType As CConst.TypeProgramKey)
        With Me.lstSetting
            If 0 < .Items.Count Then
                ' Uses the same two values CreateViewSubItem compared when the row was built, so a
                ' setting changed and then changed back loses its marker.
                .Items(intListIndex).SubItems(Me.COLUMN_STATUS).Text = Me.GetEditMode(Me.GetDisplayData(enmType), Me.GetDefaultData(enmType))
                .Items(intListIndex).SubItems(Me.COLUMN_VALUE).Text = Me.GetDisplayValue(enmType)
                .Items(intListIndex).SubItems(Me.COLUMN_RESULT).Text = ""
            End If
        End With
    End Sub

    ''' <summary>
    ''' Called only from ObjectToGUI after InitForm, so changes made by SetData and InitCombo while
    ''' loading do not reach DataChengedProcess.
    ''' </summary>
    Private Sub AddHandlerProcess()
        AddHandler Me.ctlResolution.DataChanged, AddressOf Me.ctlResolution_DataChanged
        AddHandler Me.ctlFileFormat.DataChanged, AddressOf Me.ctlFileFormat_DataChanged
        AddHandler Me.ctlDuplexMode.DataChanged, AddressOf Me.ctlDuplexMode_DataChanged
        AddHandler Me.ctlOriginalImage.DataChanged, AddressOf Me.ctlOriginalImage_DataChanged

        AddHandler Me.ctlAutoColor.DataChanged, AddressOf Me.ctlAutoColor_DataChanged
        AddHandler Me.ctlDensity.DataChanged, AddressOf Me.ctlDensity_DataChanged
        AddHandler Me.ctlDensity_Scan.DataChanged, AddressOf Me.ctlDensity_Scan_DataChanged
        AddHandler Me.ctlBackDensity.DataChanged, AddressOf Me.ctlBackDensity_DataChanged
        AddHandler Me.ctlBrightness.DataChanged, AddressOf Me.ctlBrightness_DataChanged

        AddHandler Me.ctlSize.DataChanged, AddressOf Me.ctlSize_DataChanged

        AddHandler Me.ctlOrientation.DataChanged, AddressOf Me.ctlOrientation_DataChanged
        AddHandler Me.ctlFillImage.DataChanged, AddressOf Me.ctlFillImage_DataChanged
        AddHandler Me.ctlBindDirection.DataChanged, AddressOf Me.ctlBindDirection_DataChanged
        AddHandler Me.ctlSpecial.DataChanged, AddressOf Me.ctlSpecial_DataChanged
        AddHandler Me.ctlThick.DataChanged, AddressOf Me.ctlThick_DataChanged
        AddHandler Me.ctlBookCopy.DataChanged, AddressOf Me.ctlBookCopy_DataChanged
        AddHandler Me.ctlPageCopy.DataChanged, AddressOf Me.ctlPageCopy_DataChanged
        AddHandler Me.ctlZoom.DataChanged, AddressOf Me.ctlZoom_DataChanged
        AddHandler Me.ctlDividedReading.DataChanged, AddressOf Me.ctlDividedReading_DataChanged
        AddHandler Me.ctlNegPosReverse.DataChanged, AddressOf Me.ctlNegPosReverse_DataChanged
        AddHandler Me.ctlNoImageAreaErase.DataChanged, AddressOf Me.ctlNoImageAreaErase_DataChanged
        AddHandler Me.ctlErase.DataChanged, AddressOf Me.ctlErase_DataChanged
        AddHandler Me.ctlStamp.DataChanged, AddressOf Me.ctlStamp_DataChanged

    End Sub

    ''' <summary>
    ''' Each handler converts its sender's Tag into the row index and names its setting type. The
    ''' sender must be a control whose Tag was set by CreateViewSubItem.
    ''' </summary>
    Private Sub ctlResolution_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlResolution)
    End Sub

    Private Sub ctlFileFormat_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlFileFormat)
    End Sub

    Private Sub ctlDuplexMode_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlDuplexMode)
    End Sub

    Private Sub ctlOriginalImage_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlOriginalImage)
    End Sub

    Private Sub ctlAutoColor_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlAutoColor)
    End Sub

    Private Sub ctlDensity_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlDensity)
    End Sub

    ''' <summary>
    ''' ctlDensity_Scan reports as the density type because in non-Mail groups it owns the density
    ''' row.
    ''' </summary>
    Private Sub ctlDensity_Scan_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlDensity)
    End Sub

    Private Sub ctlBackDensity_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlBackDensity)
    End Sub

    Private Sub ctlBrightness_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlBrightness)
    End Sub

    Private Sub ctlSize_DataChanged(ByVal sender As Object)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlSize)
    End Sub

    Private Sub ctlOrientation_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlOrientation)
    End Sub

    Private Sub ctlFillImage_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlFillImage)
    End Sub

    Private Sub ctlBindDirection_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlBindDirection)
    End Sub

    Private Sub ctlSpecial_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlSpecial)
    End Sub

    Private Sub ctlThick_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlThick)
    End Sub

    Private Sub ctlBookCopy_DataChanged(ByVal sender As Object)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlBookCopy)
    End Sub

    Private Sub ctlPageCopy_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlPageCopy)
    End Sub

    Private Sub ctlZoom_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlZoom)
    End Sub

    Private Sub ctlDividedReading_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlDividedReading)
    End Sub

    Private Sub ctlNegPosReverse_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlNegPosReverse)
    End Sub

    Private Sub ctlNoImageAreaErase_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlNoImageAreaErase)
    End Sub

    Private Sub ctlErase_DataChanged(ByVal sender As Object)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlErase)
    End Sub

    Private Sub ctlStamp_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DataChengedProcess(CInt(CType(sender, System.Windows.Forms.Control).Tag), CConst.TypeProgramKey.ctlStamp)
    End Sub
#End Region

    ''' <summary>
    ''' Load is where the edit key is first read, after the caller has set the key properties.
    ''' </summary>
    Private Sub FSendDetailModeSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Me.ObjectToGUI()
    End Sub

    ''' <summary>
    ''' Alt+F4 is routed through the Cancel button, so closing this way sets DialogResult.Cancel
    ''' just as a Cancel click does.
    ''' </summary>
    Private Sub FScanSetting_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'Alt+F4キーが押されている場合はフォームクローズを行う
        If e.Alt = True AndAlso e.KeyCode = Keys.F4 Then
            Call btnCancel.PerformClick()
        End If
    End Sub

#Region "エラー処理"
    ''' <summary>
    ''' Adds one validation message to the row whose index is given as a string, taken from a
    ''' control's Tag. The error status and pattern value become a resource key, and its text is
    ''' appended after ", " if the result cell already has text. The status cell is set to the error
    ''' marker. Example: errors on zoom X and zoom Y both land on the zoom row as "first, second".
    ''' </summary>
    Private Sub SetErrorMessage(ByVal strListIndex As String, ByVal objErrorListItem As ErrorListItem)
        Dim strMsg As String = CValidateError.ToResource(objErrorListItem.ErrorStatus, objErrorListItem.ErrorFormatPatternValue)

        With Me.lstSetting.Items(CInt(strListIndex))
            If .SubItems(Me.COLUMN_RESULT).Text = "" Then
                .SubItems(Me.COLUMN_RESULT).Text = Me.GetResource(strMsg)
            Else
                .SubItems(Me.COLUMN_RESULT).Text &= ", " & Me.GetResource(strMsg)
            End If

            .SubItems(Me.COLUMN_STATUS).Text = Me.GetResource("EditMode_Error")     '問題がある
        End With
    End Sub

    ''' <summary>
    ''' Walks the entries in Validater.ErrorLists and routes each field key to the row of the
    ''' control that edits it, so several keys can share one row. Center erase errors go to the book
    ''' copy row, because that control edits the center value.
    ''' </summary>
    Private Sub SetErrorMessageControl()
        Dim objErrorListItem As ErrorListItem
        Dim i As Integer = 0

        For i = 0 To Validater.ErrorLists.Count - 1
            objErrorListItem = CType(Validater.ErrorLists(i), ErrorListItem)

            Select Case objErrorListItem.ErrorItem_PROGRAM_KEY
                '機能設定
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Resolution_Dpi_X, _
                     Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Resolution_Dpi_Y, _
                     Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Resolution_Type
                    '解像度
                    Call Me.SetErrorMessage(Me.ctlResolution.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_FileFormat
                    'ファイル形式
                    Call Me.SetErrorMessage(Me.ctlFileFormat.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OutputPageMode
                    'ファイル形式
                    Call Me.SetErrorMessage(Me.ctlFileFormat.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_DuplexMode, _
                     Constant.Fixed.PROGRAM_KEY.ScanConfiguration_CoverAndDuplex
                    '両面ボタン
                    Call Me.SetErrorMessage(Me.ctlDuplexMode.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalImage_Type
                    '原稿種類
                    Call Me.SetErrorMessage(Me.ctlOriginalImage.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalSize_AutoInfo, _
                     Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalSize_SizeCode, _
                     Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalSize_Dimension_X, _
                     Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalSize_Dimension_Y, _
                     Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalSize_FeedDirection
                    '原稿サイズ
                    Call Me.SetErrorMessage(Me.ctlSize.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.JobCommonConfiguration_ColorInfo_AutoInfo
                    'カラーモード
                    Call Me.SetErrorMessage(Me.ctlAutoColor.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.JobCommonConfiguration_ColorInfo_Mode
                    'カラーモード
                    Call Me.SetErrorMessage(Me.ctlAutoColor.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_AutoExpo, _
                     Constant.Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_Density
                    '濃度調整
                    Call Me.SetErrorMessage(Me.GetControl(CConst.TypeProgramKey.ctlDensity).Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_BackGroundDensity
                    '背景濃度調整
                    If Me.myEditProgramKey.WhatIsMySendGroup() = ENUM_SENDGROUP.Mail Then
                        Call Me.SetErrorMessage(Me.ctlBackDensity.Tag, objErrorListItem)
                    Else
                        Call Me.SetErrorMessage(Me.ctlDensity_Scan.Tag, objErrorListItem)
                    End If
                Case Constant.Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_Brightness
                    '明度調整
                    Call Me.SetErrorMessage(Me.ctlBrightness.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Zoom_AutoInfo
                    '拡大・縮小
                    Call Me.SetErrorMessage(Me.ctlZoom.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Zoom_XYZoom_X
                    '拡大・縮小
                    Call Me.SetErrorMessage(Me.ctlZoom.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Zoom_XYZoom_Y
                    '拡大・縮小
                    Call Me.SetErrorMessage(Me.ctlZoom.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalOrientation_Direction
                    'ファイル方向
                    Call Me.SetErrorMessage(Me.ctlOrientation.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_FullRangeImage
                    '全画像読取り
                    Call Me.SetErrorMessage(Me.ctlFillImage.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Bind_AutoInfo, _
                     Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Bind_Direction, _
                     Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Bind_Value
                    '間隔
                    Call Me.SetErrorMessage(Me.ctlBindDirection.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_SpecialOriginModeType
                    '特殊原稿モード
                    Call Me.SetErrorMessage(Me.ctlSpecial.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Thick
                    '厚紙原稿
                    Call Me.SetErrorMessage(Me.ctlThick.Tag, objErrorListItem)

                    'ブック連写
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_BookCopy_Enable
                    Call Me.SetErrorMessage(Me.ctlBookCopy.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_BookCopy_BookCopyType
                    Call Me.SetErrorMessage(Me.ctlBookCopy.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_BookCopy_Bind
                    Call Me.SetErrorMessage(Me.ctlBookCopy.Tag, objErrorListItem)

                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_DividedReading
                    '連続読込
                    Call Me.SetErrorMessage(Me.ctlDividedReading.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_NegPosReverse
                    'ネガポジ反転
                    Call Me.SetErrorMessage(Me.ctlNegPosReverse.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_NoImageAreaErase
                    '原稿外消去
                    Call Me.SetErrorMessage(Me.ctlNoImageAreaErase.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_DoneStamp
                    'スタンプ処理
                    Call Me.SetErrorMessage(Me.ctlStamp.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_FrameErase, _
                     Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Top, _
                     Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Bottom, _
                     Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Left, _
                     Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Right
                    '枠消し
                    Call Me.SetErrorMessage(Me.ctlErase.Tag, objErrorListItem)
                Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Center
                    'ブック連写
                    Call Me.SetErrorMessage(Me.ctlBookCopy.Tag, objErrorListItem)

                Case Else
                    ' Error keys with no case here are skipped and produce no row message.
                    Continue For
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Selects one row and scrolls it into view. Selecting raises SelectedIndexChanged, which makes
    ''' the row's detail control visible before the caller focuses a part of it.
    ''' </summary>
    Private Sub SelectListRow(ByVal strListIndex As String)
        With Me.lstSetting
            .SelectedItems.Clear()                  '選択行クリア
            .Items(CInt(strListIndex)).Selected = True       '選択行設定
            .EnsureVisible(CInt(strListIndex))      '選択行の表示
        End With
    End Sub

    ''' <summary>
    ''' Only the first entry in Validater.ErrorLists decides which row is selected and which input
    ''' gets focus. It is called only after validation has failed, so that entry exists.
    ''' </summary>
    Private Sub SetFocusErrorControl()

        Select Case CType(Validater.ErrorLists(0), ErrorListItem).ErrorItem_PROGRAM_KEY
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Resolution_Dpi_X, _
                 Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Resolution_Dpi_Y, _
                 Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Resolution_Type
                '解像度
                Call Me.SelectListRow(Me.ctlResolution.Tag)
                Me.ctlResolution.cmbData.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_FileFormat
                'ファイル形式
                Call Me.SelectListRow(Me.ctlFileFormat.Tag)
                Me.ctlFileFormat.cmbData.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OutputPageMode
                'ファイル形式
                Call Me.SelectListRow(Me.ctlFileFormat.Tag)
                Me.ctlFileFormat.cmbData.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_DuplexMode, _
                 Constant.Fixed.PROGRAM_KEY.ScanConfiguration_CoverAndDuplex
                '両面ボタン
                Call Me.SelectListRow(Me.ctlDuplexMode.Tag)
                Me.ctlDuplexMode.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalImage_Type
                '原稿種類
                Call Me.SelectListRow(Me.ctlOriginalImage.Tag)
                Me.ctlOriginalImage.cmbData.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalSize_AutoInfo, _
                 Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalSize_SizeCode, _
                 Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalSize_Dimension_X, _
                 Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalSize_Dimension_Y, _
                 Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalSize_FeedDirection
                '原稿サイズ
                Call Me.SelectListRow(Me.ctlSize.Tag)
                ' The size control chooses which of its own inputs to focus, as the erase control
                ' does below.
                Call Me.ctlSize.SetFocusErrorControl()
            Case Constant.Fixed.PROGRAM_KEY.JobCommonConfiguration_ColorInfo_AutoInfo
                'カラーモード
                Call Me.SelectListRow(Me.ctlAutoColor.Tag)
                Me.ctlAutoColor.chkData_Acs.Focus()
            Case Constant.Fixed.PROGRAM_KEY.JobCommonConfiguration_ColorInfo_Mode
                'カラーモード
                Call Me.SelectListRow(Me.ctlAutoColor.Tag)
                Me.ctlAutoColor.cmbData.Focus()
            Case Constant.Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_AutoExpo, _
                 Constant.Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_Density
                '濃度調整
                If Me.myEditProgramKey.WhatIsMySendGroup() = ENUM_SENDGROUP.Mail Then
                    Call Me.SelectListRow(Me.ctlDensity.Tag)
                    Me.ctlDensity.cmbData.Focus()
                Else
                    Call Me.SelectListRow(Me.ctlDensity_Scan.Tag)
                    Me.ctlDensity_Scan.cmbData.Focus()
                End If
            Case Constant.Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_BackGroundDensity
                '背景濃度調整
                If Me.myEditProgramKey.WhatIsMySendGroup() = ENUM_SENDGROUP.Mail Then
                    Call Me.SelectListRow(Me.ctlBackDensity.Tag)
                    Me.ctlBackDensity.cmbData.Focus()
                Else
                    Call Me.SelectListRow(Me.ctlDensity_Scan.Tag)
                    Me.ctlDensity_Scan.cmbData.Focus()
                End If
            Case Constant.Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_Brightness
                '明度調整
                Call Me.SelectListRow(Me.ctlBrightness.Tag)
                Me.ctlBrightness.cmbData.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Zoom_AutoInfo
                '拡大・縮小
                Call Me.SelectListRow(Me.ctlZoom.Tag)
                Me.ctlZoom.chkData_Acs.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Zoom_XYZoom_X
                '拡大・縮小
                Call Me.SelectListRow(Me.ctlZoom.Tag)
                Me.ctlZoom.txtX.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Zoom_XYZoom_Y
                '拡大・縮小
                Call Me.SelectListRow(Me.ctlZoom.Tag)
                Me.ctlZoom.txtY.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalOrientation_Direction
                'ファイル方向
                Call Me.SelectListRow(Me.ctlOrientation.Tag)
                Me.ctlOrientation.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_FullRangeImage
                '全画像読取り
                Call Me.SelectListRow(Me.ctlFillImage.Tag)
                Me.ctlFillImage.chkData_Acs.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Bind_AutoInfo, _
                 Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Bind_Direction, _
                 Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Bind_Value
                '間隔
                Call Me.SelectListRow(Me.ctlBindDirection.Tag)
                Me.ctlBindDirection.chkEnabled_Acs.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_SpecialOriginModeType
                '特殊原稿モード
                Call Me.SelectListRow(Me.ctlSpecial.Tag)
                Me.ctlSpecial.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_Thick
                '厚紙原稿
                Call Me.SelectListRow(Me.ctlThick.Tag)
                Me.ctlThick.chkData_Acs.Focus()

                'ブック連写
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_BookCopy_Enable
                Call Me.SelectListRow(Me.ctlBookCopy.Tag)
                Me.ctlBookCopy.chkEnabled_Acs.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_BookCopy_BookCopyType
                Call Me.SelectListRow(Me.ctlBookCopy.Tag)
                Me.ctlBookCopy.chkEnabled_Acs.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_BookCopy_Bind
                Call Me.SelectListRow(Me.ctlBookCopy.Tag)
                Me.ctlBookCopy.chkEnabled_Acs.Focus()

            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_DividedReading
                '連続読込
                Call Me.SelectListRow(Me.ctlDividedReading.Tag)
                Me.ctlDividedReading.chkData_Acs.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_NegPosReverse
                'ネガポジ反転
                Call Me.SelectListRow(Me.ctlNegPosReverse.Tag)
                Me.ctlNegPosReverse.chkData_Acs.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_NoImageAreaErase
                '原稿外消去
                Call Me.SelectListRow(Me.ctlNoImageAreaErase.Tag)
                Me.ctlNoImageAreaErase.chkData_Acs.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_DoneStamp
                'スタンプ処理
                Call Me.SelectListRow(Me.ctlStamp.Tag)
                Me.ctlStamp.chkData_Acs.Focus()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_FrameErase, _
                 Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Top, _
                 Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Bottom, _
                 Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Left, _
                 Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Right
                '枠消し
                Call Me.SelectListRow(Me.ctlErase.Tag)
                Call Me.ctlErase.SetFocusErrorControl()
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Center
                'ブック連写
                Call Me.SelectListRow(Me.ctlBookCopy.Tag)
                ' Center erase errors focus the center input inside the book copy control,
                ' matching the routing in SetErrorMessageControl.
                Me.ctlBookCopy.ctlCenter.Focus()
        End Select

    End Sub
#End Region

#Region "組合せエラー処理"

    ''' <summary>
    ''' Shows or hides the combination error box together with its splitter. Both are hidden at
    ''' startup and at each OK, and shown only when the combination check fails.
    ''' </summary>
    Private Sub VisibleCombinationErrorList(ByVal blnVisible As Boolean)
        Me.Splitter2.Visible = blnVisible
        Me.txtCombiErrorList.Visible = blnVisible
    End Sub

#End Region

    ''' <summary>
    ''' Opens the form's help through CFormUtility, using the help provider set up in myInit.
    ''' </summary>
    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        CFormUtility.DoShowHelp(Me, hlpComSetting)
    End Sub

End Class
End Namespace
