' Gathers comparison and copy state for three print limits (total, color, black-and-white) plus a
' clear-counter flag, handing each to its own box object. Compare passes every edit/list value
' pair to the matching box, after which Equals reports whether all four boxes still agree. Move
' later copies through the same boxes, but only for the groups switched on by ExecuteLimitSetting
' and ExecuteCounterSetting. Both flags start False and must be set by the caller first. Compare
' and Move each have two overloads, one for CTrackSetting and one for CAuthUserSetting, with
' identical bodies.
Imports DRADEVIO.bt.psa.v2.DataObject.Device

Namespace GUI.Setting.Authentication.Parameter
    Public Class CLimitSetting
        Private myTotalLimit As CLimitBox = New CLimitBox
        Private myColorLimit As CLimitBox = New CLimitBox
        Private myBwLimit As CLimitBox = New CLimitBox
        Private myClearCounterCheck As CCheckBox = New CCheckBox
        ''' <summary>
        ''' These two flags gate Move independently. The first covers all three limit boxes together
        ''' and the second only the clear-counter check, so limits can be copied without touching
        ''' the counter flag, and the other way round.
        ''' </summary>
        Private myExecuteLimitSetting As Boolean = False
        Private myExecuteCounterSetting As Boolean = False

        ''' <summary>
        ''' Read-only and computed on each access from the boxes' current state, so it reflects
        ''' whatever Compare calls have run so far. The plain And evaluates every operand rather
        ''' than stopping at the first False.
        ''' </summary>
        Public ReadOnly Property Equals() As Boolean
            Get
                Return myTotalLimit.Equals And
                        myColorLimit.Equals And
                        myBwLimit.Equals And
                        myClearCounterCheck.Equals
            End Get
        End Property

        Public Property TotalLimit() As CLimitBox
            Get
                Return myTotalLimit
            End Get
            Set(ByVal value As CLimitBox)
                myTotalLimit = value
            End Set
        End Property

        Public Property ColorLimit() As CLimitBox
            Get
                Return myColorLimit
            End Get
            Set(ByVal value As CLimitBox)
                myColorLimit = value
            End Set
        End Property

        Public Property BwLimit() As CLimitBox
            Get
                Return myBwLimit
            End Get
            Set(ByVal value As CLimitBox)
                myBwLimit = value
            End Set
        End Property

        Public Property ClearCounterCheck() As CCheckBox
            Get
                Return myClearCounterCheck
            End Get
            Set(ByVal value As CCheckBox)
                myClearCounterCheck = value
            End Set
        End Property

        Public Property ExecuteLimitSetting() As Boolean
            Get
                Return myExecuteLimitSetting
            End Get
            Set(ByVal value As Boolean)
                myExecuteLimitSetting = value
            End Set
        End Property

        Public Property ExecuteCounterSetting() As Boolean
            Get
                Return myExecuteCounterSetting
            End Get
            Set(ByVal value As Boolean)
                myExecuteCounterSetting = value
            End Set
        End Property

        ''' <summary>
        ''' Feeds each limit's on/off flag and value, from both the edit and the list settings, into
        ''' the matching box, then passes the clear-counter pair to the check box. blnEdit is ByRef
        ''' and blnList is not, so only the caller's edit flag can be written back here.
        ''' </summary>
        Public Sub Compare(ByRef objEdit As UserAuth.Parameter.CTrackSetting,
                           objList As UserAuth.Parameter.CTrackSetting,
                           ByRef blnEdit As Boolean,
                           blnList As Boolean)
            myTotalLimit.Compare(objEdit.TotalPrint.IsLimitOn, objEdit.TotalPrint.Limit,
                                  objList.TotalPrint.IsLimitOn, objList.TotalPrint.Limit)
            myColorLimit.Compare(objEdit.ColorPrint.IsLimitOn, objEdit.ColorPrint.Limit,
                                  objList.ColorPrint.IsLimitOn, objList.ColorPrint.Limit)
            myBwLimit.Compare(objEdit.BwPrint.IsLimitOn, objEdit.BwPrint.Limit,
                                  objList.BwPrint.IsLimitOn, objList.BwPrint.Limit)
            myClearCounterCheck.Compare(blnEdit, blnList)
        End Sub

        ''' <summary>
        ''' Same steps as the CTrackSetting overload, reading the same TotalPrint, ColorPrint and
        ''' BwPrint members from the user settings.
        ''' </summary>
        Public Sub Compare(ByRef objEdit As UserAuth.Parameter.CAuthUserSetting,
                           objList As UserAuth.Parameter.CAuthUserSetting,
                           ByRef blnEdit As Boolean,
                           blnList As Boolean)
            myTotalLimit.Compare(objEdit.TotalPrint.IsLimitOn, objEdit.TotalPrint.Limit,
                                  objList.TotalPrint.IsLimitOn, objList.TotalPrint.Limit)
            myColorLimit.Compare(objEdit.ColorPrint.IsLimitOn, objEdit.ColorPrint.Limit,
                                  objList.ColorPrint.IsLimitOn, objList.ColorPrint.Limit)
            myBwLimit.Compare(objEdit.BwPrint.IsLimitOn, objEdit.BwPrint.Limit,
                                  objList.BwPrint.IsLimitOn, objList.BwPrint.Limit)
            myClearCounterCheck.Compare(blnEdit, blnList)
        End Sub

        ''' <summary>
        ''' Unlike Compare, both Boolean flags are ByRef here, so the clear-counter check's Move can
        ''' update the caller's list flag. Nothing is copied unless the matching Execute flag was
        ''' set beforehand.
        ''' </summary>
        Public Sub Move(ByRef objEdit As UserAuth.Parameter.CTrackSetting,
                        objList As UserAuth.Parameter.CTrackSetting,
                        ByRef blnEdit As Boolean,
                        ByRef blnList As Boolean)
            ' All three limit boxes move together; there is no per-limit switch at this level.
            If (myExecuteLimitSetting) Then
                myTotalLimit.Move(objEdit.TotalPrint.IsLimitOn, objEdit.TotalPrint.Limit,
                                  objList.TotalPrint.IsLimitOn, objList.TotalPrint.Limit)
                myColorLimit.Move(objEdit.ColorPrint.IsLimitOn, objEdit.ColorPrint.Limit,
                                  objList.ColorPrint.IsLimitOn, objList.ColorPrint.Limit)
                myBwLimit.Move(objEdit.BwPrint.IsLimitOn, objEdit.BwPrint.Limit,
                                  objList.BwPrint.IsLimitOn, objList.BwPrint.Limit)
            End If
            If (myExecuteCounterSetting) Then
                myClearCounterCheck.Move(blnEdit, blnList)
            End If
        End Sub

        ''' <summary>
        ''' Same gating as the CTrackSetting overload: the limit boxes run under ExecuteLimitSetting
        ''' and the counter check under ExecuteCounterSetting.
        ''' </summary>
        Public Sub Move(ByRef objEdit As UserAuth.Parameter.CAuthUserSetting,
                        objList As UserAuth.Parameter.CAuthUserSetting,
                        ByRef blnEdit As Boolean,
                        ByRef blnList As Boolean)
            If (myExecuteLimitSetting) Then
                myTotalLimit.Move(objEdit.TotalPrint.IsLimitOn, objEdit.TotalPrint.Limit,
                                  objList.TotalPrint.IsLimitOn, objList.TotalPrint.Limit)
                myColorLimit.Move(objEdit.ColorPrint.IsLimitOn, objEdit.ColorPrint.Limit,
                                  objList.ColorPrint.IsLimitOn, objList.ColorPrint.Limit)
                myBwLimit.Move(objEdit.BwPrint.IsLimitOn, objEdit.BwPrint.Limit,
                                  objList.BwPrint.IsLimitOn, objList.BwPrint.Limit)
            End If
            If (myExecuteCounterSetting) Then
                myClearCounterCheck.Move(blnEdit, blnList)
            End If
        End Sub

    End Class
End Namespace
