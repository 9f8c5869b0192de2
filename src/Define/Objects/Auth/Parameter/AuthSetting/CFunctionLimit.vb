' Holds six CDefineItem values (Print, Scan, PrintSend, Copy, Fax and Box), one per field, and is
' owned by CServerSetting as its FunctionLimit. The constructor sets all six to new items. Copy
' carries each item across unchanged, and Equals compares them in declaration order, returning
' False at the first one that differs. CServerSetting.Copy calls this class's Copy, and
' CServerSetting.Equals calls this class's Equals last among its checks.
Namespace Define.Objects.Auth.Parameter.AuthSetting
Public Class CFunctionLimit
#Region "[ メンバ定義 ]"
    Private myPrint As Defines.Parameter.CDefineItem
    Private myScan As Defines.Parameter.CDefineItem
    Private myPrintSend As Defines.Parameter.CDefineItem
    ''' <summary>
    ''' This field is exposed through the property CopyInfo rather than Copy, because a property
    ''' named Copy would clash with this class's Copy() method.
    ''' </summary>
    Private myCopy As Defines.Parameter.CDefineItem
    Private myFax As Defines.Parameter.CDefineItem
    Private myBox As Defines.Parameter.CDefineItem
#End Region
#Region "[ プロパティ定義 ]"
    ' [ プロパティ:Print ]
    Public Property Print() As Defines.Parameter.CDefineItem
        Get
            Return Me.myPrint
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myPrint = Value
        End Set
    End Property
    ' [ プロパティ:Scan ]
    Public Property Scan() As Defines.Parameter.CDefineItem
        Get
            Return Me.myScan
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myScan = Value
        End Set
    End Property
    ' [ プロパティ:PrintSend ]
    Public Property PrintSend() As Defines.Parameter.CDefineItem
        Get
            Return Me.myPrintSend
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myPrintSend = Value
        End Set
    End Property
    ' [ プロパティ:CopyInfo ]
    Public Property CopyInfo() As Defines.Parameter.CDefineItem
        Get
            Return Me.myCopy
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myCopy = Value
        End Set
    End Property
    ' [ プロパティ:Fax ]
    Public Property Fax() As Defines.Parameter.CDefineItem
        Get
            Return Me.myFax
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myFax = Value
        End Set
    End Property
    ' [ プロパティ:Box ]
    Public Property Box() As Defines.Parameter.CDefineItem
        Get
            Return Me.myBox
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myBox = Value
        End Set
    End Property
#End Region
#Region "[ メソッド定義 ]"
    ' [ メソッド:Constructor ]
    Public Sub New()
        Me.myPrint = New Defines.Parameter.CDefineItem()
        Me.myScan = New Defines.Parameter.CDefineItem()
        Me.myPrintSend = New Defines.Parameter.CDefineItem()
        Me.myCopy = New Defines.Parameter.CDefineItem()
        Me.myFax = New Defines.Parameter.CDefineItem()
        Me.myBox = New Defines.Parameter.CDefineItem()
    End Sub
    ' [ メソッド:Copy() ]
    Public Function Copy() As CFunctionLimit
        ' All six constructor-made items in the new object are replaced below.
        Dim objInfo As New CFunctionLimit()
        With objInfo
            .Print = Me.Print
            .Scan = Me.Scan
            .PrintSend = Me.PrintSend
            ' The field myCopy is reached through CopyInfo on both sides.
            .CopyInfo = Me.CopyInfo
            .Fax = Me.Fax
            .Box = Me.Box
        End With
        Return objInfo
    End Function
    ' [ メソッド:Equals() ]
    Public Overloads Function Equals(ByVal objInfo As CFunctionLimit) As Boolean
        ' Six checks run in order, Print, Scan, PrintSend, CopyInfo, Fax and Box, with an early
        ' False at the first mismatch. For example, a differing Scan skips the remaining four
        ' checks. Passing Nothing throws.
        With objInfo
            If (Me.Print.Equals(.Print) = False) Then Return False
            If (Me.Scan.Equals(.Scan) = False) Then Return False
            If (Me.PrintSend.Equals(.PrintSend) = False) Then Return False
            ' CopyInfo is compared here, since the property name differs from the field name.
            If (Me.CopyInfo.Equals(.CopyInfo) = False) Then Return False
            If (Me.Fax.Equals(.Fax) = False) Then Return False
            If (Me.Box.Equals(.Box) = False) Then Return False
        End With
        Return True
    End Function
#End Region
#Region "[ クラス定義 ]"
#End Region
End Class
End Namespace
