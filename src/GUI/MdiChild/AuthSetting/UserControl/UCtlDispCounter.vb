' Shows a read-only counter of the maximum user and track counts taken from an authentication
' object, as text that GetText hands back unchanged.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

Namespace GUI.MdiChild.AuthSetting.UserControl
Public Class UCtlDispCounter

    Public Property TitleText() As String
        Get
            Return Me.lblTitle.Text
        End Get
        Set(ByVal value As String)
            Me.lblTitle.Text = value
        End Set
    End Property
    Public Property HelpText() As String
        Get
            Return Me.lblDetail.Text
        End Get
        Set(ByVal value As String)
            Me.lblDetail.Text = value
        End Set
    End Property

#Region " プライベートメンバ "
    Private myParameterInfo As CParameterInfo
#End Region

#Region " Counterデータ設定(Track数とUser数の表示に使用) "
    Public Sub SetData(ByVal objAuthentication As CAuthentication)
        Dim intMaxTrack As Integer
        Dim intMaxUser As Integer

        intMaxTrack = CTrack.GetMaxCount(objAuthentication)
        intMaxUser = CUser.GetMaxCount(objAuthentication)

        ' Users come first: with 5 users and 10 tracks the label reads "5 / 10".
        Me.lblData.Text = intMaxUser.ToString() & " / " & intMaxTrack.ToString()
    End Sub
#End Region

#Region " InitControl "
    Public Sub InitControl(ByVal objToolTip As System.Windows.Forms.ToolTip, ByVal objParameterInfo As CParameterInfo)
        ' Only keeps the parameter info, and nothing on screen changes here.
        Me.myParameterInfo = objParameterInfo
    End Sub
#End Region

#Region " GetText "
    ''' <summary>
    ''' テキスト取得
    ''' </summary>
    Public Function GetText() As String
        ' Returns the label as SetData built it, whether or not the control is enabled.
        Return Me.lblData.Text
    End Function
#End Region

End Class
End Namespace
