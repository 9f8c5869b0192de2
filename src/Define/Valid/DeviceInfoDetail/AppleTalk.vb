' Validates a device's AppleTalk network settings against their definition items, using
' chkDefineItem and setErrorItem from CommonCheck. Valids clears Validater.ErrorLists and checks
' Enable, PrinterName and Zone.Desired independently so that every failing field is recorded. It
' returns False when any entry was added.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define

Namespace Define.Valid.DeviceInfoDetail
    ''' <summary>
    ''' アプリトーク
    ''' </summary>
    ''' <remarks></remarks>
    Public Class AppleTalk : Inherits Check.CommonCheck

#Region "Constructors and Deststructors"

#End Region

#Region "Enums"

#End Region

#Region "Constants"

#End Region

#Region "Properities"

#End Region

#Region "Methods"

        ''' <summary>
        ''' アプリトーク情報チック
        ''' </summary>
        ''' <param name="objCheckObject">デバイス情報詳細（アプリトーク）(チェック対象)</param>
        ''' <param name="objDefObject">デバイス情報詳細（アプリトーク）（チェック定義）</param>
        ''' <returns>True=問題無し:False=問題あり</returns>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Public Shared Function Valids(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CAppleTalk _
                                    , ByVal objDefObject As Objects.DeviceInfoDetail.CAppleTalk) As Boolean

            ' Clearing first means the result reflects only this call. Errors left in the shared
            ' list by an earlier Valids call are discarded.
            ValidateAction.Validater.ErrorLists.Clear() 'リセット

            '**********************************************************************
            'チックロジック
            '**********************************************************************
            With objCheckObject

                ' Each field is checked regardless of earlier failures. setErrorItem runs right
                ' after its failing chkDefineItem, so the entry gets that field's ErrorStatus.
                If chkDefineItem(.Enable, objDefObject.Enable) = False Then setErrorItem(Constant.Fixed.APPLE_TALK.Enable)

                If chkDefineItem(.PrinterName, objDefObject.PrinterName) = False Then setErrorItem(Constant.Fixed.APPLE_TALK.PrinterName)

                ' The nested Zone.Desired value is paired with the definition's Zone.Desired item
                ' and reported as Zone_Desired.
                If chkDefineItem(.Zone.Desired, objDefObject.Zone.Desired) = False Then setErrorItem(Constant.Fixed.APPLE_TALK.Zone_Desired)

            End With

            '**********************************************************************
            '判定
            '**********************************************************************
            If ValidateAction.Validater.ErrorLists.Count > 0 Then
                ' The list count decides the result rather than the individual chkDefineItem
                ' results, so any entry added above makes this False.
                Return False
            Else
                Return True
            End If

        End Function
#End Region

#Region "Nested Structures"

#End Region

#Region "Support Functions"

#End Region

#Region "Events"

#End Region

    End Class

End Namespace
