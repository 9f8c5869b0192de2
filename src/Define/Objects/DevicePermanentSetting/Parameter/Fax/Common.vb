' Defines four fax setting holders that share one pattern. The constructor creates every member,
' Copy fills a new instance from Me, and Equals compares the members in declaration order,
' returning False at the first mismatch. CCircuitParameter holds a CCircuitMonitorSound, so
' copying or comparing it also runs CCircuitMonitorSound.Copy or CCircuitMonitorSound.Equals. All
' other members are CDefineItem values, and every Copy here passes those to the new instance as
' they are rather than duplicating them.
Namespace Define.Objects.DevicePermanentSetting.Parameter.Fax
    ''' <summary>
    ''' Holds the Over4Digit and UnregisteredBox items side by side. This class keeps no rule
    ''' linking the two.
    ''' </summary>
    Public Class CBoxError
        Private myOver4Digit As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property Over4Digit() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myOver4Digit
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myOver4Digit = value
            End Set
        End Property

        Private myUnregisteredBox As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property UnregisteredBox() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myUnregisteredBox
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myUnregisteredBox = value
            End Set
        End Property

        ''' <summary>
        ''' Creates both items, so Copy and Equals can use a new object without meeting Nothing.
        ''' </summary>
        Public Sub New()
            myOver4Digit = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
            myUnregisteredBox = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
        End Sub

        ''' <summary>
        ''' The result receives the same two items Me holds, replacing the ones its constructor
        ''' made.
        ''' </summary>
        Public Function Copy() As CBoxError
            Dim objAns As New CBoxError
            With objAns
                .Over4Digit = Me.Over4Digit
                .UnregisteredBox = Me.UnregisteredBox
            End With

            Return objAns
        End Function

        ''' <summary>
        ''' Over4Digit is compared before UnregisteredBox, so a difference there returns False
        ''' without the second comparison. objInfo must not be Nothing.
        ''' </summary>
        Public Function Equals(objInfo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Fax.CBoxError) As Boolean
            With objInfo
                If(Not Me.Over4Digit.Equals(.Over4Digit))
                    Return False
                End If

                If(Not Me.UnregisteredBox.Equals(.UnregisteredBox))
                    Return False
                End If
            End With

            Return True
        End Function
    End Class

    ''' <summary>
    ''' Combines the DialType and NumberOfReceive items with a nested CCircuitMonitorSound. That
    ''' nested object is the only member in this file that Copy duplicates through a Copy call.
    ''' </summary>
    Public Class CCircuitParameter
        Private myDialType As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property DialType() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myDialType
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myDialType = value
            End Set
        End Property

        Private myNumberOfReceive As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property NumberOfReceive() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myNumberOfReceive
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myNumberOfReceive = value
            End Set
        End Property

        Private myCircuitMonitorSound As CCircuitMonitorSound
        Public Property CircuitMonitorSound() As CCircuitMonitorSound
            Get
                Return myCircuitMonitorSound
            End Get
            Set(value As CCircuitMonitorSound)
                myCircuitMonitorSound = value
            End Set
        End Property

        ''' <summary>
        ''' Creating the CCircuitMonitorSound here means the nested Copy and Equals calls below have
        ''' an object to work on in a new instance.
        ''' </summary>
        Public Sub New()
            myDialType = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
            myNumberOfReceive = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
            myCircuitMonitorSound = New CCircuitMonitorSound()
        End Sub

        ''' <summary>
        ''' DialType and NumberOfReceive pass to the result as they are. Only CircuitMonitorSound is
        ''' duplicated.
        ''' </summary>
        Public Function Copy() As CCircuitParameter
            Dim objAns As New CCircuitParameter
            With objAns
                .DialType = Me.DialType
                .NumberOfReceive = Me.NumberOfReceive
                ' CCircuitMonitorSound.Copy itself passes its Enable item on as is. The duplicate
                ' is therefore a new CCircuitMonitorSound holding the Enable value that Me's
                ' instance returns.
                .CircuitMonitorSound = Me.CircuitMonitorSound.Copy()
            End With

            Return objAns
        End Function

        ''' <summary>
        ''' Compares DialType, then NumberOfReceive, then the nested sound object. For example,
        ''' objects that are equal in both items but differ in CircuitMonitorSound.Enable pass two
        ''' checks and fail at the third. objInfo must not be Nothing.
        ''' </summary>
        Public Function Equals(objInfo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Fax.CCircuitParameter) As Boolean
            With objInfo
                If(Not Me.DialType.Equals(.DialType))
                    Return False
                End If

                If(Not Me.NumberOfReceive.Equals(.NumberOfReceive))
                    Return False
                End If

                If(Not Me.CircuitMonitorSound.Equals(.CircuitMonitorSound))
                    Return False
                End If
            End With

            Return True
        End Function
    End Class

    ''' <summary>
    ''' Wraps a single Enable item. CCircuitParameter holds one of these.
    ''' </summary>
    Public Class CCircuitMonitorSound
        Private myEnable As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property Enable() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myEnable
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myEnable = value
            End Set
        End Property

        Public Sub New()
            myEnable = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
        End Sub

        ''' <summary>
        ''' The new instance receives Me.Enable as is, not a duplicate.
        ''' </summary>
        Public Function Copy() As CCircuitMonitorSound
            Dim objAns As New CCircuitMonitorSound
            With objAns
                .Enable = Me.Enable
            End With

            Return objAns
        End Function

        ''' <summary>
        ''' With only one member, the result is exactly that of Enable.Equals. objInfo must not be
        ''' Nothing.
        ''' </summary>
        Public Function Equals(objInfo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Fax.CCircuitMonitorSound) As Boolean
            With objInfo
                If(Not Me.Enable.Equals(.Enable))
                    Return False
                End If
            End With

            Return True
        End Function
    End Class

    ''' <summary>
    ''' Holds a CloseOn item and a Password item. Both are stored, copied and compared the same way
    ''' as any other CDefineItem.
    ''' </summary>
    Public Class CCloseReceive
        Private myCloseOn As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property CloseOn() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myCloseOn
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myCloseOn = value
            End Set
        End Property

        Private myPassword As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property Password() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myPassword
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myPassword = value
            End Set
        End Property

        ''' <summary>
        ''' Creates both items, so a new object can be copied or compared without meeting Nothing.
        ''' </summary>
        Public Sub New()
            myCloseOn = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
            myPassword = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
        End Sub

        ''' <summary>
        ''' CloseOn and Password go to the result as the same values Me holds. Neither is
        ''' duplicated.
        ''' </summary>
        Public Function Copy() As CCloseReceive
            Dim objAns As New CCloseReceive
            With objAns
                .CloseOn = Me.CloseOn
                .Password = Me.Password
            End With

            Return objAns
        End Function

        ''' <summary>
        ''' CloseOn is compared first, so a difference there returns False before Password is
        ''' compared. objInfo must not be Nothing.
        ''' </summary>
        Public Function Equals(objInfo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Fax.CCloseReceive) As Boolean
            With objInfo
                If(Not Me.CloseOn.Equals(.CloseOn))
                    Return False
                End If

                If(Not Me.Password.Equals(.Password))
                    Return False
                End If
            End With

            ' Reached only when both items compared equal.
            Return True
        End Function
    End Class
End Namespace
