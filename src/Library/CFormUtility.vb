' Gives Windows Forms dialogs one shared look and fills their visible text and tooltips from
' CResource lookups. SetFormStyle fixes a form's border, default buttons, size and help settings.
' It then walks the control tree twice: once to load text under keys built from the form's full
' type name plus each control's nested name path, and once to lay out header and footer controls
' by name. The menu helpers build keys the same way from item positions. The other methods clamp
' converted measurements into NumericUpDown ranges, bind list controls and place dialogs. Every
' method is Shared.
Imports System.Windows.Forms
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace Library
Public Class CFormUtility

#Region "Private Members"

    Private myStartupPath As String
    Private myHelpNameSpace As String

    ''' <summary>
    ''' SetFormStyle grows accept, cancel and back buttons shorter than this height to this height.
    ''' </summary>
    Private Const MINIMUM_BUTTON_HEIGHT As Integer = 26
    ''' <summary>
    ''' Besides sizing footer buttons, this is the threshold in SetLabelPosition: a button at or
    ''' below this height gets top-centred text. It is also reused as the Top of lblProcess.
    ''' </summary>
    Public Const DEFAULT_BUTTON_HEIGHT As Integer = 24
    Public Const DEFAULT_BUTTON_WIDTH As Integer = 108
    Public Const DEFAULT_HELP_HEIGHT As Integer = 20
    Public Const DEFAULT_HELP_WIDTH As Integer = 100
    Public Const DEFAULT_HELP_LEFT As Integer = 8
    ''' <summary>
    ''' SetFormStyle joins this to the help folder path when the HelpProvider has no namespace yet.
    ''' SetHelp assigns it with no folder.
    ''' </summary>
    Private Const HELP_FILE_NAME As String = "750Ph2Help.chm"

    ''' <summary>
    ''' Named values for the blnEnableMultiSelect argument of SetListViewStyle.
    ''' </summary>
    Public Const EnableMultiSelect As Boolean = True
    Public Const DisableMultiSelect As Boolean = False

#End Region

