' Combines an ArraySize item with one CTotalSizeCounter, under the property name SizeCounter, and
' copies or compares them as a unit. Copy gives the new list a separate CTotalSizeCounter through
' that class's Copy, while ArraySize is assigned directly. Equals runs ArraySize first, then
' CTotalSizeCounter.Equals.
Namespace Define.Objects.Auth.Parameter.AuthCounter
Public Class CTotalSizeCounterList
#Region "[ メンバ定義 ]"
    Private myArraySize As Defines.Parameter.CDefineItem
    Private mySizeCounter As CTotalSizeCounter
#End Region
#Region "[ プロパティ定義 ]"
    ' [ プロパティ:ArraySize ]
    Public Property ArraySize() As Defines.Parameter.CDefineItem
        Get
            Return Me.myArraySize
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myArraySize = Value
        End Set
    End Property
    ' [ プロパティ:SizeCounter ]
    Public Property SizeCounter() As CTotalSizeCounter
        Get
            Return Me.mySizeCounter
        End Get
        Set(ByVal Value As CTotalSizeCounter)
            Me.mySizeCounter = Value
        End Set
    End Property
#End Region
#Region "[ メソッド定義 ]"
    ' [ メソッド:Constructor ]
    Public Sub New()
        Me.myArraySize = New Defines.Parameter.CDefineItem()
        Me.mySizeCounter = New CTotalSizeCounter()
    End Sub
    ' [ メソッド:Copy() ]
    Public Function Copy() As CTotalSizeCounterList
        Dim objInfo As New CTotalSizeCounterList()
        With objInfo
            .ArraySize = Me.ArraySize
            ' Unlike ArraySize, the counter goes through CTotalSizeCounter.Copy, so this throws if
            ' SizeCounter was set to Nothing.
            .SizeCounter = Me.SizeCounter.Copy()
        End With
        Return objInfo
    End Function
    ' [ メソッド:Equals() ]
    Public Overloads Function Equals(ByVal objInfo As CTotalSizeCounterList) As Boolean
        With objInfo
            ' Two lists are equal here only when ArraySize matches and both size counters match on
            ' SizeCode and Count.
            If (Me.ArraySize.Equals(.ArraySize) = False) Then Return False
            If (Me.SizeCounter.Equals(.SizeCounter) = False) Then Return False
        End With
        Return True
    End Function
#End Region
#Region "[ クラス定義 ]"
#End Region
End Class
End Namespace
