' Holds the counters recorded for one AuthNo entry: an AuthNo and a UserType item plus five
' counter lists for totals, copy, print, scan and fax, and total size. Copy builds a duplicate,
' passing each list through its own Copy. Equals compares the two identity items first and then
' the five lists, stopping at the first difference. Every property starts as a new instance, so a
' freshly built object can be copied or compared at once.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Auth.Parameter.AuthCounter

Namespace Define.Objects.Auth

    Public Class CAuthCounter
        ''' <summary>
        ''' AuthNo
        ''' </summary>
        Public Property AuthNo() As CDefineItem = New CDefineItem

        ''' <summary>
        ''' UserType
        ''' </summary>
        Public Property UserType() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' TotalCounterList
        ''' </summary>
        Public Property TotalCounterList() As CTotalCounterList = New CTotalCounterList
        ''' <summary>
        ''' CopyCounterList
        ''' </summary>
        Public Property CopyCounterList() As CCopyCounterList = New CCopyCounterList
        ''' <summary>
        ''' PrintCounterList
        ''' </summary>
        Public Property PrintCounterList() As CPrintCounterList = New CPrintCounterList
        ''' <summary>
        ''' ScanFaxCounterList
        ''' </summary>
        Public Property ScanFaxCounterList() As CScanFaxCounterList = New CScanFaxCounterList
        ''' <summary>
        ''' TotalSizeCounterList
        ''' </summary>
        Public Property TotalSizeCounterList() As CTotalSizeCounterList = New CTotalSizeCounterList

        ''' <summary>
        ''' オブジェクト複製処理
        ''' </summary>
        Public Function Copy() As CAuthCounter

            Dim result As New CAuthCounter

            With result
                ' AuthNo and UserType are assigned without a Copy call, while the five lists below
                ' go through the Copy of their own types.
                .AuthNo = Me.AuthNo
                .UserType = Me.UserType
                .TotalCounterList = Me.TotalCounterList.Copy
                .CopyCounterList = Me.CopyCounterList.Copy
                .PrintCounterList = Me.PrintCounterList.Copy
                .ScanFaxCounterList = Me.ScanFaxCounterList.Copy
                .TotalSizeCounterList = Me.TotalSizeCounterList.Copy
            End With

            Return result
        End Function
        ''' <summary>
        ''' オブジェクト比較処理
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト</param>
        Public Function Equals(ByVal objInfo As CAuthCounter) As Boolean

            ' A Nothing objInfo throws on the first member access. Because AuthNo is checked
            ' first, two objects with different AuthNo values return False after a single
            ' comparison, before any counter list is looked at.
            With objInfo

                If Not Me.AuthNo.Equals(.AuthNo) Then
                    Return False
                End If

                If Not Me.UserType.Equals(.UserType) Then
                    Return False
                End If

                If Not Me.TotalCounterList.Equals(.TotalCounterList) Then
                    Return False
                End If

                If Not Me.CopyCounterList.Equals(.CopyCounterList) Then
                    Return False
                End If

                If Not Me.PrintCounterList.Equals(.PrintCounterList) Then
                    Return False
                End If

                If Not Me.ScanFaxCounterList.Equals(.ScanFaxCounterList) Then
                    Return False
                End If

                If Not Me.TotalSizeCounterList.Equals(.TotalSizeCounterList) Then
                    Return False
                End If

            End With
            ' This line is reached only when all seven member comparisons pass.
            Return True
        End Function
    End Class

End Namespace
