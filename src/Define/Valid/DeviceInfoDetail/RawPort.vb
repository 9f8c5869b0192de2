' Checks a device's Raw port settings against a validation definition and reports whether every
' checked value conforms. Valids clears the shared Validater error list, compares the port list
' size with the definition, and then compares each port entry and its nested print settings with
' one shared per-entry definition. A failed comparison records an error through setErrorItem, with
' Validater.ErrorArrayPoint first set to the entry's index. The return value comes only from
' whether the shared error list holds anything once all the checks are done.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant

Namespace Define.Valid.DeviceInfoDetail

    ''' <summary>
    ''' Rawポート検証クラス
    ''' </summary>
    ''' <remarks>Rawポートの検査をまとめたクラス</remarks>
    Public Class RawPort
        Inherits Define.Valid.Check.CommonCheck

#Region " 設定値が検証基準に沿っているかを検査する "

        ''' <summary>
        ''' 設定値が検証基準に沿っているかを検査する関数
        ''' </summary>
        ''' <param name="objCheckObject">検査対象となる機器情報オブジェクトを指定してください</param>
        ''' <param name="objDefObject">検証設定情報のオブジェクトを指定してください</param>
        ''' <returns>検証基準に沿った値である:True, そうでない:False</returns>
        ''' <remarks>設定値が検証基準に沿っているかを検査する</remarks>
        Public Shared Function Valids(ByVal objCheckObject As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.CRawPort, _
                               ByVal objDefObject As Objects.DeviceInfoDetail.CRawPort) As Boolean

            'エラー内容一覧のクリア
            Validater.ErrorLists.Clear()

            With objCheckObject

#Region " 印刷設定 "

                ' A missing port list is treated as an empty one. The string "0" is compared with
                ' the defined array size, so a definition that expects ports reports a size error
                ' instead of a null failure.
                If .PortSettingList Is Nothing = True Then
                    If chkDefineItem("0", objDefObject.PortInfoList.ArraySize) = False Then
                        setErrorItem(Fixed.ROW_PORT.PortInfoList_ArraySize)
                    End If
                Else
                    ' The list count is converted to a string so it can be checked like any other
                    ' setting. If the count does not match, no entry is examined. For example,
                    ' with 3 ports and a definition of 4, only the ArraySize error is recorded and
                    ' no per-port errors are added.
                    If chkDefineItem(CType(.PortSettingList.Count, String), objDefObject.PortInfoList.ArraySize) = False Then
                        setErrorItem(Fixed.ROW_PORT.PortInfoList_ArraySize)

                    Else
                        ' Every entry is checked against the same PortInfo definition, whatever
                        ' its position. A failed field does not stop the loop, so all entries and
                        ' fields are checked and every mismatch is collected.
                        For lngLoopNo As Integer = 0 To .PortSettingList.Count - 1
                            With .PortSettingList.Item(lngLoopNo)

                                If chkDefineItem(.Index, objDefObject.PortInfoList.PortInfo.Index) = False Then
                                    ' ErrorArrayPoint is shared state read alongside setErrorItem,
                                    ' so it must be set just before each per-entry error to tie
                                    ' that error to entry lngLoopNo.
                                    Validater.ErrorArrayPoint = lngLoopNo
                                    setErrorItem(Fixed.ROW_PORT.PortInfoList_PortInfo_Index)
                                End If
                                If chkDefineItem(.Enable, objDefObject.PortInfoList.PortInfo.Enable) = False Then
                                    Validater.ErrorArrayPoint = lngLoopNo
                                    setErrorItem(Fixed.ROW_PORT.PortInfoList_PortInfo_Enable)
                                End If
                                If chkDefineItem(.PortNo, objDefObject.PortInfoList.PortInfo.PortNo) = False Then
                                    Validater.ErrorArrayPoint = lngLoopNo
                                    setErrorItem(Fixed.ROW_PORT.PortInfoList_PortInfo_PortNo)
                                End If
                                ' The nested print settings are checked for the same entry, so
                                ' their errors carry the same entry index as the port fields
                                ' above.
                                With .PrintSetting
                                    If chkDefineItem(.Enable, objDefObject.PortInfoList.PortInfo.PrintSetting.Enable) = False Then
                                        Validater.ErrorArrayPoint = lngLoopNo
                                        setErrorItem(Fixed.ROW_PORT.PortInfoList_PortInfo_PrintSetting_Enable)
                                    End If
                                    If chkDefineItem(.PrintNumber, objDefObject.PortInfoList.PortInfo.PrintSetting.PrintNumber) = False Then
                                        Validater.ErrorArrayPoint = lngLoopNo
                                        setErrorItem(Fixed.ROW_PORT.PortInfoList_PortInfo_PrintSetting_PrintNumber)
                                    End If
                                    If chkDefineItem(.Duplex, objDefObject.PortInfoList.PortInfo.PrintSetting.Duplex) = False Then
                                        Validater.ErrorArrayPoint = lngLoopNo
                                        setErrorItem(Fixed.ROW_PORT.PortInfoList_PortInfo_PrintSetting_Duplex)
                                    End If
                                    If chkDefineItem(.Staple, objDefObject.PortInfoList.PortInfo.PrintSetting.Staple) = False Then
                                        Validater.ErrorArrayPoint = lngLoopNo
                                        setErrorItem(Fixed.ROW_PORT.PortInfoList_PortInfo_PrintSetting_Staple)
                                    End If
                                    If chkDefineItem(.Punch, objDefObject.PortInfoList.PortInfo.PrintSetting.Punch) = False Then
                                        Validater.ErrorArrayPoint = lngLoopNo
                                        setErrorItem(Fixed.ROW_PORT.PortInfoList_PortInfo_PrintSetting_Punch)
                                    End If
                                    If chkDefineItem(.Binding, objDefObject.PortInfoList.PortInfo.PrintSetting.Binding) = False Then
                                        Validater.ErrorArrayPoint = lngLoopNo
                                        setErrorItem(Fixed.ROW_PORT.PortInfoList_PortInfo_PrintSetting_Binding)
                                    End If

                                End With

                            End With
                        Next
                    End If
                End If

#End Region

            End With

            ' Because the list was cleared at the start, only errors recorded during this call
            ' decide the result.
            If Validater.ErrorLists.Count > 0 Then
                Return False
            End If

            Return True

        End Function

#End Region

    End Class

End Namespace
