' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject): the shared enums of
' Device.Common.CEnumDefine. Partial: other stand-in files may add enums used only by their own area.
Namespace DRADEVIO.bt.psa.v2.DataObject.Device.Common
    Partial Public Class CEnumDefine

        ' Edit state of a data item (None = 0 = a new, unedited item).
        Public Enum EEditFlag
            None = 0
            [Nothing] = 0
            A
            AD
            Add
            AddDelete
            ALL
            ALLERROR
            AM
            Append
            [Change]
            Changed
            Cover
            D
            [Default]
            [Delete]
            DeleteAdd
            Deleted
            DeleteEdit
            DUPLICATE
            DuplicateError
            E
            EDIT
            Edited
            EditError
            [Empty]
            [Entry]
            [ERROR]
            Error_Original
            ErrorAddNewSetting
            ErrorImport
            ErrorSetting
            [Exist]
            existErrorCurrentPane
            [Failure]
            [Insert]
            Invalid
            IsChanged
            IsError
            M
            Modified
            Modify
            NewModify
            NO_ENTRY
            NoChange
            NoEdit
            NoEntry
            NoModify
            Non
            NORMAL
            NotEdit
            notFoundError
            NotOverWrite
            NotSupport
            [Original]
            R
            [Read]
            Registered
            Removed
            RemoveOrdersBy1stImport
            Reserve
            [Save]
            Setting
            UnChanged
            UndoDelete
            UndoEntry
            UndoModify
            [Unknown]
            Unregistered
            [Update]
            Updated
            [Warning]
            [Write]
        End Enum

        Public Enum SendGroupType
            Universal
            Scan
            Fax
            Multi
            Full
            Light
            A
            L
            FUNCTION_FAX
            GROUP_FAX
            ' Mail and file transfer are sent from the scan group of a program key.
            Mail = Scan
            FileTransfer = Scan
        End Enum

        Public Enum SendModeType
            None
            Abbr
            GroupAbbr
            ProgramKey
            Email
            Fax
            Ifax
            INTERNET_FAX = Ifax
            Ftp
            FtpServer
            Smb
            Box
            NetWareBox
            Server
            UniversalSend
            PROGRAM_SCAN
            PROGRAM_FAX
            PredefinedGroup = GroupAbbr
        End Enum

        ' Unit of lengths shown and entered (metric, decimal inch, fractional inch).
        Public Enum UnitType
            Metric
            MET = Metric
            unit_metric = Metric
            Inch
            Float = Inch
            unit_inch_decimal = Inch
            InchFraction
            Fraction = InchFraction
            unit_inch_fraction = InchFraction
        End Enum

        ' What a numeric size entry is for (its ranges differ).
        Public Enum NumericType
            Areas
            Center
            Threshold
            FeedDimension
            ImageDimension
            PaperSize
        End Enum

        Public Enum MarketAreaType
            Other
            Japan
            JPN = Japan
            EUR
        End Enum

        Public Enum FoolsCapType
            None
            Double8_1_2X11
            Double8_1_2X13
            Double8_1_2X13_1_4
            Double8X13
            Double8X10_1_2
            Double215X330
        End Enum
    End Class
End Namespace
