' Wraps the shell folder-browse dialog so a caller can pick a network share or a network computer
' and get back its path or name as a string. GetNetworkFolder fills a BROWSE_INFO rooted at the
' network node and passes it to SHBrowseForFolder. It turns the returned item ID into a path,
' frees the ID, and picks either the path or the display name to return.
Namespace GUI.Common

Public Class CDialog

#Region "定数定義"
    ''' <summary>
    ''' ネットワークフォルダを取得するのか、ネットワークコンピュータを取得するのかを表す列挙型
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum GET_NETWORK_FOLDER
        ''' <summary>
        ''' NETWORK_FOLDER is 0 and NETWORK_COMPUTER is 1; GetNetworkFolder tests only for
        ''' NETWORK_FOLDER, so any other value browses for computers.
        ''' </summary>
        NETWORK_FOLDER
        NETWORK_COMPUTER
    End Enum
#End Region

#Region "変数定義"
    '--------------------------------------------------------------------------------------------------
    ' SHBrowseForFolderに渡す、BROWSE_INFOの定数定義
    '--------------------------------------------------------------------------------------------------
    Private Const CSIDL_DESKTOP As Short = 0
    Private Const CSIDL_PROGRAMS As Short = 2
    Private Const CSIDL_CONTROLS As Short = 3
    Private Const CSIDL_PRINTERS As Short = 4
    Private Const CSIDL_PERSONAL As Short = 5
    Private Const CSIDL_FAVORITES As Short = 6
    Private Const CSIDL_STARTUP As Short = 7
    Private Const CSIDL_RECENT As Short = 8
    Private Const CSIDL_SENDTO As Short = 9
    Private Const CSIDL_BITBUCKET As Short = 10
    Private Const CSIDL_STARTMENU As Short = 11
    Private Const CSIDL_DESKTOPDIRECTORY As Short = 16
    Private Const CSIDL_DRIVES As Short = 17
    ''' <summary>
    ''' Used as the browse root in GetNetworkFolder.
    ''' </summary>
    Private Const CSIDL_NETWORK As Short = 18
    Private Const CSIDL_NETHOOD As Short = 19
    Private Const CSIDL_FONTS As Short = 20
    Private Const CSIDL_TEMPLATES As Short = 21

    Private Const BIF_RETURNONLYFSDIRS As Short = 1
    Private Const BIF_DONTGOBELOWDOMAIN As Short = 2
    Private Const BIF_STATUSTEXT As Short = 4
    Private Const BIF_RETURNFSANCESTORS As Short = 8
    ''' <summary>
    ''' GetNetworkFolder sets exactly one of BROWSEFORCOMPUTER (4096) or BROWSEINCLUDEFILES (16384),
    ''' chosen by lngFC.
    ''' </summary>
    Private Const BIF_BROWSEFORCOMPUTER As Short = 4096
    Private Const BIF_BROWSEFORPRINTER As Short = 8192
    Private Const BIF_BROWSEINCLUDEFILES As Short = 16384

    ''' <summary>
    ''' フォルダ選択指定ダイアログの設定情報を保持する为の構造体
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure BROWSE_INFO
        ''' <summary>
        ''' The field order follows the Win32 BROWSEINFO layout, because the structure is passed
        ''' ByRef and marshalled by position; reordering or retyping fields would corrupt the call.
        ''' </summary>
        Dim hwndOwner As Integer
        Dim pidlRoot As Integer
        Dim pszDisplayName As String
        Dim lpszTitle As String
        Dim ulFlags As Integer
        Dim lpfn As Integer
        Dim lParam As Integer
        Dim iImage As Integer
    End Structure
#End Region

#Region "公開メソッド"
    ''' <summary>
    ''' ネットコンピュータ、ネットワークフォルダ選択用のFolder Browseriダイアログを表示する
    ''' </summary>
    ''' <param name="strDialogExplanation">説明文字列</param>
    ''' <param name="lnghWnd">親フォームのhWnd</param>
    ''' <param name="lngFC">FC_NETWORK_FOLDERの時はネットワークフォルダ選択、FC_NETWORK_COMPUTERの時はネットワークコンピュータ選択</param>
    ''' <param name="strRet">ユーザーセットした文字列が代入される</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetNetworkFolder(ByVal strDialogExplanation As String, ByVal lnghWnd As Integer, _
                                            ByVal lngFC As CDialog.GET_NETWORK_FOLDER, ByRef strRet As String) As Boolean
        ' bln becomes True only after every step succeeds; a cancel or any exception returns False
        ' and leaves strRet unchanged.
        Dim bln As Boolean
        Dim udtBI As BROWSE_INFO
        Dim lnghFileID As Integer
        Dim lngres As Integer
        Dim strPath As String
        Dim Dialog_Name As String
        Dim Dialog_Path As String

        Try
            bln = False
            udtBI.hwndOwner = lnghWnd
            udtBI.pidlRoot = CSIDL_NETWORK
            ' The 255-space string gives the shell a buffer to write the display name into, which
            ' is read back below.
            udtBI.pszDisplayName = New String(" "c, 255)
            udtBI.lpszTitle = strDialogExplanation              'ブラウザに表示する説明
            If lngFC = CDialog.GET_NETWORK_FOLDER.NETWORK_FOLDER Then
                udtBI.ulFlags = BIF_BROWSEINCLUDEFILES          'ネットワークフォルダを検索
            Else
                udtBI.ulFlags = BIF_BROWSEFORCOMPUTER           'ネットワークコンピュータを検索
            End If
            udtBI.lpfn = 0
            udtBI.lParam = 0
            udtBI.iImage = 0

            ' A result of 0 means the user cancelled, and the method returns False.
            lnghFileID = SHBrowseForFolder(udtBI)
            If lnghFileID = 0 Then Exit Try                     'ファイルIDが0の場合抜ける

            strPath = New String(" "c, 255)
            ' The shell writes a NUL-terminated ANSI path into the 255-character buffer.
            lngres = SHGetPathFromIDList(lnghFileID, strPath)
            ' The ID list is freed only after the path has been taken from it, and is not touched
            ' again.
            CoTaskMemFree(lnghFileID)

            If udtBI.pszDisplayName.Chars(0) = Chr(0) Then
                Dialog_Name = ""
            Else
                Dialog_Name = udtBI.pszDisplayName
            End If

            ' A leading NUL means no path was written. Otherwise the text is cut at the first NUL,
            ' so "\\host\share" & Chr(0) & padding becomes "\\host\share".
            If strPath.Chars(0) = Chr(0) Then
                Dialog_Path = ""
            Else
                Dialog_Path = strPath.Split(Chr(0))(0)
            End If

            ' If the path is empty, the display name is returned instead; both are trimmed of the
            ' space padding.
            If Dialog_Path = "" Then                                                        'フォルダパス格納
                strRet = Dialog_Name.Trim()
            Else
                strRet = Dialog_Path.Trim()
            End If
            bln = True                                                      '成功

        Catch ex As Exception
        End Try

        Return bln
    End Function
#End Region

#Region "DLL定義"
    ''' <summary>
    ''' These are the ANSI ("A") entry points, which match the ANSI string marshalling that Declare
    ''' uses by default.
    ''' </summary>
    Private Declare Function SHBrowseForFolder Lib "shell32.dll" Alias "SHBrowseForFolderA" _
    (ByRef lpBROWSEINFO As BROWSE_INFO) As Integer
    Private Declare Function SHGetPathFromIDList Lib "shell32.dll" Alias "SHGetPathFromIDListA" _
    (ByVal pIDL As Integer, ByVal pszPath As String) As Integer
    Private Declare Sub CoTaskMemFree Lib "ole32" (ByVal pv_Renamed As Integer)
#End Region

End Class
End Namespace
