' A user control for choosing a file format in cmbData, plus an output page mode set by two radio
' buttons. Callers fill the list with InitCombo, supply parameter info with InitControl, load
' values with SetData, and read them back with GetData, GetValue or GetText. The send group type
' stored by SetData decides whether the page mode is shown and whether it is included in the value
' and text. Combo and radio edits raise DataChanged.
Imports System.ComponentModel
Imports DRADEVIO.bt.psa.v2.DataObject.Basic.CMasterDataMediator

Namespace GUI.Setting.Address.UserControl
	Public Class UCtlDetailFileFormat

#Region "定数・変数定義"

        Private myOriginalFileFormat As String
        ''' <summary>
        ''' Returned by OutputPageMode when neither radio is checked.
        ''' </summary>
        Private myOriginalPageMode As String
        Private myParameterInfo As CParameterInfo
        Private mySendGroupType As DataObject.Device.Common.CEnumDefine.SendGroupType
#End Region

#Region "パブリックメソッド"

        ''' <summary>
        ''' The fields are set before cmbData.SelectedValue because a selection change can run
        ''' cmbData_SelectedValueChanged, which reads mySendGroupType. The explicit
        ''' SetControlEnabled call covers the case where the selection does not change.
        ''' </summary>
        Public Sub SetData(ByVal _FileFormat As String, ByVal _OutputPageMode As String, ByVal _SendGroupType As DataObject.Device.Common.CEnumDefine.SendGroupType)
            myOriginalFileFormat = _FileFormat
            myOriginalPageMode = _OutputPageMode
            mySendGroupType = _SendGroupType

            cmbData.SelectedValue = _FileFormat
            OutputPageMode = _OutputPageMode
            SetControlEnabled(_FileFormat)
        End Sub

        Public Sub GetData(ByRef _FileFormat As String, ByRef _OutputPageMode As String)
            _FileFormat = cmbData.SelectedValue
            _OutputPageMode = OutputPageMode
        End Sub

        Public Sub InitCombo(ByVal _DataList As ArrayList)
            Library.CFormUtility.SetComboBoxItem(cmbData, _DataList)
            ' The handler is attached only after the items are loaded, so filling the list does
            ' not reach it.
            AddHandler cmbData.SelectedValueChanged, AddressOf cmbData_SelectedValueChanged
        End Sub

        ''' <summary>
        ''' Needs InitControl first, because myParameterInfo is read whenever the mode applies.
        ''' </summary>
        Public Function GetText() As String
            If GetEnabled(cmbData.SelectedValue) Then
                GetText = cmbData.Text & ", " & myParameterInfo.GetPageFormatSettingName(OutputPageMode)
            Else
                GetText = cmbData.Text
            End If
        End Function

        Public Function GetValue() As String
            GetValue = CreateValueList(cmbData.SelectedValue, OutputPageMode)
        End Function

        ''' <summary>
        ''' When the mode applies, format and mode are joined by a bare comma; otherwise only the
        ''' format is returned. For example, format F with AllPage gives "F,AllPage", or just "F"
        ''' for a Multi group.
        ''' </summary>
        Public Function CreateValueList(ByVal _FileFormat As String, ByVal _OutputPageMode As String) As String
            If GetEnabled(_FileFormat) Then
                CreateValueList = _FileFormat & "," & _OutputPageMode
            Else
                CreateValueList = _FileFormat
            End If
        End Function

        Public Sub InitControl(ByRef objToolTip As ToolTip, ByVal objParameterInfo As CParameterInfo)
            myParameterInfo = objParameterInfo
            GUI.UserComponent.CComboBox.InitControl(Nothing, Me.cmbData, Me.lblTitleName_Acs, objToolTip)
        End Sub

#End Region

#Region "プライベートメソッド"

        ''' <summary>
        ''' If SetData passes an unknown mode such as "X", the setter clears both radios, and the
        ''' getter then returns "X" through the fallback.
        ''' </summary>
        Private Property OutputPageMode() As String
            Get
                If Me.rdoSingle_Acs.Checked Then
                    Return "PerPage"
                ElseIf Me.rdoAll_Acs.Checked Then
                    Return "AllPage"
                Else
                    Return myOriginalPageMode
                End If
            End Get
            Set(ByVal value As String)
                Select Case value
                    Case "PerPage"
                        rdoSingle_Acs.Checked = True
                    Case "AllPage"
                        rdoAll_Acs.Checked = True
                    Case Else
                        rdoSingle_Acs.Checked = False
                        rdoAll_Acs.Checked = False
                End Select
            End Set
        End Property

        ''' <summary>
        ''' The result depends only on the send group type: Multi gives False, and every other type
        ''' gives True.
        ''' </summary>
        Private Function GetEnabled(ByVal strFileFormat As String) As Boolean
            If mySendGroupType = DataObject.Device.Common.CEnumDefine.SendGroupType.Multi Then
                Return False
            End If

            Return True
        End Function

        ''' <summary>
        ''' Hiding the radios keeps their check state.
        ''' </summary>
        Private Sub SetControlEnabled(ByVal strFileFormat As String)
            Dim blnBool As Boolean = GetEnabled(strFileFormat)

            lblTitleName.Visible = blnBool
            rdoSingle_Acs.Visible = blnBool
            rdoAll_Acs.Visible = blnBool
        End Sub

#End Region

#Region "イベント処理"

#Region " DataChanged "
        Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region
        ''' <summary>
        ''' A radio losing its check also raises DataChanged.
        ''' </summary>
        Private Sub rdoAll_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoAll_Acs.CheckedChanged
            RaiseEvent DataChanged(Me, e)
        End Sub

        Private Sub rdoSingle_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoSingle_Acs.CheckedChanged
            RaiseEvent DataChanged(Me, e)
        End Sub

        Private Sub cmbData_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            Call SetControlEnabled(cmbData.SelectedValue)
            RaiseEvent DataChanged(Me, e)
        End Sub
#End Region

    End Class
End Namespace
