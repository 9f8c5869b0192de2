' Imports address data from a local file, opened with a user-entered key, into a device object.
' The file is accepted only when its SysObjectId and MacAddress match the management info. After
' these checks, the file's DeviceDataB02 becomes the working DeviceData, NetWareBox entries get an
' empty box mode, and the validators run. Edit flags are then reset, so Add becomes None in
' DeviceData while DeviceDataB02 and DeviceDataB01 hold blank entries flagged Write; the caller's
' device reference is replaced only on success.
Option Explicit On
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility.CConst

Namespace GUI.Main.FileIO
    Public Class CFileImport

        Private m_ParentForm As System.Windows.Forms.Form

        Public UserCancel As Boolean = False

        Public Sub New(ByVal _parent As System.Windows.Forms.Form)
            m_ParentForm = _parent


        End Sub

        ''' <summary>
        ''' Returns False with UserCancel set when a dialog is dismissed. It returns False with
        ''' UserCancel clear when the file cannot be read or belongs to another device. _Device is
        ''' assigned only on success.
        ''' </summary>
        Public Function ExecuteImportAddress(ByRef _Device As DataObject.CDevice _
            , ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo _
            , ByVal _HelpFolderPath As String) As Boolean

            UserCancel = False

            Dim dlg As New OpenFileDialog()
            dlg.DefaultExt = MFP_FILE_EXT
            dlg.Filter = MFP_FILE_FILTER

            If dlg.ShowDialog(m_ParentForm) = DialogResult.Cancel Then
                UserCancel = True
                Return False
            End If

            Dim fileName As String = dlg.FileName

            Dim frm2 As FInputCryptoKey = New FInputCryptoKey(_HelpFolderPath)

            frm2.EnableConfirm = False

            'サブフォーム生成時にセットするオーナーフォームを指定
            If frm2.ShowDialog(m_ParentForm) <> DialogResult.OK Then
                UserCancel = True
                frm2.Dispose()
                Return False
            End If

            Dim cryptoKey As String = frm2.Key
            frm2.Dispose()

            Dim retDeviceInfo As DataObject.CDevice = MainControl.CLocalFileConctol.ImportLocalFile(fileName, cryptoKey)
            Dim ret As Boolean = True

            ' Each of these rejects the file: Nothing from ImportLocalFile, a different
            ' SysObjectId, or a different MacAddress.
            If retDeviceInfo Is Nothing Then
                ret = False
            Else

                If retDeviceInfo.SysObjectId <> _DeviceManagementInfo.SysObjectId Then
                    ret = False
                End If
                If retDeviceInfo.MacAddress <> _DeviceManagementInfo.MacAddress Then 'ADD 2013/03/25 追加
                    ret = False
                End If
            End If

            If ret = False Then
                Return False
            End If

            ' DeviceData and DeviceDataB01 are both rebuilt from DeviceDataB02 with Copy(); later,
            ' the edit-flag step blanks DeviceDataB02 and copies it into DeviceDataB01 again.
            retDeviceInfo.DeviceData = retDeviceInfo.DeviceDataB02.Copy()
            retDeviceInfo.DeviceDataB01 = retDeviceInfo.DeviceDataB02.Copy()

            ' NetWareBox entries in both the abbr and program key lists get a new box mode whose
            ' BoxID is empty, in place of the value from the file.
            For Each abbb As DataObject.Device.Address.CAbbr In retDeviceInfo.DeviceData.Address.AbbrCollection
                If abbb.WhatIsMySendMode = DataObject.Device.Common.CEnumDefine.SendModeType.NetWareBox Then
                    abbb.SendConfiguration.AddressInfo.BoxMode = New DataObject.Device.Address.Parameter.CBoxMode
                    'BoxIDは空文字
                    abbb.SendConfiguration.AddressInfo.BoxMode.BoxID = ""
                End If
            Next

            For Each pp As DataObject.Device.Address.CProgramKey In retDeviceInfo.DeviceData.Address.ProgramKeyCollection
                If pp.WhatIsMySendMode = DataObject.Device.Common.CEnumDefine.SendModeType.NetWareBox Then
                    pp.SendConfiguration.AddressInfo.BoxMode = New DataObject.Device.Address.Parameter.CBoxMode
                    'BoxIDは空文字
                    pp.SendConfiguration.AddressInfo.BoxMode.BoxID = ""
                End If
            Next

            ' The validators run on the working DeviceData only, after the box-mode reset.
            Utility.CAbbr.ImportDataValidator(retDeviceInfo.DeviceData.Address.AbbrCollection, Boolean.TrueString)
            Utility.CProgramKey.ImportDataValidator(retDeviceInfo.DeviceData.Address.ProgramKeyCollection, Boolean.TrueString)
            ''やり方 気持ち、普通じゃない
            If ret Then
                ' Flags are adjusted before the ByRef assignment, so the caller receives the
                ' device fully prepared.
                setAddressDataEditFlag(retDeviceInfo)
                _Device = retDeviceInfo
            End If

            Return ret

        End Function

        ''' <summary>
        ''' Sets Add flags to None on every abbr, group abbr and program key in DeviceData. It then
        ''' replaces each slot of the same three lists in DeviceDataB02 with a new empty object
        ''' flagged Write and copies the result into DeviceDataB01. Example: if DeviceDataB02 holds
        ''' 3 abbrs, it ends with 3 blank abbrs marked Write, DeviceDataB01 gets a copy of those,
        ''' and DeviceData keeps its imported abbrs with Add changed to None.
        ''' </summary>
        Private Sub setAddressDataEditFlag(ByVal _Device As DataObject.CDevice)

            For aIdx As Integer = 0 To _Device.DeviceData.Address.AbbrCollection.Count - 1
                If _Device.DeviceData.Address.AbbrCollection.Item(aIdx).EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Add Then
                    _Device.DeviceData.Address.AbbrCollection.Item(aIdx).EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.None
                End If
            Next

            For aIdx As Integer = 0 To _Device.DeviceData.Address.GroupAbbrCollection.Count - 1
                If _Device.DeviceData.Address.GroupAbbrCollection.Item(aIdx).EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Add Then
                    _Device.DeviceData.Address.GroupAbbrCollection.Item(aIdx).EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.None
                End If
            Next

            For aIdx As Integer = 0 To _Device.DeviceData.Address.ProgramKeyCollection.Count - 1
                If _Device.DeviceData.Address.ProgramKeyCollection.Item(aIdx).EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Add Then
                    _Device.DeviceData.Address.ProgramKeyCollection.Item(aIdx).EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.None
                End If
            Next

            For aIdx As Integer = 0 To _Device.DeviceDataB02.Address.AbbrCollection.Count - 1

                ' Replacing by index keeps each list's count and order while discarding the
                ' contents.
                _Device.DeviceDataB02.Address.AbbrCollection.Item(aIdx) = New DataObject.Device.Address.CAbbr
                _Device.DeviceDataB02.Address.AbbrCollection.Item(aIdx).EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Write
            Next

            For aIdx As Integer = 0 To _Device.DeviceDataB02.Address.GroupAbbrCollection.Count - 1

                _Device.DeviceDataB02.Address.GroupAbbrCollection.Item(aIdx) = New DataObject.Device.Address.CGroupAbbr
                _Device.DeviceDataB02.Address.GroupAbbrCollection.Item(aIdx).EditFlag _
                = DataObject.Device.Common.CEnumDefine.EEditFlag.Write
            Next

            For aIdx As Integer = 0 To _Device.DeviceDataB02.Address.ProgramKeyCollection.Count - 1
                _Device.DeviceDataB02.Address.ProgramKeyCollection.Item(aIdx) = _
                New DataObject.Device.Address.CProgramKey
                _Device.DeviceDataB02.Address.ProgramKeyCollection.Item(aIdx).EditFlag _
                = DataObject.Device.Common.CEnumDefine.EEditFlag.Write
            Next

            ' Copied last, so DeviceDataB01 matches the blanked DeviceDataB02.
            _Device.DeviceDataB01 = _Device.DeviceDataB02.Copy()

        End Sub
    End Class


End Namespace
