' Stand-in (not the real product): the data store of the stand-in servers. A plain System.Data
' DataSet kept as "<data folder>/store.xml" (TELTANORGlobal.DataFolder: %LORRALIN_DATA%, else the
' command-line pair DATA, else "data" beside the program). A missing store file is copied from the
' seed "<program folder>/seed/store.xml" (stubs/data/store.xml).
'
' Every column is a String. Value formats: districts "01", years two digits "27", dates CCYYMMDD
' (blank = none), times HHMMSS, amounts plain decimal text ("-125.50"), transfer numbers "000123",
' warrant numbers "00012345", account classes in stored (ClipText) form.
' Column names are this stand-in's own choice where the real servers' names are not known:
' USER_SETTING.Section/Key, MENU_NODE.Module/Seq (menu module and order), NOTE.Seq/Text/UserName/
' NoteDate, BALANCE_LOG, JOB, ATTACHMENT and REPORT_PRESET columns. WARRANT.Net is also the warrant
' amount. GL_DETAIL/GL_CONTROL.Seq is the line order (TransSeq); their Code is the header's Code.
' DISTRICT.AcctMask: "#" = one account character, any other character is a literal separator;
' FundStart/ObjectStart are 1-based positions in the stored account class.
Imports System.IO

Namespace StandIn

    Public Module Store

        Friend ReadOnly Schema As String() = {
            "USERS: UserName, DiNo, YrNo, Site",
            "FISCAL_YEAR: Fy, FyBegin, FyEnd, AppDate",
            "DISTRICT: No, YrNo, Name, AcctTitle, ActbalFlag, AcctMask, FundStart, FundLength, ObjectStart, ObjectLength, FyBegin, FyEnd",
            "MENU_NODE: Module, Seq, RecordType, MasterFileId, Description, Version, Category1, Category2, Category3, CategoryRfu, ModuleTaskFlag, ModuleTaskName, AccessFlag, TransferCode",
            "PROGRAM_OPTION: District, Program, Data",
            "CSSF_OPTION: GlBeg, GlEnd, BenBeg, BenEnd",
            "USER_SECURITY: UserName, Id, Data",
            "MODULE_SECURITY: UserName, App, Module, Flag",
            "USER_SETTING: UserName, App, Program, Section, Key, Value",
            "REPORT_PRESET: UserName, System, Program, Key1, Key2, Tag, Value",
            "GL_HEADER: RefDist, RefYear, TransCode, No, Dist, Year, Code, Desc, DateStamp, AppDate, AppOprId, AppTime, AuditDate, AuditId, AuditTime, WarrantNo, MergedInto",
            "GL_DETAIL: RefDist, RefYear, TransCode, No, Seq, DiNo, YrNo, AcctClass, Amount, Desc, ArFlag, MiscFlag",
            "GL_CONTROL: RefDist, RefYear, TransCode, No, Seq, DiNo, YrNo, AcctClass, Amount, Desc, ArFlag, MiscFlag",
            "ACCOUNT: District, Year, AcctClass, Description, Active",
            "PSEUDO_CODE: District, Year, Code, AcctClass",
            "FUND_OFFSET: District, Year, Fund, AcctClass",
            "ACCOUNT_BALANCE: District, Year, AcctClass, Amount",
            "BALANCE_LOG: District, Year, AcctClass, Amount, RefType, RefNo, TransType, PostDate",
            "ODOMETER: District, Year, Code, LastNo, Enabled",
            "NOTE: District, Year, Type, RefNo, Seq, Text, UserName, NoteDate",
            "EMPLOYEE: District, Ssn, ExtRef, LastName, FirstName, MiddleName, PreferredName, HistLastName, HistFirstName, HistMiddleName, EmpType, TermFlag, TermDate, TermReason, Gender, WorkLocation, WorkArea, WorkNumber, WorkExt, BargainingUnit, ReportCode, LeaveGroup, SeidFlag, Seid, OkRehire, OkPay",
            "WARRANT: District, Year, WarrantNo, Ssn, Name, Source, Status, DatePaid, PeriodEnd, Gross, Fit, Sit, Sdi, Vd, Sb, Fica, Medi, Retire, Eic, Tsa, Net, Comment, Footer",
            "WARRANT_PAYLINE: District, Year, WarrantNo, Seq, PositionNo, Rate, Units, RateType, Pu, Gross, PayType, Sdp, PayBeg, PayEnd, RetBase, RetCodes, PaySched, Sui, Ben, DateStart, DateEnd, UserField, ContractPay, ContractCtrl, AdjGross, PlTotal",
            "WARRANT_PAYLINE_ACCOUNT: District, Year, WarrantNo, PlSeq, AcctSeq, AcctClass, Amount",
            "WARRANT_HISTORY: District, Year, WarrantNo, Line, Text",
            "JOB: JobNo, Report, Request, UserName, Submitted, Status, Output, Script",
            "ATTACHMENT: DocType, District, Year, RefNo, Idx, DocTypeCode, Description, FileName"}

        Private _data As DataSet

        ''' <summary>The folder holding store.xml: the framework's data folder (%LORRALIN_DATA%, else the
        ''' command-line pair DATA, else "data" beside the program).</summary>
        Public Function DataFolder() As String
            Return TELTANORSystem.TELTANORNetBase.TELTANORGlobal.DataFolder
        End Function

        Public Function StoreFile() As String
            Return Path.Combine(DataFolder(), "store.xml")
        End Function

        Public Function SeedFile() As String
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "seed", "store.xml")
        End Function

        ''' <summary>The store, read on first use (from the seed when there is no store file yet).</summary>
        Public ReadOnly Property Data As DataSet
            Get
                If _data Is Nothing Then
                    If Not File.Exists(StoreFile()) Then CopySeed()
                    Dim ds As New DataSet("store")
                    For Each spec As String In Schema
                        Dim parts As String() = spec.Split(":"c)
                        Dim table As DataTable = ds.Tables.Add(parts(0).Trim)
                        For Each column As String In parts(1).Split(","c)
                            table.Columns.Add(column.Trim, GetType(String))
                        Next
                    Next
                    ds.ReadXml(StoreFile(), XmlReadMode.IgnoreSchema)
                    ds.AcceptChanges()
                    _data = ds
                End If
                Return _data
            End Get
        End Property

        ''' <summary>Writes the store back to store.xml.</summary>
        Public Sub Save()
            Directory.CreateDirectory(DataFolder())
            Data.AcceptChanges()
            Data.WriteXml(StoreFile(), XmlWriteMode.WriteSchema)
        End Sub

        ''' <summary>Replaces store.xml by a fresh copy of the seed; the next use reads it.</summary>
        Public Sub ResetFromSeed()
            CopySeed()
            _data = Nothing
        End Sub

        Private Sub CopySeed()
            If Not File.Exists(SeedFile()) Then Throw New FileNotFoundException("The stand-in seed store is missing.", SeedFile())
            Directory.CreateDirectory(DataFolder())
            File.Copy(SeedFile(), StoreFile(), True)
        End Sub

        ''' <summary>The rows of a store table (deleted rows left out).</summary>
        Friend Function TableRows(table As String) As List(Of DataRow)
            Return Data.Tables(table).Rows.Cast(Of DataRow)().Where(Function(r) r.RowState <> DataRowState.Deleted).ToList()
        End Function

        ''' <summary>A column's text ("" for a missing value).</summary>
        Friend Function Col(row As DataRow, column As String) As String
            Return row(column).ToString()
        End Function

        ''' <summary>Adds a row: pairs of column name and value.</summary>
        Friend Function AddRow(table As String, ParamArray pairs As String()) As DataRow
            Dim row As DataRow = Data.Tables(table).NewRow()
            For i As Integer = 0 To pairs.Length - 2 Step 2
                row(pairs(i)) = pairs(i + 1)
            Next
            Data.Tables(table).Rows.Add(row)
            Return row
        End Function

    End Module

End Namespace
