' A dialog that lets the user choose whether a counter clear applies to the selected items or to
' all items. That choice is read from and written back to the CResultCounterLimitSetting passed to
' the constructor. The constructor stores its arguments and sets up the form's style and message
' box. On Load, the setting's Target is copied into the two radio buttons. OK copies the radio
' state back into Target before closing with DialogResult.OK, while Cancel and Alt+F4 close with
' DialogResult.Cancel and leave Target as it was.
Imports System.Windows.Forms
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.DataObject

Namespace GUI.Setting.Authentication.Track

    Public Class FCounterClear
        Inherits System.Windows.Forms.Form

#Region "field"
        '----------------------------------------------------------------
        ' field
        '----------------------------------------------------------------

        Private myParameterInfo As CParameterInfo
        Private myDeviceInfo As CDevice
        Private myMessageBox As CMessageBox
        Private myResultCounterLimitSetting As CResultCounterLimitSetting

#End Region

#Region "contractor"
        '----------------------------------------------------------------
        ' contractor
        '----------------------------------------------------------------

        Public Sub New(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As CDevice, ByVal _ResultCounterLimitSetting As CResultCounterLimitSetting)
            ' inicialize of component
            InitializeComponent()

            ' This must follow InitializeComponent, because SetFormStyle is passed btnOK,
            ' btnCancel, ttpCounterClear and HelpProvider1, which that call creates.
            myInit(_ParameterInfo, _DeviceInfo, _ResultCounterLimitSetting)
        End Sub

#End Region

#Region "private method"
        '----------------------------------------------------------------
        ' private method
        '----------------------------------------------------------------

        Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As CDevice, ByVal _ResultCounterLimitSetting As CResultCounterLimitSetting)

            ' parameterの格納
            myParameterInfo = _ParameterInfo
            myDeviceInfo = _DeviceInfo
            ' resultの格納
            myResultCounterLimitSetting = _ResultCounterLimitSetting

            ' MessageBox
            myMessageBox = New CMessageBox(myParameterInfo.MessageBoxTitle)
            ' form style setting
            CFormUtility.SetFormStyle(Me, CFormUtility.FormSizeType.Size_400_240, btnOK, btnCancel, Nothing, ttpCounterClear, HelpProvider1, myParameterInfo.HelpFolderPath, True, False, True)

        End Sub

        ''' <summary>
        ''' Runs from the Load handler, so the radios show Target as it stands when the dialog first
        ''' opens.
        ''' </summary>
        Private Sub ObjectToGUI()

            With myResultCounterLimitSetting
                ' 設定した項目が無い場合.
                If myResultCounterLimitSetting.SelectedItemCount = 0 Then
                    rdoSelectClear_Acs.Enabled = False
                End If

                '設定対象
                Select Case .Target
                    Case CResultCounterLimitSetting.TargetType.SelectedItem
                        rdoSelectClear_Acs.Checked = True
                    Case CResultCounterLimitSetting.TargetType.AllItem
                        rdoAllClear_Acs.Checked = True
                End Select
            End With
        End Sub

        ''' <summary>
        ''' If neither radio is checked, Target keeps its previous value.
        ''' </summary>
        Private Sub GUIToObject()

            With myResultCounterLimitSetting
                ' 設定対象
                If rdoSelectClear_Acs.Checked = True Then
                    .Target = CResultCounterLimitSetting.TargetType.SelectedItem
                ElseIf rdoAllClear_Acs.Checked = True Then
                    .Target = CResultCounterLimitSetting.TargetType.AllItem
                End If
            End With
        End Sub

#End Region

#Region "event"
        '----------------------------------------------------------------
        ' event
        '----------------------------------------------------------------

        Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
            ' Set GUI input data to object.
            GUIToObject()
            ' Target is written before DialogResult is set. Setting DialogResult closes the modal
            ' dialog, so the caller reads the updated Target once ShowDialog returns OK.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End Sub

        Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
            ' GUIToObject is not called, so any radio change is discarded on Cancel.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Sub

        Private Sub FCounterClear_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ObjectToGUI()
        End Sub

        ''' <summary>
        ''' When the form gets this key, Alt+F4 is routed through the Cancel button, so it ends with
        ''' the same Cancel result.
        ''' </summary>
        Private Sub FCounterClear_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
            ' Alt + F4
            If e.Alt = True AndAlso e.KeyCode = Keys.F4 Then
                ' Click 'Cancel' button
                btnCancel.PerformClick()
            End If
        End Sub

        ''' <summary>
        ''' Opens help for this form through HelpProvider1, which SetFormStyle set up with the
        ''' HelpFolderPath from the parameters.
        ''' </summary>
        Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
            CFormUtility.DoShowHelp(Me, HelpProvider1)
        End Sub

#End Region

    End Class
End Namespace
