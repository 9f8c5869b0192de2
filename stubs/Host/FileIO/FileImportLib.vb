' Stand-in for the host application's file import library (DRADEVIO.bt.psa.v2.Library.FileImportLib): takes a
' request (what to import, how many rows, which entries exist), asks the user for a CSV / tab-text file
' and returns the imported entries as a device's data.
Imports System.IO
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Lib.ImportData
Imports DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed

Namespace DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed
    Public Enum EStatus
        COMPLETE
        CANCELED
        FAILED
        FAILED_FILE_EMPTY
        FAILED_FILE_DATA_NOTHING
        FAILED_FILE_FORMAT
        FAILED_FILE_SELECT
        FAILED_FILE_USING
        FAILED_FILE_UNMATCH_PASSWORD
    End Enum
    ''' <summary>SELECT_LIST: at most the list's empty rows; EMPTY_LIST: at most LimitMaxRowCount rows.</summary>
    Public Enum ELimit
        SELECT_LIST
        EMPTY_LIST
    End Enum
    Public Enum ELimitListSelect
        Start_Row
        Select_Row
    End Enum
    Public Enum EImportItem
        Abbr
        Track
        User
    End Enum
    Public Enum EFileClass
        CSV
        BIN
    End Enum
End Namespace

Namespace DRADEVIO.bt.psa.v2.Library.FileImportLib.Data.Info.Parameter
    Public Class CCommonSetting
        Inherits CCommonSettingBase
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.Library.FileImportLib.Data
    Public Class CRequest
        Public Property CommonSetting As New Info.Parameter.CCommonSetting
        Public Property ImportLimitSetting As New CImportLimitSetting(Of Constant.Fixed.ELimit)
        Public Property ImportItem As Constant.Fixed.EImportItem
        Public Property AbbrRequestItems As New CAbbrRequestItems
        Public Property TrackRequestItems As New CTrackRequestItems
        Public Property UserRequestItems As New CUserRequestItems
    End Class

    Public Class CResult
        Public Property Status As Constant.Fixed.EStatus = Constant.Fixed.EStatus.FAILED
        Public Property LimitListSelect As Constant.Fixed.ELimitListSelect
        Public Property DataObject As New CDevice
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.Library.FileImportLib
    ''' <summary>Imports a CSV or tab-text file chosen by the user.</summary>
    Public Class CFileImportController
        Public Property Request As New Data.CRequest
        Public Property Result As New Data.CResult

        Public Sub Execute()
            Using dlg As New OpenFileDialog With {.Filter = "Text / CSV (*.txt;*.csv)|*.txt;*.csv|*.*|*.*"}
                If dlg.ShowDialog(Request.CommonSetting.ParentForm) <> DialogResult.OK Then
                    Result = New Data.CResult With {.Status = EStatus.CANCELED}
                Else
                    ImportFile(dlg.FileName)
                End If
            End Using
        End Sub

        ''' <summary>Reads the file into Result (its Status tells why nothing was imported).</summary>
        Public Sub ImportFile(ByVal path As String)
            Result = New Data.CResult
            Dim text As String
            Try
                text = File.ReadAllText(path, System.Text.Encoding.Default)
            Catch ex As FileNotFoundException
                Result.Status = EStatus.FAILED_FILE_SELECT : Return
            Catch ex As IOException
                Result.Status = EStatus.FAILED_FILE_USING : Return
            End Try
            If text.Trim() = "" Then Result.Status = EStatus.FAILED_FILE_EMPTY : Return
            Dim rows As List(Of String()) = DRADEVIO.bt.psa.v2.Lib.CsvParser.CCsvParser.Parse(text)
            Dim max As Integer = If(Request.ImportLimitSetting.Limit = ELimit.SELECT_LIST, Request.ImportLimitSetting.ListStartRowCount, Request.ImportLimitSetting.LimitMaxRowCount)
            Try
                Select Case Request.ImportItem
                    Case EImportItem.Abbr : Result.DataObject = CImportData.ToDevice(rows, Request.AbbrRequestItems, Nothing, Nothing, max)
                    Case EImportItem.Track : Result.DataObject = CImportData.ToDevice(rows, Nothing, Request.TrackRequestItems, Nothing, max)
                    Case Else : Result.DataObject = CImportData.ToDevice(rows, Nothing, Nothing, Request.UserRequestItems, max)
                End Select
            Catch ex As FormatException
                Result.Status = EStatus.FAILED_FILE_FORMAT : Return
            End Try
            With Result.DataObject.DeviceData
                Dim imported As Integer = .Address.AbbrCollection.Count + .Authentication.TrackCollection.Count + .Authentication.UserCollection.Count
                Result.Status = If(imported = 0, EStatus.FAILED_FILE_DATA_NOTHING, EStatus.COMPLETE)
            End With
            Result.LimitListSelect = ELimitListSelect.Start_Row
        End Sub
    End Class
End Namespace
