' Zero-based column indexes, 0 through 9, for the fields of a PSDA file row: name and type, then
' length and value limits, then format pattern and enumerated data.
Namespace Define.Constant.Parameter
    ''' <summary>
    ''' The indexes run without gaps, so removing ITEM_CHECK and renumbering would shift every
    ''' column from NECESSARY onward.
    ''' </summary>
    Public Class PSDAFileCol
        '機能：PSDAファイル用の列を表す定数クラス 

        '名称
        Public Const NAME As Integer = 0
        'タイプ
        Public Const TYPE As Integer = 1
        'アイテムチェック（廃止）
        Public Const ITEM_CHECK As Integer = 2
        '必須
        Public Const NECESSARY As Integer = 3
        '文字列の最小値
        Public Const MIN_LENGTH As Integer = 4
        '文字列の最大値
        Public Const MAX_LENGTH As Integer = 5
        '整数の最小値
        Public Const MIN_VALUE As Integer = 6
        '整数の最大値
        Public Const MAX_VALUE As Integer = 7
        '書式
        Public Const FORMAT_PATTERN As Integer = 8
        '列挙データ
        Public Const ENUM_VALUE As Integer = 9

    End Class
End Namespace
