' Builds a three-column layout for a list view, with headers taken from resources, and loads such
' a layout into a ListView. CreateListColumns returns a new collection each call. ResetListColumns
' then replaces the view's columns with the collection's columns, in collection order.
Namespace Utility
Public Class CRunSetting

    Public Shared Function CreateListColumns() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection
        Dim objColumnCollection As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection

        With objColumnCollection
            ' Indexes 0 to 2 fix the column order; widths are 120, 100 and 100, and only the first
            ' column is left-aligned.
            .Add(New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumn(0, Library.CResource.GetResource("ListColumn_RunStatus"), 120, HorizontalAlignment.Left))
            .Add(New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumn(1, Library.CResource.GetResource("ListColumn_RunDay"), 100, HorizontalAlignment.Center))
            .Add(New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumn(2, Library.CResource.GetResource("ListColumn_RunWeekDay"), 100, HorizontalAlignment.Center))
        End With
        Return objColumnCollection
    End Function

    Public Shared Sub ResetListColumns(ByVal objListColumnCollection As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection, ByVal lstView As ListView)
        With lstView
            ' ListView.Clear removes the items as well as the columns, so the caller must add the
            ' rows again after this call.
            .Clear()
            For Each objListColumn As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumn In objListColumnCollection
                objListColumn.AddColumn(.Columns)
            Next
        End With
    End Sub

End Class
End Namespace
