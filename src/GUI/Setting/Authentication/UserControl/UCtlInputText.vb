' Wraps an input box behind an edit checkbox, so text can be typed only while the checkbox is
' checked. SetData loads a value and the Equals flag of a CTextBox, and GetData writes them back.
' Between those two calls, the CheckedChanged handler keeps the box's enabled state in step with
' the checkbox.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects

Namespace GUI.Setting.Authentication.UserControl
''' <summary>
''' 認証設定 - 入力項目
''' </summary>
Public Class UCtlInputText

    ''' <summary>
    ''' 設定項目
    ''' </summary>
    ''' <value>
    ''' 設定項目を選択するラベルに設定する文字列
    ''' </value>
    Public Property LabelTitle() As String
        Get
            Return Me.lblTitle_Acs.Text
        End Get
        Set(ByVal Value As String)

            Me.lblTitle_Acs.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' 補助文字列
    ''' </summary>
    ''' <value>
    ''' 補助文字列を表示するラベルに設定する文字列
    ''' </value>
    Public Property LabelSupplement() As String
        Get
            ' The supplement label belongs to the inner txtData component, not to this control.
            Return Me.txtData.lblSupplement.Text
        End Get
        Set(ByVal Value As String)

            Me.txtData.lblSupplement.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' 入力値の文字設定
    ''' </summary>
    Public Property PasswordChar() As Char
        Get
            Return Me.txtData.PasswordChar
        End Get
        Set(ByVal Value As Char)

            Me.txtData.PasswordChar = Value
        End Set
    End Property

    ''' <summary>
    ''' 設定項目の初期化処理
    ''' </summary>
    ''' <param name="objDefineItem">CDefineItem</param>
    ''' <param name="objTextBoxType">CPsaTextBox.PsaTextBoxType</param>
    ''' <param name="objLabelNecessary">Label</param>
    ''' <param name="objToolTip">ToolTip</param>
    Public Sub InitControl(ByVal objDefineItem As Defines.Parameter.CDefineItem, _
                           ByVal objTextBoxType As GUI.UserComponent.PsaInputText.ControlType, _
                           ByRef objLabelNecessary As Label, _
                           ByRef objToolTip As ToolTip)

        ' This control adds only its own title label; the definition, control type, label and
        ' tooltip are forwarded unchanged to the inner component.
        Me.txtData.InitControl(objDefineItem, objTextBoxType, _
                               Me.lblTitle_Acs, _
                               objLabelNecessary, objToolTip)

    End Sub

    ''' <summary>
    ''' 設定表示処理
    ''' </summary>
    Public Sub SetData(ByVal strData As String, ByVal objTextBox As Setting.Authentication.Parameter.CTextBox)

        ' When Equals is set, the value is shown editable and the checkbox is checked but hidden,
        ' so GetData will read the text back. Otherwise the box is blanked and disabled, and the
        ' visible checkbox lets the user opt in to editing.
        If objTextBox.Equals Then

            With Me.txtData
                .Text = strData
                .Enabled = True
            End With

            With Me.chkEdit_Acs
                .CheckState = CheckState.Checked
                .Visible = False
            End With
        Else

            With Me.txtData
                .Text = ""
                .Enabled = False
            End With

            With Me.chkEdit_Acs
                .CheckState = CheckState.Unchecked
                .Visible = True
            End With

        End If

    End Sub

    Public Sub GetData(ByRef strData As String, ByRef objTextBox As Setting.Authentication.Parameter.CTextBox)

        ' The checkbox, not the box's enabled state, decides the result. Checked returns the text
        ' and sets Equals True; unchecked returns "" and Equals False, whatever was typed before
        ' unchecking.
        If Me.chkEdit_Acs.Checked Then

            With Me.txtData
                strData = Me.txtData.Text
            End With

            With objTextBox
                .Equals = True
                .CheckState = CheckState.Checked
            End With
        Else
            strData = ""

            With objTextBox
                .Equals = False
                .CheckState = CheckState.Unchecked
            End With

        End If

    End Sub

    ''' <summary>
    ''' チェックボックスクリック
    ''' </summary>
    Private Sub chkEdit_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEdit_Acs.CheckedChanged

        ' Indeterminate has no case, so the box keeps its previous enabled state.
        Select Case chkEdit_Acs.CheckState

            Case CheckState.Checked
                Me.txtData.Enabled = True

            Case CheckState.Unchecked
                Me.txtData.Enabled = False

        End Select

    End Sub

End Class
End Namespace
