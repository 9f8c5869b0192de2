' Models SMB printer entries for the Windows network settings. CSmbPrinter pairs an index item
' with a name item, and CSmbPrinterList pairs an ArraySize item with one CSmbPrinter. The
' constructors fill every field, and the list's Copy and Equals hand the printer part on to
' CSmbPrinter.Copy and CSmbPrinter.Equals.
Option Explicit On

Imports System
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter


Namespace Define.Objects.DeviceInfoDetail.Parameter.WindowsNetwork

    'WindowsNetwork[SMB Printer] smbPrinter object
    Public Class CSmbPrinter
        Private myIndex As CDefineItem
        Public Property Index() As CDefineItem
            Set(value As CDefineItem)
                myIndex = value
            End Set
            Get
                Return myIndex
            End Get
        End Property
        Private myName As CDefineItem
        Public Property Name() As CDefineItem
            Set(value As CDefineItem)
                myName = value
            End Set
            Get
                Return myName
            End Get
        End Property

        ''' <summary>
        ''' Both items start non-Nothing so that Copy and Equals can call into them.
        ''' </summary>
        Public Sub New()
            myIndex = New CDefineItem
            myName = New CDefineItem
        End Sub

        ''' <summary>
        ''' Index and Name are assigned to the new printer as they are, without a Copy call.
        ''' </summary>
        Public Function Copy() As CSmbPrinter
            Dim dstInfo As CSmbPrinter = New CSmbPrinter
            With dstInfo
                .Index = Me.Index
                .Name = Me.Name
            End With
            Return dstInfo
        End Function

        ''' <summary>
        ''' Index is compared before Name, and the first mismatch returns False; a Nothing argument
        ''' throws on the first property read.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CSmbPrinter) As Boolean
            With objInfo
                If Not Me.Index.Equals(.Index) Then : Return False : End If
                If Not Me.Name.Equals(.Name) Then : Return False : End If
            End With

            Return True
        End Function

    End Class

    'WindowsNetwork[SMB Printer] smbPrinterList object
    Public Class CSmbPrinterList
        Private myArraySize As CDefineItem
        Public Property ArraySize() As CDefineItem
            Set(value As CDefineItem)
                myArraySize = value
            End Set
            Get
                Return myArraySize
            End Get
        End Property
        ''' <summary>
        ''' One CSmbPrinter object, not a collection; nothing here relates it to ArraySize.
        ''' </summary>
        Private mySmbPrinter As CSmbPrinter
        Public Property SmbPrinter() As CSmbPrinter
            Set(value As CSmbPrinter)
                mySmbPrinter = value
            End Set
            Get
                Return mySmbPrinter
            End Get
        End Property

        Public Sub New()
            myArraySize = New CDefineItem
            mySmbPrinter = New CSmbPrinter
        End Sub

        ''' <summary>
        ''' ArraySize is assigned as it is, but SmbPrinter is rebuilt by CSmbPrinter.Copy, so the
        ''' two lists never share a CSmbPrinter object.
        ''' </summary>
        Public Function Copy() As CSmbPrinterList
            Dim dstInfo As CSmbPrinterList = New CSmbPrinterList
            With dstInfo
                .ArraySize = Me.ArraySize
                .SmbPrinter = Me.SmbPrinter.Copy()

            End With
            Return dstInfo
        End Function

        ''' <summary>
        ''' ArraySize must match before the printer is compared with CSmbPrinter.Equals.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CSmbPrinterList) As Boolean
            With objInfo
                If Not Me.ArraySize.Equals(.ArraySize) Then : Return False : End If
                If Not Me.SmbPrinter.Equals(.SmbPrinter) Then : Return False : End If
            End With

            Return True
        End Function
    End Class

End Namespace
