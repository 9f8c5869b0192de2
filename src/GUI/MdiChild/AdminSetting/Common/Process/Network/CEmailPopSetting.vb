' Maps admin-setting item kinds onto the controls of the e-mail POP receive settings screen, so
' shared admin-setting code can work with this screen through one set of static calls. Every
' public method casts the passed parent control to MfpEmailPopSetting with GetControlType and then
' uses a Select Case on the TypeAdminSetting value to reach the matching child control.
' GetDisplayData reads a control's value, GetDisplayValue reads its text, GetControl returns the
' control itself and VisibleTargetPanel shows it. GetDefaultData builds the same kind of value
' from saved MailReceive data instead of from the screen. The SSL/TLS port number and the password
' have no control of their own, because they live inside the SSL/TLS and user name composite
' controls, so those kinds fall through with no action.
Option Explicit On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

Namespace GUI.MdiChild.AdminSetting.Common.Process.Network

	''' <summary>
	''' クラス名    : Common.Process.Network.CEmailPopSetting
	''' <p>クラス説明: E-mail-POP設定クラス</p>
	''' </summary>
	Public Class CEmailPopSetting

		''' <summary>
		''' 指定された親コントロールを本共通クラスで使用する正しい型に変換します。
		''' </summary>
		''' <param name="objControl">親コントロール</param>
		''' <returns>本共通クラスで使用する正しい型</returns>
		Private Shared Function GetControlType(ByVal objControl As System.Windows.Forms.Control) _
						As MdiChild.AdminSetting.Network.MfpEmailPopSetting

			' CType throws InvalidCastException when objControl is some other control type; a
			' Nothing argument comes back as Nothing, and the caller's first member access then
			' throws NullReferenceException.
			Return CType(objControl, MdiChild.AdminSetting.Network.MfpEmailPopSetting)

		End Function

		''' <summary>
		''' 在席管理用文字列を取得します。
		''' </summary>
		''' <param name="objControl">親コントロール</param>
		''' <param name="enmType">項目種別</param>
		''' <returns>在席管理用文字列を返却します。</returns>
		Public Shared Function GetDisplayData(ByVal objControl As System.Windows.Forms.Control, _
										ByVal enmType As CConst.TypeAdminSetting) As String

			' Stays empty for the SSL/TLS port and password kinds, which have empty Case branches,
			' and for any kind not listed.
			Dim strReturn As String = ""
			Dim objType As GUI.MdiChild.AdminSetting.Network.MfpEmailPopSetting = GetControlType(objControl)
			'-----------------------------------------------------------------------
			' 項目種別による各画面項目のデータを取得する
			'-----------------------------------------------------------------------
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlMailReceiveEnable
					' GetValue gives the control's value form, while GetDisplayValue below uses
					' GetText on the same controls for the text shown to the user.
					strReturn = objType.ctlMailReceiveEnable.GetValue

				Case CConst.TypeAdminSetting.ctlMailReceiveServerAddress
					strReturn = objType.ctlMailReceiveServerAddress.GetValue

				Case CConst.TypeAdminSetting.ctlMailReceivePortNo
					strReturn = objType.ctlMailReceivePortNo.GetValue

				Case CConst.TypeAdminSetting.ctlMailReceiveUserSslTsl
					' The SSL/TLS control is composite, so its value also carries the SSL/TLS port
					' number; that is why the ctlMailReceiveSslTslPortNo case adds nothing.
					strReturn = objType.ctlMailReceiveUserSslTsl.GetValue

				' ポート番号は、上記コントロールに含まれている
				Case CConst.TypeAdminSetting.ctlMailReceiveSslTslPortNo

				Case CConst.TypeAdminSetting.ctlMailReceiveUserName
					' The user name control is composite too and covers the password-enable flag
					' and the password, so the ctlMailReceivePassword case below adds nothing.
					strReturn = objType.ctlMailReceiveUserName.GetValue

					' パスワードは、上記コントロールに含まれている
				Case CConst.TypeAdminSetting.ctlMailReceivePassword

				Case CConst.TypeAdminSetting.ctlMailReceiveApop
					strReturn = objType.ctlMailReceiveApop.GetValue

				Case CConst.TypeAdminSetting.ctlMailReceiveTimeOut
					strReturn = objType.ctlMailReceiveTimeOut.GetValue

			End Select
			' Clears only the local reference; the screen and its controls are not affected.
			objType = Nothing
			'-----------------------------------------------------------------------
			' データを返却
			'-----------------------------------------------------------------------
			Return strReturn

		End Function

		''' <summary>
		''' 表示用文字列を取得します。
		''' </summary>
		''' <param name="objControl">親コントロール</param>
		''' <param name="enmType">項目種別</param>
		''' <returns>表示用文字列を返却します。</returns>
		Public Shared Function GetDisplayValue(ByVal objControl As System.Windows.Forms.Control, _
										ByVal enmType As CConst.TypeAdminSetting) As String

			Dim strReturn As String = ""
			Dim objType As GUI.MdiChild.AdminSetting.Network.MfpEmailPopSetting = GetControlType(objControl)
			'-----------------------------------------------------------------------
			' 項目種別による各画面項目のデータを取得する
			'-----------------------------------------------------------------------
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlMailReceiveEnable
					' Same dispatch as GetDisplayData, but GetText returns the display text rather
					' than the value.
					strReturn = objType.ctlMailReceiveEnable.GetText

				Case CConst.TypeAdminSetting.ctlMailReceiveServerAddress
					strReturn = objType.ctlMailReceiveServerAddress.GetText

				Case CConst.TypeAdminSetting.ctlMailReceivePortNo
					strReturn = objType.ctlMailReceivePortNo.GetText

				Case CConst.TypeAdminSetting.ctlMailReceiveUserSslTsl
					strReturn = objType.ctlMailReceiveUserSslTsl.GetText

				' ポート番号は、上記コントロールに含まれている
				Case CConst.TypeAdminSetting.ctlMailReceiveSslTslPortNo

				Case CConst.TypeAdminSetting.ctlMailReceiveUserName
					strReturn = objType.ctlMailReceiveUserName.GetText

					' パスワードは、上記コントロールに含まれている
				Case CConst.TypeAdminSetting.ctlMailReceivePassword

				Case CConst.TypeAdminSetting.ctlMailReceiveApop
					strReturn = objType.ctlMailReceiveApop.GetText

				Case CConst.TypeAdminSetting.ctlMailReceiveTimeOut
					strReturn = objType.ctlMailReceiveTimeOut.GetText

			End Select
			objType = Nothing
			'-----------------------------------------------------------------------
			' データを返却
			'-----------------------------------------------------------------------
			Return strReturn

		End Function

		''' <summary>
		''' 指定されたタイプに紐付いているコントロールを取得する
		''' </summary>
		''' <param name="objControl">親コントロール</param>
		''' <param name="enmType">取得したいコントロールの名称</param>
		''' <returns>取得したいコントロールを返す</returns>
		Public Shared Function GetControl(ByVal objControl As System.Windows.Forms.Control, _
										ByVal enmType As CConst.TypeAdminSetting) As System.Windows.Forms.Control

			' Each matching case returns directly, so the cleanup line after the Select only runs
			' when no control is found.
			Dim objType As GUI.MdiChild.AdminSetting.Network.MfpEmailPopSetting = GetControlType(objControl)
			'-----------------------------------------------------------------------
			' 項目種別による各画面項目のデータを取得する
			'-----------------------------------------------------------------------
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlMailReceiveEnable
					' The controls returned are the screen's live child controls, so any change a
					' caller makes to one shows on the screen.
					Return objType.ctlMailReceiveEnable

				Case CConst.TypeAdminSetting.ctlMailReceiveServerAddress
					Return objType.ctlMailReceiveServerAddress

				Case CConst.TypeAdminSetting.ctlMailReceivePortNo
					Return objType.ctlMailReceivePortNo

				Case CConst.TypeAdminSetting.ctlMailReceiveUserSslTsl
					Return objType.ctlMailReceiveUserSslTsl

				' ポート番号は、上記コントロールに含まれている
				Case CConst.TypeAdminSetting.ctlMailReceiveSslTslPortNo

				Case CConst.TypeAdminSetting.ctlMailReceiveUserName
					Return objType.ctlMailReceiveUserName

					' パスワードは、上記コントロールに含まれている
				Case CConst.TypeAdminSetting.ctlMailReceivePassword

				Case CConst.TypeAdminSetting.ctlMailReceiveApop
					Return objType.ctlMailReceiveApop

				Case CConst.TypeAdminSetting.ctlMailReceiveTimeOut
					Return objType.ctlMailReceiveTimeOut
			End Select

			objType = Nothing

			' Callers get Nothing for the SSL/TLS port and password kinds and for unknown kinds,
			' so they must check the result before using it.
			Return Nothing

		End Function

		''' <summary>
		''' デフォルト文字列を取得します。
		''' </summary>
		''' <param name="objOriginalDeviceAdminSetting">保存していたAdminSetting情報オブジェクト</param>
		''' <param name="enmType">項目種別</param>
		''' <param name="objControl">親コントロール</param>
		''' <returns>デフォルト文字列を返却します。</returns>
		Public Shared Function GetDefaultData( _
						ByVal objOriginalDeviceAdminSetting As DRADEVIO.bt.psa.v2.DataObject.Device.CDeviceAdminSetting, _
						ByVal enmType As CConst.TypeAdminSetting, _
						ByVal objControl As System.Windows.Forms.Control _
						) As String

			Dim strWork As String = ""
			' Reads saved data rather than the screen; objOriginalDeviceAdminSetting and its
			' NetworkSetting must not be Nothing, or this line throws.
			Dim objNetworkMail As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.CMailReceive = objOriginalDeviceAdminSetting.NetworkSetting.MailReceive
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlMailReceiveEnable
					' Boolean.ToString yields "True" or "False", so the default for this check box
					' is one of those two strings.
					strWork = objNetworkMail.IsEnable.ToString

				Case CConst.TypeAdminSetting.ctlMailReceiveServerAddress
					strWork = objNetworkMail.ServerAddress

				Case CConst.TypeAdminSetting.ctlMailReceivePortNo
					' Server address and port come straight from the saved data without going
					' through a control.
					strWork = objNetworkMail.PortNo

				Case CConst.TypeAdminSetting.ctlMailReceiveUserSslTsl
					' The screen's composite control is used only to pack the saved SSL flag and
					' SSL/TLS port into one value list, so objControl must still be the POP screen
					' even though the data comes from the saved object.
					strWork = GetControlType(objControl).ctlMailReceiveUserSslTsl.CreateValueList(objNetworkMail.IsUserSslTsl, objNetworkMail.SslTslPortNo)

				Case CConst.TypeAdminSetting.ctlMailReceiveSslTslPortNo
				' ポート番号は、上記コントロールに含まれている

				Case CConst.TypeAdminSetting.ctlMailReceiveUserName
					' Packs the saved user, password-enable flag and password into one value with
					' the user name control, which holds all three.
					strWork = GetControlType(objControl).ctlMailReceiveUserName.CreateValueList( _
									objNetworkMail.User, _
									objNetworkMail.IsPasswordEnable, _
									objNetworkMail.Password)

				Case CConst.TypeAdminSetting.ctlMailReceivePassword
				' パスワードは、上記コントロールに含まれている

				Case CConst.TypeAdminSetting.ctlMailReceiveApop
					' Like the enable flag, APOP is a Boolean turned into "True" or "False".
					strWork = objNetworkMail.IsApop.ToString

				Case CConst.TypeAdminSetting.ctlMailReceiveTimeOut
					' With no matching case strWork stays empty, so unknown kinds and the SSL/TLS
					' port and password kinds get an empty default.
					strWork = objNetworkMail.TimeOut

			End Select
			objNetworkMail = Nothing

			Return strWork

		End Function

		''' <summary>
		''' 指定された項目のみを表示可能にする
		''' </summary>
		''' <param name="objControl">親コントロール</param>
		''' <param name="enmType">項目種別</param>
		Public Shared Sub VisibleTargetPanel(ByVal objControl As System.Windows.Forms.Control, _
									   ByVal enmType As CConst.TypeAdminSetting)

			' Only ever sets Visible to True on the chosen control; it hides nothing, so every
			' other control keeps whatever visibility it had before the call.
			Dim objType As GUI.MdiChild.AdminSetting.Network.MfpEmailPopSetting = GetControlType(objControl)
			'-----------------------------------------------------------------------
			' 項目ごとにコントロールの表示又は非表示を切り替える
			'-----------------------------------------------------------------------
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlMailReceiveEnable
					' For the SSL/TLS port and password kinds no control is shown here; they
					' become visible with their composite control through its own kind.
					objType.ctlMailReceiveEnable.Visible = True

				Case CConst.TypeAdminSetting.ctlMailReceiveServerAddress
					objType.ctlMailReceiveServerAddress.Visible = True

				Case CConst.TypeAdminSetting.ctlMailReceivePortNo
					objType.ctlMailReceivePortNo.Visible = True

				Case CConst.TypeAdminSetting.ctlMailReceiveUserSslTsl
					objType.ctlMailReceiveUserSslTsl.Visible = True

				' ポート番号は、上記コントロールに含まれている
				Case CConst.TypeAdminSetting.ctlMailReceiveSslTslPortNo

				Case CConst.TypeAdminSetting.ctlMailReceiveUserName
					objType.ctlMailReceiveUserName.Visible = True

					' パスワードは、上記コントロールに含まれている
				Case CConst.TypeAdminSetting.ctlMailReceivePassword

				Case CConst.TypeAdminSetting.ctlMailReceiveApop
					objType.ctlMailReceiveApop.Visible = True

				Case CConst.TypeAdminSetting.ctlMailReceiveTimeOut
					objType.ctlMailReceiveTimeOut.Visible = True
			End Select

			objType = Nothing

		End Sub

		''' <summary>
		''' 画面で設定した項目を取得し、DeviceAdminSetting型のオブジェクトにセットする。
		''' </summary>
		''' <param name="objControl">親コントロール</param>
		''' <param name="objDeviceAdminSetting">設定した値を返す[in, out]</param>
		Public Shared Sub GUIToObject(ByVal objControl As System.Windows.Forms.Control, _
							   ByRef objDeviceAdminSetting As DRADEVIO.bt.psa.v2.DataObject.Device.CDeviceAdminSetting)

			' The screen's own GUIToObject does all the copying of screen values into
			' objDeviceAdminSetting; this method only performs the cast.
			GetControlType(objControl).GUIToObject(objDeviceAdminSetting)

		End Sub

		''' <summary>
		''' 親コントロール上のコントロールの初期表示を行う
		''' </summary>
		''' <param name="objControl">親コントロール</param>
		''' <param name="objParameterInfo">設定情報</param>
		Public Shared Sub InitControl(ByVal objControl As System.Windows.Forms.Control, _
									  ByVal objParameterInfo As CParameterInfo)

			' Each child control is given the shared ToolTip1 and objParameterInfo; the check
			' boxes get on/off messages, and the text, composite and combo controls get definition
			' items from GetDefineItem.
			Dim objType As GUI.MdiChild.AdminSetting.Network.MfpEmailPopSetting = GetControlType(objControl)

			'-----------------------------------------------------------------------
			' Enable ( CheckBox )
			'-----------------------------------------------------------------------
			Call objType.ctlMailReceiveEnable.InitControl( _
								objParameterInfo.OnMessage, _
								objParameterInfo.OffMessage, _
								objType.ToolTip1, _
								objParameterInfo, _
								True)

			'-----------------------------------------------------------------------
			' Server/Port No ( Text Box )
			'-----------------------------------------------------------------------
			Call objType.ctlMailReceiveServerAddress.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlMailReceiveServerAddress), _
								GUI.UserComponent.PsaInputText.ControlType.IpAddress, _
								objType.ToolTip1, _
								objParameterInfo, _
								False, True)
			' Port number uses the PortNumber input type while the server address uses IpAddress;
			' the following SSL/TLS control is given the SslTslPortNo definition item, not
			' UserSslTsl, because the port is the text it edits, and its label text is read from a
			' resource.
			Call objType.ctlMailReceivePortNo.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlMailReceivePortNo), _
							GUI.UserComponent.PsaInputText.ControlType.PortNumber, _
							objType.ToolTip1, _
							objParameterInfo, _
							False, True)

			'-----------------------------------------------------------------------
			' UseSSL/TSL ( CheckBox )
			'-----------------------------------------------------------------------
			Call objType.ctlMailReceiveUserSslTsl.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlMailReceiveSslTslPortNo), _
								GUI.UserComponent.PsaInputText.ControlType.PortNumber, _
								objType.ToolTip1, _
								objParameterInfo, _
								objParameterInfo.ManageOnMessage, _
								objParameterInfo.ManageOffMessage, _
								GsLpPh20Plugin.Library.CResource.GetResource("ColumnName_MailReceiveSslTslPortNo", "", ""), _
								False, False, True)

			'-----------------------------------------------------------------------
			' Username/Pasword ( TextBox,Checkbox,TextBox )
			'-----------------------------------------------------------------------
			Call objType.ctlMailReceiveUserName.InitControl( _
							 GetDefineItem(CConst.TypeAdminSetting.ctlMailReceiveUserName), _
							 GetDefineItem(CConst.TypeAdminSetting.ctlMailReceivePassword), _
							 objType.ToolTip1, _
							 objParameterInfo, _
							 GsLpPh20Plugin.Library.CResource.GetResource("ListColumn_UserName", "", ""), _
							 True)

			'-----------------------------------------------------------------------
			' Apop ( CheckBox )
			'-----------------------------------------------------------------------
			Call objType.ctlMailReceiveApop.InitControl( _
								objParameterInfo.OnMessage, _
								objParameterInfo.OffMessage, _
								objType.ToolTip1, _
								objParameterInfo, _
								True)

			'-----------------------------------------------------------------------
			' TimeOut ( ComboBox )
			'-----------------------------------------------------------------------
			Call objType.ctlMailReceiveTimeOut.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlMailReceiveTimeOut), _
								CAdmin.GetMailReceiveTimeOutItemList, _
								objType.ToolTip1, _
								objParameterInfo, _
								True)

			' Clears only the local reference after every control has been set up.
			objType = Nothing

		End Sub

		''' <summary>
		''' CDefine内の項目情報を取得する。
		''' </summary>
		''' <param name="enmType">項目種別</param>
		''' <returns>項目情報を返却します。</returns>
		Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As Define.Objects.Defines.Parameter.CDefineItem
			'変数定義==============================================================================
			Dim objWork As Define.Objects.DeviceInfoDetail.CMailReceive = Validater.DefDeviceInfoDetail_MailReceive
			'処理開始==============================================================================
			'-----------------------------------------------------------------------
			' 項目種別に対応する項目情報を返却する
			'-----------------------------------------------------------------------
			Select Case enmType
				' Definition items come from Validater.DefDeviceInfoDetail_MailReceive. Unlike the
				' other methods, this one also has entries for the SSL/TLS port and password
				' kinds, because InitControl passes those items to the composite controls.
				Case CConst.TypeAdminSetting.ctlMailReceiveEnable
					Return objWork.Enable
				Case CConst.TypeAdminSetting.ctlMailReceiveServerAddress
					Return objWork.ServerAddress
				Case CConst.TypeAdminSetting.ctlMailReceivePortNo
					Return objWork.PortNo
				Case CConst.TypeAdminSetting.ctlMailReceiveUserSslTsl
					Return objWork.UserSslTsl
				Case CConst.TypeAdminSetting.ctlMailReceiveSslTslPortNo
					' Given to the SSL/TLS composite control in InitControl as the definition for
					' its port number text.
					Return objWork.SslTslPortNo

				Case CConst.TypeAdminSetting.ctlMailReceiveUserName
					Return objWork.User

				Case CConst.TypeAdminSetting.ctlMailReceivePassword
					' Given as the second definition item to the user name control, which also
					' edits the password.
					Return objWork.Password

				Case CConst.TypeAdminSetting.ctlMailReceiveApop
					Return objWork.Apop

				Case CConst.TypeAdminSetting.ctlMailReceiveTimeOut
					Return objWork.TimeOut

				Case Else
					' Any kind not listed gets Nothing; InitControl only asks for kinds that have
					' a case here.
					objWork = Nothing
					Return Nothing

			End Select
			'処理終了==============================================================================
		End Function

	End Class

End Namespace
