' Stand-in (not the real product) for TELTANORSystem.TELTANORNetBase.DistrictRecords and
' SettingsMFDataTable: the district master file as the client reads it.
Imports System.Globalization
Imports TELTANORSystem.Databases.GLDSYS
Imports TELTANORSystem.GUI.Controls

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>What ReturnMFAsDataTable should return.</summary>
    Public Class SettingsMFDataTable
        Public SelectionParms As Dictionary(Of String, Object)
        Public targetObject As Object
        Public ServerDataType As String
        Public CreateDisplayColumn As Boolean
        Public FieldsToBeIncluded As String()
        Public ReturnTheObject As Boolean
        Public ReturnObjectColumnName As String
        Public Sorted As Boolean
    End Class

    ''' <summary>The districts of every fiscal year (the table from ReturnMFAsDataTable, plus Access).</summary>
    Public Class DistrictRecords

        Public Property GLDistrictDataSet As DataTable

        ''' <summary>The district record for (district, year), compared as numbers; an empty record
        ''' holding only No and YrNo when there is none.</summary>
        Default Public ReadOnly Property Item(district As String, year As String) As DISTRICT
            Get
                Dim row As DataRow = FindRow(district, year)
                If row IsNot Nothing Then
                    For Each c As DataColumn In row.Table.Columns
                        If TypeOf row(c) Is DISTRICT Then Return DirectCast(row(c), DISTRICT)
                    Next
                End If
                Dim empty As New DISTRICT(Nothing)
                empty.No = district
                empty.YrNo = year
                Return empty
            End Get
        End Property

        ''' <summary>"01 - Name" for forms' captions; throws when the district is not in the table.</summary>
        Public Function DisplayDistrict(district As String, year As String) As String
            If FindRow(district, year) Is Nothing Then
                Throw New ArgumentException("District " & district & " is not in the district table for year " & year & ".")
            End If
            Dim d As DISTRICT = Item(district, year)
            Return d.No & " - " & If(d.Name, "").Trim()
        End Function

        Public Function AccountTitle(district As String, year As String) As String
            Dim title As String = If(Item(district, year).AcctTitle, "").Trim()
            Return If(title = "", "Account", title)
        End Function

        ''' <summary>The year's districts as columns No and Display ("01 - Name"); with
        ''' accessibleOnly only those whose Access is "Y" (and the user's own), with addBlank a blank
        ''' first row.</summary>
        Public Function DistrictDropdown(year As String, addBlank As Boolean, Optional accessibleOnly As Boolean = False) As DataTable
            Dim result As New DataTable("DistrictDropdown")
            result.Columns.Add("No", GetType(String))
            result.Columns.Add("Display", GetType(String))
            If addBlank Then result.Rows.Add("", "")
            If GLDistrictDataSet Is Nothing Then Return result
            Dim hasAccess As Boolean = GLDistrictDataSet.Columns.Contains("Access")
            Dim rows As New List(Of DISTRICT)
            For Each row As DataRow In GLDistrictDataSet.Rows
                If Not SameNumber(row("YrNo"), year) Then Continue For
                If accessibleOnly AndAlso hasAccess AndAlso Not SameNumber(row("No"), TELTANORClass.UserDiNo) AndAlso
                   Not String.Equals(CStr(If(IsDBNull(row("Access")), "", row("Access"))), "Y", StringComparison.OrdinalIgnoreCase) Then Continue For
                rows.Add(Item(CStr(row("No")), CStr(row("YrNo"))))
            Next
            For Each d As DISTRICT In rows.OrderBy(Function(x) x.No)
                result.Rows.Add(d.No, d.No & " - " & If(d.Name, "").Trim())
            Next
            Return result
        End Function

        Private Function FindRow(district As String, year As String) As DataRow
            If GLDistrictDataSet Is Nothing Then Return Nothing
            For Each row As DataRow In GLDistrictDataSet.Rows
                If SameNumber(row("No"), district) AndAlso SameNumber(row("YrNo"), year) Then Return row
            Next
            Return Nothing
        End Function

        Private Shared Function SameNumber(a As Object, b As Object) As Boolean
            Dim x, y As Integer
            If a Is Nothing OrElse b Is Nothing OrElse IsDBNull(a) OrElse IsDBNull(b) Then Return False
            If Integer.TryParse(CStr(a).Trim(), x) AndAlso Integer.TryParse(CStr(b).Trim(), y) Then Return x = y
            Return String.Equals(CStr(a).Trim(), CStr(b).Trim(), StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>A DISTRICT record from a row of StandIn.Services.DistrictTable.</summary>
        Friend Shared Function DistrictFromRow(row As DataRow) As DISTRICT
            Dim d As New DISTRICT(Nothing)
            d.No = TwoDigits(Text(row, "No"))
            d.YrNo = TwoDigits(Text(row, "YrNo"))
            d.Name = Text(row, "Name")
            d.AcctTitle = Text(row, "AcctTitle")
            d.ActbalFlag = Text(row, "ActbalFlag")
            d.AcctMask = Text(row, "AcctMask")
            d.FundStart = Number(row, "FundStart")
            d.FundLength = Number(row, "FundLength")
            d.ObjectStart = Number(row, "ObjectStart")
            d.ObjectLength = Number(row, "ObjectLength")
            d.FyBegin = DateOf(row, "FyBegin")
            d.FyEnd = DateOf(row, "FyEnd")
            Return d
        End Function

        Private Shared Function Text(row As DataRow, column As String) As String
            If Not row.Table.Columns.Contains(column) OrElse IsDBNull(row(column)) Then Return ""
            Return CStr(row(column))
        End Function

        Private Shared Function Number(row As DataRow, column As String) As Integer
            Dim n As Integer
            Integer.TryParse(Text(row, column).Trim(), n)
            Return n
        End Function

        Private Shared Function DateOf(row As DataRow, column As String) As Date
            If row.Table.Columns.Contains(column) AndAlso TypeOf row(column) Is Date Then Return DirectCast(row(column), Date)
            Dim s As String = Text(row, column).Trim()
            Dim d As Date
            If Date.TryParseExact(s, "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            If Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Return TELTANORDateTimePicker2.ZERO_DATE
        End Function

        Private Shared Function TwoDigits(value As String) As String
            value = value.Trim()
            If value <> "" AndAlso value.All(AddressOf Char.IsDigit) Then Return value.PadLeft(2, "0"c)
            Return value
        End Function

    End Class

End Namespace
