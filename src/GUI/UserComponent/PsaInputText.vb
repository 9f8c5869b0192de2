' Supplies three Windows Forms input controls for settings screens: a composite text box with a
' hint label, a numeric spinner, and a plain text box. PsaInputText.InitControl takes an item
' definition and a ControlType and derives the text box's length limit from the definition. It
' then decides whether to show the hint label and fills it through one of the private Get…Resource
' helpers, each of which formats a resource template with the item's lengths or bounds. Next it
' passes the title label and tooltip to CTitle and shows the required marker for required items.
' PsaNumeric.InitControl copies the definition's bounds into Minimum and Maximum and writes a
' formatted range into a label the caller supplies, and both PsaNumeric and PsaTextBox select
' their whole text when they get focus.
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines


Namespace GUI.UserComponent
''' <summary>
''' Wraps the txtData text box and the lblSupplement label. Callers configure it once through
''' InitControl, after which the label either shows a format hint or is hidden and the text box
''' fills the whole control.
''' </summary>
Public Class PsaInputText

#Region "メンバ変数"
    ''' <summary>
    ''' ToolTip表示する文字列（デフォルト値）
    ''' </summary>
    ''' <remarks></remarks>
    Private myToolTipDefault As String = _
        Library.CResource.GetResource("ToolTipDefault_TextBox", "", "")

    ''' <summary>
    ''' 文字列タイプ
    ''' </summary>
    ''' <remarks></remarks>
    Private myTextBoxType As ControlType

    ''' <summary>
    ''' TextBoxタイプ
    ''' </summary>
    ''' <remarks></remarks>
    Enum ControlType
        ''' <summary>
        ''' すべて
        ''' </summary>
        ''' <remarks></remarks>
        All = 0

        ''' <summary>
        ''' 半角英数字
        ''' </summary>
        ''' <remarks></remarks>
        AlphabetAndNumeric = 1

        ''' <summary>
        ''' オールフリーTEXT
        ''' </summary>
        ''' <remarks></remarks>
        Context = 2

        ''' <summary>
        ''' FAX番号
        ''' </summary>
        ''' <remarks></remarks>
        FaxNumber = 3

        ''' <summary>
        ''' 数値
        ''' </summary>
        ''' <remarks></remarks>
        OnlyNumeric = 4

        ''' <summary>
        '''  数値?(パスワード植字不可設定時、数値入力のみ制限)
        ''' </summary>
        ''' <remarks></remarks>
        OnlyNumericJustDigit = 5

        ''' <summary>
        ''' ポート番号
        ''' </summary>
        ''' <remarks></remarks>
        PortNumber = 6

        ''' <summary>
        ''' 値域
        ''' </summary>
        ''' <remarks></remarks>
        ValueArea = 7

        ''' <summary>
        ''' ヨミガナ
        ''' </summary>
        ''' <remarks></remarks>
        Yomigana = 8

        ''' <summary>
        ''' パスワード値域?
        ''' </summary>
        ''' <remarks></remarks>
        Password = 9

        ''' <summary>
        ''' ズーム設定値域
        ''' </summary>
        ''' <remarks></remarks>
        ZoomSetting = 10

        ''' <summary>
        ''' IPアドレス
        ''' </summary>
        ''' <remarks></remarks>
        IpAddress = 11

        ''' <summary>
        ''' SNMP-数値範囲(Binary)
        ''' </summary>
        ''' <remarks></remarks>
        DigitStringRange = 12

        ''' <summary>
        ''' 管理者用-SNMPユーザー設定
        ''' </summary>
        ''' <remarks></remarks>
        AdminSnmpPassword = 13

        ''' <summary>
        ''' 管理者用-FAX ID設定
        ''' </summary>
        ''' <remarks></remarks>
        AdminFaxID = 14

        ''' <summary>
        ''' 管理者用-超過時間入力保護認証設定
        ''' </summary>
        ''' <remarks></remarks>
        AdminOverTimeEnablePassword = 15

        ''' <summary>
        ''' 管理者用-バイナリ分離コード設定
        ''' </summary>
        ''' <remarks></remarks>
        AdminBinaryDivision = 16

        ''' <summary>
        ''' 未設定
        ''' </summary>
        ''' <remarks></remarks>
        NoSetting = 17
    End Enum
#End Region

#Region "定数定義"

#End Region

#Region "イベント定義"
    ''' <summary>
    ''' Raised from txtData_TextChanged with the inner TextBox as sender rather than this control,
    ''' so a handler that casts sender gets the TextBox.
    ''' </summary>
    Public Event TextChanged(ByVal sender As System.Object _
                             , ByVal e As System.EventArgs)
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' InitializeComponent must run first because it creates txtData and lblSupplement, which every
    ''' property and Handles clause below refers to. myInit has no body, so the control keeps its
    ''' designer layout until InitControl is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        myInit()
    End Sub
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' Reads and writes the inner text box directly, so setting it raises txtData.TextChanged and
    ''' therefore this control's TextChanged event.
    ''' </summary>
    Public Property Text() As String
        Get
            Return txtData.Text
        End Get
        Set(ByVal value As String)
            txtData.Text = value
        End Set
    End Property

    ''' <summary>
    ''' InitControl replaces this text when it shows a hint and hides the label otherwise. A custom
    ''' hint must therefore be set after InitControl, and it is visible only if InitControl left the
    ''' label shown.
    ''' </summary>
    Public Property SupplementText() As String
        Get
            Return lblSupplement.Text
        End Get
        Set(ByVal value As String)
            lblSupplement.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Setting replaces only the field reference. It neither adds the new Label to this control's
    ''' Controls nor removes the old one, so what appears on screen changes only if the caller does
    ''' that.
    ''' </summary>
    Public Property LabelControl() As Label
        Get
            Return (Me.lblSupplement)
        End Get
        Set(ByVal Value As Label)
            Me.lblSupplement = Value
        End Set
    End Property

    ''' <summary>
    ''' The Handles clauses below are bound to the txtData field, so assigning a new TextBox moves
    ''' the TextChanged, KeyPress and GotFocus handling to it. As with LabelControl, the new box is
    ''' not placed on this control here.
    ''' </summary>
    Public Property TextControl() As TextBox
        Get
            Return (Me.txtData)
        End Get
        Set(ByVal Value As TextBox)
            Me.txtData = Value
        End Set
    End Property

    ''' <summary>
    ''' InitControl overwrites this limit from the item definition, or with 65535, so a value set
    ''' earlier is lost; set it afterwards to override.
    ''' </summary>
    Public Property MaxLength() As Integer
        Get
            Return txtData.MaxLength
        End Get
        Set(ByVal value As Integer)
            txtData.MaxLength = value
        End Set
    End Property

    ''' <summary>
    ''' Passes straight to the inner text box. InitControl never sets it, so masking for password
    ''' types has to be configured by the caller.
    ''' </summary>
    Public Property PasswordChar() As Char
        Get
            Return txtData.PasswordChar
        End Get
        Set(ByVal value As Char)
            txtData.PasswordChar = value
        End Set
    End Property
