' Lets the user choose, for the admin, authentication and address (abbreviated number) functions,
' whether each is loaded and whether it comes from the device or from the cache file. The caller
' assigns DeviceManagementInfo before the form is shown. The Load event then reads it to fill the
' header labels and set which controls are enabled. The checkbox handlers keep each function's
' radios in step with its checkbox. On the load button, the choices are written back into the
' CLoadConfig objects of LoadConfigList. The three mode properties report the same choices as
' CAccessMfp enum values.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Communication
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.CEnumDefine
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Namespace GUI.Main


Public Class FLoadSetting

#Region "コンストラクタ"
    ''' <summary>
    ''' Builds the controls, then applies the shared form style. The help folder path is only passed
    ''' on to CFormUtility. The device data is not known yet, so control state is set later in the
    ''' Load event.
    ''' </summary>
    Public Sub New(ByVal _HelpFolderPath As String)
        InitializeComponent()
        myInit(_HelpFolderPath)
    End Sub
#End Region

#Region "プロパティ"

    Public WriteOnly Property GsLpPh20Plugin() As CGsLpPh20Plugin
        Set(ByVal value As CGsLpPh20Plugin)
            m_GsLpPh20Plugin = value
        End Set
    End Property
    Private m_DeviceManagementInfo As CDeviceManagementInfo
    ''' <summary>
    ''' Must be set before the form loads. myLoad reads it, the checkbox handlers look up its
    ''' LoadConfigList, and btnLoad_Click writes the user's choices into that same list.
    ''' </summary>
    Public Property DeviceManagementInfo() As CDeviceManagementInfo
        Get
            Return m_DeviceManagementInfo
        End Get
        Set(ByVal Value As CDeviceManagementInfo)
            m_DeviceManagementInfo = Value
        End Set
    End Property
    Public Property CashDeviceInfo() As DataObject.CDevice
        Get
            Return m_CashDeviceInfo
        End Get
        Set(ByVal Value As DataObject.CDevice)
            m_CashDeviceInfo = Value
        End Set
    End Property
#End Region

#Region "読込み設定を行うかを返す"
    ''' <summary>
    ''' Unchecked gives NoSetting whatever the radios show. Checked with the device radio gives
    ''' FromDevice, checked with the file radio gives FromCashFile, and checked with neither gives
    ''' NoSetting. AuthSettingMode and AbbrSettingMode below follow the same pattern with their own
    ''' controls.
    ''' </summary>
    Public ReadOnly Property AdminSettingMode() As CAccessMfp.Admin
        Get
            If chkAdmin_Acs.Checked = True Then
                If rdoAdminLoadFromDevice_Acs.Checked = True Then
                    Return CAccessMfp.Admin.FromDevice
                ElseIf rdoAdminLoadFromFile_Acs.Checked = True Then
                    Return CAccessMfp.Admin.FromCashFile
                Else
                    Return CAccessMfp.Admin.NoSetting
                End If
            Else
                Return CAccessMfp.Admin.NoSetting
            End If

        End Get
    End Property

    Public ReadOnly Property AuthSettingMode() As CAccessMfp.Auth
        Get
            If chkAuthentication_Acs.Checked = True Then
                If rdoAuthenticationLoadFromDevice_Acs.Checked = True Then
                    Return CAccessMfp.Auth.FromDevice
                ElseIf rdoAuthenticationLoadFromFile_Acs.Checked = True Then
                    Return CAccessMfp.Auth.FromCashFile
                Else
                    Return CAccessMfp.Auth.NoSetting
                End If
            Else
                Return CAccessMfp.Auth.NoSetting
            End If

        End Get
    End Property
    Public ReadOnly Property AbbrSettingMode() As CAccessMfp.Abbr
        Get
            If chkAddress_Acs.Checked = True Then
                If rdoAddressLoadFromDevice_Acs.Checked = True Then
                    Return CAccessMfp.Abbr.FromDevice
                ElseIf rdoAddressLoadFromFile_Acs.Checked = True Then
                    Return CAccessMfp.Abbr.FromCashFile
                Else
                    Return CAccessMfp.Abbr.NoSetting
                End If
            Else
                Return CAccessMfp.Abbr.NoSetting
            End If

        End Get
    End Property
#End Region

#Region "メンバー"

    Private m_DoAdminSetting As Boolean 'admin設定を処理するかのフラグ
    Private m_DoAuthSetting As Boolean
    Private m_DoAbbrSetting As Boolean
    Private m_CashDeviceInfo As DataObject.CDevice
    Private m_GsLpPh20Plugin As CGsLpPh20Plugin

#End Region

#Region "読込みボタンのClick"
    ''' <summary>
    ''' Walks every LoadConfigList entry and routes it by FunctionKind to its checkbox and radio
    ''' pair. Entries of any other kind are left untouched.
    ''' </summary>
    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnLoad_AcsD.Click
        Dim i As Integer = 0
        With m_DeviceManagementInfo
            For i = 0 To .LoadConfigList.Count - 1
                Dim config As CLoadConfig = .LoadConfigList.Item(i)
                Select Case config.FunctionKind
                    Case EFunction.AbbreviatedNumber
                        setLoadData(.LoadConfigList.Item(i), Me.chkAddress_Acs.Checked, Me.rdoAddressLoadFromDevice_Acs.Checked)
                    Case EFunction.Admin
                        setLoadData(.LoadConfigList.Item(i), Me.chkAdmin_Acs.Checked, Me.rdoAdminLoadFromDevice_Acs.Checked)
                    Case EFunction.Auth
                        setLoadData(.LoadConfigList.Item(i), Me.chkAuthentication_Acs.Checked, Me.rdoAuthenticationLoadFromDevice_Acs.Checked)
                End Select
            Next
        End With
    End Sub

#End Region

#Region "宛先設定チェックボックス変更時"
    ''' <summary>
    ''' The device radio simply follows the checkbox. The file radio is enabled only when the box is
    ''' checked and the stored config for this function is not flagged IsNoAccess, so a function
    ''' with no previous access cannot pick the cached source.
    ''' </summary>
    Private Sub chkAddress_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAddress_Acs.CheckedChanged
        Me.rdoAddressLoadFromDevice_Acs.Enabled = Me.chkAddress_Acs.Checked
        If Me.chkAddress_Acs.Checked = True Then
            Me.rdoAddressLoadFromFile_Acs.Enabled = Not Me.m_DeviceManagementInfo.LoadConfigList.Item(EFunction.AbbreviatedNumber).IsNoAccess
        Else
            Me.rdoAddressLoadFromFile_Acs.Enabled = False
        End If
    End Sub
