' Holds one error found on an admin-setting screen: the setting it belongs to, an element index, a
' resource code and a detail message. Copy builds a new item from these four values, so a
' collection can be duplicated without sharing items.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine
Namespace GUI.MdiChild.AdminSetting.Common.ErrorList
	Public Class CErrorItem

#Region "Members"
		Private myAdminType As CConst.TypeAdminSetting
		Private myItemIndex As Integer 'リピート時に要素指定でリソースコード設定する
		Private myResourceCode As String = ""
		Private myDetailMessage As String = ""
#End Region

#Region "Properties"
		Public Property AdminType() As CConst.TypeAdminSetting
			Get
				Return myAdminType
			End Get
			Set(ByVal value As CConst.TypeAdminSetting)
				myAdminType = value
			End Set
		End Property
		Public Property ItemIndex() As Integer
			Get
				Return myItemIndex
			End Get
			Set(ByVal value As Integer)
				myItemIndex = value
			End Set
		End Property
		Public Property ResourceCode() As String
			Get
				Return myResourceCode
			End Get
			Set(ByVal value As String)
				myResourceCode = value
			End Set
		End Property
		Public Property DetailMessage() As String
			Get
				Return myDetailMessage
			End Get
			Set(ByVal value As String)
				myDetailMessage = value
			End Set
		End Property
#End Region

#Region "Methods"
		''' <summary>
		''' Copies field by field into a fresh instance, so later property changes on either item
		''' leave the other untouched.
		''' </summary>
		Public Function Copy() As CErrorItem
			Dim objInstance As New CErrorItem
			With objInstance
				.AdminType = Me.AdminType
				.ItemIndex = Me.ItemIndex
				.ResourceCode = Me.ResourceCode
				.DetailMessage = Me.DetailMessage
			End With
			Return objInstance
		End Function
#End Region

	End Class
End Namespace
