' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject): the shared enums of
' Device.Common.CEnumDefine. Partial: other stand-in files may add enums used only by their own area.
Namespace DRADEVIO.bt.psa.v2.DataObject.Device.Common
    Partial Public Class CEnumDefine

        ' Edit state of a data item. The plug-in's files name one state in several ways; each line
        ' below names the members of one state, and they share one value.
        Public Enum EEditFlag
            ' An empty slot, nothing registered: None, Nothing, NoEntry, NO_ENTRY, Unregistered, R, UndoEntry.
            None = 0
            [Nothing] = None
            NoEntry = None
            NO_ENTRY = None
            Unregistered = None
            R = None
            UndoEntry = None
            ' Registered and unchanged (as read from the device or file): Setting, Save, Cover, Read, Registered,
            ' Exist, Original, Default, Non, NoModify, NoChange, NoEdit, NotEdit, UnChanged, notFoundError, E.
            Setting
            Save = Setting
            Cover = Setting
            [Read] = Setting
            Registered = Setting
            [Exist] = Setting
            [Original] = Setting
            [Default] = Setting
            Non = Setting
            NoModify = Setting
            NoChange = Setting
            NoEdit = Setting
            NotEdit = Setting
            UnChanged = Setting
            notFoundError = Setting
            E = Setting
            ' Added here: Add, Append, Edited, NewModify, NORMAL, A, Entry.
            Add
            Append = Add
            Edited = Add
            NewModify = Add
            NORMAL = Add
            A = Add
            [Entry] = Add
            ' Changed here: Update, Edit, Modify, Modified, Updated, IsChanged, Changed, Change, M.
            EDIT
            [Update] = EDIT
            Modify = [Update]
            Modified = [Update]
            Updated = [Update]
            IsChanged = [Update]
            Changed = [Update]
            [Change] = [Update]
            M = [Update]
            ' Marked for deletion: Delete, Deleted, D.
            [Delete]
            Deleted = [Delete]
            D = [Delete]
            ' In error: Error, IsError, EditError, existErrorCurrentPane.
            [ERROR]
            IsError = [ERROR]
            EditError = [ERROR]
            existErrorCurrentPane = [ERROR]
            ' Same as another entry: Duplicate, DuplicateError.
            DUPLICATE
            DuplicateError = DUPLICATE
            AD
            AddDelete
            ALL
            ALLERROR
            AM
            DeleteAdd
            DeleteEdit
            [Empty]
            Error_Original
            ErrorAddNewSetting
            ErrorImport
            ErrorSetting
            [Failure]
            [Insert]
            Invalid
            NotOverWrite
            NotSupport
            Removed
            RemoveOrdersBy1stImport
            Reserve
            UndoDelete
            UndoModify
            [Unknown]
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
            Smb
            Box
            NetWareBox
            UniversalSend
            PROGRAM_SCAN
            PROGRAM_FAX
            PredefinedGroup = GroupAbbr
            ' A file server destination: Ftp, FtpServer (FTP); Smb, Server (SMB).
            FtpServer = Ftp
            Server = Smb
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
