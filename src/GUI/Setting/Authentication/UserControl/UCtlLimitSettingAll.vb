' Edits print-limit settings and a clear-counter flag for either a track setting (CTrackSetting)
' or a user setting (CAuthUserSetting), with an edit checkbox that gates whether changes apply.
' SetData loads current and original values plus mixed-state hints from CLimitSetting, and GetData
' writes the edits back and sets CLimitSetting's Execute flags. The edit checkbox drives
' SetEnabled, and the CheckedChanged handlers keep the total sub-control exclusive with the color
' and black-and-white ones. The shown code loads, reads, initializes and enables only ctlTotal;
' ctlColor and ctlBw are reachable through properties and the exclusivity handlers.
Imports System

Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.Parameter

Namespace GUI.Setting.Authentication.UserControl
    Public Class UCtlLimitSettingAll

#Region "Define"
#End Region

#Region "Property of Control"
        Public Property LabelLimitValue() As String
            Get
                Return Me.lblCurrentMaxValue.Text
            End Get
            Set(ByVal value As String)
                Me.lblCurrentMaxValue.Text = value
            End Set
        End Property
        Public Property LabelLimitSetting() As String
            Get
                Return Me.lblMaxValue.Text
            End Get
            Set(ByVal value As String)
                Me.lblMaxValue.Text = value
            End Set
        End Property
        Public Property LabelCounterValue() As String
            Get
                Return Me.lblCounterValue.Text
            End Get
            Set(ByVal value As String)
                Me.lblCounterValue.Text = value
            End Set
        End Property
        Public ReadOnly Property ControlTotalSetting() As UCtlLimitSetting
            Get
                Return Me.ctlTotal
            End Get
        End Property
        Public ReadOnly Property ControlColorSetting() As UCtlLimitSetting
            Get
                Return Me.ctlColor
            End Get
        End Property
        Public ReadOnly Property ControlBwSetting() As UCtlLimitSetting
            Get
                Return Me.ctlBw
            End Get
        End Property
#End Region

