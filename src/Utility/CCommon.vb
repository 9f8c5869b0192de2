' Processing shared by a device's address and user authentication data: filling empty collections
' with default data, running the Track and User validation together, and a test routine for
' default constructors. Each method reaches into the CDeviceData tree and passes sub-collections
' to CProgramKey, CTrack, CUser and CAdmin. This decides which pieces each helper sees and in what
' order they are handled.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address

Namespace Utility
    ''' <summary>
    ''' ３機能の共通処理をまとめたクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CCommon

#Region "SettingDefaultCollection : CollectionにDefaultDataをいれる処理"

        ''' <summary>
        ''' Default値設定
        ''' </summary>
        ''' <param name="objDeviceData">対象装置データオブジェクト</param>
        ''' <remarks></remarks>
        Public Shared Sub SettingDefaultCollection(ByRef objDeviceData As CDeviceData)
            ' Defaults are applied in a fixed order: program keys, then Track, then User, then
            ' admin settings. Each helper receives only its own collection or setting object.
            With objDeviceData
                '--1.Default値設定(空データのListに初期データを入れる)
                CProgramKey.SettingDefaultCollection(.Address.ProgramKeyCollection)

                'user認証追加
                CTrack.SettingDefaultCollection(.Authentication.TrackCollection)
                CUser.SettingDefaultCollection(.Authentication.UserCollection)
                CAdmin.SettingDefaultCollection(.DeviceAdminSetting)

            End With
        End Sub

#End Region

#Region "AllValidator : 関連する項目をまとめて単項目チェックする処理"

        ''' <summary>
        ''' 関連する項目をまとめて単項目チェックする処理
        ''' </summary>
        ''' <param name="objDeviceData">対象装置データオブジェクト</param>
        ''' <param name="objDeviceInfo">既に登録されている項目内容と比較するデータオブジェクト</param>
        ''' <remarks></remarks>
        Public Shared Sub AllValidator(ByRef objDeviceData As CDeviceData, ByVal objDeviceInfo As CDevice)
            'user認証関連追加
            With objDeviceData
                '1.[user認証]Trackキー
                'データ登録可能最大数取得のため
                CTrack.AllValidator(.Authentication.AuthSetting, _
                                   .DeviceAdminSetting.PermanentSetting.Security, _
                                   .Authentication.TrackCollection, _
                                   objDeviceInfo.DeviceDataB02.Authentication.TrackCollection)

                '2.[user認証]Userキー
                'Trackキといキーデータをチェックするため,objDeviceDataからTrackCollectionだけをだす
                'ObjectDeviceData全体を渡すと常にTrackをチェックするのかとうかわからなくなるため
                CUser.AllValidator(.Authentication.AuthSetting, _
                                   .DeviceAdminSetting.PermanentSetting.Security, _
                                   .Authentication.TrackCollection, _
                                   CUser.IsVisibleTrackSetting(objDeviceInfo), _
                                   .Authentication.UserCollection, _
                                   objDeviceInfo.DeviceDataB02.Authentication.UserCollection)

            End With

        End Sub

#End Region

#Region "CheckDefaultData : Default値チェック"

        '----------------------------------------------------------------------
        'コレクションの各クラスのNew・SetDefaultメソッドのテスト
        '----------------------------------------------------------------------
        ''' <summary>
        ''' コレクションの各クラスのNew・SetDefaultメソッドのテスト
        ''' </summary>
        ''' <param name="objDeviceData">対象装置データオブジェクト</param>
        ''' <remarks></remarks>
        Public Shared Sub CheckDefaultData(ByVal objDeviceData As CDeviceData)
            ' Reused for each of the three checks below; each collection must hold an item at the
            ' chosen index.
            Dim intIndex As Integer

            'CAbbr
            Dim objNew As New Address.CAbbr
            Dim objAbbrCollection As Address.CAbbrCollection = objDeviceData.Address.AbbrCollection

            ' Tests the element at index 1999 of the abbreviation collection. Its number and edit
            ' flag are copied in first so those two values cannot cause a mismatch; Equals then
            ' tests whether a newly constructed CAbbr matches the stored element.
            intIndex = 1999
            objNew.AbbrNo = objAbbrCollection(intIndex).AbbrNo
            objNew.EditFlag = objAbbrCollection(intIndex).EditFlag

            ' A mismatch only shows a message box; the routine carries on with the next check and
            ' reports nothing back to the caller.
            If Not objNew.Equals(objAbbrCollection(intIndex)) Then
                MsgBox("CAbbrのNewメソッドで違います")
            End If

            ' SetDefault runs on the same object, so the second comparison checks the state after
            ' SetDefault(False) against the same stored element.
            objNew.SetDefault(False)

            If Not objNew.Equals(objAbbrCollection(intIndex)) Then
                MsgBox("CAbbrのSetDefaultメソッドで違います")
            End If

            'CGroupAbbr
            Dim objNew2 As New Address.CGroupAbbr
            Dim objAbbrCollection2 As Address.CGroupAbbrCollection = objDeviceData.Address.GroupAbbrCollection

            ' Same two-step test, constructor then SetDefault, for group abbreviations at index
            ' 99.
            intIndex = 99
            objNew2.GroupAbbrNo = objAbbrCollection2(intIndex).GroupAbbrNo
            objNew2.EditFlag = objAbbrCollection2(intIndex).EditFlag

            If Not objNew2.Equals(objAbbrCollection2(intIndex)) Then
                MsgBox("CGroupAbbrのNewメソッドで違います")
            End If

            objNew2.SetDefault(False)

            If Not objNew2.Equals(objAbbrCollection2(intIndex)) Then
                MsgBox("CGroupAbbrのSetDefaultメソッドで違います")
            End If

            'CProgramKey
            Dim objNew3 As New Address.CProgramKey
            Dim objAbbrCollection3 As Address.CProgramKeyCollection = objDeviceData.Address.ProgramKeyCollection

            ' Same two-step test for program keys at index 99.
            intIndex = 99
            objNew3.KeyNo = objAbbrCollection3(intIndex).KeyNo
            objNew3.EditFlag = objAbbrCollection3(intIndex).EditFlag

            If Not objNew3.Equals(objAbbrCollection3(intIndex)) Then
                MsgBox("CProgramKeyのNewメソッドで違います")
            End If

            objNew3.SetDefault(False)

            If Not objNew3.Equals(objAbbrCollection3(intIndex)) Then
                MsgBox("CProgramKeyのSetDefaultメソッドで違います")
            End If

        End Sub

#End Region

    End Class
End Namespace
