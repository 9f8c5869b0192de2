' Holds one ProgramKey record: four CDefineItem values and four configuration objects for
' job-common, scan, send and fax settings. The constructor creates all eight members so that Copy
' and Equals can call into each one without null checks. Copy shares the four CDefineItem
' instances with the new record and takes the four configurations through their own Copy methods.
' Equals walks the same eight members in declaration order and returns False at the first
' mismatch.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Address.Parameter.ProgramKey
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address
    Public Class CProgramKey


        '機能：プログラムキー格納クラス

#Region "メンバー"
        ''' <summary>
        ''' Copy passes these four items by reference, so a record and its copy share them.
        ''' </summary>
        Private myKeyNo As CDefineItem
        Private myName As CDefineItem
        Private myEnableScanSetting As CDefineItem
        Private myEnableCommunicationSetting As CDefineItem
        ''' <summary>
        ''' When the record is copied, each of these four is replaced by the result of its own Copy.
        ''' </summary>
        Private myJobCommonConfiguration As CJobCommonConfiguration
        Private myScanConfiguration As CScanConfiguration
        Private mySendConfiguration As CSendConfiguration
        Private myFaxConfiguration As CFaxConfiguration
#End Region

#Region "プロパティ機能"

#Region "キーナンバー"
        Public Property KeyNo() As CDefineItem
            Get
                ' Getterの実装
                Return Me.myKeyNo
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myKeyNo = Value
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

#Region "スキャン設定の入力設定"
        Public Property EnableScanSetting() As CDefineItem
            Get
                ' Getterの実装
                Return Me.myEnableScanSetting
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myEnableScanSetting = Value
            End Set
        End Property
#End Region

#Region "通信設定の入力設定"
        Public Property EnableCommunicationSetting() As CDefineItem
            Get
                ' Getterの実装
                Return Me.myEnableCommunicationSetting
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myEnableCommunicationSetting = Value
            End Set
        End Property
#End Region

#Region "ジョブ共通設定"
        Public Property JobCommonConfiguration() As CJobCommonConfiguration
            Get
                ' Getterの実装
                Return Me.myJobCommonConfiguration
            End Get
            Set(ByVal Value As CJobCommonConfiguration)
                Me.myJobCommonConfiguration = Value
            End Set
        End Property

#End Region

#Region "スキャン設定"
        Public Property ScanConfiguration() As CScanConfiguration
            Get
                ' Getterの実装
                Return Me.myScanConfiguration
            End Get
            Set(ByVal Value As CScanConfiguration)
                Me.myScanConfiguration = Value
            End Set
        End Property

#End Region

#Region "Sendキーリスト登録設定"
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

#Region "Faxキーリスト登録設定"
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
        ''' All eight members start as new objects, so a default record can be copied or compared at
        ''' once. A setter that stores Nothing makes Copy and Equals raise NullReferenceException on
        ''' that member.
        ''' </summary>
        Public Sub New()

            myKeyNo = New CDefineItem
            myName = New CDefineItem
            myEnableScanSetting = New CDefineItem
            myEnableCommunicationSetting = New CDefineItem
            myJobCommonConfiguration = New CJobCommonConfiguration
            myScanConfiguration = New CScanConfiguration
            mySendConfiguration = New CSendConfiguration
            myFaxConfiguration = New CFaxConfiguration

        End Sub

#End Region

#Region "内部処理"

        Public Function Copy() As CProgramKey
            ' New creates eight members here, and the four CDefineItem ones are then replaced by
            ' this record's instances.
            Dim dstPro As New CProgramKey

            With dstPro
                ' Same reference, so after Copy, copy.KeyNo Is Me.KeyNo is True. An edit to KeyNo,
                ' Name, EnableScanSetting or EnableCommunicationSetting through either record
                ' shows in both.
                .KeyNo = Me.KeyNo
                .Name = Me.Name
                .EnableScanSetting = Me.EnableScanSetting
                .EnableCommunicationSetting = Me.EnableCommunicationSetting
                ' From here on each member is whatever that configuration's own Copy returns,
                ' rather than an assignment by reference as above.
                .JobCommonConfiguration = Me.JobCommonConfiguration.Copy
                .ScanConfiguration = Me.ScanConfiguration.Copy
                .SendConfiguration = Me.SendConfiguration.Copy
                .FaxConfiguration = Me.FaxConfiguration.Copy
            End With
            Return dstPro
        End Function

        ''' <summary>
        ''' This Equals takes a CProgramKey and does not override Object.Equals, so comparisons made
        ''' through an Object reference, as in collections, still test references.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CProgramKey) As Boolean
            Dim srcPro As CProgramKey
            ' A Nothing argument is not checked, so the first member access on srcPro raises
            ' NullReferenceException.
            srcPro = objInfo

            With srcPro
                ' For example, if only ScanConfiguration differs, the first five checks pass and
                ' the sixth returns False, leaving SendConfiguration and FaxConfiguration
                ' unexamined.
                If Me.KeyNo.Equals(.KeyNo) = False Then
                    Return False
                End If
                If Me.Name.Equals(.Name) = False Then
                    Return False
                End If
                If Me.EnableScanSetting.Equals(.EnableScanSetting) = False Then
                    Return False
                End If
                If Me.EnableCommunicationSetting.Equals(.EnableCommunicationSetting) = False Then
                    Return False
                End If
                If Me.JobCommonConfiguration.Equals(.JobCommonConfiguration) = False Then
                    Return False
                End If
                If Me.ScanConfiguration.Equals(.ScanConfiguration) = False Then
                    Return False
                End If
                If Me.SendConfiguration.Equals(.SendConfiguration) = False Then
                    Return False
                End If
                If Me.FaxConfiguration.Equals(.FaxConfiguration) = False Then
                    Return False
                End If
            End With

            ' Reached only after all eight member comparisons return True.
            Return True
        End Function

#End Region


    End Class
End Namespace