#Region "Method for Control"
        Public Overloads Sub SetData(ByVal objTrackSetting As CTrackSetting, ByVal objTrackCounter As CTrackCounter, ByVal blnClearCounter As Boolean, ByVal objTrackSettingOriginal As CTrackSetting, ByVal objLimitSetting As CLimitSetting)
            ' The sub-control gets the edited value, the counter, the shared limit state and the
            ' original value together, so it can show both the current and the original settings.
            Me.ctlTotal.SetData(objTrackSetting.TotalPrint.IsLimitOn, objTrackSetting.TotalPrint.Limit, objTrackCounter.TotalCounter, objLimitSetting.TotalLimit, objTrackSettingOriginal.TotalPrint.IsLimitOn, objTrackSettingOriginal.TotalPrint.Limit)

            ' An Indeterminate ClearCounterCheck keeps the box in the mixed state, and
            ' blnClearCounter is ignored in that case; otherwise the box shows blnClearCounter.
            If objLimitSetting.ClearCounterCheck.CheckState = CheckState.Indeterminate Then
                Me.chkClearCounter_Acs.CheckState = CheckState.Indeterminate
            Else
                Me.chkClearCounter_Acs.Checked = blnClearCounter
            End If

            ' When Equals is True, editing is forced on and the toggle is hidden; otherwise the
            ' user must tick the now-visible toggle before changes count.
            If objLimitSetting.Equals = True Then
                With Me.chkEdit_Acs
                    .CheckState = CheckState.Checked
                    .Visible = False
                End With
            Else
                With Me.chkEdit_Acs
                    .CheckState = CheckState.Unchecked
                    .Visible = True
                End With
            End If
            ' Setting CheckState above only raises CheckedChanged when the state actually changes,
            ' so this explicit call keeps ctlTotal's enabled state in step either way.
            Me.SetEnabled()
        End Sub

        ''' <summary>
        ''' Same flow as the track overload, but it reads a user setting and a user counter.
        ''' </summary>
        Public Overloads Sub SetData(ByVal objUserSetting As CAuthUserSetting, ByVal objUserCounter As CAuthCounter, ByVal blnClearCounter As Boolean, ByVal objUserSettingOriginal As CAuthUserSetting, ByVal objLimitSetting As CLimitSetting)
            Me.ctlTotal.SetData(objUserSetting.TotalPrint.IsLimitOn, objUserSetting.TotalPrint.Limit, objUserCounter.TotalCounter, objLimitSetting.TotalLimit, objUserSettingOriginal.TotalPrint.IsLimitOn, objUserSettingOriginal.TotalPrint.Limit)

            If objLimitSetting.ClearCounterCheck.CheckState = CheckState.Indeterminate Then
                Me.chkClearCounter_Acs.CheckState = CheckState.Indeterminate
            Else
                Me.chkClearCounter_Acs.Checked = blnClearCounter
            End If

            If objLimitSetting.Equals = True Then
                With Me.chkEdit_Acs
                    .CheckState = CheckState.Checked
                    .Visible = False
                End With
            Else
                With Me.chkEdit_Acs
                    .CheckState = CheckState.Unchecked
                    .Visible = True
                End With
            End If
            Me.SetEnabled()
        End Sub

        Public Overloads Sub GetData(ByRef objTrackSetting As CTrackSetting, ByRef blnClearCounter As Boolean, ByRef objLimitSetting As CLimitSetting)

            ' Only a ticked edit box lets the sub-control write values back through ByRef;
            ' otherwise the limit flags are cleared and the limit step is marked not to run.
            If Me.chkEdit_Acs.CheckState = CheckState.Checked Then
                With objTrackSetting
                    Me.ctlTotal.GetData(.TotalPrint.IsLimitOn, .TotalPrint.Limit, objLimitSetting.TotalLimit)
                End With

                objLimitSetting.ExecuteLimitSetting = True
            Else
                With objTrackSetting
                    .TotalPrint.IsLimitOn = False
                    .ColorPrint.IsLimitOn = False
                    .BwPrint.IsLimitOn = False
                End With

                objLimitSetting.ExecuteLimitSetting = False
            End If

            With Me.chkClearCounter_Acs
                ' WinForms reports Checked as True for Indeterminate as well, so
                ' ExecuteCounterSetting, not blnClearCounter, tells whether a counter change was
                ' actually chosen.
                objLimitSetting.ClearCounterCheck.CheckState = .CheckState
                blnClearCounter = .Checked

                If .CheckState = CheckState.Indeterminate Then
                    objLimitSetting.ExecuteCounterSetting = False
                Else
                    objLimitSetting.ExecuteCounterSetting = True
                End If
            End With

        End Sub

        ''' <summary>
        ''' Mirrors the track overload, but when editing is off it clears only TotalPrint.IsLimitOn.
        ''' </summary>
        Public Overloads Sub GetData(ByRef objUserSetting As CAuthUserSetting, ByRef blnClearCounter As Boolean, ByRef objLimitSetting As CLimitSetting)

            If Me.chkEdit_Acs.CheckState = CheckState.Checked Then
                With objUserSetting
                    Me.ctlTotal.GetData(.TotalPrint.IsLimitOn, .TotalPrint.Limit, objLimitSetting.TotalLimit)
                End With

                objLimitSetting.ExecuteLimitSetting = True
            Else
                With objUserSetting
                    .TotalPrint.IsLimitOn = False
                End With

                objLimitSetting.ExecuteLimitSetting = False
            End If

            With Me.chkClearCounter_Acs
                objLimitSetting.ClearCounterCheck.CheckState = .CheckState
                blnClearCounter = .Checked

                If .CheckState = CheckState.Indeterminate Then
                    objLimitSetting.ExecuteCounterSetting = False
                Else
                    objLimitSetting.ExecuteCounterSetting = True
                End If
            End With

        End Sub

        Private Sub ctlTotal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlTotal.CheckedChanged
            ' The handler acts only when the flag turns on, so the DoSetting = False writes below
            ' cannot start a chain of changes back through these handlers.
            If Me.ctlTotal.DoSetting = True Then
                'トータルが設定するになった場合、他を設定しないに変更
                Me.ctlColor.DoSetting = False
                Me.ctlBw.DoSetting = False
            End If
        End Sub

        ''' <summary>
        ''' The color limit and the total limit are exclusive, so enabling color switches the total
        ''' limit off.
        ''' </summary>
        Private Sub ctlColor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlColor.CheckedChanged
            If Me.ctlColor.DoSetting = True Then
                'カラーが設定するになった場合、トータルを設定しないに変更
                Me.ctlTotal.DoSetting = False
            End If
        End Sub

        ''' <summary>
        ''' Black-and-white works like color: enabling it switches the total limit off.
        ''' </summary>
        Private Sub ctlBw_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlBw.CheckedChanged
            If Me.ctlBw.DoSetting = True Then
                'ブラックが設定するになった場合、トータルを設定しないに変更
                Me.ctlTotal.DoSetting = False
            End If
        End Sub

        ''' <summary>
        ''' Passes the defined total limit and the shared tooltip to the total sub-control.
        ''' </summary>
        Public Overloads Sub InitControl(ByVal objDefine As Define.Objects.Auth.CTrackSetting, ByRef objToolTip As System.Windows.Forms.ToolTip)
            Me.ctlTotal.InitControl(objDefine.TotalPrint.Limit, objToolTip)
        End Sub

        Public Overloads Sub InitControl(ByVal objDefine As Define.Objects.Auth.CAuthUserSetting, ByRef objToolTip As System.Windows.Forms.ToolTip)
            Me.ctlTotal.InitControl(objDefine.TotalPrint.Limit, objToolTip)
        End Sub
