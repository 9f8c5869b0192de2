Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.PowerManage

Namespace GUI.MdiChild.AdminSetting.Common.Process.PowerManage

    ''' <summary>
    ''' RunSettingクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CRunSetting

#Region "Display"

        ''' <summary>
        ''' コントロールタイプの取得
        ''' </summary>
        ''' <param name="objControl">UserControl</param>
        ''' <returns>RunSettingコントロール</returns>
        ''' <remarks>
        ''' <para>Histroy:  2011/08/09 Create</para>
        ''' </remarks>
        Private Shared Function GetControlType(ByVal objControl As Control) As MfpRunSetting

            ' CType returns Nothing for Nothing and throws InvalidCastException for any control
            ' that is not an MfpRunSetting. Every public method here runs this cast first.
            Return CType(objControl, MfpRunSetting)

        End Function

        ''' <summary>
        ''' コントロールからデータを取得する（未使用）
        ''' </summary>
        '''<param name="objControl">対象コントロール</param>
        '''<param name="enmType">コントロールタイプ</param>
        ''' <returns>モードを表す文字列</returns>
        ''' <remarks>
        ''' <para>Histroy:  2011/08/09 Create</para>
        ''' </remarks>
        Public Shared Function GetDisplayData(ByVal objControl As Control, ByVal enmType As TypeAdminSetting) As String

            ' No TypeAdminSetting is handled, so every call returns an empty string. The cast
            ' above still runs, so passing the wrong control throws even though nothing is read.
            Dim strResult As String = ""

            Dim objRunSetting As MfpRunSetting = GetControlType(objControl)

            Select Case enmType
            End Select

            objRunSetting = Nothing
            Return strResult


        End Function

        ''' <summary>
        ''' コントロールから値を取得する（未使用）
        ''' </summary>
        '''<param name="objControl">対象コントロール</param>
        '''<param name="enmType">コントロールタイプ</param>
        ''' <returns>モードを表す文字列</returns>
        ''' <remarks>
        ''' <para>Histroy:  2011/08/09 Create</para>
        ''' </remarks>
        Public Shared Function GetDisplayValue(ByVal objControl As Control, ByVal enmType As TypeAdminSetting) As String

            ' Every type returns an empty string here as well.
            Dim strResult As String = ""

            Dim objRunSetting As MfpRunSetting = GetControlType(objControl)

            Select Case enmType
            End Select

            objRunSetting = Nothing
            Return strResult
        End Function

#End Region

#Region "Update"

        ''' <summary>
        ''' コントロール返す
        ''' </summary>
        '''<param name="objControl">対象コントロール</param>
        '''<param name="enmType">コントロールタイプ</param>
        ''' <returns>コントロール</returns>
        ''' <remarks>
        ''' <para>Histroy:  2011/08/09 Create</para>
        ''' </remarks>
        Public Shared Function GetControl(ByVal objControl As Control, ByVal enmType As TypeAdminSetting) As Control

            ' Every type returns Nothing, so callers must handle Nothing.
            Dim objRunSetting As MfpRunSetting = GetControlType(objControl)

            Select Case enmType
            End Select

            objRunSetting = Nothing
            Return Nothing

        End Function

#End Region

#Region "Reflect"

        ''' <summary>
        ''' 指定したIndexの初期値を返す
        ''' </summary>
        ''' <param name="objOriginalDeviceAdminSetting">選択されたエントリの内容</param>
        ''' <param name="enmType">TypeAdminSetting値</param>
        ''' <param name="objControl">objControl</param>
        ''' <returns>値</returns>
        ''' <remarks>
        ''' <para>Histroy:  2011/08/09 Create</para>
        ''' </remarks>
        Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As CDeviceAdminSetting, ByVal enmType As TypeAdminSetting, ByVal objControl As Control) As String
            '初期化
            Dim strResult As String = ""

            ' Nothing in the With block is read. Unlike the LDAP version, this overload takes no
            ' index and does not cast objControl.
            With objOriginalDeviceAdminSetting
                Select Case enmType

                End Select
            End With

            Return strResult
        End Function

#End Region

#Region "Visible"

        ''' <summary>
        ''' パネルの表示
        ''' </summary>
        '''<param name="objControl">対象コントロール</param>
        '''<param name="enmType">コントロールタイプ</param>
        ''' <remarks>
        ''' <para>Histroy:  2011/08/09 Create</para>
        ''' </remarks>
        Public Shared Sub VisibleTargetPanel(ByVal objControl As Control, ByVal enmType As TypeAdminSetting)

            ' No control is made visible for any type.
            Dim objRunSetting As MfpRunSetting = GetControlType(objControl)

            Select Case enmType

            End Select

            objRunSetting = Nothing

        End Sub

#End Region

#Region "Convert GUI To Object"

        ''' <summary>
        ''' 変換GUI To Object
        ''' </summary>
        '''<param name="objControl">対象コントロール</param>
        '''<param name="objDeviceAdminSetting">CDeviceAdminSettingクラス</param>
        ''' <remarks>
        ''' <para>Histroy:  2011/08/09 Create</para>
        ''' </remarks>
        Public Shared Sub GUIToObject(ByVal objControl As Control, ByRef objDeviceAdminSetting As CDeviceAdminSetting)
            ' Saving is delegated to MfpRunSetting.GUIToObject. The ByRef parameter passes on
            ' whatever that call leaves in the caller's reference.
            GetControlType(objControl).GUIToObject(objDeviceAdminSetting)
        End Sub

#End Region

#Region "Others"

        ''' <summary>
        ''' コントロールの初期化処理
        ''' </summary>
        ''' <param name="objControl">コントロール</param>
        ''' <param name="objParameterInfo">OpenApiから取得した項目情報</param>
        ''' <remarks>
        ''' <para>Histroy:  2011/08/09 Create</para>
        ''' </remarks>
        Public Shared Sub InitControl(ByVal objControl As Control, ByVal objParameterInfo As CParameterInfo)

            ' No inputs are set up, and objParameterInfo is not read. The cast only checks the
            ' control type.
            Dim objRunSetting As MfpRunSetting = GetControlType(objControl)

            objRunSetting = Nothing

        End Sub

        ''' <summary>
        ''' ネットワーク項目定義の取得
        ''' </summary>
        ''' <param name="enmType">タイプ</param>
        ''' <returns>定義情報</returns>
        ''' <remarks>
        ''' <para>Histroy:  2011/08/09 Create</para>
        ''' </remarks>
        Private Shared Function GetDefineItem(ByVal enmType As TypeAdminSetting) As Define.Objects.Defines.Parameter.CDefineItem

            ' Every type returns Nothing, so the result cannot be used as a definition.
            Select Case enmType

            End Select

            Return Nothing
        End Function

#End Region

    End Class

End Namespace
