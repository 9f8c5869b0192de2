' Builds column sets for three two-column name-and-value lists (basic information, last access and
' device status) and rebuilds a ListView's columns from any such set. Each set puts a label column
' at index 0 with the shared TITLE_WIDTH and a value column at index 1 with width -2. The three
' lists therefore share one column shape.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl

Namespace Utility

    Public Class CDeviceBasicInfo

#Region "Declare"

        ''' <summary>
        ''' Label column width shared by all three sets; changing it resizes the first column of
        ''' each list together.
        ''' </summary>
        Private Const TITLE_WIDTH As Integer = 100

#End Region

#Region "CreateListColumns : 基本情報を表示するためのListColumnを作成する"

        ''' <summary>
        ''' 基本情報を表示するためのListColumnを作成する
        ''' </summary>
        ''' <returns>作成された基本情報ListのcolumnCollectionを返す</returns>
        ''' <remarks></remarks>
        Public Shared Function CreateBasicListColumns() As CListView.CListColumnCollection

            '基本情報設定
            Dim objListColumnCollection As New CListView.CListColumnCollection
            With objListColumnCollection
                ' Only the header resource names differ between the three builders; the indexes,
                ' widths and alignment are identical.
                .Add(New CListView.CListColumn(0, CResource.GetResource("ListColumn_CommonItemName", "", ""), TITLE_WIDTH, HorizontalAlignment.Left, True))
                .Add(New CListView.CListColumn(1, CResource.GetResource("ListColumn_CommonItemValue", "", ""), -2, HorizontalAlignment.Left, True))
            End With

            Return objListColumnCollection

        End Function

#End Region

#Region "CreateLastAccessListColumns : Last Access情報を表示するためのListColumnを作成する"

        ''' <summary>
        ''' Last Access情報を表示するためのListColumnを作成する
        ''' </summary>
        ''' <returns>作成されたLast Access情報ListのcolumnCollectionを返す</returns>
        ''' <remarks></remarks>
        Public Shared Function CreateLastAccessListColumns() As CListView.CListColumnCollection

            '基本情報設定
            Dim objListColumnCollection As New CListView.CListColumnCollection
            With objListColumnCollection
                ' The last access list pairs a function name in the label column with its last
                ' access date in the value column.
                .Add(New CListView.CListColumn(0, CResource.GetResource("ListColumn_FunctionName", "", ""), TITLE_WIDTH, HorizontalAlignment.Left, True))
                .Add(New CListView.CListColumn(1, CResource.GetResource("ListColumn_LastAccessDate", "", ""), -2, HorizontalAlignment.Left, True))
            End With

            Return objListColumnCollection

        End Function

#End Region

#Region "CreateDeviceStatusListColumns : Status情報を表示するためのListColumnを作成する"

        ''' <summary>
        ''' Status情報を表示するためのListColumnを作成する
        ''' </summary>
        ''' <returns>作成されたStatus情報ListのcolumnCollectionを返す</returns>
        ''' <remarks></remarks>
        Public Shared Function CreateDeviceStatusListColumns() As CListView.CListColumnCollection

            'Status情報
            Dim objListColumnCollection As New CListView.CListColumnCollection
            With objListColumnCollection
                ' Status items and their values follow the same label-plus-value shape.
                .Add(New CListView.CListColumn(0, CResource.GetResource("ListColumn_DeviceStatusItem", "", ""), TITLE_WIDTH, HorizontalAlignment.Left, True))
                .Add(New CListView.CListColumn(1, CResource.GetResource("ListColumn_DeviceStatusValue", "", ""), -2, HorizontalAlignment.Left, True))
            End With

            Return objListColumnCollection

        End Function

#End Region

#Region "ResetListColumns : ListColumnの再割り当てと、割り当て済みコントロールの破棄を行う"

        '-------------------------------------------------------------------------------
        ''ResetListColumns : ListColumnの再割り当てと、割り当て済みコントロールの破棄を行う
        '-------------------------------------------------------------------------------
        ''' <summary>
        ''' ListColumnの再割り当てと、割り当て済みコントロールの破棄を行う
        ''' </summary>
        ''' <param name="objListColumnCollection">基本情報のcolumnCollection情報</param>
        ''' <param name="lstView">ListView</param>
        ''' <remarks></remarks>
        Public Shared Sub ResetListColumns(ByVal objListColumnCollection As CListView.CListColumnCollection, _
                                           ByVal lstView As ListView)

            With lstView
                ' Clear removes all items as well as all columns, so rows must be filled again
                ' after rebuilding. Columns are then added in the collection's order, which keeps
                ' index 0 leftmost.
                .Clear()

                For Each objListColumn As CListView.CListColumn In objListColumnCollection
                    objListColumn.AddColumn(.Columns)
                Next

            End With
        End Sub

#End Region

    End Class
End Namespace
