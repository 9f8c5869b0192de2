' Keeps a typed list of CErrorItem entries and answers lookups against it. IsFoundError finds the
' first error for a setting type, optionally narrowed to one element index, and hands back its
' resource code and message through ByRef parameters. GetEditFlag maps each entry to a tree node
' type through CControl.GetTreeType and reports whether any entry falls on a given node. Copy
' duplicates every entry.
Namespace GUI.MdiChild.AdminSetting.Common.ErrorList

	Public Class CErrorItemCollection
		Inherits System.Collections.CollectionBase

#Region "Properties"
		Default Public Property Item(ByVal index As Integer) As CErrorItem
			Get
				Return CType(List.Item(index), CErrorItem)
			End Get
			Set(ByVal value As CErrorItem)
				List.Item(index) = value
			End Set
		End Property
#End Region

#Region "Constructors"
		'-------------------------------------------------------------------
		'内容     :コンストラクター
		'引数     :なし
		'戻り値   :なし
		'機能説明 :エラーリストfor各個別設定画面 
		'-------------------------------------------------------------------
		Public Sub New()
		End Sub
#End Region

#Region "Methods"
		Public Function Add(ByVal value As CErrorItem) As Integer
			Return List.Add(value)
		End Function
		Public Function IndexOf(ByVal value As CErrorItem) As Integer
			Return List.IndexOf(value)
		End Function
		Public Sub Insert(ByVal index As Integer, ByVal value As CErrorItem)
			List.Insert(index, value)
		End Sub
		Public Sub Remove(ByVal value As CErrorItem)
			List.Remove(value)
		End Sub
		Public Function Contains(ByVal value As CErrorItem) As Boolean
			Return List.Contains(value)
		End Function
		''' <summary>
		''' Deep copy that keeps the order: each entry is duplicated with CErrorItem.Copy, so
		''' editing an item in the result leaves this collection unchanged.
		''' </summary>
		Public Function Copy() As CErrorItemCollection
			Dim NewObj As New CErrorItemCollection
			Dim intI As Integer
			For intI = 0 To Me.Count - 1
				NewObj.Add(Me.Item(intI).Copy)
			Next
			Return NewObj
		End Function
		''' <summary>
		''' Equal only when the counts match and each position compares equal with
		''' CErrorItem.Equals. CErrorItem does not override Equals, so items match only when they
		''' are the same instance.
		''' </summary>
		Public Overloads Function Equals(ByVal objInfo As CErrorItemCollection) As Boolean
			If objInfo Is Nothing Then Return False
			If objInfo.Count <> Me.Count Then Return False
			Dim intI As Integer
			For intI = 0 To (Me.Count - 1)
				If objInfo.Item(intI).Equals(Me.Item(intI)) = False Then
					Return False
				End If
			Next intI
			Return True
		End Function
		''' <summary>
		''' An intArrayPoint of -1 matches any ItemIndex; any other value must equal ItemIndex. Only
		''' the first match counts. For example, with entries (ctlAdminName, 0) and (ctlAdminName,
		''' 2), passing 2 returns the second entry and passing -1 returns the first. strResource is
		''' reset to empty up front, but strDetailMessage keeps the caller's value when nothing
		''' matches.
		''' </summary>
		Public Function IsFoundError(ByVal enmAdminType As CConst.TypeAdminSetting, ByRef strResource As String, ByRef strDetailMessage As String, ByVal intArrayPoint As Integer) As Boolean
			Dim blnIsError As Boolean = False
			strResource = ""
			For intIndex As Integer = 0 To Count - 1
				With Item(intIndex)
					If .AdminType = enmAdminType AndAlso _
					 (intArrayPoint = -1 Or intArrayPoint = .ItemIndex) Then
						strResource = .ResourceCode
						strDetailMessage = .DetailMessage
						blnIsError = True
						Exit For
					End If
				End With
			Next intIndex
			Return blnIsError
		End Function

		''' <summary>
		''' Stops at the first entry whose AdminType and ItemIndex map to the requested node and
		''' returns existErrorCurrentPane. Otherwise it returns notFoundError, which is also the
		''' result for an empty collection.
		''' </summary>
		Public Function GetEditFlag(ByVal enmTreeNodeType As CGsLpPh20PluginTypes.FunctionTreeNodeType) As DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag
			Dim enmFlag As DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag.notFoundError
			For intIndex As Integer = 0 To Count - 1
				With Item(intIndex)
					If CControl.GetTreeType(.AdminType, .ItemIndex) = enmTreeNodeType Then
						enmFlag = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag.existErrorCurrentPane
						Exit For
					End If
				End With
			Next intIndex
			Return enmFlag
		End Function
#End Region

	End Class

End Namespace
