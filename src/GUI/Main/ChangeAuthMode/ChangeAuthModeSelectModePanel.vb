' Wizard page that shows the device's current authentication mode, lists the system authentication
' templates and decides whether the chosen template may be applied. On Load the list is filled
' from the wizard setting and the earlier choice is reselected. Each selection change re-evaluates
' whether moving on is allowed and records the message key to show if it is not. DoNext reports
' that decision, and reading WizardSetting copies the chosen template into the device data before
' handing the setting back. Because myInit reads the setting's device data, the setting must be
' assigned before the panel loads.
Imports DRADEVIO.bt.psa.v2.Library

Namespace GUI.Main.ChangeAuthMode
Public Class ChangeAuthModeSelectModePanel
    Implements IWizardPanel

    Private myMessageBoxTitle As String
    ''' <summary>
    ''' Resource key of the message DoNext shows; each rejection in the selection handler sets it,
    ''' and it keeps that value until the next rejection.
    ''' </summary>
    Private myErrorMessageRes As String

    ''' <summary>
    ''' Shared wizard state: it supplies the template list, the current device data and the
    ''' remembered SelectedIndex, and it receives the chosen template in updateData.
    ''' </summary>
    Private m_WizardSetting As CWizardSetting

    Private m_ListViewControl As DRADEVIO.bt.psa.v2.Library.GUI.ListViewLibrary.CListViewControl

#Region "初期化・パラメータ処理 "
    Public Sub New()
        InitializeComponent()
        InitControl()
    End Sub

#End Region


#Region "パネル・プロパティの操作 "

    Public ReadOnly Property CaptionCancel() As String Implements IWizardPanel.CaptionCancel
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property CaptionNext() As String Implements IWizardPanel.CaptionNext
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property EnableBack() As Boolean Implements IWizardPanel.EnableBack
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property EnableCancel() As Boolean Implements IWizardPanel.EnableCancel
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property EnableNext() As Boolean Implements IWizardPanel.EnableNext
        Get
            Return True
        End Get
    End Property

    Public Event OnNextEvent() Implements IWizardPanel.OnNextEvent

    Public Property WizardSetting() As CWizardSetting Implements IWizardPanel.WizardSetting
        Get
            ' Every read first writes the list's current choice into the setting, so the caller
            ' gets the selected template already applied; with nothing selected, the setting is
            ' returned unchanged.
            updateData()
            Return m_WizardSetting
        End Get
        Set(ByVal Value As CWizardSetting)
            m_WizardSetting = Value

        End Set
    End Property

    Public Event OnButtonEnableChanged() Implements IWizardPanel.OnButtonEnableChanged
#End Region


