' Loads, edits and posts general-ledger payroll transfers by exchanging fixed-width text records
' with a server through the GL socket proxy. Every server call follows one pattern: wait for the
' IsProcessing flag to clear, set it, attach a per-command reply handler and HandleTimeout, send,
' pump DoEvents until the handler or the timeout clears the flag, then detach. Results land in
' private fields such as _DGLHeader, _DGLDetail, _DGLControl, _WarrantData, _WarrantAccounts,
' _NewOffsets, _DBErrorSuccess and _DBErrorMessage, which later steps read. These arrays become
' single-table DataSets that the screen edits. UpdatePayrollTransfer then walks those tables to
' write header, detail, control and balance records in a fixed order.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases.GLDSYS
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Public Class PayTransfer
    ''' <summary>
    ''' Every command reassigns this to GLSocketProxy before sending. UpdateGLHeader and the GetSize
    ''' lookups in UpdatePayrollTransfer read its ServerDataType before they reassign it. So an
    ''' earlier fetch or validate call must have run on this instance before any update is made.
    ''' </summary>
    Dim _MySocket As TELTANORSocketProxy
    ''' <summary>
    ''' _DBErrorMessage and _DBErrorSuccess carry the result of the latest command. Each Friend
    ''' command method resets them and its handler fills them from the reply. The method then
    ''' returns the flag, and callers read the message through DBErrorMessage.
    ''' </summary>
    Private _DBErrorMessage As String = ""
    Private _DBErrorSuccess As Boolean = True
    ''' <summary>
    ''' Holds the highest filled index of whichever array the current handler grows. Each fetch
    ''' starts it at -1, so the first record lands at index 0, and later replies of the same request
    ''' keep appending.
    ''' </summary>
    Private _NumOfRecsReturned As Integer = -1

    ''' <summary>
    ''' District, Year, ReferenceType and TransferNumber form the lookup key in
    ''' GetHeaderParmsAsString and fill the header keys on an add. ValidateAdd overwrites _District
    ''' and _Year from its buffer.
    ''' </summary>
    Private _District As String = ""
    Private _Year As String = ""
    Private _ReferenceType As String = ""
    Private _TransferNumber As String = ""

    ''' <summary>
    ''' Starts as an empty record so HeaderDescription and HeaderDate can be set before any fetch.
    ''' GetHeader sets it to Nothing, and only a reply carrying a record replaces it.
    ''' </summary>
    Private _DGLHeader As D_GL_HEADER = New D_GL_HEADER
    ''' <summary>
    ''' _DGLDetail and _DGLControl stay Nothing until a fetch reply with at least one record
    ''' arrives. The DataSet builders walk them with UBound, which throws on Nothing.
    ''' </summary>
    Private _DGLDetail() As D_GL_DETAIL = Nothing
    Private _DGLControl() As D_GL_CONTROL = Nothing
    Private _AddDescription As String = ""
    ''' <summary>
    ''' Filled by ProcessCallForNewOffsets from the server's offset lines and read only by
    ''' SetupDataSetForOffsetRecords(False).
    ''' </summary>
    Private _NewOffsets() As OffsetReturnBuffer
    Private _AddBuffer As ValidateAddBuffer

    ''' <summary>
    ''' Holds one warrant as parsed from the tagged sections of a GetWarrantAddRecords reply. The 01
    ''' status and each WRHD section replace it with a new instance.
    ''' </summary>
    Private _WarrantData As Warrant
    ''' <summary>
    ''' Highest filled index of _WarrantData.PaylineData. GetWarrantAddRecords resets it to -1 so
    ''' the first PLHD section lands at index 0.
    ''' </summary>
    Private _PLHDCount As Integer = 0

    ''' <summary>
    ''' Each builder adds an unnamed DataTable to a new DataSet, so the collection names that table
    ''' "Table1". Every editing, offset and posting method looks the table up by that name.
    ''' </summary>
    Private _AccountData_DataSet As DataSet = New DataSet
    Private _OffSetData_DataSet As DataSet = New DataSet

    ''' <summary>
    ''' Records the mode of the request in flight, so ProcessValidateAddPayTrans knows which layout
    ''' the reply text has.
    ''' </summary>
    Private _CallingMode As ValidateAddPayTransBuffer.ValMode
    ''' <summary>
    ''' Filled only by Validate-mode replies. BuildWarrantAccountDataSet splits these lines by
    ''' AcctType into the transfer and offset tables.
    ''' </summary>
    Private _WarrantAccounts() As WarrantAcct
    ''' <summary>
    ''' Set from an Update-mode reply. With batched sends each batch's reply overwrites it, so the
    ''' last reply's number is what remains.
    ''' </summary>
    Private _AddedTransferNumber As String = ""

    ''' <summary>
    ''' One account control is shared by all instances and used purely as a formatter. Setting
    ''' ClipText and reading FormattedText turns a stored account into display form, and setting
    ''' Text and reading ClipText turns a displayed account back.
    ''' </summary>
    Private Shared internalAcctControl As New TELTANORAccountClassEditingControl
    Private _AutoNumber As String = ""

    ''' <summary>
    ''' Runs once, before the first instance or shared member is used, so the shared control is
    ''' configured before any builder formats an account with it.
    ''' </summary>
    Shared Sub New()
        Call SetUpAccountLookup(internalAcctControl, False)
    End Sub

    ''' <summary>
    ''' Set only when the GetNextAutoNumber reply carries Y at position 10, and cleared at the start
    ''' of every such call.
    ''' </summary>
    Public ReadOnly Property AutoNumber() As String
        Get
            Return _AutoNumber
        End Get
    End Property


    ''' <summary>
    ''' The screen may replace the whole DataSet. The methods that read it assume any replacement
    ''' still has a table named Table1 with the g-prefixed columns.
    ''' </summary>
    Public Property AccountDataAsDataset() As DataSet
        Get
            Return _AccountData_DataSet
        End Get

        Set(ByVal value As DataSet)
            _AccountData_DataSet = value
        End Set
    End Property

    Public Property OffSetData_DataSet() As DataSet
        Get
            Return _OffSetData_DataSet
        End Get

        Set(ByVal value As DataSet)
            _OffSetData_DataSet = value
        End Set
    End Property

    Public Property District() As String
        Get
            Return _District
        End Get
        Set(ByVal Value As String)
            _District = Value
        End Set
    End Property

    Public Property Year() As String
        Get
            Return _Year
        End Get
        Set(ByVal value As String)
            _Year = value
        End Set
    End Property

    Public Property ReferenceType() As String
        Get
            Return _ReferenceType
        End Get
        Set(ByVal value As String)
            _ReferenceType = value
        End Set
    End Property

    Public Property TransferNumber() As String
        Get
            Return _TransferNumber
        End Get
        Set(ByVal value As String)
            _TransferNumber = value
        End Set
    End Property

    Public ReadOnly Property HeaderRecord() As D_GL_HEADER
        Get
            Return _DGLHeader
        End Get
    End Property

    ''' <summary>
    ''' Pads to 30 characters but does not cut longer text. A null value throws inside the Try and
    ''' leaves Desc unchanged.
    ''' </summary>
    Public WriteOnly Property HeaderDescription() As String
        Set(ByVal value As String)
            Try
                _DGLHeader.Desc = value.PadRight(30, " ")
            Catch ex As Exception

            End Try
        End Set
    End Property
    ''' <summary>
    ''' Text that CDate cannot parse stores the picker's ZERO_DATE instead of raising, so the header
    ''' always gets some date.
    ''' </summary>
    Public WriteOnly Property HeaderDate() As String
        Set(ByVal value As String)
            Try
                _DGLHeader.DateStamp = CDate(value)
            Catch ex As Exception
                _DGLHeader.DateStamp = TELTANORDateTimePicker2.ZERO_DATE
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Nothing until GetDetail receives at least one record. The array is the source of
    ''' SetupDataSetForDetailRecords, not of later edits, which live in the DataSet.
    ''' </summary>
    Public ReadOnly Property DetailRecords() As D_GL_DETAIL()
        Get
            Return _DGLDetail
        End Get
    End Property

    Public ReadOnly Property ControlRecords() As D_GL_CONTROL()
        Get
            Return _DGLControl
        End Get
    End Property

    Public ReadOnly Property DBErrorMessage() As String
        Get
            Return _DBErrorMessage
        End Get
    End Property

    Public ReadOnly Property AddDescription() As String
        Get
            Return _AddDescription 'first 30 characters of the add warrant description
        End Get
    End Property

    ''' <summary>
    ''' Set by ValidateAdd. ValidateAddFromWarrant, UpdateAddFromWarrant and
    ''' UpdateMoreThan50PayTrans read District and FiscalYear from it, so ValidateAdd must run
    ''' first.
    ''' </summary>
    Public ReadOnly Property AddBuffer() As ValidateAddBuffer
        Get
            Return _AddBuffer
        End Get
    End Property

    Public ReadOnly Property WarrantData() As Warrant
        Get
            Return _WarrantData
        End Get
    End Property

    ''' <summary>
    ''' Cleared at the start of every Update-mode ValidateAddPayTrans and then read from that call's
    ''' reply.
    ''' </summary>
    Public ReadOnly Property AddedTransferNumber() As String
        Get
            Return _AddedTransferNumber
        End Get
    End Property

    ''' <summary>
    ''' Builds the 12-character key used by the three fetch commands. District "5", Year "9",
    ''' ReferenceType "P" and TransferNumber "123" give "05" + "09" + "P " + "000123" = "0509P
    ''' 000123". PadLeft and PadRight never shorten, so longer values lengthen the key.
    ''' </summary>
    Private Function GetHeaderParmsAsString() As String
        Dim holdString As New System.Text.StringBuilder
        holdString.Append(District.PadLeft(2, "0"c))
        holdString.Append(Year.PadLeft(2, "0"c))
        holdString.Append(ReferenceType.PadRight(2, CChar(" ")))
        holdString.Append(TransferNumber.PadLeft(6, "0"c))

        GetHeaderParmsAsString = holdString.ToString
    End Function
    ''' <summary>
    ''' Rebuilds WarrantData.PLAccountDataSet with one table per payline, named "Payline" plus that
    ''' payline's PLSeqNo (filled from its PLFT section). Each row is one of the payline's accounts.
    ''' ValidateAddFromWarrant and the payline row methods look the tables up by the same name. A
    ''' payline whose Accounts array is Nothing makes UBound throw, and its Try drops just that
    ''' table.
    ''' </summary>
    Private Sub BuildDataSetsForAccounts()
        '''DataSets for Payline Accounts
        WarrantData.PLAccountDataSet = New DataSet
        For ctr1 As Integer = 0 To UBound(WarrantData.PaylineData)
            Try
                Dim dataT As New DataTable
                Dim dataR As DataRow
                Dim dataC As DataColumn

                dataT.TableName = "Payline" & WarrantData.PaylineData(ctr1).PLSeqNo
                dataC = New DataColumn
                dataC.ColumnName = "gLine"
                dataC.DataType = System.Type.GetType("System.Decimal")
                dataT.Columns.Add(dataC)
                dataC = New DataColumn
                dataC.ColumnName = "gPLSeqNo"
                dataC.DataType = System.Type.GetType("System.Decimal")
                dataT.Columns.Add(dataC)
                dataC = New DataColumn
                dataC.ColumnName = "gAcctSeq"
                dataC.DataType = System.Type.GetType("System.Decimal")
                dataT.Columns.Add(dataC)
                dataC = New DataColumn
                dataC.ColumnName = "gAcct"
                dataC.DataType = System.Type.GetType("System.String")
                dataC.MaxLength = 60
                dataT.Columns.Add(dataC)
                dataC = New DataColumn
                dataC.ColumnName = "gAdjGross"
                dataC.DataType = System.Type.GetType("System.String")
                dataT.Columns.Add(dataC)

                For ctr As Integer = 0 To UBound(WarrantData.PaylineData(ctr1).Accounts)
                    With WarrantData.PaylineData(ctr1).Accounts(ctr)

                        dataR = dataT.NewRow

                        Try
                            ' gLine numbers rows from 1 in arrival order. gPLSeqNo and gAcctSeq
                            ' take server text into Decimal columns, so a non-numeric value throws
                            ' there. The rest of that row's fields are then skipped, but the row
                            ' is still added below.
                            dataR.Item("gLine") = ctr + 1
                            dataR.Item("gPLSeqNo") = .PLSeqNo
                            dataR.Item("gAcctSeq") = .AcctSeq
                            dataR.Item("gAcct") = .AcctClass
                            dataR.Item("gAdjGross") = .Amount
                        Catch
                        End Try

                        dataT.Rows.Add(dataR)

                    End With
                Next
                ' Marks the loaded rows Unchanged, so later grid edits are the only pending
                ' changes and deleted rows are removed on the next AcceptChanges.
                dataT.AcceptChanges()

                WarrantData.PLAccountDataSet.Tables.Add(dataT)
            Catch ex As Exception
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Turns _DGLDetail into the editable six-column transfer table. The signed Amount is split
    ''' across two columns: 125.5 gives gDebit 125.5 and gCredit 0, while -40 gives gDebit 0 and
    ''' gCredit 40. If _DGLDetail is Nothing, UBound throws and _AccountData_DataSet is left Nothing
    ''' instead of holding an empty table.
    ''' </summary>
    Private Sub SetupDataSetForDetailRecords()
        Dim tempDataTable As New DataTable
        Try
            _AccountData_DataSet = New DataSet
            Dim dataRow1 As DataRow
            Dim dataColumn1 As DataColumn

            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gLine"
            dataColumn1.DataType = System.Type.GetType("System.Decimal")
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gAccount"
            dataColumn1.DataType = System.Type.GetType("System.String")
            dataColumn1.MaxLength = 60
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gDebit"
            dataColumn1.DataType = System.Type.GetType("System.String")
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gCredit"
            dataColumn1.DataType = System.Type.GetType("System.String")
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gDist"
            dataColumn1.DataType = System.Type.GetType("System.Decimal")
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gDesc"
            dataColumn1.DataType = System.Type.GetType("System.String")
            dataColumn1.MaxLength = 30
            tempDataTable.Columns.Add(dataColumn1)
            For RecordNum As Integer = 0 To UBound(_DGLDetail)
                With _DGLDetail(RecordNum)
                    dataRow1 = tempDataTable.NewRow
                    Try
                        dataRow1.Item("gLine") = RecordNum + 1
                        ' Formats the stored account class for display through the shared control.
                        ' UpdatePayrollTransfer reverses this step before posting.
                        internalAcctControl.ClipText = .Acctclass
                        dataRow1.Item("gAccount") = internalAcctControl.FormattedText
                        ' Zero counts as a debit, so an amount of 0 fills gDebit 0 and gCredit 0.
                        If .Amount >= 0 Then
                            dataRow1.Item("gDebit") = .Amount
                            dataRow1.Item("gCredit") = 0
                        Else
                            dataRow1.Item("gDebit") = 0
                            dataRow1.Item("gCredit") = .Amount * -1
                        End If

                        ' gDist is a Decimal column, so the trimmed district text is converted. A
                        ' non-numeric district throws, and the row keeps only the line, account
                        ' and amounts set before it.
                        dataRow1.Item("gDist") = .DiNo.Trim
                        dataRow1.Item("gDesc") = .Desc.Trim
                    Catch
                    End Try
                    tempDataTable.Rows.Add(dataRow1)
                End With
            Next
            tempDataTable.AcceptChanges()
            _AccountData_DataSet.Tables.Add(tempDataTable)

        Catch ex As Exception
            _AccountData_DataSet = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Builds the offset table from one of two sources. True uses the fetched _DGLControl records,
    ''' after GetRecords. False uses the server-computed _NewOffsets, after GetNewOffsetValues. Any
    ''' failure outside the per-row Try, including a source array that is Nothing, leaves
    ''' _OffSetData_DataSet as Nothing.
    ''' </summary>
    Private Sub SetupDataSetForOffsetRecords(ByVal UseGLControlRecs As Boolean)
        '''Get Offsets from D_GL_CONTROL - ViewData 39
        Dim tempDataTable As New DataTable
        Try
            _OffSetData_DataSet = New DataSet
            Dim dataRow1 As DataRow
            Dim dataColumn1 As DataColumn

            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gLine"
            dataColumn1.DataType = System.Type.GetType("System.Decimal")
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gAccount"
            dataColumn1.DataType = System.Type.GetType("System.String")
            dataColumn1.MaxLength = 60
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gDebit"
            dataColumn1.DataType = System.Type.GetType("System.String")
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gCredit"
            dataColumn1.DataType = System.Type.GetType("System.String")
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gDist"
            dataColumn1.DataType = System.Type.GetType("System.Decimal")
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gDesc"
            dataColumn1.DataType = System.Type.GetType("System.String")
            dataColumn1.MaxLength = 30
            tempDataTable.Columns.Add(dataColumn1)

            ' The debit and credit columns here are text, so the unused side is written as "0.00"
            ' and amounts go in through ToString.
            If UseGLControlRecs Then
                For RecordNum As Integer = 0 To UBound(_DGLControl)
                    With _DGLControl(RecordNum)
                        dataRow1 = tempDataTable.NewRow
                        Try
                            dataRow1.Item("gLine") = (RecordNum + 1).ToString
                            internalAcctControl.ClipText = .Acctclass
                            dataRow1.Item("gAccount") = internalAcctControl.FormattedText
                            If .Amount >= 0 Then
                                dataRow1.Item("gDebit") = .Amount.ToString
                                dataRow1.Item("gCredit") = "0.00"
                            Else
                                dataRow1.Item("gDebit") = "0.00"
                                dataRow1.Item("gCredit") = (.Amount * -1).ToString
                            End If

                            dataRow1.Item("gDist") = .DiNo.Trim
                            dataRow1.Item("gDesc") = .Desc.Trim
                        Catch
                        End Try
                        tempDataTable.Rows.Add(dataRow1)
                    End With
                Next
            Else
                ' Server offsets are copied as the server returned them (already trimmed by
                ' OffsetReturnBuffer), and every row takes the header description because the
                ' reply lines carry none.
                For RecordNum As Integer = 0 To UBound(_NewOffsets)
                    With _NewOffsets(RecordNum)
                        dataRow1 = tempDataTable.NewRow
                        Try
                            dataRow1.Item("gLine") = (RecordNum + 1).ToString

                            dataRow1.Item("gAccount") = .Account
                            dataRow1.Item("gDebit") = .Debit
                            dataRow1.Item("gCredit") = .Credit
                            dataRow1.Item("gDist") = .District
                            dataRow1.Item("gDesc") = _DGLHeader.Desc
                        Catch
                        End Try
                        tempDataTable.Rows.Add(dataRow1)
                    End With
                Next

            End If
            tempDataTable.AcceptChanges()
            _OffSetData_DataSet.Tables.Add(tempDataTable)

        Catch ex As Exception
            _OffSetData_DataSet = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Appends a blank grid line: the formatted form of an empty account, zero amounts, the given
    ''' district and an empty description. The caller chooses RowNumber, and nothing here renumbers
    ''' other rows. Any error, such as a missing Table1, is swallowed and no row is added.
    ''' </summary>
    Friend Sub AddRowToDetailRecords(ByVal RowNumber As Integer, ByVal District As Integer)
        Try

            Dim dataRow1 As DataRow

            ' The row takes the table's schema, so the District integer is stored through the
            ' Decimal gDist column.
            dataRow1 = Me._AccountData_DataSet.Tables("Table1").NewRow
            dataRow1.Item("gLine") = RowNumber
            internalAcctControl.ClipText = ""
            dataRow1.Item("gAccount") = internalAcctControl.FormattedText
            dataRow1.Item("gDebit") = 0
            dataRow1.Item("gCredit") = 0
            dataRow1.Item("gDist") = District
            dataRow1.Item("gDesc") = ""

            Me._AccountData_DataSet.Tables("Table1").Rows.Add(dataRow1)
        Catch ex As Exception

        End Try
    End Sub
    Friend Sub DeleteRowFromDetailRecords(ByVal RowToDelete As Integer)
        Try
            Dim rowCounter As Integer = 0
            Dim lineCounter As Integer = 0
            For Each dataRow1 As DataRow In _AccountData_DataSet.Tables("Table1").Rows
                ' rowCounter counts every row, including the deleted one, so it matches positions
                ' in the table. lineCounter counts only kept rows and becomes their new gLine.
                If rowCounter = RowToDelete Then
                    dataRow1.Delete()
                Else
                    lineCounter += 1
                    dataRow1.Item("gLine") = lineCounter
                End If
                rowCounter += 1
            Next
        Catch ex As Exception
        End Try
        ' Outside the Try, so it runs even if the loop failed. It removes the marked row and
        ' commits the new line numbers together.
        _AccountData_DataSet.Tables("Table1").AcceptChanges()
    End Sub
    ''' <summary>
    ''' Appends a blank account row to the table of payline CurrPayline, a 0-based index into
    ''' PaylineData. RowNumber fills both gLine and gAcctSeq, so the account sequence matches the
    ''' displayed line. Errors, such as an unknown table name, are swallowed.
    ''' </summary>
    Friend Sub AddRowToWarrantPayline(ByVal RowNumber As Integer, ByVal CurrPayline As Integer)
        Try
            Dim dataRow1 As DataRow
            dataRow1 = Me.WarrantData.PLAccountDataSet.Tables("Payline" & WarrantData.PaylineData(CurrPayline).PLSeqNo).NewRow
            dataRow1.Item("gLine") = RowNumber
            dataRow1.Item("gPLSeqNo") = WarrantData.PaylineData(CurrPayline).PLSeqNo
            dataRow1.Item("gAcctSeq") = RowNumber
            internalAcctControl.ClipText = ""
            dataRow1.Item("gAcct") = internalAcctControl.FormattedText
            dataRow1.Item("gAdjGross") = 0
            Me.WarrantData.PLAccountDataSet.Tables("Payline" & WarrantData.PaylineData(CurrPayline).PLSeqNo).Rows.Add(dataRow1)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Payline counterpart of DeleteRowFromDetailRecords. It renumbers both gLine and gAcctSeq from
    ''' 1, so the sequence numbers sent by ValidateAddFromWarrant stay gap-free after a delete.
    ''' </summary>
    Friend Sub DeleteRowFromWarrantPayline(ByVal CurrPayline As Integer, ByVal RowToDelete As Integer)

        Try
            Dim rowCounter As Integer = 0
            Dim lineCounter As Integer = 0
            For Each dataRow1 As DataRow In Me.WarrantData.PLAccountDataSet.Tables("Payline" & WarrantData.PaylineData(CurrPayline).PLSeqNo).Rows
                If rowCounter = RowToDelete Then
                    dataRow1.Delete()
                Else
                    lineCounter += 1
                    dataRow1.Item("gLine") = lineCounter
                    dataRow1.Item("gAcctSeq") = lineCounter
                End If
                rowCounter += 1
            Next
        Catch ex As Exception
        End Try
        Me.WarrantData.PLAccountDataSet.Tables("Payline" & WarrantData.PaylineData(CurrPayline).PLSeqNo).AcceptChanges()
    End Sub

    ''' <summary>
    ''' Loads an existing transfer with three blocking server calls in order: header, detail, then
    ''' control records, all keyed by GetHeaderParmsAsString. Only the header result decides the
    ''' return value. A detail or offset fetch without records still returns True, with the matching
    ''' DataSet left Nothing by its builder.
    ''' </summary>
    Friend Function GetRecords() As Boolean
        If GetHeader() Then
            GetDetail()
        Else
            Return False
        End If

        ' Built after GetDetail, because the builder reads _DGLDetail.
        SetupDataSetForDetailRecords()
        GetOffset()
        SetupDataSetForOffsetRecords(True)

        Return True

    End Function
    ''' <summary>
    ''' Sends every row of the transfer table to the server, which returns offset lines. On success
    ''' those lines replace the offset table. The amounts go out as their ToString text, whether the
    ''' column is String or Decimal, so a Decimal debit of 12.5 is sent as "12.5".
    ''' </summary>
    Friend Function GetNewOffsetValues() As Boolean

        '''Call to GLSCB.UpdCallForNewOffsets - 59 and 04
        Dim GetNewOffsetsInfo As New GetNewOffsetsBuffer
        With GetNewOffsetsInfo
            .District = _District
            .FiscalYear = _Year

            Dim holdCounter As Integer = -1
            For Each dataRow As DataRow In Me.AccountDataAsDataset.Tables("Table1").Rows
                holdCounter += 1
                ' Grows the array by one slot per row. Preserve keeps the entries already filled.
                ReDim Preserve .AcctData(holdCounter)
                .AcctData(holdCounter) = New GetNewOffsetsBuffer.AcctsForOffsets
                With .AcctData(holdCounter)
                    .District = dataRow.Item("gDist").ToString
                    .Account = dataRow.Item("gAccount").ToString
                    .DebitAmount = dataRow.Item("gDebit").ToString
                    .CreditAmount = dataRow.Item("gCredit").ToString
                End With
            Next
        End With

        ' On failure the existing offset table stays as it was, and the reason is in
        ' DBErrorMessage.
        If Not CallForNewOffsets(GetNewOffsetsInfo) Then
            Return False
        End If

        ' Success here comes from the 03 status, so a reply with no offset lines leaves
        ' _NewOffsets Nothing. The builder then meets UBound(Nothing) and sets the offset DataSet
        ' to Nothing.
        SetupDataSetForOffsetRecords(False)

        Return True
    End Function

    ''' <summary>
    ''' Posts the edited transfer rows for the warrant in Update mode. Tables with more than 50 rows
    ''' go through UpdateMoreThan50PayTrans; 50 or fewer travel in one request. District and
    ''' FiscalYear come from AddBuffer, so ValidateAdd must have run. After success,
    ''' AddedTransferNumber holds the number parsed from the reply.
    ''' </summary>
    Friend Function UpdateAddFromWarrant(ByVal TransDesc As String, ByVal TransDate As Date, Optional ByVal TransNum As String = "") As Boolean
        If Me.AccountDataAsDataset.Tables("Table1").Rows.Count > 50 Then
            If UpdateMoreThan50PayTrans(TransDesc, TransDate, TransNum) Then
                Return True
            Else
                Return False
            End If
        End If

        Dim ValidateInfo As New ValidateAddPayTransBuffer
        With ValidateInfo
            .District = AddBuffer.District
            .FiscalYear = AddBuffer.FiscalYear
            .WarrantNo = WarrantData.WarrNo
            .Mode = ValidateAddPayTransBuffer.ValMode.Update
            ' A blank TransNum is not set, so the buffer keeps its empty default and ToString
            ' leaves positions 19-24 as spaces.
            If TransNum.Trim <> "" Then
                .TransferNumber = TransNum
            End If
            .TransferDesc = TransDesc
            .TransferDate = TransDate
        End With

        Dim holdCounter As Integer = -1
        For Each dataRow As DataRow In Me.AccountDataAsDataset.Tables("Table1").Rows
            holdCounter += 1
            ReDim Preserve ValidateInfo.TransferAccts(holdCounter)
            ValidateInfo.TransferAccts(holdCounter) = New ValidateAddPayTransBuffer.TransferAcctsForAdd
            With ValidateInfo.TransferAccts(holdCounter)
                .District = dataRow.Item("gDist").ToString
                ' Every line is sent with account type T. The offset table is not part of this
                ' request.
                .AccountType = "T"
                .Account = dataRow.Item("gAccount").ToString
                .DebitAmount = dataRow.Item("gDebit").ToString
                .CreditAmount = dataRow.Item("gCredit").ToString
            End With
        Next

        If Not ValidateAddPayTrans(ValidateInfo) Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Sends rows in batches of 50, flagging the first batch S, middle batches C and the last batch
    ''' D. For 120 rows, rows 1-50 go with Start, rows 51-100 with Repeat, and rows 101-120 with
    ''' Done after the loop. Because the caller passes only tables of more than 50 rows, the Start
    ''' batch is always sent. A failed batch returns False, and batches already sent stay sent.
    ''' </summary>
    Private Function UpdateMoreThan50PayTrans(ByVal TransDesc As String, ByVal TransDate As Date, Optional ByVal TransNum As String = "") As Boolean
        Dim ValidateInfo As New ValidateAddPayTransBuffer
        With ValidateInfo
            .District = AddBuffer.District
            .FiscalYear = AddBuffer.FiscalYear
            .WarrantNo = WarrantData.WarrNo
            .Mode = ValidateAddPayTransBuffer.ValMode.Update
            If TransNum.Trim <> "" Then
                .TransferNumber = TransNum
            End If
            .TransferDesc = TransDesc
            .TransferDate = TransDate
        End With
        Dim holdCounter As Integer = -1
        Dim firstSend As Boolean = True
        For Each dataRow As DataRow In Me.AccountDataAsDataset.Tables("Table1").Rows
            ' The test runs before a row is added, so the 50 buffered rows (indexes 0-49) go out
            ' just before the 51st row is placed. After the send, holdCounter -1 makes the next
            ' ReDim Preserve shrink the array to one slot, so no batch carries earlier rows.
            If holdCounter = 49 Then
                If firstSend Then
                    ValidateInfo.MultiSendMode = ValidateAddPayTransBuffer.MultiSend.Start
                    firstSend = False
                Else
                    ValidateInfo.MultiSendMode = ValidateAddPayTransBuffer.MultiSend.Repeat
                End If

                If Not ValidateAddPayTrans(ValidateInfo) Then
                    Return False
                End If
                holdCounter = -1
            End If

            holdCounter += 1
            ' Preserve keeps the rows already buffered in this batch. When shrinking after a send,
            ' it keeps only the first slot, which is overwritten at once.
            ReDim Preserve ValidateInfo.TransferAccts(holdCounter)
            ValidateInfo.TransferAccts(holdCounter) = New ValidateAddPayTransBuffer.TransferAcctsForAdd
            With ValidateInfo.TransferAccts(holdCounter)
                .District = dataRow.Item("gDist").ToString
                .AccountType = "T"
                .Account = dataRow.Item("gAccount").ToString
                .DebitAmount = dataRow.Item("gDebit").ToString
                .CreditAmount = dataRow.Item("gCredit").ToString
            End With
        Next
        ' Whatever is left after the loop, from 1 to 50 rows, goes out with the Done flag. A table
        ' of exactly 100 rows sends rows 51-100 here.
        ValidateInfo.MultiSendMode = ValidateAddPayTransBuffer.MultiSend.Done
        If Not ValidateAddPayTrans(ValidateInfo) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Writes the transfer in this order: header, detail stream (start, batches, end), commit,
    ''' balance posts for the detail rows, the control stream for the offset table, and balance
    ''' posts for the offset rows. Only the header, detail end, commit, control end and balance-post
    ''' end results are checked. Start and batch calls go out without waiting for a reply. booAdd
    ''' requires a transfer number and fills the header keys.
    ''' </summary>
    Friend Function UpdatePayrollTransfer(ByVal booAdd As Boolean, ByVal pFundMode As FundModes, Optional ByVal holdTransNumber As String = "") As Boolean
        'PayXfer 41 ------------------------------------
        '    UpdateGLDetailStart - 42 and 02
        '    UpdateGLDetail - 42 and 02
        '    UpdateGLDetailEnd - 42 and 02
        'Offsets 41 -------------------------------------
        '    UpdateGLControlStart - 59 and 02
        '    UpdateGLControl - 59 and 02
        '    UpdateGLControlEnd - 59 and 02
        'GLD 41 ------------------------------------------
        '    UpdateGLHeader - 42 and 01
        '	UpdateGLCommit - 42 and 03
        If booAdd AndAlso holdTransNumber.Trim = "" Then
            ' An add cannot proceed without a number. This message is what DBErrorMessage returns,
            ' and nothing is sent.
            _DBErrorMessage = "A Transfer Number was not entered for an add."
            Return False
        End If

        Dim CheckAutoApprove As Boolean = False
        ' Single-fund transfers read the single-fund auto-approve permission, and every other fund
        ' mode reads the cross-fund one.
        If pFundMode = FundModes.SingleFund Then
            If UserSecurityManager.USERSEC_PG02xx.SingleAutoApprove Then CheckAutoApprove = True
        Else
            If UserSecurityManager.USERSEC_PG02xx.CrossAutoApprove Then CheckAutoApprove = True
        End If

        ' On an add, both the reference keys and the posting keys come from District and Year, and
        ' the number comes from holdTransNumber. On an edit, the fetched header keeps its own
        ' keys.
        With _DGLHeader
            If booAdd Then
                .RefDist = District
                .RefYear = Year
                .No = holdTransNumber
                .Dist = District
                .Year = Year
            End If
            If booAdd Then
                ' An auto-approved add is stamped as approved now by the current user; otherwise
                ' the approval fields are cleared. The audit fields are cleared on every add and
                ' left untouched on an edit.
                If CheckAutoApprove Then
                    Dim FormattedDateString As String = TELTANORClass.ServerDate
                    ' Joins server-date characters 5-6, 7-8 and 1-4 in that order and masks the
                    ' result with slashes, so "12345678" becomes 56781234 and formats as
                    ' "56/78/1234" for CDate. Val drops a leading zero, and the leading 0 in the
                    ' mask puts it back.
                    FormattedDateString = Format(Val(Mid(FormattedDateString, 5, 2) & Mid(FormattedDateString, 7, 2) & Mid(FormattedDateString, 1, 4)), "0#/0#/0###")
                    .AppDate = CDate(FormattedDateString)
                    .AppOprId = TELTANORClass.UserName
                    .AppTime = CInt(TELTANORClass.ServerTime)
                Else
                    .AppDate = TELTANORDateTimePicker2.ZERO_DATE
                    .AppOprId = ""
                    .AppTime = 0
                End If
                .AuditDate = TELTANORDateTimePicker2.ZERO_DATE
                .AuditId = ""
                .AuditTime = 0
            End If
        End With
        ' The header goes first. If it fails, nothing else is sent, and DBErrorMessage holds
        ' either the server's text or the timeout text set in UpdateGLHeader.
        If Not UpdateGLHeader() Then
            Return False
        End If

        'UpdateGLDetailStart
        Dim holdKey As String = _DGLHeader.RefDist & _DGLHeader.RefYear & _DGLHeader.TransCode & _DGLHeader.No 'no key for the add, same key throughout the rest of the transactions for control and bal post
        ' Its result is not checked. Only UpdateGLDetailEnd below decides whether the detail
        ' stream succeeded.
        UpdateGLDetailStart(holdKey)

        'UpdateGLDetail
        Dim Counter As Integer = -1
        Dim GLDetailArray() As D_GL_DETAIL = Nothing
        ' Each record adds its GetSize to a running total, and once the total passes 7000 the
        ' batch is sent and a new one starts. With a size of 300, the 24th record brings the total
        ' to 7200, so each full batch holds 24 records.
        Dim GLDSize As Integer = D_GL_DETAIL.GetSize(_MySocket.ServerDataType)
        Dim SizeOfAddItems As Integer = 0
        For Each dataRow As DataRow In _AccountData_DataSet.Tables("Table1").Rows
            Counter += 1
            SizeOfAddItems += GLDSize
            ReDim Preserve GLDetailArray(Counter)
            GLDetailArray(Counter) = New D_GL_DETAIL("Initialize")
            With GLDetailArray(Counter)
                .RefDist = _DGLHeader.RefDist
                .RefYear = _DGLHeader.RefYear
                .Code = _DGLHeader.Code
                .No = _DGLHeader.No
                .DiNo = _DGLHeader.Dist
                .YrNo = _DGLHeader.Year
                .TransCode = _DGLHeader.TransCode

                ' The grid holds formatted accounts. Setting Text and reading ClipText on the
                ' shared control turns each one back into the stored account class.
                internalAcctControl.Text = dataRow.Item("gAccount").ToString

                .Acctclass = internalAcctControl.ClipText
                .Amount = 0
                ' Blank or non-numeric debit or credit text counts as 0, because each CDec sits in
                ' its own Try.
                Dim holdDebit As Decimal = 0
                Try
                    holdDebit = CDec(dataRow.Item("gDebit").ToString)
                Catch ex As Exception
                End Try
                Dim holdCredit As Decimal = 0
                Try
                    holdCredit = CDec(dataRow.Item("gCredit").ToString)
                Catch ex As Exception
                End Try
                ' Amount is debit minus credit. A row with debit 100 and a blank credit posts
                ' +100, and debit 0 with credit 25 posts -25.
                .Amount = CDbl(holdDebit - holdCredit)
                .Desc = dataRow.Item("gDesc").ToString.PadRight(30, CChar(" "))

                ' TransSeq numbers records within the current batch from 1, because Counter
                ' restarts at -1 after each send.
                .TransSeq = Counter + 1
                .ArFlag = ""
                .MiscFlag = ""
            End With

            ' The record that pushes the total past 7000 is already in the array, so it travels in
            ' this batch.
            If SizeOfAddItems > 7000 Then
                UpdateGLDetail(GLDetailArray)
                Counter = -1
                GLDetailArray = Nothing
                SizeOfAddItems = 0
            End If
        Next
        ' Sends the final partial batch. Counter is -1 here only when the table had no rows or the
        ' last row completed a batch.
        If Counter <> -1 Then
            UpdateGLDetail(GLDetailArray)
        End If

        'UpdateGLDetailEnd
        If Not UpdateGLDetailEnd() Then
            Return False
        End If
        ' The commit runs only after the detail stream ends with status 03. A commit failure stops
        ' before any balance posts or offsets are written.
        If Not UpdateGLCommit() Then
            Return False
        End If

        'UpdateBalPostStart
        If booAdd And CheckAutoApprove And EntryPoint.DistrictRecord(District, Year).ActbalFlag <> "" And EntryPoint.DistrictRecord(District, Year).ActbalFlag <> "X" And EntryPoint.DistrictRecord(District, Year).ActbalFlag <> "N" Then
            ' The balance-post stream is keyed by reference district and year only, not by
            ' transfer code or number.
            Dim holdKey2 As String = _DGLHeader.RefDist & _DGLHeader.RefYear
            UpdateBalPostStart(holdKey2)

            'UpdateBalPost
            Dim Counter2 As Integer = -1
            Dim BalPostArray() As BALANCE_POST = Nothing
            Dim BalPostSize As Integer = BALANCE_POST.GetSize(_MySocket.ServerDataType)
            Dim SizeOfBalPostItems As Integer = 0
            For Each dataRow As DataRow In _AccountData_DataSet.Tables("Table1").Rows
                Counter2 += 1
                SizeOfBalPostItems += BalPostSize
                ReDim Preserve BalPostArray(Counter2)
                BalPostArray(Counter2) = New BALANCE_POST("Initialize")
                With BalPostArray(Counter2)
                    internalAcctControl.Text = dataRow.Item("gAccount").ToString
                    .Acctclass = internalAcctControl.ClipText
                    .DiNo = _DGLHeader.Dist
                    Dim holdDebit As Decimal = 0
                    Try
                        holdDebit = CDec(dataRow.Item("gDebit").ToString)
                    Catch ex As Exception
                    End Try
                    Dim holdCredit As Decimal = 0
                    Try
                        holdCredit = CDec(dataRow.Item("gCredit").ToString)
                    Catch ex As Exception
                    End Try
                    ' Same debit-minus-credit rule as the detail records. The transfer number and
                    ' code travel in RefNo and RefType instead of in the key.
                    .ExpAmount = CDbl(holdDebit - holdCredit)
                    .RefNo = _DGLHeader.No
                    .RefType = _DGLHeader.Code
                    .TransType = "GL"
                End With
                If SizeOfBalPostItems > 7000 Then
                    UpdateBalPost(BalPostArray)
                    Counter2 = -1
                    GLDetailArray = Nothing
                    SizeOfBalPostItems = 0
                End If
            Next
            If Counter2 <> -1 Then
                UpdateBalPost(BalPostArray)
            End If

            'UpdateBalPostEnd
            If Not UpdateBalPostEnd() Then
                Return False
            End If
        End If

        Try
            ' The offset stream runs when the offset DataSet reports IsInitialized or its table
            ' has rows, and both sides are evaluated. Any exception in this block, such as a
            ' missing table, is swallowed and the method still returns True.
            If OffSetData_DataSet.IsInitialized = True Or OffSetData_DataSet.Tables("Table1").Rows.Count <> 0 Then
                'UpdateGLControlStart
                '    VSDGLControlStartUpdate
                Dim holdKey0 As String = _DGLHeader.RefDist & _DGLHeader.RefYear & _DGLHeader.TransCode & _DGLHeader.No
                UpdateGLControlStart(holdKey0)

                'UpdateGLControl
                '    VSDGLControl
                Dim Counter3 As Integer = -1
                Dim GLControlArray() As D_GL_CONTROL = Nothing
                Dim GLDSize3 As Integer = D_GL_CONTROL.GetSize(_MySocket.ServerDataType)
                Dim SizeOfAddItems3 As Integer = 0
                For Each dataRow As DataRow In OffSetData_DataSet.Tables("Table1").Rows
                    Counter3 += 1
                    SizeOfAddItems3 += GLDSize3
                    ReDim Preserve GLControlArray(Counter3)
                    GLControlArray(Counter3) = New D_GL_CONTROL("Initialize")
                    With GLControlArray(Counter3)
                        .RefDist = _DGLHeader.RefDist
                        .RefYear = _DGLHeader.RefYear
                        .Code = _DGLHeader.Code
                        .No = _DGLHeader.No
                        .DiNo = _DGLHeader.Dist
                        .YrNo = _DGLHeader.Year
                        .TransCode = _DGLHeader.TransCode
                        internalAcctControl.Text = dataRow.Item("gAccount").ToString
                        .Acctclass = internalAcctControl.ClipText
                        .Amount = 0
                        Dim holdDebit As Decimal = 0
                        Try
                            holdDebit = CDec(dataRow.Item("gDebit").ToString)
                        Catch ex As Exception
                        End Try
                        Dim holdCredit As Decimal = 0
                        Try
                            holdCredit = CDec(dataRow.Item("gCredit").ToString)
                        Catch ex As Exception
                        End Try
                        .Amount = CDbl(holdDebit - holdCredit)
                        .Desc = dataRow.Item("gDesc").ToString.PadRight(30, CChar(" "))
                        ' Control records all carry TransSeq 0, unlike detail records, which are
                        ' numbered.
                        .TransSeq = 0
                        .ArFlag = ""
                        .MiscFlag = ""
                    End With

                    If SizeOfAddItems3 > 7000 Then
                        UpdateGLControl(GLControlArray)
                        Counter3 = -1
                        GLControlArray = Nothing
                        SizeOfAddItems = 0
                    End If
                Next
                If Counter3 <> -1 Then
                    UpdateGLControl(GLControlArray)
                End If

                'UpdateGLControlEnd
                '    VSDGLControlComplete
                If Not UpdateGLControlEnd() Then
                    Return False
                End If
            End If

            ' Same gate as the detail balance posts, applied to the offset rows. It opens a second
            ' balance-post stream with the same key.
            If booAdd And CheckAutoApprove And EntryPoint.DistrictRecord(District, Year).ActbalFlag <> "" And EntryPoint.DistrictRecord(District, Year).ActbalFlag <> "X" And EntryPoint.DistrictRecord(District, Year).ActbalFlag <> "N" Then
                Dim holdKey2 As String = _DGLHeader.RefDist & _DGLHeader.RefYear
                UpdateBalPostStart(holdKey2)

                'UpdateBalPost
                Dim Counter2 As Integer = -1
                Dim BalPostArray() As BALANCE_POST = Nothing
                Dim BalPostSize As Integer = BALANCE_POST.GetSize(_MySocket.ServerDataType)
                Dim SizeOfBalPostItems As Integer = 0
                For Each dataRow As DataRow In OffSetData_DataSet.Tables("Table1").Rows
                    Counter2 += 1
                    SizeOfBalPostItems += BalPostSize
                    ReDim Preserve BalPostArray(Counter2)
                    BalPostArray(Counter2) = New BALANCE_POST("Initialize")
                    With BalPostArray(Counter2)
                        internalAcctControl.Text = dataRow.Item("gAccount").ToString
                        .Acctclass = internalAcctControl.ClipText
                        .DiNo = _DGLHeader.Dist
                        Dim holdDebit As Decimal = 0
                        Try
                            holdDebit = CDec(dataRow.Item("gDebit").ToString)
                        Catch ex As Exception
                        End Try
                        Dim holdCredit As Decimal = 0
                        Try
                            holdCredit = CDec(dataRow.Item("gCredit").ToString)
                        Catch ex As Exception
                        End Try
                        .ExpAmount = CDbl(holdDebit - holdCredit)
                        .RefNo = _DGLHeader.No
                        .RefType = _DGLHeader.Code
                        .TransType = "GL"
                    End With
                    If SizeOfBalPostItems > 7000 Then
                        UpdateBalPost(BalPostArray)
                        Counter2 = -1
                        GLDetailArray = Nothing
                        SizeOfBalPostItems = 0
                    End If
                Next
                If Counter2 <> -1 Then
                    UpdateBalPost(BalPostArray)
                End If

                'UpdateBalPostEnd
                If Not UpdateBalPostEnd() Then
                    Return False
                End If
            End If
        Catch
        End Try
        ' Reaching here means every checked step returned success, or an exception in the offset
        ' section was swallowed.
        Return True
    End Function

    ''' <summary>
    ''' Sends every payline account row in Load mode, 50 per request, then one Validate request. For
    ''' 120 rows the Load requests carry 50, 50 and 20 lines before Validate. Load replies set
    ''' WarrantAddDesc, and the Validate reply fills _WarrantAccounts for
    ''' BuildWarrantAccountDataSet. Requires ValidateAdd and GetWarrantAddRecords to have run, since
    ''' it reads AddBuffer and the payline tables.
    ''' </summary>
    Friend Function ValidateAddFromWarrant() As Boolean
        '''Call to GLSCB.UpdAddPayTrans - 03 and 03
        Dim ValidateInfo As New ValidateAddPayTransBuffer
        With ValidateInfo
            .District = AddBuffer.District
            .FiscalYear = AddBuffer.FiscalYear
            .WarrantNo = WarrantData.WarrNo
            .Mode = ValidateAddPayTransBuffer.ValMode.Load
        End With

        Dim holdCounter As Integer = -1
        ' Tables are read in PaylineData order, so lines go out grouped by payline, each in its
        ' own row order.
        For ctr As Integer = 0 To UBound(WarrantData.PaylineData)
            For Each dataRow As DataRow In WarrantData.PLAccountDataSet.Tables("Payline" & WarrantData.PaylineData(ctr).PLSeqNo).Rows
                holdCounter += 1
                ReDim Preserve ValidateInfo.PaylineAccts(holdCounter)
                ValidateInfo.PaylineAccts(holdCounter) = New ValidateAddPayTransBuffer.PaylineAcctsForAdd
                With ValidateInfo.PaylineAccts(holdCounter)
                    .PaylineNum = dataRow.Item("gPLSeqNo").ToString
                    .AcctSeqNum = dataRow.Item("gAcctSeq").ToString
                    .Account = dataRow.Item("gAcct").ToString
                    .Amount = dataRow.Item("gAdjGross").ToString
                End With
                ' Fifty lines fill a request. After sending, holdCounter -1 makes the next ReDim
                ' Preserve shrink the array to one slot, so no request repeats earlier lines.
                If holdCounter = 49 Then
                    If Not ValidateAddPayTrans(ValidateInfo) Then
                        Return False
                    End If
                    holdCounter = -1
                End If
            Next
        Next
        ' Sends the remainder. With a multiple of 50 rows, holdCounter is already -1 and nothing
        ' extra is sent.
        If holdCounter <> -1 Then
            If Not ValidateAddPayTrans(ValidateInfo) Then
                Return False
            End If
        End If

        'Perform first actual validate. This accepts adjusted amounts and save the Accounts/Offsets tables
        ValidateInfo.Mode = ValidateAddPayTransBuffer.ValMode.Validate
        ' In Validate mode ValidateAddPayTransBuffer.ToString appends no account lines, so this
        ' request is the 84-character header with a line count of "00", even though PaylineAccts
        ' still holds the last batch.
        If Not ValidateAddPayTrans(ValidateInfo) Then
            Return False
        End If
        'Second actual validate happens in GetNewOffsetValues, which populates Accounts/Offsets with new Offsets

        Return True
    End Function

    ''' <summary>
    ''' Splits the validated _WarrantAccounts into two tables. Type T lines become the editable
    ''' transfer table and type O lines become the offset table, each numbered from 1 on its own.
    ''' Unlike the other builders, the transfer table has Decimal debit and credit columns, so the
    ''' 16-character amount text is parsed on entry. If _WarrantAccounts is Nothing, UBound throws
    ''' and that DataSet becomes Nothing.
    ''' </summary>
    Friend Sub BuildWarrantAccountDataSet()
        Dim tempDataTable As New DataTable
        Dim dataRow1 As DataRow
        Dim dataColumn1 As DataColumn
        Try
            _AccountData_DataSet = New DataSet
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gLine"
            dataColumn1.DataType = System.Type.GetType("System.Decimal")
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gAccount"
            dataColumn1.DataType = System.Type.GetType("System.String")
            dataColumn1.MaxLength = 60
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gDebit"
            dataColumn1.DataType = System.Type.GetType("System.Decimal")
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gCredit"
            dataColumn1.DataType = System.Type.GetType("System.Decimal")
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gDist"
            dataColumn1.DataType = System.Type.GetType("System.Decimal")
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gDesc"
            dataColumn1.DataType = System.Type.GetType("System.String")
            dataColumn1.MaxLength = 30
            tempDataTable.Columns.Add(dataColumn1)

            ' Counts only T lines, so gLine stays contiguous even when O lines are interleaved in
            ' the reply.
            Dim holdCounter As Integer = 0
            For ctr As Integer = 0 To UBound(_WarrantAccounts)
                With _WarrantAccounts(ctr)
                    If .AcctType = "T" Then
                        holdCounter += 1
                        dataRow1 = tempDataTable.NewRow
                        Try
                            dataRow1.Item("gLine") = holdCounter
                            dataRow1.Item("gAccount") = .Account
                            dataRow1.Item("gDebit") = .Debit
                            dataRow1.Item("gCredit") = .Credit
                            ' The district comes from a 3-character field and is trimmed before
                            ' the Decimal column converts it.
                            dataRow1.Item("gDist") = .District.Trim
                            dataRow1.Item("gDesc") = ""
                        Catch
                        End Try
                        tempDataTable.Rows.Add(dataRow1)
                    End If
                End With
            Next
            tempDataTable.AcceptChanges()
            _AccountData_DataSet.Tables.Add(tempDataTable)
        Catch ex As Exception
            _AccountData_DataSet = Nothing
        End Try

        '''Offset accounts
        tempDataTable = New DataTable
        Try
            _OffSetData_DataSet = New DataSet
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gLine"
            dataColumn1.DataType = System.Type.GetType("System.Decimal")
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gAccount"
            dataColumn1.DataType = System.Type.GetType("System.String")
            dataColumn1.MaxLength = 60
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gDebit"
            dataColumn1.DataType = System.Type.GetType("System.String")
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gCredit"
            dataColumn1.DataType = System.Type.GetType("System.String")
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gDist"
            dataColumn1.DataType = System.Type.GetType("System.Decimal")
            tempDataTable.Columns.Add(dataColumn1)
            dataColumn1 = New DataColumn
            dataColumn1.ColumnName = "gDesc"
            dataColumn1.DataType = System.Type.GetType("System.String")
            dataColumn1.MaxLength = 30
            tempDataTable.Columns.Add(dataColumn1)

            ' A fresh counter, so the offset table's lines start at 1 regardless of how many T
            ' lines came first.
            Dim holdCounter As Integer = 0
            For ctr As Integer = 0 To UBound(_WarrantAccounts)
                With _WarrantAccounts(ctr)
                    If .AcctType = "O" Then
                        holdCounter += 1
                        dataRow1 = tempDataTable.NewRow
                        Try
                            dataRow1.Item("gLine") = holdCounter
                            dataRow1.Item("gAccount") = .Account
                            dataRow1.Item("gDebit") = .Debit
                            dataRow1.Item("gCredit") = .Credit
                            dataRow1.Item("gDist") = .District.Trim
                            dataRow1.Item("gDesc") = ""
                        Catch
                        End Try
                        tempDataTable.Rows.Add(dataRow1)
                    End If
                End With
            Next
            tempDataTable.AcceptChanges()
            _OffSetData_DataSet.Tables.Add(tempDataTable)
        Catch ex As Exception
            _OffSetData_DataSet = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the header for the key from GetHeaderParmsAsString. A timeout leaves _DBErrorSuccess
    ''' False. _DGLHeader stays Nothing unless a 02 reply carried a record.
    ''' </summary>
    Friend Function GetHeader() As Boolean
        _DGLHeader = Nothing
        _DBErrorMessage = ""
        _DBErrorSuccess = False
        _NumOfRecsReturned = -1

        Dim holdString As String = GetHeaderParmsAsString()

        ' Lets any command still in flight finish before this one claims IsProcessing. Two
        ' commands therefore never share the flag or the callback's records.
        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        ' Handlers are attached per request and removed afterwards, so a later command's replies
        ' are not parsed here. Each handler also filters on the command and option pair it sent.
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessGetHeader
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "GLD", "GENERAL")
        ' Command "27", option "01" is sent with the 12-character key as data. ProcessGetHeader
        ' accepts only replies tagged with that same pair.
        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "27", "01", "00", "N", holdString)
        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        ' DoEvents keeps the UI responsive while blocking. Only the handler or HandleTimeout ends
        ' this loop, since both clear IsProcessing.
        Do While IsProcessing
            Application.DoEvents()
        Loop

        ' After a timeout, HandleTimeout has already detached both handlers. The Try blocks
        ' swallow any error from removing them again.
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessGetHeader
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        Return _DBErrorSuccess
    End Function

    ''' <summary>
    ''' Status 01 keeps waiting. Status 02 parses the first strRec_Size characters into _DGLHeader
    ''' and marks success, but keeps IsProcessing set, so the wait continues until status 03 ends
    ''' it. Status 04 or any other status records strInfo as the error and ends the wait at once.
    ''' </summary>
    Private Sub ProcessGetHeader(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If (MH.strCmd = "27" And MH.strOption = "01") Then
            Dim holdLength As Integer = CInt(MH.strRec_Size)
            Dim holdNumOfRecs As Integer = CInt(MH.strNum_Recs)
            Select Case MH.strStatus
                Case "01"
                    ' still processing
                    IsProcessing = True
                    Return
                Case "02"
                    ' last record, done processing
                    IsProcessing = True
                    ' A 02 reply without records leaves the header Nothing and success False, so
                    ' the later 03 makes GetHeader return False.
                    If holdNumOfRecs <= 0 Then
                        Return
                    End If
                    _DGLHeader = New D_GL_HEADER("Initialize")
                    Dim holdString As String = Mid(strInfo, 1, holdLength)
                    ' FromString reads the text according to the server's data type, the same type
                    ' used when the header is later written back with AsString.
                    _DGLHeader = _DGLHeader.FromString(holdString, _MySocket.ServerDataType)
                    _DBErrorSuccess = True
                Case "03"
                    IsProcessing = False
                Case "04"
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
                    IsProcessing = False
                Case Else
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
                    IsProcessing = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as GetHeader with command "28". Its handler appends every record of every 02
    ''' reply to _DGLDetail.
    ''' </summary>
    Friend Function GetDetail() As Boolean
        _DGLDetail = Nothing
        _DBErrorMessage = ""
        _DBErrorSuccess = False
        _NumOfRecsReturned = -1

        Dim holdString As String = GetHeaderParmsAsString()

        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessGetDetail
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "GLD", "GENERAL")
        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "28", "01", "00", "N", holdString)
        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        Do While IsProcessing
            Application.DoEvents()
        Loop

        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessGetDetail
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        Return _DBErrorSuccess
    End Function

    ''' <summary>
    ''' Each 02 reply packs strNum_Recs records of strRec_Size characters back to back. With a size
    ''' of 200 and 3 records, the slices start at 1, 201 and 401. _NumOfRecsReturned keeps counting
    ''' across replies, so a second 02 reply appends rather than overwrites.
    ''' </summary>
    Private Sub ProcessGetDetail(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If (MH.strCmd = "28" And MH.strOption = "01") Then
            Dim holdLength As Integer = CInt(MH.strRec_Size)
            Dim holdNumOfRecs As Integer = CInt(MH.strNum_Recs)
            Select Case MH.strStatus
                Case "01"
                    ' still processing
                    IsProcessing = True
                    Return
                Case "02"
                    ' last record, done processing
                    IsProcessing = True
                    Dim holdStart As Integer = 1
                    ' A count of 0 skips the loop, leaving success False for this reply.
                    For ctr As Integer = 1 To holdNumOfRecs
                        _NumOfRecsReturned += 1
                        ReDim Preserve _DGLDetail(_NumOfRecsReturned)
                        _DGLDetail(_NumOfRecsReturned) = New D_GL_DETAIL("Initialize")
                        'build current string
                        Dim holdString As String = Mid(strInfo, holdStart, holdLength)
                        'use that current string to setup the next DGLDetail record by parsing it via the FromString function
                        _DGLDetail(_NumOfRecsReturned) = _DGLDetail(_NumOfRecsReturned).FromString(holdString, _MySocket.ServerDataType)
                        _DBErrorSuccess = True
                        holdStart = holdStart + holdLength
                    Next
                Case "03"
                    IsProcessing = False
                Case "04"
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
                    IsProcessing = False
                Case Else
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
                    IsProcessing = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same sequence with command "59", option "01". Control records are appended to _DGLControl by
    ''' ProcessGetOffset.
    ''' </summary>
    Friend Function GetOffset() As Boolean
        _DGLControl = Nothing
        _DBErrorMessage = ""
        _DBErrorSuccess = False
        _NumOfRecsReturned = -1

        Dim holdString As String = GetHeaderParmsAsString()

        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessGetOffset
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "GLD", "GENERAL")
        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "59", "01", "00", "N", holdString)
        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        Do While IsProcessing
            Application.DoEvents()
        Loop

        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessGetOffset
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        Return _DBErrorSuccess
    End Function

    ''' <summary>
    ''' Parses control records exactly as ProcessGetDetail parses detail records: fixed-length
    ''' slices, appended across replies, with success set once a record is parsed.
    ''' </summary>
    Private Sub ProcessGetOffset(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If (MH.strCmd = "59" And MH.strOption = "01") Then
            Dim holdLength As Integer = CInt(MH.strRec_Size)
            Dim holdNumOfRecs As Integer = CInt(MH.strNum_Recs)
            Select Case MH.strStatus
                Case "01"
                    ' still processing
                    IsProcessing = True
                    Return
                Case "02"
                    ' last record, done processing
                    IsProcessing = True
                    Dim holdStart As Integer = 1
                    For ctr As Integer = 1 To holdNumOfRecs
                        _NumOfRecsReturned += 1
                        ReDim Preserve _DGLControl(_NumOfRecsReturned)
                        _DGLControl(_NumOfRecsReturned) = New D_GL_CONTROL("Initialize")
                        'build current string
                        Dim holdString As String = Mid(strInfo, holdStart, holdLength)
                        'use that current string to setup the next DGLControl record by parsing it via the FromString function
                        _DGLControl(_NumOfRecsReturned) = _DGLControl(_NumOfRecsReturned).FromString(holdString, _MySocket.ServerDataType)
                        _DBErrorSuccess = True
                        holdStart = holdStart + holdLength
                    Next
                Case "03"
                    IsProcessing = False

                Case "04"
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
                    IsProcessing = False
                Case Else
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
                    IsProcessing = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Stores the buffer for the warrant calls that follow, clears AddDescription and sends the
    ''' 51-character buffer. Success comes from the 02 reply, which also supplies AddDescription.
    ''' The district and short year are copied into the key fields before sending, so they change
    ''' even if validation fails.
    ''' </summary>
    Friend Function ValidateAdd(ByVal Buffer As ValidateAddBuffer) As Boolean
        _AddBuffer = Buffer
        _AddDescription = ""
        _DBErrorMessage = ""
        _DBErrorSuccess = False
        _District = Buffer.District
        ' Keeps characters 3-4 of the fiscal year, so "1234" becomes "34", matching the two-digit
        ' Year used in the fetch key.
        _Year = Mid(Buffer.FiscalYear, 3, 2)
        _NumOfRecsReturned = -1

        Dim holdString As String = Buffer.ToString

        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessValidateAdd
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "PAYXFR", "GENERAL")
        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "03", "01", "00", "N", holdString)
        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        Do While IsProcessing
            Application.DoEvents()
        Loop

        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessValidateAdd
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        Return _DBErrorSuccess
    End Function

    Private Sub ProcessValidateAdd(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If (MH.strCmd = "03" And MH.strOption = "01") Then
            Dim holdLength As Integer = CInt(MH.strRec_Size)
            Dim holdNumOfRecs As Integer = CInt(MH.strNum_Recs)
            Select Case MH.strStatus
                Case "01"
                    ' still processing
                    IsProcessing = True
                    Return
                Case "02"
                    ' last record, done processing
                    IsProcessing = True
                    ' Keeps reply characters 2 to 31 and skips the first one.
                    _AddDescription = Mid(strInfo, 2, 30)
                    _DBErrorSuccess = True
                Case "03"
                    IsProcessing = False

                Case "04"
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
                    IsProcessing = False
                Case Else
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
                    IsProcessing = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Fetches the warrant's tagged sections and, when the reply parsed, builds the per-payline
    ''' DataSets. _PLHDCount is reset so the first payline section lands at index 0.
    ''' </summary>
    Friend Function GetWarrantAddRecords(ByVal Buffer As GetWarrantAddBuffer) As Boolean
        _DBErrorMessage = ""
        _DBErrorSuccess = False

        _WarrantData = Nothing
        _PLHDCount = -1

        _NumOfRecsReturned = -1

        Dim holdString As String = Buffer.ToString()

        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessGetWarrantAddRecords
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "PAYXFR", "GENERAL")
        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "03", "02", "00", "N", holdString)
        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        Do While IsProcessing
            Application.DoEvents()
        Loop

        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessGetWarrantAddRecords
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        Try
            ' The "no paylines" message appears only when the reply succeeded but produced no PLHD
            ' section. The caller then gets False with DBErrorMessage left empty.
            If _DBErrorSuccess = True Then
                If IsNothing(_WarrantData.PaylineData) Then
                    MessageBox.Show("No paylines exist for this warrant.")
                    Return False
                End If
            End If
        Catch
        End Try

        ' The payline tables are built only after a successful reply. ValidateAddFromWarrant and
        ' the payline editing methods depend on them.
        If _DBErrorSuccess Then Call BuildDataSetsForAccounts()
        Return _DBErrorSuccess
    End Function

    ''' <summary>
    ''' The 02 reply is a run of tagged sections, each made of a 4-character tag, a 4-digit length,
    ''' then that many characters. The loop reads the tag and length at holdPos and moves on by the
    ''' length plus 8. With a WRHD section of length 320 starting at 1, the next tag begins at 329.
    ''' A tag other than the six handled below is skipped by its length.
    ''' </summary>
    Private Sub ProcessGetWarrantAddRecords(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If (MH.strCmd = "03" And MH.strOption = "02") Then
            Dim holdLength As Integer = CInt(MH.strRec_Size)
            Dim holdNumOfRecs As Integer = CInt(MH.strNum_Recs)
            Select Case MH.strStatus
                Case "01"
                    ' still processing
                    IsProcessing = True
                    ' Each 01 reply starts a new Warrant, so data from an earlier warrant does not
                    ' carry over.
                    _WarrantData = New Warrant()
                    Return
                Case "02"
                    ' last record, done processing
                    IsProcessing = True

                    Try
                        If holdNumOfRecs > 0 Then
                            ' Parse out WarrantData
                            Dim holdPos As Integer = 1
                            ' Parsing stops once holdPos reaches strRec_Size, so that header value
                            ' bounds how much of strInfo is read.
                            Do Until holdPos >= holdLength
                                Dim holdWhich As String = Mid(strInfo, holdPos, 4)
                                ' A non-numeric length makes CInt throw. The outer Try then
                                ' abandons the rest of the reply, but success is still set below.
                                Dim holdSize As Integer = CInt(Mid(strInfo, holdPos + 4, 4))
                                If holdWhich.Trim = "WRHD" Then
                                    ' Parse out the Warrant Header
                                    _WarrantData = New Warrant()
                                    Dim holdString As String = Mid(strInfo, holdPos + 8, holdSize)
                                    With _WarrantData
                                        ' Fields are cut at fixed 1-based positions of the section
                                        ' text. HistoryDisp1 and HistoryDisp2 take characters 1-79
                                        ' and 80-158 of the same text. WRHD replaces _WarrantData,
                                        ' so it must come before any PLHD section or those
                                        ' paylines are lost.
                                        .SSN = Mid(holdString, 11, 11)
                                        .Name = Mid(holdString, 23, 41)
                                        .WarrNo = Mid(holdString, 90, 8)
                                        .WarrSoucre = Mid(holdString, 99, 1)
                                        .WarrStat = Mid(holdString, 100, 1)
                                        .DatePaid = Mid(holdString, 117, 10)
                                        .PeriodEnd = Mid(holdString, 144, 10)
                                        .Gross = Mid(holdString, 165, 8)
                                        .FIT = Mid(holdString, 179, 8)
                                        .SIT = Mid(holdString, 192, 8)
                                        .SDI = Mid(holdString, 205, 7)
                                        .VD = Mid(holdString, 217, 8)
                                        .SB = Mid(holdString, 229, 8)
                                        .FICA = Mid(holdString, 244, 8)
                                        .MEDI = Mid(holdString, 258, 8)
                                        .Retire = Mid(holdString, 271, 8)
                                        .EIC = Mid(holdString, 284, 7)
                                        .TSA = Mid(holdString, 296, 8)
                                        .NET = Mid(holdString, 308, 8)
                                        .HistoryDisp1 = Mid(holdString, 1, 79)
                                        .HistoryDisp2 = Mid(holdString, 80, 79)
                                    End With
                                End If
                                If holdWhich.Trim = "PLHD" Then
                                    ' Parse out the Payline Header
                                    _PLHDCount += 1
                                    ' Extends PaylineData by one slot per PLHD section, keeping
                                    ' the earlier paylines in arrival order.
                                    ReDim Preserve _WarrantData.PaylineData(_PLHDCount)
                                    _WarrantData.PaylineData(_PLHDCount) = New Payline()
                                    Dim holdString As String = Mid(strInfo, holdPos + 8, holdSize)
                                    With _WarrantData.PaylineData(_PLHDCount)
                                        .SEQ = Mid(holdString, 79, 2)
                                        .PositionNo = Mid(holdString, 82, 6)
                                        .Rate = Mid(holdString, 89, 9)
                                        .Units = Mid(holdString, 99, 6)
                                        .RateType = Mid(holdString, 106, 2)
                                        .PU = Mid(holdString, 108, 1)
                                        .Gross = Mid(holdString, 110, 9)
                                        .PayType = Mid(holdString, 120, 4)
                                        .SDP = Mid(holdString, 125, 6)
                                        .PayBeg = Mid(holdString, 132, 2)
                                        .PayEnd = Mid(holdString, 135, 2)
                                        .RetBase = Mid(holdString, 139, 10)
                                        .RetCodes = Mid(holdString, 151, 6)
                                        .PaySched = Mid(holdString, 243, 6)
                                        .SUI = Mid(holdString, 252, 1)
                                        .BEN = Mid(holdString, 254, 1)
                                        .DateStart = Mid(holdString, 259, 10)
                                        .DateEnd = Mid(holdString, 270, 10)
                                        .UserField = Mid(holdString, 283, 6)
                                        .ContractPay = Mid(holdString, 290, 10)
                                        .ContractCtrl = Mid(holdString, 301, 2)
                                    End With
                                End If

                                'Parse out the Payline Accounts
                                If holdWhich.Trim = "PLAC" Then
                                    ' Each account line names its payline in its first two
                                    ' characters. It is attached to the first payline whose SEQ
                                    ' equals them exactly, spaces included, and dropped when none
                                    ' matches. A PLAC section therefore has to follow its PLHD
                                    ' section.
                                    Dim holdString As String = Mid(strInfo, holdPos + 8, holdSize)
                                    Dim holdPLSeq As String = Mid(holdString, 1, 2)
                                    Try
                                        Dim holdIndex As Integer = -1
                                        ' With no payline yet, PaylineData is Nothing and UBound
                                        ' throws. The Try then drops this account line.
                                        For ctr1 As Integer = 0 To UBound(_WarrantData.PaylineData)
                                            If _WarrantData.PaylineData(ctr1).SEQ = holdPLSeq Then
                                                holdIndex = ctr1
                                                Exit For
                                            End If
                                        Next
                                        If holdIndex <> -1 Then
                                            'Add account Items
                                            Dim thisLine As Integer = -1
                                            ' The first account of a payline creates a one-slot
                                            ' array; each later account extends it by one.
                                            If IsNothing(_WarrantData.PaylineData(holdIndex).Accounts) Then
                                                thisLine = 0
                                                ReDim _WarrantData.PaylineData(holdIndex).Accounts(thisLine)
                                                _WarrantData.PaylineData(holdIndex).Accounts(thisLine) = New PaylineAcct
                                            Else
                                                thisLine = UBound(_WarrantData.PaylineData(holdIndex).Accounts) + 1
                                                ReDim Preserve _WarrantData.PaylineData(holdIndex).Accounts(thisLine)
                                                _WarrantData.PaylineData(holdIndex).Accounts(thisLine) = New PaylineAcct
                                            End If
                                            With _WarrantData.PaylineData(holdIndex).Accounts(thisLine)
                                                .PLSeqNo = Mid(holdString, 1, 2)
                                                .AcctSeq = Mid(holdString, 3, 2)
                                                .AcctClass = Mid(holdString, 5, 60)
                                                .Amount = Mid(holdString, 65, 10)
                                            End With
                                        End If
                                    Catch
                                    End Try
                                End If

                                'Parse out the Paylines Financial amonts
                                If holdWhich.Trim = "PLFT" Then
                                    ' Matched to its payline the same way as PLAC. It sets
                                    ' PLSeqNo, which BuildDataSetsForAccounts uses in the table
                                    ' name, plus the adjusted gross and total.
                                    Dim holdString As String = Mid(strInfo, holdPos + 8, holdSize)
                                    Dim holdPLSeq As String = Mid(holdString, 1, 2)
                                    Try
                                        Dim holdIndex As Integer = -1
                                        For ctr1 As Integer = 0 To UBound(_WarrantData.PaylineData)
                                            If _WarrantData.PaylineData(ctr1).SEQ = holdPLSeq Then
                                                holdIndex = ctr1
                                                Exit For
                                            End If
                                        Next
                                        If holdIndex <> -1 Then
                                            'Add account Items
                                            With _WarrantData.PaylineData(holdIndex)
                                                .PLSeqNo = Mid(holdString, 1, 2)
                                                .AdjGross = Mid(holdString, 3, 10)
                                                .PLTotal = Mid(holdString, 13, 10)
                                            End With
                                        End If
                                    Catch
                                    End Try
                                End If
                                'Parse out the Warrant Footer
                                If holdWhich.Trim = "WRFT" Then
                                    ' Keeps the first 28 characters of the footer section.
                                    Dim holdString As String = Mid(strInfo, holdPos + 8, holdSize)
                                    Try
                                        _WarrantData.Footer = Mid(holdString, 1, 28)
                                    Catch
                                    End Try
                                End If
                                ' Each HIST section appends one 78-character line to History,
                                ' creating the array on the first one.
                                If holdWhich.Trim = "HIST" Then
                                    Dim holdString As String = Mid(strInfo, holdPos + 8, holdSize)
                                    'Parse out the Warrant History Lines
                                    Try
                                        Dim holdWhichLine As Integer = -1
                                        If IsNothing(_WarrantData.History) Then
                                            holdWhichLine = 0
                                            ReDim _WarrantData.History(holdWhichLine)
                                        Else
                                            holdWhichLine = UBound(_WarrantData.History) + 1
                                            ReDim Preserve _WarrantData.History(holdWhichLine)
                                        End If
                                        _WarrantData.History(holdWhichLine) = Mid(holdString, 1, 78)
                                    Catch
                                    End Try
                                End If
                                ' The 8 covers the tag and the length field before the section
                                ' body.
                                holdPos = holdPos + holdSize + 8
                            Loop
                        End If
                    Catch
                    End Try

                    ' Set even when parsing stopped early inside the Try, so a partly parsed
                    ' warrant still counts as success.
                    _DBErrorSuccess = True
                Case "03"
                    IsProcessing = False
                Case "04"
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
                    IsProcessing = False
                Case Else
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
                    IsProcessing = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sends one request in Load, Validate or Update mode and records the mode for the handler.
    ''' Each call overwrites _DBErrorSuccess and _DBErrorMessage, so a batched caller has to check
    ''' every result before the next call, as the callers here do.
    ''' </summary>
    Friend Function ValidateAddPayTrans(ByVal Buffer As ValidateAddPayTransBuffer) As Boolean
        _CallingMode = Buffer.Mode
        ' Validate clears the account lines so only this reply's lines remain. Update clears the
        ' added number so a failed update leaves it empty.
        If _CallingMode = ValidateAddPayTransBuffer.ValMode.Validate Then
            _WarrantAccounts = Nothing
        End If
        If _CallingMode = ValidateAddPayTransBuffer.ValMode.Update Then
            _AddedTransferNumber = ""
        End If

        _DBErrorMessage = ""
        _DBErrorSuccess = False

        _NumOfRecsReturned = -1

        Dim holdString As String = Buffer.ToString()

        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessValidateAddPayTrans
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "PAYXFR", "GENERAL")
        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "03", "03", "00", "N", holdString)
        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        Do While IsProcessing
            Application.DoEvents()
        Loop

        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessValidateAddPayTrans
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        Return _DBErrorSuccess
    End Function
    ''' <summary>
    ''' Unlike most handlers, 02 sets success before parsing. Load replies give the add description
    ''' at characters 91-120. Validate replies are fixed-length lines: district 1-3, type 4, account
    ''' 5-64, debit 65-80 and credit 81-96. Update replies give the transfer number at 100-105 when
    ''' ServerDataType is "QDBI", and at 97-102 otherwise.
    ''' </summary>
    Private Sub ProcessValidateAddPayTrans(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If (MH.strCmd = "03" And MH.strOption = "03") Then
            Dim holdLength As Integer = CInt(MH.strRec_Size)
            Dim holdNumOfRecs As Integer = CInt(MH.strNum_Recs)
            Select Case MH.strStatus
                Case "01"
                    ' still processing
                    IsProcessing = True
                Case "02"
                    ' last record, done processing
                    IsProcessing = True
                    _DBErrorSuccess = True
                    'Payline 
                    If _CallingMode = ValidateAddPayTransBuffer.ValMode.Load Then
                        ' Writes into _WarrantData, so GetWarrantAddRecords must have filled it
                        ' before any Load request.
                        _WarrantData.WarrantAddDesc = Mid(strInfo, 91, 30)
                    End If
                    ' Lines are appended across 02 replies, as in the fetch handlers, because
                    ' _NumOfRecsReturned is reset only by the calling method.
                    If _CallingMode = ValidateAddPayTransBuffer.ValMode.Validate Then
                        Dim holdStart As Integer = 1
                        For ctr As Integer = 1 To holdNumOfRecs
                            _NumOfRecsReturned += 1
                            ReDim Preserve _WarrantAccounts(_NumOfRecsReturned)
                            _WarrantAccounts(_NumOfRecsReturned) = New WarrantAcct
                            'build current string
                            Dim holdString As String = Mid(strInfo, holdStart, holdLength)
                            With _WarrantAccounts(_NumOfRecsReturned)
                                .District = Mid(holdString, 1, 3)
                                .AcctType = Mid(holdString, 4, 1)
                                .Account = Mid(holdString, 5, 60)
                                .Debit = Mid(holdString, 65, 16)
                                .Credit = Mid(holdString, 81, 16)
                            End With
                            holdStart = holdStart + holdLength
                        Next
                    End If
                    ' The position differs by the proxy's server data type. EntryPoint's proxy is
                    ' consulted here rather than _MySocket.
                    If _CallingMode = ValidateAddPayTransBuffer.ValMode.Update Then
                        If EntryPoint.GLSocketProxy.ServerDataType = "QDBI" Then
                            _AddedTransferNumber = Mid(strInfo, 100, 6)
                        Else
                            _AddedTransferNumber = Mid(strInfo, 97, 6)
                        End If
                    End If
                Case "03" 'Success - Done Processing
                    IsProcessing = False
                Case "04"
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
                    IsProcessing = False
                Case Else
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
                    IsProcessing = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Requests new offset lines for the transfer accounts in the buffer. Success is set by the 03
    ''' status rather than 02, so a reply without lines still succeeds with _NewOffsets left
    ''' Nothing.
    ''' </summary>
    Friend Function CallForNewOffsets(ByVal Buffer As GetNewOffsetsBuffer) As Boolean
        _NewOffsets = Nothing
        _DBErrorMessage = ""
        _DBErrorSuccess = False
        _NumOfRecsReturned = -1

        Dim holdString As String = Buffer.ToString()

        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessCallForNewOffsets
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "GLD", "GENERAL")
        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "59", "04", "00", "N", holdString)
        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        Do While IsProcessing
            Application.DoEvents()
        Loop

        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessCallForNewOffsets
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        Return _DBErrorSuccess
    End Function

    ''' <summary>
    ''' Cuts each 02 reply into strRec_Size slices and lets OffsetReturnBuffer.FromString split each
    ''' slice at fixed positions. Lines are appended across replies.
    ''' </summary>
    Private Sub ProcessCallForNewOffsets(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If (MH.strCmd = "59" And MH.strOption = "04") Then
            Dim holdLength As Integer = CInt(MH.strRec_Size)
            Dim holdNumOfRecs As Integer = CInt(MH.strNum_Recs)
            Select Case MH.strStatus
                Case "01"
                    ' still processing
                    IsProcessing = True
                Case "02"
                    ' last record, done processing
                    IsProcessing = True
                    Dim holdStart As Integer = 1
                    For ctr As Integer = 1 To holdNumOfRecs
                        _NumOfRecsReturned += 1
                        ReDim Preserve _NewOffsets(_NumOfRecsReturned)
                        _NewOffsets(_NumOfRecsReturned) = New OffsetReturnBuffer
                        'build current string
                        Dim holdString As String = Mid(strInfo, holdStart, holdLength)
                        _NewOffsets(_NumOfRecsReturned).FromString(holdString)
                        holdStart = holdStart + holdLength
                    Next
                Case "03"
                    IsProcessing = False
                    ' Success here depends only on the final status, not on how many lines
                    ' arrived.
                    _DBErrorSuccess = True
                Case "04"
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
                    IsProcessing = False
                Case Else
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
                    IsProcessing = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Asks for the next transfer number for the buffer's district, year and code. It succeeds only
    ''' when the 02 reply has "Y" at position 10; then characters 11-16 become AutoNumber. A reply
    ''' without "Y" returns False with an empty message.
    ''' </summary>
    Friend Function GetNextAutoNumber(ByVal Buffer As GetNextAutoNumberBuffer) As Boolean
        _AutoNumber = ""
        _DBErrorMessage = ""
        _DBErrorSuccess = False

        Dim holdString As String = Buffer.ToString()

        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessGetNextAutoNumber
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "PAYXFR", "GENERAL")
        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "10", "01", "00", "N", holdString)
        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        Do While IsProcessing
            Application.DoEvents()
        Loop

        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessGetNextAutoNumber
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        Return _DBErrorSuccess
    End Function
    Private Sub ProcessGetNextAutoNumber(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If (MH.strCmd = "10" And MH.strOption = "01") Then
            Dim holdLength As Integer = CInt(MH.strRec_Size)
            Dim holdNumOfRecs As Integer = CInt(MH.strNum_Recs)
            Select Case MH.strStatus
                Case "01"
                    ' still processing
                    IsProcessing = True
                Case "02"
                    ' last record, done processing
                    IsProcessing = True
                    ' The request also carries "Y" at position 10, so a reply whose flag is still
                    ' "Y" there yields the number.
                    If Mid(strInfo, 10, 1) = "Y" Then
                        _DBErrorSuccess = True
                        _AutoNumber = Mid(strInfo, 11, 6)
                    Else
                        _DBErrorSuccess = False
                    End If

                Case "03"
                    IsProcessing = False
                Case "04"
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
                    IsProcessing = False
                Case Else
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
                    IsProcessing = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sends the whole header as one record of D_GL_HEADER size and waits for the reply. AsString
    ''' runs before _MySocket is reassigned, so it uses the proxy set by an earlier command.
    ''' </summary>
    Friend Function UpdateGLHeader() As Boolean
        _DBErrorMessage = ""
        _DBErrorSuccess = False
        ' The timeout text is set before sending. If HandleTimeout ends the wait, this message is
        ' what the caller sees. A reply from the server replaces it.
        _DBErrorMessage = "Time out occurred while sending header"

        Dim holdString As String = ""
        holdString = _DGLHeader.AsString(_MySocket.ServerDataType)

        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLHeader
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "GLD", "GENERAL")
        ' The trailing arguments are "GLDSYS", the header's TransCode, the record size from
        ' GetSize and a count of 1. The batch calls use the same shape with their own sizes and
        ' counts.
        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "42", "01", "00", "N", holdString, "GLDSYS", _DGLHeader.TransCode, D_GL_HEADER.GetSize(_MySocket.ServerDataType), 1)
        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        Do While IsProcessing
            Application.DoEvents()
        Loop

        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLHeader
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        Return _DBErrorSuccess
    End Function

    ''' <summary>
    ''' Any reply with the matching pair ends the wait. A success clears the timeout text set before
    ''' sending.
    ''' </summary>
    Private Sub ProcessUpdateGLHeader(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If (MH.strCmd = "42" And MH.strOption = "01") Then
            ' Only status 03 counts as success, as for the other update steps.
            Select Case MH.strStatus
                Case "03"
                    _DBErrorSuccess = True
                    _DBErrorMessage = ""
                Case Else
                    _DBErrorSuccess = False
                    _DBErrorMessage = strInfo
            End Select
            IsProcessing = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the detail stream with sub-option "01" and the transfer key. It clears IsProcessing
    ''' right after sending instead of waiting, so the next call can send at once. It always returns
    ''' False, and UpdatePayrollTransfer does not check its result.
    ''' </summary>
    Friend Function UpdateGLDetailStart(ByVal holdKey As String) As Boolean
        _DBErrorMessage = ""
        _DBErrorSuccess = False

        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLDetail
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "GLD", "GENERAL")
        'Up 42 02  SS
        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "42", "02", "01", "N", holdKey, "GLDSYS", _DGLHeader.TransCode, 0, 0)

        ' No wait loop follows this send, so a reply that arrives after the handler is removed is
        ' not parsed by this class.
        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        ' Clearing the flag here lets the next batch call skip its first wait loop.
        _DBErrorSuccess = False
        IsProcessing = False

        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLDetail
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        Return _DBErrorSuccess
    End Function

    ''' <summary>
    ''' Joins the batch's records into one string and sends it with the per-record size and the
    ''' record count. Like the start step, it does not wait, and it always returns False.
    ''' </summary>
    Friend Function UpdateGLDetail(ByVal pGLDetail() As D_GL_DETAIL) As Boolean
        _DBErrorMessage = ""
        _DBErrorSuccess = False

        Dim holdString As String = ""
        For ctr As Integer = 0 To UBound(pGLDetail)
            holdString = holdString & pGLDetail(ctr).AsString(_MySocket.ServerDataType)
        Next

        ' The count sent is the number of records, one more than UBound, so a batch of 24 records
        ' sends 24.
        Dim ArraySizeAdd As Integer = UBound(pGLDetail) + 1

        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLDetail
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "GLD", "GENERAL")
        'Up 42 02 CC 
        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "42", "02", "02", "N", holdString, "GLDSYS", _DGLHeader.TransCode, _
        D_GL_DETAIL.GetSize(_MySocket.ServerDataType), ArraySizeAdd)
        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        _DBErrorSuccess = False
        IsProcessing = False
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLDetail
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        Return _DBErrorSuccess
    End Function

    ''' <summary>
    ''' Closes the detail stream with sub-option "03" and the literal "End of data", then waits. Its
    ''' reply decides whether UpdatePayrollTransfer goes on to commit.
    ''' </summary>
    Friend Function UpdateGLDetailEnd() As Boolean
        _DBErrorMessage = ""
        _DBErrorSuccess = False
        Dim holdString As String = "End of data"

        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLDetail
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "GLD", "GENERAL")

        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "42", "02", "03", "N", holdString, "GLDSYS", _DGLHeader.TransCode, 0, 0)
        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        Do While IsProcessing
            Application.DoEvents()
        Loop

        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLDetail
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        Return _DBErrorSuccess
    End Function

    ''' <summary>
    ''' Shared by the start, batch and end steps of the detail stream. Only status 03 counts as
    ''' success, any matching reply ends the wait, and the server text is kept in _DBErrorMessage
    ''' even on success.
    ''' </summary>
    Private Sub ProcessUpdateGLDetail(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If (MH.strCmd = "42" And MH.strOption = "02") Then
            Try
                Select Case MH.strStatus
                    Case "03"
                        _DBErrorSuccess = True
                        _DBErrorMessage = strInfo
                    Case Else
                        _DBErrorSuccess = False
                        _DBErrorMessage = strInfo
                End Select
            Catch ex As Exception

            End Try
            IsProcessing = False
        End If
    End Sub

    ''' <summary>
    ''' Sent only after the detail stream has ended with status 03. It waits for a matching reply,
    ''' which sets the result.
    ''' </summary>
    Friend Function UpdateGLCommit() As Boolean
        _DBErrorMessage = ""
        _DBErrorSuccess = False

        _DBErrorMessage = ""
        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLCommit
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "GLD", "GENERAL")
        ' Option "03" with the literal "Commit Transaction", a size of 0 and a count of 1.
        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "42", "03", "00", "N", "Commit Transaction", "GLDSYS", _DGLHeader.TransCode, 0, 1)

        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        Do While IsProcessing
            Application.DoEvents()
        Loop

        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLCommit
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        Return _DBErrorSuccess
    End Function

    Private Sub ProcessUpdateGLCommit(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If (MH.strCmd = "42" And MH.strOption = "03") Then
            Try
                Select Case MH.strStatus
                    Case "03"
                        _DBErrorSuccess = True
                        _DBErrorMessage = strInfo
                    Case Else
                        _DBErrorSuccess = False
                        _DBErrorMessage = strInfo
                End Select
            Catch
            End Try
            IsProcessing = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the balance-post stream. The type argument is "BALANCE_POST" rather than the header's
    ''' TransCode. Like the other start steps, it does not wait and always returns False.
    ''' </summary>
    Friend Function UpdateBalPostStart(ByVal holdKey As String) As Boolean
        _DBErrorMessage = ""
        _DBErrorSuccess = False

        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateBalPost
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "GLD", "GENERAL")
        ' The key is reference district plus reference year, as built by UpdatePayrollTransfer.
        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "29", "01", "01", "N", holdKey, "GLDSYS", "BALANCE_POST", 0, 0)
        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        _DBErrorSuccess = False
        IsProcessing = False
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateBalPost
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        Return _DBErrorSuccess
    End Function

    ''' <summary>
    ''' Sends one batch of balance records joined into a string with their size and count. It does
    ''' not wait, and it always returns False.
    ''' </summary>
    Friend Function UpdateBalPost(ByVal pBalPost() As BALANCE_POST) As Boolean
        _DBErrorMessage = ""
        _DBErrorSuccess = False

        Dim holdString As String = ""
        For ctr As Integer = 0 To UBound(pBalPost)
            holdString = holdString & pBalPost(ctr).AsString(_MySocket.ServerDataType)
        Next

        Dim ArraySizeAdd As Integer = UBound(pBalPost) + 1

        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateBalPost
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "GLD", "GENERAL")

        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "29", "01", "02", "N", holdString, "GLDSYS", "BALANCE_POST", _
        BALANCE_POST.GetSize(_MySocket.ServerDataType), ArraySizeAdd)

        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        _DBErrorSuccess = False
        IsProcessing = False
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateBalPost
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        Return _DBErrorSuccess
    End Function

    ''' <summary>
    ''' Closes the balance-post stream and waits. This is the only balance-post step whose result
    ''' UpdatePayrollTransfer checks.
    ''' </summary>
    Friend Function UpdateBalPostEnd() As Boolean
        _DBErrorMessage = ""
        _DBErrorSuccess = False

        Dim holdString As String = "End of data"

        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateBalPost
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "GLD", "GENERAL")

        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "29", "01", "03", "N", holdString, _
        "GLDSYS", "BALANCE_POST", 0, 0)

        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        Do While IsProcessing
            Application.DoEvents()
        Loop

        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateBalPost
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        Return _DBErrorSuccess
    End Function

    ''' <summary>
    ''' Handles replies to every balance-post step. Only status 03 counts as success, and any
    ''' matching reply ends the wait.
    ''' </summary>
    Private Sub ProcessUpdateBalPost(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If (MH.strCmd = "29" And MH.strOption = "01") Then
            Try
                Select Case MH.strStatus
                    Case "03"
                        _DBErrorSuccess = True
                        _DBErrorMessage = strInfo

                    Case Else
                        _DBErrorSuccess = False
                        _DBErrorMessage = strInfo
                End Select
            Catch
            End Try
            IsProcessing = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the control-record stream with command "59", option "02", sub-option "01" and the
    ''' transfer key. It does not wait, and it always returns False.
    ''' </summary>
    Friend Function UpdateGLControlStart(ByVal holdKey As String) As Boolean
        _DBErrorMessage = ""
        _DBErrorSuccess = False

        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLControl
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "GLD", "GENERAL")

        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "59", "02", "01", "N", holdKey, "GLDSYS", _DGLHeader.TransCode, 0, 0)

        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        _DBErrorSuccess = False
        IsProcessing = False
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLControl
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        Return _DBErrorSuccess
    End Function


    ''' <summary>
    ''' Sends one batch of control records with their size and count, in the same way UpdateGLDetail
    ''' sends detail batches. It does not wait, and it always returns False.
    ''' </summary>
    Friend Function UpdateGLControl(ByVal pGLControl() As D_GL_CONTROL) As Boolean
        _DBErrorMessage = ""
        _DBErrorSuccess = False

        Dim holdString As String = ""
        For ctr As Integer = 0 To UBound(pGLControl)
            holdString = holdString & pGLControl(ctr).AsString(_MySocket.ServerDataType)
        Next

        Dim ArraySizeAdd As Integer = UBound(pGLControl) + 1

        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLControl
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "GLD", "GENERAL")

        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "59", "02", "02", "N", holdString, "GLDSYS", _DGLHeader.TransCode, _
        D_GL_CONTROL.GetSize(_MySocket.ServerDataType), ArraySizeAdd)

        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        _DBErrorSuccess = False
        IsProcessing = False
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLControl
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        Return _DBErrorSuccess
    End Function

    ''' <summary>
    ''' Closes the control stream with "End of data" and waits. A failure here stops
    ''' UpdatePayrollTransfer before the offset balance posts.
    ''' </summary>
    Friend Function UpdateGLControlEnd() As Boolean
        _DBErrorMessage = ""
        _DBErrorSuccess = False

        Dim holdString As String = "End of data"

        Do While IsProcessing
            Application.DoEvents()
        Loop

        IsProcessing = True
        GLSCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        GLSCB.ResetRecords()
        GLSCB.SuppressStatus = True
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLControl
        AddHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = GLSocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("GLD", "GLD", "GENERAL")

        Dim holdCmd As New ServerCommandInfo(_MySocket.TaskInfo, "59", "02", "03", "N", holdString, "GLDSYS", _DGLHeader.TransCode, 0, 0)

        With _MySocket
            .CommandInfo = holdCmd
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        Do While IsProcessing
            Application.DoEvents()
        Loop

        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLControl
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        Return _DBErrorSuccess
    End Function

    ''' <summary>
    ''' Handles replies to every control-stream step. Only status 03 counts as success, and any
    ''' matching reply ends the wait.
    ''' </summary>
    Private Sub ProcessUpdateGLControl(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If (MH.strCmd = "59" And MH.strOption = "02") Then
            Try
                Select Case MH.strStatus
                    Case "03"
                        _DBErrorSuccess = True
                        _DBErrorMessage = strInfo
                    Case Else
                        _DBErrorSuccess = False
                        _DBErrorMessage = strInfo
                End Select
            Catch ex As Exception

            End Try
            IsProcessing = False
        End If
    End Sub
    ''' <summary>
    ''' Runs when GLSCB raises NotifyServerTimeout. It cannot tell which request was pending, so it
    ''' detaches every reply handler this class uses, then clears IsProcessing so the waiting
    ''' method's loop ends with whatever _DBErrorSuccess and _DBErrorMessage hold.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessGetHeader
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessGetDetail
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessGetOffset
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessValidateAdd
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessGetWarrantAddRecords
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessValidateAddPayTrans
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessCallForNewOffsets
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessGetNextAutoNumber
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLHeader
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLDetail
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLCommit
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateBalPost
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessUpdateGLControl
        Catch ex As Exception
        End Try
        Try
            RemoveHandler GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        ' Cleared before closing the progress display, so the waiting loop is released even if
        ' closing it throws.
        IsProcessing = False
        Try
            TELTANORGlobal.CloseProgress()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Holds one warrant exactly as the server sent it. Amounts, dates and codes stay as
    ''' fixed-width text cut by ProcessGetWarrantAddRecords.
    ''' </summary>
    Public Class Warrant
        Public SSN As String
        Public Name As String
        Public WarrNo As String
        Public WarrSoucre As String
        Public WarrStat As String
        Public DatePaid As String
        Public PeriodEnd As String
        Public Gross As String
        Public FIT As String
        Public SIT As String
        Public SDI As String
        Public VD As String
        Public SB As String
        Public FICA As String
        Public MEDI As String
        Public Retire As String
        Public EIC As String
        Public TSA As String
        Public NET As String
        Public Footer As String
        ''' <summary>
        ''' Filled in PLHD order. The index into this array is the CurrPayline argument of the
        ''' payline row methods.
        ''' </summary>
        Public PaylineData() As Payline
        ''' <summary>
        ''' Replaced by BuildDataSetsForAccounts with one table per payline, named "Payline" plus
        ''' PLSeqNo.
        ''' </summary>
        Public PLAccountDataSet As DataSet = New DataSet
        Public History() As String
        Public HistoryDisp1 As String
        Public HistoryDisp2 As String
        Public WarrantAddDesc As String
    End Class
    ''' <summary>
    ''' SEQ comes from the PLHD section and is the match key for PLAC and PLFT lines. PLSeqNo,
    ''' AdjGross and PLTotal come only from a PLFT section.
    ''' </summary>
    Public Class Payline
        Public SEQ As String
        Public PositionNo As String
        Public Rate As String
        Public Units As String
        Public RateType As String
        Public PU As String
        Public Gross As String
        Public PayType As String
        Public SDP As String
        Public PayBeg As String
        Public PayEnd As String
        Public RetBase As String
        Public RetCodes As String
        Public PaySched As String
        Public SUI As String
        Public BEN As String
        Public DateStart As String
        Public DateEnd As String
        Public UserField As String
        Public ContractPay As String
        Public ContractCtrl As String
        Public Accounts() As PaylineAcct
        Public PLSeqNo As String
        Public AdjGross As String
        Public PLTotal As String
    End Class
    ''' <summary>
    ''' One PLAC line. Its four fields fill the gPLSeqNo, gAcctSeq, gAcct and gAdjGross columns of
    ''' its payline table.
    ''' </summary>
    Public Class PaylineAcct
        Public PLSeqNo As String
        Public AcctSeq As String
        Public AcctClass As String
        Public Amount As String
    End Class
    ''' <summary>
    ''' One line of a Validate reply. AcctType "T" or "O" decides whether BuildWarrantAccountDataSet
    ''' puts it in the transfer table or the offset table.
    ''' </summary>
    Public Class WarrantAcct
        Public District As String
        Public AcctType As String
        Public Account As String
        Public Debit As String
        Public Credit As String
    End Class

    ''' <summary>
    ''' Request for ValidateAdd. Its District and FiscalYear are later reused by the warrant calls
    ''' through AddBuffer.
    ''' </summary>
    Public Class ValidateAddBuffer
        Public District As String
        Public FiscalYear As String
        Public ValidationType As ValType
        Public WarrantNo As String
        Public ProcessBen As String
        Public GenBenCredits As String
        Public ForceRemap As String
        Public TransactionNo As String
        Public TransCode As String
        Public TransYear As String

        Public Overrides Function ToString() As String
            Dim holdString As String = ""

            ' Starts from 51 spaces and overwrites fixed positions. The Mid statement writes no
            ' more than the given length, so a longer value is cut and a shorter one leaves
            ' spaces. A District of "7" becomes "007" at 1-3.
            holdString = holdString.PadRight(51, " "c)
            Mid(holdString, 1, 3) = District.PadLeft(3, "0"c)
            Mid(holdString, 4, 4) = FiscalYear
            ' Position 8 holds "W" or "T". A warrant request fills 9-16 with the warrant number,
            ' while a transfer request fills 20-25 with the transaction number, leaving the other
            ' range blank.
            If ValidationType = ValType.Warrant Then
                Mid(holdString, 8, 1) = "W"
                Mid(holdString, 9, 8) = WarrantNo.PadLeft(8, "0"c)
            Else
                Mid(holdString, 8, 1) = "T"
                Mid(holdString, 20, 6) = TransactionNo.PadLeft(6, "0"c)
            End If
            Mid(holdString, 17, 1) = ProcessBen
            Mid(holdString, 18, 1) = GenBenCredits
            Mid(holdString, 19, 1) = ForceRemap
            Mid(holdString, 26, 2) = TransCode.PadRight(2, " "c)
            Mid(holdString, 28, 4) = TransYear

            Return holdString
        End Function

        Public Enum ValType
            Warrant = 0
            Transfer = 1
        End Enum
    End Class
    ''' <summary>
    ''' Request for GetWarrantAddRecords: 35 characters with the district at 1-3, the year at 4-7
    ''' and the warrant number zero-padded at 8-15.
    ''' </summary>
    Public Class GetWarrantAddBuffer
        Public District As String
        Public FiscalYear As String
        Public WarrantNo As String

        Public Overrides Function ToString() As String
            Dim holdString As String = ""

            holdString = holdString.PadRight(35, " "c)
            Mid(holdString, 1, 3) = District.PadLeft(3, "0"c)
            Mid(holdString, 4, 4) = FiscalYear
            ' Here the warrant number starts at position 8, one earlier than in ValidateAddBuffer
            ' and ValidateAddPayTransBuffer.
            Mid(holdString, 8, 8) = WarrantNo.PadLeft(8, "0"c)

            Return holdString
        End Function
    End Class
    ''' <summary>
    ''' Builds an 84-character header followed by one line per account. The mode letter L, V or U
    ''' goes at 16. Update adds the transfer number at 19-24 when given, the description at 25-54
    ''' and the date at 55-64. The multi-send flag S, C or D goes at 65, and the line count at
    ''' 17-18. Load appends payline lines, Update appends transfer lines, and Validate appends none.
    ''' </summary>
    Public Class ValidateAddPayTransBuffer
        Public District As String
        Public FiscalYear As String
        Public WarrantNo As String
        Public Mode As ValMode
        Public TransferNumber As String = ""
        Public TransferDesc As String = ""
        Public TransferDate As Date = TELTANORDateTimePicker2.ZERO_DATE
        Public PaylineAccts() As PaylineAcctsForAdd
        Public TransferAccts() As TransferAcctsForAdd
        Public MultiSendMode As MultiSend = ValidateAddPayTransBuffer.MultiSend.NotUsed

        Public Overrides Function ToString() As String
            Dim holdString As String = ""

            holdString = holdString.PadRight(84, " "c)
            Mid(holdString, 1, 3) = District.PadLeft(3, "0"c)
            Mid(holdString, 4, 4) = FiscalYear
            Mid(holdString, 8, 8) = WarrantNo.PadLeft(8, "0"c)
            If Mode = ValMode.Load Then
                Mid(holdString, 16, 1) = "L"
            End If
            If Mode = ValMode.Validate Then
                Mid(holdString, 16, 1) = "V"
            End If
            If Mode = ValMode.Update Then
                Mid(holdString, 16, 1) = "U"
                If TransferNumber.Trim <> "" Then
                    Mid(holdString, 19, 6) = TransferNumber.PadLeft(6, "0"c)
                End If
                Mid(holdString, 25, 30) = TransferDesc.PadRight(30, " "c)
                ' A zero date leaves 55-64 blank instead of sending the zero date's text.
                If isZeroDate(TransferDate) = False Then
                    Mid(holdString, 55, 10) = TransferDate.ToString("MM/dd/yyyy")
                End If
            End If

            ' With NotUsed, position 65 stays a space, which is how single requests go out.
            Select Case MultiSendMode
                Case MultiSend.Start
                    Mid(holdString, 65, 1) = "S"
                Case MultiSend.Repeat
                    Mid(holdString, 65, 1) = "C"
                Case MultiSend.Done
                    Mid(holdString, 65, 1) = "D"
            End Select

            Dim NumOfLines As Integer = 0
            If Mode = ValMode.Load Then
                For ctr As Integer = 0 To UBound(PaylineAccts)
                    NumOfLines += 1
                    holdString = holdString & PaylineAccts(ctr).ToString
                Next
            End If
            If Mode = ValMode.Update Then
                For ctr As Integer = 0 To UBound(TransferAccts)
                    NumOfLines += 1
                    holdString = holdString & TransferAccts(ctr).ToString
                Next
            End If
            ' Written last, because the count is known only after the lines are appended. Seven
            ' lines give "07".
            Mid(holdString, 17, 2) = NumOfLines.ToString.PadLeft(2, "0"c)

            Return holdString
        End Function

        Public Enum ValMode
            Load = 0
            Validate = 1
            Update = 2
        End Enum

        Public Enum MultiSend
            NotUsed = 0
            Start = 1
            Repeat = 2
            Done = 3
        End Enum

        ''' <summary>
        ''' One 97-character payline line: payline number at 1-2 and account sequence at 3-4, both
        ''' zero-padded, the account space-padded at 5-64, the amount at 65-77 and 78-97 blank.
        ''' </summary>
        Public Class PaylineAcctsForAdd
            Public PaylineNum As String
            Public AcctSeqNum As String
            Public Account As String
            Public Amount As String

            Public Overrides Function ToString() As String
                Dim holdString As String = ""

                holdString = holdString.PadRight(97, " "c)
                Mid(holdString, 1, 2) = PaylineNum.PadLeft(2, "0"c)
                Mid(holdString, 3, 2) = AcctSeqNum.PadLeft(2, "0"c)
                Mid(holdString, 5, 60) = Account.PadRight(60, " "c)
                ' The amount text is padded as given, so "12.50" becomes "0000000012.50".
                Mid(holdString, 65, 13) = Amount.PadLeft(13, "0"c)

                Return holdString
            End Function
        End Class
        ''' <summary>
        ''' One 96-character transfer line: district 1-3, type 4, account 5-64, debit 65-80 and
        ''' credit 81-96 right-aligned with spaces. This is the same layout
        ''' ProcessValidateAddPayTrans reads back from Validate replies.
        ''' </summary>
        Public Class TransferAcctsForAdd
            Public District As String
            Public AccountType As String
            Public Account As String
            Public DebitAmount As String
            Public CreditAmount As String

            Public Overrides Function ToString() As String
                Dim holdString As String = ""

                holdString = holdString.PadRight(96, " "c)
                Mid(holdString, 1, 3) = District.PadLeft(3, "0"c)
                Mid(holdString, 4, 1) = AccountType.PadRight(1, " "c)
                Mid(holdString, 5, 60) = Account.PadRight(60, " "c)
                Mid(holdString, 65, 16) = DebitAmount.PadLeft(16, " "c)
                Mid(holdString, 81, 16) = CreditAmount.PadLeft(16, " "c)

                Return holdString
            End Function
        End Class
    End Class
    ''' <summary>
    ''' Request for CallForNewOffsets: a 29-character header with the district at 1-3, the year at
    ''' 4-7 and the line count at 8-9, then one 95-character line per account.
    ''' </summary>
    Public Class GetNewOffsetsBuffer
        Public District As String
        Public FiscalYear As String
        Public AcctData() As AcctsForOffsets

        Public Overrides Function ToString() As String
            Dim holdString As String = ""

            holdString = holdString.PadRight(29, " "c)
            Mid(holdString, 1, 3) = District.PadLeft(3, "0"c)
            ' getFullYear turns the stored year into the four characters written at 4-7.
            Mid(holdString, 4, 4) = getFullYear(FiscalYear)
            Dim holdCounter As Integer = 0
            For ctr As Integer = 0 To UBound(AcctData)
                holdCounter += 1
                holdString = holdString & AcctData(ctr).ToString
            Next
            Mid(holdString, 8, 2) = holdCounter.ToString.PadLeft(2, "0"c)

            Return holdString
        End Function

        ''' <summary>
        ''' One 95-character account line: district 1-3, account 4-63, debit 64-79 and credit 80-95.
        ''' OffsetReturnBuffer reads reply lines at the same positions.
        ''' </summary>
        Public Class AcctsForOffsets
            Public District As String
            Public Account As String
            Public DebitAmount As String
            Public CreditAmount As String

            Public Overrides Function ToString() As String
                Dim holdString As String = ""

                holdString = holdString.PadRight(95, " "c)
                Mid(holdString, 1, 3) = District.PadLeft(3, "0"c)
                Mid(holdString, 4, 60) = Account.PadRight(60, " "c)
                Mid(holdString, 64, 16) = DebitAmount.PadLeft(16, " "c)
                Mid(holdString, 80, 16) = CreditAmount.PadLeft(16, " "c)

                Return holdString
            End Function
        End Class
    End Class
    ''' <summary>
    ''' Splits one reply line at fixed positions and trims each field. A short line leaves the later
    ''' fields empty rather than failing, because Mid returns an empty string past the end.
    ''' </summary>
    Private Class OffsetReturnBuffer
        Public District As String
        Public Account As String
        Public Debit As String
        Public Credit As String
        Public Sub FromString(ByVal holdString As String)
            Try
                District = Mid(holdString, 1, 3).Trim
                Account = Mid(holdString, 4, 60).Trim
                Debit = Mid(holdString, 64, 16).Trim
                Credit = Mid(holdString, 80, 16).Trim
            Catch ex As Exception
            End Try
        End Sub
    End Class
    ''' <summary>
    ''' Request for GetNextAutoNumber: 30 characters with the district at 1-3, the full year at 4-7,
    ''' the transfer code at 8-9 and "Y" at 10, the position ProcessGetNextAutoNumber checks in the
    ''' reply.
    ''' </summary>
    Public Class GetNextAutoNumberBuffer
        Public District As String
        Public FiscalYear As String
        Public TransferCode As String

        Public Overrides Function ToString() As String
            Dim holdString As String = ""

            holdString = holdString.PadRight(30, " "c)
            Mid(holdString, 1, 3) = District.PadLeft(3, "0"c)
            Mid(holdString, 4, 4) = getFullYear(FiscalYear)
            Mid(holdString, 8, 2) = TransferCode.PadRight(2, " "c)
            Mid(holdString, 10, 1) = "Y"

            Return holdString
        End Function

    End Class
End Class
