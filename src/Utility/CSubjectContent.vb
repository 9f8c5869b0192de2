' Supports editing the e-mail subject and content lists of a scan setting. It validates a scan
' setting and turns any failure into a resource key. It checks whether the selected subject or
' content number, or the current list, differs from an original copy, and it passes on the lists'
' error flags. It also builds two list layouts that share the SUBITEM_* indexes, and
' ResetListColumns loads either layout into a ListView.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace Utility
Public Class CSubjectContent

    ''' <summary>
    ''' Column indexes shared by the subject and content layouts: status, then number, then the text
    ''' column.
    ''' </summary>
    Public Const SUBITEM_EDIT_MODE As Int32 = 0
    Public Const SUBITEM_NUMBER As Int32 = 1
    Public Const SUBITEM_NAME As Int32 = 2


    ''' <summary>
    ''' Returns True when Define.Validater accepts objScan; otherwise returns False, with
    ''' strErrorResource built from the validator's error status and format pattern.
    ''' </summary>
    Public Shared Function Validator(ByVal objScan As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.CScan, ByRef strErrorResource As String) As Boolean
        ' Cleared first so that a successful call leaves the caller an empty key rather than
        ' whatever value came in.
        strErrorResource = ""

        If (Not Define.Validater.Execute(objScan)) Then
            ' The error details are read back from Define.Validater itself, so this step must come
            ' after the Execute call that failed.
            strErrorResource = CValidateError.ToResource(Define.Validater.ErrorStatus, Define.Validater.ErrorFormatPatternValue)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' データの件名が編集されたかを返す
    ''' </summary>
    ''' <param name="objDevicePermanentSetting">現在のオブジェクト</param>
    ''' <param name="objOriginalDevicePermanentSetting">元のオブジェクト</param>
    ''' <returns>編集した場合にTRUEを返す</returns>
    Public Shared Function IsSubjectEdited(ByVal objDevicePermanentSetting As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.CDevicePermanentSetting, _
                           ByVal objOriginalDevicePermanentSetting As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.CDevicePermanentSetting) As Boolean

        Dim iSubjectNo As Int32
        ' A SubjectNo that is not numeric counts as 0, so an empty value and "0" compare as
        ' unchanged. CInt rounds a numeric string, for example "2.5" becomes 2. A numeric value
        ' beyond the Int32 range makes CInt throw.
        If IsNumeric(objDevicePermanentSetting.Scan.ScanDefault.SendDetailMode.Email.SubjectNo) Then
            iSubjectNo = CInt(objDevicePermanentSetting.Scan.ScanDefault.SendDetailMode.Email.SubjectNo)
        Else
            iSubjectNo = 0
        End If

        Dim iOrgSubjectNo As Int32
        If IsNumeric(objOriginalDevicePermanentSetting.Scan.ScanDefault.SendDetailMode.Email.SubjectNo) Then
            iOrgSubjectNo = CInt(objOriginalDevicePermanentSetting.Scan.ScanDefault.SendDetailMode.Email.SubjectNo)
        Else
            iOrgSubjectNo = 0
        End If

        ' A different selected number is enough to report an edit. When the numbers match, only
        ' the current object's SubjectSettingList edited flag decides, and the original object's
        ' list is never consulted.
        If iSubjectNo <> iOrgSubjectNo Then
            Return True
        End If

        ' 件名Listの編集をチェック
        Return objDevicePermanentSetting.Scan.SubjectSettingList.IsEdited

    End Function

    ''' <summary>
    ''' Passes the collection's own error flag through; a Nothing collection throws when IsError is
    ''' read.
    ''' </summary>
    Public Shared Function IsSubjectError(ByVal objSubjectSettingCollection As CSubjectSettingCollection) As Boolean
        Return objSubjectSettingCollection.IsError
    End Function

    ''' <summary>
    ''' データのContentが編集されたかを返す
    ''' </summary>
    ''' <param name="objDevicePermanentSetting">現在のオブジェクト</param>
    ''' <param name="objOriginalDevicePermanentSetting">元のオブジェクト</param>
    ''' <returns>編集した場合にTRUEを返す</returns>
    Public Shared Function IsContentEdited(ByVal objDevicePermanentSetting As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.CDevicePermanentSetting, _
                           ByVal objOriginalDevicePermanentSetting As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.CDevicePermanentSetting) As Boolean

        Dim iContentNo As Int32
        ' Follows the same rule as the subject check: a non-numeric ContentNo is 0, and when the
        ' numbers match, the current ContentSettingList flag alone decides.
        If IsNumeric(objDevicePermanentSetting.Scan.ScanDefault.SendDetailMode.Email.ContentNo) Then
            iContentNo = CInt(objDevicePermanentSetting.Scan.ScanDefault.SendDetailMode.Email.ContentNo)
        Else
            iContentNo = 0
        End If

        Dim iOrgContentNo As Int32
        If IsNumeric(objOriginalDevicePermanentSetting.Scan.ScanDefault.SendDetailMode.Email.ContentNo) Then
            iOrgContentNo = CInt(objOriginalDevicePermanentSetting.Scan.ScanDefault.SendDetailMode.Email.ContentNo)
        Else
            iOrgContentNo = 0
        End If

        If iContentNo <> iOrgContentNo Then
            Return True
        End If

        ' 内容Listの編集をチェック
        Return objDevicePermanentSetting.Scan.ContentSettingList.IsEdited

    End Function

    Public Shared Function IsContentError(ByVal objContentSettingCollection As CContentSettingCollection) As Boolean
        Return objContentSettingCollection.IsError
    End Function


    Public Shared Function CreateListContentColumns() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection
        Dim objColumnCollection As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection

        With objColumnCollection
            .Add(New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumn(SUBITEM_EDIT_MODE, Library.CResource.GetResource("ListColumn_Status"), 65, HorizontalAlignment.Left))
            .Add(New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumn(SUBITEM_NUMBER, Library.CResource.GetResource("ListColumn_No"), 40, HorizontalAlignment.Center))
            ' The status and number columns keep fixed widths of 65 and 40. The text column gets
            ' -2, which a WinForms ListView column treats as auto-size to its header, filling the
            ' remaining width when it is the last column.
            .Add(New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumn(SUBITEM_NAME, Library.CResource.GetResource("ListColumn_MailText"), -2, HorizontalAlignment.Left))
        End With
        Return objColumnCollection
    End Function

    Public Shared Function CreateListSubjectColumns() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection
        Dim objColumnCollection As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection

        With objColumnCollection
            .Add(New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumn(SUBITEM_EDIT_MODE, Library.CResource.GetResource("ListColumn_Status"), 65, HorizontalAlignment.Left))
            .Add(New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumn(SUBITEM_NUMBER, Library.CResource.GetResource("ListColumn_No"), 40, HorizontalAlignment.Center))
            ' Same layout as the content list; only the resource key of the third header differs.
            .Add(New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumn(SUBITEM_NAME, Library.CResource.GetResource("ListColumn_MailTitle"), -2, HorizontalAlignment.Left))
        End With
        Return objColumnCollection
    End Function

    Public Shared Sub ResetListColumns(ByVal objListColumnCollection As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection, ByVal lstView As ListView)
        With lstView
            ' ListView.Clear removes the items along with the columns, so any rows must be added
            ' again after the layout is reset.
            .Clear()
            For Each objListColumn As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumn In objListColumnCollection
                objListColumn.AddColumn(.Columns)
            Next
        End With
    End Sub

End Class
End Namespace