#Region "Set Form Style"

    ''' <summary>
    ''' Each member name gives the width and height in pixels that SetFormStyle's Select Case
    ''' applies.
    ''' </summary>
    Public Enum FormSizeType
        Size_760_550
        Size_600_440
        Size_480_360
        Size_400_240
        Size_400_180
    End Enum

    ''' <summary>
    ''' The order of steps matters here. Styling comes first, then resource text, then name-based
    ''' layout. A header or footer panel anywhere in the tree first forces a 600x440 size and
    ''' minimum. The requested size type is applied after that, and with bSetMinimumSize it also
    ''' replaces the minimum. Button heights are fixed last, so they override the alignment
    ''' SetLabelPosition gave.
    ''' </summary>
    Public Shared Sub SetFormStyle(ByVal frm As Form, ByVal objFormSizeType As FormSizeType, ByVal objAcceptButton As Button, ByVal objCancelButton As Button, ByVal objWizardBackButton As Button, ByVal objToolTip As ToolTip, ByVal objHelpProvider As HelpProvider, ByVal strHelpFolderPath As String, ByVal bCloseButtonEnabled As Boolean, Optional ByVal bShowInTaskBar As Boolean = False, Optional ByVal bSetMinimumSize As Boolean = True)

        Dim nHeight As Integer
        Dim nWidth As Integer

        With frm
            ' With scaling off, the fixed pixel sizes and positions set below are not rescaled by
            ' font or DPI.
            .AutoScaleMode = Windows.Forms.AutoScaleMode.None

            .StartPosition = FormStartPosition.CenterParent
            .KeyPreview = True
            .FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog

            ' With the close button on, only minimise is hidden. Otherwise the whole control box
            ' goes, which removes close, minimise and maximise together, and the size grip is
            ' hidden.
            If bCloseButtonEnabled Then
                .MinimizeBox = False
            Else
                .ControlBox = False
                .SizeGripStyle = Windows.Forms.SizeGripStyle.Hide
            End If

            .MaximizeBox = False
            .ShowInTaskbar = bShowInTaskBar
            .AcceptButton = objAcceptButton
            .CancelButton = objCancelButton

        End With

        SetResourceForm(frm, objToolTip)

        ' SetLabelPosition sets this flag ByRef and never resets it, so it has to start False.
        Dim bFoundPnlFooter As Boolean = False
        SetLabelPosition(frm.Controls, frm.Name, bFoundPnlFooter)

        If bFoundPnlFooter Then
            frm.Size = New System.Drawing.Size(600, 440)
            frm.MinimumSize = New System.Drawing.Size(600, 440)
        End If

        With frm

            Select Case objFormSizeType
                Case FormSizeType.Size_760_550
                    nWidth = 760
                    nHeight = 550
                Case FormSizeType.Size_600_440
                    nWidth = 600
                    nHeight = 440
                Case FormSizeType.Size_480_360
                    nWidth = 480
                    nHeight = 360
                Case FormSizeType.Size_400_240
                    nWidth = 400
                    nHeight = 240
                Case FormSizeType.Size_400_180
                    nWidth = 400
                    nHeight = 180
                ' Reached only by a value outside the enum, such as a cast integer. The form's
                ' current size is then kept.
                Case Else
                    nWidth = .Width
                    nHeight = .Height
            End Select

            .Size = New System.Drawing.Size(nWidth, nHeight)

            If bSetMinimumSize Then
                .MinimumSize = New System.Drawing.Size(nWidth, nHeight)
            End If

            .AutoScaleMode = Windows.Forms.AutoScaleMode.None

        End With


        ' An empty namespace becomes folder plus the default file. Any existing value is treated
        ' as a file name relative to the folder, so folder "Help" and namespace "a.chm" give
        ' "Help\a.chm".
        If Not (IsNothing(objHelpProvider)) Then
            With objHelpProvider
                If (.HelpNamespace = "") Then
                    .HelpNamespace = strHelpFolderPath & "\" & HELP_FILE_NAME
                Else
                    .HelpNamespace = strHelpFolderPath & "\" & .HelpNamespace
                End If

                ' Topic navigation makes F1 on the form open the topic named by the provider's
                ' keyword for it.
                .SetHelpNavigator(frm, HelpNavigator.Topic)

            End With
        End If

        ' Growing the button and moving it up by 2 keeps its bottom edge fixed. Top 12 and height
        ' 24 become top 10 and height 26, and the bottom stays at 36. The text is re-centred
        ' vertically, replacing the TopCenter that SetLabelPosition gave short buttons.
        If Not (IsNothing(objAcceptButton)) Then
            With objAcceptButton
                If .Height < MINIMUM_BUTTON_HEIGHT Then
                    .Top = .Top - 2
                    .Height = MINIMUM_BUTTON_HEIGHT
                    .TextAlign = Drawing.ContentAlignment.MiddleCenter
                End If
            End With
        End If

        If Not (IsNothing(objCancelButton)) Then
            With objCancelButton
                If .Height < MINIMUM_BUTTON_HEIGHT Then
                    .Top = .Top - 2
                    .Height = MINIMUM_BUTTON_HEIGHT
                    .TextAlign = Drawing.ContentAlignment.MiddleCenter
                End If
            End With
        End If

        If Not (IsNothing(objWizardBackButton)) Then
            With objWizardBackButton
                If .Height < MINIMUM_BUTTON_HEIGHT Then
                    .Top = .Top - 2
                    .Height = MINIMUM_BUTTON_HEIGHT
                    .TextAlign = Drawing.ContentAlignment.MiddleCenter
                End If
            End With
        End If

    End Sub

#End Region

#Region "Set Resource Text"

    ''' <summary>
    ''' The caption is looked up under the full type name, which includes the namespace. That same
    ''' name becomes the key prefix for every child control.
    ''' </summary>
    Private Shared Sub SetResourceForm(ByVal frm As Form, Optional ByVal objToolTip As ToolTip = Nothing)
        If (Not (Trim(frm.GetType.ToString) = "")) Then
            With frm
                .Text = CResource.GetResource(.GetType.ToString, "", "")
            End With
        End If

        SetResourceText(frm.GetType.ToString, frm.Controls, objToolTip)

    End Sub


    ''' <summary>
    ''' Recurses through the whole tree. The key prefix grows by each control's Name, so a button
    ''' inside pnlFooter on form App.FrmMain has the key "App.FrmMain.pnlFooter.btnOK". Containers
    ''' whose own text is not loaded, such as panels, still add their name to the path. Children get
    ''' the tooltip only when SetToolTip returned True; otherwise Nothing is passed down and
    ''' tooltips stop for that subtree.
    ''' </summary>
    Private Shared Sub SetResourceText(ByVal strNameSpace As String, ByVal objCtls As Control.ControlCollection, Optional ByVal objToolTip As ToolTip = Nothing)
        Dim objCtl As Control
        Dim strText As String
        Dim strTarget As String
        Dim bIsMultiLineTextBox As Boolean
        Dim bResult As Boolean

        For Each objCtl In objCtls
            If IsDispLabelControl(objCtl, bIsMultiLineTextBox) Then
                strTarget = GetResourceCodeByControl(strNameSpace, objCtl)
                ' The control's Tag and its current design-time text go along as the second and
                ' third arguments of the lookup.
                strText = CResource.GetResource(strTarget, CStr(objCtl.Tag), objCtl.Text)
                ' A WinForms TextBox breaks lines only on CR+LF, so resource text "a" LF "b"
                ' becomes "a" CR LF "b" before display.
                If bIsMultiLineTextBox Then
                    strText = strText.Replace(vbLf, vbCrLf)
                End If
                objCtl.Text = strText
            End If
            If Not (objToolTip Is Nothing) Then
                bResult = SetToolTip(strNameSpace, objCtl, objToolTip)
            Else
                bResult = False
            End If

            If bResult Then
                SetResourceText(strNameSpace & "." & objCtl.Name.ToString, objCtl.Controls, objToolTip)
            Else
                SetResourceText(strNameSpace & "." & objCtl.Name.ToString, objCtl.Controls, Nothing)
            End If

        Next
    End Sub

    ''' <summary>
    ''' Builds the key the same way as the recursion prefix, so a control's own key is also the
    ''' start of its children's keys.
    ''' </summary>
    Private Shared Function GetResourceCodeByControl(ByVal strNameSpace As String, ByVal objCtl As Control) As String
        Dim strTarget As String

        strTarget = strNameSpace & "." & objCtl.Name.ToString

        Return strTarget
    End Function

    ''' <summary>
    ''' Matches on the last segment of the runtime type name only. Subclasses with other names do
    ''' not match, while any class named Label in any namespace does. A multiline TextBox is changed
    ''' as a side effect: it becomes read-only and leaves the tab order. The ByRef flag then tells
    ''' the caller to convert line endings. A single-line TextBox is left untouched and its text is
    ''' not replaced.
    ''' </summary>
    Private Shared Function IsDispLabelControl(ByVal objCtl As Control, ByRef blnMultiLineTextBox As Boolean) As Boolean
        Dim strCtlType() As String
        Dim strControlNameType As String
        ' Splitting on dots and taking the upper bound gives the short name, so
        ' "System.Windows.Forms.CheckBox" gives "CheckBox".
        strCtlType = objCtl.GetType.ToString.Split("."c)
        blnMultiLineTextBox = False
        strControlNameType = strCtlType(UBound(strCtlType))

        If strControlNameType = "Label" Then
            Return True
        ElseIf strControlNameType = "CheckBox" Then
            Return True
        ElseIf strControlNameType = "RadioButton" Then
            Return True
        ElseIf strControlNameType = "Button" Then
            Return True
        ElseIf strControlNameType = "GroupBox" Then
            Return True
        ElseIf strControlNameType = "MenuItem" Then
            Return True
        ElseIf strControlNameType = "LinkLabel" Then
            Return True
        ElseIf strControlNameType = "TabPage" Then
            Return True
        ElseIf strControlNameType = "TextBox" Then
            Dim txtBox As TextBox
            txtBox = CType(objCtl, TextBox)
            If txtBox.Multiline = True Then
                txtBox.ReadOnly = True
                txtBox.TabStop = False
                blnMultiLineTextBox = True
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    '---------------------------------------------------------------
    '   ToolTip Function()
    '---------------------------------------------------------------
    Private Shared Function SetToolTip(ByVal strNameSpace As String, ByVal ctl As Control, ByVal objToolTip As ToolTip) As Boolean

        ' The result is what SetResourceText uses to decide whether child controls also receive
        ' the tooltip. In the code here it stays True.
        Dim bChildControlSet As Boolean = True

        If IsDispToolTip(ctl) Then
            Dim strControlName As String
            Dim strResourceSetting As String

            ' Tooltip keys add "_ToolTip" to the control's key, for example
            ' "App.FrmMain.btnOK_ToolTip". A blank or whitespace-only result leaves any existing
            ' tooltip as it is.
            strControlName = strNameSpace & "." & ctl.Name & "_ToolTip"

            strResourceSetting = Trim(CResource.GetResource(strControlName, "", ""))

            If Not (Trim(strResourceSetting) = "") Then
                objToolTip.SetToolTip(ctl, strResourceSetting)
            End If
        End If

        Return bChildControlSet

    End Function


    ''' <summary>
    ''' Only CheckBox, RadioButton, Button and LinkLabel qualify, matched by the short type name.
    ''' Label is rejected explicitly, the same as every other type.
    ''' </summary>
    Private Shared Function IsDispToolTip(ByVal objCtl As Control) As Boolean
        Dim strCtlType() As String
        Dim strControlNameType As String

        strCtlType = objCtl.GetType.ToString.Split("."c)
        strControlNameType = strCtlType(UBound(strCtlType))

        If strControlNameType = "Label" Then
            Return False
        ElseIf strControlNameType = "CheckBox" Then
            Return True
        ElseIf strControlNameType = "RadioButton" Then
            Return True
        ElseIf strControlNameType = "Button" Then
            Return True
        ElseIf strControlNameType = "LinkLabel" Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

#Region "Set Control Style"

    ''' <summary>
    ''' parentCtlName is the Name of the immediate parent; on the first call it is the form's name.
    ''' Footer buttons are moved only when they sit directly in pnlFooter. The fixed coordinates fit
    ''' a 600x440 form, with the footer at top 367 and 48 high, so its bottom is at 415.
    ''' </summary>
    Public Shared Sub SetLabelPosition(ByVal ctls As Control.ControlCollection, ByVal parentCtlName As String, ByRef bFoundPnlFooter As Boolean)
        For Each ctl As Control In ctls
            With ctl
                Select Case .Name
                    Case "lblTitle"
                        .Left = DEFAULT_HELP_LEFT
                        .Top = 12
                        .Width = 464
                        .Height = 28
                    Case "lblProcess"
                        .Left = 540
                        .Top = DEFAULT_BUTTON_HEIGHT
                        .Width = 40
                        .Height = 16
                        ' DirectCast requires lblProcess to really be a Label; any other type
                        ' throws InvalidCastException.
                        DirectCast(ctl, Label).TextAlign = Drawing.ContentAlignment.BottomCenter
                    Case "lblGuidunce"
                        .Left = 16
                        .Top = 338
                        .Height = 27
                        .Width = 568
                    Case "pnlHeader"
                        bFoundPnlFooter = True
                    Case "pnlFooter"
                        .Left = 0
                        .Top = 367
                        .Height = 48
                        .Width = 594
                        bFoundPnlFooter = True
                    Case "btnBack"
                        ' Footer slots: Back covers 244 to 352, Next 353 to 461 and Cancel 472 to
                        ' 580. OK at 360 ends at 468. Wherever it sits, a button 24 px or shorter
                        ' gets top-centred text.
                        If parentCtlName = "pnlFooter" Then
                            .Left = 244
                            .Top = 12
                            .Height = DEFAULT_BUTTON_HEIGHT
                            .Width = DEFAULT_BUTTON_WIDTH
                        End If

                        With CType(ctl, Button)
                            If .Height <= DEFAULT_BUTTON_HEIGHT Then
                                .TextAlign = Drawing.ContentAlignment.TopCenter
                            End If
                        End With
                    Case "btnNext"
                        If parentCtlName = "pnlFooter" Then
                            .Left = 353
                            .Top = 12
                            .Height = 24
                            .Width = 108
                        End If

                        With CType(ctl, Button)
                            If .Height <= DEFAULT_BUTTON_HEIGHT Then
                                .TextAlign = Drawing.ContentAlignment.TopCenter
                            End If
                        End With
                    Case "btnCancel"
                        If parentCtlName = "pnlFooter" Then
                            .Left = 472
                            .Top = 12
                            .Height = 24
                            .Width = 108
                        End If

                        With CType(ctl, Button)
                            If .Height <= DEFAULT_BUTTON_HEIGHT Then
                                .TextAlign = Drawing.ContentAlignment.TopCenter
                            End If
                        End With
                    Case "btnOK"
                        If parentCtlName = "pnlFooter" Then
                            .Left = 360
                            .Top = 12
                            .Height = 24
                            .Width = 108
                        End If

                        With CType(ctl, Button)
                            If .Height <= DEFAULT_BUTTON_HEIGHT Then
                                .TextAlign = Drawing.ContentAlignment.TopCenter
                            End If
                        End With
                    ' btnImport is only resized; its position and text alignment stay as designed.
                    Case "btnImport"
                        If parentCtlName = "pnlFooter" Then
                            .Height = 24
                            .Width = 108
                        End If
                    Case "lnkHelp"
                        If parentCtlName = "pnlFooter" Then
                            .Left = 8
                            .Top = 16
                            .Width = 100
                            .Height = 20
                        End If
                        ' This CType requires lnkHelp to be a LinkLabel, whatever its parent.
                        CType(ctl, LinkLabel).TextAlign = Drawing.ContentAlignment.TopLeft
                    Case Else
                        ' TypeOf also matches derived classes, unlike the short-name matching used
                        ' for resource text.
                        If TypeOf (ctl) Is LinkLabel Then
                            CType(ctl, LinkLabel).TextAlign = Drawing.ContentAlignment.TopLeft
                        ElseIf TypeOf (ctl) Is Button Then
                            With CType(ctl, Button)
                                If .Height <= DEFAULT_BUTTON_HEIGHT Then
                                    .TextAlign = Drawing.ContentAlignment.TopCenter
                                End If
                            End With
                        End If

                End Select

                ' The recursion runs after the Select so that this control's children see its name
                ' as their parent name.
                SetLabelPosition(ctl.Controls, ctl.Name, bFoundPnlFooter)
            End With
        Next

    End Sub

    ''' <summary>
    ''' Loads resource text and tooltips for a control's children under the control's type name. It
    ''' skips the form caption, sizing and layout that SetFormStyle adds.
    ''' </summary>
    Public Shared Sub SetControlStyle(ByVal objControl As Control, Optional ByVal objToolTip As ToolTip = Nothing)
        SetResourceText(objControl.GetType.ToString, objControl.Controls, objToolTip)
    End Sub

