' Edits an original paper size setting in one of three modes: automatic, a standard size chosen
' from a list with a feed direction, or custom X and Y dimensions. SetData loads a COriginalSize
' into the radio buttons, the size list and two dimension subcontrols, and GetData writes the
' current choice back into such an object. GetText builds a localized summary, and GetValue builds
' a comma-separated value string, both from the live control state. User changes to the radios,
' the list or either dimension raise DataChanged. SizeChange reads myProgramKey, so SetData has to
' have stored it before the standard radio or the list can change.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Define
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant.Fixed

Namespace GUI.Setting.Address.UserControl
    Public Class UCtlDetailSize

#Region "Enum"
        ''' <summary>
        ''' Only SetEnabled uses these modes, to choose which of the three mode radios ends up
        ''' checked.
        ''' </summary>
        Private Enum DefOriginalSize
            ModeAuto = 0
            ModeStandard = 1
            ModeCustom = 2
        End Enum
#End Region

#Region "Event"
        Public Event DataChanged(ByVal sender As Object)
#End Region

#Region "Member"
        Private mySizeArray As System.Collections.ArrayList
        ''' <summary>
        ''' These localized labels are loaded once in myInit and are only read by GetText and
        ''' GetFeedDerectionSelected.
        ''' </summary>
        Private myAuto As String
        Private myStandard As String
        Private myCustom As String
        Private mySEF As String
        Private myLEF As String
        Private myOriginalSize As COriginalSize
        ''' <summary>
        ''' This field and myProgramKey are kept from SetData, because InitList and GetLefSefEnabled
        ''' read them later.
        ''' </summary>
        Private myDeviceInfo As CDevice
        Private myProgramKey As DRADEVIO.bt.psa.v2.DataObject.Device.Address.CProgramKey
#End Region

#Region "Constructor"
        Public Sub New()
            InitializeComponent()
            myInit()
        End Sub
#End Region

#Region "Initilize"
        Private Sub myInit()
            ' Both panels fill the same area and overlap, so PanelChange shows at most one of them
            ' at a time.
            pnlStandard.Dock = DockStyle.Fill
            pnlCustom.Dock = DockStyle.Fill
            myAuto = CResource.GetResource("PaperSizeSettingAuto", "", "")
            myStandard = CResource.GetResource("PaperSizeSettingStandard", "", "")
            myCustom = CResource.GetResource("PaperSizeSettingCustom", "", "")
            mySEF = CResource.GetResource("PaperFeedDirectionSEF", "", "")
            myLEF = CResource.GetResource("PaperFeedDirectionLEF", "", "")
        End Sub
#End Region

