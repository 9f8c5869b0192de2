' Holds one Abbr record: four CDefineItem values plus a send configuration and a fax
' configuration. The constructor fills every member, so a fresh record can be copied or compared
' without null checks. Copy gives the new record the same four CDefineItem instances but takes
' both configurations through their own Copy methods. Equals compares the six members in a fixed
' order and stops at the first difference.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Address.Parameter.Abbr
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address
    Public Class CAbbr


        '機能：短縮番号格納クラス 

#Region "メンバー"
        ''' <summary>
        ''' Copy hands these four items over by reference, so a record and its copy share them.
        ''' </summary>
        Private myAbbrNo As CDefineItem
        Private myName As CDefineItem
        Private mySearchKey As CDefineItem
        Private myWellUse As CDefineItem
        Private mySendConfiguration As CSendConfiguration
        Private myFaxConfiguration As CFaxConfiguration
#End Region

#Region "プロパティ機能"

#Region "短縮ナンバー"
        Public Property AbbrNo() As CDefineItem
            Get
                ' Getterの実装
                Return Me.myAbbrNo
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myAbbrNo = Value
            End Set
        End Property
#End Region

#Region "名稱"
        Public Property Name() As CDefineItem
            Get
                ' Getterの実装
                Return Me.myName
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myName = Value
            End Set
        End Property
#End Region

#Region "索引キー"
        Public Property SearchKey() As CDefineItem
            Get
                ' Getterの実装
                Return Me.mySearchKey
            End Get
            Set(ByVal Value As CDefineItem)
                Me.mySearchKey = Value
            End Set
        End Property
#End Region

#Region "登録画面表示"
        Public Property WellUse() As CDefineItem
            Get
                ' Getterの実装
                Return Me.myWellUse
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myWellUse = Value
            End Set
        End Property
#End Region

#Region "Send短縮番号登録設定"
        Public Property SendConfiguration() As CSendConfiguration
            Get
                ' Getterの実装
                Return Me.mySendConfiguration
            End Get
            Set(ByVal Value As CSendConfiguration)
                Me.mySendConfiguration = Value
            End Set
        End Property
#End Region

#Region "Fax短縮番号登録設定"
        Public Property FaxConfiguration() As CFaxConfiguration
            Get
                ' Getterの実装
                Return Me.myFaxConfiguration
            End Get
            Set(ByVal Value As CFaxConfiguration)
                Me.myFaxConfiguration = Value
            End Set
        End Property
#End Region

        ''' <summary>
        ''' Each member starts as a new object and stays non-Nothing unless a setter stores Nothing.
        ''' Copy and Equals call into members without checks and would then raise
        ''' NullReferenceException.
        ''' </summary>
        Public Sub New()

            myAbbrNo = New CDefineItem
            myName = New CDefineItem
            mySearchKey = New CDefineItem
            myWellUse = New CDefineItem
            mySendConfiguration = New CSendConfiguration
            myFaxConfiguration = New CFaxConfiguration

        End Sub
#End Region

#Region "内部処理"
        'short name
        Public Function Copy() As CAbbr
            Dim dstAbbr As New CAbbr

            With dstAbbr
                ' Same reference, so after Copy, copy.AbbrNo Is Me.AbbrNo is True. An edit to
                ' AbbrNo, Name, SearchKey or WellUse made through either record shows in both.
                .AbbrNo = Me.AbbrNo
                .Name = Me.Name
                .SearchKey = Me.SearchKey
                .WellUse = Me.WellUse
                ' These two members alone take whatever their own Copy returns, rather than being
                ' assigned by reference.
                .SendConfiguration = Me.SendConfiguration.Copy
                .FaxConfiguration = Me.FaxConfiguration.Copy
            End With
            Return dstAbbr
        End Function

        'short name
        Public Function Equals(ByVal objInfo As CAbbr) As Boolean
            ' This Equals takes a CAbbr and does not override Object.Equals, so collection lookups
            ' that go through Object still compare references. A Nothing argument is not checked,
            ' so reading .AbbrNo below raises NullReferenceException.
            Dim srcAbbr As CAbbr
            srcAbbr = objInfo

            With srcAbbr
                ' For example, if only SearchKey differs, the first two checks pass and the third
                ' returns False, leaving WellUse and both configurations unexamined.
                If Me.AbbrNo.Equals(.AbbrNo) = False Then
                    Return False
                End If
                If Me.Name.Equals(.Name) = False Then
                    Return False
                End If
                If Me.SearchKey.Equals(.SearchKey) = False Then
                    Return False
                End If
                If Me.WellUse.Equals(.WellUse) = False Then
                    Return False
                End If
                If Me.SendConfiguration.Equals(.SendConfiguration) = False Then
                    Return False
                End If
                If Me.FaxConfiguration.Equals(.FaxConfiguration) = False Then
                    Return False
                End If
            End With

            ' Reached only after all six member comparisons return True.
            Return True
        End Function
#End Region


    End Class
End Namespace
