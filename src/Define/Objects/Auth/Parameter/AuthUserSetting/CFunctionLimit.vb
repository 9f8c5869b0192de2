' Bundles six CDefineItem settings, one per device function named by its properties, each behind a
' plain read-write property. The constructor creates all six, Copy assigns all six onto a new
' instance, and Equals checks all six in declaration order. Any change to the field set has to be
' made in the constructor, Copy and Equals together, or copies will miss the new field and
' comparisons will ignore it.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth.Parameter.AuthUserSetting
    ''' <summary>
    ''' 機能制限
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CFunctionLimit
#Region "Define"
        '印刷使用制限
        Private myEnablePrint As CDefineItem
        'スキャン使用制限
        Private myEnableScan As CDefineItem
        'プリント&センド使用制限
        Private myEnablePrintSend As CDefineItem
        'コピー使用制限
        Private myEnableCopy As CDefineItem
        'ファクス送信使用制限
        Private myEnableFaxSend As CDefineItem
        'BOXセンド使用
        Private myEnableBox As CDefineItem
#End Region

#Region "Initialize"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Every one of the six fields is allocated so that Equals, which calls Equals on each
            ' of this instance's properties, does not hit Nothing on a new object.
            myEnablePrint = New CDefineItem
            myEnableScan = New CDefineItem
            myEnablePrintSend = New CDefineItem
            myEnableCopy = New CDefineItem
            myEnableFaxSend = New CDefineItem
            myEnableBox = New CDefineItem
        End Sub
#End Region

#Region "Copy"
        ''' <summary>
        ''' インスタンスの複製
        ''' </summary>
        ''' <returns>複製したインスタンス</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CFunctionLimit

            ' ret starts with its own six fresh items, and each is then replaced below by the
            ' source's current value.
            Dim ret As New CFunctionLimit()

            'プロパティ
            With ret
                ' Values are assigned directly, with no per-item Copy, in the same order the
                ' fields are declared.
                .EnablePrint = EnablePrint
                .EnableScan = EnableScan
                .EnablePrintSend = EnablePrintSend
                .EnableCopy = EnableCopy
                .EnableFaxSend = EnableFaxSend
                .EnableBox = EnableBox
            End With
            '返却
            Return ret

        End Function
#End Region

#Region "Equals"
        ''' <summary>
        ''' インスタンス比較
        ''' </summary>
        ''' <param name="objInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Equals(ByVal objInfo As CFunctionLimit) As Boolean

            ' A Nothing argument throws NullReferenceException on reading .EnablePrint; this typed
            ' overload is separate from Object.Equals(Object), which stays reference equality.
            With objInfo

                ' Worked case: if EnablePrint matches but EnableScan does not, the method returns
                ' False on the next line and the remaining four fields are never compared.
                If EnablePrint.Equals(.EnablePrint) = False Then Return False
                If EnableScan.Equals(.EnableScan) = False Then Return False
                If EnablePrintSend.Equals(.EnablePrintSend) = False Then Return False
                If EnableCopy.Equals(.EnableCopy) = False Then Return False
                If EnableFaxSend.Equals(.EnableFaxSend) = False Then Return False
                If EnableBox.Equals(.EnableBox) = False Then Return False

            End With

            ' Only reached when all six comparisons returned True.
            Return True

        End Function
#End Region

#Region "Property"
        ''' <summary>
        ''' 印刷使用制限
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property EnablePrint() As CDefineItem
            Get
                Return myEnablePrint
            End Get
            Set(ByVal value As CDefineItem)
                ' Assigning Nothing is not rejected, but Equals would then throw on this instance
                ' as soon as it reaches EnablePrint.
                myEnablePrint = value
            End Set
        End Property

        ''' <summary>
        ''' スキャン使用制限
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property EnableScan() As CDefineItem
            Get
                Return myEnableScan
            End Get
            Set(ByVal value As CDefineItem)
                myEnableScan = value
            End Set
        End Property

        ''' <summary>
        ''' プリント&センド使用制限
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property EnablePrintSend() As CDefineItem
            Get
                Return myEnablePrintSend
            End Get
            Set(ByVal value As CDefineItem)
                myEnablePrintSend = value
            End Set
        End Property

        ''' <summary>
        ''' コピー使用制限
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property EnableCopy() As CDefineItem
            Get
                Return myEnableCopy
            End Get
            Set(ByVal value As CDefineItem)
                myEnableCopy = value
            End Set
        End Property

        ''' <summary>
        ''' ファクス送信使用制限
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property EnableFaxSend() As CDefineItem
            Get
                Return myEnableFaxSend
            End Get
            Set(ByVal value As CDefineItem)
                myEnableFaxSend = value
            End Set
        End Property

        ''' <summary>
        ''' BOXセンド使用
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property EnableBox() As CDefineItem
            Get
                Return myEnableBox
            End Get
            Set(ByVal value As CDefineItem)
                ' Same rule as the other setters, but later in the chain: a Nothing here makes
                ' Equals throw only after the first five fields have compared equal.
                myEnableBox = value
            End Set
        End Property
#End Region

    End Class
End Namespace
