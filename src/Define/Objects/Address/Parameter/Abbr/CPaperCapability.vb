' Records three CDefineItem values named FaxOriginalWidthA4, FaxOriginalWidthB4 and
' FaxOriginalWidthA3. Copy moves them into a new CPaperCapability, and Equals compares them one by
' one in the order A4, B4, A3. Each field is created at construction, so a new object can be
' compared at once.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.Abbr
    ''' <summary>
    ''' CPaperCapability Define
    ''' </summary>
    Public Class CPaperCapability

#Region "Declaration and Definition"

        ''' <summary>
        ''' Like the other two width fields, this one is replaced wholesale by the setter, which
        ''' stores whatever it is given, Nothing included.
        ''' </summary>
        Private myFaxOriginalWidthA4 As CDefineItem = New CDefineItem
        Public Property FaxOriginalWidthA4() As CDefineItem
            Get
                Return myFaxOriginalWidthA4
            End Get
            Set(ByVal value As CDefineItem)
                myFaxOriginalWidthA4 = value
            End Set
        End Property

        Private myFaxOriginalWidthB4 As CDefineItem = New CDefineItem
        Public Property FaxOriginalWidthB4() As CDefineItem
            Get
                Return myFaxOriginalWidthB4
            End Get
            Set(ByVal value As CDefineItem)
                myFaxOriginalWidthB4 = value
            End Set
        End Property

        Private myFaxOriginalWidthA3 As CDefineItem = New CDefineItem
        Public Property FaxOriginalWidthA3() As CDefineItem
            Get
                Return myFaxOriginalWidthA3
            End Get
            Set(ByVal value As CDefineItem)
                myFaxOriginalWidthA3 = value
            End Set
        End Property

#End Region

#Region "Copy"

        ''' <summary>
        ''' Copy object CPaperCapability
        ''' </summary>
        ''' <returns>New object CPaperCapability</returns>
        Public Function Copy() As CPaperCapability
            ' Define new CPaperCapability
            Dim objDes As CPaperCapability = New CPaperCapability
            ' Copy property
            With objDes
                ' The three items are assigned without a Copy call on CDefineItem; the new
                ' object's own initial items are overwritten.
                .FaxOriginalWidthA4 = Me.FaxOriginalWidthA4
                .FaxOriginalWidthB4 = Me.FaxOriginalWidthB4
                .FaxOriginalWidthA3 = Me.FaxOriginalWidthA3
            End With
            ' Return CPaperCapability
            Return objDes
        End Function

#End Region

#Region "Compare"

        ''' <summary>
        ''' Compare CPaperCapability
        ''' </summary>
        ''' <param name="objInfo">Another object CPaperCapability</param>
        ''' <returns>True: when equals/False: when others</returns>
        Public Function Equals(ByVal objInfo As CPaperCapability) As Boolean

            ' No check for Nothing: passing Nothing raises NullReferenceException at the first
            ' property read.
            Dim objSrc As CPaperCapability = objInfo

            ' Example: if A4 and B4 match but A3 differs, two comparisons pass and the third
            ' returns False; if A4 already differs, B4 and A3 are skipped.
            If Not Me.FaxOriginalWidthA4.Equals(objSrc.FaxOriginalWidthA4) Then Return False
            If Not Me.FaxOriginalWidthB4.Equals(objSrc.FaxOriginalWidthB4) Then Return False
            If Not Me.FaxOriginalWidthA3.Equals(objSrc.FaxOriginalWidthA3) Then Return False

            Return True
        End Function

#End Region

    End Class ' ClassEnd
End Namespace