#End Region

#Region "Set Control Style"

    ''' <summary>
    ''' Context menus take their key prefix from the owning control's type name, starting with an
    ''' empty index path.
    ''' </summary>
    Public Shared Sub SetResourceContext(ByVal objControl As Control, ByVal objContextMenu As ContextMenu)

        Dim strNameSpace As String
        Dim strIndex As String
        strNameSpace = objControl.GetType.ToString
        strIndex = ""

        SetResourceMenuItems(strNameSpace, strIndex, objContextMenu.MenuItems)

    End Sub

    Public Shared Sub SetResourceMenu(ByVal frm As Form, ByVal objMainMenu As MainMenu)

        Dim strNameSpace As String
        Dim strIndex As String

        strNameSpace = frm.GetType.ToString
        strIndex = ""

        SetResourceMenuItems(strNameSpace, strIndex, objMainMenu.MenuItems)

    End Sub

    ''' <summary>
    ''' The key is prefix, item short type name, then the accumulated zero-based positions. For
    ''' example, the third child of the second top item gives "App.FrmMain.MenuItem_1_2". The item's
    ''' current text is passed as the third lookup argument.
    ''' </summary>
    Private Shared Sub SetResourceMenuItems(ByVal strNameSpace As String, ByVal strParentIndex As String, ByVal objMenuItemCollection As Menu.MenuItemCollection)
        Dim objMenuItem As MenuItem
        Dim strIndex As String
        Dim strName As String
        strName = ""

        For Each objMenuItem In objMenuItemCollection
            With objMenuItem
                strIndex = strParentIndex & GetIndex(objMenuItem.Index)
                strName = strNameSpace & "." & GetName(objMenuItem) & strIndex
                .Text = CResource.GetResource(strName, "", objMenuItem.Text)
                If (.MenuItems.Count > 0) Then
                    SetResourceMenuItems(strNameSpace, strIndex, .MenuItems)
                End If
            End With
        Next

    End Sub

    ''' <summary>
    ''' Formats one path step, so position 3 becomes "_3".
    ''' </summary>
    Private Shared Function GetIndex(ByVal intIndex As Integer) As String
        Return ("_" & intIndex.ToString)
    End Function

    ''' <summary>
    ''' Uses the runtime short type name, so a derived menu item class would change every key
    ''' beneath it.
    ''' </summary>
    Private Shared Function GetName(ByVal objItem As Object) As String
        Return objItem.GetType.Name
    End Function

