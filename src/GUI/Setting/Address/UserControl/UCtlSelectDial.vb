' A user control for choosing one speed-dial destination for an address entry and showing its
' number, name, send mode, address and icon. ObjectToGUI must run first: it stores the selected
' number and the parameter and device objects, takes a copy of the device's speed-dial collection,
' fills a code-built ListView with the entries allowed for the send group type, and then shows the
' selected entry. The browse button hands that ListView to FSelectList; when the dialog returns
' OK, its SelectedID becomes the selection and the labels are refreshed. GUIToObject writes the
' current selection back into the address object.
Imports System
Imports System.Resources
Imports System.Windows
Imports System.Windows.Forms
Imports System.Drawing

Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.Setting.Address.UserControl
	Public Class UCtlSelectDial
		Inherits System.Windows.Forms.UserControl

#Region "定数"
		''' <summary>
		''' Indexes into the image list of lblSendModeImage. GetImageIndex picks one from an entry's
		''' edit flag and send mode, and DispData falls back to 0 when nothing matches.
		''' </summary>
		Private Const IMAGE_INDEX_NO_ENTRY As Integer = 0			' Nothing 
		Private Const IMAGE_INDEX_Box As Integer = 1				' ボックス 
		Private Const IMAGE_INDEX_Fax As Integer = 2				' Fax
		Private Const IMAGE_INDEX_Ftp As Integer = 3				'FTP
		Private Const IMAGE_INDEX_Ifax As Integer = 4				'Ifax
		Private Const IMAGE_INDEX_Email As Integer = 5				'E-mail
		Private Const IMAGE_INDEX_Smb As Integer = 6				'SMB
		Private Const IMAGE_INDEX_GroupFax As Integer = 7			'グループFAX
		Private Const IMAGE_INDEX_GroupScan As Integer = 8		    'グループスキャン
		Private Const IMAGE_INDEX_ProgramFax As Integer = 9		    'プログラムFAX
		Private Const IMAGE_INDEX_ProgramScan As Integer = 10		'プログラムスキャン
		Private Const IMAGE_INDEX_DELETE As Integer = 11			' 消去用
#End Region

#Region "変数定義"
		''' <summary>
		''' Empty until ObjectToGUI runs. DispData compares it with each entry's DispAbbrNo, and the
		''' browse dialog receives it as SelectedID and may replace it.
		''' </summary>
		Private mySelectAbbrNo As String
        Private myDeviceInfo As CDevice
		Private myParameterInfo As CParameterInfo
		''' <summary>
		''' Set from Copy() of the device's collection in ObjectToGUI. CreateListView and DispData
		''' both read entries from it.
		''' </summary>
		Private myAbbrCollection As CAbbrCollection
        ''' <summary>
        ''' Created in code rather than placed on the form. CreateListView fills its rows, and it
        ''' serves only as the data handed to FSelectList for browsing.
        ''' </summary>
        Private myAbbrList As ListView
#End Region

#Region "コンストラクタ＆デストラクタ"
        Public Sub New()
			InitializeComponent()
            ' The columns are built once here, so each ObjectToGUI call only has to clear and
            ' refill the rows.
            Call myInit()
        End Sub
#End Region

#Region "初期表示"
		Private Sub myInit()
			mySelectAbbrNo = ""
			myAbbrList = New ListView
			Call InitListView()
		End Sub
#End Region


