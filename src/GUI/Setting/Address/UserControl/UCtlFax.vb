' Binds a fax destination's number and shared fax options to the panel's controls. InitControl
' sets up the controls and fills the line list, so it should run before ObjectToGUI selects a
' line. ObjectToGUI loads two objects into the controls, and GUIToObject writes the edited values
' back into them. The fax-capability check box decides whether the other options are enabled,
' through SetControlEnabled.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Resource
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Resource.Message
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter
Namespace GUI.Setting.Address.UserControl
    Public Class UCtlFax

#Region "Constructor"

        Public Sub New()
            ' This call is required by the Windows Form Designer.
            InitializeComponent()
            ' Add any initialization after the InitializeComponent() call.
            Call myInit()
        End Sub
#End Region

#Region "Enterface"
        Public Sub ObjectToGUI(ByVal objFaxMode As CFaxMode,
                               ByVal objFaxCommonMode As CFaxCommonMode)
            With objFaxMode
                txtNumber.Text = .PhoneNumber
            End With
            With objFaxCommonMode
                chkG3_Acs.Checked = .IsFaxCapability
                chkComm_Acs.Checked = .IsOverseas
                chkCheck_Acs.Checked = .IsCheck
                ' The two flags are checked in order, so when both are true only the V34 button is
                ' set here.
                If .IsV34ModemOFF Then
                    rdoV34_Acs.Checked = True
                ElseIf .IsEcmOFF Then
                    rdoECM_Acs.Checked = True
                Else
                    rdoNoSetting_Acs.Checked = True
                End If
                cmbLine.SelectedValue = .CommLine.CommLine
            End With
            ' Called directly because CheckedChanged fires only when the value actually changes,
            ' so reloading an unchanged chkG3_Acs state would otherwise leave the enabled states
            ' as they were.
            Call SetControlEnabled()
        End Sub


        Public Sub GUIToObject(ByRef objFaxMode As CFaxMode,
        ByRef objFaxCommonMode As CFaxCommonMode)

            With objFaxMode
                .PhoneNumber = txtNumber.Text
            End With

            With objFaxCommonMode
                .IsFaxCapability = chkG3_Acs.Checked

                ' When fax capability is off, the secondary options are left untouched, so values
                ' loaded earlier survive even though their controls were disabled.
                If .IsFaxCapability Then
                    .IsOverseas = chkComm_Acs.Checked
                    .IsV34ModemOFF = rdoV34_Acs.Checked
                    .IsEcmOFF = rdoECM_Acs.Checked
                    .IsCheck = chkCheck_Acs.Checked
                    ' The selected value is written even when cmbLine is hidden because fax2nd
                    ' support is off.
                    .CommLine.CommLine = CStr(cmbLine.SelectedValue)
                End If
            End With

        End Sub
        Public Sub InitControl(ByVal objDefine As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Address.Parameter.Abbr.CFaxMode, ByRef objLabelNecessary As Label, ByRef objToolTip As ToolTip, ByVal blnSupportFax2nd As Boolean)

            'Label　必須
            Call txtNumber.InitControl(objDefine.PhoneNumber, PsaInputText.ControlType.FaxNumber, lblNumber_Acs, objLabelNecessary, objToolTip)
            Call CCheckBox.InitControl(chkG3_Acs, objToolTip)
            Call CCheckBox.InitControl(chkComm_Acs, objToolTip)
            Call CCheckBox.InitControl(chkCheck_Acs, objToolTip)
            Call CRadioButton.InitControl(rdoNoSetting_Acs, objToolTip)
            Call CRadioButton.InitControl(rdoV34_Acs, objToolTip)
            Call CRadioButton.InitControl(rdoECM_Acs, objToolTip)
            ' Labels and tooltips are set up here, and cmbLine then gets its items from CAbbr so
            ' line values can be matched later.
            Call CComboBox.InitControl(Nothing, cmbLine, lblLine_Acs, objToolTip)
            Call CFormUtility.SetComboBoxItem(cmbLine, CAbbr.GetComLineItemList())
            ' The line label and combo box are shown or hidden together.
            lblLine_Acs.Visible = blnSupportFax2nd
            cmbLine.Visible = blnSupportFax2nd

        End Sub

#End Region

#Region "EventHandler"
        Private Sub chkG3_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkG3_Acs.CheckedChanged
            Call SetControlEnabled()
        End Sub

#End Region

#Region "Private member function"
        Private Sub myInit()

        End Sub
        ''' <summary>
        ''' chkG3_Acs drives the enabled state of every dependent control, matching which fields
        ''' GUIToObject saves.
        ''' </summary>
        Private Sub SetControlEnabled()
            Dim blnState As Boolean = chkG3_Acs.Checked
            chkComm_Acs.Enabled = blnState
            chkCheck_Acs.Enabled = blnState
            grpV34ECM.Enabled = blnState
            lblLine_Acs.Enabled = blnState
            cmbLine.Enabled = blnState
        End Sub
#End Region


    End Class
End Namespace
