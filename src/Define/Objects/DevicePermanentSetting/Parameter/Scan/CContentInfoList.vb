' Pairs an ArraySize item with a single nested CContentInfo record, both created by the
' constructor. Copy assigns ArraySize directly but builds the record through CContentInfo.Copy.
' Equals compares ArraySize first, then the record through CContentInfo.Equals.
Namespace Define.Objects.DevicePermanentSetting.Parameter.Scan
Public Class CContentInfoList

#Region " Field "

    Private myArraySize As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    ''' <summary>
    ''' This is a single record, not a collection. The class never reads ArraySize or relates it to
    ''' the record.
    ''' </summary>
    Private myContentInfo As CContentInfo

#End Region

#Region " Consrtuctor "

    Public Sub New()
        myArraySize = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myContentInfo = New CContentInfo
    End Sub

#End Region

#Region " Property "

    Public Property ArraySize() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myArraySize
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myArraySize = value
        End Set
    End Property
    Public Property ContentInfo() As CContentInfo
        Get
            Return myContentInfo
        End Get
        Set(ByVal value As CContentInfo)
            myContentInfo = value
        End Set
    End Property

#End Region

#Region " Method "

    ''' <summary>
    ''' ContentInfo.Copy written without parentheses still calls CContentInfo.Copy, so the new list
    ''' gets a fresh record whose three items are the current ones.
    ''' </summary>
    Public Function Copy() As CContentInfoList
        Dim obj As New CContentInfoList
        With obj
            .ArraySize = Me.ArraySize
            .ContentInfo = Me.ContentInfo.Copy
        End With
        Return obj
    End Function

    ''' <summary>
    ''' A Nothing argument throws when .ArraySize is read, and record equality is left to
    ''' CContentInfo.Equals.
    ''' </summary>
    Public Overloads Function Equals(ByVal objInfo As CContentInfoList) As Boolean
        With objInfo
            If Me.ArraySize.Equals(.ArraySize) = False Then
                Return False
            End If
            If Me.ContentInfo.Equals(.ContentInfo) = False Then
                Return False
            End If
        End With
        Return True
    End Function

#End Region

End Class
End Namespace
