' Stand-in helper for the host data model stand-ins (not part of the real host): two data objects hold
' the same data when their serialized images are the same; On/Off settings kept as text ("true"/"false");
' which edit states mean "changed" and "in error".
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine

Namespace DRADEVIO.Stubs
    Friend Module StubCompare
        Friend Function SameData(ByVal a As Object, ByVal b As Object) As Boolean
            If a Is Nothing OrElse b Is Nothing Then Return a Is b
            If a.GetType() IsNot b.GetType() Then Return False
            Return Image(a).SequenceEqual(Image(b))
        End Function

        Friend Function IsOn(ByVal text As String) As Boolean
            Dim t As String = ("" & text).Trim().ToLowerInvariant()
            Return t = "true" OrElse t = "1" OrElse t = "on"
        End Function

        ''' <summary>An on/off item stored as "True"/"False" text, in any case.</summary>
        Friend Function IsTrue(ByVal value As String) As Boolean
            Return String.Equals(value, Boolean.TrueString, StringComparison.OrdinalIgnoreCase)
        End Function

        Friend Function OnText(ByVal value As Boolean) As String
            Return If(value, "true", "false")
        End Function

        Private ReadOnly Unchanged As EEditFlag() = {EEditFlag.None, EEditFlag.NoModify, EEditFlag.NoChange, EEditFlag.NoEdit,
            EEditFlag.NotEdit, EEditFlag.UnChanged, EEditFlag.Original, EEditFlag.Non, EEditFlag.Read, EEditFlag.Default}
        Private ReadOnly Errors As EEditFlag() = {EEditFlag.Error, EEditFlag.EditError, EEditFlag.DuplicateError, EEditFlag.Invalid,
            EEditFlag.IsError, EEditFlag.ALLERROR, EEditFlag.ErrorImport, EEditFlag.ErrorSetting, EEditFlag.ErrorAddNewSetting,
            EEditFlag.Error_Original, EEditFlag.Duplicate}

        Friend Function IsEditedFlag(ByVal flag As EEditFlag) As Boolean
            Return Not Unchanged.Contains(flag)
        End Function

        Friend Function IsErrorFlag(ByVal flag As EEditFlag) As Boolean
            Return Errors.Contains(flag)
        End Function

        Private Function Image(ByVal o As Object) As Byte()
            Using ms As New MemoryStream()
                Dim bf As New BinaryFormatter()
                bf.Serialize(ms, o)
                Return ms.ToArray()
            End Using
        End Function
    End Module
End Namespace
