' A confirmation dialog that shows the group, registered name and host address of a
' device-management record supplied by the caller and reports whether the user chose to load or
' cancel.
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine

Namespace GUI.Main
Public Class FLoadConfirm

#Region "メンバー変数"
    ''共通情報を受け渡すためのメンバー変数
    Dim m_DeviceManagementInfo As DeviceManagement.CDeviceManagementInfo
#End Region

#Region "プロパティ"
    ''情報を渡すためのプロパティ
    Public Property ManagementInfo() As DeviceManagement.CDeviceManagementInfo
        Get
            ' Both accessors go through Copy rather than handing over the stored field or the
            ' incoming value itself.
            Return m_DeviceManagementInfo.Copy
        End Get
        Set(ByVal value As DeviceManagement.CDeviceManagementInfo)
            m_DeviceManagementInfo = value.Copy
        End Set
    End Property
#End Region

#Region "初期化"
    Public Sub New(ByVal _HelpFolderPath As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        myInit(_HelpFolderPath)

    End Sub

    Private Sub myInit(ByVal _HelpFolderPath As String)

        ' The load and cancel buttons, tooltip, help provider and help folder path from the
        ' constructor are handed to the shared form styling.
        Library.CFormUtility.SetFormStyle(Me, Library.CFormUtility.FormSizeType.Size_480_360, btnLoad_Acs, btnCancel, Nothing, ToolTip1, HelpProvider1, _HelpFolderPath, True, False, True)

    End Sub
#End Region

#Region "画面表示"
    ''' <summary>
    ''' ManagementInfo must be set before the form loads, because this reads the stored record's
    ''' fields directly.
    ''' </summary>
    Private Sub updateDisplay()

        With Me.m_DeviceManagementInfo

            Me.lblGroup.Text = .GroupName
            Me.lblRegistname.Text = .RegisterName
            Me.lblMfpAddress.Text = .HostAddress

        End With


    End Sub
#End Region

#Region "ロードイベント"

    Private Sub LoadConfirm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.updateDisplay()
    End Sub

#End Region

    Private Sub btnLoad_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad_Acs.Click

        ' Setting DialogResult on a modal form closes it and returns OK from ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        ' Shows help through the help provider set up in myInit.
        GsLpPh20Plugin.Library.CFormUtility.DoShowHelp(Me, Me.HelpProvider1)
    End Sub
End Class
End Namespace
