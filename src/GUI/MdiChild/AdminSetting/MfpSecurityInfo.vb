#Region " 機能  : セキュリティのPluginクラス(Mainクラス) "
'++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
'　機能：セキュリティのPluginクラス
'　備考：
'++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting


Namespace GUI.MdiChild.AdminSetting
'++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
Public Class MfpSecurityInfo
    Inherits AbstractMfpView

#Region " コンストラクタ(Init) "

    ''' <summary>
    ''' Shows three device security settings as a read-only two-column list in lstSetting: the
    ''' security level, the administrator-setting department management level and the password
    ''' agreement. Each row pairs a localized title with a localized value, both read from the
    ''' resource library. The constructor runs myInit once the designer controls exist. The Load
    ''' event and ReviewSubItem both rebuild the list through InitForm from the security object in
    ''' the device data. Each rebuild clears the list, adds the rows in a fixed order and selects
    ''' again the row that was selected before.
    ''' </summary>
    Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, _
                   ByVal _DeviceInfo As CDevice, _
                   ByVal _ParameterInfo As CParameterInfo)
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化処理を追加します。

        Call myInit()

    End Sub
#End Region

#Region " 変数宣言(Dim) "
#Region " インスタンス "
    ''' <summary>
    ''' Built in myInit with the title taken from the parameter info.
    ''' </summary>
    Private myMessageBox As GsLpPh20Plugin.Library.CMessageBox

    ''' <summary>
    ''' Built in myInit from this form, the device's administrator settings, lstSetting and the
    ''' parameter info; its InitListView call sets the column widths used when the list is drawn.
    ''' </summary>
    Private myControl As CControl
#End Region

#Region " アプリケーション変数 "
    ''' <summary>
    ''' Passed by reference to each CreateViewSubItem call.
    ''' </summary>
    Private myTypeList() As Common.CConst.TypeAdminSetting
    ''' <summary>
    ''' Index of the selected row, saved by BeginUpdateListView before the list is cleared and
    ''' applied again by EndUpdateListView.
    ''' </summary>
    Private mySelectedIndex As Integer
#End Region

#Region " 定数 "
    ''' <summary>
    ''' Resource keys for the display text; GetDisplayValue picks one of them from the raw device
    ''' value.
    ''' </summary>
    Private Const SecurityMode_Normal As String = "SecurityNormal"
    Private Const SecurityMode_Strong As String = "SecurityStrong"

    Private Const HddEncipher_On As String = "HddEncipherOn"
    Private Const HddEncipher_Off As String = "HddEncipherOff"

    Private Const AdminSettingLevel_Prohibit As String = "AdminSettingProhibit"
    Private Const AdminSettingLevel_Level1 As String = "AdminSettingLevel1"
    Private Const AdminSettingLevel_Level2 As String = "AdminSettingLevelLevel2"

    Private Const PasswordAgreement_On As String = "PasswordAgreementOn"
    Private Const PasswordAgreement_Off As String = "PasswordAgreementOff"

#End Region

#End Region

#Region " テキスト操作 "

#End Region

#Region " プロパティー "

#End Region

#Region " メソッド "


#Region " コンストラクタ処理 "
    ''' <summary>
    ''' Called after InitializeComponent because it uses lstSetting, ToolTip1, lblName and
    ''' lblTitle_Acs, which exist only after the designer code has run.
    ''' </summary>
    Private Sub myInit()

        'MessageBox
        myMessageBox = New GsLpPh20Plugin.Library.CMessageBox(m_ParameterInfo.MessageBoxTitle)

        ' Main設定コントロールの作成
        myControl = New CControl(Me, m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, Me.lstSetting, Me.m_ParameterInfo, -1)

        Library.CFormUtility.SetControlStyle(Me, ToolTip1)

        UserComponent.CTitle.InitPanel(lblName, lblTitle_Acs, Nothing)

        ' ListView描画時指定の幅作成
        myControl.InitListView(22, True)

    End Sub

    ''' <summary>
    ''' The calls below fix the row order at security level (0), administration level (1) and
    ''' password agreement (2), so a saved selection index points to the same setting after a
    ''' rebuild.
    ''' </summary>
    Private Sub InitForm()

        ' Listの再構築
        BeginUpdateListView()

        ' セキュリティレベル
        CreateViewSubItem("ColumnName_SecurityLevel", Common.CConst.TypeAdminSetting.ctlSecurityLevel, myTypeList)

        ' 管理者設定部門管理レベル
        CreateViewSubItem("ColumnName_AdminSettingLevel", Common.CConst.TypeAdminSetting.ctlAdminSettingLevel, myTypeList)

        CreateViewSubItem("ColumnName_PasswordAgreement", Common.CConst.TypeAdminSetting.ctlPasswordAgreement, myTypeList)

        ' Listの再構築完了
        EndUpdateListView()

    End Sub

#End Region

#Region " オーバーライドメソッド(Protected) "
    ''' <summary>
    ''' Filling the list from the device data is the only work done here; it delegates to InitForm.
    ''' </summary>
    Private Sub ObjectToGUI()
        Call Me.InitForm()
    End Sub
#End Region

#Region " オーバーライドメソッド(Public) "
    ''' <summary>
    ''' Fills the list the first time the form is shown.
    ''' </summary>
    Private Sub MfpSecurityInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ObjectToGUI()
    End Sub
    ''' <summary>
    ''' Rebuilds the list from the current device data and returns Update whether or not any value
    ''' changed.
    ''' </summary>
    Public Function ReviewSubItem() As DataObject.Device.Common.CEnumDefine.EEditFlag
        Me.InitForm()
        Return CEnumDefine.EEditFlag.Update
    End Function