#End Region

#Region "メソッド"

#Region "非公開メソッド"
    ''' <summary>
    ''' 初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub myInit()

    End Sub

    ''' <summary>
    ''' すべて と出力する
    ''' </summary>
    ''' <param name="objDefineItem"></param>
    ''' <returns></returns>
    Private Function GetAllResource(ByVal objDefineItem As Parameter.CDefineItem) As String
        ' The template is fetched before the numeric check but is used only when MaxLength is
        ' numeric; otherwise the hint is empty.
        Dim strText As String = Library.CResource.GetResource("Useful_All", "", "")

        If IsNumeric(objDefineItem.MaxLength) Then
            ' InStr returns a 1-based position or 0, so any occurrence of the second placeholder
            ' selects the two-value form.
            If InStr(strText, "{1}") Then
                ' Fills {0} with half of MaxLength and {1} with MaxLength itself, so 20 gives 10
                ' and 20. An odd 15 divides to 7.5, which CInt rounds to the even 8, while 13
                ' gives 6.5 and rounds to 6.
                Return String.Format(strText, CInt(CInt(objDefineItem.MaxLength) / 2).ToString, CInt(objDefineItem.MaxLength).ToString)
            Else
                Return String.Format(strText, CInt(objDefineItem.MaxLength).ToString)
            End If
        End If

        Return ""
    End Function

    ''' <summary>
    ''' 半角英数字 （最大文字数）と出力する
    ''' </summary>
    ''' <param name="objDefineItem"></param>
    ''' <returns></returns>
    Private Function GetAlphabetAndNumericResource(ByVal objDefineItem As Parameter.CDefineItem) As String
        ' Like the other single-length helpers below, it puts MaxLength as a whole number into the
        ' template's {0}. It returns an empty hint when MaxLength is not numeric, which leaves the
        ' label visible but blank.
        If IsNumeric(objDefineItem.MaxLength) Then
            Return String.Format(Library.CResource.GetResource("Useful_AlphabetAndNumeric", "", ""), CInt(objDefineItem.MaxLength).ToString)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' オールフリーTEXT （最大文字数）と出力する
    ''' </summary>
    ''' <param name="objDefineItem"></param>
    ''' <returns></returns>
    Private Function GetContextResource(ByVal objDefineItem As Parameter.CDefineItem) As String
        If IsNumeric(objDefineItem.MaxLength) Then
            Return String.Format(Library.CResource.GetResource("Useful_Context", "", ""), CInt(objDefineItem.MaxLength).ToString)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' FAX番号 （最大文字数）と出力する
    ''' </summary>
    ''' <param name="objDefineItem"></param>
    ''' <returns></returns>
    Private Function GetFaxNumberResource(ByVal objDefineItem As Parameter.CDefineItem) As String
        If IsNumeric(objDefineItem.MaxLength) Then
            Return String.Format(Library.CResource.GetResource("Useful_FaxNumber", "", ""), CInt(objDefineItem.MaxLength).ToString)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' パスワード （最大文字数）と出力する
    ''' </summary>
    ''' <param name="objDefineItem"></param>
    ''' <returns></returns>
    Private Function GetPasswordResource(ByVal objDefineItem As Parameter.CDefineItem) As String
        If IsNumeric(objDefineItem.MaxLength) Then
            Return String.Format(Library.CResource.GetResource("Useful_Password", "", ""), CInt(objDefineItem.MaxLength).ToString)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' 数字 （最大文字数）と出力する
    ''' </summary>
    ''' <param name="objDefineItem"></param>
    ''' <returns></returns>
    Private Function GetOnlyNumericResource(ByVal objDefineItem As Parameter.CDefineItem) As String
        If IsNumeric(objDefineItem.MaxLength) Then
            Return String.Format(Library.CResource.GetResource("Useful_OnlyNumeric", "", ""), CInt(objDefineItem.MaxLength).ToString)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' 数字 （最大文字数）と出力する(パスワード植字不可設定時、数値入力のみ制限)
    ''' </summary>
    ''' <param name="objDefineItem"></param>
    ''' <returns></returns>
    Private Function GetOnlyNumericJustDigitResource(ByVal objDefineItem As Parameter.CDefineItem) As String
        If IsNumeric(objDefineItem.MaxLength) Then
            Return String.Format(Library.CResource.GetResource("Useful_OnlyNumericJustDigit", "", ""), CInt(objDefineItem.MaxLength).ToString)
        Else
            Return ""
        End If
    End Function


    ''' <summary>
    ''' 数値(1～65535)
    ''' </summary>
    ''' <param name="objDefineItem"></param>
    ''' <returns></returns>
    Private Function GetPortNumberResource(ByVal objDefineItem As Parameter.CDefineItem) As String
        ' Port numbers reuse the generic range hint, so the bounds shown come from the item's Min
        ' and Max, not from a fixed port range.
        Return GetValueAreaResource(objDefineItem)
    End Function

    ''' <summary>
    ''' xA.x%～xxx.x%と出力する
    ''' </summary>
    ''' <param name="objDefineItem"></param>
    ''' <returns></returns>
    Private Function GetZoomValueAreaResource(ByVal objDefineItem As Parameter.CDefineItem) As String
        ' Shares the Useful_ValueArea template with GetValueAreaResource. Min goes in as given and
        ' keeps any decimal part, while Max goes through CInt and loses it, so Min 25.5 and Max
        ' 400 read 25.5 and 400.
        Return String.Format(Library.CResource.GetResource("Useful_ValueArea", "", ""), objDefineItem.Min.ToString, CInt(objDefineItem.Max).ToString)
    End Function

    ''' <summary>
    ''' 0～999と出力する
    ''' </summary>
    ''' <param name="objDefineItem"></param>
    ''' <returns></returns>
    Private Function GetValueAreaResource(ByVal objDefineItem As Parameter.CDefineItem) As String
        ' Each bound is tested separately, and a non-numeric one becomes an empty string, so the
        ' template always receives two arguments; Min 0 with no numeric Max gives "0" and "".
        If IsNumeric(objDefineItem.Min) Then
            If IsNumeric(objDefineItem.Max) Then
                Return String.Format(Library.CResource.GetResource("Useful_ValueArea", "", ""), CInt(objDefineItem.Min).ToString, CInt(objDefineItem.Max).ToString)
            Else
                Return String.Format(Library.CResource.GetResource("Useful_ValueArea", "", ""), CInt(objDefineItem.Min).ToString, "")
            End If
        Else
            If IsNumeric(objDefineItem.Max) Then
                Return String.Format(Library.CResource.GetResource("Useful_ValueArea", "", ""), "", CInt(objDefineItem.Max).ToString)
            Else
                Return String.Format(Library.CResource.GetResource("Useful_ValueArea", "", ""), "", "")
            End If
        End If
    End Function

    ''' <summary>
    ''' とカタカナ（最大文字数）と出力する
    ''' </summary>
    ''' <param name="objDefineItem"></param>
    ''' <returns></returns>
    Private Function GetYomiganaResource(ByVal objDefineItem As Parameter.CDefineItem) As String
        ' Fills {0} with MaxLength converted to a whole number by CInt.
        Return String.Format(Library.CResource.GetResource("Useful_Yomigana", "", ""), CInt(objDefineItem.MaxLength).ToString)
    End Function

    ''' <summary>
    ''' IPアドレス と出力する
    ''' </summary>
    ''' <param name="objDefineItem"></param>
    ''' <returns></returns>
    Private Function GetIpAddressResource(ByVal objDefineItem As Parameter.CDefineItem) As String
        ' String.Format with no further arguments only resolves escaped braces in the template, so
        ' this hint is the same for every item.
        Return String.Format(Library.CResource.GetResource("Useful_IpAddress", "", ""))
    End Function

    ''' <summary>
    ''' SNMP-数値範囲(Binary) 16進数(Min)～16進数(Max)と出力する
    ''' </summary>
    ''' <param name="objDefineItem"></param>
    ''' <returns></returns>
    Private Function GetDigitStringRangeResource(ByVal objDefineItem As Parameter.CDefineItem) As String
        ' And evaluates both IsNumeric calls, and the hint needs both lengths. It reads the
        ' Useful_AdminSnmpPassword template with MinLength and MaxLength, so it yields the same
        ' text as GetAdminSnmpPasswordResource.
        If IsNumeric(objDefineItem.MinLength) And IsNumeric(objDefineItem.MaxLength) Then
            Return String.Format(Library.CResource.GetResource("Useful_AdminSnmpPassword", "", ""), CInt(objDefineItem.MinLength).ToString, CInt(objDefineItem.MaxLength).ToString)
        End If

        Return ""
    End Function

    ''' <summary>
    ''' 管理者用-SNMPユーザー設定
    ''' </summary>
    ''' <param name="objDefineItem"></param>
    ''' <returns></returns>
    Private Function GetAdminSnmpPasswordResource(ByVal objDefineItem As Parameter.CDefineItem) As String
        ' {0} takes MinLength and {1} takes MaxLength, so 8 and 32 appear in that order; if either
        ' is not numeric the hint is empty.
        If IsNumeric(objDefineItem.MinLength) And IsNumeric(objDefineItem.MaxLength) Then
            Return String.Format(Library.CResource.GetResource("Useful_AdminSnmpPassword", "", ""), CInt(objDefineItem.MinLength).ToString, CInt(objDefineItem.MaxLength).ToString)
        End If

        Return ""
    End Function

    ''' <summary>
    ''' 管理者用-FAX ID設定
    ''' </summary>
    ''' <param name="objDefineItem"></param>
    ''' <returns></returns>
    Private Function GetAdminFaxIDResource(ByVal objDefineItem As Parameter.CDefineItem) As String
        ' Reads the Useful_FaxID template and, like the length helpers above, returns an empty
        ' hint when MaxLength is not numeric.
        If IsNumeric(objDefineItem.MaxLength) Then
            Return String.Format(Library.CResource.GetResource("Useful_FaxID", "", ""), CInt(objDefineItem.MaxLength).ToString)
        End If

        Return ""
    End Function

    ''' <summary>
    ''' 管理者用-超過時間入力保護認証設定
    ''' </summary>
    ''' <param name="objDefineItem"></param>
    ''' <returns></returns>
    Private Function GetAdminOverTimeEnablePasswordResource(ByVal objDefineItem As Parameter.CDefineItem) As String
        ' Returns the template unformatted, so no item values appear and any braces in it are
        ' shown as written.
        Return Library.CResource.GetResource("Useful_OverTimeEnablePassword", "", "")
    End Function

    ''' <summary>
    ''' 管理者用-バイナリ分離コード設定
    ''' </summary>
    ''' <param name="objDefineItem"></param>
    ''' <returns></returns>
    Private Function GetAdminBinaryDivisionResource(ByVal objDefineItem As Parameter.CDefineItem) As String
        ' Uses the same four-way bound handling as GetValueAreaResource but with the
        ' Useful_BinaryDivision template, so a missing Min or Max leaves its placeholder empty.
        If IsNumeric(objDefineItem.Min) Then
            If IsNumeric(objDefineItem.Max) Then
                Return String.Format(Library.CResource.GetResource("Useful_BinaryDivision", "", ""), CInt(objDefineItem.Min).ToString, CInt(objDefineItem.Max).ToString)
            Else
                Return String.Format(Library.CResource.GetResource("Useful_BinaryDivision", "", ""), CInt(objDefineItem.Min).ToString, "")
            End If
        Else
            If IsNumeric(objDefineItem.Max) Then
                Return String.Format(Library.CResource.GetResource("Useful_BinaryDivision", "", ""), "", CInt(objDefineItem.Max).ToString)
            Else
                Return String.Format(Library.CResource.GetResource("Useful_BinaryDivision", "", ""), "", "")
            End If
        End If
    End Function
#End Region

#Region "公開メソッド"
    ''' <summary>
    ''' 初期化
    ''' </summary>
    ''' <param name="objDefineItem">設定値</param>
    ''' <param name="objTextBoxType">文字列タイプ</param>
    ''' <param name="objLabelTitle">項目名称</param>
    ''' <param name="objLabelNecessary">必須ラベル</param>
    ''' <param name="objToolTip">ツールヒント</param>
    ''' <remarks></remarks>
    Public Sub InitControl(ByVal objDefineItem As Parameter.CDefineItem _
                           , ByVal objTextBoxType As ControlType _
                           , ByRef objLabelTitle As Label _
                           , ByRef objLabelNecessary As Label _
                           , ByRef objToolTip As ToolTip)
        ''ToolTip表示する文字列
        Dim strToolTipName As String

        ' 未定義(テキストボックス)
        If objDefineItem Is Nothing Then
            ' With no item definition the control acts as an unrestricted text box: no hint, a
            ' 65535-character limit, and the box stretched over the space the label would use.
            lblSupplement.Visible = False
            txtData.MaxLength = 65535
            txtData.Dock = DockStyle.Fill

            '文字列タイプ
            myTextBoxType = objTextBoxType

            ''項目名称ラベルが設定された場合
            If (Not objLabelTitle Is Nothing) Then
                '項目名称ラベルコントロールよりToolTipに表示するため名称を取得する
                strToolTipName = CTitle.GetItemName(objLabelTitle.Text)

                '<項目名称>を取り除いた（半角文字）項目名称をToolTipに設定する
                CTitle.DispToolTip(Me.txtData, objToolTip, strToolTipName, Me.myToolTipDefault)
            End If
            ' Returns before the required-marker step, so objLabelNecessary and DispNecessary are
            ' never reached when there is no definition.
            Exit Sub
        End If

        ''項目データ存在する場合
        Dim flagSupplement As Boolean
        Dim intMaxLength As Integer

        ' The limit comes from MaxLength when it is numeric. Otherwise Len(Max) is used, so a Max
        ' held as the text "999" allows 3 characters. Failing both, intMaxLength stays 0 and the
        ' box accepts 65535 characters.
        If IsNumeric(objDefineItem.MaxLength) Then
            intMaxLength = objDefineItem.MaxLength
            Me.txtData.MaxLength = intMaxLength
        ElseIf IsNumeric(objDefineItem.Max) Then
            intMaxLength = Len(objDefineItem.Max)
            Me.txtData.MaxLength = intMaxLength
        Else
            ' Zero stands for no known length; it later hides the hint for ordinary types, while
            ' the box itself still gets 65535.
            intMaxLength = 0
            Me.txtData.MaxLength = 65535
        End If

        Select Case objTextBoxType
            ' These three types show their hint regardless of intMaxLength, so even an item with
            ' no length gets one.
            Case ControlType.DigitStringRange, ControlType.AdminSnmpPassword _
                 , ControlType.AdminBinaryDivision
                flagSupplement = True
            Case Else
                ' Every other type shows the hint only for a nonzero limit of at most 20. A limit
                ' of 8 shows it, while 32 or 0 hides the label and widens the box.
                If intMaxLength > 20 Or intMaxLength = 0 Then
                    flagSupplement = False
                Else
                    flagSupplement = True
                End If
        End Select

        If flagSupplement Then
            Dim strSupplement As String

            ' タイプ別のリソース出力
            Select Case objTextBoxType
                ' Every ControlType except NoSetting has its own case here; NoSetting and any
                ' undefined value fall through to Case Else.
                Case ControlType.All
                    strSupplement = GetAllResource(objDefineItem)
                Case ControlType.AlphabetAndNumeric
                    strSupplement = GetAlphabetAndNumericResource(objDefineItem)
                Case ControlType.Context
                    strSupplement = GetContextResource(objDefineItem)
                Case ControlType.FaxNumber
                    strSupplement = GetFaxNumberResource(objDefineItem)
                Case ControlType.OnlyNumeric
                    strSupplement = GetOnlyNumericResource(objDefineItem)
                Case ControlType.OnlyNumericJustDigit
                    strSupplement = GetOnlyNumericJustDigitResource(objDefineItem)
                Case ControlType.PortNumber
                    strSupplement = GetPortNumberResource(objDefineItem)
                Case ControlType.ValueArea
                    strSupplement = GetValueAreaResource(objDefineItem)
                Case ControlType.Yomigana
                    strSupplement = GetYomiganaResource(objDefineItem)
                Case ControlType.ZoomSetting
                    strSupplement = GetZoomValueAreaResource(objDefineItem)
                Case ControlType.Password
                    strSupplement = GetPasswordResource(objDefineItem)
                Case ControlType.IpAddress
                    strSupplement = GetIpAddressResource(objDefineItem)
                Case ControlType.DigitStringRange
                    strSupplement = GetDigitStringRangeResource(objDefineItem)
                Case ControlType.AdminSnmpPassword
                    strSupplement = GetAdminSnmpPasswordResource(objDefineItem)
                Case ControlType.AdminFaxID
                    strSupplement = GetAdminFaxIDResource(objDefineItem)
                Case ControlType.AdminOverTimeEnablePassword
                    strSupplement = GetAdminOverTimeEnablePasswordResource(objDefineItem)
                Case ControlType.AdminBinaryDivision
                    strSupplement = GetAdminBinaryDivisionResource(objDefineItem)

                Case Else
                    ' NoSetting is shown with the alphanumeric length hint.
                    strSupplement = GetAlphabetAndNumericResource(objDefineItem)

            End Select

            ' The label is made visible even when the helper returned an empty string, so a
            ' non-numeric length leaves a blank hint area rather than widening the box.
            Me.lblSupplement.Text = strSupplement
            Me.lblSupplement.Visible = True
        Else
            ' Hiding the label alone would leave its space empty; docking the box to Fill lets it
            ' take the whole control.
            Me.lblSupplement.Visible = False
            Me.txtData.Dock = DockStyle.Fill
        End If

        ''項目名称ラベルが設定された場合
        If (Not objLabelTitle Is Nothing) Then

            '項目名称ラベルコントロールよりToolTipに表示するため名称を取得する
            strToolTipName = CTitle.GetItemName(objLabelTitle.Text)

            '<項目名称>を取り除いた（半角文字）項目名称をToolTipに設定する
            CTitle.DispToolTip(Me.txtData, objToolTip, strToolTipName, Me.myToolTipDefault)

            '項目名称に<必須>or<→必須>を設定する
            CTitle.DispNecessary(objDefineItem, objLabelTitle)
        End If

        ''必須ラベルが設定された場合
        If Not objLabelNecessary Is Nothing Then
            '必須ラベルを表示するか否か
            If objDefineItem.Necessary Then
                ' The marker is only ever shown here and never hidden. A label that starts visible
                ' therefore stays visible for optional items, and calling InitControl again does
                ' not clear it.
                objLabelNecessary.Visible = True
            End If
        End If

        '文字列タイプ
        myTextBoxType = objTextBoxType
    End Sub

    ''' <summary>
    ''' Returns True only for FaxNumber; every other type, NoSetting included, gives False.
    ''' </summary>
    Private Function IsDetailView(ByVal objTextBoxType As ControlType) As Boolean
        Select Case objTextBoxType
            Case ControlType.FaxNumber
                Return True
            Case Else
                Return False
        End Select
    End Function

    'テキスト変更
    Private Sub txtData_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtData.TextChanged
        ' Re-raises the event under this control's own TextChanged so containers need not reach
        ' into txtData.
        RaiseEvent TextChanged(sender, e)
    End Sub

    'キープレス
    Private Sub txtData_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtData.KeyPress
    End Sub

    Private Sub txtData_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtData.GotFocus
        ' Selecting everything on focus lets typed input replace the current value instead of
        ' being inserted into it.
        Me.txtData.SelectAll()
    End Sub
#End Region
#End Region

#Region "DLL連携/外部参照"

#End Region
End Class

''' <summary>
''' A NumericUpDown that selects its text on focus, writes its value back after validation, and
''' takes its range from an item definition through InitControl.
''' </summary>
Public Class PsaNumeric
    Inherits NumericUpDown

    ''' <summary>
    ''' The designer uses this overload so the component is disposed with the form's components
    ''' container; it runs the parameterless constructor first.
    ''' </summary>
    Public Sub New(ByVal Container As IContainer)
        Me.New()

        'Windows.Forms フォーム デザイナのサポートに必要です
        Container.Add(Me)
    End Sub

    Public Sub New()
        'この呼び出しは、Windows コンポーネント コンポーザで必要です。
        InitializeComponent()
    End Sub

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Disposes the designer's container only on explicit disposal, then lets NumericUpDown release
    ''' its own resources.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)

    End Sub

