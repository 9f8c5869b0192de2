' Builds the four-column set for the device counter list and rebuilds a ListView's columns from
' it, using the same clear-and-add approach as CBox and CDeviceBasicInfo.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl

Namespace Utility
    ''' <summary>
    ''' Counter情報を表示するためのListColumnを作成するクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CDeviceCounterInfo

#Region "CreateListColumns : Counter情報を表示するためのListColumnを作成する"

        ''' <summary>
        ''' Counter情報を表示するためのListColumnを作成する
        ''' </summary>
        ''' <returns>作成されたCounter情報ListのcolumnCollectionを返す</returns>
        ''' <remarks></remarks>
        Public Shared Function CreateListColumns() As CListView.CListColumnCollection

            'Device Data(Counter)
            Dim objListColumnCollection As New CListView.CListColumnCollection
            With objListColumnCollection
                ' Counter type, colour group and colour type get fixed widths. The count column at
                ' index 3 is right-aligned so that numbers line up, and it takes width -2.
                .Add(New CListView.CListColumn(0, CResource.GetResource("ListColumn_CounterType", "", ""), 90, HorizontalAlignment.Left, True))
                .Add(New CListView.CListColumn(1, CResource.GetResource("ListColumn_CounterColorGroup", "", ""), 100, HorizontalAlignment.Left, True))
                .Add(New CListView.CListColumn(2, CResource.GetResource("ListColumn_CounterColorType", "", ""), 100, HorizontalAlignment.Left, True))
                .Add(New CListView.CListColumn(3, CResource.GetResource("ListColumn_CounterCount", "", ""), -2, HorizontalAlignment.Right, True))
            End With

            Return objListColumnCollection

        End Function

#End Region

#Region "ResetListColumns : ListColumnの再割り当てと、割り当て済みコントロールの破棄を行う"

        '------------------------------------------------------------------------------
        'ResetListColumns:ListColumnの再割り当てと、割り当て済みコントロールの破棄を行う。
        '------------------------------------------------------------------------------
        ''' <summary>
        ''' ListColumnの再割り当てと、割り当て済みコントロールの破棄を行う
        ''' </summary>
        ''' <param name="objListColumnCollection">Counter情報のcolumnCollection情報</param>
        ''' <param name="lstView">ListView</param>
        ''' <remarks></remarks>
        Public Shared Sub ResetListColumns(ByVal objListColumnCollection As CListView.CListColumnCollection, _
                                           ByVal lstView As ListView)
            With lstView
                ' ListView.Clear drops the existing rows too, so counter rows have to be added
                ' again afterwards. Columns follow the collection's order, with index 0 first.
                .Clear()

                For Each objListColumn As CListView.CListColumn In objListColumnCollection
                    objListColumn.AddColumn(.Columns)
                Next

            End With
        End Sub

#End Region

    End Class
End Namespace
