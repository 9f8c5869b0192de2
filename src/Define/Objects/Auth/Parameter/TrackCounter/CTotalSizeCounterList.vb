' Holds an ArraySize definition item paired with a CTotalSizeCounter, and offers Copy and a typed
' Equals over the pair. Both fields start as fresh instances, so neither getter returns Nothing
' unless a caller assigns it.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth.Parameter.TrackCounter
Public Class CTotalSizeCounterList
    Private myArraySize As New CDefineItem
    Private mySizeCounter As New CTotalSizeCounter

    Public Property ArraySize() As CDefineItem
        Set(ByVal Value As CDefineItem)
            myArraySize = Value
        End Set
        Get
            Return myArraySize
        End Get
    End Property
    Public Property SizeCounter() As CTotalSizeCounter
        Set(ByVal Value As CTotalSizeCounter)
            mySizeCounter = Value
        End Set
        Get
            Return mySizeCounter
        End Get
    End Property

    Public Function Copy() As CTotalSizeCounterList
        Dim objInstance As New CTotalSizeCounterList
        With objInstance
            ' The copy shares this CDefineItem instance, while SizeCounter below gets its own
            ' object through CTotalSizeCounter.Copy.
            .ArraySize = Me.ArraySize
            .SizeCounter = Me.SizeCounter.Copy
        End With

        Return objInstance
    End Function

    ''' <summary>
    ''' Overloads Object.Equals rather than overriding it; ArraySize is compared first, and a
    ''' Nothing argument throws at the first member access.
    ''' </summary>
    Public Function Equals(ByVal objInfo As CTotalSizeCounterList) As Boolean
        With objInfo
            If Not Me.ArraySize.Equals(.ArraySize) Then
                Return False
            End If
            If Not Me.SizeCounter.Equals(.SizeCounter) Then
                Return False
            End If
        End With
        Return True
    End Function

End Class
End Namespace
