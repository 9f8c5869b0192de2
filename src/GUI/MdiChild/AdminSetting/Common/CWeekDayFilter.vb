' Keeps a visibility flag for each weekday in step with a checked list box. Initialize fills the
' box with seven checked day names and marks keys "0" to "6" as shown. SetFilterItem takes the
' box's ItemCheck changes, and IsView answers by key for a DayOfWeek. Initialize must run before
' either.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting

Namespace GUI.MdiChild.AdminSetting.Common
Public Class CWeekDayFilter
	Dim myParameterInfo As CParameterInfo
	Dim myFilterList As CheckedListBox
	Dim myWeekDayHash As Hashtable
	Dim myWeekNameHash As Hashtable
	Dim myWeekDayList() As Integer
	Public Sub New( _
		ByVal objFilterList As CheckedListBox, _
		ByVal objParameterInfo As CParameterInfo)

		'パラメーター情報を設定
		myParameterInfo = objParameterInfo
		'フィルタコントロールを設定
		myFilterList = objFilterList
		'フィルタ管理オブジェクトを確保
		myWeekDayHash = New Hashtable()
		myWeekNameHash = New Hashtable()
	End Sub
	Public Sub Initialize()
		Dim intLoop As Integer = 0
		'フィルタを初期化
		ClearItem()
		'フィルタアイテムを追加
		For intLoop = 0 To 6 Step 1
			' Grows the array one slot per pass so item position i maps to key i.
			ReDim Preserve myWeekDayList(intLoop)
			myWeekDayList(intLoop) = intLoop
			AddItem( _
				myWeekDayList(intLoop).ToString, _
				myParameterInfo.GetWeekDayName(intLoop))
		Next
	End Sub
	Private Sub ClearItem()
		myFilterList.Items.Clear()
		' Fresh tables let Initialize run again, since Hashtable.Add throws on a key already
		' present.
		myWeekDayHash = New Hashtable()
		myWeekNameHash = New Hashtable()
	End Sub
	Private Sub AddItem( _
		ByVal strKey As String, _
		ByVal strData As String)
		myFilterList.Items.Add(strData, True)
		myWeekNameHash.Add(strData, True)
		myWeekDayHash.Add(strKey, True)
	End Sub
	Public Function IsView(ByVal objDaysOfWeek As DayOfWeek) As Boolean
		Dim boolReturn As Boolean
		' Keys follow DayOfWeek numbering, so Sunday reads "0" and Wednesday "3"; a missing key
		' yields Nothing, which CBool makes False.
		Select Case objDaysOfWeek
			Case DayOfWeek.Sunday
				boolReturn = CBool(myWeekDayHash.Item("0"))
			Case DayOfWeek.Monday
				boolReturn = CBool(myWeekDayHash.Item("1"))
			Case DayOfWeek.Tuesday
				boolReturn = CBool(myWeekDayHash.Item("2"))
			Case DayOfWeek.Wednesday
				boolReturn = CBool(myWeekDayHash.Item("3"))
			Case DayOfWeek.Thursday
				boolReturn = CBool(myWeekDayHash.Item("4"))
			Case DayOfWeek.Friday
				boolReturn = CBool(myWeekDayHash.Item("5"))
			Case DayOfWeek.Saturday
				boolReturn = CBool(myWeekDayHash.Item("6"))
		End Select
		Return boolReturn
	End Function
	Public Sub SetFilterItem(ByVal objEventArgs As ItemCheckEventArgs)
		Dim intIndex As Integer
		Dim strKey As String
		With myFilterList
			intIndex = objEventArgs.Index
			strKey = myWeekDayList(intIndex).ToString

			' NewValue is needed because the box's state has not yet changed when ItemCheck fires;
			' Indeterminate counts as hidden.
			Select Case objEventArgs.NewValue
				Case CheckState.Checked
					myWeekDayHash.Item(strKey) = True
				Case Else
					myWeekDayHash.Item(strKey) = False
			End Select
		End With
	End Sub
End Class
End Namespace