#Region "コントロール初期化"
		''' <summary>
		''' Appends to the existing text on every call, so calling it twice leaves two asterisks.
		''' </summary>
		Public Sub InitControl()
            'ラベルに"*"付与 
            lblTitleAbbrNo.Text &= "*"
		End Sub
#End Region

#Region "変換処理"
		''' <summary>
		''' オブジェクトからＧＵＩへの変換
		''' </summary>
		''' <param name="objAddressInfo">CAddressInfoオブジェクト</param>
		''' <param name="objParameterInfo">CParameterInfoオブジェクト</param>
        ''' <param name="objDeviceInfo">CDeviceInfoオブジェクト</param>
		''' <remarks></remarks>
        Public Sub ObjectToGUI(ByVal objAddressInfo As CAddressInfo _
                             , ByVal objParameterInfo As CParameterInfo _
                             , ByVal objDeviceInfo As CDevice _
                             , ByVal enmSendGroupType As CEnumDefine.SendGroupType)

            '== 共通変数のセット ==
            mySelectAbbrNo = objAddressInfo.DispAbbrNo                                ' 選択されている短縮No
            myParameterInfo = objParameterInfo                                        ' parameter
            myDeviceInfo = objDeviceInfo                                              ' deviceinfo
            ' These fields must be set before CreateListView and DispData run, because both read
            ' myParameterInfo and myAbbrCollection, and DispData matches on mySelectAbbrNo.
            myAbbrCollection = myDeviceInfo.DeviceData.Address.AbbrCollection.Copy()  ' 短縮宛先アドレス一覧取得

            '== 短縮リストの作成 ==
            Call CreateListView(enmSendGroupType)

            '== データを表示する ==
            '- 短縮一覧リストセット
            Call DispData()
        End Sub

		''' <summary>
		''' 変換処理
		''' </summary>
        ''' <param name="objAddressInfo">CAddressInfoオブジェクト(ByRef)</param>
		''' <remarks></remarks>
        Public Sub GUIToObject(ByRef objAddressInfo As CAddressInfo)
            ' Holds either the DispAbbrNo given to ObjectToGUI or the SelectedID from the last
            ' accepted dialog. It is an empty string if ObjectToGUI was never called.
            objAddressInfo.AbbrNo = mySelectAbbrNo
        End Sub
#End Region

#Region "ListView処理"
		Private Sub InitListView()

			With myAbbrList
				' Five columns in the order the rows fill them: each item's own text is empty for
				' the select column, and its four subitems fill the rest.
				.Columns.Add(CResource.GetResource("ListColumn_Select", "", ""), 80, HorizontalAlignment.Left)			' 選択
				.Columns.Add(CResource.GetResource("ListColumn_DialNo", "", ""), 80, HorizontalAlignment.Left)			' No
				.Columns.Add(CResource.GetResource("ListColumn_DialName", "", ""), 200, HorizontalAlignment.Left)		' 相手先名
				.Columns.Add(CResource.GetResource("ListColumn_SendMode", "", ""), 120, HorizontalAlignment.Left)		' 宛先区分
                ' A width of -2 tells WinForms to auto-size the last column to its header text.
                .Columns.Add(CResource.GetResource("ListColumn_Address", "", ""), -2, HorizontalAlignment.Left)   		' アドレス
            End With
        End Sub

        ''' <summary>
        ''' 短縮宛先ListViewアイテムの作成
        ''' </summary>
        ''' <param name="enmSendGroupType"></param>
        ''' <remarks></remarks>
        Private Sub CreateListView(ByVal enmSendGroupType As CEnumDefine.SendGroupType)
            Dim iSelectedIndex = -1
            Dim i As Integer = 0
            Dim myItem As ListViewItem
            Dim myObject As CAbbr

            ' The sorter is removed so rows keep the collection's order. BeginUpdate and EndUpdate
            ' wrap the refill so the list is not redrawn once per row.
            With myAbbrList
                .BeginUpdate()
                .Items.Clear()
                .ListViewItemSorter = Nothing

                '== 短縮に追加 ==
                For Each myObject In myAbbrCollection
                    ' Only entries accepted by IsView for the current group type become rows.
                    If IsView(myObject, enmSendGroupType) Then
                        '- ノーマル
                        myItem = .Items.Add("")

                        With myItem
                            .SubItems.Add(myObject.DispAbbrNo)
                            .SubItems.Add(myObject.Name)
                            .SubItems.Add(myParameterInfo.GetSendModeNameSpeedDial(myObject.SendConfiguration.AddressInfo.SendMode))
                            .SubItems.Add(myParameterInfo.GetAddressPhone(myObject.SendConfiguration.AddressInfo, Nothing, Nothing))
                            ' The Tag carries the internal AbbrNo, which is separate from the
                            ' DispAbbrNo shown in the second column.
                            .Tag = myObject.AbbrNo
                        End With
                        i += 1
                    End If
                Next

                '== データを表示する ==
                .EndUpdate()
            End With
        End Sub

        ''' <summary>
        ''' CAbbr と 送信機能 から 表示対象かどうかを判断する
        ''' </summary>
        ''' <param name="objAbbr">CAbbrオブジェクト</param>
        ''' <param name="enmSendGroupType"></param>
        ''' <returns>Boolean</returns>
        ''' <remarks></remarks>
        Private Function IsView(ByVal objAbbr As CAbbr, ByVal enmSendGroupType As CEnumDefine.SendGroupType) As Boolean

            ' An unregistered entry is always hidden. Under FUNCTION_FAX, only EMAIL, FTP, SMB and
            ' BOX entries show. Under GROUP_FAX, only EMAIL, FAX and BOX entries show. Any other
            ' group type leaves the Select Case without a Return, so the function returns the
            ' Boolean default, False. For example, a FAX entry under FUNCTION_FAX gives False.
            With objAbbr
                If .IsEntry = True Then
                    Select Case enmSendGroupType
                        Case CEnumDefine.SendGroupType.FUNCTION_FAX
                            '== [MFP]フィルタ処理 ==
                            Select Case .WhatIsMySendMode
                                Case CEnumDefine.SendModeType.EMAIL, CEnumDefine.SendModeType.FTP, CEnumDefine.SendModeType.SMB, CEnumDefine.SendModeType.BOX
                                    Return True
                                Case Else
                                    Return False
                            End Select
                        Case CEnumDefine.SendGroupType.GROUP_FAX
                            '== [MFP]フィルタ処理 ==
                            Select Case .WhatIsMySendMode
                                Case CEnumDefine.SendModeType.EMAIL, CEnumDefine.SendModeType.FAX, CEnumDefine.SendModeType.BOX
                                    Return True
                                Case Else
                                    Return False
                            End Select
                    End Select
                Else
                    Return False
                End If
            End With
		End Function

        ''' <summary>
        ''' 画面データ表示
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub DispData()

            ' クリア
            lblAbbrNo.Text = ""
            ' The labels are cleared first, so when no entry matches (for example, an empty
            ' selection) they stay blank and the icon shows index 0.
            lblAbbrName.Text = ""
            lblSendMode.Text = ""
            lblAddress.Text = ""
            lblSendModeImage.ImageIndex = 0

            ' This searches the whole copied collection, not just the rows IsView allowed, so an
            ' entry hidden from the list can still be displayed here. When two entries share the
            ' same DispAbbrNo, only the first one is shown.
            For Each objAbbr As CAbbr In myAbbrCollection
                If objAbbr.DispAbbrNo = mySelectAbbrNo Then

                    lblAbbrNo.Text = objAbbr.DispAbbrNo                                                                                   ' 短縮No表示
                    lblAbbrName.Text = objAbbr.Name                                                                                       ' 短縮名称表示
                    lblSendMode.Text = myParameterInfo.GetSendModeNameSpeedDial(objAbbr.SendConfiguration.AddressInfo.SendMode) ' 宛先区分表示
                    lblAddress.Text = myParameterInfo.GetAddressPhone(objAbbr.SendConfiguration.AddressInfo, Nothing, Nothing)          ' アドレス表示
                    lblSendModeImage.ImageIndex = GetImageIndex(objAbbr)                                                                  ' アイコン表示 
                    Exit For

                End If
            Next
            ' Focus returns to the browse button after every refresh, including the first display
            ' from ObjectToGUI.
            btnBrowse_AcsD.Focus()
        End Sub
#End Region

#Region "イベント"
		''' <summary>
		''' 参照ボタン押下処理
		''' </summary>
		''' <param name="sender">send</param>
		''' <param name="e">EventArgs</param>
		''' <remarks></remarks>
		Private Sub btnBrowse_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse_AcsD.Click
            ' The dialog is owned by the parent form and is disposed when the Using block ends,
            ' whichever way it closes.
            Using winSelectList As New FSelectList(Me.ParentForm, myParameterInfo, myDeviceInfo, myAbbrList, _
                                                 "TreeItem_AddressSetting", FSelectList.DataType.SelectDial)
            With winSelectList
                ' Passing the current number lets the dialog start with that entry selected.
                .SelectedID = mySelectAbbrNo

                ' Any result other than OK leaves both the selection and the labels unchanged.
                If .ShowDialog() = Forms.DialogResult.OK Then

                    mySelectAbbrNo = .SelectedID

                    Call DispData()                                                 ' 画面データ表示
                End If
            End With
            End Using
        End Sub
#End Region

#Region "共有関数"
		''' <summary>
		''' 指定短縮のイメージリストのインデックス取得
		''' </summary>
		''' <param name="objAbbr">CAbbrオブジェクト</param>
		''' <returns>イメージリストのインデックス</returns>
		''' <remarks></remarks>
		Private Function GetImageIndex(ByVal objAbbr As CAbbr) As Integer

			Dim iNumImage As Integer = IMAGE_INDEX_NO_ENTRY
			With objAbbr
				' The edit flag is checked before the send mode, so a deleted entry always gets
				' the delete icon and a NO_ENTRY entry always gets index 0, whatever their mode.
				Select Case .EditFlag
					Case CEnumDefine.EEditFlag.DELETE
						Return IMAGE_INDEX_DELETE
					Case CEnumDefine.EEditFlag.NO_ENTRY
						Return IMAGE_INDEX_NO_ENTRY
					Case Else
						Select Case .WhatIsMySendMode
                            Case CEnumDefine.SendModeType.BOX											' ボックス
                                Return IMAGE_INDEX_Box
                            Case CEnumDefine.SendModeType.FTP											' FTP
                                Return IMAGE_INDEX_Ftp
                            Case CEnumDefine.SendModeType.EMAIL											' Eメール
                                Return IMAGE_INDEX_Email
                            Case CEnumDefine.SendModeType.FAX											' Fax
                                Return IMAGE_INDEX_Fax
                            Case CEnumDefine.SendModeType.SMB					                   ' SMB
                                Return IMAGE_INDEX_Smb
                            Case CEnumDefine.SendModeType.INTERNET_FAX							  ' Internet-Fax
                                Return IMAGE_INDEX_Ifax
                            Case CEnumDefine.SendModeType.PROGRAM_SCAN
								Return IMAGE_INDEX_ProgramScan
							Case CEnumDefine.SendModeType.PROGRAM_FAX
								Return IMAGE_INDEX_ProgramFax
							' Any send mode not listed above also falls back to the no-entry
							' image.
							Case Else
								Return IMAGE_INDEX_NO_ENTRY
						End Select
				End Select
			End With

		End Function
#End Region

	End Class
End Namespace
