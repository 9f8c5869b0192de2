' Stand-in for the device SDK's dialog (DRADEVIO.bt.psa.v2.SdkLib.Gui): asks for a device's address and
' admin password, e.g. when a login was refused; DeviceManagementInfoData holds the edited copy.
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

Namespace DRADEVIO.bt.psa.v2.SdkLib.Gui
    Public Class FCommunicationSetting
        Inherits Form

        Private ReadOnly txtHost As New TextBox With {.Left = 120, .Top = 12, .Width = 180}
        Private ReadOnly txtPassword As New TextBox With {.Left = 120, .Top = 42, .Width = 180, .UseSystemPasswordChar = True}
        Private m_Info As New CDeviceManagementInfo

        Public Sub New()
            Text = "Communication setting"
            FormBorderStyle = FormBorderStyle.FixedDialog
            ClientSize = New Size(320, 110)
            Dim ok As New Button With {.Text = "OK", .Left = 140, .Top = 75, .DialogResult = DialogResult.OK}
            Dim cancel As New Button With {.Text = "Cancel", .Left = 225, .Top = 75, .DialogResult = DialogResult.Cancel}
            Controls.AddRange(New Control() {New Label With {.Text = "Device address", .Left = 10, .Top = 15, .Width = 105}, txtHost,
                                             New Label With {.Text = "Admin password", .Left = 10, .Top = 45, .Width = 105}, txtPassword, ok, cancel})
            AcceptButton = ok
            CancelButton = cancel
        End Sub

        Public Property DeviceManagementInfoData As CDeviceManagementInfo
            Get
                m_Info.HostAddress = txtHost.Text.Trim()
                m_Info.AdminInfo.Password = txtPassword.Text
                Return m_Info
            End Get
            Set(ByVal value As CDeviceManagementInfo)
                m_Info = value.Copy()
                txtHost.Text = m_Info.HostAddress
                txtPassword.Text = m_Info.AdminInfo.Password
            End Set
        End Property
    End Class
End Namespace
