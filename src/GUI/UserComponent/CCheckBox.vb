' Sets up WinForms input controls for display: each InitControl reads a default tooltip text from
' resources, strips the access-key marker from the control's caption with CTitle.GetItemName, and
' passes both to CTitle.DispToolTip. DispToolTip writes the default tooltip only when the control
' has none yet. The combo box setup also suffixes its title label with "*:" or ":" through
' DispNecessary, and InitPanel suffixes up to three panel labels with ":". These suffixes are
' appended rather than set, so each label must go through them once. Any exception in an
' InitControl is caught and reported in a message box naming the class.
Option Explicit On 
Option Strict On
Option Infer Off

Imports System.Windows.Forms
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

'*****************************************************************************
'クラス名           :CCheckBox
'機能               :チェックボックス関連処理
'備考               :
'*****************************************************************************
Namespace GUI.UserComponent
    ''' <summary>
    ''' Stateless helper, called once per check box while its form is being built.
    ''' </summary>
    Public Class CCheckBox

        '*****************************************************************************
        '機能          :「CCheckBox」クラスの初期処理
        '返り値        :なし
        '機能説明      :対象コントロールに初期処理を行う
        '備考          :
        '*****************************************************************************
        Public Overloads Shared Sub InitControl(ByVal objCheckBox As CheckBox, ByRef objToolTip As ToolTip)
            Dim strToolTipDefault As String
            Dim strItemName As String

            Try
                ' The default text is later used as a String.Format pattern, with the cleaned item
                ' name as argument 0.
                strToolTipDefault = CResource.GetResource("ToolTipDefault_CheckBox", "", "")
                ' The check box caption serves as the item name, so "&Enable" becomes "Enable" in
                ' the tooltip.
                strItemName = CTitle.GetItemName(objCheckBox.Text)

                'ツールチップ表示
                CTitle.DispToolTip(objCheckBox, objToolTip, strItemName, strToolTipDefault)

            Catch ex As Exception
                ' Failures are not rethrown, so form setup goes on with the tooltip possibly
                ' unset.
                MsgBox("CCheckBox")

            End Try
        End Sub

    End Class

    '*****************************************************************************
    'クラス名           :CComboBox
    '機能               :コンボボックス関連処理
    '備考               :
    '*****************************************************************************
    Public Class CComboBox

        '*****************************************************************************
        '機能          :「CComboBox」クラスの初期処理
        '返り値        :なし
        '機能説明      :対象コントロールに初期処理を行う
        '備考          :
        '*****************************************************************************
        Public Overloads Shared Sub InitControl(ByVal objDefineItem As Define.Objects.Defines.Parameter.CDefineItem,
                                                ByVal objComboBox As ComboBox,
                                                ByVal objLabelTitle As Label,
                                                ByRef objToolTip As System.Windows.Forms.ToolTip)
            Dim strToolTipDefault As String
            Dim strItemName As String

            Try
                strToolTipDefault = CResource.GetResource("ToolTipDefault_ComboBox", "", "")
                ' The combo box has no caption of its own, so the item name comes from its title
                ' label instead.
                strItemName = CTitle.GetItemName(objLabelTitle.Text)

                'ツールチップ表示
                CTitle.DispToolTip(objComboBox, objToolTip, strItemName, strToolTipDefault)

                ' Without a define item, the title label gets no suffix at all from this method,
                ' unlike DispNecessary, which still adds ":" when passed Nothing.
                If Not objDefineItem Is Nothing Then

                    '「必須」項目表示
                    CTitle.DispNecessary(objDefineItem, objLabelTitle)

                End If

            Catch ex As Exception
                MsgBox("CComboBox")

            End Try
        End Sub

    End Class

    '*****************************************************************************
    'クラス名           :CRadioButton
    '機能               :ラジオボタン関連処理
    '備考               :
    '*****************************************************************************
    Public Class CRadioButton

        '*****************************************************************************
        '機能          :「CRadioButton」クラスの初期処理
        '返り値        :なし
        '機能説明      :対象コントロールに初期処理を行う
        '備考          :
        '*****************************************************************************
        Public Overloads Shared Sub InitControl(ByVal objRadioButton As RadioButton,
                                                ByVal objToolTip As ToolTip)
            Dim strToolTipDefault As String
            Dim strItemName As String

            Try
                strToolTipDefault = CResource.GetResource("ToolTipDefault_ComboBox", "", "")
                strItemName = CTitle.GetItemName(objRadioButton.Text)

                'ツールチップ表示
                CTitle.DispToolTip(objRadioButton, objToolTip, strItemName, strToolTipDefault)

            Catch ex As Exception
                MsgBox("CRadioButton")

            End Try
        End Sub

    End Class

    '*****************************************************************************
    'クラス名           :CTitle
    '機能               :タイトル関連処理
    '備考               :
    '*****************************************************************************
    Public Class CTitle

        '*****************************************************************************
        '機能          :「ToolTip」表示
        '返り値        :なし
        '機能説明      :
        '備考          :
        '*****************************************************************************
        Public Shared Sub DispToolTip(ByVal objTargetControl As Control,
                                  ByVal objToolTip As ToolTip,
                                  ByVal strItemName As String,
                                  ByVal strToolTipDefault As String)

            Dim strToolTipText As String

            ' A missing control or tooltip component makes this a no-op rather than an error.
            If Not objTargetControl Is Nothing AndAlso Not objToolTip Is Nothing Then

                'tooltip 設定内容取得
                strToolTipText = objToolTip.GetToolTip(objTargetControl)

                ' GetToolTip returns an empty string when no tooltip is set, and VB's = "" also
                ' matches Nothing. A tooltip set in the designer is therefore kept, and only empty
                ' ones get the default.
                If strToolTipText = "" Then

                    'デフォルトメッセージ生成
                    strToolTipText = String.Format(strToolTipDefault, strItemName)

                    'デフォルトメッセージ設定
                    objToolTip.SetToolTip(objTargetControl, strToolTipText)

                End If

            End If

        End Sub

        '*****************************************************************************
        '機能          :「必須」項目表示
        '返り値        :なし
        '機能説明      :必須項目の場合はラベルに「*:」、それ以外は「:」を付加する。
        '備考          :
        '*****************************************************************************
        Public Shared Sub DispNecessary(ByVal objDefineItem As Define.Objects.Defines.Parameter.CDefineItem,
                                    ByVal objLabelTitle As Control)
            ' The suffix is appended to the current text, so calling this twice on one label gives
            ' "Name*:*:".
            If Not objLabelTitle Is Nothing Then
                'ラベル(タイトル)表示
                If Not objDefineItem Is Nothing Then
                    ' Example: a label "Code" with Necessary True becomes "Code*:"; with False, or
                    ' with no define item, it becomes "Code:".
                    If objDefineItem.Necessary Then
                        objLabelTitle.Text = objLabelTitle.Text & "*:"
                    Else
                        objLabelTitle.Text = objLabelTitle.Text & ":"
                    End If
                Else
                    objLabelTitle.Text = objLabelTitle.Text & ":"
                End If
            End If
        End Sub

        Public Shared Function GetItemName(ByVal strItemName As String) As String
            Dim lngIndex As Integer
            ' InStr is 1-based and returns 0 when the text is absent or the input is Nothing. For
            ' "Save(&S)" it returns 5, and Left keeps the first 4 characters, giving "Save".
            lngIndex = InStr(strItemName, "(&")
            If lngIndex > 0 Then
                strItemName = Left(strItemName, lngIndex - 1)
            End If
            ' Any remaining ampersands are removed everywhere, so "&Open" becomes "Open" and
            ' "A&&B" becomes "AB". Nothing input passes through unchanged.
            If InStr(strItemName, "&") > 0 Then
                strItemName = strItemName.Replace("&", "")
            End If
            Return strItemName
        End Function

        '*****************************************************************************
        '機能          :「CTitle」クラスの初期処理
        '返り値        :なし
        '機能説明      :対象コントロールに初期処理を行う
        '備考          :
        '*****************************************************************************
        Public Overloads Shared Sub InitPanel(ByRef lblPanelTitle As Label,
                                                ByRef lblListTitle As Label,
                                                ByRef lblSettingTitle As Label)

            ' Each label is optional and handled on its own. The panel title is top-aligned, while
            ' the list and setting titles are vertically centred.
            If Not lblPanelTitle Is Nothing Then

                With lblPanelTitle
                    ' Like DispNecessary, this appends the colon, so it must run only once per
                    ' label.
                    .Text = .Text & ":"
                    .TextAlign = System.Drawing.ContentAlignment.TopLeft
                End With

            End If

            If Not lblListTitle Is Nothing Then

                With lblListTitle
                    .Text = .Text & ":"
                    .TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                End With

            End If

            If Not lblSettingTitle Is Nothing Then

                With lblSettingTitle
                    .Text = .Text & ":"
                    .TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                End With

            End If

        End Sub

    End Class

End Namespace
