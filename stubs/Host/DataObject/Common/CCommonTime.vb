' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.Common): a date and
' time as the device gives it (text fields), and an hour:minute value (timers, time zone offset).
Imports DRADEVIO.Stubs

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.Common

    <Serializable()>
    Public Class CCommonTime
        Public Property Year As String = "2000"
        Public Property Month As String = "1"
        Public Property Day As String = "1"
        Public Property Hour As String = "0"
        Public Property Minute As String = "0"
        Public Property Second As String = "0"
        Public Property TimeZone2 As CCommonTimeAccessValue = New CCommonTimeAccessValue

        Public Function Copy() As CCommonTime
            Return DeepCopy(Me)
        End Function

        Public Overloads Function Equals(ByVal other As CCommonTime) As Boolean
            Return SameData(Me, other)
        End Function
    End Class

    <Serializable()>
    Public Class CCommonTimeAccessValue
        Public Property GmtDirection As String = ""
        Public Property Hour As String = "0"
        Public Property Minute As String = "0"

        Public Property HourValue As Integer
            Get
                Return ToNumber(Hour)
            End Get
            Set(ByVal value As Integer)
                Hour = value.ToString()
            End Set
        End Property

        Public Property MinuteValue As Integer
            Get
                Return ToNumber(Minute)
            End Get
            Set(ByVal value As Integer)
                Minute = value.ToString()
            End Set
        End Property

        Public Function Copy() As CCommonTimeAccessValue
            Return DeepCopy(Me)
        End Function

        Public Overloads Function Equals(ByVal other As CCommonTimeAccessValue) As Boolean
            Return SameData(Me, other)
        End Function

        Private Shared Function ToNumber(ByVal text As String) As Integer
            Dim n As Integer = 0
            Integer.TryParse(text, n)
            Return n
        End Function
    End Class
End Namespace
