' Holds the SMB print-function settings of a device: an Enable item and a nested SMB printer list
' object. Copy assigns the Enable item directly and duplicates the list through its own Copy,
' while Equals compares Enable first and then hands the list to its own Equals, returning False at
' the first mismatch.
Namespace Define.Objects.DeviceInfoDetail.Parameter.WindowsNetwork
    ''' <summary>
    ''' Windows Network/Print Function/SMBデータクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CPrintFunction
        Private myEnable As New Defines.Parameter.CDefineItem
        ''' <summary>
        ''' The printer list starts as a new object, since Copy and Equals call into it without
        ''' checking for Nothing.
        ''' </summary>
        Private mySmbPrinterList As New CSmbPrinterList

        ''' <summary>
        ''' Enable
        ''' </summary>
        Public Property Enable() As Defines.Parameter.CDefineItem
            Get
                Return Me.myEnable
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myEnable = value
            End Set
        End Property
        ''' <summary>
        ''' SMB Printer List
        ''' </summary>
        Public Property SmbPrinterList() As CSmbPrinterList
            Get
                Return Me.mySmbPrinterList
            End Get
            Set(value As CSmbPrinterList)
                Me.mySmbPrinterList = value
            End Set
        End Property
        ''' <summary>
        ''' データの複製を作成する
        ''' </summary>
        ''' <returns>複製されたデータ</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CPrintFunction
            Dim objNewData As New CPrintFunction
            With objNewData
                .Enable = Me.Enable
                ' Only the list goes through Copy, so the new object holds its own list instance.
                .SmbPrinterList = Me.SmbPrinterList.Copy
            End With
            Return objNewData
        End Function

        ''' <summary>
        ''' 同じデータの内容かを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True:同じ内容、False:内容が異なる</returns>
        Public Function Equals(ByVal objInfo As CPrintFunction) As Boolean

            ' objInfo must not be Nothing; when Enable differs the printer lists are not compared.
            With objInfo
                'Enableの比較
                If Not (Me.Enable.Equals(.Enable)) Then
                    Return False
                End If
                'SmbPrinterListの比較
                If Not (Me.SmbPrinterList.Equals(.SmbPrinterList)) Then
                    Return False
                End If
            End With
            Return True
        End Function
    End Class

End Namespace
