' Holds the definitions of which pairs of program settings may or may not be used together, and
' turns one such definition into a localized error message. The path-taking constructor first
' fills the shared resource tables. It then loads two XML files, one for scan programs and one for
' fax programs, into the two shared slots that CreateDisableDefine reads from. Load and Save
' convert whole CDisableDefines objects to and from XML through serializers kept in a shared
' cache. GetErrorMessage reads the shared message templates and item table, so the path
' constructor has to run before any message is built, and getParameterValueResource turns each raw
' value into display text.
Imports System
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Collections

Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address

Namespace DisableCombination
    ''' <summary>
    ''' Each instance is one deserialized definition file: its list of defines plus Key1 and Key2.
    ''' The shared members hold the two loaded files and the lookup tables that every instance uses.
    ''' </summary>
    Public Class CDisableDefines

#Region "Concrete usage members"
        ''' <summary>
        ''' Slot 0 holds the scan definition file and slot 1 the fax file, as filled by the path
        ''' constructor; the declared upper bound of 1 gives exactly two slots. A slot is Nothing
        ''' until that constructor runs, and stays Nothing when its file could not be loaded,
        ''' because Load returns Nothing on any error.
        ''' </summary>
        Private Shared objDisableDefines(1) As CDisableDefines

        ''' <summary>
        ''' Maps a key made of a type's full name, a colon and a root namespace to an XmlSerializer
        ''' already built for it, so GetSerializer builds each serializer once and reuses it for
        ''' every later Load and Save.
        ''' </summary>
        Public Shared SerializerChache As System.Collections.Hashtable = New System.Collections.Hashtable()

        ''' <summary>
        ''' Maps a parameter path such as ScanConfiguration.FileFormat to the resource code of its
        ''' display name. GetErrorMessage looks up both items of a define here before passing the
        ''' code to editResource. A path missing from the table yields Nothing from the Hashtable.
        ''' </summary>
        Public Shared ItemResource As System.Collections.Hashtable = New System.Collections.Hashtable()
        ''' <summary>
        ''' Maps parameter paths to short alias names and is filled by initResource. Several paths
        ''' share one alias: both copy modes give BookCopy, and the three fax common modes give
        ''' OnOff.
        ''' </summary>
        Private Shared ParamNameAlias As System.Collections.Hashtable = New System.Collections.Hashtable()
        ''' <summary>
        ''' Message template used when a define item's Permission is False. It is loaded from
        ''' resources in initResource, and String.Format in GetErrorMessage fills it with four
        ''' arguments: item one's name, its values, item two's name and its values.
        ''' </summary>
        Private Shared sErrorMessageTemplate1 As String
        ''' <summary>
        ''' Template used when Permission is True; it is filled with the same four arguments as the
        ''' first template.
        ''' </summary>
        Private Shared sErrorMessageTemplate2 As String
        ''' <summary>
        ''' Read by getBookRenshaResource, which uses an upper-cased value as the key to get a
        ''' resource code.
        ''' </summary>
        Private Shared tblBookRensyaResource As System.Collections.Hashtable
        ''' <summary>
        ''' Data folder passed to the path constructor. It is joined directly with
        ''' DisableCombination and no separator is added, so it must end with a backslash.
        ''' </summary>
        Private Shared myDataFolderPath As String
        ''' <summary>
        ''' File name of the executing assembly up to its first dot, used as the subfolder that
        ''' holds this plugin's two definition files.
        ''' </summary>
        Private Shared myPluginFolderName As String
        ''' <summary>
        ''' Folder name placed between the data folder and the plugin folder when the two XML paths
        ''' are built.
        ''' </summary>
        Private Const DISABLE_COMBINATION_PATH As String = "DisableCombination"

        ''' <summary>
        ''' Returns the first define of the scan slot when _Key1 is ProgramKey and _Key2 is Scan,
        ''' and of the fax slot when _Key1 is ProgramKey and _Key2 is anything else. An empty list
        ''' makes the index raise IndexOutOfRangeException, whereas the name overload returns
        ''' Nothing in that case.
        ''' </summary>
        Public Shared Function CreateDisableDefine(ByVal _Device As DataObject.CDevice, ByVal _Key1 As String, ByVal _Key2 As String) As CDisableDefine
            ' Starts at 0, so any _Key1 other than ProgramKey skips the inner test and falls
            ' through to the scan slot, whatever _Key2 is.
            Dim iQueueIndex As Integer

            If _Key1 = "ProgramKey" Then
                If _Key2 = "Scan" Then
                    iQueueIndex = 0
                Else
                    iQueueIndex = 1
                End If
            End If
            ' This overload returns the first define of the set in the chosen slot. That slot and
            ' its list must already be loaded.
            Return objDisableDefines(iQueueIndex).DisableDefineList(0)

        End Function

        ''' <summary>
        ''' Chooses the slot with the same key rules as the device overload, then returns the first
        ''' element of that slot's list. Unlike the device overload, an empty list gives Nothing
        ''' instead of an index error.
        ''' </summary>
        Public Shared Function CreateDisableDefine(ByVal _ProjectDeviceName As String, ByVal _Key1 As String, ByVal _Key2 As String) As CDisableDefine
            Dim aDisableDefine As CDisableDefine = Nothing
            Dim iQueueIndex As Integer
            Dim iCounterDisableDefine As Integer

            If _Key1 = "ProgramKey" Then
                If _Key2 = "Scan" Then
                    iQueueIndex = 0
                Else
                    iQueueIndex = 1
                End If
            End If

            ' Exit For leaves after the first pass, so only index 0 is ever read. For a list of
            ' length 3 the loop is 0 To 2 but stops after 0. For length 0 the loop is 0 To -1,
            ' makes no pass, and aDisableDefine stays Nothing.
            For iCounterDisableDefine = 0 To objDisableDefines(iQueueIndex).DisableDefineList.Length - 1
                aDisableDefine = objDisableDefines(iQueueIndex).DisableDefineList(iCounterDisableDefine)
                Exit For
            Next
            Return aDisableDefine

        End Function

        ''' <summary>
        ''' Builds the message for one define item. It picks a template by Permission, turns both
        ''' item paths into display names and both value lists into comma-joined display values, and
        ''' then fills the template. It relies on the shared templates and ItemResource set by
        ''' initResource, so at least one instance must have been made with the path constructor
        ''' first.
        ''' </summary>
        Public Function GetErrorMessage(ByVal _DisableDefineItem As CDisableDefineItem) As String
            Dim aDisableDefineItem As CDisableDefineItem
            Dim sMessage As String
            ' Index 0 holds the first item's text and index 1 the second item's text; sValues uses
            ' the same layout.
            Dim sItem(1) As String

            Dim idx As Integer
            Dim sValues(1) As String
            ' Four format arguments, in order: {0} item one, {1} its values, {2} item two, {3} its
            ' values.
            Dim args(3) As Object

            aDisableDefineItem = _DisableDefineItem
            ' A False Permission selects the DisableCombination_Sametime template and True selects
            ' DisableCombination_Canbeset. The initResource comments mark the first as the case
            ' where the combination is not allowed.
            If aDisableDefineItem.Permission = False Then
                sMessage = DisableCombination.CDisableDefines.sErrorMessageTemplate1
            Else
                sMessage = DisableCombination.CDisableDefines.sErrorMessageTemplate2
            End If

            ' The item path is first mapped to a resource code through ItemResource and then
            ' resolved by editResource. For example, ScanConfiguration.OriginalErase.Top maps to
            ' EraseTop, which editResource shows as the EraseFrame text followed by the EraseTop
            ' text in parentheses.
            sItem(0) = editResource(DisableCombination.CDisableDefines.ItemResource(aDisableDefineItem.Item1))
            sItem(1) = editResource(DisableCombination.CDisableDefines.ItemResource(aDisableDefineItem.Item2))


            ' Value1(0) is read before the loop, so Value1 needs at least one element. For Item1
            ' ScanConfiguration.FileFormat and Value1 {Pdf, Jpeg}, sValues(0) becomes the
            ' ScanFaxType_Pdf text, a comma, then the ScanType_Jpeg text.
            sValues(0) = getParameterValueResource(aDisableDefineItem.Item1, aDisableDefineItem.Value1(0))
            ' Starts at 1 because element 0 is already in place. A one-element list skips the loop
            ' and gets no comma.
            For idx = 1 To aDisableDefineItem.Value1.Length - 1
                sValues(0) = sValues(0) & "," & getParameterValueResource(aDisableDefineItem.Item1, aDisableDefineItem.Value1(idx))
            Next

            ' Joins the second item's values the same way, so Value2 also needs at least one
            ' element.
            sValues(1) = getParameterValueResource(aDisableDefineItem.Item2, aDisableDefineItem.Value2(0))
            For idx = 1 To aDisableDefineItem.Value2.Length - 1
                sValues(1) = sValues(1) & "," & getParameterValueResource(aDisableDefineItem.Item2, aDisableDefineItem.Value2(idx))
            Next

            aDisableDefineItem = Nothing

            args(0) = sItem(0)
            args(1) = sValues(0)
            args(2) = sItem(1)
            args(3) = sValues(1)
            ' Substitutes the four arguments into the template. A template of Nothing, as before
            ' initResource has run, makes String.Format throw ArgumentNullException.
            sMessage = String.Format(sMessage, args)

            Return sMessage

        End Function
        ''' <summary>
        ''' Resolves a resource code to display text. The four side-erase codes are shown as the
        ''' EraseFrame text with the side text in parentheses; for example, EraseLeft gives the
        ''' EraseFrame text, "(", the EraseLeft text and ")". EraseCenter and every other code go
        ''' through Case Else and resolve on their own.
        ''' </summary>
        Private Function editResource(ByVal strResourceCode As String) As String
            Select Case strResourceCode
                Case "EraseTop", "EraseBottom", "EraseLeft", "EraseRight"
                    Return Library.CResource.GetResource("EraseFrame", "", "") & "(" & Library.CResource.GetResource(strResourceCode, "", "") & ")"
                Case Else
                    Return Library.CResource.GetResource(strResourceCode, "", "")
            End Select
        End Function

        ''' <summary>
        ''' Maps one raw value of a given parameter path to its display text by choosing a resource
        ''' code for that path and value. Any path or value without a case leaves sResValue empty,
        ''' so the caller gets an empty entry in that spot of the joined list.
        ''' OriginalSize.FeedDirection, Timer.Enable and the three FaxCommonMode items appear in
        ''' ItemResource but have no case here.
        ''' </summary>
        Private Function getParameterValueResource(ByVal itemName As String, ByVal sValue As String) As String
            Dim sResValue As String = ""
            Dim SpKey As New CProgramKey()
            Select Case itemName
                ' Resolution values map one to one: the four fax grades go to FaxType_ codes and
                ' the four dpi values go to ScanType_Dpi_ codes.
                Case "ScanConfiguration.Resolution.Type"
                    Select Case sValue
                        Case "Normal"
                            sResValue = Library.CResource.GetResource("FaxType_Normal", "", "")
                        Case "Fine"
                            sResValue = Library.CResource.GetResource("FaxType_Fine", "", "")
                        Case "SuperFine"
                            sResValue = Library.CResource.GetResource("FaxType_SuperFine", "", "")
                        Case "UltraSuperFine"
                            sResValue = Library.CResource.GetResource("FaxType_UltraSuperFine", "", "")
                        Case "Dpi200x200"
                            sResValue = Library.CResource.GetResource("ScanType_Dpi_200_200", "", "")
                        Case "Dpi300x300"
                            sResValue = Library.CResource.GetResource("ScanType_Dpi_300_300", "", "")
                        Case "Dpi400x400"
                            sResValue = Library.CResource.GetResource("ScanType_Dpi_400_400", "", "")
                        Case "Dpi600x600"
                            sResValue = Library.CResource.GetResource("ScanType_Dpi_600_600", "", "")
                    End Select
                Case "ScanConfiguration.FileFormat"
                    Select Case sValue
                        Case "Pdf"
                            sResValue = Library.CResource.GetResource("ScanFaxType_Pdf", "", "")
                        Case "Jpeg"
                            sResValue = Library.CResource.GetResource("ScanType_Jpeg", "", "")
                        Case "CompactPdf"
                            sResValue = Library.CResource.GetResource("ScanType_CompactPdf", "", "")
                        Case "Tiff"
                            sResValue = Library.CResource.GetResource("FaxIfaxType_Tiff", "", "")
                    End Select
                Case "ScanConfiguration.OutputPageMode"
                    Select Case sValue
                        Case "AllPage"
                            sResValue = Library.CResource.GetResource("OUTPUT_PAGE_MODE_ALLPAGE", "", "")
                        Case "PerPage"
                            sResValue = Library.CResource.GetResource("OUTPUT_PAGE_MODE_PERPAGE", "", "")
                    End Select
                ' Values are two dotted flags compared with the upper-case constants FALSE.FALSE,
                ' TRUE.FALSE and FALSE.TRUE. Unlike the on/off items, sValue is not upper-cased
                ' here, so it must already arrive in that form. TRUE.TRUE has no case and gives an
                ' empty string.
                Case "ScanConfiguration.DuplexMode"
                    Select Case sValue
                        Case "false.false".ToUpper
                            sResValue = Library.CResource.GetResource("Duplex_OneSide", "", "")
                        Case "true.false".ToUpper
                            sResValue = Library.CResource.GetResource("Duplex_BothSide", "", "")
                        Case "false.true".ToUpper
                            sResValue = Library.CResource.GetResource("ColumnName_CoverDuplex", "", "")
                    End Select
                ' TRUE means automatic color. Any other handled value is FALSE, a dot and a fixed
                ' color mode; for example, FALSE.Grayscale gives the Color_Grayscale text.
                Case "JobCommonConfiguration.ColorInfo.AutoInfo"
                    Select Case sValue
                        Case "TRUE"
                            sResValue = Library.CResource.GetResource("ColumnName_AutoColor", "", "")
                        Case "FALSE.Black"
                            sResValue = Library.CResource.GetResource("Color_Black", "", "")
                        Case "FALSE.FullColor"
                            sResValue = Library.CResource.GetResource("Color_FullColor", "", "")
                        Case "FALSE.Grayscale"
                            sResValue = Library.CResource.GetResource("Color_Grayscale", "", "")
                    End Select
                ' TRUE is automatic exposure. FALSE with a level maps -1 to -4 to BackDensity_D1
                ' to D4, 1 to 6 to BackDensity_L1 to L6, and 0 to BackDensity_N. A level outside
                ' -4 to 6 yields an empty string.
                Case "JobCommonConfiguration.ImageAdjust.AutoExpo"
                    Select Case sValue
                        Case "TRUE"
                            sResValue = Library.CResource.GetResource("ColumnName_AutoExpo", "", "")
                        Case "FALSE.-1"
                            sResValue = Library.CResource.GetResource("BackDensity_D1", "", "")
                        Case "FALSE.-2"
                            sResValue = Library.CResource.GetResource("BackDensity_D2", "", "")
                        Case "FALSE.-3"
                            sResValue = Library.CResource.GetResource("BackDensity_D3", "", "")
                        Case "FALSE.-4"
                            sResValue = Library.CResource.GetResource("BackDensity_D4", "", "")
                        Case "FALSE.1"
                            sResValue = Library.CResource.GetResource("BackDensity_L1", "", "")
                        Case "FALSE.2"
                            sResValue = Library.CResource.GetResource("BackDensity_L2", "", "")
                        Case "FALSE.3"
                            sResValue = Library.CResource.GetResource("BackDensity_L3", "", "")
                        Case "FALSE.4"
                            sResValue = Library.CResource.GetResource("BackDensity_L4", "", "")
                        Case "FALSE.5"
                            sResValue = Library.CResource.GetResource("BackDensity_L5", "", "")
                        Case "FALSE.6"
                            sResValue = Library.CResource.GetResource("BackDensity_L6", "", "")
                        Case "FALSE.0"
                            sResValue = Library.CResource.GetResource("BackDensity_N", "", "")
                    End Select
                Case "ScanConfiguration.OriginalOrientation.Direction"
                    Select Case sValue
                        Case "Bottom"
                            sResValue = Library.CResource.GetResource("Direction_Bottom", "", "")
                        Case "Left"
                            sResValue = Library.CResource.GetResource("Direction_Left", "", "")
                        Case "Right"
                            sResValue = Library.CResource.GetResource("Direction_Right", "", "")
                        Case "Top"
                            sResValue = Library.CResource.GetResource("Direction_Top", "", "")
                    End Select
                ' TRUE shows the generic Function_Auto text, the same code the automatic size case
                ' uses. FALSE.Left and FALSE.Top give the two fixed binding sides.
                Case "ScanConfiguration.Bind.AutoInfo"
                    Select Case sValue
                        Case "TRUE"
                            sResValue = Library.CResource.GetResource("Function_Auto", "", "")
                        Case "FALSE.Left"
                            sResValue = Library.CResource.GetResource("Bind_Left", "", "")
                        Case "FALSE.Top"
                            sResValue = Library.CResource.GetResource("Bind_Top", "", "")
                    End Select
                ' TRUE is automatic size detection. Every other handled value is FALSE, a dot and
                ' a size code, resolved as SizeCode_ plus that code; for example, FALSE.A4 gives
                ' SizeCode_A4. A size not listed returns an empty string.
                Case "ScanConfiguration.OriginalSize.AutoInfo"
                    Select Case sValue
                        Case "TRUE"
                            sResValue = Library.CResource.GetResource("Function_Auto", "", "")
                        Case "FALSE.10x15"
                            sResValue = Library.CResource.GetResource("SizeCode_10x15", "", "")
                        Case "FALSE.11x14"
                            sResValue = Library.CResource.GetResource("SizeCode_11x14", "", "")
                        Case "FALSE.11x15"
                            sResValue = Library.CResource.GetResource("SizeCode_11x15", "", "")
                        Case "FALSE.13x18"
                            sResValue = Library.CResource.GetResource("SizeCode_13x18", "", "")
                        Case "FALSE.16K_1"
                            sResValue = Library.CResource.GetResource("SizeCode_16K_1", "", "")
                        Case "FALSE.16K_2"
                            sResValue = Library.CResource.GetResource("SizeCode_16K_2", "", "")
                        Case "FALSE.16K_3"
                            sResValue = Library.CResource.GetResource("SizeCode_16K_3", "", "")
                        Case "FALSE.16K_4"
                            sResValue = Library.CResource.GetResource("SizeCode_16K_4", "", "")
                        Case "FALSE.16K_5"
                            sResValue = Library.CResource.GetResource("SizeCode_16K_5", "", "")
                        Case "FALSE.8K_1"
                            sResValue = Library.CResource.GetResource("SizeCode_8K_1", "", "")
                        Case "FALSE.8K_2"
                            sResValue = Library.CResource.GetResource("SizeCode_8K_2", "", "")
                        Case "FALSE.8K_3"
                            sResValue = Library.CResource.GetResource("SizeCode_8K_3", "", "")
                        Case "FALSE.8K_4"
                            sResValue = Library.CResource.GetResource("SizeCode_8K_4", "", "")
                        Case "FALSE.8K_5"
                            sResValue = Library.CResource.GetResource("SizeCode_8K_5", "", "")
                        Case "FALSE.9x13"
                            sResValue = Library.CResource.GetResource("SizeCode_9x13", "", "")
                        Case "FALSE.A3"
                            sResValue = Library.CResource.GetResource("SizeCode_A3", "", "")
                        Case "FALSE.A3Index"
                            sResValue = Library.CResource.GetResource("SizeCode_A3Index", "", "")
                        Case "FALSE.A3Wide"
                            sResValue = Library.CResource.GetResource("SizeCode_A3Wide", "", "")
                        Case "FALSE.A4"
                            sResValue = Library.CResource.GetResource("SizeCode_A4", "", "")
                        Case "FALSE.A4Index"
                            sResValue = Library.CResource.GetResource("SizeCode_A4Index", "", "")
                        Case "FALSE.A4Wide"
                            sResValue = Library.CResource.GetResource("SizeCode_A4Wide", "", "")
                        Case "FALSE.A5"
                            sResValue = Library.CResource.GetResource("SizeCode_A5", "", "")
                        Case "FALSE.A5Wide"
                            sResValue = Library.CResource.GetResource("SizeCode_A5Wide", "", "")
                        Case "FALSE.A6"
                            sResValue = Library.CResource.GetResource("SizeCode_A6", "", "")
                        Case "FALSE.B4"
                            sResValue = Library.CResource.GetResource("SizeCode_B4", "", "")
                        Case "FALSE.B4Index"
                            sResValue = Library.CResource.GetResource("SizeCode_B4Index", "", "")
                        Case "FALSE.B4Wide"
                            sResValue = Library.CResource.GetResource("SizeCode_B4Wide", "", "")
                        Case "FALSE.B5"
                            sResValue = Library.CResource.GetResource("SizeCode_B5", "", "")
                        Case "FALSE.B5Index"
                            sResValue = Library.CResource.GetResource("SizeCode_B5Index", "", "")
                        Case "FALSE.B5Wide"
                            sResValue = Library.CResource.GetResource("SizeCode_B5Wide", "", "")
                        Case "FALSE.B6"
                            sResValue = Library.CResource.GetResource("SizeCode_B6", "", "")
                        Case "FALSE.Custom"
                            sResValue = Library.CResource.GetResource("SizeCode_Custom", "", "")
                        Case "FALSE.EnvB5"
                            sResValue = Library.CResource.GetResource("SizeCode_EnvB5", "", "")
                        Case "FALSE.EnvC5"
                            sResValue = Library.CResource.GetResource("SizeCode_EnvC5", "", "")
                        Case "FALSE.EnvCom10"
                            sResValue = Library.CResource.GetResource("SizeCode_EnvCom10", "", "")
                        Case "FALSE.EnvDL"
                            sResValue = Library.CResource.GetResource("SizeCode_EnvDL", "", "")
                        Case "FALSE.EnvMonarch"
                            sResValue = Library.CResource.GetResource("SizeCode_EnvMonarch", "", "")
                        Case "FALSE.Fls1"
                            sResValue = Library.CResource.GetResource("SizeCode_Fls1", "", "")
                        Case "FALSE.Fls2"
                            sResValue = Library.CResource.GetResource("SizeCode_Fls2", "", "")
                        Case "FALSE.Fls3"
                            sResValue = Library.CResource.GetResource("SizeCode_Fls3", "", "")
                        Case "FALSE.Fls4"
                            sResValue = Library.CResource.GetResource("SizeCode_Fls4", "", "")
                        Case "FALSE.Fls5"
                            sResValue = Library.CResource.GetResource("SizeCode_Fls5", "", "")
                        Case "FALSE.Fls6"
                            sResValue = Library.CResource.GetResource("SizeCode_Fls6", "", "")
                        Case "FALSE.In11x17"
                            sResValue = Library.CResource.GetResource("SizeCode_In11x17", "", "")
                        Case "FALSE.In11x17Wide"
                            sResValue = Library.CResource.GetResource("SizeCode_In11x17Wide", "", "")
                        Case "FALSE.In12x18"
                            sResValue = Library.CResource.GetResource("SizeCode_In12x18", "", "")
                        Case "FALSE.In225x325"
                            sResValue = Library.CResource.GetResource("SizeCode_In225x325", "", "")
                        Case "FALSE.In3x5"
                            sResValue = Library.CResource.GetResource("SizeCode_In3x5", "", "")
                        Case "FALSE.In4x6"
                            sResValue = Library.CResource.GetResource("SizeCode_In4x6", "", "")
                        Case "FALSE.In5_1_2x8_1_2"
                            sResValue = Library.CResource.GetResource("SizeCode_In5_1_2x8_1_2", "", "")
                        Case "FALSE.In5_1_2x8_1_2Wide"
                            sResValue = Library.CResource.GetResource("SizeCode_In5_1_2x8_1_2Wide", "", "")
                        Case "FALSE.In7_1_4x10_1_2"
                            sResValue = Library.CResource.GetResource("SizeCode_In7_1_4x10_1_2", "", "")
                        Case "FALSE.In8_1_2x11"
                            sResValue = Library.CResource.GetResource("SizeCode_In8_1_2x11", "", "")
                        Case "FALSE.In8_1_2x11Index"
                            sResValue = Library.CResource.GetResource("SizeCode_In8_1_2x11Index", "", "")
                        Case "FALSE.In8_1_2x11Wide"
                            sResValue = Library.CResource.GetResource("SizeCode_In8_1_2x11Wide", "", "")
                        Case "FALSE.In8_1_2x14"
                            sResValue = Library.CResource.GetResource("SizeCode_In8_1_2x14", "", "")
                        Case "FALSE.In8_1_2x14Index"
                            sResValue = Library.CResource.GetResource("SizeCode_In8_1_2x14Index", "", "")
                        Case "FALSE.JapanesePostCard"
                            sResValue = Library.CResource.GetResource("SizeCode_JapanesePostCard", "", "")
                        Case "FALSE.PhotoE"
                            sResValue = Library.CResource.GetResource("SizeCode_PhotoE", "", "")
                        Case "FALSE.PhotoL"
                            sResValue = Library.CResource.GetResource("SizeCode_PhotoL", "", "")
                        Case "FALSE.PostCard4x6"
                            sResValue = Library.CResource.GetResource("SizeCode_PostCard4x6", "", "")
                        Case "FALSE.Unknown"
                            sResValue = Library.CResource.GetResource("SizeCode_Unknown", "", "")
                    End Select
                ' Only FALSE.Book and FALSE.Page count as off; any other value, including an empty
                ' one, shows as on.
                Case "ScanConfiguration.BookCopy.Enable"
                    Select Case sValue
                        Case "FALSE.Book", "FALSE.Page"
                            sResValue = Library.CResource.GetResource("Function_Off", "", "")
                        Case Else
                            sResValue = Library.CResource.GetResource("Function_On", "", "")
                    End Select
                ' Uses the same rule as BookCopy: only FALSE.Book and FALSE.Page show as off, and
                ' everything else shows as on.
                Case "ScanConfiguration.PageCopy.Enable"
                    Select Case sValue
                        Case "FALSE.Book", "FALSE.Page"
                            sResValue = Library.CResource.GetResource("Function_Off", "", "")
                        Case Else
                            sResValue = Library.CResource.GetResource("Function_On", "", "")
                    End Select
                ' The value is upper-cased before comparison, so true, True and TRUE all match.
                ' Anything other than true or false gives an empty string.
                Case "ScanConfiguration.DividedReading"
                    Select Case sValue.ToUpper
                        Case "false".ToUpper
                            sResValue = Library.CResource.GetResource("Function_Off", "", "")
                        Case "true".ToUpper
                            sResValue = Library.CResource.GetResource("Function_On", "", "")
                    End Select
                ' Each of the four mode names maps to the SpacialOrigin_ prefix plus the same
                ' name. Other modes yield an empty string.
                Case "ScanConfiguration.SpecialOriginModeType"
                    Select Case sValue
                        Case "LongOrigin"
                            sResValue = Library.CResource.GetResource("SpacialOrigin_LongOrigin", "", "")
                        Case "MixedOrigin"
                            sResValue = Library.CResource.GetResource("SpacialOrigin_MixedOrigin", "", "")
                        Case "None"
                            sResValue = Library.CResource.GetResource("SpacialOrigin_None", "", "")
                        Case "ZFold"
                            sResValue = Library.CResource.GetResource("SpacialOrigin_ZFold", "", "")
                    End Select
                Case "ScanConfiguration.Thick"
                    Select Case sValue.ToUpper
                        Case "false".ToUpper
                            sResValue = Library.CResource.GetResource("Function_Off", "", "")
                        Case "true".ToUpper
                            sResValue = Library.CResource.GetResource("Function_On", "", "")
                    End Select
                ' Each of the eight image types maps to OriginalImage_ plus the same name.
                Case "ScanConfiguration.OriginalImage.Type"
                    Select Case sValue
                        Case "GenerationCopy"
                            sResValue = Library.CResource.GetResource("OriginalImage_GenerationCopy", "", "")
                        Case "LowContrastOriginal"
                            sResValue = Library.CResource.GetResource("OriginalImage_LowContrastOriginal", "", "")
                        Case "Map"
                            sResValue = Library.CResource.GetResource("OriginalImage_Map", "", "")
                        Case "Photo"
                            sResValue = Library.CResource.GetResource("OriginalImage_Photo", "", "")
                        Case "PrintedPhoto"
                            sResValue = Library.CResource.GetResource("OriginalImage_PrintedPhoto", "", "")
                        Case "Text"
                            sResValue = Library.CResource.GetResource("OriginalImage_Text", "", "")
                        Case "TextPhoto"
                            sResValue = Library.CResource.GetResource("OriginalImage_TextPhoto", "", "")
                        Case "TextPrintedPhoto"
                            sResValue = Library.CResource.GetResource("OriginalImage_TextPrintedPhoto", "", "")
                    End Select
                ' The erase amounts pass through unchanged with no resource lookup; the side label
                ' comes from editResource on the item name instead.
                Case "ScanConfiguration.OriginalErase.Center", _
                     "ScanConfiguration.OriginalErase.Top", _
                     "ScanConfiguration.OriginalErase.Bottom", _
                     "ScanConfiguration.OriginalErase.Left", _
                     "ScanConfiguration.OriginalErase.Right"
                    sResValue = sValue
                ' FullRangeImage, NegPosReverse, NoImageAreaErase and DoneStamp all use the same
                ' upper-cased true/false to Function_On/Function_Off mapping.
                Case "ScanConfiguration.FullRangeImage"
                    Select Case sValue.ToUpper
                        Case "false".ToUpper
                            sResValue = Library.CResource.GetResource("Function_Off", "", "")
                        Case "true".ToUpper
                            sResValue = Library.CResource.GetResource("Function_On", "", "")
                    End Select
                Case "ScanConfiguration.NegPosReverse"
                    Select Case sValue.ToUpper
                        Case "false".ToUpper
                            sResValue = Library.CResource.GetResource("Function_Off", "", "")
                        Case "true".ToUpper
                            sResValue = Library.CResource.GetResource("Function_On", "", "")
                    End Select
                Case "ScanConfiguration.NoImageAreaErase"
                    Select Case sValue.ToUpper
                        Case "false".ToUpper
                            sResValue = Library.CResource.GetResource("Function_Off", "", "")
                        Case "true".ToUpper
                            sResValue = Library.CResource.GetResource("Function_On", "", "")
                    End Select
                Case "ScanConfiguration.DoneStamp"
                    Select Case sValue.ToUpper
                        Case "false".ToUpper
                            sResValue = Library.CResource.GetResource("Function_Off", "", "")
                        Case "true".ToUpper
                            sResValue = Library.CResource.GetResource("Function_On", "", "")
                    End Select
                ' Levels -9 to 9 map to Brightness_M1 to M9 for negatives, Brightness_P1 to P9 for
                ' positives and Brightness_0 for zero; for example, -3 gives Brightness_M3. Values
                ' are compared as exact strings, so +3 or 03 yield an empty result.
                Case "JobCommonConfiguration.ImageAdjust.Brightness"
                    Select Case sValue
                        Case "0"
                            sResValue = Library.CResource.GetResource("Brightness_0", "", "")
                        Case "-1"
                            sResValue = Library.CResource.GetResource("Brightness_M1", "", "")
                        Case "-2"
                            sResValue = Library.CResource.GetResource("Brightness_M2", "", "")
                        Case "-3"
                            sResValue = Library.CResource.GetResource("Brightness_M3", "", "")
                        Case "-4"
                            sResValue = Library.CResource.GetResource("Brightness_M4", "", "")
                        Case "-5"
                            sResValue = Library.CResource.GetResource("Brightness_M5", "", "")
                        Case "-6"
                            sResValue = Library.CResource.GetResource("Brightness_M6", "", "")
                        Case "-7"
                            sResValue = Library.CResource.GetResource("Brightness_M7", "", "")
                        Case "-8"
                            sResValue = Library.CResource.GetResource("Brightness_M8", "", "")
                        Case "-9"
                            sResValue = Library.CResource.GetResource("Brightness_M9", "", "")
                        Case "1"
                            sResValue = Library.CResource.GetResource("Brightness_P1", "", "")
                        Case "2"
                            sResValue = Library.CResource.GetResource("Brightness_P2", "", "")
                        Case "3"
                            sResValue = Library.CResource.GetResource("Brightness_P3", "", "")
                        Case "4"
                            sResValue = Library.CResource.GetResource("Brightness_P4", "", "")
                        Case "5"
                            sResValue = Library.CResource.GetResource("Brightness_P5", "", "")
                        Case "6"
                            sResValue = Library.CResource.GetResource("Brightness_P6", "", "")
                        Case "7"
                            sResValue = Library.CResource.GetResource("Brightness_P7", "", "")
                        Case "8"
                            sResValue = Library.CResource.GetResource("Brightness_P8", "", "")
                        Case "9"
                            sResValue = Library.CResource.GetResource("Brightness_P9", "", "")
                    End Select
                ' The four FaxSendMode switches use the same upper-cased true/false mapping as the
                ' scan on/off items.
                Case "FaxConfiguration.FaxSendMode.QuickSend"
                    Select Case sValue.ToUpper
                        Case "false".ToUpper
                            sResValue = Library.CResource.GetResource("Function_Off", "", "")
                        Case "true".ToUpper
                            sResValue = Library.CResource.GetResource("Function_On", "", "")
                    End Select
                Case "FaxConfiguration.FaxSendMode.PollingSend"
                    Select Case sValue.ToUpper
                        Case "false".ToUpper
                            sResValue = Library.CResource.GetResource("Function_Off", "", "")
                        Case "true".ToUpper
                            sResValue = Library.CResource.GetResource("Function_On", "", "")
                    End Select
                Case "FaxConfiguration.FaxSendMode.FCode"
                    Select Case sValue.ToUpper
                        Case "false".ToUpper
                            sResValue = Library.CResource.GetResource("Function_Off", "", "")
                        Case "true".ToUpper
                            sResValue = Library.CResource.GetResource("Function_On", "", "")
                    End Select
                Case "FaxConfiguration.FaxSendMode.PasswordSend"
                    Select Case sValue.ToUpper
                        Case "false".ToUpper
                            sResValue = Library.CResource.GetResource("Function_Off", "", "")
                        Case "true".ToUpper
                            sResValue = Library.CResource.GetResource("Function_On", "", "")
                    End Select
            End Select
            ' sResValue starts as an empty string, so an unmatched path or value returns that
            ' rather than Nothing.
            Return sResValue
        End Function

        ''' <summary>
        ''' Two-step lookup: the upper-cased value selects a resource code in tblBookRensyaResource,
        ''' and that code is then resolved to text. A value of book, for example, is looked up under
        ''' the key BOOK.
        ''' </summary>
        Private Function getBookRenshaResource(ByVal sValue As String) As String
            Dim sResCode As String = CDisableDefines.tblBookRensyaResource(sValue.ToUpper)
            Dim sResValue As String = Library.CResource.GetResource(sResCode, "", "")
            Return sResValue
        End Function

        ''' <summary>
        ''' Loads the two message templates and fills ItemResource and ParamNameAlias. Assigning
        ''' through the Hashtable indexer replaces an existing entry, so running this again, as each
        ''' path-constructed instance does, leaves the tables the same size and does not fail on
        ''' duplicate keys.
        ''' </summary>
        Private Shared Sub initResource()

            'エラーメッセージ定型文
            '  許容できない組み合わせの場合
            CDisableDefines.sErrorMessageTemplate1 = Library.CResource.GetResource("DisableCombination_Sametime", "", "")
            '  許容できる組み合わせの場合
            CDisableDefines.sErrorMessageTemplate2 = Library.CResource.GetResource("DisableCombination_Canbeset", "", "")

            'パラメータ名のリソース
            ItemResource("ScanConfiguration.Resolution.Type") = "ColumnName_Resolution"
            ItemResource("ScanConfiguration.FileFormat") = "ColumnName_FileFormat"
            ItemResource("ScanConfiguration.OutputPageMode") = "ColumnName_PageFormat"
            ItemResource("ScanConfiguration.DuplexMode") = "ColumnName_Duplex"
            ItemResource("JobCommonConfiguration.ColorInfo.AutoInfo") = "ColumnName_AutoColor"
            ItemResource("JobCommonConfiguration.ImageAdjust.AutoExpo") = "ColumnName_BackDensity"
            ItemResource("ScanConfiguration.OriginalOrientation.Direction") = "ColumnName_Direction"
            ItemResource("ScanConfiguration.Bind.AutoInfo") = "ColumnName_BindDirection"
            ItemResource("ScanConfiguration.OriginalSize.AutoInfo") = "ColumnName_Size"
            ' FeedDirection shares the ColumnName_Direction display name with the orientation
            ' direction item.
            ItemResource("ScanConfiguration.OriginalSize.FeedDirection") = "ColumnName_Direction"
            ItemResource("ScanConfiguration.BookCopy.Enable") = "ColumnName_BookCopy"
            ItemResource("ScanConfiguration.PageCopy.Enable") = "ColumnName_PageCopy"
            ItemResource("ScanConfiguration.DividedReading") = "ColumnName_DividedReading"
            ItemResource("ScanConfiguration.SpecialOriginModeType") = "ColumnName_Supecial"
            ItemResource("ScanConfiguration.Thick") = "ColumnName_ADF"
            ItemResource("ScanConfiguration.OriginalImage.Type") = "ColumnName_OriginalImage"
            ' The five erase items map to bare Erase codes; editResource wraps the four side codes
            ' in the EraseFrame label and shows EraseCenter alone.
            ItemResource("ScanConfiguration.OriginalErase.Center") = "EraseCenter"
            ItemResource("ScanConfiguration.OriginalErase.Top") = "EraseTop"
            ItemResource("ScanConfiguration.OriginalErase.Bottom") = "EraseBottom"
            ItemResource("ScanConfiguration.OriginalErase.Left") = "EraseLeft"
            ItemResource("ScanConfiguration.OriginalErase.Right") = "EraseRight"
            ItemResource("ScanConfiguration.FullRangeImage") = "ColumnName_FillImage"
            ItemResource("ScanConfiguration.NegPosReverse") = "ColumnName_NegPosReverse"
            ItemResource("ScanConfiguration.NoImageAreaErase") = "ColumnName_NoImageAreaErase"
            ItemResource("ScanConfiguration.DoneStamp") = "ColumnName_Stamp"
            ItemResource("JobCommonConfiguration.ImageAdjust.Brightness") = "ColumnName_Brightness"
            ItemResource("FaxConfiguration.FaxSendMode.QuickSend") = "ColumnName_QuickSend"
            ItemResource("FaxConfiguration.FaxSendMode.Timer.Enable") = "ColumnName_TimeSend"
            ItemResource("FaxConfiguration.FaxSendMode.PollingSend") = "ColumnName_Polling"
            ItemResource("FaxConfiguration.FaxSendMode.FCode") = "ColumnName_FCode"
            ItemResource("FaxConfiguration.FaxSendMode.PasswordSend") = "ColumnName_FCodePassWord"

            ' These three fax common mode items have display names here but no value case in
            ' getParameterValueResource, so their values show as empty text.
            ItemResource("FaxConfiguration.FaxCommonMode.V34Modem") = "ColumnName_V34Modem"
            ItemResource("FaxConfiguration.FaxCommonMode.Ecm") = "ColumnName_ECM"
            ItemResource("FaxConfiguration.FaxCommonMode.Overseas") = "ColumnName_OverSea"


            'パラメータ名の変更
            ParamNameAlias("ScanConfiguration.Resolution.Type") = "Resolution"
            ParamNameAlias("ScanConfiguration.FileFormat") = "FileFormat"
            ParamNameAlias("ScanConfiguration.OutputPageMode") = "OutputPageMode"
            ParamNameAlias("ScanConfiguration.DuplexMode") = "DuplexMode"
            ParamNameAlias("JobCommonConfiguration.ColorInfo.AutoInfo") = "ColorInfo_AutoInfo"
            ParamNameAlias("JobCommonConfiguration.ImageAdjust.AutoExpo") = "AutoExpo"
            ParamNameAlias("ScanConfiguration.OriginalOrientation.Direction") = "Direction"
            ParamNameAlias("ScanConfiguration.Bind.AutoInfo") = "BindDirection"
            ParamNameAlias("ScanConfiguration.OriginalSize.AutoInfo") = "SizeCode"
            ParamNameAlias("ScanConfiguration.OriginalSize.FeedDirection") = "FeedDirection"
            ParamNameAlias("ScanConfiguration.BookCopy.Enable") = "BookCopy"
            ' PageCopy shares the BookCopy alias with BookCopy.Enable.
            ParamNameAlias("ScanConfiguration.PageCopy.Enable") = "BookCopy"
            ParamNameAlias("ScanConfiguration.DividedReading") = "DividedReading"
            ParamNameAlias("ScanConfiguration.SpecialOriginModeType") = "SpecialOriginMode"
            ParamNameAlias("ScanConfiguration.Thick") = "Thick"
            ParamNameAlias("ScanConfiguration.OriginalImage.Type") = "OriginalImageMode"
            ParamNameAlias("ScanConfiguration.FullRangeImage") = "FullRangeImage"
            ParamNameAlias("ScanConfiguration.NegPosReverse") = "NegPosReverse"
            ParamNameAlias("ScanConfiguration.NoImageAreaErase") = "NoImageAreaErase"
            ParamNameAlias("ScanConfiguration.DoneStamp") = "DoneStamp"
            ParamNameAlias("JobCommonConfiguration.ImageAdjust.Brightness") = "Brightness"
            ParamNameAlias("FaxConfiguration.FaxSendMode.QuickSend") = "QuickSend"
            ParamNameAlias("FaxConfiguration.FaxSendMode.Timer.Enable") = "Timer"
            ParamNameAlias("FaxConfiguration.FaxSendMode.PollingSend") = "Polling"
            ParamNameAlias("FaxConfiguration.FaxSendMode.FCode") = "FCode"
            ParamNameAlias("FaxConfiguration.FaxSendMode.PasswordSend") = "PasswordSend"
            ' All three fax common modes share the generic OnOff alias.
            ParamNameAlias("FaxConfiguration.FaxCommonMode.V34Modem") = "OnOff"
            ParamNameAlias("FaxConfiguration.FaxCommonMode.Ecm") = "OnOff"
            ParamNameAlias("FaxConfiguration.FaxCommonMode.Overseas") = "OnOff"

        End Sub
        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor to create instances during Load.
        ''' This one leaves the shared slots and tables untouched, so deserializing never reloads
        ''' files or resources.
        ''' </summary>
        Public Sub New()
            ' NOP
        End Sub
        ''' <summary>
        ''' Sets up the shared state in order: resource tables first, then the plugin folder name,
        ''' then both definition files into the shared slots. The new instance's own fields are not
        ''' filled.
        ''' </summary>
        Public Sub New(ByVal strDataFolderPath As String)
            initResource()

            myDataFolderPath = strDataFolderPath

            Dim myAss As System.Reflection.Assembly
            myAss = System.Reflection.Assembly.GetExecutingAssembly()

            Dim sTempCodeBase As String
            Dim myAssFileName() As String

            sTempCodeBase = myAss.CodeBase()
            myAssFileName = sTempCodeBase.Split("/")
            Dim myAssFileNameSplit As String
            ' GetUpperBound(0) is the last index, so this takes the segment after the final slash.
            myAssFileNameSplit = myAssFileName(myAssFileName.GetUpperBound(0))

            ' Keeps only the text before the first dot, so Plugin.Scan.dll gives Plugin, not
            ' Plugin.Scan.
            myPluginFolderName = myAssFileNameSplit.Split(".")(0)

            ' With a data folder of X:\Data\ and plugin name Plugin, this opens
            ' X:\Data\DisableCombination\Plugin\DisableDefineProgramScan.xml. A missing or
            ' unreadable file leaves slot 0 as Nothing, because Load catches the error.
            objDisableDefines(0) = Load(myDataFolderPath & DISABLE_COMBINATION_PATH & "\" & myPluginFolderName & "\DisableDefineProgramScan.xml")
            ' The fax file goes to slot 1, which CreateDisableDefine picks for ProgramKey with any
            ' _Key2 other than Scan.
            objDisableDefines(1) = Load(myDataFolderPath & DISABLE_COMBINATION_PATH & "\" & myPluginFolderName & "\DisableDefineProgramFax.xml")
        End Sub

        ''' <summary>
        ''' XMLファイルを保存します。
        ''' </summary>
        ''' <param name="_FileName">ファイル名</param>
        ''' <returns>成否</returns>
        Public Function Save(ByVal _FileName As String) As Boolean
            Dim xmlSer As XmlSerializer
            Dim sWriter As StreamWriter = Nothing
            Dim b As Boolean

            ' Serializes this instance with the cached serializer into _FileName, which
            ' StreamWriter creates or overwrites. Any exception, whether from opening the file or
            ' from serialization, is caught, the writer is closed if it was opened, and False is
            ' returned.
            Try
                xmlSer = GetSerializer(Me.GetType)
                sWriter = New StreamWriter(_FileName)
                xmlSer.Serialize(sWriter, Me)
                sWriter.Close()
                b = True
            Catch ex As Exception
                If sWriter IsNot Nothing Then
                    sWriter.Close()
                End If
                b = False
            End Try
            Return b

        End Function

        ''' <summary>
        ''' XMLファイルを読み込みます。
        ''' </summary>
        ''' <param name="_FileName">ファイル名</param>
        ''' <returns>オブジェクト</returns>
        Public Shared Function Load(ByVal _FileName As String) As CDisableDefines
            Dim xmlSer As XmlSerializer
            Dim sReader As FileStream = Nothing
            Dim aDisableDefines As CDisableDefines

            ' FileMode.Open throws when the file does not exist. That error and any
            ' deserialization error are caught, the stream is closed and Nothing is returned, so
            ' callers must check the result. The new object is built through the parameterless
            ' constructor, so shared state is unchanged.
            Try
                xmlSer = GetSerializer(GetType(CDisableDefines))
                sReader = New FileStream(_FileName, FileMode.Open)
                aDisableDefines = DirectCast(xmlSer.Deserialize(sReader), CDisableDefines)
                sReader.Close()
                Return aDisableDefines
            Catch ex As Exception
                If sReader IsNot Nothing Then
                    sReader.Close()
                End If
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Returns a cached XmlSerializer for the type and optional root namespace, building and
        ''' storing it on first request. An empty namespace uses the single-argument constructor;
        ''' otherwise the namespace is passed as the default namespace. A type with namespace urn:x
        ''' is keyed as FullName:urn:x, while no namespace gives FullName followed by a bare colon.
        ''' </summary>
        Private Shared Function GetSerializer(ByVal _targetType As Type, Optional ByVal sRootNameSpace As String = "") As XmlSerializer
            Dim returnSerializer As XmlSerializer
            Dim sSerializerKey As String

            sSerializerKey = _targetType.FullName & ":" & sRootNameSpace
            ' The key must match exactly, so the same type with and without a namespace gets two
            ' separate cache entries.
            If SerializerChache.Contains(sSerializerKey) = True Then
                returnSerializer = CType(SerializerChache(sSerializerKey), XmlSerializer)
            Else
                If sRootNameSpace.Equals("") = True Then
                    returnSerializer = New XmlSerializer(_targetType)
                    SerializerChache(sSerializerKey) = returnSerializer
                Else
                    returnSerializer = New XmlSerializer(_targetType, sRootNameSpace)
                    SerializerChache(sSerializerKey) = returnSerializer
                End If
            End If
            Return returnSerializer
        End Function

#End Region

#Region "concrete properties/fields defines"

        ''' <summary>
        ''' Definitions read from and written to XML. XmlSerializer maps this public array field to
        ''' an element of the same name, with one child per CDisableDefine. Both CreateDisableDefine
        ''' overloads read only its first entry.
        ''' </summary>
        Public DisableDefineList() As CDisableDefine
        ''' <summary>
        ''' Key1 and Key2 are serialized along with the list. CreateDisableDefine chooses the slot
        ''' from its own arguments and does not compare them with these fields.
        ''' </summary>
        Public Key1 As String
        Public Key2 As String

#End Region
    End Class
End Namespace
