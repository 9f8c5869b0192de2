' Describes one list-view column: its position number, title, width, alignment and visibility,
' plus a ColumnHeader built from those values at construction. Later property sets change only the
' value they name, so the fields and the stored header can diverge, which is why Equals checks
' both. AddColumn puts a column into a ListView's header collection only when it is visible,
' building a new header from the fields rather than adding the stored ColumnHeader.
Namespace MainControl.CListView
Public Class CListColumn
    Private myHeaderTitle As String
    Private myColumnWidth As Integer
    Private myTitleAlignment As System.Windows.Forms.HorizontalAlignment
    ''' <summary>
    ''' Created in the constructor; replacing it through the ColumnHeader property does not update
    ''' the title, width or alignment fields.
    ''' </summary>
    Private myColumnHeader As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Carried through copies and comparisons but not used by AddColumn, so ListView column
    ''' positions need not match ItemNo.
    ''' </summary>
    Private myItemNo As Integer
    Private myColumnVisible As Boolean

    Public Property HeaderTitle() As String
        Get
            Return Me.myHeaderTitle
        End Get
        Set(ByVal value As String)
            Me.myHeaderTitle = value
        End Set
    End Property

    Public Property ColumnWidth() As Integer
        Get
            Return Me.myColumnWidth
        End Get
        Set(ByVal value As Integer)
            Me.myColumnWidth = value
        End Set
    End Property

    Public Property TitleAlignment() As System.Windows.Forms.HorizontalAlignment
        Get
            Return Me.myTitleAlignment
        End Get
        Set(ByVal value As System.Windows.Forms.HorizontalAlignment)
            Me.myTitleAlignment = value
        End Set
    End Property

    Public Property ColumnHeader() As System.Windows.Forms.ColumnHeader
        Get
            Return Me.myColumnHeader
        End Get
        Set(ByVal value As System.Windows.Forms.ColumnHeader)
            Me.myColumnHeader = value
        End Set
    End Property

    Public Property ColumnVisible() As Boolean
        Get
            Return Me.myColumnVisible
        End Get
        Set(ByVal value As Boolean)
            Me.myColumnVisible = value
        End Set
    End Property

    Public Property ItemNo() As Integer
        Get
            Return Me.myItemNo
        End Get
        Set(ByVal value As Integer)
            Me.myItemNo = value
        End Set
    End Property

    ''' <summary>
    ''' blnColumnVisible defaults to True, so callers passing four arguments get a column that
    ''' AddColumn will add.
    ''' </summary>
    Public Sub New(ByVal intItemNo As Integer, ByVal strHeader As String, ByVal intWidth As Integer, ByVal objHorizontalAlignment As System.Windows.Forms.HorizontalAlignment, Optional ByVal blnColumnVisible As Boolean = True)
        Me.myItemNo = intItemNo
        Me.myHeaderTitle = strHeader
        Me.myColumnWidth = intWidth
        Me.myTitleAlignment = objHorizontalAlignment
        Me.myColumnHeader = New System.Windows.Forms.ColumnHeader()
        With Me.myColumnHeader
        .Text = Me.myHeaderTitle
        .Width = Me.myColumnWidth
        .TextAlign = Me.myTitleAlignment
    End With
        Me.myColumnVisible = blnColumnVisible

    End Sub

    ''' <summary>
    ''' Builds a new column, and thus a new ColumnHeader, from the current property values rather
    ''' than sharing this instance's header.
    ''' </summary>
    Public Function Copy() As CListColumn
        Dim objCopyColumn As New CListColumn(ItemNo _
                                             , HeaderTitle _
                                             , ColumnWidth _
                                             , TitleAlignment _
                                             , True _
                                             )
        Return objCopyColumn
    End Function

    ''' <summary>
    ''' objInfo and both HeaderTitle values must be non-Nothing, because they are dereferenced
    ''' without checks.
    ''' </summary>
    Public Function Equals(ByVal objInfo As CListColumn) As Boolean
        With objInfo
            If Not Me.ItemNo.Equals(.ItemNo) Then Return False
            If Not Me.HeaderTitle.Equals(.HeaderTitle) Then Return False
            If Not Me.ColumnWidth.Equals(.ColumnWidth) Then Return False
            If Not Me.TitleAlignment.Equals(.TitleAlignment) Then Return False
            If Not Me.ColumnVisible.Equals(.ColumnVisible) Then Return False

            ' The header is compared separately because its text, width and alignment can differ
            ' from the fields once properties have been set.
            If Not Me.ColumnHeader.Text.Equals(.ColumnHeader.Text) Then Return False
            If Not Me.ColumnHeader.Width.Equals(.ColumnHeader.Width) Then Return False
            If Not Me.ColumnHeader.TextAlign.Equals(.ColumnHeader.TextAlign) Then Return False
        End With
        Return True
    End Function

    '' <summary>Headerをリストボックスに追加する。</summary>
    Public Sub AddColumn(ByRef objHeaderCollection As System.Windows.Forms.ListView.ColumnHeaderCollection)
        ' A hidden column is skipped entirely, so columns numbered 0, 1 and 2 with 1 hidden give a
        ' ListView with two columns at positions 0 and 1.
        If myColumnVisible.Equals(True) Then
            objHeaderCollection.Add(me.myHeaderTitle, me.myColumnWidth, me.myTitleAlignment)
        End If
    End Sub

End Class
End Namespace
