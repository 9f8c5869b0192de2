' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.Address): the
' address book of a device (speed dials, groups, program keys) and the shared base of its data objects.
Imports System.Reflection
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.Address

    ' The address book: fixed-size lists of slots, each slot an entry or empty.
    <Serializable()>
    Public Class CAddress
        Public Property AbbrCollection As CAbbrCollection = New CAbbrCollection
        Public Property GroupAbbrCollection As CGroupAbbrCollection = New CGroupAbbrCollection
        Public Property ProgramKeyCollection As CProgramKeyCollection = New CProgramKeyCollection
        Public Property AbbrConfiguration As CAddressConfiguration = New CAddressConfiguration
        Public Property GroupAbbrConfiguration As CAddressConfiguration = New CAddressConfiguration
        Public Property ProgramKeyConfiguration As CAddressConfiguration = New CAddressConfiguration

        Public Function Copy() As CAddress
            Return DRADEVIO.Stubs.DeepCopy(Me)
        End Function

        ' As the address book is handed out when read: free slots None, named unedited entries the given state.
        Friend Sub HandOut(ByVal named As CEnumDefine.EEditFlag)
            AbbrCollection.HandOut(named)
            GroupAbbrCollection.HandOut(named)
            ProgramKeyCollection.HandOut(named)
        End Sub
    End Class

    ' How many slots the device has for one kind of address.
    <Serializable()>
    Public Class CAddressConfiguration
        Public Property MaxValue As String = ""
    End Class

    ' Named only by the plug-in's Imports lines.
    <Serializable()>
    Public Class CAddressList
    End Class

    <Serializable()>
    Public Class CAddressBook
    End Class

    ' Base of the address data objects: a typed deep Copy and a value comparison.
    <Serializable()>
    Public MustInherit Class CAddressData(Of T As CAddressData(Of T))
        Public Function Copy() As T
            Return DRADEVIO.Stubs.DeepCopy(DirectCast(Me, T))
        End Function

        Public Overloads Function Equals(ByVal objInfo As T) As Boolean
            Return AddressUtil.SameValues(Me, objInfo)
        End Function
    End Class

    ' Base of a speed dial, group or program key: one numbered slot of the address book.
    <Serializable()>
    Public MustInherit Class CAddressItem(Of T As {CAddressItem(Of T), New})
        Inherits CAddressData(Of T)

        Public Property Name As String = ""
        Public Property EditFlag As CEnumDefine.EEditFlag = CEnumDefine.EEditFlag.None

        ' The slot holds data (an entry that has a name).
        Public ReadOnly Property IsExist As Boolean
            Get
                Return Name <> ""
            End Get
        End Property

        Public ReadOnly Property IsEntry As Boolean
            Get
                Return IsExist
            End Get
        End Property

        Public ReadOnly Property IsError As Boolean
            Get
                Select Case EditFlag
                    Case CEnumDefine.EEditFlag.Error, CEnumDefine.EEditFlag.ErrorSetting,
                         CEnumDefine.EEditFlag.ErrorImport, CEnumDefine.EEditFlag.ErrorAddNewSetting
                        Return True
                End Select
                Return False
            End Get
        End Property

        ' Changed here and not yet written to the device: any flag but the unchanged states and errors.
        Friend ReadOnly Property IsEdited As Boolean
            Get
                Select Case EditFlag
                    Case CEnumDefine.EEditFlag.None, CEnumDefine.EEditFlag.Read, CEnumDefine.EEditFlag.ALL,
                         CEnumDefine.EEditFlag.Write, CEnumDefine.EEditFlag.Setting,
                         CEnumDefine.EEditFlag.Save, CEnumDefine.EEditFlag.NoEntry, CEnumDefine.EEditFlag.AddDelete,
                         CEnumDefine.EEditFlag.Invalid, CEnumDefine.EEditFlag.Unknown
                        Return False
                End Select
                Return Not IsError
            End Get
        End Property

        ' Clears the slot's data; its number and edit flag stay unless blnAll.
        Public Sub SetDefault(Optional ByVal blnAll As Boolean = False)
            If blnAll Then
                AddressUtil.CopyValues(New T, Me)
            Else
                AddressUtil.CopyValues(New T, Me, "AbbrNo", "GroupAbbrNo", "KeyNo", "EditFlag")
            End If
        End Sub
    End Class

    ' Base of the address book lists.
    <Serializable()>
    Public MustInherit Class CAddressItemCollection(Of T As {CAddressItem(Of T), New}, TSelf As CAddressItemCollection(Of T, TSelf))
        Inherits List(Of T)

        Public Function Copy() As TSelf
            Return DRADEVIO.Stubs.DeepCopy(DirectCast(Me, TSelf))
        End Function

        Public Function IsEdited() As Boolean
            Return Exists(Function(x) x.IsEdited)
        End Function

        Public Function IsError() As Boolean
            Return Exists(Function(x) x.IsError)
        End Function

        ' As a list is handed out when read: a slot without a name is free (None); a named one that
        ' carries no edit takes the given state.
        Friend Sub HandOut(ByVal named As CEnumDefine.EEditFlag)
            For Each item As T In Me
                If item.Name = "" Then
                    item.EditFlag = CEnumDefine.EEditFlag.None
                ElseIf item.EditFlag = CEnumDefine.EEditFlag.None OrElse item.EditFlag = CEnumDefine.EEditFlag.Setting Then
                    item.EditFlag = named
                End If
            Next
        End Sub
    End Class

    Friend NotInheritable Class AddressUtil
        Private Const ALL_FIELDS As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly

        Private Shared Function Fields(ByVal t As Type) As IEnumerable(Of FieldInfo)
            Dim result As New List(Of FieldInfo)
            While t IsNot Nothing AndAlso t IsNot GetType(Object)
                result.AddRange(t.GetFields(ALL_FIELDS))
                t = t.BaseType
            End While
            Return result
        End Function

        ' Sets every field of objTo from objFrom, except the properties named in strKeep.
        Friend Shared Sub CopyValues(ByVal objFrom As Object, ByVal objTo As Object, ByVal ParamArray strKeep() As String)
            For Each f In Fields(objTo.GetType())
                If Array.IndexOf(strKeep, f.Name.TrimStart("_"c)) < 0 Then f.SetValue(objTo, f.GetValue(objFrom))
            Next
        End Sub

        ' True when both objects hold the same values, lists item by item (edit flags are not compared).
        Friend Shared Function SameValues(ByVal a As Object, ByVal b As Object) As Boolean
            If a Is Nothing OrElse b Is Nothing Then Return a Is b
            If a.GetType() IsNot b.GetType() Then Return False
            If TypeOf a Is String OrElse a.GetType().IsValueType Then Return a.Equals(b)
            If TypeOf a Is IList Then
                Dim la = DirectCast(a, IList), lb = DirectCast(b, IList)
                If la.Count <> lb.Count Then Return False
                For i = 0 To la.Count - 1
                    If Not SameValues(la(i), lb(i)) Then Return False
                Next
                Return True
            End If
            Return Fields(a.GetType()).All(Function(f) f.Name = "_EditFlag" OrElse SameValues(f.GetValue(a), f.GetValue(b)))
        End Function

        ' On/off settings are kept as "True"/"False" (read with DRADEVIO.Stubs.IsTrue).
        Friend Shared Function OnText(ByVal blnValue As Boolean) As String
            Return If(blnValue, "True", "False")
        End Function

        ' Numbers as shown in the lists: zero-padded, e.g. "7" -> "0007".
        Friend Shared Function DispNo(ByVal strNo As String, ByVal intWidth As Integer) As String
            If strNo Is Nothing OrElse strNo = "" OrElse Not IsNumeric(strNo) Then Return "" & strNo
            Return CInt(strNo).ToString().PadLeft(intWidth, "0"c)
        End Function

        ' The enum member with the given name (e.g. send mode "Fax"), or the fallback.
        Friend Shared Function ByName(Of E As Structure)(ByVal strName As String, ByVal enmDefault As E) As E
            If strName IsNot Nothing AndAlso [Enum].IsDefined(GetType(E), strName) Then Return DirectCast([Enum].Parse(GetType(E), strName), E)
            Return enmDefault
        End Function
    End Class
End Namespace