#Region "Method"

        ''' <summary>
        ''' InitList runs first so that assigning SelectedValue can match an item in the freshly
        ''' bound list. Radio changes made here go through the CheckedChanged handlers, which is
        ''' also how the panel visibility gets set.
        ''' </summary>
        Public Sub SetData(ByVal objOriginalSize As COriginalSize, ByVal objDeviceInfo As CDevice, ByVal objProgramKey As DRADEVIO.bt.psa.v2.DataObject.Device.Address.CProgramKey)
            myOriginalSize = objOriginalSize
            myDeviceInfo = objDeviceInfo
            myProgramKey = objProgramKey
            InitList()
            With objOriginalSize
                If .IsAutoInfo Then
                    ' In automatic and standard modes, both dimensions are reset to "30", so
                    ' switching to custom later starts from that value.
                    ctlXSize.SetData("30")
                    ctlYSize.SetData("30")
                    SetEnabled(DefOriginalSize.ModeAuto)
                ElseIf Not .SizeCode = "Custom" Then
                    lstSize.SelectedValue = .SizeCode
                    Select Case .FeedDirection
                        Case "Lef"
                            rdoLef_Acs.Checked = True
                        Case "Sef"
                            rdoSef_Acs.Checked = True
                    End Select
                    ' SizeChange runs after the stored direction is applied, so a size that allows
                    ' only one direction overrides it. For example, under the Full group, A3
                    ' forces SEF even if "Lef" was stored.
                    SizeChange()
                    ctlXSize.SetData("30")
                    ctlYSize.SetData("30")
                    SetEnabled(DefOriginalSize.ModeStandard)
                Else
                    ctlXSize.SetData(.Dimension.X)
                    ctlYSize.SetData(.Dimension.Y)
                    SetEnabled(DefOriginalSize.ModeCustom)
                End If
            End With
            ' Only the Light send group hides the custom radio. Any other group leaves it visible.
            Select Case objProgramKey.WhatIsMySendGroup
                Case CEnumDefine.SendGroupType.Light
                    rdoCustom_Acs.Visible = False
            End Select
            ' The list handler is attached only after binding and selection, so loading the data
            ' does not raise DataChanged from the list.
            AddHandler lstSize.SelectedValueChanged, AddressOf lstSize_SelectedValueChanged
        End Sub

        ''' <summary>
        ''' In automatic mode only IsAutoInfo is written, and SizeCode, FeedDirection and Dimension
        ''' keep whatever values they had.
        ''' </summary>
        Public Sub GetData(ByRef objOriginalSize As COriginalSize)
            With objOriginalSize
                .IsAutoInfo = rdoAuto_Acs.Checked
                If Not rdoAuto_Acs.Checked Then
                    If rdoStandard_Acs.Checked Then
                        .SizeCode = CType(lstSize.SelectedValue, String)
                        If rdoLef_Acs.Checked Then
                            .FeedDirection = "Lef"
                        Else
                            ' "Sef" is written whenever LEF is not checked, including when neither
                            ' direction radio is checked.
                            .FeedDirection = "Sef"
                        End If
                    Else
                        .SizeCode = "Custom"
                        ctlXSize.GetData(.Dimension.X)
                        ctlYSize.GetData(.Dimension.Y)
                    End If
                End If
            End With
        End Sub

        ''' <summary>
        ''' All three radios are set explicitly, so a mode is left checked even if the radios are
        ''' not grouped together.
        ''' </summary>
        Private Sub SetEnabled(ByVal objSizeMode As DefOriginalSize)
            Select Case objSizeMode
                Case DefOriginalSize.ModeAuto
                    rdoAuto_Acs.Checked = True
                    rdoStandard_Acs.Checked = False
                    rdoCustom_Acs.Checked = False
                Case DefOriginalSize.ModeStandard
                    rdoAuto_Acs.Checked = False
                    rdoStandard_Acs.Checked = True
                    rdoCustom_Acs.Checked = False
                Case DefOriginalSize.ModeCustom
                    rdoAuto_Acs.Checked = False
                    rdoStandard_Acs.Checked = False
                    rdoCustom_Acs.Checked = True
            End Select
        End Sub

        ''' <summary>
        ''' In automatic mode both panels are hidden.
        ''' </summary>
        Private Sub PanelChange()
            pnlStandard.Visible = rdoStandard_Acs.Checked
            pnlCustom.Visible = rdoCustom_Acs.Checked
        End Sub


        ''' <summary>
        ''' This returns the localized label, unlike DerectionSelectedValue, which returns the
        ''' stored code. It returns an empty string when neither direction is checked.
        ''' </summary>
        Private Function GetFeedDerectionSelected() As String
            If rdoSef_Acs.Checked Then Return mySEF
            If rdoLef_Acs.Checked Then Return myLEF
            Return ""
        End Function

        ''' <summary>
        ''' The standard summary reads as the standard label, then " ( ", the list's display text,
        ''' ", ", the direction label, then " )". The custom summary puts the Y text before the X
        ''' text. If no mode radio is checked, the result is an empty string.
        ''' </summary>
        Public Function GetText() As String
            Dim strResult As String = ""
            If rdoAuto_Acs.Checked Then Return myAuto
            If rdoStandard_Acs.Checked Then
                Return myStandard & " ( " & lstSize.Text & ", " & GetFeedDerectionSelected() & " )"
            End If
            If rdoCustom_Acs.Checked Then
                Return myCustom & " ( " & ctlYSize.GetText & ", " & ctlXSize.GetText & " )"
            End If
            Return strResult
        End Function

        ''' <summary>
        ''' The result depends only on the arguments, except that dimension formatting is delegated
        ''' to ctlXSize and ctlYSize. For example, (True, …) gives "True", (False, "A4", "Lef", …)
        ''' gives "A4,Lef", and (False, "Custom", …, x, y) gives "Custom," followed by the two
        ''' formatted dimensions.
        ''' </summary>
        Public Function CreateValueList(ByVal _Checked As Boolean, ByVal _SizeCode As String, ByVal _FeedDirection As String _
                                        , ByVal _X As String, ByVal _Y As String) As String
            If _Checked Then Return CStr(_Checked)
            If Not _SizeCode = "Custom" Then
                Return _SizeCode & "," & _FeedDirection
            End If
            Return _SizeCode & "," & ctlXSize.CreateValueList(_X) & "," & ctlYSize.CreateValueList(_Y)
        End Function

        ''' <summary>
        ''' This returns the same "Sef" and "Lef" codes that SetData reads and GetData writes, not
        ''' the localized labels.
        ''' </summary>
        Private Function DerectionSelectedValue() As String
            If rdoSef_Acs.Checked Then Return "Sef"
            If rdoLef_Acs.Checked Then Return "Lef"
            Return ""
        End Function

        ''' <summary>
        ''' In automatic mode the list value is still read, but CreateValueList returns "True"
        ''' before using it.
        ''' </summary>
        Public Function GetValue() As String
            Dim _SizeCode As String
            If rdoCustom_Acs.Checked Then
                _SizeCode = "Custom"
            Else
                _SizeCode = CType(lstSize.SelectedValue, String)
            End If
            Return CreateValueList(rdoAuto_Acs.Checked, _SizeCode, DerectionSelectedValue(), ctlXSize.GetValue, ctlYSize.GetValue)
        End Function

        ''' <summary>
        ''' The DisplayMember and ValueMember strings name properties on the items returned by
        ''' GetPaperSizeItemList, so SelectedValue yields the size code that SetData and GetData
        ''' use.
        ''' </summary>
        Private Sub InitList()
            With Me.lstSize
                .DataSource = CProgramKey.GetPaperSizeItemList(myDeviceInfo, myProgramKey)
                .DisplayMember = "DisplayMember"
                .ValueMember = "ValueMember"
            End With
        End Sub