#End Region

#Region "管理者設定によって、読込みオプションを変更処理する"

    ''' <summary>
    ''' Same rule as the address handler, applied to the admin config.
    ''' </summary>
    Private Sub chkAdmin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAdmin_Acs.CheckedChanged
        Me.rdoAdminLoadFromDevice_Acs.Enabled = Me.chkAdmin_Acs.Checked
        If Me.chkAdmin_Acs.Checked = True Then
            Me.rdoAdminLoadFromFile_Acs.Enabled = Not Me.m_DeviceManagementInfo.LoadConfigList.Item(EFunction.Admin).IsNoAccess
        Else
            Me.rdoAdminLoadFromFile_Acs.Enabled = False
        End If

    End Sub

#End Region

#Region "認証設定によって、読込みオプションを変更処理する"

    ''' <summary>
    ''' Same rule again, using the Auth config.
    ''' </summary>
    Private Sub chkAuthentication_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAuthentication_Acs.CheckedChanged
        Me.rdoAuthenticationLoadFromDevice_Acs.Enabled = Me.chkAuthentication_Acs.Checked
        If Me.chkAuthentication_Acs.Checked = True Then
            Me.rdoAuthenticationLoadFromFile_Acs.Enabled = Not Me.m_DeviceManagementInfo.LoadConfigList.Item(EFunction.Auth).IsNoAccess
        Else
            Me.rdoAuthenticationLoadFromFile_Acs.Enabled = False
        End If
    End Sub

#End Region

#Region "画面初期化処理"
    Private Sub FLoadSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myLoad()
    End Sub
    Private Sub myInit(ByVal strHelpFolderPath As String)
        'フォームスタイル設定
        CFormUtility.SetFormStyle(Me, CFormUtility.FormSizeType.Size_600_440, btnLoad_AcsD, btnCancel_Acs, Nothing, ToolTip1, HelpProvider1, strHelpFolderPath, True, False, True)
    End Sub
#End Region

