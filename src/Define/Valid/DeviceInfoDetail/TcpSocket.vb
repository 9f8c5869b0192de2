' Checks a TCP socket setting field by field against the matching entries of a definition object.
' Each field that chkDefineItem rejects adds an error to the shared Validater.ErrorLists, which is
' cleared at entry, so a caller must read the errors before the next validation call. The enable
' flag is always checked. The other fields are checked only while the socket is enabled.
Option Explicit On

Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail

Namespace Define.Valid.DeviceInfoDetail
Public Class TcpSocket
    Inherits Check.CommonCheck

    ''' <summary>
    ''' TcpSocket Valid
    ''' </summary>
    ''' <param name="objCheckObject">Ë®≠ÂÆö„Åó„Åü„ÅÑÂÄ§„ÇíÊåÅ„Å£„ÅüÂÄ§„Ç™„Éñ„Ç∏„Çß„ÇØ„Éà</param>
    ''' <param name="objDefObject">„Éá„Éï„Ç©„É´„ÉàÂÄ§„ÇíÊåÅ„Å£„ÅüÂÄ§„Ç™„Éñ„Ç∏„Çß„ÇØ„Éà</param>
    ''' <returns>Valid OK:True NG:False</returns>
    ''' <remarks>ÂÄ§„ÅåÊ≠£„Åó„ÅÑÂ†¥Âêà„ÅØTrue</remarks>
    Public Shared Function Valids(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CTcpSocket, _
                                  ByVal objDefObject As Objects.DeviceInfoDetail.CTcpSocket, _
                                  ByVal objDeviceInfo As DataObject.CDevice) As Boolean

        'Valid Initialization
        Validater.ErrorLists.Clear()

        ' No check stops early, so one call can record several errors, one for each failing field.
        With objCheckObject

            'TcpSocket
            '‚ë†TCP SOCKET setting
            If chkDefineItem(.Enable, objDefObject.Enable) = False Then
                setErrorItem(Constant.Fixed.TCP_SOCKET.Enable)
            End If

            ' Gating uses IsEnable rather than the raw Enable value. When it is False, for example
            ' with a bad PortNo, no port or mode error is added.
            If .IsEnable = True Then
                '‚ë°Port number
                If chkDefineItem(.PortNo, objDefObject.PortNo) = False Then
                    setErrorItem(Constant.Fixed.TCP_SOCKET.PortNo)
                End If
                '‚ë°SSL/TLS use setting
                If chkDefineItem(.UserSslTsl, objDefObject.UserSslTsl) = False Then
                    setErrorItem(Constant.Fixed.TCP_SOCKET.UserSslTsl)
                End If
                ' SslPortNo is checked only when both IsEnable and IsUserSslTsl are True.
                If .IsUserSslTsl = True Then
                    '‚ë°-1Port number(SSL/TLS)
                    If chkDefineItem(.SslPortNo, objDefObject.SslPortNo) = False Then
                        setErrorItem(Constant.Fixed.TCP_SOCKET.SslPortNo)
                    End If
                End If
                '‚ë¢ASCII Mode setting
                If chkDefineItem(.AsciiMode, objDefObject.AsciiMode) = False Then
                    setErrorItem(Constant.Fixed.TCP_SOCKET.AsciiMode)
                End If
                ' AsciiModePortNo likewise needs both IsEnable and IsAsciiMode to be True.
                If .IsAsciiMode = True Then
                    '‚ë£ASCII Port number
                    If chkDefineItem(.AsciiModePortNo, objDefObject.AsciiModePortNo) = False Then
                        setErrorItem(Constant.Fixed.TCP_SOCKET.AsciiModePortNo)
                    End If
                End If
            End If
            'chkDefineKey„ÇíÂüã„ÇÅ„Çã
        End With

        ' The result depends only on whether anything was recorded since the Clear at entry, not
        ' on which items failed.
        If Validater.ErrorLists.Count > 0 Then
            Return False
        End If
        Return True

    End Function

End Class
End Namespace
