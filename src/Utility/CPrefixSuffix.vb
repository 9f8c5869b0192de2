' Static helpers for a prefix/suffix settings list. They check a scan's filename settings through
' the shared validator and turn a failure into an error resource key. They report edited and error
' state for the prefix and suffix collections, and they build and apply the list view's four
' columns. The SUBITEM constants index the same columns that CreateListColumns creates, so both
' must change together.
Imports System.Web
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Namespace Utility
    Public Class CPrefixSuffix


#Region "Constants"

        ''' <summary>
        ''' Sub-item indices line up with column indices 0 to 3 in CreateListColumns: status,
        ''' number, prefix, suffix.
        ''' </summary>
        Public Const SUBITEM_EDIT_MODE As Integer = 0
        Public Const SUBITEM_NUMBER As Integer = 1
        Public Const SUBITEM_PREFIX As Integer = 2
        Public Const SUBITEM_SUFFIX As Integer = 3


#End Region

#Region "Methods"


        ''' <summary>
        ''' Validate Filename According to Rule Set Default
        ''' </summary>
        ''' <param name="objScan"></param>
        ''' <param name="strErrorResource"></param>
        ''' <returns></returns>
        Public Shared Function Validator(ByVal objScan As CScan, ByRef strErrorResource As String) As Boolean
            ' Cleared first, so a caller reading the ByRef value after success gets an empty
            ' string, not a stale message.
            strErrorResource = ""
            If (Not v2.Plugin.GsLpPh20Plugin.Define.Validater.Execute(objScan)) Then
                ' The error status and pattern value are read from the validator only after
                ' Execute has failed, so this line must stay after the Execute call.
                strErrorResource = CValidateError.ToResource(Define.Validater.ErrorStatus, v2.Plugin.GsLpPh20Plugin.Define.Validater.ErrorFormatPatternValue)
                Return False
            End If

            Return True
        End Function

        ''' <summary>
        ''' Get prefix list are being edited
        ''' </summary>
        ''' <param name="objPrefixSettingCollection"></param>
        ''' <returns></returns>
        Public Shared Function IsPrefixEdited(ByVal objPrefixSettingCollection As CPrefixSettingCollection) As Boolean

            ' This only passes the flag through, so a Nothing collection raises a
            ' NullReferenceException here and in the three similar checks below.
            Return objPrefixSettingCollection.IsEdited
        End Function

        ''' <summary>
        ''' Check Prefix list is error
        ''' </summary>
        ''' <param name="objPrefixSettingCollection"></param>
        ''' <returns></returns>
        Public Shared Function IsPrefixError(ByVal objPrefixSettingCollection As CPrefixSettingCollection) As Boolean

            Return objPrefixSettingCollection.IsError
        End Function

        ''' <summary>
        ''' Get suffix list are being edited
        ''' </summary>
        ''' <param name="objSuffixSettingCollection"></param>
        ''' <returns></returns>
        Public Shared Function IsSuffixEdited(ByVal objSuffixSettingCollection As CSuffixSettingCollection) As Boolean

            Return objSuffixSettingCollection.IsEdited
        End Function

        ''' <summary>
        ''' Check suffix list is error
        ''' </summary>
        ''' <param name="objSuffixSettingCollection"></param>
        ''' <returns></returns>
        Public Shared Function IsSuffixError(ByVal objSuffixSettingCollection As CSuffixSettingCollection) As Boolean

            Return objSuffixSettingCollection.IsError
        End Function


        Public Shared Function CreateListColumns() As CListColumnCollection
            Dim objColumns As New CListColumnCollection

            With objColumns
                ' The widths add up to 305 pixels: 65 for status, 40 for the centred number, and
                ' 100 each for prefix and suffix. The first argument is the index that the SUBITEM
                ' constants refer to.
                .Add(New CListColumn(0, CResource.GetResource("ListColumn_Status", "", ""), 65, HorizontalAlignment.Left, True))
                .Add(New CListColumn(1, CResource.GetResource("ListColumn_No", "", ""), 40, HorizontalAlignment.Center, True))
                .Add(New CListColumn(2, CResource.GetResource("ListColumn_Prefix", "", ""), 100, HorizontalAlignment.Left, True))
                .Add(New CListColumn(3, CResource.GetResource("ListColumn_Suffix", "", ""), 100, HorizontalAlignment.Left, True))
            End With

            Return objColumns
        End Function

        ''' <summary>
        ''' Reset list columns
        ''' </summary>
        ''' <param name="objListColumnCollection"></param>
        ''' <param name="lstView"></param>
        Public Shared Sub ResetListColumns(ByVal objListColumnCollection As CListColumnCollection, ByVal lstView As ListView)
            Dim objCol As CListColumn
            With lstView
                ' ListView.Clear removes all items as well as all columns, so any rows have to be
                ' filled in again after this reset.
                .Clear()
                For Each objCol In objListColumnCollection
                    ' Each column adds itself to the view's columns in the collection's order, and
                    ' that order sets its display position.
                    objCol.AddColumn(.Columns)
                Next
            End With

        End Sub

#End Region
    End Class
End Namespace
