' Compares one device program-key object, field by field, against a definition object and records
' every mismatch in the shared Validater.ErrorLists. Valid clears that list and then walks the
' nested settings in a fixed order. For each field it calls chkDefineItem, inherited from
' CommonCheck, with the device value and the matching definition entry, and on failure it calls
' errorItemSetting, so one call collects every failing field instead of stopping at the first.
' Values read from the checked object decide which parts are examined: SendMode picks one address
' branch, EnableScanSetting and EnableCommunicationSetting gate whole sections, and flags such as
' AutoInfo, FCode and FaxCapability gate their sub-items. The Boolean result only says whether
' anything was recorded, so callers read the details from Validater after the call and before
' another Valid call clears the list.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Address
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant

Namespace Define.Valid.Address
''' <summary>
''' プログラムキー
''' </summary>
''' <remarks></remarks>
Public Class ProgramKey
    Inherits Define.Valid.Check.CommonCheck

    ''' <summary>
    ''' エラー項目の設定
    ''' </summary>
    ''' <param name="enm_PROGRAM_KEY"></param>
    ''' <remarks></remarks>
    Private Shared Sub errorItemSetting(ByVal enm_PROGRAM_KEY As Fixed.PROGRAM_KEY)
        ' Each call creates a new entry, so every failure gets its own item, including each
        ' failing element of a list and a field that happens to be checked twice in one run.
        Dim objErrorItem As New ErrorListItem
        ' The PROGRAM_KEY member identifies the failing field. Each call site passes the member
        ' whose name matches the path it just checked, and callers map an entry back to its field
        ' only through this value.
        objErrorItem.ErrorItem_PROGRAM_KEY = enm_PROGRAM_KEY
        ' ErrorStatus and ErrorFormatPatternValue are read from Validater at the moment of the
        ' call and are not computed here. The entry therefore holds whatever Validater holds right
        ' after the failed chkDefineItem call, which is why errorItemSetting must run immediately
        ' after the check and before any other check.
        objErrorItem.ErrorStatus = Validater.ErrorStatus
        objErrorItem.ErrorFormatPatternValue = Validater.ErrorFormatPatternValue
        ' Only the BoxJobIDList loop in this file assigns ErrorArrayPoint. Every entry takes
        ' whatever value Validater holds for it when errorItemSetting runs.
        objErrorItem.ErrorArrayPoint = Validater.ErrorArrayPoint
        ' Adding to Validater.ErrorLists is the only thing that makes Valid return False, because
        ' Valid bases its result solely on this list's count.
        Validater.ErrorLists.Add(objErrorItem)
    End Sub

    ''' <summary>
    ''' Plugin毎に存在するデータが取得できる定義ファイルのデータと一致するか否かチェックを行う
    ''' </summary>
    ''' <param name="objCheckObject">チェック対象</param>
    ''' <param name="objDefObject">定義体オブジェクト</param>
    ''' <returns>TRUE:正常  FALSE:不正</returns>
    ''' <remarks></remarks>
    Public Shared Function Valid(ByVal objCheckObject As DataObject.Device.Address.CProgramKey _
                                 , ByVal objDefObject As Define.Objects.Address.CProgramKey) As Boolean

        'エラーリストの初期化
        Validater.ErrorLists.Clear()

        ' Holds SendMode as read from the checked object. It chooses the single address branch
        ' examined in the Select Case below.
        Dim strSendMode As String
        ' Working references for the per-mode address objects. In a given call only the one that
        ' matches SendMode is assigned, and its own branch sets it back to Nothing when done.
        Dim objEmailMode As DataObject.Device.Address.Parameter.CEmailMode
        Dim objFtpServerMode As DataObject.Device.Address.Parameter.CFtpServerMode
        Dim objSmbMode As DataObject.Device.Address.Parameter.CSmbMode
        Dim objBoxMode As DataObject.Device.Address.Parameter.CBoxMode
        Dim objFaxMode As DataObject.Device.Address.Parameter.CFaxMode
        Dim objIfaxMode As DataObject.Device.Address.Parameter.CIfaxMode
        ' Saves the definition's Password.Necessary flag so it can be restored after the FTP
        ' password check overrides it based on Anonymous.
        Dim blnPasswordNecessary As Boolean
        ' Index over BoxJobIDList. When an element fails, its value is also written to
        ' Validater.ErrorArrayPoint.
        Dim i As Integer

        ' Every check reads the device value through this With block and the definition value by
        ' its full path from objDefObject, so the two trees must have the same shape. Apart from
        ' BoxJobIDList, sub-objects are dereferenced without Nothing tests, so any sub-object the
        ' code reaches must exist on both sides.
        With objCheckObject
            'KeyNo
            If Not chkDefineItem(.KeyNo _
                             , objDefObject.KeyNo) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.KeyNo)
            End If

            'Name
            If Not chkDefineItem(.Name _
                             , objDefObject.Name) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.Name)
            End If

            'EnableScanSetting
            If Not chkDefineItem(.EnableScanSetting _
                             , objDefObject.EnableScanSetting) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.EnableScanSetting)
            End If

            'EnableCommunicationSetting
            If Not chkDefineItem(.EnableCommunicationSetting _
                             , objDefObject.EnableCommunicationSetting) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.EnableCommunicationSetting)
            End If
            'SendConfiguration
            With .SendConfiguration
                'SendGroup
                If Not chkDefineItem(.SendGroup _
                                 , objDefObject.SendConfiguration.SendGroup) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_SendGroup)
                End If

                'AddressInfo
                With .AddressInfo
                    'SendMode
                    If Not chkDefineItem(.SendMode _
                                     , objDefObject.SendConfiguration.AddressInfo.SendMode) Then
                        'エラーリストの追加
                        errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_SendMode)
                    End If

                    ' SendMode is read after its own check. A SendMode that failed chkDefineItem
                    ' therefore still selects a branch, and its sub-fields are checked as well.
                    strSendMode = .SendMode

                    ' Only the address sub-object named by SendMode is examined, and values under
                    ' the other modes are left unchecked. A SendMode that matches no Case, for
                    ' example "Sms", adds no address checks beyond any failure already recorded
                    ' for SendMode itself.
                    Select Case strSendMode

                        ' Mode "None" has no destination fields to compare, so nothing further is
                        ' checked.
                        Case "None"


                        ' E-mail destination: only ToInfo under the address EmailMode is compared,
                        ' against the definition's AddressInfo.EmailMode entry.
                        Case "Email"


                            ' EmailMode must be non-Nothing when SendMode is "Email", because
                            ' ToInfo is read from it directly.
                            objEmailMode = .EmailMode

                            'ToInfo
                            If Not chkDefineItem(objEmailMode.ToInfo _
                                             , objDefObject.SendConfiguration.AddressInfo.EmailMode.ToInfo) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_EmailMode_ToInfo)
                            End If


                            ' Clears only the local reference. The EmailMode object on the checked
                            ' program key is untouched.
                            objEmailMode = Nothing
                        ' FTP destination: Address, Folder, PortNo, Anonymous, User, Password,
                        ' Passive and Proxy are compared in that order. Only Password depends on
                        ' another field.
                        Case "Ftp"


                            ' FtpServerMode must be non-Nothing when SendMode is "Ftp".
                            objFtpServerMode = .FtpServerMode

                            'Address
                            If Not chkDefineItem(objFtpServerMode.Address _
                                             , objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Address) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_FtpServerMode_Address)
                            End If

                            'Folder
                            If Not chkDefineItem(objFtpServerMode.Folder _
                                             , objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Folder) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_FtpServerMode_Folder)
                            End If

                            'PortNo
                            If Not chkDefineItem(objFtpServerMode.PortNo _
                                             , objDefObject.SendConfiguration.AddressInfo.FtpServerMode.PortNo) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_FtpServerMode_PortNo)
                            End If

                            'Anonymous
                            If Not chkDefineItem(objFtpServerMode.Anonymous _
                                             , objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Anonymous) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_FtpServerMode_Anonymous)
                            End If

                            'User
                            If Not chkDefineItem(objFtpServerMode.User _
                                             , objDefObject.SendConfiguration.AddressInfo.FtpServerMode.User) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_FtpServerMode_User)
                            End If

                            'Password
                            blnPasswordNecessary = objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Password.Necessary

                            ' Whether Password is required depends on Anonymous. The <> "" guard
                            ' rejects both Nothing and "", since VB string comparison treats
                            ' Nothing as equal to "", so ToUpper only runs on a real value. The
                            ' uppercase comparison accepts "true", "True" or "TRUE". For Anonymous
                            ' "True", the password check runs with Necessary False; for "false",
                            ' "" or Nothing, it runs with Necessary True, whatever the definition
                            ' file said.
                            If objFtpServerMode.Anonymous <> "" AndAlso objFtpServerMode.Anonymous.ToUpper = "true".ToUpper Then
                                'Anonymousが'true'の場合はPasswordはnecessary="false"となること
                                objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Password.Necessary = False
                                'schemaの定義内容を説明のとおり設定する 

                            Else
                                '上記以外'false'である場合（必須)
                                objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Password.Necessary = True
                            End If

                            ' This check sees the Necessary flag that was just overridden, not the
                            ' value loaded into the definition object.
                            If Not chkDefineItem(objFtpServerMode.Password _
                                             , objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Password) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_FtpServerMode_Password)
                            End If

                            ' Puts back the flag saved in blnPasswordNecessary. objDefObject
                            ' belongs to the caller, so without this line the value derived from
                            ' Anonymous would stay in the definition and affect every later check
                            ' against the same object.
                            objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Password.Necessary = blnPasswordNecessary

                            'Passive
                            If Not chkDefineItem(objFtpServerMode.Passive _
                                             , objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Passive) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_FtpServerMode_Passive)
                            End If

                            'Proxy
                            If Not chkDefineItem(objFtpServerMode.Proxy _
                                             , objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Proxy) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_FtpServerMode_Proxy)

                            End If

                            ' Clears the local reference after all eight FTP fields have been
                            ' compared.
                            objFtpServerMode = Nothing
                        ' SMB destination: Host, User, Password and Folder are compared. Unlike
                        ' FTP, the Password requirement here comes from the definition unchanged,
                        ' with no dependency on another field.
                        Case "Smb"


                            ' SmbMode must be non-Nothing when SendMode is "Smb".
                            objSmbMode = .SmbMode

                            'Host
                            If Not chkDefineItem(objSmbMode.Host _
                                             , objDefObject.SendConfiguration.AddressInfo.SmbMode.Host) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_SmbMode_Host)
                            End If

                            'User
                            If Not chkDefineItem(objSmbMode.User _
                                             , objDefObject.SendConfiguration.AddressInfo.SmbMode.User) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_SmbMode_User)

                            End If

                            'Password
                            If Not chkDefineItem(objSmbMode.Password _
                                             , objDefObject.SendConfiguration.AddressInfo.SmbMode.Password) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_SmbMode_Password)

                            End If

                            'Folder
                            If Not chkDefineItem(objSmbMode.Folder _
                                             , objDefObject.SendConfiguration.AddressInfo.SmbMode.Folder) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_SmbMode_Folder)

                            End If

                            ' Clears the local SMB reference only.
                            objSmbMode = Nothing
                        ' Box destination: Name and BoxID under BoxMode are compared independently
                        ' of each other.
                        Case "Box"


                            ' BoxMode must be non-Nothing when SendMode is "Box".
                            objBoxMode = .BoxMode

                            'Name
                            If Not chkDefineItem(objBoxMode.Name _
                                             , objDefObject.SendConfiguration.AddressInfo.BoxMode.Name) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_BoxMode_Name)

                            End If

                            'BoxID
                            If Not chkDefineItem(objBoxMode.BoxID _
                                             , objDefObject.SendConfiguration.AddressInfo.BoxMode.BoxID) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_BoxMode_BoxID)

                            End If

                            ' Clears the local Box reference only.
                            objBoxMode = Nothing
                        ' Fax destination: only PhoneNumber under FaxMode is compared.
                        Case "Fax"

                            ' FaxMode must be non-Nothing when SendMode is "Fax".
                            objFaxMode = .FaxMode

                            'PhoneNumber
                            If Not chkDefineItem(objFaxMode.PhoneNumber _
                                             , objDefObject.SendConfiguration.AddressInfo.FaxMode.PhoneNumber) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_FaxMode_PhoneNumber)
                            End If
                            ' Clears the local Fax reference only.
                            objFaxMode = Nothing

                        ' Ifax destination: ToInfo is compared against the definition's IfaxMode
                        ' entry. That entry is separate from the Email one even though the field
                        ' has the same name, so the two can carry different rules.
                        Case "Ifax"
                            ' IfaxMode must be non-Nothing when SendMode is "Ifax".
                            objIfaxMode = .IfaxMode

                            'ToInfo
                            If Not chkDefineItem(objIfaxMode.ToInfo _
                                             , objDefObject.SendConfiguration.AddressInfo.IfaxMode.ToInfo) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_IfaxMode_ToInfo)
                            End If
                            ' Clears the local Ifax reference only.
                            objIfaxMode = Nothing


                        ' AbbrNo sits directly on AddressInfo rather than in a mode sub-object, so
                        ' it is read through the With block and needs no working reference.
                        Case "Abbr"
                            'AbbrNo
                            If Not chkDefineItem(.AbbrNo _
                                             , objDefObject.SendConfiguration.AddressInfo.AbbrNo) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_AbbrNo)
                            End If

                        ' GroupAbbrNo also sits directly on AddressInfo and is compared against
                        ' its own definition entry.
                        Case "GroupAbbr"
                            'GroupAbbrNo
                            If Not chkDefineItem(.GroupAbbrNo _
                                             , objDefObject.SendConfiguration.AddressInfo.GroupAbbrNo) Then
                                'エラーリストの追加
                                errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_GroupAbbrNo)
                            End If

                        ' "UniversalSend", like "None", adds no further checks.
                        Case "UniversalSend"
                    End Select

                End With
            End With

            ' Working references for the scan section, assigned only when EnableScanSetting equals
            ' "true" regardless of case. That flag is passed to ToUpper without a guard, so it
            ' must not be Nothing. Its own check near the top has already run, so an invalid
            ' EnableScanSetting is reported; unless it reads "true", every check in this block is
            ' skipped.
            Dim objScanConfiguration As DataObject.Device.Address.Parameter.CScanConfiguration
            Dim objResolution As DataObject.Device.Address.Parameter.CResolution
            Dim objOriginalImage As DataObject.Device.Address.Parameter.COriginalImage
            Dim objJobCommonConfiguration As DataObject.Device.Address.Parameter.CJobCommonConfiguration
            Dim objColorInfo As DataObject.Device.Address.Parameter.CColorInfo
            Dim objImageAdjust As DataObject.Device.Address.Parameter.CImageAdjust
            ' Second reference to ScanConfiguration, read again from the property after the
            ' JobCommonConfiguration checks, for the rest of the scan-gated fields.
            Dim objScanConfiguration1 As DataObject.Device.Address.Parameter.CScanConfiguration
            Dim objOriginalSize As DataObject.Device.Address.Parameter.COriginalSize
            ' Holds the device's Dimension object. It is compared against entries the definition
            ' names Dimension2.
            Dim objDimension2 As DataObject.Device.Address.Parameter.CDimension2
            Dim objOriginalOrientation As DataObject.Device.Address.Parameter.COriginalOrientation
            Dim objBind As DataObject.Device.Address.Parameter.CBind
            Dim objBookCopy As DataObject.Device.Address.Parameter.CBookCopy
            Dim objZoom As DataObject.Device.Address.Parameter.CZoom
            Dim objXYZoom As DataObject.Device.Address.Parameter.CXYZoom
            Dim objOriginalErase As DataObject.Device.Address.Parameter.COriginalErase

            'EnableScanSetting判定
            If .EnableScanSetting.ToUpper = "true".ToUpper Then
                'ScanConfiguration
                objScanConfiguration = .ScanConfiguration

                'Resolution
                objResolution = objScanConfiguration.Resolution

                'Type
                If Not chkDefineItem(objResolution.Type _
                                 , objDefObject.ScanConfiguration.Resolution.Type) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_Resolution_Type)
                End If


                ' Only Resolution.Type is checked inside the scan gate. The DPI X and Y values are
                ' checked later outside it, so they are validated even when scanning is disabled.
                objResolution = Nothing

                'FileFormat
                If Not chkDefineItem(objScanConfiguration.FileFormat _
                                 , objDefObject.ScanConfiguration.FileFormat) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_FileFormat)
                End If

                'OutputPageMode
                If Not chkDefineItem(objScanConfiguration.OutputPageMode _
                                 , objDefObject.ScanConfiguration.OutputPageMode) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_OutputPageMode)
                End If

                'DuplexMode
                If Not chkDefineItem(objScanConfiguration.DuplexMode _
                                 , objDefObject.ScanConfiguration.DuplexMode) Then
                    'エラーリストの追加 
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_DuplexMode)

                End If

                'OriginalImage
                objOriginalImage = objScanConfiguration.OriginalImage

                'Type
                If Not chkDefineItem(objOriginalImage.Type _
                                 , objDefObject.ScanConfiguration.OriginalImage.Type) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_OriginalImage_Type)
                End If

                ' Both scan references are cleared before switching to JobCommonConfiguration. The
                ' scan checks resume afterwards through objScanConfiguration1.
                objOriginalImage = Nothing
                objScanConfiguration = Nothing

                'JobCommonConfiguration
                objJobCommonConfiguration = .JobCommonConfiguration

                'ColorInfo
                objColorInfo = objJobCommonConfiguration.ColorInfo

                'AutoInfo
                If Not chkDefineItem(objColorInfo.AutoInfo _
                                 , objDefObject.JobCommonConfiguration.ColorInfo.AutoInfo) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ColorInfo_AutoInfo)
                End If

                'Mode
                If objColorInfo.AutoInfo.ToUpper = "false".ToUpper Then
                    ' Mode is compared only when AutoInfo reads "false" in any case. For "true",
                    ' or any other value such as "auto", Mode is skipped. The gate uses the raw
                    ' AutoInfo value, so it applies even when AutoInfo itself has just failed its
                    ' check, and AutoInfo must not be Nothing.
                    If Not chkDefineItem(objColorInfo.Mode _
                                     , objDefObject.JobCommonConfiguration.ColorInfo.Mode) Then
                        'エラーリストの追加
                        errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ColorInfo_Mode)
                    End If
                End If

                ' Clears the ColorInfo reference. BiColor, GlossMode and the other color fields
                ' are checked later outside the scan gate through a separate reference.
                objColorInfo = Nothing

                'ImageAdjust
                objImageAdjust = objJobCommonConfiguration.ImageAdjust

                'AutoExpo
                If Not chkDefineItem(objImageAdjust.AutoExpo _
                                 , objDefObject.JobCommonConfiguration.ImageAdjust.AutoExpo) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_AutoExpo)
                End If

                ' When AutoExpo reads "false" in any case, MonochromeDensity and BackGroundDensity
                ' are compared; for any other value both are skipped. Brightness, after this
                ' block, is compared either way.
                If objImageAdjust.AutoExpo.ToUpper = "false".ToUpper Then
                    'MonochromeDensity
                    If Not chkDefineItem(objImageAdjust.MonochromeDensity _
                                     , objDefObject.JobCommonConfiguration.ImageAdjust.MonochromeDensity) Then
                        'エラーリストの追加
                        errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_MonochromeDensity)
                    End If

                    'BackGroundDensity
                    If Not chkDefineItem(objImageAdjust.BackGroundDensity _
                                     , objDefObject.JobCommonConfiguration.ImageAdjust.BackGroundDensity) Then
                        'エラーリストの追加
                        errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_BackGroundDensity)
                    End If

                End If

                'Brightness
                If Not chkDefineItem(objImageAdjust.Brightness _
                                 , objDefObject.JobCommonConfiguration.ImageAdjust.Brightness) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_Brightness)
                End If

                ' Both job-configuration references are cleared before the scan checks continue.
                ' The job fields that are not scan-related are read again later through
                ' objJobCommonConfiguration2.
                objImageAdjust = Nothing
                objJobCommonConfiguration = Nothing

                ' Reads ScanConfiguration again for the remaining scan-gated checks, from
                ' OriginalSize through DoneStamp.
                objScanConfiguration1 = .ScanConfiguration

                'OriginalSize
                objOriginalSize = objScanConfiguration1.OriginalSize
                'AutoInfo
                If Not chkDefineItem(objOriginalSize.AutoInfo _
                                 , objDefObject.ScanConfiguration.OriginalSize.AutoInfo) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_OriginalSize_AutoInfo)
                End If

                ' With AutoInfo "false" in any case, SizeCode is compared, followed by either the
                ' Dimension or the FeedDirection checks. With any other AutoInfo value none of
                ' these three is compared, so a wrong SizeCode goes unreported when the size is
                ' automatic.
                If objOriginalSize.AutoInfo.ToUpper = "false".ToUpper Then
                    'SizeCode
                    If Not chkDefineItem(objOriginalSize.SizeCode _
                                     , objDefObject.ScanConfiguration.OriginalSize.SizeCode) Then
                        'エラーリストの追加
                        errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_OriginalSize_SizeCode)
                    End If

                    ' This comparison does not uppercase either side, unlike the flag checks.
                    ' SizeCode "Custom" selects the X/Y checks; any other code goes to
                    ' FeedDirection. The device's Dimension is compared with the definition's
                    ' Dimension2 entries, and the error keys read Dimension_X and Dimension_Y.
                    If objOriginalSize.SizeCode = "Custom" Then
                        'Dimension
                        objDimension2 = objOriginalSize.Dimension

                        'X
                        If Not chkDefineItem(objDimension2.X _
                                         , objDefObject.ScanConfiguration.OriginalSize.Dimension2.X) Then
                            'エラーリストの追加
                            errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_OriginalSize_Dimension_X)
                        End If
                        'Y
                        If Not chkDefineItem(objDimension2.Y _
                                         , objDefObject.ScanConfiguration.OriginalSize.Dimension2.Y) Then
                            'エラーリストの追加
                            errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_OriginalSize_Dimension_Y)
                        End If

                        ' Clears the Dimension reference. It was only assigned on the "Custom"
                        ' path.
                        objDimension2 = Nothing
                    Else
                        'FeedDirection
                        If Not chkDefineItem(objOriginalSize.FeedDirection _
                                         , objDefObject.ScanConfiguration.OriginalSize.FeedDirection) Then
                            'エラーリストの追加
                            errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_OriginalSize_FeedDirection)
                        End If
                    End If
                End If
                ' Cleared after either branch, and also when AutoInfo skipped both branches.
                objOriginalSize = Nothing

                'OriginalOrientation
                objOriginalOrientation = objScanConfiguration1.OriginalOrientation

                'Direction
                If Not chkDefineItem(objOriginalOrientation.Direction _
                                 , objDefObject.ScanConfiguration.OriginalOrientation.Direction) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_OriginalOrientation_Direction)
                End If

                ' Clears OriginalOrientation after its single Direction check.
                objOriginalOrientation = Nothing

                'FullRangeImage
                If Not chkDefineItem(objScanConfiguration1.FullRangeImage _
                                 , objDefObject.ScanConfiguration.FullRangeImage) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_FullRangeImage)
                End If

                'Bind
                objBind = objScanConfiguration1.Bind

                'AutoInfo
                If Not chkDefineItem(objBind.AutoInfo _
                                 , objDefObject.ScanConfiguration.Bind.AutoInfo) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_Bind_AutoInfo)
                End If

                ' Bind.Direction is compared only when Bind.AutoInfo reads "false" in any case.
                ' Bind.Value is checked further down, outside the scan gate, so it applies to
                ' every program key.
                If objBind.AutoInfo.ToUpper = "false".ToUpper Then
                    'Direction
                    If Not chkDefineItem(objBind.Direction _
                                     , objDefObject.ScanConfiguration.Bind.Direction) Then
                        'エラーリストの追加
                        errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_Bind_Direction)
                    End If
                End If

                ' Clears the Bind reference. The ungated Bind.Value check later reads Bind again
                ' through objBind2.
                objBind = Nothing

                'SpecialOriginModeType
                If Not chkDefineItem(objScanConfiguration1.SpecialOriginModeType _
                                 , objDefObject.ScanConfiguration.SpecialOriginModeType) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_SpecialOriginModeType)
                End If

                'Thick
                If Not chkDefineItem(objScanConfiguration1.Thick _
                                 , objDefObject.ScanConfiguration.Thick) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_Thick)
                End If

                'BookCopy
                objBookCopy = objScanConfiguration1.BookCopy

                'Enable
                If Not chkDefineItem(objBookCopy.Enable _
                                 , objDefObject.ScanConfiguration.BookCopy.Enable) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_BookCopy_Enable)
                End If

                ' BookCopyType and BookCopy.Bind are compared only when BookCopy.Enable reads
                ' "true" in any case. With it disabled, those two fields are not checked at all,
                ' whatever they hold. BookCopy.Bind is a field of BookCopy, distinct from
                ' ScanConfiguration.Bind.
                If objBookCopy.Enable.ToUpper = "true".ToUpper Then

                    'BookCopyType
                    If Not chkDefineItem(objBookCopy.BookCopyType _
                                     , objDefObject.ScanConfiguration.BookCopy.BookCopyType) Then
                        'エラーリストの追加
                        errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_BookCopy_BookCopyType)
                    End If

                    'Bind
                    If Not chkDefineItem(objBookCopy.Bind _
                                     , objDefObject.ScanConfiguration.BookCopy.Bind) Then
                        'エラーリストの追加
                        errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_BookCopy_Bind)
                    End If

                End If

                ' Clears the BookCopy reference once its Enable check and any gated checks are
                ' done.
                objBookCopy = Nothing

                'Zoom
                objZoom = objScanConfiguration1.Zoom

                'XYZoom
                objXYZoom = objZoom.XYZoom

                'X
                If Not chkDefineItem(objXYZoom.X _
                                 , objDefObject.ScanConfiguration.Zoom.XYZoom.X) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_Zoom_XYZoom_X)
                End If

                'Y
                If Not chkDefineItem(objXYZoom.Y _
                                 , objDefObject.ScanConfiguration.Zoom.XYZoom.Y) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_Zoom_XYZoom_Y)
                End If

                ' XYZoom X and Y are checked here under the scan gate. Zoom.AutoInfo is checked
                ' later outside the gate and does not control these two values.
                objXYZoom = Nothing
                objZoom = Nothing

                'CoverAndDuplex
                If Not chkDefineItem(objScanConfiguration1.CoverAndDuplex _
                                 , objDefObject.ScanConfiguration.CoverAndDuplex) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_CoverAndDuplex)
                End If

                'DividedReading
                If Not chkDefineItem(objScanConfiguration1.DividedReading _
                                 , objDefObject.ScanConfiguration.DividedReading) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_DividedReading)
                End If

                'NegPosReverse
                If Not chkDefineItem(objScanConfiguration1.NegPosReverse _
                                 , objDefObject.ScanConfiguration.NegPosReverse) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_NegPosReverse)
                End If

                'NoImageAreaErase
                If Not chkDefineItem(objScanConfiguration1.NoImageAreaErase _
                                 , objDefObject.ScanConfiguration.NoImageAreaErase) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_NoImageAreaErase)
                End If

                'OriginalErase
                objOriginalErase = objScanConfiguration1.OriginalErase

                'FrameErase
                If Not chkDefineItem(objOriginalErase.FrameErase _
                                 , objDefObject.ScanConfiguration.OriginalErase.FrameErase) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_FrameErase)
                End If

                'Center
                If Not chkDefineItem(objOriginalErase.Center _
                                 , objDefObject.ScanConfiguration.OriginalErase.Center) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Center)

                End If

                'Top
                If Not chkDefineItem(objOriginalErase.Top _
                                 , objDefObject.ScanConfiguration.OriginalErase.Top) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Top)
                End If

                'Bottom
                If objOriginalErase.FrameErase.ToUpper = "false".ToUpper Then
                    ' Bottom, Left and Right are compared only when FrameErase reads "false" in
                    ' any case. FrameErase, Center and Top above are compared in every case.
                    ' Because the gate reads FrameErase with ToUpper, FrameErase must not be
                    ' Nothing.
                    If Not chkDefineItem(objOriginalErase.Bottom _
                                     , objDefObject.ScanConfiguration.OriginalErase.Bottom) Then
                        'エラーリストの追加
                        errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Bottom)
                    End If

                    'Left
                    If Not chkDefineItem(objOriginalErase.Left _
                                     , objDefObject.ScanConfiguration.OriginalErase.Left) Then
                        'エラーリストの追加
                        errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Left)
                    End If

                    'Right
                    If Not chkDefineItem(objOriginalErase.Right _
                                     , objDefObject.ScanConfiguration.OriginalErase.Right) Then
                        'エラーリストの追加
                        errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Right)
                    End If
                End If
                ' Clears the OriginalErase reference after up to six erase fields have been
                ' compared.
                objOriginalErase = Nothing

                'DoneStamp
                If Not chkDefineItem(objScanConfiguration1.DoneStamp _
                                 , objDefObject.ScanConfiguration.DoneStamp) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_DoneStamp)
                End If

                ' The last scan-gated check is DoneStamp; the second ScanConfiguration reference
                ' is released here.
                objScanConfiguration1 = Nothing
            End If

            ' Working references for the communication section, assigned only when
            ' EnableCommunicationSetting reads "true" in any case. Like EnableScanSetting, the
            ' flag reaches ToUpper without a guard and must not be Nothing.
            Dim objNotificationMode As DataObject.Device.Address.Parameter.CNotificationMode
            Dim objEmailMode1 As DataObject.Device.Address.Parameter.CEmailMode
            Dim objSendConfiguration As DataObject.Device.Address.Parameter.CSendConfiguration
            Dim objEmailInfo As DataObject.Device.Address.Parameter.CEmailInfo
            Dim objFaxConfiguration As DataObject.Device.Address.Parameter.CFaxConfiguration
            Dim objFaxSendMode As DataObject.Device.Address.Parameter.CFaxSendMode
            Dim objTimer As DataObject.Device.Address.Parameter.CTimer
            Dim objTimeAccessValue As DataObject.Device.Address.Parameter.CTimeAccessValue

            'EnableCommunicationSetting判定
            If .EnableCommunicationSetting.ToUpper = "true".ToUpper Then

                'SendConfiguration
                'NotificationMode
                objNotificationMode = .SendConfiguration.NotificationMode

                'Notification
                If Not chkDefineItem(objNotificationMode.Notification _
                                 , objDefObject.SendConfiguration.NotificationMode.Notification) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_NotificationMode_Notification)
                End If

                ' The notification e-mail address is compared only when Notification reads "true"
                ' in any case. This EmailMode lives under NotificationMode and is checked against
                ' NotificationMode.EmailMode in the definition, separately from the address
                ' EmailMode in the SendMode switch.
                If objNotificationMode.Notification.ToUpper = "true".ToUpper Then
                    'EmailMode
                    objEmailMode1 = objNotificationMode.EmailMode

                    'ToInfo
                    If Not chkDefineItem(objEmailMode1.ToInfo _
                                     , objDefObject.SendConfiguration.NotificationMode.EmailMode.ToInfo) Then
                        'エラーリストの追加
                        errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_NotificationMode_EmailMode_ToInfo)
                    End If
                    ' Clears the notification EmailMode reference inside the Notification gate,
                    ' where it was assigned.
                    objEmailMode1 = Nothing

                End If
                ' Cleared whether or not Notification enabled the e-mail check.
                objNotificationMode = Nothing

                'EmailInfo
                objSendConfiguration = .SendConfiguration
                ' SubjectNo and ContentsNo are compared whenever communication settings are
                ' enabled, regardless of SendMode, so they also apply to non-e-mail destinations.
                objEmailInfo = objSendConfiguration.EmailInfo

                'SubjectNo
                If Not chkDefineItem(objEmailInfo.SubjectNo _
                                 , objDefObject.SendConfiguration.EmailInfo.SubjectNo) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_EmailInfo_SubjectNo)
                End If

                'ContentsNo
                If Not chkDefineItem(objEmailInfo.ContentsNo _
                                 , objDefObject.SendConfiguration.EmailInfo.ContentsNo) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.SendConfiguration_EmailInfo_ContentsNo)
                End If
                ' Clears the EmailInfo and SendConfiguration references before moving on to the
                ' fax send options.
                objEmailInfo = Nothing
                objSendConfiguration = Nothing

                'FaxConfiguration
                objFaxConfiguration = .FaxConfiguration

                'FaxSendMode
                objFaxSendMode = objFaxConfiguration.FaxSendMode

                'QuickSend
                If Not chkDefineItem(objFaxSendMode.QuickSend _
                                 , objDefObject.FaxConfiguration.FaxSendMode.QuickSend) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_QuickSend)
                End If

                'PollingSend
                If Not chkDefineItem(objFaxSendMode.PollingSend _
                                 , objDefObject.FaxConfiguration.FaxSendMode.PollingSend) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_PollingSend)
                End If

                'FCode
                If Not chkDefineItem(objFaxSendMode.FCode _
                                 , objDefObject.FaxConfiguration.FaxSendMode.FCode) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_FCode)
                End If

                ' With FCode "true" in any case, TxSUB and TxPWD are compared. TxPWD is also
                ' checked under PasswordSend below, so when FCode and PasswordSend both read
                ' "true", TxPWD is checked twice and a failing TxPWD produces two entries with the
                ' same key.
                If objFaxSendMode.FCode.ToUpper = "true".ToUpper Then
                    'TxSUB
                    If Not chkDefineItem(objFaxSendMode.TxSUB _
                                     , objDefObject.FaxConfiguration.FaxSendMode.TxSUB) Then
                        'エラーリストの追加
                        errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_TxSUB)
                    End If

                    'TxPWD
                    If Not chkDefineItem(objFaxSendMode.TxPWD _
                                     , objDefObject.FaxConfiguration.FaxSendMode.TxPWD) Then
                        'エラーリストの追加
                        errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_TxPWD)
                    End If
                End If

                'PasswordSend
                If Not chkDefineItem(objFaxSendMode.PasswordSend _
                                 , objDefObject.FaxConfiguration.FaxSendMode.PasswordSend) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_PasswordSend)
                End If

                ' When PasswordSend reads "true" in any case, TxPWD is compared. If FCode was not
                ' "true", this is the only TxPWD check in the call.
                If objFaxSendMode.PasswordSend.ToUpper = "true".ToUpper Then

                    'TxPWD
                    If Not chkDefineItem(objFaxSendMode.TxPWD _
                                     , objDefObject.FaxConfiguration.FaxSendMode.TxPWD) Then
                        'エラーリストの追加
                        errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_TxPWD)
                    End If

                End If

                'Timer
                objTimer = objFaxSendMode.Timer

                'Enable
                If Not chkDefineItem(objTimer.Enable _
                                 , objDefObject.FaxConfiguration.FaxSendMode.Timer.Enable) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_Timer_Enable)
                End If

                ' Hour and Minute are compared only when Timer.Enable reads "true" in any case.
                ' Timer itself is read without a condition and must be non-Nothing whenever
                ' communication settings are enabled.
                If objTimer.Enable.ToUpper = "true".ToUpper Then
                    'TimeAccessValue
                    objTimeAccessValue = objTimer.TimeAccessValue

                    'Hour
                    If Not chkDefineItem(objTimeAccessValue.Hour _
                                     , objDefObject.FaxConfiguration.FaxSendMode.Timer.TimeAccessValue.Hour) Then
                        'エラーリストの追加
                        errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_Timer_TimeAccessValue_Hour)
                    End If

                    'Minute
                    If Not chkDefineItem(objTimeAccessValue.Minute _
                                     , objDefObject.FaxConfiguration.FaxSendMode.Timer.TimeAccessValue.Minute) Then
                        'エラーリストの追加
                        errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxSendMode_Timer_TimeAccessValue_Minute)
                    End If

                    ' Clears the time reference inside the Timer gate, where it was assigned.
                    objTimeAccessValue = Nothing
                End If

                ' Timer, FaxSendMode and FaxConfiguration references are released in order from
                ' innermost to outermost.
                objTimer = Nothing
                objFaxSendMode = Nothing

                ' Ends the communication-gated block. FaxConfiguration is read again below for the
                ' checks that do not depend on that flag.
                objFaxConfiguration = Nothing
            End If

            'ScanConfiguration
            Dim objScanConfiguration2 As DataObject.Device.Address.Parameter.CScanConfiguration
            ' From here to the end, checks run for every program key regardless of
            ' EnableScanSetting or EnableCommunicationSetting. ScanConfiguration is read a third
            ' time, so it must exist even when scanning is disabled.
            objScanConfiguration2 = .ScanConfiguration

            'Mirror
            If Not chkDefineItem(objScanConfiguration2.Mirror _
                             , objDefObject.ScanConfiguration.Mirror) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_Mirror)
            End If

            'Resolution
            Dim objResolution2 As DataObject.Device.Address.Parameter.CResolution
            ' This Resolution feeds only the DPI checks. Its Type was checked earlier, and only
            ' under the scan gate.
            objResolution2 = objScanConfiguration2.Resolution

            'Dpi
            Dim objDpi As DataObject.Device.Address.Parameter.CDpi
            ' Dpi must be non-Nothing for every program key. Its X and Y are compared
            ' independently of each other, with no check that they match.
            objDpi = objResolution2.Dpi

            'X
            If Not chkDefineItem(objDpi.X _
                             , objDefObject.ScanConfiguration.Resolution.Dpi.X) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_Resolution_Dpi_X)
            End If

            'Y
            If Not chkDefineItem(objDpi.Y _
                             , objDefObject.ScanConfiguration.Resolution.Dpi.Y) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_Resolution_Dpi_Y)
            End If

            ' Clears the Dpi and Resolution references.
            objDpi = Nothing
            objResolution2 = Nothing

            'Zoom
            Dim objZoom2 As DataObject.Device.Address.Parameter.CZoom
            ' Only Zoom.AutoInfo is compared here. It gates nothing, and the XYZoom values checked
            ' earlier under the scan gate do not depend on it.
            objZoom2 = objScanConfiguration2.Zoom

            'AutoInfo
            If Not chkDefineItem(objZoom2.AutoInfo _
                             , objDefObject.ScanConfiguration.Zoom.AutoInfo) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_Zoom_AutoInfo)
            End If
            ' Clears the second Zoom reference.
            objZoom2 = Nothing

            'Bind
            Dim objBind2 As DataObject.Device.Address.Parameter.CBind
            ' Bind.Value is compared with no condition, unlike Bind.Direction, which depends on
            ' Bind.AutoInfo inside the scan gate.
            objBind2 = objScanConfiguration2.Bind

            'Value
            If Not chkDefineItem(objBind2.Value _
                             , objDefObject.ScanConfiguration.Bind.Value) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_Bind_Value)
            End If
            ' Clears the second Bind reference.
            objBind2 = Nothing

            'CatalogShot
            If Not chkDefineItem(objScanConfiguration2.CatalogShot _
                             , objDefObject.ScanConfiguration.CatalogShot) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.ScanConfiguration_CatalogShot)
            End If

            ' Clears the third ScanConfiguration reference after CatalogShot, the last scan field
            ' checked outside the gate.
            objScanConfiguration2 = Nothing

            'JobCommonConfiguration
            Dim objJobCommonConfiguration2 As DataObject.Device.Address.Parameter.CJobCommonConfiguration
            ' JobCommonConfiguration is read again for the job, color and image fields that are
            ' checked for every program key.
            objJobCommonConfiguration2 = .JobCommonConfiguration

            'JobInfo
            Dim objJobInfo As DataObject.Device.Address.Parameter.CJobInfo
            ' JobInfo holds the job identity fields, box attributes, passwords, the BoxJobIDList
            ' and nested track and lock info. Apart from the BoxJobIDList Nothing test, each field
            ' below is compared with no gating.
            objJobInfo = objJobCommonConfiguration2.JobInfo

            'JobType
            If Not chkDefineItem(objJobInfo.JobType _
                             , objDefObject.JobCommonConfiguration.JobInfo.JobType) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_JobInfo_JobType)
            End If

            'JobName
            If Not chkDefineItem(objJobInfo.JobName _
                             , objDefObject.JobCommonConfiguration.JobInfo.JobName) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_JobInfo_JobName)
            End If

            'BoxID
            If Not chkDefineItem(objJobInfo.BoxID _
                             , objDefObject.JobCommonConfiguration.JobInfo.BoxID) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_JobInfo_BoxID)
            End If

            'BoxAttribute
            Dim objBoxAttribute As DataObject.Device.Address.Parameter.CBoxAttribute
            ' BoxAttribute Category, Type and Attribute are compared independently, with no
            ' dependency between them.
            objBoxAttribute = objJobInfo.BoxAttribute

            'Category
            If Not chkDefineItem(objBoxAttribute.Category _
                             , objDefObject.JobCommonConfiguration.JobInfo.BoxAttribute.Category) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_JobInfo_BoxAttribute_Category)
            End If

            'Type
            If Not chkDefineItem(objBoxAttribute.Type _
                             , objDefObject.JobCommonConfiguration.JobInfo.BoxAttribute.Type) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_JobInfo_BoxAttribute_Type)
            End If

            'Attribute
            If Not chkDefineItem(objBoxAttribute.Attribute _
                             , objDefObject.JobCommonConfiguration.JobInfo.BoxAttribute.Attribute) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_JobInfo_BoxAttribute_Attribute)
            End If
            ' Clears the BoxAttribute reference. The remaining JobInfo fields are read directly
            ' from objJobInfo.
            objBoxAttribute = Nothing

            'Password
            If Not chkDefineItem(objJobInfo.Password _
                             , objDefObject.JobCommonConfiguration.JobInfo.Password) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_JobInfo_Password)
            End If

            'BoxJobIDList
            If objJobInfo.BoxJobIDList Is Nothing Then

                'ArraySize
                If Not chkDefineItem("0" _
                            , objDefObject.JobCommonConfiguration.JobInfo.BoxJobIDList.ArraySize) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_JobInfo_BoxJobIDList_ArraySize)
                End If
            Else
                ' When the list exists, its element count as a string is compared with the
                ' definition's ArraySize; for example, three IDs give "3". When BoxJobIDList is
                ' Nothing, the branch above compares the literal "0", so a missing list and an
                ' empty list are treated alike for ArraySize.
                If Not chkDefineItem(objJobInfo.BoxJobIDList.Count.ToString _
                                , objDefObject.JobCommonConfiguration.JobInfo.BoxJobIDList.ArraySize) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_JobInfo_BoxJobIDList_ArraySize)
                End If

                ' Every element is compared against the single BoxJobID definition entry. A list
                ' with Count 0 gives the range 0 To -1, which runs no iterations. On a failure, i
                ' is written to Validater.ErrorArrayPoint before errorItemSetting, so the entry
                ' records which element failed, for example 1 for the second ID. errorItemSetting
                ' reads ErrorArrayPoint on every call, whatever value it holds at that time.
                For i = 0 To objJobInfo.BoxJobIDList.Count - 1
                    'BoxJobID
                    If Not chkDefineItem(objJobInfo.BoxJobIDList(i) _
                                    , objDefObject.JobCommonConfiguration.JobInfo.BoxJobIDList.BoxJobID) Then
                        'ArrayPointの設定
                        Validater.ErrorArrayPoint = i
                        'エラーリストの追加
                        errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_JobInfo_BoxJobIDList_BoxJobID)
                    End If
                Next
            End If
            'ProofPrint
            If Not chkDefineItem(objJobInfo.ProofPrint _
                             , objDefObject.JobCommonConfiguration.JobInfo.ProofPrint) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_JobInfo_ProofPrint)
            End If

            'TrackInfo
            Dim objTrackInfo As DataObject.Device.Address.Parameter.CJobTrackInfo
            ' TrackName and TrackPassword are compared with no condition, so TrackInfo must be
            ' non-Nothing for every program key.
            objTrackInfo = objJobInfo.TrackInfo

            'TrackName
            If Not chkDefineItem(objTrackInfo.TrackName _
                             , objDefObject.JobCommonConfiguration.JobInfo.TrackInfo.TrackName) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_JobInfo_TrackInfo_TrackName)
            End If

            'TrackPassword
            If Not chkDefineItem(objTrackInfo.TrackPassword _
                             , objDefObject.JobCommonConfiguration.JobInfo.TrackInfo.TrackPassword) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_JobInfo_TrackInfo_TrackPassword)
            End If
            ' Clears the TrackInfo reference.
            objTrackInfo = Nothing

            'LockJobInfo
            Dim objLockJobInfo As DataObject.Device.Address.Parameter.CLockJobInfo
            ' LockJobID and LockPassword are compared with no condition; LockJobInfo must exist.
            objLockJobInfo = objJobInfo.LockJobInfo

            'LockJobID
            If Not chkDefineItem(objLockJobInfo.LockJobID _
                             , objDefObject.JobCommonConfiguration.JobInfo.LockJobInfo.LockJobID) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_JobInfo_LockJobInfo_LockJobID)
            End If

            'LockPassword
            If Not chkDefineItem(objLockJobInfo.LockPassword _
                             , objDefObject.JobCommonConfiguration.JobInfo.LockJobInfo.LockPassword) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_JobInfo_LockJobInfo_LockPassword)
            End If
            ' Clears the LockJobInfo and JobInfo references before the color fields.
            objLockJobInfo = Nothing
            objJobInfo = Nothing

            'ColorInfo
            Dim objColorInfo2 As DataObject.Device.Address.Parameter.CColorInfo
            ' ColorInfo is read again for the fields that are checked for every program key.
            ' ColorInfo AutoInfo and Mode were checked only inside the scan gate.
            objColorInfo2 = objJobCommonConfiguration2.ColorInfo

            'BiColor
            If Not chkDefineItem(objColorInfo2.BiColor _
                             , objDefObject.JobCommonConfiguration.ColorInfo.BiColor) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ColorInfo_BiColor)

            End If

            'GlossMode
            If Not chkDefineItem(objColorInfo2.GlossMode _
                             , objDefObject.JobCommonConfiguration.ColorInfo.GlossMode) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ColorInfo_GlossMode)

            End If

            'TextLevel
            If Not chkDefineItem(objColorInfo2.TextLevel _
                             , objDefObject.JobCommonConfiguration.ColorInfo.TextLevel) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ColorInfo_TextLevel)

            End If

            'MonoColor
            Dim objMonoColor As DataObject.Device.Address.Parameter.CMonoColor
            ' MonoColor Mode and Color are both compared with no condition; Mode does not gate
            ' Color.
            objMonoColor = objColorInfo2.MonoColor

            'Mode
            If Not chkDefineItem(objMonoColor.Mode _
                             , objDefObject.JobCommonConfiguration.ColorInfo.MonoColor.Mode) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ColorInfo_MonoColor_Mode)

            End If

            'Color
            If Not chkDefineItem(objMonoColor.Color _
                             , objDefObject.JobCommonConfiguration.ColorInfo.MonoColor.Color) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ColorInfo_MonoColor_Color)

            End If
            ' Clears the MonoColor reference.
            objMonoColor = Nothing

            'BaseColor
            Dim objBaseColor As DataObject.Device.Address.Parameter.CBaseColor
            ' BaseColor Color is compared even when Enable does not read "true"; no condition
            ' links the two here.
            objBaseColor = objColorInfo2.BaseColor

            'Enable
            If Not chkDefineItem(objBaseColor.Enable _
                             , objDefObject.JobCommonConfiguration.ColorInfo.BaseColor.Enable) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ColorInfo_BaseColor_Enable)

            End If

            'Color
            If Not chkDefineItem(objBaseColor.Color _
                             , objDefObject.JobCommonConfiguration.ColorInfo.BaseColor.Color) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ColorInfo_BaseColor_Color)

            End If

            ' Clears the BaseColor and second ColorInfo references.
            objBaseColor = Nothing
            objColorInfo2 = Nothing

            'ImageAdjust
            Dim objImageAdjust2 As DataObject.Device.Address.Parameter.CImageAdjust
            ' ImageAdjust is read again. AutoExpo, the two manual densities and Brightness were
            ' checked under the scan gate, while the fields from Contrast to CreateMode, including
            ' Balance, are compared for every program key. Density here is its own field, separate
            ' from MonochromeDensity and BackGroundDensity.
            objImageAdjust2 = objJobCommonConfiguration2.ImageAdjust

            'Contrast
            If Not chkDefineItem(objImageAdjust2.Contrast _
                             , objDefObject.JobCommonConfiguration.ImageAdjust.Contrast) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_Contrast)

            End If

            'Saturation
            If Not chkDefineItem(objImageAdjust2.Saturation _
                             , objDefObject.JobCommonConfiguration.ImageAdjust.Saturation) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_Saturation)

            End If

            'Red
            If Not chkDefineItem(objImageAdjust2.Red _
                             , objDefObject.JobCommonConfiguration.ImageAdjust.Red) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_Red)

            End If

            'Green
            If Not chkDefineItem(objImageAdjust2.Green _
                             , objDefObject.JobCommonConfiguration.ImageAdjust.Green) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_Green)

            End If

            'Blue
            If Not chkDefineItem(objImageAdjust2.Blue _
                             , objDefObject.JobCommonConfiguration.ImageAdjust.Blue) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_Blue)

            End If

            'Hue
            If Not chkDefineItem(objImageAdjust2.Hue _
                             , objDefObject.JobCommonConfiguration.ImageAdjust.Hue) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_Hue)

            End If

            'Density
            If Not chkDefineItem(objImageAdjust2.Density _
                             , objDefObject.JobCommonConfiguration.ImageAdjust.Density) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_Density)
            End If

            'Sharpness
            If Not chkDefineItem(objImageAdjust2.Sharpness _
                             , objDefObject.JobCommonConfiguration.ImageAdjust.Sharpness) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_Sharpness)

            End If

            'Balance
            Dim objBalance As DataObject.Device.Address.Parameter.CBalance
            ' The four Balance values Yellow, Magenta, Cyan and Black are each compared against
            ' their own definition entry.
            objBalance = objImageAdjust2.Balance

            'Yellow
            If Not chkDefineItem(objBalance.Yellow _
                             , objDefObject.JobCommonConfiguration.ImageAdjust.Balance.Yellow) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_Balance_Yellow)

            End If

            'Magenta
            If Not chkDefineItem(objBalance.Magenta _
                             , objDefObject.JobCommonConfiguration.ImageAdjust.Balance.Magenta) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_Balance_Magenta)

            End If

            'Cyan
            If Not chkDefineItem(objBalance.Cyan _
                             , objDefObject.JobCommonConfiguration.ImageAdjust.Balance.Cyan) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_Balance_Cyan)

            End If

            'Black
            If Not chkDefineItem(objBalance.Black _
                             , objDefObject.JobCommonConfiguration.ImageAdjust.Balance.Black) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_Balance_Black)

            End If
            ' Clears the Balance reference. CreateMode, the last ImageAdjust field, follows.
            objBalance = Nothing

            'CreateMode
            If Not chkDefineItem(objImageAdjust2.CreateMode _
                             , objDefObject.JobCommonConfiguration.ImageAdjust.CreateMode) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.JobCommonConfiguration_ImageAdjust_CreateMode)

            End If
            ' Clears the second ImageAdjust reference.
            objImageAdjust2 = Nothing


            ' Clears the second JobCommonConfiguration reference; fax settings follow.
            objJobCommonConfiguration2 = Nothing

            'FaxConfiguration
            Dim objFaxConfiguration2 As DataObject.Device.Address.Parameter.CFaxConfiguration
            ' FaxConfiguration is read again. Its FaxSendMode fields were checked only under the
            ' communication gate, while FaxCommonMode and IfaxMode below are checked whatever
            ' EnableCommunicationSetting holds.
            objFaxConfiguration2 = .FaxConfiguration

            'FaxCommonMode
            Dim objFaxCommonMode As DataObject.Device.Address.Parameter.CFaxCommonMode
            ' FaxCapability is always compared and then gates every remaining FaxCommonMode field.
            objFaxCommonMode = objFaxConfiguration2.FaxCommonMode

            'FaxCapability
            If Not chkDefineItem(objFaxCommonMode.FaxCapability _
                             , objDefObject.FaxConfiguration.FaxCommonMode.FaxCapability) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxCommonMode_FaxCapability)
            End If

            ' Only when FaxCapability reads "true" in any case are CommLine, Overseas, Ecm,
            ' V34Modem, InOutSide, NumberOfOriginal and Check compared. There is no <> "" guard
            ' here, unlike the IfaxCapability test below, so FaxCapability must not be Nothing.
            If objFaxCommonMode.FaxCapability.ToUpper = "true".ToUpper Then

                'CommLine
                Dim objCommLine As DataObject.Device.Address.Parameter.CCommLine
                ' CommLine AutoInfo and Line are both compared. Unlike ColorInfo or OriginalSize,
                ' Line is not gated on AutoInfo.
                objCommLine = objFaxCommonMode.CommLine

                'AutoInfo
                If Not chkDefineItem(objCommLine.AutoInfo _
                                 , objDefObject.FaxConfiguration.FaxCommonMode.CommLine.AutoInfo) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxCommonMode_CommLine_AutoInfo)
                End If

                'Line
                If Not chkDefineItem(objCommLine.Line _
                                 , objDefObject.FaxConfiguration.FaxCommonMode.CommLine.Line) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxCommonMode_CommLine_Line)
                End If
                ' Clears the CommLine reference.
                objCommLine = Nothing

                'Overseas
                If Not chkDefineItem(objFaxCommonMode.Overseas _
                                 , objDefObject.FaxConfiguration.FaxCommonMode.Overseas) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxCommonMode_Overseas)
                End If

                'Ecm
                If Not chkDefineItem(objFaxCommonMode.Ecm _
                                 , objDefObject.FaxConfiguration.FaxCommonMode.Ecm) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxCommonMode_Ecm)
                End If

                'V34Modem
                If Not chkDefineItem(objFaxCommonMode.V34Modem _
                                 , objDefObject.FaxConfiguration.FaxCommonMode.V34Modem) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxCommonMode_V34Modem)
                End If

                'InOutSide
                Dim objInOutSide As DataObject.Device.Address.Parameter.CInOutSide
                ' InOutSide Enable and Side are both compared; Side is not gated on Enable.
                objInOutSide = objFaxCommonMode.InOutSide

                'Enable
                If Not chkDefineItem(objInOutSide.Enable _
                                 , objDefObject.FaxConfiguration.FaxCommonMode.InOutSide.Enable) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxCommonMode_InOutSide_Enable)
                End If

                'Side
                If Not chkDefineItem(objInOutSide.Side _
                                 , objDefObject.FaxConfiguration.FaxCommonMode.InOutSide.Side) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxCommonMode_InOutSide_Side)
                End If
                ' Clears the InOutSide reference.
                objInOutSide = Nothing

                'NumberOfOriginal
                If Not chkDefineItem(objFaxCommonMode.NumberOfOriginal _
                                 , objDefObject.FaxConfiguration.FaxCommonMode.NumberOfOriginal) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxCommonMode_NumberOfOriginal)
                End If

                'Check
                If Not chkDefineItem(objFaxCommonMode.Check _
                                 , objDefObject.FaxConfiguration.FaxCommonMode.Check) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_FaxCommonMode_Check)
                End If
            End If
            ' Cleared whether or not FaxCapability enabled the gated checks.
            objFaxCommonMode = Nothing

            'FaxSendMode
            Dim objFaxSendMode2 As DataObject.Device.Address.Parameter.CFaxSendMode
            objFaxSendMode2 = objFaxConfiguration2.FaxSendMode
            objFaxSendMode2 = Nothing

            'IfaxMode
            Dim objIfaxMode2 As DataObject.Device.Address.Parameter.CIfaxCapability
            ' This IfaxMode has type CIfaxCapability, unlike the CIfaxMode used for the address
            ' branch, and is checked against the definition's FaxConfiguration.IfaxMode.
            objIfaxMode2 = objFaxConfiguration2.IfaxMode

            'Capability
            Dim objCapability As DataObject.Device.Address.Parameter.CCapability
            ' Capability must be non-Nothing, because IfaxCapability is always compared.
            objCapability = objIfaxMode2.Capability

            'IfaxCapability
            If Not chkDefineItem(objCapability.IfaxCapability _
                             , objDefObject.FaxConfiguration.IfaxMode.Capability.IfaxCapability) Then
                'エラーリストの追加
                errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_IfaxMode_Capability_IfaxCapability)
            End If
            ' As with Anonymous, the <> "" guard filters out Nothing and "" before ToUpper. A
            ' missing IfaxCapability therefore leaves the resolution, paper and compression groups
            ' unchecked instead of failing, and only "true" in any case brings them in.
            If objCapability.IfaxCapability <> "" AndAlso objCapability.IfaxCapability.ToUpper = "true".ToUpper Then

                'ResolutionCapability
                Dim objResolutionCapability As DataObject.Device.Address.Parameter.CResolutionCapability
                ' The five resolution flags are compared independently; none gates another.
                objResolutionCapability = objCapability.ResolutionCapability

                'Resol200_100
                If Not chkDefineItem(objResolutionCapability.Resol200_100 _
                                 , objDefObject.FaxConfiguration.IfaxMode.Capability.ResolutionCapability.Resol200_100) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol200_100)
                End If

                'Resol200_200
                If Not chkDefineItem(objResolutionCapability.Resol200_200 _
                                 , objDefObject.FaxConfiguration.IfaxMode.Capability.ResolutionCapability.Resol200_200) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol200_200)
                End If

                'Resol300_300
                If Not chkDefineItem(objResolutionCapability.Resol300_300 _
                                 , objDefObject.FaxConfiguration.IfaxMode.Capability.ResolutionCapability.Resol300_300) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol300_300)
                End If

                'Resol400_400
                If Not chkDefineItem(objResolutionCapability.Resol400_400 _
                                 , objDefObject.FaxConfiguration.IfaxMode.Capability.ResolutionCapability.Resol400_400) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol400_400)
                End If

                'Resol600_600
                If Not chkDefineItem(objResolutionCapability.Resol600_600 _
                                 , objDefObject.FaxConfiguration.IfaxMode.Capability.ResolutionCapability.Resol600_600) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol600_600)
                End If
                ' Clears the ResolutionCapability reference.
                objResolutionCapability = Nothing

                'PaperCapability
                Dim objPaperCapability As DataObject.Device.Address.Parameter.CPaperCapability
                ' The paper width flags A4, B4 and A3 are compared independently of each other.
                objPaperCapability = objCapability.PaperCapability

                'FaxOriginalWidthA4
                If Not chkDefineItem(objPaperCapability.FaxOriginalWidthA4 _
                                 , objDefObject.FaxConfiguration.IfaxMode.Capability.PaperCapability.FaxOriginalWidthA4) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_IfaxMode_Capability_PaperCapability_FaxOriginalWidthA4)
                End If

                'FaxOriginalWidthB4
                If Not chkDefineItem(objPaperCapability.FaxOriginalWidthB4 _
                                 , objDefObject.FaxConfiguration.IfaxMode.Capability.PaperCapability.FaxOriginalWidthB4) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_IfaxMode_Capability_PaperCapability_FaxOriginalWidthB4)
                End If

                'FaxOriginalWidthA3
                If Not chkDefineItem(objPaperCapability.FaxOriginalWidthA3 _
                                 , objDefObject.FaxConfiguration.IfaxMode.Capability.PaperCapability.FaxOriginalWidthA3) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_IfaxMode_Capability_PaperCapability_FaxOriginalWidthA3)
                End If
                ' Clears the PaperCapability reference.
                objPaperCapability = Nothing

                'Compression
                Dim objCompression As DataObject.Device.Address.Parameter.CCompression
                ' The compression flags Mh, Mr, Mmr and Jbig are each compared on their own.
                objCompression = objCapability.Compression

                'Mh
                If Not chkDefineItem(objCompression.Mh _
                                 , objDefObject.FaxConfiguration.IfaxMode.Capability.Compression.Mh) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_IfaxMode_Capability_Compression_Mh)
                End If

                'Mr
                If Not chkDefineItem(objCompression.Mr _
                                 , objDefObject.FaxConfiguration.IfaxMode.Capability.Compression.Mr) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_IfaxMode_Capability_Compression_Mr)
                End If

                'Mmr
                If Not chkDefineItem(objCompression.Mmr _
                                 , objDefObject.FaxConfiguration.IfaxMode.Capability.Compression.Mmr) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_IfaxMode_Capability_Compression_Mmr)
                End If

                'Jbig
                If Not chkDefineItem(objCompression.Jbig _
                                 , objDefObject.FaxConfiguration.IfaxMode.Capability.Compression.Jbig) Then
                    'エラーリストの追加
                    errorItemSetting(Fixed.PROGRAM_KEY.FaxConfiguration_IfaxMode_Capability_Compression_Jbig)
                End If
                ' Clears the Compression reference, the last group inside the IfaxCapability gate.
                objCompression = Nothing
            End If
            ' Capability, IfaxMode and FaxConfiguration references are released from innermost to
            ' outermost.
            objCapability = Nothing

            objIfaxMode2 = Nothing

            objFaxConfiguration2 = Nothing
        End With

        'エラーがある場合
        If Validater.ErrorLists.Count > 0 Then
            'チェックオブジェクト内に定義ファイルの内容と異なった内容の項目があることを返す
            Return False
        End If

        ' True only when no check in this call added an entry. Because the list is cleared at the
        ' start, entries from earlier calls cannot cause False. After a False the list stays
        ' filled, so the caller can read which fields failed and, for BoxJobIDList elements, at
        ' which index.
        Return True


    End Function
End Class
End Namespace
