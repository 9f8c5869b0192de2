' Gives the file-name and column constant classes a single shared home.
Namespace Define.Constant
    Public Class PSDAConst
        '機能：共通定数定義

        Public Shared FileName As Parameter.PSDAFileName

        Public Shared FileCol As Parameter.PSDAFileCol

    End Class
End Namespace
