Namespace Communication

    ''' <summary>
    ''' 本体アクセス種別：機能ごとに、設定を本体から読むか、キャッシュファイルから読むか、読まないか
    ''' </summary>
    Public Class CAccessMfp

        ''' <summary>管理者設定の読込み元</summary>
        Public Enum Admin
            ''' <summary>
            ''' NoSetting is 0, the default of a field of this type left unset; FromDevice is 1 and
            ''' FromCashFile is 2.
            ''' </summary>
            NoSetting
            FromDevice
            FromCashFile
        End Enum

        ''' <summary>認証設定の読込み元</summary>
        Public Enum Auth
            ''' <summary>
            ''' Same order and values as Admin, so 0 again means not read.
            ''' </summary>
            NoSetting
            FromDevice
            FromCashFile
        End Enum

        ''' <summary>アドレス帳の読込み元</summary>
        Public Enum Abbr
            ''' <summary>
            ''' Same 0, 1, 2 order as Admin and Auth.
            ''' </summary>
            NoSetting
            FromDevice
            FromCashFile
        End Enum

    End Class

End Namespace