#Region "初期化"
    Private Sub InitControl()

        Library.CFormUtility.SetControlStyle(Me, Me.ToolTip1)

    End Sub

    Public Sub InitParameter(ByVal objParameterInfo As CParameterInfo)
        myMessageBoxTitle = objParameterInfo.MessageBoxTitle
    End Sub

    ''' <summary>
    ''' Shows the device's current mode, then the template list.
    ''' </summary>
    Private Sub myInit()
        ' The shown mode comes from DeviceDataB02, while updateData writes the new choice into
        ' DeviceData.
        Me.txtAuthModeValue.Text = CWizardResource.GetAuthModeDisplayExpression(m_WizardSetting.Device.DeviceDataB02.Authentication.AuthSetting)
        UpdateList()
    End Sub

    Private Sub UpdateList()
        Dim objItem As ListViewItem
        Dim strString As String

        Dim nCurrentSelectedIndex As Integer = -1
        If lstAuthTemplate.SelectedIndices.Count > 0 Then
            nCurrentSelectedIndex = lstAuthTemplate.SelectedIndices(0)
        End If

        lstAuthTemplate.BeginUpdate()
        ' Clearing drops any selection, which is why Load reselects the item afterwards.
        lstAuthTemplate.Items.Clear()

        Dim nTemplate As Integer
        For nTemplate = 0 To m_WizardSetting.AuthTemplateList.Count - 1

            If isTargetTemplate(m_WizardSetting.AuthTemplateList(nTemplate)) = True Then
                strString = CWizardResource.GetAuthModeDisplayExpression(m_WizardSetting.AuthTemplateList(nTemplate).Template)
                objItem = lstAuthTemplate.Items.Add(strString)
                ' The tag holds the index into AuthTemplateList, not the row number, and skipped
                ' templates make the two differ. For example, if only templates 0 and 2 are system
                ' templates, row 1 carries tag 2.
                objItem.Tag = nTemplate
            End If
        Next
        lstAuthTemplate.EndUpdate()
    End Sub

    Private Function isTargetTemplate(ByVal _AuthSettingTemplate As InterfaceDefine.Template.CAuthSettingTemplate) As Boolean
        ' Only system templates are offered in the list.
        If _AuthSettingTemplate.IsSystemTemplate = False Then
            Return False
        End If
        Return True
    End Function

#End Region

#Region "変更予定データ＞現在の状態"

    ''' <summary>
    ''' データを渡す
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChangeAuthModeSelectModePanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myInit()

        '------------------------------------------------------------
        '前の処理でnext押下後、戻るや、前に戻った場合に、選択されたものを
        '選択とする
        '※新しいパネルではないので、ロード時がまにあわない
        'あたっていれば選択している
        '------------------------------------------------------------
        Dim objItem As ListViewItem
        ' Matches each tag against the remembered index, so returning to this page selects the
        ' template picked before; if no tag matches, nothing is selected.
        For Each objItem In Me.lstAuthTemplate.Items
            If Convert.ToInt32(objItem.Tag) = m_WizardSetting.SelectedIndex Then
                objItem.Selected = True
            Else
                objItem.Selected = False
            End If

        Next


    End Sub

    Private Sub updateData()
        ' Without a selection, the setting keeps its earlier values.
        If Me.lstAuthTemplate.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        Dim nSelectedIndex As Integer = Convert.ToInt32(Me.lstAuthTemplate.SelectedItems(0).Tag)
        ' Remembered so that Load can reselect this template when the user comes back to the page.
        m_WizardSetting.SelectedIndex = nSelectedIndex
        Dim objSelectedTemplate As InterfaceDefine.Template.CAuthSettingTemplate = m_WizardSetting.AuthTemplateList(nSelectedIndex)
        With m_WizardSetting.Device.DeviceData.Authentication.AuthSetting
            .AuthMode.AuthType = objSelectedTemplate.Template.AuthMode.AuthType 'そのままコピーでOK
            .TrackMode.TrackType = objSelectedTemplate.Template.TrackMode.TrackType 'そのままコピーでOK
            ' The assigned user is copied only when the setting being written is in LocalDevice
            ' mode; this is tested after the two copies above.
            If .SimpleAuthenticateMode = DataObject.Device.UserAuth.CAuthSetting.EAuthModeSimple.LocalDevice Then
                .AuthMode.AssignedAuthUser = objSelectedTemplate.Template.AuthMode.AssignedAuthUser
            End If
        End With

    End Sub

#End Region


#Region "選択→次へ・戻るの可否"
    ''' <summary>
    ''' Starts True and changes only in the selection handler; DoNext relies on this field rather
    ''' than on EnableNext, which always reports True.
    ''' </summary>
    Private m_NextEnable As Boolean = True

    Private Sub lstAuthTemplate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAuthTemplate.SelectedIndexChanged

        Dim bEnable As Boolean
        If Me.lstAuthTemplate.SelectedItems.Count > 0 Then
            bEnable = True
        Else
            bEnable = False
        End If

        If bEnable = True Then

            Dim nSelectedIndex As Integer = Convert.ToInt32(Me.lstAuthTemplate.SelectedItems(0).Tag)
            Dim objSelectedTemplate As InterfaceDefine.Template.CAuthSettingTemplate = m_WizardSetting.AuthTemplateList(nSelectedIndex)

            ' Choosing the mode the device already has is rejected first, and in that case the
            ' security-level branch is skipped.
            If objSelectedTemplate.Template.IsSameAuthMode(m_WizardSetting.Device.DeviceDataB02.Authentication.AuthSetting) = True Then
                'モードが同一
                myErrorMessageRes = "Message.Error.SelectSameAuthMode"
                bEnable = False
            ElseIf (m_WizardSetting.Device.DeviceDataB02.DeviceAdminSetting.PermanentSetting.Security.IsSerurityLevelHigh()) Then
                'セキュリティ・レベルが「中」の場合は、すべての認証モードに変更可能
                'セキュリティ・レベルが「高」の場合は、以下の認証モード以外は変更不可
                '   MFP
                '   LocalDevice
                Select Case objSelectedTemplate.Template.SimpleAuthenticateMode
                    Case DataObject.Device.UserAuth.CAuthSetting.EAuthModeSimple.MFP
                        '変更可能
                        bEnable = True
                    Case DataObject.Device.UserAuth.CAuthSetting.EAuthModeSimple.LocalDevice
                        '変更可能
                        bEnable = True
                    ' Under the high level, any other simple mode is refused and gets its own
                    ' message key.
                    Case Else
                        myErrorMessageRes = "Error_SecurityMode_ChangeMode"
                        bEnable = False
                        '変更不可
                End Select
            End If

            '対象の認証モードにおいて、登録データがマックスの場合には選択できない
            If (objSelectedTemplate.Template.SimpleAuthenticateMode = DataObject.Device.UserAuth.CAuthSetting.EAuthModeSimple.LocalDevice) _
                    AndAlso (isFullEntry(m_WizardSetting.Device.DeviceDataB02)) Then
                ' This check runs after the ones above and can override an allowed result. For
                ' example, a LocalDevice template on a high-security device whose entries are full
                ' ends up disabled with this key.
                myErrorMessageRes = "Message.Error.UnselectableAuthMode"
                bEnable = False
            End If
        End If


        ' The event is raised only when the state actually flips, so repeated selections with the
        ' same outcome do not notify the wizard.
        If bEnable <> m_NextEnable Then
            m_NextEnable = bEnable
            RaiseEvent OnButtonEnableChanged()
        End If

    End Sub

    ''' <summary>
    ''' Decides fullness from the device's current mode, not the template's. MFP compares user
    ''' entries with the user maximum, LocalDAP and NetworkDAP compare track entries with the track
    ''' maximum, and any other mode is never full.
    ''' </summary>
    Private Function isFullEntry(ByVal _DeviceData As DataObject.Device.CDeviceData) As Boolean
        Dim nMaxEntryCount As Integer
        If _DeviceData.Authentication.AuthSetting.SimpleAuthenticateMode = DataObject.Device.UserAuth.CAuthSetting.EAuthModeSimple.MFP Then
            nMaxEntryCount = _DeviceData.Authentication.GetUserMaxEntryCount()
            ' Reaching the maximum counts as full, so with a maximum of 1000, a count of 1000
            ' returns True.
            If _DeviceData.Authentication.UserCollection.GetEntryCount() >= nMaxEntryCount Then
                Return True
            End If

        ElseIf _DeviceData.Authentication.AuthSetting.SimpleAuthenticateMode = DataObject.Device.UserAuth.CAuthSetting.EAuthModeSimple.LocalDAP _
                OrElse _DeviceData.Authentication.AuthSetting.SimpleAuthenticateMode = DataObject.Device.UserAuth.CAuthSetting.EAuthModeSimple.NetworkDAP Then
            nMaxEntryCount = _DeviceData.Authentication.GetTrackMaxEntryCount()
            If _DeviceData.Authentication.TrackCollection.GetEntryCount() >= nMaxEntryCount Then
                Return True
            End If
        End If
        Return False
    End Function

#End Region

#Region "次へ "

    ''' <summary>
    ''' 次へ可能かの確認
    ''' </summary>
    ''' <param name="strMessageBoxTitle"></param>
    ''' <returns>True:問題なし False:次へ不可</returns>
    ''' <remarks>
    '''     </remarks>
    Public Function DoNext(ByVal strMessageBoxTitle As String) As Boolean Implements IWizardPanel.DoNext

        ' Allowed selections pass without a message.
        If m_NextEnable = True Then
            Return True
        End If

        ' The title comes from the caller, and the key is whichever rejection was recorded last.
        Dim msgbox As New Library.CMessageBox(strMessageBoxTitle)
        msgbox.ShowErrorMsg(myErrorMessageRes, "")

        Return False
    End Function
#End Region

End Class

End Namespace