#End Region

#Region "Evnet for Control"
        Private Sub chkEdit_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEdit_Acs.CheckedChanged
            Me.SetEnabled()
        End Sub
#End Region

#Region "Private Methods for Control"
        ''' <summary>
        ''' An Indeterminate edit box matches neither case and keeps the default False, so ctlTotal
        ''' stays disabled.
        ''' </summary>
        Private Sub SetEnabled()
            Dim blnEnabled As Boolean = False
            Select Case Me.chkEdit_Acs.CheckState
                Case CheckState.Checked
                    blnEnabled = True
                Case CheckState.Unchecked
                    blnEnabled = False
            End Select
            Me.ctlTotal.Enabled = blnEnabled
        End Sub
#End Region

#Region "For Nullable Checking"
        ''' <summary>
        ''' トラック設定情報が存在しない場合、Check=IsLimitOn(False)を設定
        ''' </summary>
        ''' <param name="objTrackSetting"></param>
        ''' <remarks></remarks>
        Public Sub CheckIndeterminate(ByRef objTrackSetting As CTrackSetting)
            ' A mixed-state total checkbox carries no definite choice, so when editing is on the
            ' flag is stored as False.
            If Me.chkEdit_Acs.CheckState = CheckState.Checked AndAlso Me.ctlTotal.chkSetting_Acs.CheckState = CheckState.Indeterminate Then
                objTrackSetting.TotalPrint.IsLimitOn = False
            End If
        End Sub

        ''' <summary>
        ''' 利用者情報が存在しない場合、Check=IsLimitOn(False)を設定
        ''' </summary>
        ''' <param name="objUserSetting"></param>
        ''' <remarks></remarks>
        Public Sub CheckIndeterminate(ByRef objUserSetting As CAuthUserSetting)
            If Me.chkEdit_Acs.CheckState = CheckState.Checked AndAlso Me.ctlTotal.chkSetting_Acs.CheckState = CheckState.Indeterminate Then
                objUserSetting.TotalPrint.IsLimitOn = False
            End If
        End Sub
#End Region

    End Class

End Namespace
