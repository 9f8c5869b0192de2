' Edits one text value through a combo box whose list is built from track names. The value is
' applied only when an edit checkbox is ticked. SetData shows a value and sets the checkbox from
' CComboBox.Equals, and GetData reports the value and writes Equals and CheckState back into
' CComboBox.
Imports DRADEVIO.bt.psa.v2.Library.Combo
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.Parameter

Namespace GUI.Setting.Authentication.UserControl
    Public Class UCtlListSelect

#Region "Property For Control"
        Public Property LabelTitle() As String
            Get
                Return Me.lblTitle_Acs.Text
            End Get
            Set(ByVal value As String)
                Me.lblTitle_Acs.Text = value
            End Set
        End Property

        Public Property DropDownStyle() As ComboBoxStyle
            Get
                Return Me.cmbData.DropDownStyle
            End Get
            Set(ByVal value As ComboBoxStyle)
                Me.cmbData.DropDownStyle = value
            End Set
        End Property
#End Region

#Region "Method for Control"
        Public Sub InitCombo(ByVal objTrackInfoCollection As DataObject.Device.UserAuth.CTrackInfoCollection)

            Dim objComboBoxListItemCollection As CComboBoxListItemCollection

            objComboBoxListItemCollection = New CComboBoxListItemCollection


            ' The blank first entry lets an empty value be selected, and SetData relies on it when
            ' it clears the box.
            objComboBoxListItemCollection.Add(New CComboBoxListItem("", ""))

            For Each objTrackInfo As DataObject.Device.UserAuth.CTrackInfo In objTrackInfoCollection
                Dim objSetting As DataObject.Device.UserAuth.Parameter.CTrackSetting = objTrackInfo.TrackSetting
                ' Each track name serves as both the display text and the value, so SelectedValue
                ' gives the name back.
                objComboBoxListItemCollection.Add(New CComboBoxListItem(objSetting.TrackName, objSetting.TrackName))
            Next

            With Me.cmbData
                ' BeginUpdate/EndUpdate hold off redrawing while the list and data binding are
                ' replaced.
                .BeginUpdate()
                .Items.Clear()
                .DataSource = objComboBoxListItemCollection
                .DisplayMember = "DisplayMember"
                .ValueMember = "ValueMember"
                .EndUpdate()
            End With

        End Sub

        Public Sub SetData(ByVal strData As String, ByVal objComboBox As CComboBox)

            If objComboBox.Equals = True Then
                With Me.cmbData
                    .SelectedValue = strData
                    ' If no list item matches, SelectedValue stays Nothing, so the raw text is
                    ' shown instead; for example, "X" with no track named "X" is put straight into
                    ' Text.
                    If (.SelectedValue Is Nothing) Then
                        .Text = strData
                    End If
                    .Enabled = True
                End With

                With Me.chkEdit_Acs
                    .CheckState = CheckState.Checked
                    .Visible = False
                End With
            Else
                With Me.cmbData
                    .SelectedValue = ""
                    If (.SelectedValue Is Nothing) Then
                        .Text = ""
                    End If
                    ' With mixed values the combo box is reset to the blank entry and disabled
                    ' until the user ticks the visible edit box.
                    .Enabled = False
                End With

                With Me.chkEdit_Acs
                    .CheckState = CheckState.Unchecked
                    .Visible = True
                End With
            End If
        End Sub

        Public Sub GetData(ByRef strData As String, ByRef objComboBox As CComboBox)

            If Me.chkEdit_Acs.Checked = True Then
                With Me.cmbData
                    ' SelectedValue is Nothing when the user typed text that matches no item, so
                    ' the typed text is returned instead.
                    strData = CStr(.SelectedValue)
                    If (strData Is Nothing) Then
                        strData = .Text
                    End If
                End With
                objComboBox.Equals = True
                objComboBox.CheckState = CheckState.Checked
            Else
                ' An unticked edit box returns an empty string and Equals False, and CheckState is
                ' left unchanged.
                strData = ""
                objComboBox.Equals = False
            End If

        End Sub
#End Region

#Region "Event for Control"
        Private Sub chkEdit_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEdit_Acs.CheckedChanged
            ' The combo box is editable exactly while the edit box is ticked.
            Me.cmbData.Enabled = Me.chkEdit_Acs.Checked
        End Sub
#End Region

    End Class
End Namespace
