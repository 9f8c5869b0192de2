' Validates a device group-abbreviation object against its definition object, one field at a time:
' number, name, send group, list size, then each list entry. The first failing check stops
' validation. It records which item failed in the shared Validater error fields and returns False.
Namespace Define.Valid.Address
    Public Class GroupAbbr
        Inherits Define.Valid.Check.CommonCheck

        ' ****************************************************
        '　概要 : Check
        '　引数 : Arg1 チェック対象クラス(Device) ,Arg2 定義クラス
        '　戻値 : Result True or False
        ' ****************************************************
        Public Shared Function Valid(ByVal objCheckObject As DRADEVIO.bt.psa.v2.DataObject.Device.Address.CGroupAbbr, ByVal objDefObject As Define.Objects.Address.CGroupAbbr) As Boolean
            With objCheckObject

                '■GroupAbbrNo
                If chkDefineItem(.GroupAbbrNo, objDefObject.GroupAbbrNo) = False Then
                    Validater.ErrorItem_GROUP_ABBR = Define.Constant.Fixed.GROUP_ABBR.GroupAbbrNo
                    Return False
                End If

                '■Name
                If chkDefineItem(.Name, objDefObject.Name) = False Then
                    Validater.ErrorItem_GROUP_ABBR = Define.Constant.Fixed.GROUP_ABBR.Name
                    Return False
                End If

                '■SendGroup
                If chkDefineItem(.SendGroup, objDefObject.SendGroup) = False Then
                    Validater.ErrorItem_GROUP_ABBR = Define.Constant.Fixed.GROUP_ABBR.SendGroup
                    Return False
                End If

                '■AbbrNoList 
                Dim index As Integer
                If .AbbrNoList Is Nothing Then
                    ' A missing list is checked the same way as an empty one, by passing the count
                    ' "0" against the defined array size.
                    If chkDefineItem("0", objDefObject.AbbrNoList.ArraySize) = False Then
                        Validater.ErrorItem_GROUP_ABBR = Define.Constant.Fixed.GROUP_ABBR.AbbrNoList_ArraySize
                        Return False
                    End If
                Else
                    ' The count is passed as a string (three entries give "3") and checked before
                    ' any entry, so a size failure is reported without an index.
                    If chkDefineItem(.AbbrNoList.Count.ToString, objDefObject.AbbrNoList.ArraySize) = False Then
                        Validater.ErrorItem_GROUP_ABBR = Define.Constant.Fixed.GROUP_ABBR.AbbrNoList_ArraySize
                        Return False
                    End If

                    For index = 0 To .AbbrNoList.Count - 1

                        '■AbbrNo 
                        If chkDefineItem(.AbbrNoList(index), objDefObject.AbbrNoList.AbbrNo) = False Then
                            Validater.ErrorItem_GROUP_ABBR = Define.Constant.Fixed.GROUP_ABBR.AbbrNoList_AbbrNo
                            ' Only entry failures set ErrorArrayPoint, and it holds the zero-based
                            ' index, so a bad second entry stores 1. Other failures leave it
                            ' unchanged here.
                            Validater.ErrorArrayPoint = index
                            Return False
                        End If

                    Next

                End If

            End With

            ' Reached only when every field, the list size and all list entries passed.
            Return True

        End Function

    End Class
End Namespace
