' Stand-in for the host application's backup library (DRADEVIO.bt.psa.v2.Backup): a backup container
' (file header + one entry per MFP with its management info and device data) and the factory that
' builds it and writes/reads it as a file encrypted with a key (AES, key derived by Rfc2898DeriveBytes).
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Cryptography
Imports DRADEVIO.bt.psa.v2.Backup.MfpData
Imports DRADEVIO.bt.psa.v2.Backup.MfpData.DeviceManagement

Namespace DRADEVIO.bt.psa.v2.Backup

    Public Class CBackupConst
        ''' <summary>What the backup was taken for (super restore shows it); None for a plain local/cache file.</summary>
        Public Enum EFunctionType
            None = 0
            ChangeMode = 1
            CHG_MODE = ChangeMode
            ChangeCounter = 2
            CHG_COUNTER = ChangeCounter
        End Enum
    End Class

    <Serializable()>
    Public Class CFileHeader
        Public Property FileFormatVersion As String = "2.0"
        Public Property FunctionType As CBackupConst.EFunctionType
        Public Property BackupUser As String = ""
        Public Property BackupDate As Date
    End Class

    <Serializable()>
    Public Class CCommonBackupContainer
        Public Property FileHeader As New CFileHeader
        Public Property MfpDataList As New List(Of CMfpData)
    End Class

    Public Class CBackupDataFactory
        Private Const SaltSize As Integer = 16

        ''' <summary>A container holding the device (as given) for the device described by info.</summary>
        Public Shared Function CreateBackupContainer(ByVal info As CBackupDeviceManagementInfo, ByVal device As DataObject.CDevice) As CCommonBackupContainer
            Dim container As New CCommonBackupContainer
            container.FileHeader.BackupUser = Environment.UserName
            container.FileHeader.BackupDate = Now
            container.MfpDataList.Add(New CMfpData With {.DeviceManagementInfo = info, .IntegratedMfpData = New CIntegratedMfpData With {.Device = device}})
            Return container
        End Function

        ''' <summary>A cache container (a wizard's, after its write): the device's image (DeviceDataB02) with the authentication as written (in DeviceData), held in all three data sets as a local file holds them.</summary>
        Public Shared Function CreateCacheContainer(ByVal info As CBackupDeviceManagementInfo, ByVal device As DataObject.CDevice) As CCommonBackupContainer
            If device Is Nothing OrElse device.DeviceDataB02 Is Nothing Then Return Nothing
            device.DeviceDataB02.Authentication = device.DeviceData.Authentication.Copy()
            device.DeviceData = device.DeviceDataB02.Copy()
            device.DeviceDataB01 = device.DeviceDataB02.Copy()
            Return CreateBackupContainer(info, device)
        End Function

        ''' <summary>Writes the container to the file, encrypted with the key; False when it cannot be written.</summary>
        Public Shared Function SaveWithCryptoTo(ByVal container As CCommonBackupContainer, ByVal fileName As String, ByVal cryptoKey As String) As Boolean
            Try
                Dim salt(SaltSize - 1) As Byte
                Using rng As New RNGCryptoServiceProvider()
                    rng.GetBytes(salt)
                End Using
                Using aes As Aes = CreateAes(cryptoKey, salt), file As FileStream = System.IO.File.Create(fileName)
                    file.Write(salt, 0, salt.Length)
                    file.Write(aes.IV, 0, aes.IV.Length)
                    Using crypto As New CryptoStream(file, aes.CreateEncryptor(), CryptoStreamMode.Write)
                        Call New BinaryFormatter().Serialize(crypto, container)
                    End Using
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>Reads a file written by SaveWithCryptoTo; Nothing when it is missing, broken or the key is wrong.</summary>
        Public Shared Function LoadFromFileWithCrypto(ByVal fileName As String, ByVal cryptoKey As String) As CCommonBackupContainer
            Try
                Using file As FileStream = System.IO.File.OpenRead(fileName)
                    Dim salt(SaltSize - 1) As Byte, iv(15) As Byte
                    If file.Read(salt, 0, salt.Length) <> salt.Length OrElse file.Read(iv, 0, iv.Length) <> iv.Length Then Return Nothing
                    Using aes As Aes = CreateAes(cryptoKey, salt)
                        aes.IV = iv
                        Using crypto As New CryptoStream(file, aes.CreateDecryptor(), CryptoStreamMode.Read)
                            Return HandOut(TryCast(New BinaryFormatter().Deserialize(crypto), CCommonBackupContainer))
                        End Using
                    End Using
                End Using
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' The address books as a loaded file gives them: free slots None; named entries registered (Setting), or, in
        ''' a file holding only a device's image (an export, no working data), entries to write to the device (Update).
        ''' </summary>
        Private Shared Function HandOut(ByVal container As CCommonBackupContainer) As CCommonBackupContainer
            If container Is Nothing Then Return Nothing
            For Each mfp As CMfpData In container.MfpDataList
                Dim device As DataObject.CDevice = If(mfp.IntegratedMfpData Is Nothing, Nothing, mfp.IntegratedMfpData.Device)
                If device Is Nothing Then Continue For
                Dim named As DataObject.Device.Common.CEnumDefine.EEditFlag = If(device.DeviceData Is Nothing, DataObject.Device.Common.CEnumDefine.EEditFlag.Update, DataObject.Device.Common.CEnumDefine.EEditFlag.Setting)
                For Each data As DataObject.Device.CDeviceData In {device.DeviceData, device.DeviceDataB01, device.DeviceDataB02}
                    If data IsNot Nothing Then data.Address.HandOut(named)
                Next
            Next
            Return container
        End Function

        Private Shared Function CreateAes(ByVal cryptoKey As String, ByVal salt As Byte()) As Aes
            Dim aes As Aes = Aes.Create()
            Using derive As New Rfc2898DeriveBytes(If(cryptoKey, ""), salt, 10000)
                aes.Key = derive.GetBytes(32)
            End Using
            Return aes
        End Function
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.Backup.MfpData
    ''' <summary>One MFP in a backup: its management info and its device data.</summary>
    <Serializable()>
    Public Class CMfpData
        Public Property DeviceManagementInfo As DeviceManagement.CBackupDeviceManagementInfo
        Public Property IntegratedMfpData As CIntegratedMfpData
    End Class

    <Serializable()>
    Public Class CIntegratedMfpData
        Public Property Device As DataObject.CDevice
    End Class
End Namespace
