' Wraps a CheckedListBox that lists send modes and tracks which ones are currently checked. Two
' hashtables keyed by send-mode key hold each item's display text and its checked flag. Initialize
' rebuilds the list with every item checked. SetFilterItem receives the list's ItemCheck events to
' update the flag, and IsCheckSendMode reads the flag. List positions must line up with the
' positions in mySendModeList.
Namespace GUI.Common
''' <summary>
''' 送信モードの選択を表すためのCheckedBoxのラッパークラス
''' </summary>
''' <remarks></remarks>
Public Class CFilter
    Private myParameterInfo As CParameterInfo

    Private myFilterList As CheckedListBox

    Private myComModeHash As Hashtable

    Private myFilterHash As Hashtable

    Private mySendModeList As String()

    Public Sub New(ByVal objFilterList As CheckedListBox, ByVal objParameterInfo As CParameterInfo)
        myParameterInfo = objParameterInfo
        myFilterList = objFilterList
        myComModeHash = New Hashtable
        myFilterHash = New Hashtable
    End Sub
    ''' <summary>
    ''' CheckedListBoxを初期化するためのメソッド
    ''' </summary>
    ''' <param name="strSendModeList">送信モードキーのリスト</param>
    ''' <param name="enmAbbrType">表示タイプ</param>
    ''' <remarks></remarks>
    Public Sub Initialize(ByVal strSendModeList As String(), ByVal enmAbbrType As CParameterInfo.AbbrType)
        ' Clearing first resets both hashtables, so re-initializing does not hit Hashtable.Add's
        ' duplicate-key exception.
        ClearItem()
        mySendModeList = strSendModeList
        ' The loop stops one item short of the end, and the last key gets the unregistered label
        ' instead. With three keys, indexes 0 and 1 get names and index 2 gets the label. An empty
        ' array gives UBound -1, so the line after the loop indexes -1 and throws.
        For Index As Integer = 0 To UBound(strSendModeList) - 1
            AddItem(strSendModeList(Index), myParameterInfo.GetSendModeName(strSendModeList(Index), enmAbbrType, True))
        Next
        AddItem(strSendModeList(UBound(strSendModeList)), Library.CResource.GetResource("EditMode_Unregistered", "", ""))
    End Sub
    Private Sub ClearItem()
        myFilterList.Items.Clear()
        myComModeHash = New Hashtable
        myFilterHash = New Hashtable
    End Sub

    Private Sub AddItem(ByVal strKey As String, ByVal strData As String)
        myFilterList.Items.Add(strData, True)
        ' Hashtable.Add throws on a repeated key, so send-mode keys must be unique.
        myComModeHash.Add(strKey, strData)
        myFilterHash.Add(strKey, True)
    End Sub
    ''' <summary>
    ''' 指定されたキーに該当する送信モードがフィルタされいているかどうかを判定するメソッド
    ''' </summary>
    ''' <param name="strSendMode">送信モードキー</param>
    ''' <returns>フィルタされている：True</returns>
    ''' <remarks></remarks>
    Public Function IsCheckSendMode(ByVal strSendMode As String) As Boolean
        ' A key that was never added returns False, as does one whose box is unchecked.
        If myComModeHash.ContainsKey(strSendMode) AndAlso CBool(myFilterHash(strSendMode)) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub SetFilterItem(ByVal objEventArgs As System.Windows.Forms.ItemCheckEventArgs)
        Dim intSelectedIndex As Integer
        Dim strSendMode As String
        With myFilterList
            intSelectedIndex = objEventArgs.Index
            ' The index is mapped to a key through mySendModeList, which Initialize filled in the
            ' same order as the list items.
            strSendMode = mySendModeList(intSelectedIndex)
            ' ItemCheck is raised before the box changes, so NewValue is used rather than the
            ' list's current state; Indeterminate counts as unchecked.
            Select Case objEventArgs.NewValue
                Case CheckState.Checked
                    myFilterHash(strSendMode) = True
                Case Else
                    myFilterHash(strSendMode) = False
            End Select
        End With
    End Sub
End Class
End Namespace
