' Wraps a single text input for an admin setting and exposes its title, help text and
' password-mask character. SetData loads a value and remembers it as the original. While the
' control is disabled, GetData and GetValue return that original instead of the box's text, so a
' disabled field reports what it was loaded with. GetText produces the display form, masking
' asterisk-password input, or gives the parameter's no-setting message when the control is
' disabled and not shown in the spread. InitControl stores the parameter info and configures the
' inner input component, and each text change raises DataChanged.
Imports System.ComponentModel
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.MdiChild.AdminSetting.UserControl

''' <summary>
''' ユーザーコントロールクラス
''' </summary>
''' <remarks>文字列を入力する項目を拡張するために使用してください。</remarks>
Public Class UCtlAdminText

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        ' この呼び出しはコンポーネント デザイナーで必要です。
        InitializeComponent()

    End Sub

#End Region

    Public Delegate Sub DataChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)

    Private myParameterInfo As CParameterInfo                     ' パラメータ情報
    Private myOriginalValue As String                             ' 元の項目値
    Private myDispSpread As Boolean                               ' スプレッドに表示するか否か

    ''' <summary>
    ''' データ変更イベント
    ''' </summary>
    ''' <remarks>文字列入力項目の値が変更された時に発生します。</remarks>
    Public Event DataChanged As DataChangedEventHandler

#Region "プロパティー定義"

    Public Property TitleText() As String
        Get
            Return lblTitle_Acs.Text
        End Get
        Set(ByVal Value As String)
            lblTitle_Acs.Text = Value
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

    ''' <summary>
    ''' パスワード文字
    ''' </summary>
    Public Property PasswordChar() As Char
        Get
            Return Me.txtData.PasswordChar
        End Get
        Set(ByVal Value As Char)
            Me.txtData.PasswordChar = Value
        End Set
    End Property

#End Region

#Region "入力内容"

    ''' <summary>
    ''' データ設定
    ''' </summary>
    ''' <param name="_Value">[I] 設定データ</param>
    Public Sub SetData(ByVal _Value As String)
        Me.txtData.Text = _Value
        ' Kept so GetData and GetValue can return the loaded value while the control is disabled.
        myOriginalValue = _Value
    End Sub

    ''' <summary>
    ''' データ取得
    ''' </summary>
    ''' <param name="_Value">[O] 管理者が設定したデータ</param>
    Public Sub GetData(ByRef _Value As String)

        If Me.Enabled Then
            _Value = Me.txtData.Text
        Else
            _Value = myOriginalValue
        End If

    End Sub

    ''' <summary>
    ''' テキスト取得
    ''' </summary>
    ''' <returns>設定されているテキスト</returns>
    Public Function GetText() As String
        Dim NewText As String = ""
        If Me.Enabled Or myDispSpread Then
            ' Only an asterisk mask is replaced; any other PasswordChar value is shown as plain
            ' text. Space(Len(...)) builds a string of the same length, so abc becomes ***, and
            ' empty text stays empty.
            If Me.txtData.PasswordChar = "*"c Then
                NewText = Space(Len(Me.txtData.Text)).Replace(" ", "*")
            Else
                NewText = Me.txtData.Text
            End If
        Else
            NewText = myParameterInfo.GetNoSettingMessage
        End If
        Return NewText
    End Function

    ''' <summary>
    ''' 値リスト取得
    ''' </summary>
    ''' <returns>データ入力値</returns>
    Public Function GetValue() As String
        If Me.Enabled Then
            Return Me.txtData.Text
        Else
            Return myOriginalValue
        End If
    End Function

    ''' <summary>
    ''' データ変更イベントの呼び出し
    ''' </summary>
    ''' <param name="sender">[I] イベント発生源オブジェクト</param>
    ''' <param name="e">[I] 引数</param>
    ''' <remarks>文字列入力項目の値が変更された時に呼ばれます。</remarks>
    Private Sub txtData_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtData.TextChanged
        ' Passes this control as sender, so listeners see the wrapper rather than the inner
        ' component.
        RaiseEvent DataChanged(Me, e)
    End Sub

#End Region

    ''' <summary>
    ''' コントロールの初期化
    ''' </summary>
    ''' <param name="objDefineItem">[I] 設定項目情報定義情報</param>
    ''' <param name="objTextBoxType">[I] テキストボックスの種類</param>
    ''' <param name="objToolTip">[I] ツールチップ</param>
    ''' <param name="objParameterInfo">[I] パラメータ情報</param>
    ''' <param name="blnReadOnly">[I] 読み取り専用</param>
    ''' <param name="blnDispSpread">[I] Spreadに表示</param>
    Public Sub InitControl(ByVal objDefineItem As CDefineItem, ByVal objTextBoxType As PsaInputText.ControlType, _
                           ByRef objToolTip As System.Windows.Forms.ToolTip, ByVal objParameterInfo As CParameterInfo, _
                           ByVal blnReadOnly As Boolean, Optional ByVal blnDispSpread As Boolean = True)
        myParameterInfo = objParameterInfo
        myDispSpread = blnDispSpread
        ' The component holds an inner text box also named txtData, and read-only is applied to
        ' that inner box.
        txtData.txtData.ReadOnly = blnReadOnly
        txtData.InitControl(objDefineItem, objTextBoxType, Me.lblTitle_Acs, Nothing, objToolTip)

        ' Runs after the component's InitControl, which receives the same ToolTip, so setting an
        ' empty tip on the inner box leaves read-only fields without a tooltip.
        If blnReadOnly = True Then
            ' ツールチップを設定しない
            objToolTip.SetToolTip(txtData.txtData, "")
        End If

    End Sub

End Class
End Namespace