#Region " Windows フォーム デザイナで生成されたコード "

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

#End Region
    '---------------------------------------------------------------------
    ' 機能 : イベント処理
    '
    ' 返り : 
    '
    ' 機能説明 : フォーカス取得時に数値を全選択にする 
    ' 
    ' 備考 : 
    '---------------------------------------------------------------------
    Private Sub CompoGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        'フォーカスイン時全選択有効
        Me.Select(0, Len(Me.Text))
    End Sub
    '---------------------------------------------------------------------
    ' 機能 : イベント処理
    '
    ' 返り : 
    '
    ' 機能説明 : キーアップ時 
    ' 
    ' 備考 : 
    '---------------------------------------------------------------------
    Private Sub CompoKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
    End Sub
    '---------------------------------------------------------------------
    ' 機能 : イベント処理
    '
    ' 返り : 
    '
    ' 機能説明 : コントロールの Validation がIN  
    ' 
    ' 備考 : 　
    '---------------------------------------------------------------------
    Private Sub CompoValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated
        '数値と表示値をEditとSpinに設定
        With Me
            ' Reads Value and writes it back, then does the same for Text, so both go through
            ' their setters again once validation has finished.
            .Value = .Value
            .Text = .Text
        End With
    End Sub

#Region "キャスト"

