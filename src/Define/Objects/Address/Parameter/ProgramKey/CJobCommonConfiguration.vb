' Bundles the three parts of a job's shared settings: job information, color information and image
' adjustment, each held as its own object. Copy duplicates every part through that part's Copy
' method. Equals compares the parts in order through their own Equals, so both results depend
' entirely on the nested classes.
Namespace Define.Objects.Address.Parameter.ProgramKey
Public Class CJobCommonConfiguration

    'JobInfo
    Private myJobInfo As CJobInfo = New CJobInfo
    '''Property:JobInfo
    Public Property JobInfo() As CJobInfo
        Get
            Return (Me.myJobInfo)
        End Get
        Set(ByVal Value As CJobInfo)
            Me.myJobInfo = Value
        End Set
    End Property

    'ColorInfo
    Private myColorInfo As CColorInfo = New CColorInfo
    '''Property:ColorInfo
    Public Property ColorInfo() As CColorInfo
        Get
            Return (Me.myColorInfo)
        End Get
        Set(ByVal Value As CColorInfo)
            Me.myColorInfo = Value
        End Set
    End Property

    'ImageAdjust
    Private myImageAdjust As CImageAdjust = New CImageAdjust
    '''Property:ImageAdjust
    Public Property ImageAdjust() As CImageAdjust
        Get
            Return (Me.myImageAdjust)
        End Get
        Set(ByVal Value As CImageAdjust)
            Me.myImageAdjust = Value
        End Set
    End Property

    '''Copy
    Public Function Copy() As CJobCommonConfiguration
        Dim obj As CJobCommonConfiguration = New CJobCommonConfiguration
        With obj
            ' Every member here is a nested object, so each one goes through its own Copy; a
            ' member set to Nothing throws at its line.
            .JobInfo = Me.JobInfo.Copy
            .ColorInfo = Me.ColorInfo.Copy
            .ImageAdjust = Me.ImageAdjust.Copy
        End With
        Return (obj)
    End Function

    '''Equals
    Public Overloads Function Equals(ByVal objInfo As CJobCommonConfiguration) As Boolean
        With objInfo
            ' Stops at the first part that differs. Passing Nothing throws on this line.
            If Not Me.JobInfo.Equals(.JobInfo) Then Return (False)
            If Not Me.ColorInfo.Equals(.ColorInfo) Then Return (False)
            If Not Me.ImageAdjust.Equals(.ImageAdjust) Then Return (False)
        End With
        Return (True)
    End Function

End Class
End Namespace
