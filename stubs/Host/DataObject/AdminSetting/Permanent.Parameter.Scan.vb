' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject): the scan settings'
' parts: the e-mail subject, body text, prefix and suffix lists (fixed numbered slots, each with an edit
' flag), the TWAIN default and the default e-mail subject and body numbers.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter
    ''' <summary>One numbered slot of a scan list, with its edit state.</summary>
    <Serializable()> Public MustInherit Class CScanListSetting
        Public Property EditFlag As CEnumDefine.EEditFlag
        ''' <summary>Empties the slot's text, keeping its number.</summary>
        Public MustOverride Sub ClearData()
    End Class

    ''' <summary>A subject or body text slot: registered or not, and whether it is the e-mail default.</summary>
    <Serializable()> Public MustInherit Class CMailTextSetting
        Inherits CScanListSetting
        Private m_DefaultCleared As Boolean

        Public Property Entry As String = Boolean.FalseString
        Public Property IsEntry As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Entry)
            End Get
            Set(ByVal value As Boolean)
                Entry = value.ToString()
                If value Then m_DefaultCleared = False ' a (re)registered text may be the default again
            End Set
        End Property

        Protected MustOverride ReadOnly Property Number As String

        ''' <summary>True when this slot is the default one (its number is defaultNo) and was not un-marked.</summary>
        Public Function IsDefault(ByVal defaultNo As String) As Boolean
            Return Not m_DefaultCleared AndAlso Number = defaultNo
        End Function

        Public Sub SetDefault(ByVal value As Boolean)
            m_DefaultCleared = Not value
        End Sub

        ''' <summary>True for a registered slot that is not marked for deletion.</summary>
        Public ReadOnly Property IsExist As Boolean
            Get
                Return IsEntry AndAlso EditFlag <> CEnumDefine.EEditFlag.D AndAlso EditFlag <> CEnumDefine.EEditFlag.Delete
            End Get
        End Property
    End Class

    <Serializable()> Public Class CScanListCollection(Of T As CScanListSetting)
        Inherits List(Of T)

        ' Edit states of a slot that mean "as on the device" (loaded, written, never touched, or an add undone).
        Private Shared ReadOnly Unchanged As CEnumDefine.EEditFlag() = {CEnumDefine.EEditFlag.None, CEnumDefine.EEditFlag.E,
            CEnumDefine.EEditFlag.R, CEnumDefine.EEditFlag.Read, CEnumDefine.EEditFlag.Setting, CEnumDefine.EEditFlag.UndoEntry,
            CEnumDefine.EEditFlag.Registered, CEnumDefine.EEditFlag.Unregistered, CEnumDefine.EEditFlag.UnChanged,
            CEnumDefine.EEditFlag.NoChange, CEnumDefine.EEditFlag.NoEntry}

        ''' <summary>True when a slot was added, changed or deleted since the last load or write.</summary>
        Public ReadOnly Property IsEdited As Boolean
            Get
                Return Me.Any(Function(s) Not Unchanged.Contains(s.EditFlag) AndAlso Not DRADEVIO.Stubs.IsErrorFlag(s.EditFlag))
            End Get
        End Property

        ''' <summary>True when a slot is marked as in error.</summary>
        Public ReadOnly Property IsError As Boolean
            Get
                Return Me.Any(Function(s) DRADEVIO.Stubs.IsErrorFlag(s.EditFlag))
            End Get
        End Property
    End Class

    <Serializable()> Public Class CSubjectSetting
        Inherits CMailTextSetting
        Public Property SubjectNo As String = ""
        Protected Overrides ReadOnly Property Number As String
            Get
                Return SubjectNo
            End Get
        End Property
        Public Property SubjectTitle As String = ""
        Public Overrides Sub ClearData()
            SubjectTitle = ""
        End Sub
    End Class

    <Serializable()> Public Class CContentSetting
        Inherits CMailTextSetting
        Public Property ContentNo As String = ""
        Protected Overrides ReadOnly Property Number As String
            Get
                Return ContentNo
            End Get
        End Property
        Public Property Content As String = ""
        Public Overrides Sub ClearData()
            Content = ""
        End Sub
    End Class

    <Serializable()> Public Class CPrefixSetting
        Inherits CScanListSetting
        Public Property Index As String = ""
        Public Property Prefix As String = ""
        Public Overrides Sub ClearData()
            Prefix = ""
        End Sub
        ''' <summary>Same slot number and text (the edit state is not compared).</summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Dim o = TryCast(obj, CPrefixSetting)
            Return o IsNot Nothing AndAlso o.Index = Index AndAlso o.Prefix = Prefix
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return ("" & Index).GetHashCode()
        End Function
    End Class

    <Serializable()> Public Class CSuffixSetting
        Inherits CScanListSetting
        Public Property Index As String = ""
        Public Property Suffix As String = ""
        Public Overrides Sub ClearData()
            Suffix = ""
        End Sub
        ''' <summary>Same slot number and text (the edit state is not compared).</summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Dim o = TryCast(obj, CSuffixSetting)
            Return o IsNot Nothing AndAlso o.Index = Index AndAlso o.Suffix = Suffix
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return ("" & Index).GetHashCode()
        End Function
    End Class

    <Serializable()> Public Class CSubjectSettingCollection
        Inherits CScanListCollection(Of CSubjectSetting)
    End Class
    <Serializable()> Public Class CContentSettingCollection
        Inherits CScanListCollection(Of CContentSetting)
    End Class
    <Serializable()> Public Class CPrefixSettingCollection
        Inherits CScanListCollection(Of CPrefixSetting)
    End Class
    <Serializable()> Public Class CSuffixSettingCollection
        Inherits CScanListCollection(Of CSuffixSetting)
    End Class

    <Serializable()> Public Class CScanFunction
        Public Property RealTwainDefault As New CRealTwainDefault
    End Class
    <Serializable()> Public Class CRealTwainDefault
        Public Property PanelLockTimeOut As String = ""
    End Class
    <Serializable()> Public Class CScanDefault
        Public Property SendDetailMode As New CSendDetailMode
    End Class
    <Serializable()> Public Class CSendDetailMode
        Public Property Email As New CEMailDefault
    End Class
    ''' <summary>Numbers of the subject and body text an e-mail scan uses by default ("0" = none).</summary>
    <Serializable()> Public Class CEMailDefault
        Public Property SubjectNo As String = "0"
        Public Property ContentNo As String = "0"
    End Class
End Namespace
