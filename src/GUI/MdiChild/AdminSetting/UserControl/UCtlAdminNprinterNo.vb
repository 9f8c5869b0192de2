' Lets the user pick a number from a range, or tick a check box that replaces it with the
' automatic value 255. InitControl must run first. It fills the combo box with whole numbers from
' the item's Min up to Max minus one, stores the display texts and wires the combo box event.
' SetData then loads a stored value and remembers it. GetValue and GetData read the value back,
' and GetText gives a readable summary. While the control is disabled, GetValue returns the value
' last passed to SetData.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports System.Windows.Forms
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Library.Combo

Namespace GUI.MdiChild.AdminSetting.UserControl
Public Class UCtlAdminNprinterNo


#Region "宣言"

    Public Event DataChanged(ByVal sender As Object, ByVal e As EventArgs)

    Private myParameterInfo As CParameterInfo

    Private myUnChecked As String

    ''' <summary>
    ''' When True, GetText describes the current choice even while the control is disabled.
    ''' </summary>
    Private myDispSpread As Boolean

#End Region

#Region "Property"

    Public Property CheckText() As String
        Get
            Return Me.chkData_Acs.Text
        End Get
        Set(ByVal value As String)
            Me.chkData_Acs.Text = value
        End Set
    End Property

    Public Property LabelText() As String
        Get
            Return Me.lblTitleName_Acs.Text
        End Get
        Set(ByVal value As String)
            Me.lblTitleName_Acs.Text = value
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

#End Region


#Region "Publicメソッド"

    ''' <summary>
    ''' Stored value that means automatic; a checked box stands for it.
    ''' </summary>
    Private Const AutoValue As Integer = 255

    ''' <summary>
    ''' Last value given to SetData, returned by GetValue while the control is disabled.
    ''' </summary>
    Private myInitVal As String = ""

    ''' <summary>
    ''' Non-numeric input checks the automatic box, and so does 255. For example "3" leaves it
    ''' clear, while "255" or "abc" checks it. The combo box gets the raw value in every case.
    ''' SetControlEnabled is called explicitly because CheckedChanged fires only when the check
    ''' state actually changes.
    ''' </summary>
    Public Sub SetData(ByVal _Value As String)
        If IsNumeric(_Value) Then
            If CInt(_Value) = AutoValue Then
                Me.chkData_Acs.Checked = True
            Else
                Me.chkData_Acs.Checked = False
            End If
        Else
            Me.chkData_Acs.Checked = True
        End If

        Me.cmbData.SelectedValue = _Value
        myInitVal = _Value
        SetControlEnabled(Me.chkData_Acs.Checked)
    End Sub

    Public Sub GetData(ByRef _Value As String)
        If Me.chkData_Acs.Checked Then
            ' The Integer 255 is converted to the string "255" here.
            _Value = AutoValue
        Else
            _Value = Me.cmbData.SelectedValue
        End If
    End Sub

    ''' <summary>
    ''' When the control is disabled and myDispSpread is False, the parameter's no-setting message
    ''' is returned instead of the current choice.
    ''' </summary>
    Public Function GetText() As String
        If Me.Enabled Or myDispSpread Then
            If Me.chkData_Acs.Checked Then
                Return myUnChecked
            Else
                Return Me.cmbData.Text
            End If
        Else
            Return myParameterInfo.GetNoSettingMessage()
        End If
    End Function

    ''' <summary>
    ''' Unlike GetText, this ignores myDispSpread, so a disabled control always returns the value
    ''' from SetData unchanged.
    ''' </summary>
    Public Function GetValue() As String
        If Me.Enabled Then
            If Me.chkData_Acs.Checked Then
                Return AutoValue
            Else
                Return Me.cmbData.SelectedValue
            End If
        Else
            Return myInitVal
        End If
    End Function


    ''' <summary>
    ''' The logic is inverted: a checked automatic box disables the title, combo box and range note,
    ''' and clearing it enables them again.
    ''' </summary>
    Private Sub SetControlEnabled(ByVal blnEnabled As Boolean)
        Me.lblTitleName_Acs.Enabled = Not blnEnabled
        Me.cmbData.Enabled = Not blnEnabled
        Me.lblSupplement.Enabled = Not blnEnabled
    End Sub


    Private Sub chkData_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkData_Acs.CheckedChanged
        SetControlEnabled(Me.chkData_Acs.Checked)

        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub cmbData_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


        RaiseEvent DataChanged(Me, e)
    End Sub


    Public Sub InitControl(ByVal objDefineItem As CDefineItem, ByVal objTextBoxType As UserComponent.PsaInputText.ControlType, _
                           ByRef objToolTip As System.Windows.Forms.ToolTip, _
                           ByVal objParameterInfo As CParameterInfo, ByVal strUnChecked As String, _
                           Optional ByVal blnDispSpread As Boolean = True)

        CFormUtility.SetComboBoxItem(Me.cmbData, GetSettingList(objDefineItem))


        myParameterInfo = objParameterInfo

        myUnChecked = strUnChecked

        myDispSpread = blnDispSpread

        '----------------------------------------------------------------------------------------------
        ' チェックボックスの初期化
        '----------------------------------------------------------------------------------------------

        CCheckBox.InitControl(Me.chkData_Acs, objToolTip)


        '----------------------------------------------------------------------------------------------
        ' コンボボックスの初期化
        '----------------------------------------------------------------------------------------------

        CComboBox.InitControl(objDefineItem, Me.cmbData, Me.lblTitleName_Acs, objToolTip)

        InitLabel(objDefineItem)

        ' The handler is attached only after the list is filled and initialised, so selection
        ' changes made during setup raise no DataChanged.
        AddHandler Me.cmbData.SelectedValueChanged, AddressOf cmbData_SelectedValueChanged

    End Sub

    ''' <summary>
    ''' For Min 1 and Max 5 this yields items "1" to "4", each using the same string as text and
    ''' value. Max itself is excluded.
    ''' </summary>
    Private Function GetSettingList(ByVal objDefineItem As CDefineItem) As ArrayList
        Dim tmpArray As New ArrayList

        For i As Integer = CInt(objDefineItem.Min) To CInt(objDefineItem.Max) - 1
            tmpArray.Add(New CComboBoxListItem(i.ToString(), i.ToString()))
        Next

        Return (tmpArray)
    End Function

    ''' <summary>
    ''' Fills the range note from a resource pattern with the lowest and highest offered numbers,
    ''' for example 1 and 4 for Min 1 and Max 5.
    ''' </summary>
    Private Sub InitLabel(ByVal objDefineItem As CDefineItem)
        Me.lblSupplement.Text = String.Format( _
                                     CResource.GetResource("Useful_ValueArea", "", ""), _
                                     Me.GetParameter(CInt(objDefineItem.Min).ToString()), _
                                     Me.GetParameter((CInt(objDefineItem.Max) - 1).ToString()))
    End Sub


    Private Function GetParameter(ByVal strData As String) As String

        ' Mid with length zero returns an empty string, so no fractional zeros are added to the
        ' pattern.
        Dim strFormat As String = "#0." + Mid("0000000", 1, 0)

        If IsNumeric(strData) Then
            Return Format(CDec(strData), strFormat)
        Else
            Return ""
        End If

    End Function

#End Region


End Class
End Namespace
