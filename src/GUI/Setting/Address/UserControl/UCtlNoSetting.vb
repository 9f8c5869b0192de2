Namespace GUI.Setting.Address.UserControl
''' <summary>
''' 未設定項目用UserControl ※内部グループ設定無し
''' </summary>
Public Class UCtlNoSetting

    ''' <summary>
    ''' Holds only an empty group box, with no values to load or save.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

End Class
End Namespace
