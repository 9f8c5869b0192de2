Namespace GUI.Common
''' <summary>
''' 設定画面で使用する定数を定義するクラス
''' </summary>
''' <remarks></remarks>
Public Class CConst
    ''' <summary>デフォルト項目を表すときに使用する文字列</summary>
    ''' <remarks></remarks>
    Public Const DEFAULT_MARK As String = "*"
    ''' <summary>必須項目を表すときに使用する文字列</summary>
    ''' <remarks></remarks>
    Public Const NECESSARY_MARK As String = "*"
    ''' <summary>設定項目がない場合に使用する文字列</summary>
    ''' <remarks></remarks>
    Public Const NO_SETTING_MARK As String = "-"
    ''' <summary>設定項目の表示で等号を表すときに使用する文字列</summary>
    ''' <remarks></remarks>
    Public Const DISP_EQUAL As String = "="
    ''' <summary>設定項目の表示で文字列を連結するときのセパレート文字列</summary>
    ''' <remarks></remarks>
    Public Const DISP_SEPARATER As String = ", "
    ''' <summary>設定項目の値を複数表す時のセパレート文字列</summary>
    ''' <remarks></remarks>
    Public Const DATA_SEPARATER As String = ","
    ''' <summary>フィールドを分離するときのセパレート文字列</summary>
    ''' <remarks></remarks>
    Public Const FIELD_SEPARATER As String = ":"
    ''' <summary>開始時刻と終了時刻の区切り文字列</summary>
    ''' <remarks></remarks>
    Public Const TIME_SEPARATER As String = ":"
    ''' <summary>時刻の範囲を表す文字列</summary>
    ''' <remarks></remarks>
    Public Const AREA_SEPARATER As String = " - "
End Class
End Namespace
