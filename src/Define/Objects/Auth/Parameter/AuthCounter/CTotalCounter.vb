' Keeps a CounterType item and a Count item side by side, with Copy and an Equals overload for
' whole-object comparison. The constructor creates both items, so a fresh instance can be compared
' or copied without null checks. Both operations are field-for-field and stop at these two
' CDefineItem values, calling no Copy on them.
Namespace Define.Objects.Auth.Parameter.AuthCounter
Public Class CTotalCounter
#Region "[ メンバ定義 ]"
    Private myCounterType As Defines.Parameter.CDefineItem
    Private myCount As Defines.Parameter.CDefineItem
#End Region
#Region "[ プロパティ定義 ]"
    ' [ プロパティ:CounterType ]
    Public Property CounterType() As Defines.Parameter.CDefineItem
        Get
            Return Me.myCounterType
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myCounterType = Value
        End Set
    End Property
    ' [ プロパティ:Count ]
    Public Property Count() As Defines.Parameter.CDefineItem
        Get
            Return Me.myCount
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myCount = Value
        End Set
    End Property
#End Region
#Region "[ メソッド定義 ]"
    ' [ メソッド:Constructor ]
    Public Sub New()
        Me.myCounterType = New Defines.Parameter.CDefineItem()
        Me.myCount = New Defines.Parameter.CDefineItem()
    End Sub
    ' [ メソッド:Copy() ]
    Public Function Copy() As CTotalCounter
        ' The constructor run here builds two items that the next lines overwrite with this
        ' object's own items.
        Dim objInfo As New CTotalCounter()
        With objInfo
            .CounterType = Me.CounterType
            .Count = Me.Count
        End With
        Return objInfo
    End Function
    ' [ メソッド:Equals() ]
    Public Overloads Function Equals(ByVal objInfo As CTotalCounter) As Boolean
        ' The check returns False as soon as CounterType differs, so in that case Count is not
        ' compared. Passing Nothing throws NullReferenceException rather than returning False.
        With objInfo
            If (Me.CounterType.Equals(.CounterType) = False) Then Return False
            If (Me.Count.Equals(.Count) = False) Then Return False
        End With
        Return True
    End Function
#End Region
#Region "[ クラス定義 ]"
#End Region
End Class
End Namespace
