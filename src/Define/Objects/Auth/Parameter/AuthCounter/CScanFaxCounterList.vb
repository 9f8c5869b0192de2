' Pairs an ArraySize item with exactly one CScanFaxCounter, and copies or compares the two
' together. The counter goes through its own Copy, so a copied list holds a separate
' CScanFaxCounter object. ArraySize is assigned as it stands, and nothing here checks it against
' the single counter held.
Namespace Define.Objects.Auth.Parameter.AuthCounter
Public Class CScanFaxCounterList
#Region "[ メンバ定義 ]"
    Private myArraySize As Defines.Parameter.CDefineItem
    Private myCounter As CScanFaxCounter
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
    ' [ プロパティ:Counter ]
    Public Property Counter() As CScanFaxCounter
        Get
            Return Me.myCounter
        End Get
        Set(ByVal Value As CScanFaxCounter)
            Me.myCounter = Value
        End Set
    End Property
#End Region
#Region "[ メソッド定義 ]"
    ' [ メソッド:Constructor ]
    Public Sub New()
        Me.myArraySize = New Defines.Parameter.CDefineItem()
        Me.myCounter = New CScanFaxCounter()
    End Sub
    ' [ メソッド:Copy() ]
    Public Function Copy() As CScanFaxCounterList
        Dim objInfo As New CScanFaxCounterList()
        With objInfo
            .ArraySize = Me.ArraySize
            ' Counter.Copy gives the new list its own counter object, so later setter calls on one
            ' list's counter don't change the other's. This line throws if Counter was set to
            ' Nothing.
            .Counter = Me.Counter.Copy()
        End With
        Return objInfo
    End Function
    ' [ メソッド:Equals() ]
    Public Overloads Function Equals(ByVal objInfo As CScanFaxCounterList) As Boolean
        With objInfo
            ' ArraySize is tested first, and the counter is reached only when ArraySize matches.
            ' The counter test runs CScanFaxCounter.Equals.
            If (Me.ArraySize.Equals(.ArraySize) = False) Then Return False
            If (Me.Counter.Equals(.Counter) = False) Then Return False
        End With
        Return True
    End Function
#End Region
#Region "[ クラス定義 ]"
#End Region
End Class
End Namespace
