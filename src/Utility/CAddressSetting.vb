' Resets entries in an edited address book using an original copy of the same book, and
' upper-cases the SMB host of an address. AllClear walks the edited abbreviation, group
' abbreviation and program key collections in turn. Each is matched to its original collection by
' position. Entries that are flagged as errors or that are registered are returned to their
' defaults with SetDefault(False), then given an Add or Update edit flag. UpdateSmbData changes
' only the SMB host of the object passed in.
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter

Namespace Utility
Public Class CAddressSetting
    ''' <summary>
    ''' アドレス帳へのAdd処理
    ''' </summary>
    ''' <param name="objAddress"></param>
    ''' <remarks></remarks>
    Public Shared Sub AllClear(ByVal objAddress As CAddress, ByVal objOriginalAddress As CAddress)
        'Abbr登録済み情報を削除
        AllClearAbbr(objAddress.AbbrCollection, objOriginalAddress.AbbrCollection)
        'GroupAbbr登録済み情報を削除
        AllClearGroupAbbr(objAddress.GroupAbbrCollection, objOriginalAddress.GroupAbbrCollection)
        'ProgramKey登録済み情報を削除
        AllClearProgramKey(objAddress.ProgramKeyCollection, objOriginalAddress.ProgramKeyCollection)
    End Sub

    ''' <summary>
    ''' Abbr削除
    ''' </summary>
    ''' <param name="objAbbrCollection"></param>
    ''' <remarks></remarks>
    Private Shared Sub AllClearAbbr(ByVal objAbbrCollection As CAbbrCollection, ByVal objAbbrOriginalCollection As CAbbrCollection)
        'エラー項目は削除後書き込み、対象アドレスがEntryなら更新なければ新規追加とする
        Dim intIndex As Integer = 0
        ' The index follows the position in the edited collection and reads the original item at
        ' that same position, so both collections must be in the same order.
        For Each objAbbr As Address.CAbbr In objAbbrCollection
            With objAbbr
                ' The error check comes before the IsEntry check, so an error item's flag depends
                ' on the original item's state, not the edited one. For example, if edited item 3
                ' has an error and original item 3 was registered, it gets Update; if that
                ' original item was not registered, it gets Add.
                If .IsError Then
                    .SetDefault(False)
                    ' The original collection is indexed only in this branch, so it needs an item
                    ' at every position where the edited collection holds an error item.
                    If objAbbrOriginalCollection.Item(intIndex).IsEntry Then
                        .EditFlag = Common.CEnumDefine.EEditFlag.Update
                    Else
                        .EditFlag = Common.CEnumDefine.EEditFlag.Add
                    End If
                ' A registered item without an error is reset too. An Insert flag becomes Add, and
                ' any other flag becomes Update. Items that are neither errors nor entries keep
                ' their data and their flag.
                ElseIf .IsEntry Then
                    .SetDefault(False)
                    Select Case .EditFlag
                        Case Common.CEnumDefine.EEditFlag.Insert
                            'InsertならAdd
                            .EditFlag = Common.CEnumDefine.EEditFlag.Add
                        Case Else
                            'それ以外はUpdate
                            .EditFlag = Common.CEnumDefine.EEditFlag.Update
                    End Select
                End If
            End With
            ' The index grows for every item, changed or not, so the positions stay aligned with
            ' the original collection.
            intIndex += 1
        Next
    End Sub

    ''' <summary>
    ''' GroupAbbr削除
    ''' </summary>
    ''' <param name="objGroupAbbrCollection"></param>
    ''' <remarks></remarks>
    Private Shared Sub AllClearGroupAbbr(ByVal objGroupAbbrCollection As CGroupAbbrCollection, ByVal objGroupAbbrOriginalCollection As CGroupAbbrCollection)
        'エラー項目は削除後書き込み、対象アドレスがEntryなら更新なければ新規追加とする
        Dim intIndex As Integer = 0
        ' Uses the same position-matched error and entry rules as the abbreviation pass, applied
        ' to group entries and their original collection.
        For Each objGroupAbbr As Address.CGroupAbbr In objGroupAbbrCollection
            With objGroupAbbr
                If .IsError Then
                    .SetDefault(False)
                    If objGroupAbbrOriginalCollection.Item(intIndex).IsEntry Then
                        .EditFlag = Common.CEnumDefine.EEditFlag.Update
                    Else
                        .EditFlag = Common.CEnumDefine.EEditFlag.Add
                    End If
                ElseIf .IsEntry Then
                    .SetDefault(False)
                    Select Case .EditFlag
                        Case Common.CEnumDefine.EEditFlag.Insert
                            'InsertならAdd
                            .EditFlag = Common.CEnumDefine.EEditFlag.Add
                        Case Else
                            'それ以外はUpdate
                            .EditFlag = Common.CEnumDefine.EEditFlag.Update
                    End Select
                End If
            End With
            intIndex += 1
        Next
    End Sub

    ''' <summary>
    ''' ProgramKey削除
    ''' </summary>
    ''' <param name="objProgramKeyCollection"></param>
    ''' <remarks></remarks>
    Private Shared Sub AllClearProgramKey(ByVal objProgramKeyCollection As CProgramKeyCollection, ByVal objProgramKeyOriginalCollection As CProgramKeyCollection)
        'エラー項目は削除後書き込み、対象アドレスがEntryなら更新なければ新規追加とする
        Dim intIndex As Integer = 0
        ' Uses the same position-matched error and entry rules again, here for program keys.
        For Each objProgramKey As Address.CProgramKey In objProgramKeyCollection
            With objProgramKey
                If .IsError Then
                    .SetDefault(False)
                    If objProgramKeyOriginalCollection.Item(intIndex).IsEntry Then
                        .EditFlag = Common.CEnumDefine.EEditFlag.Update
                    Else
                        .EditFlag = Common.CEnumDefine.EEditFlag.Add
                    End If
                ElseIf .IsEntry Then
                    .SetDefault(False)
                    Select Case .EditFlag
                        Case Common.CEnumDefine.EEditFlag.Insert
                            'InsertならAdd
                            .EditFlag = Common.CEnumDefine.EEditFlag.Add
                        Case Else
                            'それ以外はUpdate
                            .EditFlag = Common.CEnumDefine.EEditFlag.Update
                    End Select
                End If
            End With
            intIndex += 1
        Next
    End Sub

    ''' <summary>
    ''' The host is replaced in place on the given object, and the other SMB settings are left as
    ''' they are.
    ''' </summary>
    Public Shared Sub UpdateSmbData(ByVal oAddressinfo As CAddressInfo)
        oAddressinfo.SmbMode.Host = CStringUtil.ConvertToUpper(oAddressinfo.SmbMode.Host)   ' Server does not support lower case characters.
    End Sub

End Class
End Namespace