#End Region

#Region "プロパティ"

#Region "数値指定"

#End Region

#End Region

#Region "メソッド"

    '---------------------------------------------------------------------
    ' 機能 : 変数初期処理
    '
    ' 返り : 
    '
    ' 機能説明 : 変数の初期化 
    ' 
    ' 備考 : 
    '---------------------------------------------------------------------
    Public Sub InitControl(ByVal objDefineItem As Parameter.CDefineItem _
                            , ByVal lblDetail As Label)
        '数字が入っていればｾｯﾄ
        If IsNumeric(objDefineItem.Min) Then
            ' objDefineItem is dereferenced without a Nothing check, so callers must pass a
            ' definition. Minimum is set before Maximum, and NumericUpDown raises Maximum when a
            ' larger Minimum is set, so Min 200 against the default Maximum of 100 does not fail;
            ' Maximum is then set from Max.
            Minimum = objDefineItem.Min
        Else
            Minimum = 0
        End If
        If IsNumeric(objDefineItem.Max) Then
            Maximum = objDefineItem.Max
        Else
            ' Without a numeric Max the upper bound becomes 65535, and without Min the lower bound
            ' becomes 0, but the detail label below shows empty text for any missing bound.
            Maximum = 65535
        End If

        If Not lblDetail Is Nothing Then
            ' The label reflects the definition rather than the applied defaults. Its decimals
            ' follow DecimalPlaces at this moment, so set DecimalPlaces before calling
            ' InitControl.
            lblDetail.Text = String.Format(Library.CResource.GetResource("Useful_ValueArea", "", ""), GetParameter(objDefineItem.Min), GetParameter(objDefineItem.Max))
        End If
    End Sub
    Private Function GetParameter(ByVal strData As String) As String

        ' Builds a format with DecimalPlaces zeros after the point, capped at seven by the length
        ' of the source string. DecimalPlaces 2 gives "#0.00", so 1.5 shows as "1.50".
        Dim strFormat As String = "#0." & Mid("0000000", 1, DecimalPlaces)  '小数点以下表示桁数で変わる
        If IsNumeric(strData) Then
            ' Non-numeric input returns an empty string, which leaves that side of the displayed
            ' range blank.
            Return Format(CDec(strData), strFormat)
        Else
            Return ""
        End If

    End Function
    '設定表示 インクリメントを無視した純粋なコントロール値
    Public ReadOnly Property ValueText() As Decimal
        Get
            '  小数点第1位に 10^Decimal Places 
            Dim r2 As Double
            ' With zero places the scale is 1, so the value is rounded to a whole number; 2.5
            ' gives Int(3.0) = 3.
            If Me.DecimalPlaces = 0 Then
                r2 = 1
            Else
                ' With DecimalPlaces 2 the scale is 100, so 1.234 becomes 123.4, then Int(123.9) =
                ' 123, and the result is 1.23.
                r2 = Math.Pow(10, CDbl(Me.DecimalPlaces))
            End If
            ' Rounds Value to DecimalPlaces by adding 0.5 and rounding down, so 1.25 with one place
            ' gives 13 / 10 = 1.3. Int rounds toward negative infinity, so -1.24 gives -11.9, which
            ' rounds down to -12, that is -1.2.
            Dim ret As Double = (Int((Convert.ToDouble(Me.Value) * r2) + 0.5) / r2)
            Return CDec(ret)
        End Get
    End Property
#End Region

End Class

''' <summary>
''' A TextBox with the same designer constructors and disposal as PsaNumeric; its only addition is
''' selecting all text on focus.
''' </summary>
Public Class PsaTextBox
    Inherits TextBox

    Public Sub New(ByVal Container As IContainer)
        Me.New()

        'Windows.Forms フォーム デザイナのサポートに必要です
        Container.Add(Me)
    End Sub

    Public Sub New()
        'この呼び出しは、Windows コンポーネント コンポーザで必要です。
        InitializeComponent()
    End Sub

    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)

    End Sub

#Region " Windows フォーム デザイナで生成されたコード "

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

#End Region
    '---------------------------------------------------------------------
    ' 機能 : イベント処理
    '
    ' 返り : 
    '
    ' 機能説明 : フォーカス取得時に全選択にする 
    ' 
    ' 備考 : 
    '---------------------------------------------------------------------
    Private Sub CompoGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        'フォーカスイン時全選択有効
        Me.SelectAll()
    End Sub
End Class
End Namespace