#End Region

#Region "Control Event"
        Private Sub rdoAuto_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoAuto_Acs.CheckedChanged
            PanelChange()
            RaiseEvent DataChanged(Me)
        End Sub

        ''' <summary>
        ''' This fires both when the radio is checked and when it is unchecked. Rerunning SizeChange
        ''' keeps the direction radios in line with the current list selection whenever standard
        ''' mode is entered.
        ''' </summary>
        Private Sub rdoStandard_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoStandard_Acs.CheckedChanged
            PanelChange()
            SizeChange()
            RaiseEvent DataChanged(Me)
        End Sub
        Private Sub rdoCustom_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoCustom_Acs.CheckedChanged
            PanelChange()
            RaiseEvent DataChanged(Me)
        End Sub

        ''' <summary>
        ''' The handler detaches itself while SizeChange runs, so any selection change made
        ''' meanwhile cannot re-enter it. DataChanged is then raised once.
        ''' </summary>
        Private Sub lstSize_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            RemoveHandler lstSize.SelectedValueChanged, AddressOf lstSize_SelectedValueChanged
            SizeChange()
            AddHandler lstSize.SelectedValueChanged, AddressOf lstSize_SelectedValueChanged
            RaiseEvent DataChanged(Me)
        End Sub

        Private Sub rdoLef_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoLef_Acs.CheckedChanged
            RaiseEvent DataChanged(Me)
        End Sub
        Private Sub rdoSef_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSef_Acs.CheckedChanged
            RaiseEvent DataChanged(Me)
        End Sub

        Private Sub ctlXSize_DataChanged(ByVal sender As Object) Handles ctlXSize.DataChanged
            RaiseEvent DataChanged(Me)
        End Sub
        Private Sub ctlYSize_DataChanged(ByVal sender As Object) Handles ctlYSize.DataChanged
            RaiseEvent DataChanged(Me)
        End Sub

#End Region

#Region "Private Method"
        ''' <summary>
        ''' The direction handlers are removed while the enabled state and checks are adjusted, so a
        ''' forced check does not raise DataChanged from the direction radios. When both directions
        ''' are allowed, the current checks are left unchanged.
        ''' </summary>
        Private Sub SizeChange()
            Dim blnLefEnabled As Boolean
            Dim blnSefEnabled As Boolean
            GetLefSefEnabled(CType(lstSize.SelectedValue, String), blnLefEnabled, blnSefEnabled)
            RemoveHandler rdoLef_Acs.CheckedChanged, AddressOf rdoLef_Acs_CheckedChanged
            RemoveHandler rdoSef_Acs.CheckedChanged, AddressOf rdoSef_Acs_CheckedChanged
            rdoLef_Acs.Enabled = blnLefEnabled
            rdoSef_Acs.Enabled = blnSefEnabled
            ' If only LEF is allowed, it is forced on. For example, when the flags are (True,
            ' False), LEF is checked and SEF is cleared.
            If rdoLef_Acs.Enabled AndAlso Not rdoSef_Acs.Enabled Then
                rdoLef_Acs.Checked = True
                rdoSef_Acs.Checked = False
            End If
            ' If only SEF is allowed, it is forced on. For example, under the Full group, "B4"
            ' gives (False, True), so SEF becomes checked.
            If rdoSef_Acs.Enabled AndAlso Not rdoLef_Acs.Enabled Then
                rdoLef_Acs.Checked = False
                rdoSef_Acs.Checked = True
            End If
            AddHandler rdoLef_Acs.CheckedChanged, AddressOf rdoLef_Acs_CheckedChanged
            AddHandler rdoSef_Acs.CheckedChanged, AddressOf rdoSef_Acs_CheckedChanged
        End Sub
#End Region

