' Holds three CDefineItem values (LimitAction, NoAuthPrintOn and NoAuthPullScanOn) with copy and
' comparison. The class has no nested containers and is not referenced by the other shown classes.
' The constructor fills every field, Copy hands the items over unchanged, and Equals compares them
' in the order declared.
Namespace Define.Objects.Auth.Parameter.AuthSetting
Public Class CCommonMode
#Region "[ メンバ定義 ]"
    Private myLimitAction As Defines.Parameter.CDefineItem
    Private myNoAuthPrintOn As Defines.Parameter.CDefineItem
    Private myNoAuthPullScanOn As Defines.Parameter.CDefineItem
#End Region
#Region "[ プロパティ定義 ]"
    ' [ プロパティ:LimitAction ]
    Public Property LimitAction() As Defines.Parameter.CDefineItem
        Get
            Return Me.myLimitAction
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myLimitAction = Value
        End Set
    End Property
    ' [ プロパティ:NoAuthPrintOn ]
    Public Property NoAuthPrintOn() As Defines.Parameter.CDefineItem
        Get
            Return Me.myNoAuthPrintOn
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myNoAuthPrintOn = Value
        End Set
    End Property
    ' [ プロパティ:NoAuthPullScanOn ]
    Public Property NoAuthPullScanOn() As Defines.Parameter.CDefineItem
        Get
            Return Me.myNoAuthPullScanOn
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myNoAuthPullScanOn = Value
        End Set
    End Property
#End Region
#Region "[ メソッド定義 ]"
    ' [ メソッド:Constructor ]
    Public Sub New()
        Me.myLimitAction = New Defines.Parameter.CDefineItem()
        Me.myNoAuthPrintOn = New Defines.Parameter.CDefineItem()
        Me.myNoAuthPullScanOn = New Defines.Parameter.CDefineItem()
    End Sub
    ' [ メソッド:Copy() ]
    Public Function Copy() As CCommonMode
        ' The three constructor-made items of this new instance are overwritten by the following
        ' assignments.
        Dim objInfo As New CCommonMode()
        With objInfo
            .LimitAction = Me.LimitAction
            .NoAuthPrintOn = Me.NoAuthPrintOn
            .NoAuthPullScanOn = Me.NoAuthPullScanOn
        End With
        Return objInfo
    End Function
    ' [ メソッド:Equals() ]
    Public Overloads Function Equals(ByVal objInfo As CCommonMode) As Boolean
        ' This is an Overloads, not an override, so Object.Equals(Object) is not replaced. A
        ' Nothing argument throws NullReferenceException.
        With objInfo
            If (Me.LimitAction.Equals(.LimitAction) = False) Then Return False
            If (Me.NoAuthPrintOn.Equals(.NoAuthPrintOn) = False) Then Return False
            ' This check is reached only when LimitAction and NoAuthPrintOn both match.
            If (Me.NoAuthPullScanOn.Equals(.NoAuthPullScanOn) = False) Then Return False
        End With
        Return True
    End Function
#End Region
End Class
End Namespace
