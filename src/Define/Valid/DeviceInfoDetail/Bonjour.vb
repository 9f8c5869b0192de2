' Validates Bonjour settings against their definition items and reports failures through the
' shared Validater error list. Enable is always checked. BonjourName is checked only when the
' setting object reports IsEnable. A name that passes its definition but is blank after trimming
' is still reported, as a FormatPattern error.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define

Namespace Define.Valid.DeviceInfoDetail
    ''' <summary>
    ''' Bonjour
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Bonjour : Inherits Check.CommonCheck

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
        ''' Bonjour情報チック
        ''' </summary>
        ''' <param name="objCheckObject">デバイス情報詳細（Bonjour）(チェック対象)</param>
        ''' <param name="objDefObject">デバイス情報詳細（Bonjour）（チェック定義）</param>
        ''' <returns>True=問題無し:False=問題あり</returns>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Public Shared Function Valids(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CBonjour _
                                    , ByVal objDefObject As Objects.DeviceInfoDetail.CBonjour) As Boolean

            ' This resets the shared list so the True/False result depends only on errors found in
            ' this call.
            ValidateAction.Validater.ErrorLists.Clear() 'リセット

            '**********************************************************************
            'チックロジック
            '**********************************************************************
            With objCheckObject

                If chkDefineItem(.Enable, objDefObject.Enable) = False Then setErrorItem(Constant.Fixed.BONJOUR.Enable)

                ' The name is validated only when .IsEnable is True, so with Bonjour disabled any
                ' name is accepted.
                If .IsEnable = True Then

                    If chkDefineItem(.BonjourName, objDefObject.BonjourName) = False Then
                        setErrorItem(Constant.Fixed.BONJOUR.BonjourName)
                    ' A whitespace-only name such as "   " is not caught by chkDefineItem's blank
                    ' exit, which tests only for the exact empty string. An empty name can also
                    ' pass once IsNecessary accepts it. This branch catches both after trimming.
                    ElseIf .BonjourName.Trim = "" Then
                        ' This entry is built inline rather than through setErrorItem. It takes
                        ' FormatPattern directly and does not assign ErrorFormatPatternValue or
                        ' ErrorArrayPoint from Validater.
                        Dim objErrorListItem As New ErrorListItem
                        objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.BONJOUR
                        objErrorListItem.ErrorItem_BONJOUR = Constant.Fixed.BONJOUR.BonjourName
                        objErrorListItem.ErrorStatus = Constant.Fixed.ERR_STATUS.FormatPattern
                        ValidateAction.Validater.ErrorLists.Add(objErrorListItem)
                    End If

                End If

            End With

            '**********************************************************************
            '判定
            '**********************************************************************
            If ValidateAction.Validater.ErrorLists.Count > 0 Then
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