#End Region

#Region " コントロールパネル内部処理(Private) "

    '*****************************************************************************************************
    ' 関数名 : BeginUpdateListView
    ' 機能説明 : Listview更新の開始
    ' 引数  : 
    '     引数名           I/O         説明 
    '                    --- 
    ' リターン:
    ' 納品日 : 2005/02/25 
    ' 備考 : 
    '*****************************************************************************************************

    Private Sub BeginUpdateListView()
        ' Falls back to the first row when nothing is selected, so a row is always selected after
        ' the rebuild.
        mySelectedIndex = 0
        If lstSetting.SelectedItems.Count > 0 Then
            mySelectedIndex = lstSetting.SelectedIndices(0)
        End If
        ' Every row is removed and made again, so a rebuild never leaves stale or duplicate rows.
        lstSetting.Items.Clear()
    End Sub

    '*****************************************************************************************************
    ' 関数名 : EndUpdateListView
    ' 機能説明 : Listview更新の終了
    ' 引数  : 
    '     引数名           I/O         説明 
    '                    --- 
    ' リターン:
    ' 納品日 : 2005/02/25 
    ' 備考 : 
    '*****************************************************************************************************
    Private Sub EndUpdateListView()
        ' Example: if the password agreement row (index 2) was selected, it is selected again
        ' after the three rows are added back. The list must hold more than mySelectedIndex rows
        ' at this point.
        lstSetting.Items(mySelectedIndex).Selected = True
    End Sub

    '*****************************************************************************************************
    ' 機能 : Listに新しいアイテムを追加する
    '  
    ' 返り値 : 
    '
    ' 機能説明 : 設定名と設定値を表示する
    '  
    ' 備考 :  
    '  
    '*****************************************************************************************************
    Private Sub CreateViewSubItem(ByVal strNameResource As String, ByVal enmType As Common.CConst.TypeAdminSetting, ByRef intListIndex() As Common.CConst.TypeAdminSetting)

        Dim intIndexList As Integer
        Dim strTitle As String
        Dim strValue As String

        ' The title comes from the resource named by the caller, and the value text from
        ' GetDisplayValue.
        strTitle = Library.CResource.GetResource(strNameResource, "", "")
        strValue = GetDisplayValue(enmType)

        ' Items.Add returns the new row. The value becomes its second column, and Tag records
        ' which setting the row shows.
        With lstSetting.Items.Add(strTitle)
            .SubItems.Add(strValue)
            .Tag = enmType
        End With

        If intListIndex Is Nothing Then
            intIndexList = 0
        Else
            intIndexList = UBound(intListIndex) + 1
        End If

    End Sub

    ''' <summary>
    ''' Turns one raw security setting into localized display text, using the security object under
    ''' PermanentSetting of the device data.
    ''' </summary>
    Private Function GetDisplayValue(ByVal enmType As Common.CConst.TypeAdminSetting) As String

        Dim myDeviceObject As DataObject.Device.AdminSetting.Permanent.CSecurity = m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Security

        Dim myRet As String = ""

        ' A raw value that matches none of the cases falls through to the empty result. For
        ' example, a SecurityLevel other than "None" or "High" shows a blank value column.
        Select Case enmType
            Case CConst.TypeAdminSetting.ctlSecurityLevel
                Select Case myDeviceObject.SecurityLevel
                    Case "None" ' 標準
                        Return Library.CResource.GetResource(SecurityMode_Normal, "", "")
                    Case "High" ' 厳格
                        Return Library.CResource.GetResource(SecurityMode_Strong, "", "")
                End Select

            Case CConst.TypeAdminSetting.ctlAdminSettingLevel
                Select Case myDeviceObject.AdminSettingLevel
                    Case "None" ' なし
                        Return Library.CResource.GetResource(AdminSettingLevel_Prohibit, "", "")
                    Case "Level1"   ' レベル
                        Return Library.CResource.GetResource(AdminSettingLevel_Level1, "", "")
                    Case "Level12"  ' レベル２
                        Return Library.CResource.GetResource(AdminSettingLevel_Level2, "", "")
                End Select

            Case CConst.TypeAdminSetting.ctlPasswordAgreement
                ' The Boolean from IsPasswordAgreement chooses between the on and off resource
                ' texts.
                Select Case myDeviceObject.IsPasswordAgreement()
                    Case True
                        Return Library.CResource.GetResource(PasswordAgreement_On, "", "")
                    Case False
                        Return Library.CResource.GetResource(PasswordAgreement_Off, "", "")
                End Select
        End Select

        Return myRet

    End Function
#End Region

#End Region

#Region " イベント "
#Region " OPTION/ACTIVEイベント "

#End Region
#Region " GOTFOCUSイベント "

#End Region
#Region " LOSTFOCUSイベント "

#End Region
#Region " VALIDATIONイベント "

#End Region
#Region " PUSHイベント "

#End Region
#Region " CHANGEイベント "

#End Region
#Region " 接続/切断イベント "

#End Region
#End Region

#Region " シリアル制御関連(Private) "

#End Region

End Class
'++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
End Namespace
#End Region
