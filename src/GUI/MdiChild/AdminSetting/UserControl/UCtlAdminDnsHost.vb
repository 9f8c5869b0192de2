' Provides a Windows Forms panel for editing a DNS host name, a default domain and three search
' domains, each held in its own input box. InitControl is meant to run first: it stores the
' parameter info, loads the five value titles from resources, records the display flag and binds
' each box to its definition, caption label and the shared tooltip. SetData and GetData copy the
' five values into and out of the boxes in a fixed order, GetValue and CreateValueList join them
' with commas, and GetText builds a readable "title=value" summary. Any edit in any box is passed
' on to the parent as a single DataChanged event.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Field
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace GUI.MdiChild.AdminSetting.UserControl
Public Class UCtlAdminDnsHost
    Inherits System.Windows.Forms.UserControl

#Region "定数"

#End Region

#Region "定数"

#End Region

#Region "変数"
    ''' <summary>
    ''' Raised with this control as sender whenever any of the five boxes changes its text, so a
    ''' parent needs only one handler to learn that the DNS data changed.
    ''' </summary>
    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Assigned only in InitControl. GetText reads it when the control is disabled and myDispSpread
    ''' is False, so in that case InitControl must have run before GetText is called.
    ''' </summary>
    Private myParameterInfo As CParameterInfo
    ''' <summary>
    ''' These five titles come from resources in InitControl and are used only as key names in
    ''' GetText. They are separate from the label captions set through the TitleText properties, so
    ''' changing a caption does not change the GetText output.
    ''' </summary>
    Private myHostNameTitle As String
    Private myDefaultDomainTitle As String
    Private mySearchDomain1Title As String
    Private mySearchDomain2Title As String
    Private mySearchDomain3Title As String
    ''' <summary>
    ''' Comes from the optional InitControl argument, which defaults to True. When True, GetText
    ''' lists the values even while the control is disabled.
    ''' </summary>
    Private myDispSpread As Boolean
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' HostNameテキスト
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TitleTextHostName() As String
        Get
            ' Each TitleText property reads and writes the caption label itself, which is also the
            ' label passed to that box's InitControl.
            Return lblHost_Acs.Text
        End Get
        Set(ByVal value As String)
            lblHost_Acs.Text = value
        End Set
    End Property

    ''' <summary>
    ''' DefaultDomainテキスト
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TitleTextDefaultDomain() As String
        Get
            Return lblDefaultDomain_Acs.Text
        End Get
        Set(ByVal value As String)
            lblDefaultDomain_Acs.Text = value
        End Set
    End Property

    ''' <summary>
    ''' SearchDomain1テキスト
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TitleTextSearchDomain1() As String
        Get
            Return lblSearchDomain1_Acs.Text
        End Get
        Set(ByVal value As String)
            lblSearchDomain1_Acs.Text = value
        End Set
    End Property

    ''' <summary>
    ''' SearchDomain2テキスト
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TitleTextSearchDomain2() As String
        Get
            Return lblSearchDomain2_Acs.Text
        End Get
        Set(ByVal value As String)
            lblSearchDomain2_Acs.Text = value
        End Set
    End Property

    ''' <summary>
    ''' SearchDomain3テキスト
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TitleTextSearchDomain3() As String
        Get
            Return lblSearchDomain3_Acs.Text
        End Get
        Set(ByVal value As String)
            lblSearchDomain3_Acs.Text = value
        End Set
    End Property

    ''' <summary>
    ''' HELPテキスト
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property HelpText() As String
        Get
            Return lblDetail.Text
        End Get
        Set(ByVal value As String)
            lblDetail.Text = value
        End Set
    End Property
#End Region

#Region "パブリック関数"
    ''' <summary>
    ''' Values are written in the same order as GetData reads them. Each assignment that changes a
    ''' box's text can raise TextChanged, and the handlers below then raise DataChanged during
    ''' loading as well.
    ''' </summary>
    Public Sub SetData(ByVal _ValueHostName As String, ByVal _ValueDefaultDomain As String, ByVal _ValueSearchDomain1 As String, ByVal _ValueSearchDomain2 As String, ByVal _ValueSearchDomain3 As String)
        txtHost.Text = _ValueHostName
        txtDefaultDomain.Text = _ValueDefaultDomain
        txtSearchDomain1.Text = _ValueSearchDomain1
        txtSearchDomain2.Text = _ValueSearchDomain2
        txtSearchDomain3.Text = _ValueSearchDomain3
    End Sub

    ''' <summary>
    ''' Results come back through the ByRef parameters rather than a return value. Each one receives
    ''' the current text of its box.
    ''' </summary>
    Public Sub GetData(ByRef _ValueHostName As String, ByRef _ValueDefaultDomain As String, ByRef _ValueSearchDomain1 As String, ByRef _ValueSearchDomain2 As String, ByRef _ValueSearchDomain3 As String)
        _ValueHostName = txtHost.Text
        _ValueDefaultDomain = txtDefaultDomain.Text
        _ValueSearchDomain1 = txtSearchDomain1.Text
        _ValueSearchDomain2 = txtSearchDomain2.Text
        _ValueSearchDomain3 = txtSearchDomain3.Text
    End Sub

    Public Function GetText() As String
        ' Or evaluates both sides, which does no harm here. If the control is disabled with
        ' myDispSpread True, the values are still listed. If it is disabled with myDispSpread
        ' False, the no-setting message is returned instead.
        If (Me.Enabled = True) Or (myDispSpread = True) Then
            Dim _Text As String = ""
            ' Given titles T1..T5, host "h1", domain "d1" and empty search domains, the result is
            ' "T1=h1, T2=d1, T3=, T4=, T5=". Empty values keep their title, and no separator
            ' follows the last pair.
            _Text &= myHostNameTitle & "=" & txtHost.Text & ", "
            _Text &= myDefaultDomainTitle & "=" & txtDefaultDomain.Text & ", "
            _Text &= mySearchDomain1Title & "=" & txtSearchDomain1.Text & ", "
            _Text &= mySearchDomain2Title & "=" & txtSearchDomain2.Text & ", "
            _Text &= mySearchDomain3Title & "=" & txtSearchDomain3.Text
            Return _Text
        Else
            Return myParameterInfo.GetNoSettingMessage()
        End If

    End Function

    ''' <summary>
    ''' Values are joined exactly as given, with no quoting or trimming, so the result always
    ''' contains four commas. For example, "h1","d1","","","" gives "h1,d1,,,". A comma inside a
    ''' value would look the same as a separator.
    ''' </summary>
    Public Function CreateValueList(ByVal _ValueHostName As String, ByVal _ValueDefaultDomain As String, ByVal _ValueSearchDomain1 As String, ByVal _ValueSearchDomain2 As String, ByVal _ValueSearchDomain3 As String) As String

        Return _ValueHostName & "," & _ValueDefaultDomain & "," & _ValueSearchDomain1 & "," & _ValueSearchDomain2 & "," & _ValueSearchDomain3

    End Function

    Public Function GetValue() As String
        ' Uses the live box text, so the result includes edits not yet read back through GetData.
        ' The format is the same as CreateValueList.
        Return CreateValueList(txtHost.Text, txtDefaultDomain.Text, txtSearchDomain1.Text, txtSearchDomain2.Text, txtSearchDomain3.Text)

    End Function

#End Region

#Region "プライベート関数"
    ''' <summary>
    ''' テキスト変更イベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>データ変更イベントを発生させる</remarks>
    Private Sub txtHost_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHost.TextChanged
        '変更フラグON
        RaiseEvent DataChanged(Me, e)
    End Sub
    Private Sub txtDefaultDomain_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefaultDomain.TextChanged
        '変更フラグON
        RaiseEvent DataChanged(Me, e)
    End Sub
    Private Sub txtSearchDomain1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchDomain1.TextChanged
        '変更フラグON
        RaiseEvent DataChanged(Me, e)
    End Sub
    Private Sub txtSearchDomain2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchDomain2.TextChanged
        '変更フラグON
        RaiseEvent DataChanged(Me, e)
    End Sub
    ''' <summary>
    ''' All five handlers pass the original event args through unchanged. Only the sender is
    ''' replaced by this control.
    ''' </summary>
    Private Sub txtSearchDomain3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchDomain3.TextChanged
        '変更フラグON
        RaiseEvent DataChanged(Me, e)
    End Sub

    Public Sub InitControl(ByVal objDefineHostName As CDefineItem, ByVal objDefineDefaultDomain As CDefineItem _
                           , ByVal objDefineSearchDomain1 As CDefineItem, ByVal objDefineSearchDomain2 As CDefineItem _
                           , ByVal objDefineSearchDomain3 As CDefineItem _
                           , ByRef objToolTip As ToolTip _
                           , ByVal objParameterInfo As CParameterInfo _
                           , Optional ByVal blnDispSpread As Boolean = True)

        myParameterInfo = objParameterInfo
        ' Each title is fetched once here by its resource key, with the other two arguments left
        ' empty. GetText reuses these stored strings and does not fetch them again.
        myHostNameTitle = Library.CResource.GetResource("ColumnName_DnsHostName", "", "")
        myDefaultDomainTitle = Library.CResource.GetResource("ColumnName_DnsDomainName", "", "")
        mySearchDomain1Title = Library.CResource.GetResource("ColumnName_DnsSearchDomainName1", "", "")
        mySearchDomain2Title = Library.CResource.GetResource("ColumnName_DnsSearchDomainName2", "", "")
        mySearchDomain3Title = Library.CResource.GetResource("ColumnName_DnsSearchDomainName3", "", "")

        myDispSpread = blnDispSpread


        ' Each box gets its own definition item, the All control type, its caption label, Nothing
        ' for the fourth argument and the tooltip shared by all five boxes. Order matches the
        ' title and data methods above.
        txtHost.InitControl(objDefineHostName, GUI.UserComponent.PsaInputText.ControlType.All, lblHost_Acs, Nothing, objToolTip)
        txtDefaultDomain.InitControl(objDefineDefaultDomain, GUI.UserComponent.PsaInputText.ControlType.All, lblDefaultDomain_Acs, Nothing, objToolTip)
        txtSearchDomain1.InitControl(objDefineSearchDomain1, GUI.UserComponent.PsaInputText.ControlType.All, lblSearchDomain1_Acs, Nothing, objToolTip)
        txtSearchDomain2.InitControl(objDefineSearchDomain2, GUI.UserComponent.PsaInputText.ControlType.All, lblSearchDomain2_Acs, Nothing, objToolTip)
        txtSearchDomain3.InitControl(objDefineSearchDomain3, GUI.UserComponent.PsaInputText.ControlType.All, lblSearchDomain3_Acs, Nothing, objToolTip)
    End Sub
#End Region


End Class
End Namespace
