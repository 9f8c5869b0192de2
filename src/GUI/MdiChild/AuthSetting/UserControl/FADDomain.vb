' Runs a modal edit dialog for a numbered list of Active Directory domain entries and a
' default-entry number. It edits one copy of the list and compares it against an original copy
' from the caller. The caller sets the edit and original properties before the form loads, and on
' Load, ObjectToGUI builds one list row per edit entry. Selection, typing, delete and
' default-setting all go through GUIToObject. It commits the text box to the entry numbered in
' lblNumber, loads the newly selected row, then refreshes the default mark, row statuses and
' button states in that order. OK closes the dialog only when SetDataStatus finds no invalid entry
' and at least one non-empty domain.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library


Namespace GUI.MdiChild.AuthSetting.UserControl
Public Class FADDomain

#Region " Constant "

    ''' <summary>
    ''' Column indexes into each row's SubItems; ObjectToGUI adds the columns in this same order, so
    ''' changing one of these requires changing the column creation too.
    ''' </summary>
    Private Const COLUMN_STATUS As Integer = 0
    Private Const COLUMN_NUMBER As Integer = 1
    Private Const COLUMN_DEFAULT As Integer = 2
    Private Const COLUMN_DOMAIN_NAME As Integer = 3
    Private Const COLUMN_RESULT As Integer = 4

#End Region

#Region " Member "

    Private myParameterInfo As CParameterInfo
    Private myDeviceInfo As DataObject.CDevice

    Private myMessageBox As CMessageBox
    Private myEditIndex As Integer

    ''' <summary>
    ''' The default entry is a 1-based entry number held as a string, e.g. "1"; empty means none
    ''' chosen yet. SetDataStatus compares the edit and original values as strings.
    ''' </summary>
    Private myEditDefaultActiveDirectoryDomain As String
    Private myOriginalDefaultActiveDirectoryDomain As String

    ''' <summary>
    ''' SetDataStatus reads the edit and original lists position by position, so the original list
    ''' must have at least as many entries as the edit list.
    ''' </summary>
    Private myEditActiveDirectoryDomainInfoList As DataObject.Device.UserAuth.Parameter.CActiveDirectoryDomainInfoList
    Private myOriginalActiveDirectoryDomainInfoList As DataObject.Device.UserAuth.Parameter.CActiveDirectoryDomainInfoList
#End Region

#Region " Constructor "

    Public Sub New(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DataObject.CDevice)
        InitializeComponent()
        myInit(_ParameterInfo, _DeviceInfo)
    End Sub

#End Region

#Region " Property "

    ''' <summary>
    ''' Set by the caller before the form loads, and changed by SetDefaultMark and the
    ''' default-setting button while the dialog is open.
    ''' </summary>
    Public Property EditDefaultActiveDirectoryDomain() As String
        Get
            Return myEditDefaultActiveDirectoryDomain
        End Get
        Set(ByVal value As String)
            myEditDefaultActiveDirectoryDomain = value
        End Set
    End Property

    Public WriteOnly Property OriginalDefaultActiveDirectoryDomain() As String
        Set(ByVal value As String)
            myOriginalDefaultActiveDirectoryDomain = value
        End Set
    End Property

    Public Property EditActiveDirectoryDomainInfoList() As DataObject.Device.UserAuth.Parameter.CActiveDirectoryDomainInfoList
        Get
            Return myEditActiveDirectoryDomainInfoList
        End Get
        Set(ByVal value As DataObject.Device.UserAuth.Parameter.CActiveDirectoryDomainInfoList)
            myEditActiveDirectoryDomainInfoList = value
        End Set
    End Property

    Public WriteOnly Property OriginalActiveDirectoryDomainInfoList() As DataObject.Device.UserAuth.Parameter.CActiveDirectoryDomainInfoList
        Set(ByVal value As DataObject.Device.UserAuth.Parameter.CActiveDirectoryDomainInfoList)
            myOriginalActiveDirectoryDomainInfoList = value
        End Set
    End Property

#End Region

