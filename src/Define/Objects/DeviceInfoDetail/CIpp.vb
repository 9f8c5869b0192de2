' Holds IPP printing settings as five single setting items plus three composites for
' authentication, the printer URI list and the operation list. Every member is created with the
' instance, so a new object holds no Nothing until a setter assigns one. Copy builds a new
' instance, assigns the five items directly and duplicates each composite through its own Copy.
' Equals compares the eight members in the same order and returns False at the first mismatch, so
' later members are not examined.
Namespace Define.Objects.DeviceInfoDetail
''' <summary>
''' Ipp情報を格納するクラス
''' </summary>
Public Class CIpp

    '------------------------------------------------------------------------------
    ' メンバー変数
    '------------------------------------------------------------------------------
#Region "メンバー変数"
    ''' <summary>
    ''' The five item-typed fields starting here are the ones Copy assigns without calling Copy.
    ''' </summary>
    Private myEnable As New Defines.Parameter.CDefineItem
    Private myPrinterName As New Defines.Parameter.CDefineItem
    Private myLocation As New Defines.Parameter.CDefineItem
    Private myInfo As New Defines.Parameter.CDefineItem
    Private myAcceptingJob As New Defines.Parameter.CDefineItem
    ''' <summary>
    ''' The three composite fields from here on each supply their own Copy and Equals, and this
    ''' class's Copy and Equals depend on them.
    ''' </summary>
    Private myIppAuthentication As New Parameter.Ipp.CIppAuthentication
    Private myPrinterUriList As New Parameter.Ipp.CPrinterUriList
    Private myOperationList As New Parameter.Ipp.COperationList
#End Region

    '------------------------------------------------------------------------------
    ' プロパティ定義
    '------------------------------------------------------------------------------
#Region "[Enable]プロパティ定義"
    ''' <summary>
    ''' [Enable]へアクセスします。
    ''' </summary>
    Public Property Enable() As Defines.Parameter.CDefineItem
        Get
            Return myEnable
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myEnable = value
        End Set
    End Property
#End Region

#Region "[PrinterName]プロパティ定義"
    ''' <summary>
    ''' [PrinterName]へアクセスします。
    ''' </summary>
    Public Property PrinterName() As Defines.Parameter.CDefineItem
        Get
            Return myPrinterName
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myPrinterName = value
        End Set
    End Property
#End Region

#Region "[Location]プロパティ定義"
    ''' <summary>
    ''' [Location]へアクセスします。
    ''' </summary>
    Public Property Location() As Defines.Parameter.CDefineItem
        Get
            Return myLocation
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myLocation = value
        End Set
    End Property
#End Region

#Region "[Info]プロパティ定義"
    ''' <summary>
    ''' [Info]へアクセスします。
    ''' </summary>
    Public Property Info() As Defines.Parameter.CDefineItem
        Get
            Return myInfo
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myInfo = value
        End Set
    End Property
#End Region

#Region "[AcceptingJob]プロパティ定義"
    ''' <summary>
    ''' [AcceptingJob]へアクセスします。
    ''' </summary>
    Public Property AcceptingJob() As Defines.Parameter.CDefineItem
        Get
            Return myAcceptingJob
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myAcceptingJob = value
        End Set
    End Property
#End Region

#Region "[IppAuthentication]プロパティ定義"
    ''' <summary>
    ''' [IppAuthentication]へアクセスします。
    ''' </summary>
    Public Property IppAuthentication() As Parameter.Ipp.CIppAuthentication
        Get
            Return myIppAuthentication
        End Get
        Set(value As Parameter.Ipp.CIppAuthentication)
            myIppAuthentication = value
        End Set
    End Property
#End Region

#Region "[PrinterUriList]プロパティ定義"
    ''' <summary>
    ''' [PrinterUriList]へアクセスします。
    ''' </summary>
    Public Property PrinterUriList() As Parameter.Ipp.CPrinterUriList
        Get
            Return myPrinterUriList
        End Get
        Set(value As Parameter.Ipp.CPrinterUriList)
            myPrinterUriList = value
        End Set
    End Property
#End Region

#Region "[OperationList]プロパティ定義"
    ''' <summary>
    ''' [OperationList]へアクセスします。
    ''' </summary>
    Public Property OperationList() As Parameter.Ipp.COperationList
        Get
            Return myOperationList
        End Get
        Set(value As Parameter.Ipp.COperationList)
            myOperationList = value
        End Set
    End Property
#End Region

    '------------------------------------------------------------------------------
    ' メソッド定義
    '------------------------------------------------------------------------------
#Region "オブジェクトをコピーする"
    ''' <summary>
    ''' オブジェクトをコピーする
    ''' </summary>
    ''' <returns>コピー情報</returns>
    ''' <remarks>コピー情報作成後にCopy()を行いたいインスタンス情報をセットします</remarks>
    Public Function Copy() As CIpp
        ' The default members from this New are replaced by the assignments below.
        Dim objInfo As New CIpp
        With objInfo
            ' Items are assigned straight from Me with no Copy call, unlike the three composites
            ' that follow.
            .Enable = Me.Enable
            .PrinterName = Me.PrinterName
            .Location = Me.Location
            .Info = Me.Info
            .AcceptingJob = Me.AcceptingJob
            ' Each composite is duplicated through its own Copy, so the result holds what that
            ' method returns rather than Me's object.
            .IppAuthentication = Me.IppAuthentication.Copy
            .PrinterUriList = Me.PrinterUriList.Copy
            .OperationList = Me.OperationList.Copy
        End With
        Return objInfo
    End Function
#End Region

#Region "指定されたオブジェクトと値が同一かを判定"
    ''' <summary>
    ''' 指定されたオブジェクトと値が同一かを判定する
    ''' </summary>
    ''' <param name="objInfo">比較情報</param>
    ''' <returns>比較結果：True=一致/False=不一致</returns>
    Public Function Equals(ByVal objInfo As CIpp) As Boolean
        ' objInfo must not be Nothing, and none of Me's members may be Nothing either, because
        ' each line calls Equals on one of them.
        With objInfo
            ' The checks follow declaration order; for example, two instances that differ only in
            ' OperationList pass seven checks and fail on the eighth.
            If Me.Enable.Equals(.Enable) = False Then Return False
            If Me.PrinterName.Equals(.PrinterName) = False Then Return False
            If Me.Location.Equals(.Location) = False Then Return False
            If Me.Info.Equals(.Info) = False Then Return False
            If Me.AcceptingJob.Equals(.AcceptingJob) = False Then Return False
            If Me.IppAuthentication.Equals(.IppAuthentication) = False Then Return False
            If Me.PrinterUriList.Equals(.PrinterUriList) = False Then Return False
            If Me.OperationList.Equals(.OperationList) = False Then Return False

            ' Reached only once all eight members have matched.
            Return True
        End With
    End Function
#End Region

End Class
End Namespace
