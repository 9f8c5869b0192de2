' Groups three CDefineItem values, ContentNo, Entry and Content, into one record, each created by
' the constructor and exposed through a get/set property. CContentInfoList holds one of these
' records. It copies the record through Copy, which assigns the three current items to a new
' record, and compares it through Equals, which checks the three in declaration order.
Namespace Define.Objects.DevicePermanentSetting.Parameter.Scan
Public Class CContentInfo


#Region " Field "

    Private myContentNo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myEntry As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myContent As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Every property holds an item from the start. Equals relies on this, since it calls Equals on
    ''' each item without a Nothing check.
    ''' </summary>
    Public Sub New()
        myContentNo = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myEntry = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myContent = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    End Sub

#End Region

#Region " Property "

    Public Property ContentNo() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myContentNo
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myContentNo = value
        End Set
    End Property
    Public Property Entry() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myEntry
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myEntry = value
        End Set
    End Property
    Public Property Content() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myContent
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myContent = value
        End Set
    End Property

#End Region

#Region " Method "

    ''' <summary>
    ''' The items made by the new record's constructor are overwritten with this record's instances,
    ''' so whether the two records share state depends on CDefineItem being a reference type.
    ''' CContentInfoList.Copy calls this method for its nested record.
    ''' </summary>
    Public Function Copy() As CContentInfo
        Dim obj As New CContentInfo
        With obj
            .ContentNo = Me.ContentNo
            .Entry = Me.Entry
            .Content = Me.Content
        End With
        Return obj
    End Function

    ''' <summary>
    ''' Returns False at the first of ContentNo, Entry and Content that differs, and True only if
    ''' all three match. For example, records that differ only in Content pass two checks and fail
    ''' the third. A Nothing argument throws at .ContentNo.
    ''' </summary>
    Public Overloads Function Equals(ByVal objInfo As CContentInfo) As Boolean
        With objInfo
            If Me.ContentNo.Equals(.ContentNo) = False Then
                Return False
            End If
            If Me.Entry.Equals(.Entry) = False Then
                Return False
            End If
            If Me.Content.Equals(.Content) = False Then
                Return False
            End If
        End With
        Return True
    End Function

#End Region

End Class
End Namespace
