Namespace GUI.MdiChild
	Partial Class AbstractMfpView

		''' <summary> 
		''' 使用中のリソースをすべてクリーンアップします。
		''' </summary>
		''' <param name="disposing">マネージ リソースを破棄する場合は true を指定し、その他の場合は false を指定します。</param>
		Protected Overrides Sub Dispose(ByVal disposing As Boolean)
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
			MyBase.Dispose(disposing)
		End Sub

#Region " コンポーネント デザイナで生成されたコード "

		'フォーム デザイナで必要です。
		Private components As System.ComponentModel.IContainer

		'メモ: 以下のプロシージャはコンポーネント デザイナで必要です。
		'コンポーネント デザイナを使用して変更できます。  
		'コード エディタを使って変更しないでください。
		<System.Diagnostics.DebuggerStepThrough()> _
		Private Sub InitializeComponent()
			'
			'AbstractMfpView
			'
			Me.components = New System.ComponentModel.Container

		End Sub

#End Region

	End Class
End Namespace
