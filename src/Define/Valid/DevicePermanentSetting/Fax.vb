' Validates a device's permanent fax settings against a matching definition object, one field at a
' time. Valids first empties the shared Validater.ErrorLists. It then passes each value on the
' CPermanentFax, with its counterpart on the CFax definition, to the inherited chkDefineItem, and
' calls setErrorItem with a Fixed.FAX key whenever that check returns False. A failure does not
' stop the run, so one call can report many keys. The Boolean result comes from whether the shared
' list is empty at the end, so a caller wanting the failing items should read Validater.ErrorLists
' before Valids runs again and clears it.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Namespace Define.Valid.DevicePermanentSetting
''' <summary>
''' [機能名] Faxチェッククラス
''' </summary>
Public Class Fax
    Inherits Check.CommonCheck

#Region "field"

#End Region

#Region "Public Methods"
    ''' <summary>
    ''' [機能名]Faxデータチェック
    ''' </summary>
    ''' <param name="objCheckObject">チェック対象</param>
    ''' <param name="objDefObject">定義情報</param>
    ''' <returns>
    ''' <para>True:　適正値</para>
    ''' <para>False:　不適正値</para>
    ''' </returns>
    ''' <remarks>エラー項目はsetErrorItemで送る</remarks>
    Public Shared Function Valids(ByVal objCheckObject As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.CPermanentFax, ByVal objDefObject As Objects.DevicePermanentSetting.CFax) As Boolean
        '２重呼び出しのためクリア
        Validater.ErrorLists.Clear()

        '------ CFaxID ------
        With objCheckObject.FaxID
            ' Every check has the same shape: the value from the object under test comes first and
            ' the definition for the same path second. The Fixed.FAX key names that path with
            ' underscores. Neither argument, nor any group reached through With, is tested for
            ' Nothing here, so each group must be present before Valids is called.
            If Not chkDefineItem(.ID, objDefObject.FaxID.ID) Then
                setErrorItem(Fixed.FAX.FaxID_ID)
            End If
            If Not chkDefineItem(.Name, objDefObject.FaxID.Name) Then
                setErrorItem(Fixed.FAX.FaxID_Name)
            End If
        End With

        '------ CInformation ------
        With objCheckObject.Information
            ' The Information group reports on its own keys, so a Tti failure and an Rti failure
            ' can both be reported from one call.
            If Not chkDefineItem(.Tti, objDefObject.Information.Tti) Then
                setErrorItem(Fixed.FAX.Information_Tti)
            End If
            If Not chkDefineItem(.Rti, objDefObject.Information.Rti) Then
                setErrorItem(Fixed.FAX.Information_Rti)
            End If
        End With

        '------ CCircuitParameter ------
        With objCheckObject.CircuitParameter
            ' Each If stands alone, with no ElseIf and no early Return. A bad DialType therefore
            ' still lets ReceiveType and every later item be checked and reported.
            If Not chkDefineItem(.DialType, objDefObject.CircuitParameter.DialType) Then
                setErrorItem(Fixed.FAX.CircuitParameter_DialType)
            End If
            If Not chkDefineItem(.ReceiveType, objDefObject.CircuitParameter.ReceiveType) Then
                setErrorItem(Fixed.FAX.CircuitParameter_ReceiveType)
            End If
            If Not chkDefineItem(.NumberOfReceive, objDefObject.CircuitParameter.NumberOfReceive) Then
                setErrorItem(Fixed.FAX.CircuitParameter_NumberOfReceive)
            End If
            If Not chkDefineItem(.NumberOfReDial, objDefObject.CircuitParameter.NumberOfReDial) Then
                setErrorItem(Fixed.FAX.CircuitParameter_NumberOfReDial)
            End If
            If Not chkDefineItem(.IntervalOfReDial, objDefObject.CircuitParameter.IntervalOfReDial) Then
                setErrorItem(Fixed.FAX.CircuitParameter_IntervalOfReDial)
            End If
            If Not chkDefineItem(.AutoCircuitChange, objDefObject.CircuitParameter.AutoCircuitChange) Then
                setErrorItem(Fixed.FAX.CircuitParameter_AutoCircuitChange)
            End If
            ' Inside this nested With, a leading dot resolves against
            ' objCheckObject.CircuitParameter.OuterTelephone. The definition side has no With of
            ' its own, so it is written out in full; when moving a check, keep both sides pointing
            ' at the same path.
            With .OuterTelephone
                If Not chkDefineItem(.Sound, objDefObject.CircuitParameter.OuterTelephone.Sound) Then
                    setErrorItem(Fixed.FAX.CircuitParameter_OuterTelephone_Sound)
                End If
                If Not chkDefineItem(.CallTime, objDefObject.CircuitParameter.OuterTelephone.CallTime) Then
                    setErrorItem(Fixed.FAX.CircuitParameter_OuterTelephone_CallTime)
                End If
            End With
            ' The With block has closed, so the leading dot here refers to
            ' objCheckObject.CircuitParameter again. AnsweringDevice sits beside OuterTelephone,
            ' not inside it.
            If Not chkDefineItem(.AnsweringDevice, objDefObject.CircuitParameter.AnsweringDevice) Then
                setErrorItem(Fixed.FAX.CircuitParameter_AnsweringDevice)
            End If
            ' The monitor-sound group in the main circuit parameters checks both Enable and
            ' Volume. Its key names carry the CircuitParameter_CircuitMonitorSound prefix to keep
            ' them apart from the multi-line keys further down.
            With .CircuitMonitorSound
                If Not chkDefineItem(.Enable, objDefObject.CircuitParameter.CircuitMonitorSound.Enable) Then
                    setErrorItem(Fixed.FAX.CircuitParameter_CircuitMonitorSound_Enable)
                End If
                If Not chkDefineItem(.Volume, objDefObject.CircuitParameter.CircuitMonitorSound.Volume) Then
                    setErrorItem(Fixed.FAX.CircuitParameter_CircuitMonitorSound_Volume)
                End If
            End With
        End With

        '------ CSendReceiveMode ------
        With objCheckObject.SendReceiveMode
            ' The send/receive group holds the most items, and each one reports under a
            ' SendReceiveMode_ key of its own.
            If Not chkDefineItem(.SendMode, objDefObject.SendReceiveMode.SendMode) Then
                setErrorItem(Fixed.FAX.SendReceiveMode_SendMode)
            End If
            If Not chkDefineItem(.ReceiveMode, objDefObject.SendReceiveMode.ReceiveMode) Then
                setErrorItem(Fixed.FAX.SendReceiveMode_ReceiveMode)
            End If
            If Not chkDefineItem(.OutputTray, objDefObject.SendReceiveMode.OutputTray) Then
                setErrorItem(Fixed.FAX.SendReceiveMode_OutputTray)
            End If
            If Not chkDefineItem(.PowerSave, objDefObject.SendReceiveMode.PowerSave) Then
                setErrorItem(Fixed.FAX.SendReceiveMode_PowerSave)
            End If
            If Not chkDefineItem(.InchPaper, objDefObject.SendReceiveMode.InchPaper) Then
                setErrorItem(Fixed.FAX.SendReceiveMode_InchPaper)
            End If
            With .PaperSelect
                ' The names differ here: the value under test is PaperSelect.Type, but the
                ' definition property is PaperSelect.TypeInfo and the key is
                ' SendReceiveMode_PaperSelect_Type. Renaming one side to match the other would
                ' mean changing the definition class.
                If Not chkDefineItem(.Type, objDefObject.SendReceiveMode.PaperSelect.TypeInfo) Then
                    setErrorItem(Fixed.FAX.SendReceiveMode_PaperSelect_Type)
                End If
                If Not chkDefineItem(.SizeCode, objDefObject.SendReceiveMode.PaperSelect.SizeCode) Then
                    setErrorItem(Fixed.FAX.SendReceiveMode_PaperSelect_SizeCode)
                End If
            End With
            If Not chkDefineItem(.MinimumMagnification, objDefObject.SendReceiveMode.MinimumMagnification) Then
                setErrorItem(Fixed.FAX.SendReceiveMode_MinimumMagnification)
            End If
            If Not chkDefineItem(.PageSplit, objDefObject.SendReceiveMode.PageSplit) Then
                setErrorItem(Fixed.FAX.SendReceiveMode_PageSplit)
            End If
            If Not chkDefineItem(.FeedTray, objDefObject.SendReceiveMode.FeedTray) Then
                setErrorItem(Fixed.FAX.SendReceiveMode_FeedTray)
            End If
            If Not chkDefineItem(.DeleteAfterPolling, objDefObject.SendReceiveMode.DeleteAfterPolling) Then
                setErrorItem(Fixed.FAX.SendReceiveMode_DeleteAfterPolling)
            End If
            If Not chkDefineItem(.Copies, objDefObject.SendReceiveMode.Copies) Then
                setErrorItem(Fixed.FAX.SendReceiveMode_Copies)
            End If
            If Not chkDefineItem(.Refuse, objDefObject.SendReceiveMode.Refuse) Then
                setErrorItem(Fixed.FAX.SendReceiveMode_Refuse)
            End If
            If Not chkDefineItem(.DuplexPrint, objDefObject.SendReceiveMode.DuplexPrint) Then
                setErrorItem(Fixed.FAX.SendReceiveMode_DuplexPrint)
            End If
            With .BoxError
                ' The box-error pair is checked as two separate items, so either Over4Digit or
                ' UnregisteredBox can fail alone.
                If Not chkDefineItem(.Over4Digit, objDefObject.SendReceiveMode.BoxError.Over4Digit) Then
                    setErrorItem(Fixed.FAX.SendReceiveMode_BoxError_Over4Digit)
                End If
                If Not chkDefineItem(.UnregisteredBox, objDefObject.SendReceiveMode.BoxError.UnregisteredBox) Then
                    setErrorItem(Fixed.FAX.SendReceiveMode_BoxError_UnregisteredBox)
                End If
            End With
            If Not chkDefineItem(.AddressCheckDisplay, objDefObject.SendReceiveMode.AddressCheckDisplay) Then
                setErrorItem(Fixed.FAX.SendReceiveMode_AddressCheckDisplay)
            End If
            If Not chkDefineItem(.ProhibitMultiSend, objDefObject.SendReceiveMode.ProhibitMultiSend) Then
                setErrorItem(Fixed.FAX.SendReceiveMode_ProhibitMultiSend)
            End If
        End With

        '------ CPbx ------
        With objCheckObject.Pbx
            ' The Pbx Enable flag and OutlineAccessCode are checked independently. The code is
            ' compared against its definition whether or not Enable passed.
            If Not chkDefineItem(.Enable, objDefObject.Pbx.Enable) Then
                setErrorItem(Fixed.FAX.Pbx_Enable)
            End If
            If Not chkDefineItem(.OutlineAccessCode, objDefObject.Pbx.OutlineAccessCode) Then
                setErrorItem(Fixed.FAX.Pbx_OutlineAccessCode)
            End If
        End With

        '------ CReport ------
        With objCheckObject.Report
            ' The report items are all checked one after another in this With block, and each
            ' reports under its own Report_ key.
            If Not chkDefineItem(.CommunicationList, objDefObject.Report.CommunicationList) Then
                setErrorItem(Fixed.FAX.Report_CommunicationList)
            End If
            If Not chkDefineItem(.Result, objDefObject.Report.Result) Then
                setErrorItem(Fixed.FAX.Report_Result)
            End If
            If Not chkDefineItem(.Sequential, objDefObject.Report.Sequential) Then
                setErrorItem(Fixed.FAX.Report_Sequential)
            End If
            If Not chkDefineItem(.TimerReserve, objDefObject.Report.TimerReserve) Then
                setErrorItem(Fixed.FAX.Report_TimerReserve)
            End If
            If Not chkDefineItem(.Confidential, objDefObject.Report.Confidential) Then
                setErrorItem(Fixed.FAX.Report_Confidential)
            End If
            If Not chkDefineItem(.Board, objDefObject.Report.Board) Then
                setErrorItem(Fixed.FAX.Report_Board)
            End If
            If Not chkDefineItem(.RelayResult, objDefObject.Report.RelayResult) Then
                setErrorItem(Fixed.FAX.Report_RelayResult)
            End If
            If Not chkDefineItem(.RelayAccept, objDefObject.Report.RelayAccept) Then
                setErrorItem(Fixed.FAX.Report_RelayAccept)
            End If
            If Not chkDefineItem(.PcFaxError, objDefObject.Report.PcFaxError) Then
                setErrorItem(Fixed.FAX.Report_PcFaxError)
            End If
            If Not chkDefineItem(.Broadcast, objDefObject.Report.Broadcast) Then
                setErrorItem(Fixed.FAX.Report_Broadcast)
            End If
            If Not chkDefineItem(.ShowSendResult, objDefObject.Report.ShowSendResult) Then
                setErrorItem(Fixed.FAX.Report_ShowSendResult)
            End If
        End With

        '------ CFaxPermanentFunction ------
        With objCheckObject.FunctionInfo
            ' objCheckObject.FunctionInfo and objDefObject.FunctionInfo share a name, but the keys
            ' use the prefix Function_ rather than FunctionInfo_.
            If Not chkDefineItem(.FCode, objDefObject.FunctionInfo.FCode) Then
                setErrorItem(Fixed.FAX.Function_FCode)
            End If
            If Not chkDefineItem(.NumberDisplay, objDefObject.FunctionInfo.NumberDisplay) Then
                setErrorItem(Fixed.FAX.Function_NumberDisplay)
            End If
            If Not chkDefineItem(.NameDisplay, objDefObject.FunctionInfo.NameDisplay) Then
                setErrorItem(Fixed.FAX.Function_NameDisplay)
            End If
            If Not chkDefineItem(.Bind, objDefObject.FunctionInfo.Bind) Then
                setErrorItem(Fixed.FAX.Function_Bind)
            End If
        End With

        '------ CForwarding ------
        With objCheckObject.Forwarding
            If Not chkDefineItem(.LineType, objDefObject.Forwarding.LineType) Then
                setErrorItem(Fixed.FAX.Forwarding_LineType)
            End If
            ' ToInfo on both objects reports under Forwarding_To, not Forwarding_ToInfo, so the
            ' key name cannot be built from the property name.
            If Not chkDefineItem(.ToInfo, objDefObject.Forwarding.ToInfo) Then
                setErrorItem(Fixed.FAX.Forwarding_To)
            End If
            If Not chkDefineItem(.Condition, objDefObject.Forwarding.Condition) Then
                setErrorItem(Fixed.FAX.Forwarding_Condition)
            End If
        End With

        '------ CDialIn ------
        With objCheckObject.DialIn
            ' The three dial-in numbers are checked even when Enable fails its own check, because
            ' nothing below depends on the Enable result.
            If Not chkDefineItem(.Enable, objDefObject.DialIn.Enable) Then
                setErrorItem(Fixed.FAX.DialIn_Enable)
            End If
            If Not chkDefineItem(.FaxNo, objDefObject.DialIn.FaxNo) Then
                setErrorItem(Fixed.FAX.DialIn_FaxNo)
            End If
            If Not chkDefineItem(.TelNo, objDefObject.DialIn.TelNo) Then
                setErrorItem(Fixed.FAX.DialIn_TelNo)
            End If
            If Not chkDefineItem(.PcFaxNo, objDefObject.DialIn.PcFaxNo) Then
                setErrorItem(Fixed.FAX.DialIn_PcFaxNo)
            End If
        End With

        '------ CRemoteOn ------
        With objCheckObject.RemoteOn
            ' Remote activation follows the same pattern: Enable and No are checked and reported
            ' separately.
            If Not chkDefineItem(.Enable, objDefObject.RemoteOn.Enable) Then
                setErrorItem(Fixed.FAX.RemoteOn_Enable)
            End If
            If Not chkDefineItem(.No, objDefObject.RemoteOn.No) Then
                setErrorItem(Fixed.FAX.RemoteOn_No)
            End If
        End With

        '------ CMemoryReceive ------
        With objCheckObject.MemoryReceive
            ' The memory-receive group has a single item, ReceiveOn, so at most one key comes from
            ' it.
            If Not chkDefineItem(.ReceiveOn, objDefObject.MemoryReceive.ReceiveOn) Then
                setErrorItem(Fixed.FAX.MemoryReceive_ReceiveOn)
            End If
        End With

        '------ CResend ------
        With objCheckObject.Resend
            ' The resend Enable flag and KeepTime are checked independently of each other.
            If Not chkDefineItem(.Enable, objDefObject.Resend.Enable) Then
                setErrorItem(Fixed.FAX.Resend_Enable)
            End If
            If Not chkDefineItem(.KeepTime, objDefObject.Resend.KeepTime) Then
                setErrorItem(Fixed.FAX.Resend_KeepTime)
            End If
        End With

        '------ CCloseReceive ------
        With objCheckObject.CloseReceive
            ' Password is checked against the definition in the same way as CloseOn, and a failure
            ' records only the key Fixed.FAX.CloseReceive_Password.
            If Not chkDefineItem(.CloseOn, objDefObject.CloseReceive.CloseOn) Then
                setErrorItem(Fixed.FAX.CloseReceive_CloseOn)
            End If
            If Not chkDefineItem(.Password, objDefObject.CloseReceive.Password) Then
                setErrorItem(Fixed.FAX.CloseReceive_Password)
            End If
        End With

        '------ CMultiLinesSetting ------
        With objCheckObject.MultiLinesSetting

            '------ CMultiLinesCircuitParameter ------
            With .CircuitParameter
                ' The multi-line circuit group checks DialType, NumberOfReceive and the
                ' monitor-sound Enable flag, fewer items than the main circuit group above. Its
                ' keys carry the MultiLinesSetting_ prefix so the two groups report apart.
                If Not chkDefineItem(.DialType, objDefObject.MultiLinesSetting.CircuitParameter.DialType) Then
                    setErrorItem(Fixed.FAX.MultiLinesSetting_CircuitParameter_DialType)
                End If
                If Not chkDefineItem(.NumberOfReceive, objDefObject.MultiLinesSetting.CircuitParameter.NumberOfReceive) Then
                    setErrorItem(Fixed.FAX.MultiLinesSetting_CircuitParameter_NumberOfReceive)
                End If
                With .CircuitMonitorSound
                    ' Only the Enable flag of the multi-line monitor sound appears here. Adding a
                    ' field to this group needs both a new check and a matching Fixed.FAX key.
                    If Not chkDefineItem(.Enable, objDefObject.MultiLinesSetting.CircuitParameter.CircuitMonitorSound.Enable) Then
                        setErrorItem(Fixed.FAX.MultiLinesSetting_CircuitParameter_CircuitMonitorSound_Enable)
                    End If
                End With
            End With

            '------ CMultiLinesFunction ------
            With .MultiLinesFunction
                ' The group under test is MultiLinesFunction, but the definition group is
                ' MultiLinesSetting.FunctionInfo and the key prefix is
                ' MultiLinesSetting_Function_. Three different names refer to the same set of
                ' settings.
                If Not chkDefineItem(.PcFaxSetting, objDefObject.MultiLinesSetting.FunctionInfo.PcFaxSetting) Then
                    setErrorItem(Fixed.FAX.MultiLinesSetting_Function_PcFaxSetting)
                End If
                If Not chkDefineItem(.NumberDisplay, objDefObject.MultiLinesSetting.FunctionInfo.NumberDisplay) Then
                    setErrorItem(Fixed.FAX.MultiLinesSetting_Function_NumberDisplay)
                End If
                If Not chkDefineItem(.NameDisplay, objDefObject.MultiLinesSetting.FunctionInfo.NameDisplay) Then
                    setErrorItem(Fixed.FAX.MultiLinesSetting_Function_NameDisplay)
                End If
            End With

            '------ CMultiLinesLineSetting ------
            With .LineSetting
                ' Line2Setting is the only item in the line-setting group, and it is the last
                ' field checked before the result is worked out.
                If Not chkDefineItem(.Line2Setting, objDefObject.MultiLinesSetting.LineSetting.Line2Setting) Then
                    setErrorItem(Fixed.FAX.MultiLinesSetting_LineSetting_Line2Setting)
                End If
            End With

        End With

        ' The result does not use the chkDefineItem return values directly; it reads the shared
        ' list that was cleared at the start. If a single item such as Report_Board fails and an
        ' entry reaches the list, Count is 1 and the function returns False. Anything else that
        ' adds to Validater.ErrorLists during the call has the same effect.
        If Validater.ErrorLists.Count > 0 Then
            Return False
        Else
            ' True is returned only when the list is still empty after every check has run. A
            ' caller receiving True has no error items to read.
            Return True
        End If
    End Function
#End Region
End Class
End Namespace
