' Holds a device's filtering settings as an admission part and a rejection part, and gives them
' value semantics. Copy builds a new instance and fills both parts from their own Copy methods.
' Equals compares the parts in order and stops at the first difference. Both parts are created
' with the instance, so a new object holds no Nothing until a setter assigns one.
Namespace Define.Objects.DeviceInfoDetail
''' <summary>
''' Filtering情報を格納するクラス
''' </summary>
Public Class CFiltering

    '------------------------------------------------------------------------------
    ' メンバー変数
    '------------------------------------------------------------------------------
#Region "メンバー変数"
    ''' <summary>
    ''' Created with the instance so that Copy and Equals can call into it directly; setting the
    ''' property to Nothing makes both of them throw.
    ''' </summary>
    Private myAdmission As New Parameter.Filtering.CAdmission
    Private myRejection As New Parameter.Filtering.CRejection
#End Region

    '------------------------------------------------------------------------------
    ' プロパティ定義
    '------------------------------------------------------------------------------
#Region "[Admission]プロパティ定義"
    ''' <summary>
    ''' [Admission]へアクセスします。
    ''' </summary>
    Public Property Admission() As Parameter.Filtering.CAdmission
        Get
            Return myAdmission
        End Get
        Set(value As Parameter.Filtering.CAdmission)
            myAdmission = value
        End Set
    End Property
#End Region

#Region "[Rejection]プロパティ定義"
    ''' <summary>
    ''' [Rejection]へアクセスします。
    ''' </summary>
    Public Property Rejection() As Parameter.Filtering.CRejection
        Get
            Return myRejection
        End Get
        Set(value As Parameter.Filtering.CRejection)
            myRejection = value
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
    Public Function Copy() As CFiltering
        ' The parts created by this New are replaced just below, so only the values taken from Me
        ' reach the caller.
        Dim objInfo As New CFiltering
        With objInfo
            ' Each part goes through its own Copy, so the result holds whatever those Copy methods
            ' return rather than the objects Me holds.
            .Admission = Me.Admission.Copy
            .Rejection = Me.Rejection.Copy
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
    Public Function Equals(ByVal objInfo As CFiltering) As Boolean
        ' objInfo must not be Nothing, because reading .Admission through the With block would
        ' throw NullReferenceException.
        With objInfo
            ' Admission is checked first, and a mismatch there returns False without looking at
            ' Rejection.
            If Me.Admission.Equals(.Admission) = False Then Return False
            If Me.Rejection.Equals(.Rejection) = False Then Return False

            Return True
        End With
    End Function
#End Region

End Class
End Namespace
