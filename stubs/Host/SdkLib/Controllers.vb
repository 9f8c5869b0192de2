' Stand-in for the device SDK's public interface (DRADEVIO.bt.psa.v2.SdkLib.PublicInterface): the load,
' write and admin-check controllers the plug-in calls, working on the simulated MFP. Progress goes to
' the parent window's OnNextProgress (percent 0-100), as the device view expects.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.CEnumDefine
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.SdkLib.ComSequence

Namespace DRADEVIO.bt.psa.v2.SdkLib.PublicInterface

    ''' <summary>What the controllers share: the device, its management info and the outcome.</summary>
    Public MustInherit Class CControllerBase
        Inherits CSdkSequence

        Protected m_Parent As Form

        Protected Sub New(ByVal logFolder As String, ByVal dataFolder As String, ByVal cryptoKey As String, ByVal info As CDeviceManagementInfo, ByVal parent As Form)
            MyBase.New(logFolder, dataFolder)
            DeviceManagementInfo = info
            m_Parent = parent
        End Sub

        Public Property DeviceManagementInfo As CDeviceManagementInfo
        Public Property Device As CDevice
        Public Property LoadResult As Boolean

        Public Sub Execute()
            NotifyParent(m_Parent, 10)
            Try
                LoadResult = Open(DeviceManagementInfo) AndAlso Run()
            Catch ex As Exception
                ' Data the device cannot take.
                LoadResult = Fail(ESDKLIBERROR.ComSequenceFormatError, SDK_ERR.ACCESS_FAILED)
            Finally
                DisConnect()
            End Try
            If LoadResult Then NotifyParent(m_Parent, 100)
        End Sub

        ''' <summary>The work done once connected and logged in.</summary>
        Protected MustOverride Function Run() As Boolean

        ''' <summary>The device as read now: identity from the management info, settings in DeviceDataB02.</summary>
        Protected Function LoadDevice(ByVal target As CDevice) As Boolean
            Dim data As CDeviceData = ReadDevice()
            If data Is Nothing Then Return False
            With DeviceManagementInfo
                target.HostAddress = .HostAddress
                target.MacAddress = .MacAddress
                target.SysName = .SysName
                target.SysObjectId = .SysObjectId
                target.ModelName = .ModelName
                target.FWVersion = .FWVersion
            End With
            target.DeviceDataB02 = data
            Device = target
            Return True
        End Function

        Protected Sub StampAccess(ByVal written As Boolean)
            For Each config As CLoadConfig In DeviceManagementInfo.LoadConfigList
                If If(written, config.DoWrite, config.DoLoad) Then config.LastAccessDate = Now
            Next
        End Sub
    End Class

    ''' <summary>Reads the device's settings (the simulated device answers with all of them, so the admin/address/reload flags change nothing).</summary>
    Public Class CLoadController
        Inherits CControllerBase

        Public Sub New(ByVal logFolder As String, ByVal dataFolder As String, ByVal cryptoKey As String, ByVal info As CDeviceManagementInfo, ByVal parent As Form, ByVal loadAdmin As Boolean, ByVal loadAddress As Boolean, ByVal reload As Boolean)
            MyBase.New(logFolder, dataFolder, cryptoKey, info, parent)
        End Sub

        Protected Overrides Function Run() As Boolean
            NotifyParent(m_Parent, 40)
            If Not LoadDevice(New CDevice) Then Return False
            StampAccess(False)
            Return True
        End Function
    End Class

    ''' <summary>Writes the working data (DeviceData) of the functions set to be written; Device then holds what the device keeps, in DeviceDataB02.</summary>
    Public Class CWriteController
        Inherits CControllerBase

        Private ReadOnly m_CreateUserBoxAuto As Boolean

        Public Sub New(ByVal logFolder As String, ByVal dataFolder As String, ByVal cryptoKey As String, ByVal device As CDevice, ByVal info As CDeviceManagementInfo, ByVal createUserBoxAuto As Boolean, ByVal parent As Form)
            MyBase.New(logFolder, dataFolder, cryptoKey, info, parent)
            Me.Device = device
            m_CreateUserBoxAuto = createUserBoxAuto
        End Sub

        Protected Overrides Function Run() As Boolean
            Dim stored As CDeviceData = ReadDevice()
            If stored Is Nothing Then Return False
            NotifyParent(m_Parent, 40)
            Dim written As CDeviceData = Device.DeviceData.Copy()
            If DoWrite(EFunction.Admin) Then stored.DeviceAdminSetting = written.DeviceAdminSetting
            If DoWrite(EFunction.Address) Then stored.Address = written.Address
            If DoWrite(EFunction.Authentication) Then
                If m_CreateUserBoxAuto AndAlso Not written.Authentication.AuthSetting.AuthMode.IsAuthTypeServer Then CreateUserBoxes(written)
                stored.Authentication = written.Authentication
                stored.DeviceBox = written.DeviceBox
            End If
            SettleEdits(stored)
            NotifyParent(m_Parent, 70)
            If Not WriteDevice(stored) Then Return False
            StampAccess(True)
            Return LoadDevice(Device)
        End Function

        Private Function DoWrite(ByVal functionKind As EFunction) As Boolean
            Dim config As CLoadConfig = DeviceManagementInfo.LoadConfigList.ItemByFunction(functionKind)
            Return config Is Nothing OrElse config.DoWrite
        End Function

        ''' <summary>A private box for each user being added, named after the number the user gets once deleted users are gone.</summary>
        Private Shared Sub CreateUserBoxes(ByVal data As CDeviceData)
            Dim boxes As Box.CUserBoxList = data.DeviceBox.UserBoxList
            Dim number As Integer = 0
            For Each user As UserAuth.CUserInfo In data.Authentication.UserCollection
                If user.EditFlag = Common.CEnumDefine.EEditFlag.Delete Then Continue For
                number += 1
                If user.EditFlag <> Common.CEnumDefine.EEditFlag.Add Then Continue For
                Dim id As Integer = 0
                For Each existing As Box.CBoxInfo In boxes
                    id = Math.Max(id, CInt(Val(existing.BoxID)))
                Next
                Dim newBox As New Box.CBoxInfo
                newBox.BoxID = (id + 1).ToString()
                newBox.ComInf.BoxName = number.ToString()
                newBox.CreateInf.UserName = user.AuthUserSetting.UserName
                newBox.ComInf.BoxAttribute.Attribute = "Private"
                boxes.Add(newBox)
            Next
        End Sub
    End Class

    ''' <summary>Checks the admin password against the device; on success Device holds the device's settings.</summary>
    Public Class CConfirmAdminController
        Inherits CControllerBase

        Public Sub New(ByVal logFolder As String, ByVal dataFolder As String, ByVal cryptoKey As String, ByVal info As CDeviceManagementInfo)
            MyBase.New(logFolder, dataFolder, cryptoKey, info, Nothing)
        End Sub

        Protected Overrides Function Run() As Boolean
            Return LoadDevice(New CDevice)
        End Function
    End Class
End Namespace
