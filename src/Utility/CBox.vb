' Defines the box list layout: four sub-item index constants, a builder for the matching column
' set, and a routine that rebuilds a ListView's columns from such a set. The set from
' CreateListColumns can be passed to ResetListColumns. Rows added later must place their sub-items
' at the same indexes for values to sit under the right headers.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl

Namespace Utility

    Public Class CBox

#Region "Declare"

        ''' <summary>
        ''' Column indexes handed to CListColumn in CreateListColumns; changing a value here changes
        ''' the position given to that column.
        ''' </summary>
        Public Const SUBITEM_BOX_ID As Integer = 0
        Public Const SUBITEM_BOX_NAME As Integer = 1
        Public Const SUBITEM_BOX_ATTRIBUTE As Integer = 2
        Public Const SUBITEM_OWNER As Integer = 3

#End Region

#Region "Createという名前で始まるメソッド"
        '----------------------------------------------------------------------
        'Createという名前で始まるメソッド
        '----------------------------------------------------------------------
        ''' <summary>
        ''' ボックスの情報を表示するためのListColumnを作成する
        ''' </summary>
        ''' <returns>作成されたボックス情報ListのcolumnCollectionを返す</returns>
        ''' <remarks></remarks>
        Public Shared Function CreateListColumns() As CListView.CListColumnCollection

            'ボックス情報リスト設定
            Dim objListColumnCollection As New CListView.CListColumnCollection

            With objListColumnCollection
                ' Header text comes from resources. The ID column is centred at width 60, the name
                ' column gets -2, and the attribute and owner columns get 80, all passed to
                ' CListColumn as given.
                .Add(New CListView.CListColumn(CBox.SUBITEM_BOX_ID, CResource.GetResource("ListColumn_BoxID", "", ""), 60, HorizontalAlignment.Center, True))
                .Add(New CListView.CListColumn(CBox.SUBITEM_BOX_NAME, CResource.GetResource("ListColumn_BoxName", "", ""), -2, HorizontalAlignment.Left, True))
                .Add(New CListView.CListColumn(CBox.SUBITEM_BOX_ATTRIBUTE, CResource.GetResource("ListColumn_BoxAttribute", "", ""), 80, HorizontalAlignment.Left, True))
                .Add(New CListView.CListColumn(CBox.SUBITEM_OWNER, CResource.GetResource("ListColumn_BoxOwner", "", ""), 80, HorizontalAlignment.Left, True))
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
        ''' <param name="objListColumnCollection">ボックス情報のcolumnCollection情報</param>
        ''' <param name="lstView">ListView</param>
        ''' <remarks></remarks>
        Public Shared Sub ResetListColumns(ByVal objListColumnCollection As CListView.CListColumnCollection, _
                                           ByVal lstView As ListView)

            With lstView
                ' ListView.Clear removes items as well as columns, so rows must be filled again
                ' after this call and no stale column remains. Columns are then re-added in the
                ' collection's order.
                .Clear()

                For Each objListColumn As CListView.CListColumn In objListColumnCollection
                    objListColumn.AddColumn(.Columns)
                Next

            End With
        End Sub

#End Region

    End Class
End Namespace