#Region "Define"
        ''' <summary>
        ''' The X and Y limits come from Dimension2 of the define item, and the detail labels'
        ''' current text is handed to the subcontrols.
        ''' </summary>
        Public Sub InitControl(ByVal objDefineItem As Define.Objects.Address.Parameter.ProgramKey.COriginalSize, ByVal enmUnitType As CEnumDefine.UnitType, ByVal enmNumericType As CEnumDefine.NumericType)
            ctlXSize.InitControl(objDefineItem.Dimension2.X, "PaperFeedDimensionX", enmUnitType, lblXDetail.Text, enmNumericType)
            ctlYSize.InitControl(objDefineItem.Dimension2.Y, "PaperFeedDimensionY", enmUnitType, lblYDetail.Text, enmNumericType)
            Dim strBasePath As String = ".GUI.Setting.Address.ProgramKey.Detail.FScanSetting.pnlMain.pnlSetting.ctlSize.pnlCustom.lblDetailCustom."
            ' Only the metric unit type gets the "mm" unit label. Every other unit type gets
            ' "inch".
            Select Case enmUnitType
                Case CEnumDefine.UnitType.MET
                    lblDetailCustom.Text = CResource.GetResource(strBasePath + "mm", "", "")
                Case Else
                    lblDetailCustom.Text = CResource.GetResource(strBasePath + "inch", "", "")
            End Select
        End Sub

        ''' <summary>
        ''' The method expects Validater.ErrorLists to hold at least one entry, because it reads
        ''' index 0. It focuses the control for the first error's key and focuses nothing for a key
        ''' not listed here.
        ''' </summary>
        Public Sub SetFocusErrorControl()
            Select Case CType(Validater.ErrorLists(0), ErrorListItem).ErrorItem_PROGRAM_KEY
                Case PROGRAM_KEY.ScanConfiguration_OriginalSize_AutoInfo
                    Me.pnlHeader.Focus()
                Case PROGRAM_KEY.ScanConfiguration_OriginalSize_SizeCode
                    Me.lstSize.Focus()
                Case PROGRAM_KEY.ScanConfiguration_OriginalSize_Dimension_X
                    Me.ctlXSize.Focus()
                Case PROGRAM_KEY.ScanConfiguration_OriginalSize_Dimension_Y
                    Me.ctlYSize.Focus()
                Case PROGRAM_KEY.ScanConfiguration_OriginalSize_FeedDirection
                    Me.grpOrientation.Focus()
            End Select
        End Sub


#End Region
        ''' <summary>
        ''' Sef/Neff対応 2012/09/11
        ''' </summary>
        Private Sub GetLefSefEnabled(ByVal strSizeCode As String, ByRef blnLefEnabled As Boolean, ByRef blnSefEnabled As Boolean)
            ' Both directions start enabled. Only the Full and Light send groups restrict them, so
            ' any other group, or a size code not listed, keeps both directions available.
            blnLefEnabled = True
            blnSefEnabled = True
            Select Case myProgramKey.WhatIsMySendGroup
                Case CEnumDefine.SendGroupType.Full
                    ' Under the Full group, the listed sizes only ever disable LEF, so SEF stays
                    ' selectable for every size.
                    Select Case strSizeCode
                        Case "A3"
                            blnLefEnabled = False
                        Case "B4"
                            blnLefEnabled = False
                        Case "B6"
                            blnLefEnabled = False
                        Case "A6"
                            blnLefEnabled = False
                        Case "In11x17"
                            blnLefEnabled = False
                        Case "In8_1_2x14"
                            blnLefEnabled = False
                        Case "8K_3"
                            blnLefEnabled = False
                        Case "Fls1"
                            blnLefEnabled = False
                        Case "Fls2"
                            blnLefEnabled = False
                        Case "Fls3"
                            blnLefEnabled = False
                        Case "Fls4"
                            blnLefEnabled = False
                        Case "Fls5"
                            blnLefEnabled = False
                        Case "Fls6"
                            blnLefEnabled = False
                        Case "JapanesePostCard"
                            blnLefEnabled = False
                    End Select
                ' The Light group disables LEF for a shorter set of sizes than Full.
                Case CEnumDefine.SendGroupType.Light
                    Select Case strSizeCode
                        Case "A3"
                            blnLefEnabled = False
                        Case "B4"
                            blnLefEnabled = False
                        ' A5 under the Light group is the only case that disables SEF, which
                        ' leaves LEF as the forced choice.
                        Case "A5"
                            blnSefEnabled = False
                        Case "B6"
                            blnLefEnabled = False
                        Case "A6"
                            blnLefEnabled = False
                        Case "In11x17"
                            blnLefEnabled = False
                        Case "In8_1_2x14"
                            blnLefEnabled = False
                    End Select
            End Select
        End Sub

    End Class
End Namespace