#End Region

#Region "TextBox Cell Select"

    Public Shared Sub TextBox_CellSelect(ByVal objTextBox As TextBox)
        With objTextBox
            ' Selecting everything means the next keystroke replaces the whole content.
            .SelectAll()
        End With
    End Sub


#End Region

#Region "Set Form Position"

    ''' <summary>
    ''' A dialog the same size as its parent opens 12 px lower and 6 px further right than the
    ''' parent. A parent at top 50 and left 100 gives top 62 and left 106. Any other size is centred
    ''' on the screen.
    ''' </summary>
    Public Shared Sub SetFormPosition(ByVal frmParent As Form, ByVal frmDialog As Form)
        With frmDialog
            If frmParent.Size.Equals(frmDialog.Size) Then
                .StartPosition = FormStartPosition.Manual
                .Top = frmParent.Top + 12
                .Left = frmParent.Left + 6
            Else
                .StartPosition = FormStartPosition.CenterScreen
            End If
        End With
    End Sub

#End Region

#Region "Set Help"

    Public Shared Sub SetHelp(ByVal objFrm As Form, ByVal btnHelpLink As LinkLabel, ByVal objHelpProvider As HelpProvider, ByVal strHelpDir As String)

        With objHelpProvider

            ' Sets the file name with no folder, unlike the folder-prefixed path SetFormStyle
            ' builds.
            .HelpNamespace = HELP_FILE_NAME

        End With
    End Sub

    Public Shared Sub DoShowHelp(ByVal objFrm As Form, ByVal objHelpProvider As HelpProvider)

        Dim curHelpKeyword As String
        curHelpKeyword = objHelpProvider.GetHelpKeyword(objFrm)

        ' VB string equality treats Nothing as "", so an unset or empty keyword shows nothing.
        ' Otherwise the provider's namespace and navigator are used.
        If Not (curHelpKeyword = "") Then
            Help.ShowHelp(objFrm, objHelpProvider.HelpNamespace, objHelpProvider.GetHelpNavigator(objFrm), objHelpProvider.GetHelpKeyword(objFrm))
        End If

    End Sub


#End Region

#Region "Compare Measure Set"

    ''' <summary>
    ''' Binding by name means every ArrayList item must expose public properties named DisplayMember
    ''' and ValueMember.
    ''' </summary>
    Public Shared Sub SetComboBoxItem(ByVal target As ListControl, ByVal itemList As ArrayList)
        With target
            .DataSource = itemList
            .DisplayMember = "DisplayMember"
            .ValueMember = "ValueMember"
        End With
    End Sub

    Public Shared Sub ToMilliMeter(ByVal intMicroMilli As Integer, ByVal objMilliNumericBox As NumericUpDown)
        Dim dblMilli As Double
        ' If the conversion fails, the box minimum is used instead. The value is then clamped,
        ' because assigning a Value outside Minimum..Maximum throws ArgumentOutOfRangeException.
        ' With Maximum 500, a converted 612.3 shows as 500.
        If Not CCalc.CentMicroMeterToMilliMeter(intMicroMilli, dblMilli) Then
            dblMilli = Convert.ToDouble(objMilliNumericBox.Minimum)
        End If

        If CDec(dblMilli) < objMilliNumericBox.Minimum Then
            objMilliNumericBox.Value = objMilliNumericBox.Minimum
        ElseIf CDec(dblMilli) > objMilliNumericBox.Maximum Then
            objMilliNumericBox.Value = objMilliNumericBox.Maximum
        Else
            objMilliNumericBox.Value = CDec(dblMilli)
        End If

    End Sub

    Public Shared Sub ToInch(ByVal intMicroMilli As Integer, ByVal objInchNumericBox As NumericUpDown)
        Dim inchValue As Double
        ' Follows the same fallback and clamping as ToMilliMeter, using the inch conversion.
        If Not CCalc.CentMicroMeterToInch(intMicroMilli, inchValue) Then
            inchValue = Convert.ToDouble(objInchNumericBox.Minimum)
        End If
        If CDec(inchValue) < objInchNumericBox.Minimum Then
            objInchNumericBox.Value = objInchNumericBox.Minimum
        ElseIf CDec(inchValue) > objInchNumericBox.Maximum Then
            objInchNumericBox.Value = objInchNumericBox.Maximum
        Else
            objInchNumericBox.Value = CDec(inchValue)
        End If

    End Sub


    Public Shared Sub ToInchFraction(ByVal intMictoMilli As Integer, ByVal objInchNumericBoxUp As NumericUpDown, ByVal objInchNumericBoxDown As NumericUpDown)

        Dim dbInchFraction As Double
        Dim dbInchUp As Integer
        Dim dbInchDown As Integer

        ' The value is converted to inches, then to a numerator and denominator with 16 passed as
        ' the limit. If either step fails, both boxes fall back to their own minimums.
        If Not CCalc.CentMicroMeterToInch(intMictoMilli, dbInchFraction) Then
            dbInchUp = Convert.ToInt32(objInchNumericBoxUp.Minimum)
            dbInchDown = Convert.ToInt32(objInchNumericBoxDown.Minimum)
        ElseIf Not CCalc.FloatToFraction(dbInchFraction, 16, dbInchUp, dbInchDown) Then
            dbInchUp = Convert.ToInt32(objInchNumericBoxUp.Minimum)
            dbInchDown = Convert.ToInt32(objInchNumericBoxDown.Minimum)
        End If

        ' Each box is clamped on its own, so a numerator above its Maximum is cut there whatever
        ' the denominator shows.
        If dbInchUp < objInchNumericBoxUp.Minimum Then
            objInchNumericBoxUp.Value = objInchNumericBoxUp.Minimum
        ElseIf dbInchUp > objInchNumericBoxUp.Maximum Then
            objInchNumericBoxUp.Value = objInchNumericBoxUp.Maximum
        Else
            objInchNumericBoxUp.Value = dbInchUp
        End If

        If dbInchDown < objInchNumericBoxDown.Minimum Then
            objInchNumericBoxDown.Value = objInchNumericBoxDown.Minimum
        ElseIf dbInchDown > objInchNumericBoxDown.Maximum Then
            objInchNumericBoxDown.Value = objInchNumericBoxDown.Maximum
        Else
            objInchNumericBoxDown.Value = dbInchDown
        End If

    End Sub


    Public Shared Function FromMilliMeter(ByVal objMilliNumericBox As NumericUpDown) As Integer
        Dim equalValue As Integer
        ' A failed conversion returns 0, not the box minimum.
        If Not CCalc.MilliMeterToCentMicroMeter(Convert.ToDouble(objMilliNumericBox.Value), equalValue) Then
            equalValue = 0
        End If

        Return equalValue

    End Function
    Public Shared Function FromInch(ByVal objInchNumericBox As NumericUpDown) As Integer
        Dim equalValue As Integer

        ' The third argument is False here; FromInchFraction passes True.
        If Not CCalc.InchToCentMicroMeter(Convert.ToDouble(objInchNumericBox.Value), equalValue, False) Then
            equalValue = 0
        End If

        Return equalValue
    End Function

    ''' <summary>
    ''' The two boxes are read as a fraction using 16, converted to inches and then to the integer
    ''' unit. The result is clamped between limits given in millimetres and converted to the same
    ''' unit. When clamping happens, ToInchFraction rewrites both boxes so they show the value
    ''' returned. Any failed conversion counts as 0. A failed maximum therefore clamps every
    ''' positive result to 0.
    ''' </summary>
    Public Shared Function FromInchFraction(ByVal objInchNumericBoxUp As NumericUpDown, ByVal objInchNumericBoxDown As NumericUpDown, _
                                            ByVal intInchMaxUp As Integer, ByVal intInchMaxDown As Integer, ByVal intInchMinUp As Integer, ByVal intInchMinDown As Integer, _
                                            ByVal dblMaxMilli As Double, ByVal dblMinMilli As Double) As Integer
        Dim bEdit As Boolean
        Dim dbMaxUnit As Integer
        Dim dbMinUnit As Integer
        Dim dbEqual As Integer
        Dim dbInchFraction As Double

        If Not CCalc.FractionToFloat(Convert.ToInt32(objInchNumericBoxUp.Value), Convert.ToInt32(objInchNumericBoxDown.Value), 16, dbInchFraction) Then
            dbInchFraction = 0
        End If

        If Not CCalc.InchToCentMicroMeter(dbInchFraction, dbEqual, True) Then
            dbEqual = 0
        End If

        If Not CCalc.MilliMeterToCentMicroMeter(dblMaxMilli, dbMaxUnit) Then
            dbMaxUnit = 0
        End If
        If Not CCalc.MilliMeterToCentMicroMeter(dblMinMilli, dbMinUnit) Then
            dbMinUnit = 0
        End If
        ' The maximum is checked first, so when the minimum exceeds the maximum, a value above the
        ' maximum still ends at the maximum.
        If dbEqual > dbMaxUnit Then
            dbEqual = dbMaxUnit
            bEdit = True
        ElseIf dbEqual < dbMinUnit Then
            dbEqual = dbMinUnit
            bEdit = True
        Else
            bEdit = False
        End If

        If bEdit Then
            ToInchFraction(dbEqual, objInchNumericBoxUp, objInchNumericBoxDown)
        End If

        Return dbEqual

    End Function

    '------------------------------------------------------
    '   NumericBox
    '------------------------------------------------------

    Public Shared Sub SetNumericData(ByVal _Value As String, ByVal _NumericBox As NumericUpDown)
        ' A non-numeric string falls back to Minimum, and numeric strings are clamped. "abc" gives
        ' Minimum, and "999" with Maximum 100 gives 100. CDec parses using the current culture.
        If Not (IsNumeric(_Value)) Then
            _Value = CStr(_NumericBox.Minimum)
        End If

        If CDec(_Value) < _NumericBox.Minimum Then
            _Value = CStr(_NumericBox.Minimum)
        End If

        If CDec(_Value) > _NumericBox.Maximum Then
            _Value = CStr(_NumericBox.Maximum)
        End If

        _NumericBox.Value = CDec(_Value)

    End Sub