#Region "読込機能選択項目非活性制御"
    ''' <summary>
    ''' With no DeviceManagementInfo it returns at once, leaving the designer defaults. Otherwise it
    ''' fills the header labels and initializes each function's panel, checkbox and radios through
    ''' InitEnableControl.
    ''' </summary>
    Private Sub myLoad()
        If m_DeviceManagementInfo Is Nothing Then
            Return
        End If

        With m_DeviceManagementInfo
            Dim i As Integer = 0
            'タイトル名称
            Me.lblGroupText.Text = .GroupName
            Me.lblRegistnameText.Text = .RegisterName
            Me.lblMfpAddressText.Text = .HostAddress

            InitEnableControl(EFunction.Admin, Me.pnlAdminSetting_No, Me.chkAdmin_Acs, Me.rdoAdminLoadFromDevice_Acs, Me.rdoAdminLoadFromFile_Acs)
            InitEnableControl(EFunction.AbbreviatedNumber, Me.pnlAddressSetting_No, Me.chkAddress_Acs, Me.rdoAddressLoadFromDevice_Acs, Me.rdoAddressLoadFromFile_Acs)
            InitEnableControl(EFunction.Auth, Me.pnlAuthenticationSetting_No, Me.chkAuthentication_Acs, Me.rdoAuthenticationLoadFromDevice_Acs, Me.rdoAuthenticationLoadFromFile_Acs)
            ' In local file management the source choice is hidden for all three functions.
            ' Unchecking admin raises chkAdmin_CheckedChanged, which disables its radios, and then
            ' the admin panel itself is disabled.
            If .IsLocalFileManagement = True Then
                Me.lblLoadOption.Visible = False
                Me.rdoAuthenticationLoadFromDevice_Acs.Visible = False
                Me.rdoAuthenticationLoadFromFile_Acs.Visible = False
                Me.rdoAdminLoadFromDevice_Acs.Visible = False
                Me.rdoAdminLoadFromFile_Acs.Visible = False
                Me.rdoAddressLoadFromDevice_Acs.Visible = False
                Me.rdoAddressLoadFromFile_Acs.Visible = False

                Me.chkAdmin_Acs.Checked = False
                Me.pnlAdminSetting_No.Enabled = False

            End If
        End With

    End Sub
#End Region

#Region "読込み制御用 初期表示制御"
    ''' <summary>
    ''' The panel ends up enabled only when the function is both operable (CanOperate) and selected
    ''' for loading (IsLoadFunction). The first assignment covers the non-operable case, where
    ''' nothing else here runs and no date is added to the radio caption.
    ''' </summary>
    Private Sub InitEnableControl(ByVal targetType As EFunction, ByVal pnlObject As Panel, ByVal chkEnable As CheckBox, ByVal rdoFromDevice As RadioButton, ByVal rdoFromFile As RadioButton)

        Dim opt As ELoadOption
        With m_DeviceManagementInfo
            pnlObject.Enabled = .CanOperate(targetType) '機能対応の設定

            If Me.m_DeviceManagementInfo.CanOperate(targetType) = True Then '機能が対応している場合

                pnlObject.Enabled = .IsLoadFunction(targetType)
                ' Changing Checked can raise the checkbox's CheckedChanged handler, which
                ' recomputes the radios' Enabled state from the config. The steps below then
                ' adjust that state further.
                chkEnable.Checked = .IsLoadFunction(targetType)

                If chkEnable.Checked Then

                    opt = .LoadConfigList.Item(targetType).LoadOption
                    ' Selects a radio from the stored LoadOption. If the option is neither value,
                    ' both radios stay unchecked, and the matching mode property then reports
                    ' NoSetting.
                    rdoFromDevice.Checked = (opt = ELoadOption.FromDevice)  'From装置を選択
                    rdoFromFile.Checked = (opt = ELoadOption.FromCashFile) 'From前回設定を選択
                    'データがない場合は、手動で取り込んだ場合すでにデータがある場合があるので、前回設定の中でもコピーを許可する権限があれば選択可能にする
                    If .IsNoAccess Then '前回設定へのアクセス権がない場合

                        rdoFromFile.Enabled = False

                    End If

                Else '読込み機能が選択されていない場合

                    ' Both radios are disabled when the function is not chosen, so a source can
                    ' only be picked after ticking the checkbox.
                    rdoFromDevice.Enabled = False
                    rdoFromFile.Enabled = False

                End If

                'アクセス日付を表示
                GetAccessTime(.LoadConfigList.Item(targetType), rdoFromFile)

            End If

        End With

    End Sub
#End Region

#Region " 最終アクセス日時をラジオボタンに表示"

    ''' <summary>
    ''' Appends to the radio's existing caption, so each radio should get only one call. A config
    ''' flagged IsNoAccess disables the radio and shows the resource message. Any other config shows
    ''' LastAccessDate in the current culture's short date format.
    ''' </summary>
    Private Sub GetAccessTime(ByVal config As CLoadConfig, ByVal radio As RadioButton)

        If config.IsNoAccess Then
            radio.Enabled = False
            radio.Text += "(" + CResource.GetResource("Message_NoAccess", "", "") + ")"
        Else
            radio.Text += "(" + config.LastAccessDate.ToShortDateString + ")"
        End If

    End Sub
#End Region

#Region " LoadDataの取得処理 "

    ''' <summary>
    ''' When isLoad is False, only DoLoad changes, and the previous LoadOption and LastAccessDate
    ''' are kept. When True, the access date becomes the current local time. Any state other than
    ''' the device radio being checked is stored as FromCashFile. So a checked box with no radio
    ''' selected is saved as a cache-file load, even though the mode properties report it as
    ''' NoSetting.
    ''' </summary>
    Private Sub setLoadData(ByVal config As CLoadConfig, ByVal isLoad As Boolean, ByVal isLoadFromDevice As Boolean)

        With config
            .DoLoad = isLoad
            If isLoad = True Then
                .LastAccessDate = DateTime.Now
                If isLoadFromDevice Then
                    .LoadOption = ELoadOption.FromDevice
                Else
                    .LoadOption = ELoadOption.FromCashFile
                End If

            End If
        End With

    End Sub
#End Region

#Region "Helpリンククリック"
    ''' <summary>
    ''' Shows help through CFormUtility using this form's HelpProvider, which myInit set up with the
    ''' help folder path.
    ''' </summary>
    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        CFormUtility.DoShowHelp(Me, Me.HelpProvider1)
    End Sub
#End Region


End Class
End Namespace
