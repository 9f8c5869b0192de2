' Edits a server setting made of two free-text parts, a tree and a context, and reports them
' either as one comma-joined value or as a readable "title=value" line. SetData loads both texts
' and keeps copies of them. While the control is disabled, GetData and GetValue return those
' copies instead of the boxes. InitControl must run before GetText, because it caches the item
' names from the two title labels and stores the parameter info used for the disabled message.
' Edits in either box raise DataChanged.
Namespace GUI.MdiChild.AuthSetting.UserControl
Public Class UCtlNDS
    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' These item names are cut from the title labels in InitControl, so changing TitleTreeText or
    ''' TitleContextText later does not update them.
    ''' </summary>
    Private myTitleTree As String
    Private myTitleContext As String

    Public Property TitleTreeText() As String
        Get
            Return Me.lblTreeTitle.Text
        End Get
        Set(ByVal value As String)
            Me.lblTreeTitle.Text = value
        End Set
    End Property

    Public Property TitleContextText() As String
        Get
            Return Me.lblContextTitle.Text
        End Get
        Set(ByVal value As String)
            Me.lblContextTitle.Text = value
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
    Private myOriginalTree As String '設定ツリー
    Private myOriginalContext As String '設定コンテキスト
#End Region

#Region " SetData "
    ''' <summary>
    ''' Setting each text box raises DataChanged through its TextChanged handler whenever the text
    ''' differs, so loading data can fire the event up to twice.
    ''' </summary>
    Public Sub SetData(ByVal _TreeValue As String, ByVal _ContextValue As String, ByVal _Enabled As Boolean)
        Me.Enabled = _Enabled
        Me.txtTreeData.Text = _TreeValue
        Me.txtContextData.Text = _ContextValue

        Me.myOriginalTree = _TreeValue
        Me.myOriginalContext = _ContextValue
    End Sub
#End Region

#Region " GetData "
    Public Sub GetData(ByRef _TreeValue As String, ByRef _ContextValue As String)
        If Me.Enabled Then
            _TreeValue = Me.txtTreeData.Text
            _ContextValue = Me.txtContextData.Text
        Else
            _TreeValue = Me.myOriginalTree
            _ContextValue = Me.myOriginalContext
        End If
    End Sub
#End Region

#Region " CreateValueList "
    ''' <summary>
    ''' NDS設定値をXML設定用にフォーマットする
    ''' </summary>
    Public Function CreateValueList(ByVal _TreeValue As String, _
                                    ByVal _ContextValue As String) As String
        ' Joins the values as they are: tree "A" and context "B" give "A,B", and a comma inside
        ' either value stays in the result.
        Return _TreeValue + "," + _ContextValue
    End Function
#End Region

#Region " GetValue "
    ''' <summary>
    ''' XML設定用の値をコントロールから取得
    ''' </summary>
    Public Function GetValue() As String
        If Me.Enabled Then
            Return Me.CreateValueList(Me.txtTreeData.Text, Me.txtContextData.Text)
        End If

        Return Me.CreateValueList(Me.myOriginalTree, Me.myOriginalContext)
    End Function
#End Region

#Region " GetText "
    ''' <summary>
    ''' テキスト取得
    ''' </summary>
    Public Function GetText() As String
        Dim TempStr As String = ""
        If Me.Enabled Then
            ' With the names Tree and Context and the values A and B, this gives "Tree=A,
            ' Context=B".
            TempStr = Me.myTitleTree + "=" + Me.txtTreeData.Text + _
            ", " + Me.myTitleContext + "=" + Me.txtContextData.Text
        Else
            TempStr = Me.myParameterInfo.GetNoSettingMessage()
        End If

        Return TempStr
    End Function
#End Region

#Region " Events "
    Private Sub txtTreeData_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtTreeData.TextChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub txtContextData_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtContextData.TextChanged
        RaiseEvent DataChanged(Me, e)
    End Sub
#End Region

#Region " InitControl "
    Public Sub InitControl(ByVal objDefineServerSetting As Define.Objects.Auth.Parameter.AuthSetting.CServerSetting, _
                           ByVal objTextBoxType As GUI.UserComponent.PsaInputText.ControlType, _
                           ByRef objLabelNecessary As Label, _
                           ByRef objToolTip As System.Windows.Forms.ToolTip, _
                           ByVal objParameterInfo As CParameterInfo)

        Me.myParameterInfo = objParameterInfo

        ' The names are read from the labels at this point, so titles must be set before
        ' InitControl to appear in GetText.
        Me.myTitleTree = GUI.UserComponent.CTitle.GetItemName(Me.lblTreeTitle.Text)
        Me.myTitleContext = GUI.UserComponent.CTitle.GetItemName(Me.lblContextTitle.Text)

        ' コントロールの初期化
        Me.txtTreeData.InitControl(objDefineServerSetting.NdsTree, objTextBoxType, Me.lblTreeTitle, objLabelNecessary, objToolTip)
        ' Both boxes share the input type, the required-field label and the tool tip, and each has
        ' its own title label.
        Me.txtContextData.InitControl(objDefineServerSetting.NdsContext, objTextBoxType, Me.lblContextTitle, objLabelNecessary, objToolTip)
    End Sub
#End Region
End Class
End Namespace
