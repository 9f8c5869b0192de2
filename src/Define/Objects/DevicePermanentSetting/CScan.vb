' Holds the scan part of a device's permanent settings as six nested Scan parameter objects plus
' two CDefineItem values, CompressMono and CompressJpeg. The constructor gives every member its
' own new instance. Copy and Equals both rely on that, because they call a method on each member
' of Me without first testing it for Nothing. Copy fills a new CScan member by member: it
' duplicates the six nested objects through their own Copy methods and hands the two CDefineItem
' members over as they are. Equals visits the same eight members in the same order and returns
' False at the first one that differs.
Namespace Define.Objects.DevicePermanentSetting
    Public Class CScan
        Private myContentInfoList As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CContentInfoList
        ''' <summary>
        ''' The setter stores any value without a check, Nothing included. A Nothing stored here
        ''' makes Copy throw a NullReferenceException, because Copy calls ContentInfoList.Copy()
        ''' directly.
        ''' </summary>
        Public Property ContentInfoList() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CContentInfoList
            Get
                Return myContentInfoList
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CContentInfoList)
                myContentInfoList = value
            End Set
        End Property

        Private mySubjectInfoList As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CSubjectInfoList
        Public Property SubjectInfoList() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CSubjectInfoList
            Get
                Return mySubjectInfoList
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CSubjectInfoList)
                mySubjectInfoList = value
            End Set
        End Property

        Private myPrefixInfoList As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CPrefixInfoList
        Public Property PrefixInfoList() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CPrefixInfoList
            Get
                Return myPrefixInfoList
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CPrefixInfoList)
                myPrefixInfoList = value
            End Set
        End Property

        Private mySuffixInfoList As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CSuffixInfoList
        Public Property SuffixInfoList() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CSuffixInfoList
            Get
                Return mySuffixInfoList
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CSuffixInfoList)
                mySuffixInfoList = value
            End Set
        End Property

        Private myFunctionInfo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CFunctionInfo
        Public Property FunctionInfo() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CFunctionInfo
            Get
                Return myFunctionInfo
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CFunctionInfo)
                myFunctionInfo = value
            End Set
        End Property

        Private myScanDefault As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CScanDefault
        Public Property ScanDefault() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CScanDefault
            Get
                Return myScanDefault
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CScanDefault)
                myScanDefault = value
            End Set
        End Property

        ''' <summary>
        ''' Backing field for CompressMono. Unlike the six nested objects above, Copy does not
        ''' duplicate this member; it passes it to the new instance as the same value.
        ''' </summary>
        Private myCompressMono As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property CompressMono() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myCompressMono
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myCompressMono = value
            End Set
        End Property

        Private myCompressJpeg As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property CompressJpeg() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myCompressJpeg
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myCompressJpeg = value
            End Set
        End Property

        ''' <summary>
        ''' Every member is created here, so a new CScan can go straight to Copy or Equals.
        ''' Replacing any member with Nothing later removes that guarantee.
        ''' </summary>
        Public Sub New()
            myContentInfoList = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CContentInfoList()
            mySubjectInfoList = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CSubjectInfoList()
            myPrefixInfoList = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CPrefixInfoList()
            mySuffixInfoList = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CSuffixInfoList()
            myFunctionInfo = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CFunctionInfo()
            myScanDefault = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Scan.CScanDefault()
            myCompressMono = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
            myCompressJpeg = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
        End Sub

        ''' <summary>
        ''' Builds the result on a fresh CScan, whose constructor has already created default
        ''' members. It then overwrites all eight of those members from Me, so none of the defaults
        ''' survive into the returned object.
        ''' </summary>
        Public Function Copy() As CScan
            Dim objAns As New CScan
            With objAns
                ' Each nested object is duplicated through its own type's Copy, so those Copy
                ' methods decide how deep the duplicate of each list goes.
                .ContentInfoList = Me.ContentInfoList.Copy()
                .SubjectInfoList = Me.SubjectInfoList.Copy()
                .PrefixInfoList = Me.PrefixInfoList.Copy()
                .SuffixInfoList = Me.SuffixInfoList.Copy()
                .FunctionInfo = Me.FunctionInfo.Copy()
                .ScanDefault = Me.ScanDefault.Copy()
                ' The two CDefineItem members are assigned without a Copy call. The result
                ' therefore receives exactly what Me.CompressMono and Me.CompressJpeg return, not
                ' a duplicate made here.
                .CompressMono = Me.CompressMono
                .CompressJpeg = Me.CompressJpeg
            End With

            Return objAns
        End Function

        ''' <summary>
        ''' Compares member by member in declaration order and returns False at the first mismatch,
        ''' so later members are never compared. For example, two objects that differ only in
        ''' CompressJpeg pass the first seven checks and fail at the eighth. objInfo must not be
        ''' Nothing, because the With block reads its members directly. The parameter is typed
        ''' CScan, not Object, so a call made through an Object reference, such as one made by the
        ''' framework's collections, does not reach this method.
        ''' </summary>
        Public Function Equals(objInfo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.CScan) As Boolean
            With objInfo
                ' Each check hands the matching member of objInfo to the member type's own Equals,
                ' so that type decides what counts as equal for a list.
                If(Not Me.ContentInfoList.Equals(.ContentInfoList))
                    Return False
                End If

                If(Not Me.SubjectInfoList.Equals(.SubjectInfoList))
                    Return False
                End If

                If(Not Me.PrefixInfoList.Equals(.PrefixInfoList))
                    Return False
                End If

                If(Not Me.SuffixInfoList.Equals(.SuffixInfoList))
                    Return False
                End If

                If(Not Me.FunctionInfo.Equals(.FunctionInfo))
                    Return False
                End If

                If(Not Me.ScanDefault.Equals(.ScanDefault))
                    Return False
                End If

                If(Not Me.CompressMono.Equals(.CompressMono))
                    Return False
                End If

                If(Not Me.CompressJpeg.Equals(.CompressJpeg))
                    Return False
                End If
            End With

            ' Reached only when all eight member comparisons succeeded.
            Return True
        End Function
    End Class
End Namespace
