' Records two independent sets of yes/no flags, each with one flag for the same ten areas. Errors
' holds a flag per area for error data, and Edited holds a flag per area for edited data. Callers
' set the individual properties, then ask IsExistsErrorData or IsExistsEditedData whether any flag
' in that set is raised. Both sets start with every flag False, and nothing links them, so raising
' Errors.User leaves Edited.User unchanged.
Option Strict Off
Option Explicit On
Imports DRADEVIO.bt.psa.v2.Library

Namespace GUI.Main
Public Class CCheckResult

    ''' <summary>
    ''' Created together with the outer object, so Errors can be used at once; the field is public
    ''' and a caller can replace it.
    ''' </summary>
    Public Errors As New CError

    ''' <summary>
    ''' Kept separate from Errors; the two sets share area names but no state.
    ''' </summary>
    Public Edited As New CEdited


#Region "エラー"
    ''' <summary>
    ''' Ten flags that each start False; no setter validates or resets the others, so the object
    ''' only accumulates what callers assign.
    ''' </summary>
    Public Class CError
        ''' <summary>
        ''' Each backing field pairs with the property of the same name without the my prefix.
        ''' </summary>
        Private myAdmin As Boolean = False
        Private myAuth As Boolean = False
        Private myTrack As Boolean = False
        Private myUser As Boolean = False
        Private myAbbr As Boolean = False
        Private myGroup As Boolean = False
        Private myProgram As Boolean = False
        Private mySubject As Boolean = False
        Private myContent As Boolean = False
        Private myPrefixSuffix As Boolean = False

        ''' <summary>
        '''     認証した処理の情報があるか否か（True:ある　False:ない） 
        ''' </summary>
        ''' <remarks>認証しなかった場合、または認証を行った結果エラーがなかった場合にTrue</remarks>
        Property Auth() As Boolean
            Get
                Return myAuth
            End Get
            Set(ByVal Value As Boolean)
                myAuth = Value
            End Set
        End Property

        Property Track() As Boolean
            Get
                ' Assigning to the property name returns the field just as Return does in the
                ' other getters.
                Track = myTrack
            End Get
            Set(ByVal Value As Boolean)
                myTrack = Value
            End Set
        End Property

        Property User() As Boolean
            Get
                Return myUser
            End Get
            Set(ByVal Value As Boolean)
                myUser = Value
            End Set
        End Property

        Property Abbr() As Boolean
            Get
                Return myAbbr
            End Get
            Set(ByVal Value As Boolean)
                myAbbr = Value
            End Set
        End Property

        Property Group() As Boolean
            Get
                Return myGroup
            End Get
            Set(ByVal Value As Boolean)
                myGroup = Value
            End Set
        End Property

        Property Program() As Boolean
            Get
                Return myProgram
            End Get
            Set(ByVal Value As Boolean)
                myProgram = Value
            End Set
        End Property

        Property Subject() As Boolean
            Get
                Return mySubject
            End Get
            Set(ByVal Value As Boolean)
                mySubject = Value
            End Set
        End Property

        Property Content() As Boolean
            Get
                Return myContent
            End Get
            Set(ByVal Value As Boolean)
                myContent = Value
            End Set
        End Property

        Property PrefixSuffix() As Boolean
            Get
                Return myPrefixSuffix
            End Get
            Set(ByVal Value As Boolean)
                myPrefixSuffix = Value
            End Set
        End Property

        Property Admin() As Boolean
            Get
                Return myAdmin
            End Get
            Set(ByVal Value As Boolean)
                myAdmin = Value
            End Set
        End Property
        ''' <summary>エラーデータがあるか否（True:ある　False:ない）</summary>
        ReadOnly Property IsExistsErrorData() As Boolean
            Get
                ' Or on Booleans gives a logical or over all ten flags, so the result is True when
                ' at least one flag is True. For example, Content alone set to True gives True,
                ' while the initial all-False state gives False.
                Return myAuth Or myTrack Or myUser Or myAbbr Or _
                      myGroup Or myProgram Or mySubject Or myContent Or _
                       myPrefixSuffix Or myAdmin
            End Get
        End Property

    End Class
#End Region

#Region "編集データ"
    ''' <summary>
    ''' Holds the same ten flags as CError in its own fields, so an area can be marked edited
    ''' without being marked in error.
    ''' </summary>
    Public Class CEdited
        Private myAdmin As Boolean = False
        Private myAuth As Boolean = False
        Private myTrack As Boolean = False
        Private myUser As Boolean = False
        Private myAbbr As Boolean = False
        Private myGroup As Boolean = False
        Private myProgram As Boolean = False
        Private mySubject As Boolean = False
        Private myContent As Boolean = False
        Private myPrefixSuffix As Boolean = False

        ''' <summary>
        '''     認証した処理の情報があるか否か（True:ある　False:ない） 
        ''' </summary>
        ''' <remarks>認証しなかった場合、または認証を行った結果エラーがなかった場合にTrue</remarks>
        Property Auth() As Boolean
            Get
                Return myAuth
            End Get
            Set(ByVal Value As Boolean)
                myAuth = Value
            End Set
        End Property

        Property Track() As Boolean
            Get
                ' Returns myTrack through the property name, as the matching getter in CError
                ' does.
                Track = myTrack
            End Get
            Set(ByVal Value As Boolean)
                myTrack = Value
            End Set
        End Property

        Property User() As Boolean
            Get
                Return myUser
            End Get
            Set(ByVal Value As Boolean)
                myUser = Value
            End Set
        End Property

        Property Abbr() As Boolean
            Get
                Return myAbbr
            End Get
            Set(ByVal Value As Boolean)
                myAbbr = Value
            End Set
        End Property

        Property Group() As Boolean
            Get
                Return myGroup
            End Get
            Set(ByVal Value As Boolean)
                myGroup = Value
            End Set
        End Property

        Property Program() As Boolean
            Get
                Return myProgram
            End Get
            Set(ByVal Value As Boolean)
                myProgram = Value
            End Set
        End Property

        Property Subject() As Boolean
            Get
                Return mySubject
            End Get
            Set(ByVal Value As Boolean)
                mySubject = Value
            End Set
        End Property

        Property Content() As Boolean
            Get
                Return myContent
            End Get
            Set(ByVal Value As Boolean)
                myContent = Value
            End Set
        End Property

        Property PrefixSuffix() As Boolean
            Get
                Return myPrefixSuffix
            End Get
            Set(ByVal Value As Boolean)
                myPrefixSuffix = Value
            End Set
        End Property

        Property Admin() As Boolean
            Get
                Return myAdmin
            End Get
            Set(ByVal Value As Boolean)
                myAdmin = Value
            End Set
        End Property
        ''' <summary>編集データがあるか否（True:ある　False:ない）</summary>
        ReadOnly Property IsExistsEditedData() As Boolean
            Get
                ' True as soon as any one of the ten edited flags is True; with every flag still
                ' at its False default, there is no edited data.
                Return myAuth Or myTrack Or myUser Or myAbbr Or _
                      myGroup Or myProgram Or mySubject Or myContent Or _
                       myPrefixSuffix Or myAdmin
            End Get
        End Property


    End Class
#End Region

End Class
End Namespace
