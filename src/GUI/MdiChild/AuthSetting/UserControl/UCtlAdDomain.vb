' Keeps an edit copy of the server settings' Active Directory domain data and shows its
' default-domain summary in lblData. SetData supplies the copy and InitControl stores the
' parameter and device objects. Both must run before the edit button is clicked, because the click
' handler reads myEditServerSetting and myDeviceInfo. The edit button hands the edit copy and the
' device's stored values to a FADDomain dialog. On OK it takes the results back, refreshes the
' label and raises DataChanged, and GetData, GetText and GetValue then read from the edit copy or
' the label.
Imports System.Windows.Forms

Namespace GUI.MdiChild.AuthSetting.UserControl
''' <summary>
''' WidnowsAuth BASIC認証 認証ミックス ADドメインUserControl
''' </summary>
''' <remarks></remarks>
Public Class UCtlAdDomain

#Region " Propaty "

    ''' <summary>
    ''' Raised only after the edit dialog closes with OK, and it passes on the button's click event
    ''' args.
    ''' </summary>
    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Property TitleText() As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal Value As String)
            lblTitle.Text = Value
        End Set
    End Property

    Public Property HelpText() As String
        Get
            Return lblDetail.Text
        End Get
        Set(ByVal Value As String)
            lblDetail.Text = Value
        End Set
    End Property

#End Region

#Region " Member Field "

    Private myTitleText As String
    Private myParameterInfo As CParameterInfo
    Private myDeviceInfo As DataObject.CDevice
    Private myEditServerSetting As DataObject.Device.UserAuth.Parameter.CServerSetting

#End Region

#Region " Public Method "

    Public Sub SetData( _
        ByVal _ServerSetting As DataObject.Device.UserAuth.Parameter.CServerSetting, _
        ByVal _Enabled As Boolean)

        ' GetText and GetValue branch on this flag to choose between the shown value and their
        ' fallback.
        Enabled = _Enabled

        ' ADドメイン編集データ（退避用）
        myEditServerSetting = _ServerSetting.Copy()
        ' GetValue returns this same summary text while the control is enabled.
        lblData.Text = myEditServerSetting.DefaultActiveDirectoryDomainInfo()

    End Sub


    ''' <summary>
    ''' Writes three domain fields from the edit copy onto the caller's object.
    ''' ActiveDirectoryDomain is copied exactly as SetData loaded it, because the click handler only
    ''' changes the default domain and the info list.
    ''' </summary>
    Public Sub GetData(ByRef _ServerSetting As DataObject.Device.UserAuth.Parameter.CServerSetting)
        With _ServerSetting
            .ActiveDirectoryDomain = myEditServerSetting.ActiveDirectoryDomain
            .DefaultActiveDirectoryDomain = myEditServerSetting.DefaultActiveDirectoryDomain
            .ActiveDirectoryDomainInfoList = myEditServerSetting.ActiveDirectoryDomainInfoList.Copy()
        End With
    End Sub


    Public Function GetText() As String

        Dim text As String = ""
        If (Me.Enabled) Then
            ' myTitleText is filled by InitControl, so InitControl must run before this call.
            text = myTitleText & "=" & lblData.Text
        Else
            text = myParameterInfo.GetNoSettingMessage
        End If
        Return text

    End Function

    ''' <summary>
    ''' Returns its argument unchanged.
    ''' </summary>
    Public Function CreateValueList(ByVal _Value As String) As String
        Return _Value
    End Function

    Public Function GetValue() As String
        If (Me.Enabled) Then
            Return CreateValueList(lblData.Text)
        Else
            ' When the control is disabled, the label is bypassed and the summary is recomputed
            ' from the edit copy.
            Return CreateValueList(myEditServerSetting.DefaultActiveDirectoryDomainInfo())
        End If
    End Function

    Public Sub InitControl(ByVal objDefineItem As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem, _
                           ByVal objTextBoxType As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText.ControlType, _
                           ByRef objLabelNecessary As Label, ByRef objToolTip As ToolTip, ByVal objParameterInfo As CParameterInfo, _
                           ByVal objDeviceInfo As DataObject.CDevice)
        myParameterInfo = objParameterInfo
        ' The title is captured from lblTitle.Text at this moment, so TitleText must be set before
        ' InitControl for the captured name to match.
        myDeviceInfo = objDeviceInfo
        'キャプチャタイトル
        myTitleText = GsLpPh20Plugin.GUI.UserComponent.CTitle.GetItemName(Me.lblTitle.Text)
    End Sub

#End Region

#Region " Private Method "

    ''' <summary>
    ''' 認証サーバー設定編集ダイアログ呼出
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnEdit_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_AcsD.Click

        '認証サーバー設定編集ダイアログオブジェクト生成  
        Using FormADDomain As New FADDomain(myParameterInfo, myDeviceInfo)

        ' The dialog receives the edit copy as its working data and the device's stored server
        ' setting as the original values. On Cancel nothing is written back to myEditServerSetting
        ' and no event is raised.
        With FormADDomain
            ' 編集データのセット(ADドメイン一覧 名)
            .EditDefaultActiveDirectoryDomain = myEditServerSetting.DefaultActiveDirectoryDomain

            ' 編集データのセット(ADドメイン情報一覧)
            .EditActiveDirectoryDomainInfoList = myEditServerSetting.ActiveDirectoryDomainInfoList.Copy()

            ' 編集データのセット(元ADデフォルトドメイン)
            .OriginalDefaultActiveDirectoryDomain = myDeviceInfo.DeviceDataB02.Authentication.AuthSetting.AuthMode.ServerSetting.DefaultActiveDirectoryDomain

            ' 編集データのセット(元ADドメイン情報一覧)
            .OriginalActiveDirectoryDomainInfoList = myDeviceInfo.DeviceDataB02.Authentication.AuthSetting.AuthMode.ServerSetting.ActiveDirectoryDomainInfoList.Copy()

            ' モーダルダイアログ呼出
            If .ShowDialog() = DialogResult.OK Then

                ' 編集データの取得(ADドメイン一覧 名)
                myEditServerSetting.DefaultActiveDirectoryDomain = .EditDefaultActiveDirectoryDomain

                ' 編集データの取得(ADドメイン情報一覧)
                myEditServerSetting.ActiveDirectoryDomainInfoList = .EditActiveDirectoryDomainInfoList.Copy()


                ' [ADドメイン]表示
                lblData.Text = myEditServerSetting.DefaultActiveDirectoryDomainInfo()

                ' DataChangedイベント発生
                RaiseEvent DataChanged(Me, e)
            End If
        End With
        End Using

    End Sub

#End Region

End Class
End Namespace