#End Region

#Region "Set List View"

    Public Shared Sub SetListViewStyle(ByVal lstView As ListView, ByVal objContextMenu As ContextMenu, ByVal objSmallImageList As ImageList, ByVal blnEnableMultiSelect As Boolean)
        With lstView
            ' Sets up a read-only style grid: details view, full-row selection, grid lines and
            ' headers that cannot be clicked.
            .View = View.Details
            .MultiSelect = blnEnableMultiSelect
            .GridLines = True
            .CheckBoxes = False
            .HideSelection = False
            .FullRowSelect = True
            .HoverSelection = False
            .HeaderStyle = ColumnHeaderStyle.Nonclickable
            ' Passing Nothing for the menu or image list keeps whatever the list view already had.
            If Not (objContextMenu Is Nothing) Then
                .ContextMenu = objContextMenu
            End If
            If Not (objSmallImageList Is Nothing) Then
                .SmallImageList = objSmallImageList
            End If
            .ForeColor = SystemColors.WindowText
        End With

    End Sub


#End Region

#Region "Set MenuV4"

    ''' <summary>
    ''' メニューバー用
    ''' </summary>
    ''' <param name="frm"></param>
    ''' <param name="objMainMenu"></param>
    ''' <remarks></remarks>
    Public Shared Sub SetResourceMenuV4(ByVal frm As Form, ByVal objMainMenu As MenuStrip)
        ' Builds the same keys as SetResourceMenu for MenuStrip menus. "MenuItem" is written in
        ' directly, so a ToolStripMenuItem at the same position as a MenuItem uses the same
        ' resource entry.
        Dim strNameSpace As String
        Dim strIndex As String = ""
        strNameSpace = frm.GetType.ToString

        SetResourceMenuItemsV4(strNameSpace, strIndex, objMainMenu.Items)
    End Sub

    ''' <summary>
    ''' メニューバー用
    ''' </summary>
    ''' <param name="strNameSpace"></param>
    ''' <param name="strParentIndex"></param>
    ''' <param name="objMenuItemCollection"></param>
    ''' <remarks></remarks>
    Private Shared Sub SetResourceMenuItemsV4(ByVal strNameSpace As String, ByVal strParentIndex As String, ByVal objMenuItemCollection As ToolStripItemCollection)
        Dim strName As String = ""
        Dim strIndex As String

        ' The index comes from the position in the collection, so separators and other non-menu
        ' items take up an index even though their text is not loaded.
        For i As Integer = 0 To objMenuItemCollection.Count - 1

            strIndex = strParentIndex & GetIndex(i)
            ' Matches the exact type name. A subclass of ToolStripMenuItem is skipped, and so are
            ' its dropdown children.
            If objMenuItemCollection.Item(i).GetType.Name = "ToolStripMenuItem" Then
                strName = strNameSpace & ".MenuItem" & strIndex
                objMenuItemCollection.Item(i).Text = CResource.GetResource(strName, "", objMenuItemCollection.Item(i).Text)
                '（下階層を持つMenuItemの場合）再帰呼び出し
                SetResourceMenuItemsV4(strNameSpace, strIndex, CType(objMenuItemCollection.Item(i), ToolStripMenuItem).DropDownItems)
            End If

        Next

    End Sub
#End Region

End Class
End Namespace