#Region " Method "
    Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DataObject.CDevice)
        myParameterInfo = _ParameterInfo
        myDeviceInfo = _DeviceInfo

        myMessageBox = New CMessageBox(myParameterInfo.MessageBoxTitle)

        CFormUtility.SetFormStyle(Me, CFormUtility.FormSizeType.Size_600_440, _
                                  btnOK, btnCancel, Nothing, ttpEdit, HelpProvider1, myParameterInfo.HelpFolderPath, True, False, True)

        InitControl()

    End Sub

    ''' <summary>
    ''' コントロール初期化
    ''' </summary>
    Private Sub InitControl()
        ' The validator definition gives the length limit as a string; an empty string means no
        ' limit is defined there, so 64 characters is used instead.
        If Define.Validater.DefAuth_AuthSetting.AuthMode.ServerSetting.ActiveDirectoryDomainInfoList.ActiveDirectoryDomainInfo.ActiveDirectoryDomain.MaxLength = "" Then
            txtDomainName.MaxLength = 64
        Else
            txtDomainName.MaxLength = CInt(Define.Validater.DefAuth_AuthSetting.AuthMode.ServerSetting.ActiveDirectoryDomainInfoList.ActiveDirectoryDomainInfo.ActiveDirectoryDomain.MaxLength)
        End If
        initListView()

    End Sub

    ''' <summary>
    ''' リストビュー初期化
    ''' </summary>
    Private Sub initListView()
        ' Clear removes columns as well as items; the columns are added afterwards by ObjectToGUI
        ' when the form loads.
        With Me.lstData
            .BeginUpdate()
            .Items.Clear()
            .Clear()
            .View = View.Details
            .MultiSelect = False
            .FullRowSelect = True
            .GridLines = True
            .AllowColumnReorder = False
            .HideSelection = False
            .HoverSelection = False
            .HeaderStyle = ColumnHeaderStyle.Nonclickable
            .EndUpdate()
        End With

    End Sub

    ''' <summary>
    ''' オブジェクトからGUI構築
    ''' </summary>
    Private Sub ObjectToGUI()
        Dim i As Integer
        Dim Item As ListViewItem
        With Me.lstData
            .BeginUpdate()
            .Columns.Add(CResource.GetResource("ColumnName_Status", "", ""), 60, HorizontalAlignment.Center)
            .Columns.Add(CResource.GetResource("ColumnName_Number", "", ""), 30, HorizontalAlignment.Center)
            .Columns.Add(CResource.GetResource("ColumnName_Default", "", ""), 40, HorizontalAlignment.Center)
            .Columns.Add(CResource.GetResource("ColumnName_DomainName", "", ""), 200, HorizontalAlignment.Left)
            .Columns.Add(CResource.GetResource("ColumnName_Result", "", ""), 200, HorizontalAlignment.Left)
            ' One row per edit entry in list order, so row i always matches entry i. The number
            ' column is 1-based and padded to two digits, e.g. i = 0 shows "01". The status,
            ' default and result columns start empty and are filled by SetDefaultMark and
            ' SetDataStatus.
            For i = 0 To Me.myEditActiveDirectoryDomainInfoList.Count - 1 Step 1
                Item = .Items.Add("")
                Item.SubItems.Add((i + 1).ToString.PadLeft(2, CType("0", Char)))
                Item.SubItems.Add("")
                Item.SubItems.Add(Me.myEditActiveDirectoryDomainInfoList(i).ActiveDirectoryDomain)
                Item.SubItems.Add("")
            Next
            SetDefaultMark()
            SetDataStatus(False)
            ' Selecting the first row raises SelectedIndexChanged, whose GUIToObject loads that
            ' entry into lblNumber and the text box; lblNumber is still empty then, so nothing is
            ' committed.
            If .Items.Count > 0 Then
                .Items(0).Selected = True
            End If
            .EndUpdate()
        End With
        SetButtonEnable()
    End Sub

    ''' <summary>
    ''' デフォルトマーク設定
    ''' </summary>
    Private Sub SetDefaultMark()
        Dim i, index As Integer
        ' Clears every mark first so that at most one row carries "*".
        For i = 0 To Me.myEditActiveDirectoryDomainInfoList.Count - 1 Step 1
            Me.lstData.Items.Item(i).SubItems(COLUMN_DEFAULT).Text = ""
        Next

        ' An empty default is treated as entry 1.
        If Me.myEditDefaultActiveDirectoryDomain = "" Then Me.myEditDefaultActiveDirectoryDomain = "1"

        ' If the default row has no domain name, the mark and the default move to the first row
        ' that has one; e.g. default "2" with names "", "", "x" becomes "3". If no row has a name,
        ' nothing is marked and the default keeps its value.
        If Me.lstData.Items.Item(CInt(Me.myEditDefaultActiveDirectoryDomain) - 1).SubItems(COLUMN_DOMAIN_NAME).Text = "" Then
            For index = 0 To Me.myEditActiveDirectoryDomainInfoList.Count - 1 Step 1
                If Me.lstData.Items.Item(index).SubItems(COLUMN_DOMAIN_NAME).Text <> "" Then
                    Me.lstData.Items.Item(index).SubItems(COLUMN_DEFAULT).Text = "*"
                    Me.myEditDefaultActiveDirectoryDomain = (index + 1).ToString
                    Exit Sub
                End If
            Next
        Else
            Me.lstData.Items.Item(CInt(Me.myEditDefaultActiveDirectoryDomain) - 1).SubItems(COLUMN_DEFAULT).Text = "*"
        End If
    End Sub

    ''' <summary>
    ''' データ項目状態設定
    ''' </summary>
    Private Function SetDataStatus(Optional blnSetErrorRow As Boolean = False) As Boolean
        Dim blnNoError As Boolean = False
        Dim blnExistData As Boolean = False
        Dim FirstErrorIndex As Integer = 0

        For i As Integer = 0 To Me.myEditActiveDirectoryDomainInfoList.Count - 1 Step 1
            Dim objEditItem As DataObject.Device.UserAuth.Parameter.CActiveDirectoryDomainInfo = Me.myEditActiveDirectoryDomainInfoList.Item(i)
            'データの状態を表示
            If Me.myOriginalActiveDirectoryDomainInfoList(i).ActiveDirectoryDomain = "" Then
                If objEditItem.ActiveDirectoryDomain = "" Then
                    Me.lstData.Items(i).SubItems(COLUMN_STATUS).Text = ""
                Else
                    Me.lstData.Items(i).SubItems(COLUMN_STATUS).Text = CResource.GetResource("EditMode_Add", "", "")
                End If
            Else
                If objEditItem.ActiveDirectoryDomain = "" Then
                    Me.lstData.Items(i).SubItems(COLUMN_STATUS).Text = CResource.GetResource("EditMode_Delete", "", "")
                ElseIf Me.myOriginalActiveDirectoryDomainInfoList(i).ActiveDirectoryDomain = objEditItem.ActiveDirectoryDomain Then
                    ' With an unchanged name, the row still shows Update when it was or now is the
                    ' default and the default number changed. E.g. original default "2" and edit
                    ' default "1": rows 1 and 2 both show Update, and other unchanged rows stay
                    ' blank.
                    Dim existOrig As Integer
                    If myOriginalDefaultActiveDirectoryDomain = "" OrElse CInt(myOriginalDefaultActiveDirectoryDomain) <> (i + 1) Then
                        existOrig = 0
                    Else
                        existOrig = 1
                    End If
                    Dim existEdit As Integer
                    If myEditDefaultActiveDirectoryDomain = "" OrElse CInt(myEditDefaultActiveDirectoryDomain) <> (i + 1) Then
                        existEdit = 0
                    Else
                        existEdit = 1
                    End If
                    If (existOrig Or existEdit) <> 0 Then
                        If Me.myOriginalDefaultActiveDirectoryDomain = Me.myEditDefaultActiveDirectoryDomain Then
                            Me.lstData.Items(i).SubItems(COLUMN_STATUS).Text = ""
                        Else
                            Me.lstData.Items(i).SubItems(COLUMN_STATUS).Text = CResource.GetResource("EditMode_Update", "", "")
                        End If
                    Else
                        Me.lstData.Items(i).SubItems(COLUMN_STATUS).Text = ""
                    End If
                Else
                    Me.lstData.Items(i).SubItems(COLUMN_STATUS).Text = CResource.GetResource("EditMode_Update", "", "")
                End If
            End If


            ' Only non-empty names are validated. A failing row has its status overwritten with
            ' the error text, and the first failing index is kept for blnSetErrorRow.
            If objEditItem.ActiveDirectoryDomain = "" Then
                Me.lstData.Items(i).SubItems(COLUMN_RESULT).Text = ""
            Else
                blnExistData = True
                If Define.Validater.ExecuteDomainName(objEditItem.ActiveDirectoryDomain) = True Then
                    Me.lstData.Items(i).SubItems(COLUMN_RESULT).Text = ""
                Else
                    If Not blnNoError Then FirstErrorIndex = i
                    blnNoError = True
                    Me.lstData.Items(i).SubItems(0).Text = CResource.GetResource("EditMode_Error", "", "")
                    ' The reason is read from the validator's status after ExecuteDomainName; a
                    ' status outside these four cases leaves the result column with its previous
                    ' text.
                    Select Case Define.Validater.ErrorStatus
                        Case Define.Constant.Fixed.ERR_STATUS.FormatPattern
                            Me.lstData.Items(i).SubItems(COLUMN_RESULT).Text = CResource.GetResource("Error_UsedUnavailableCharacter", "", "")
                            Continue For
                        Case Define.Constant.Fixed.ERR_STATUS.MaxLength
                            Me.lstData.Items(i).SubItems(COLUMN_RESULT).Text = CResource.GetResource("ValidateError_OverLength", "", "")
                            Continue For
                        Case Define.Constant.Fixed.ERR_STATUS.Necessary
                            Me.lstData.Items(i).SubItems(COLUMN_RESULT).Text = CResource.GetResource("ValidateError_Neccesary", "", "")
                            Continue For
                        Case Define.Constant.Fixed.ERR_STATUS.Numeric
                            Me.lstData.Items(i).SubItems(COLUMN_RESULT).Text = CResource.GetResource("ValidateError_InputNumeric", "", "")
                            Continue For
                    End Select
                End If
            End If
        Next

        ' If every entry is empty, row 0 is flagged as a required-value error, so an all-empty
        ' list is never accepted; FirstErrorIndex stays 0 in that case.
        If blnExistData = False Then
            blnNoError = True
            Me.lstData.Items(0).SubItems(0).Text = CResource.GetResource("EditMode_Error", "", "")
            Me.lstData.Items(0).SubItems(COLUMN_RESULT).Text = CResource.GetResource("ValidateError_Neccesary", "", "")
        End If

        ' Selecting the row also runs GUIToObject through SelectedIndexChanged, loading the
        ' failing entry into the text box.
        If blnSetErrorRow Then
            Me.lstData.Items.Item(FirstErrorIndex).Selected = True
            Me.lstData.EnsureVisible(FirstErrorIndex)
        End If

        Return Not blnNoError
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Commits the text box first so the entry being edited is included in validation.
        GUIToObject()

        If SetDataStatus(True) Then
            Me.DialogResult = DialogResult.OK
        Else
            myMessageBox.ShowErrorMsgBackDetail("Error_ErrorDataExist", "")
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub FSingleEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ObjectToGUI()
    End Sub

    Private Sub lstData_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstData.SelectedIndexChanged
        GUIToObject()
    End Sub

    ''' <summary>
    ''' lblNumber holds the 1-based number of the entry last loaded into the text box, and an empty
    ''' label means none is loaded yet. The current text is committed to that entry before the newly
    ''' selected entry is loaded. Entry becomes the string form of True or False depending on
    ''' whether the name is non-empty.
    ''' </summary>
    Private Sub GUIToObject()
        If Me.lblNumber.Text <> "" Then
            With Me.EditActiveDirectoryDomainInfoList(CInt(Me.lblNumber.Text) - 1)
                .ActiveDirectoryDomain = Me.txtDomainName.Text
                If Me.txtDomainName.Text <> "" Then
                    .Entry = CStr(True)
                Else
                    .Entry = CStr(False)
                End If
            End With
            Me.lstData.Items(CInt(Me.lblNumber.Text) - 1).SubItems(3).Text = Me.txtDomainName.Text
        End If

        If Me.lstData.SelectedIndices.Count > 0 Then
            ' The label shows the entry's Index padded to two digits, and the commit step turns it
            ' back into a position with CInt minus one. Index must therefore equal the row's
            ' 1-based position.
            Me.lblNumber.Text = Me.EditActiveDirectoryDomainInfoList.Item(Me.lstData.SelectedIndices(0)).Index.PadLeft(2, CType("0", Char))
            Me.txtDomainName.Text = Me.EditActiveDirectoryDomainInfoList.Item(Me.lstData.SelectedIndices(0)).ActiveDirectoryDomain
        End If

        ' The default mark is refreshed before the statuses because SetDefaultMark can change the
        ' default number that SetDataStatus compares.
        SetDefaultMark()

        SetDataStatus(False)

        SetButtonEnable()

    End Sub

    Private Sub txtDomainName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDomainName.GotFocus
        Me.txtDomainName.SelectAll()
    End Sub

    Private Sub txtDomainName_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDomainName.KeyUp
        ' The selected row, if any, is updated here. The status is refreshed on every key so it
        ' follows the typing.
        If Me.lstData.SelectedItems.Count > 0 Then Me.lstData.SelectedItems.Item(0).SubItems(3).Text = Me.txtDomainName.Text


        GUIToObject()

    End Sub

    Private Sub btnDelete_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete_Acs.Click
        ' Clearing the name and committing empties the entry. If the original had a name, the row
        ' then shows Delete, and SetDefaultMark moves the default away when this row held it.
        Me.txtDomainName.Text = ""

        GUIToObject()

    End Sub

    ''' <summary>
    ''' True only when the selected row is not the default and has a name. It reads the first
    ''' selected item, so it relies on SetButtonEnable having checked that a row is selected.
    ''' </summary>
    Private Function IsNotDefaultRow() As Boolean
        If Me.lstData.SelectedItems.Item(0).SubItems(COLUMN_DEFAULT).Text = "" Then
            If Me.lstData.SelectedItems.Item(0).SubItems(COLUMN_DOMAIN_NAME).Text = "" Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Enables the delete button only when the selected row has a domain name to clear.
    ''' </summary>
    Private Function IsDataExist() As Boolean
        If Me.lstData.SelectedItems.Item(0).SubItems(COLUMN_DOMAIN_NAME).Text = "" Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Both buttons are disabled when the list is empty or nothing is selected, because the two
    ''' helper checks read the selected row.
    ''' </summary>
    Private Sub SetButtonEnable()
        If Me.lstData.Items.Count = 0 Then
            SetDefaultButtonEnable(False)
            SetDeleteButtonEnable(False)
            Exit Sub
        End If

        If Me.lstData.SelectedItems.Count = 0 Then
            SetDefaultButtonEnable(False)
            SetDeleteButtonEnable(False)
            Exit Sub
        End If

        SetDefaultButtonEnable(IsNotDefaultRow)
        SetDeleteButtonEnable(IsDataExist)
    End Sub

    Private Sub SetDefaultButtonEnable(ByVal blnEnable As Boolean)
        Me.btnDefaultSetting_Acs.Enabled = blnEnable
    End Sub

    Private Sub SetDeleteButtonEnable(ByVal blnEnable As Boolean)
        Me.btnDelete_Acs.Enabled = blnEnable
    End Sub

    Private Sub btnDefaultSetting_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultSetting_Acs.Click
        ' Converts the padded number column to an unpadded string, e.g. "03" becomes "3".
        ' SetDataStatus compares it as a string with the original default, and "03" would not
        ' equal "3".
        Me.myEditDefaultActiveDirectoryDomain = CInt(Me.lstData.SelectedItems.Item(0).SubItems(COLUMN_NUMBER).Text).ToString()

        GUIToObject()

    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        CFormUtility.DoShowHelp(Me, Me.HelpProvider1)
    End Sub
#End Region

End Class
End Namespace
