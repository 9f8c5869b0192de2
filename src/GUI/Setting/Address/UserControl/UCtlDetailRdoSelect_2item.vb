' Shows one of two string settings as a pair of radio buttons, and the last SetData_ call decides
' what the buttons mean. SetData_PageFormat maps them to "PerPage"/"AllPage", and
' SetData_SpecialOrigin maps them to "None"/"MixedOrigin". The private SettingValue property
' performs both mappings in each direction and falls back to the value last passed in when no
' button is checked. GetData, GetValue and GetText read the value back as a ref value, the value
' list, or a display name from the parameter info stored by InitControl. Each radio change raises
' DataChanged.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Namespace GUI.Setting.Address.UserControl
Public Class UCtlDetailRdoSelect_2item
    Inherits System.Windows.Forms.UserControl

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#End Region

    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Private Enum DataType
        PageFormat
        SpecialOrigin
    End Enum

    'Formで保持するデータをコントロール上に設定する
    Private myOriginalValue As String
    Private myParameterInfo As CParameterInfo
    ''' <summary>
    ''' Chooses which string pair SettingValue uses; it stays PageFormat, the first enum member,
    ''' until a SetData_ method runs.
    ''' </summary>
    Private myDataType As DataType

    Public Sub SetData_PageFormat(ByVal _Value As String)
        ' The type is set before SettingValue is assigned, because the setter's mapping depends on
        ' it; the other order would apply the previous type's strings.
        myDataType = DataType.PageFormat
        myOriginalValue = _Value
        SettingValue = _Value
    End Sub
    Public Sub SetData_SpecialOrigin(ByVal _Value As String)
        myDataType = DataType.SpecialOrigin
        myOriginalValue = _Value
        SettingValue = _Value
    End Sub

    'コントロール上のデータをForm上の変数に設定する
    Public Sub GetData(ByRef _Value As String)
        _Value = SettingValue
    End Sub

    'サマリー画面・確認画面でのテキストデータを取得する処理
    Public Function GetText() As String
        Select Case myDataType
            Case DataType.PageFormat
                ' The lookup uses the current value, including the fallback, and needs the
                ' parameter info that InitControl supplies.
                Return myParameterInfo.GetPageFormatSettingName(SettingValue())
            Case DataType.SpecialOrigin
                Return myParameterInfo.GetSpecialOriginName(SettingValue())
        End Select
        Return ""
    End Function

    'valueListを作成する処理
    Public Function CreateValueList(ByVal _Value As String) As String
        ' The value list is the setting string itself, e.g. "AllPage" stays "AllPage".
        Return _Value
    End Function

    Public Function GetValue() As String
        Return CreateValueList(SettingValue)
    End Function

    Public Sub InitControl(ByVal objParameterInfo As CParameterInfo)
        myParameterInfo = objParameterInfo
    End Sub

    Private Property SettingValue() As String
        Get
            Select Case myDataType
                Case DataType.PageFormat
                    ' E.g. after SetData_PageFormat("Odd") both buttons are cleared, so this
                    ' returns "Odd" until the user picks one.
                    If rdoData1_Acs.Checked Then
                        Return "PerPage"
                    ElseIf rdoData2_Acs.Checked Then
                        Return "AllPage"
                    End If

                    'デフォルト
                    Return myOriginalValue
                Case DataType.SpecialOrigin
                    If rdoData1_Acs.Checked Then
                        Return "None"
                    ElseIf rdoData2_Acs.Checked Then
                        Return "MixedOrigin"
                    End If

                    'デフォルト
                    Return myOriginalValue
            End Select
            Return ""
        End Get
        Set(ByVal Value As String)
            Select Case myDataType
                Case DataType.PageFormat
                    Select Case Value
                        Case "PerPage"
                            rdoData1_Acs.Checked = True
                        Case "AllPage"
                            rdoData2_Acs.Checked = True
                        Case Else
                            rdoData1_Acs.Checked = False
                            rdoData2_Acs.Checked = False
                    End Select
                Case DataType.SpecialOrigin
                    Select Case Value
                        Case "None"
                            rdoData1_Acs.Checked = True
                        Case "MixedOrigin"
                            rdoData2_Acs.Checked = True
                        Case Else
                            rdoData1_Acs.Checked = False
                            rdoData2_Acs.Checked = False
                    End Select
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Each button's change fires its own handler, so a switch between the two can raise
    ''' DataChanged once for each.
    ''' </summary>
    Private Sub rdoData1_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoData1_Acs.CheckedChanged
        'データ変更イベントを発生させる
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub rdoData2_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoData2_Acs.CheckedChanged
        'データ変更イベントを発生させる
        RaiseEvent DataChanged(Me, e)
    End Sub
End Class
End Namespace
