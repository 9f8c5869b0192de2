Option Explicit On 

Namespace GUI.Setting.Address.ProgramKey.Detail
    Public Class CConst

        ''' <summary>
        ''' Only noData has an explicit value (0). The rest count up by one from ctlResolution = 1
        ''' to ctlTime = 31. Inserting a member in the middle renumbers every member after it, so
        ''' add new kinds at the end to keep existing values.
        ''' </summary>
        Public Enum TypeProgramKey
            '/// データなし
            noData = 0
            '/// 解像度
            ctlResolution
            '/// ファイル形式
            ctlFileFormat
            '/// 両面/片面
            ctlDuplexMode
            '/// 原稿画像 
            ctlOriginalImage
            '/// カラー自動
            ctlAutoColor
            '/// 濃度
            ctlDensity
            '/// 裏写り低減
            ctlBackDensity
            '/// 明度
            ctlBrightness
            '/// 用紙サイズ/変倍率
            ctlSize
            '/// 天地方向
            ctlOrientation
            '/// 原稿用紙
            ctlFillImage
            '/// とじしろ設定
            ctlBindDirection
            '/// 特殊原稿
            ctlSpecial
            '/// 原稿厚さ
            ctlThick
            '/// 読み込み幅
            ctlBookCopy
            '/// スジ消し幅
            ctlPageCopy
            '/// ズーム
            ctlZoom
            '/// 分割読込
            ctlDividedReading
            '/// ネガポジ反転
            ctlNegPosReverse
            '/// 枠消し
            ctlNoImageAreaErase
            '/// 消し
            ctlErase
            '/// スタンプ/日付印字
            ctlStamp
            '/// メール
            ctlEmail
            '/// ファイル名
            ctlFileName
            '/// メールタイトル
            ctlEmailTitle
            '/// メール本文
            ctlEmailContent
            '/// クイック送信
            ctlQuickSend
            '/// ポーリング受信
            ctlPollingSend
            '/// F-code
            ctlFCode
            '/// パスワード送信
            ctlPassWordSend
            '/// 登録時刻
            ctlTime
        End Enum

    End Class
End Namespace
