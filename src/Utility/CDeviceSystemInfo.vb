' Describes the two-column list layout that shows device system information as item name and value
' pairs, and rebuilds a ListView's columns from such a layout. CreateListColumns makes a fresh
' collection each time, and ResetListColumns applies one to a ListView.
Namespace Utility
    Public Class CDeviceSystemInfo
        ''' <summary>
        ''' Fixed width of the item-name column. The value column is given -2 instead.
        ''' </summary>
        Private Const TITLE_WIDTH As Integer = 180

        Public Shared Function CreateListColumns() As MainControl.CListView.CListColumnCollection
            Dim _objListColumnCollection As New MainControl.CListView.CListColumnCollection

            With _objListColumnCollection
                .Add(New MainControl.CListView.CListColumn(0,
                                                           Library.CResource.GetResource("ListColumn_CommonItemName"),
                                                           TITLE_WIDTH,
                                                           HorizontalAlignment.Left,
                                                           True))
                .Add(New MainControl.CListView.CListColumn(1,
                                                           Library.CResource.GetResource("ListColumn_CommonItemValue"),
                                                           -2,
                                                           HorizontalAlignment.Left,
                                                           True))
            End With

            Return _objListColumnCollection
        End Function

        Public Shared Sub ResetListColumns(ByVal objListColumnCollection As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection,
                                           lstView As ListView)


            Dim _objListColumn As Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumn

            With lstView
                ' ListView.Clear removes every item as well as every column, so rows must be added
                ' again after the columns are rebuilt.
                .Clear()
                For Each _objListColumn In objListColumnCollection
                    _objListColumn.AddColumn(.Columns)
                Next
            End With
        End Sub

    End Class
End Namespace
