' Stand-in (not the real product): the store-backed services that the stand-in framework calls
' directly (USERSEC records L1, account validation L2, the XDS district master file X1, user
' settings X2, module security X3, report presets L3). Each answer is read from or written to the stand-in store.
Namespace StandIn

    Public Module Services
        ''' <summary>The user's row (columns UserName, DiNo, YrNo, Site), or Nothing for an unknown user.</summary>
        Public Function UserRow(userName As String) As DataRow
            Return TableRows("USERS").FirstOrDefault(Function(r) SameText(Col(r, "UserName"), userName))
        End Function

        ''' <summary>L1: the user's USERSEC record text for id (blank when there is none).</summary>
        Public Function UserSecurity(userName As String, id As String) As String
            Dim row As DataRow = TableRows("USER_SECURITY").FirstOrDefault(Function(r) SameText(Col(r, "UserName"), userName) AndAlso SameText(Col(r, "Id"), id))
            If row Is Nothing Then Return ""
            Return Left(Col(row, "Data"), 70)
        End Function

        ''' <summary>X1: one row per district and fiscal year, columns No, YrNo, Name, AcctTitle,
        ''' ActbalFlag, AcctMask, FundStart, FundLength, ObjectStart, ObjectLength, FyBegin, FyEnd.
        ''' Every column is a String: No "01", YrNo "27", dates CCYYMMDD, starts and lengths as digits.
        ''' AcctMask: "#" = one account character, anything else a literal separator.</summary>
        Public Function DistrictTable() As DataTable
            Return Data.Tables("DISTRICT").Copy()
        End Function

        ''' <summary>X2: the user's saved settings for (app, program), keyed "SECTION|KEY".</summary>
        Public Function LoadSettings(userName As String, app As String, program As String) As Dictionary(Of String, String)
            Dim values As New Dictionary(Of String, String)
            For Each row As DataRow In SettingRows(userName, app, program)
                values(Col(row, "Section") & "|" & Col(row, "Key")) = Col(row, "Value")
            Next
            Return values
        End Function

        ''' <summary>X2: replaces the user's saved settings for (app, program); an empty set deletes them.</summary>
        Public Sub SaveSettings(userName As String, app As String, program As String, values As Dictionary(Of String, String))
            For Each row As DataRow In SettingRows(userName, app, program)
                row.Delete()
            Next
            If values IsNot Nothing Then
                For Each entry As KeyValuePair(Of String, String) In values
                    Dim parts As String() = entry.Key.Split("|"c)
                    AddRow("USER_SETTING", "UserName", userName, "App", app, "Program", program,
                           "Section", parts(0), "Key", If(parts.Length > 1, parts(1), ""), "Value", entry.Value)
                Next
            End If
            Save()
        End Sub

        Private Function SettingRows(userName As String, app As String, program As String) As List(Of DataRow)
            Return TableRows("USER_SETTING").Where(Function(r) SameText(Col(r, "UserName"), userName) AndAlso
                SameText(Col(r, "App"), app) AndAlso SameText(Col(r, "Program"), program)).ToList()
        End Function

        ''' <summary>X3: the user's access flag for (app, module), e.g. "U" or "R"; blank when none.</summary>
        Public Function ModuleAccessFlag(userName As String, app As String, moduleName As String) As String
            Dim row As DataRow = TableRows("MODULE_SECURITY").FirstOrDefault(Function(r) SameText(Col(r, "UserName"), userName) AndAlso
                SameText(Col(r, "App"), app) AndAlso SameText(Col(r, "Module"), moduleName))
            If row Is Nothing Then Return ""
            Return Col(row, "Flag").Trim()
        End Function

        ''' <summary>L2: "" when the account class (stored form) is valid for (district, year), else the message.</summary>
        Public Function ValidateAccount(district As String, year As String, acctClass As String) As String
            Dim key As String = AccountKey(acctClass)
            Dim row As DataRow = TableRows("ACCOUNT").FirstOrDefault(Function(r) Col(r, "District") = Dist2(district) AndAlso
                Col(r, "Year") = Yy(year) AndAlso AccountKey(Col(r, "AcctClass")) = key)
            If key = "" OrElse row Is Nothing Then Return "Invalid account class"
            If Not SameText(Col(row, "Active"), "Y") Then Return "Account is inactive"
            Return ""
        End Function

        ''' <summary>An account class reduced to its letters and digits (the mask's separators dropped).</summary>
        Public Function AccountKey(acctClass As String) As String
            Return New String(If(acctClass, "").Where(Function(c) Char.IsLetterOrDigit(c)).ToArray()).ToUpperInvariant()
        End Function

        ''' <summary>L3: the user's saved report preset tags for (system, program, key1, key2); Nothing when none was saved.</summary>
        Public Function LoadPreset(userName As String, system As String, program As String, key1 As String, key2 As String) As Dictionary(Of String, String)
            Dim rows As List(Of DataRow) = PresetRows(userName, system, program, key1, key2)
            If rows.Count = 0 Then Return Nothing
            Return rows.ToDictionary(Function(r) Col(r, "Tag"), Function(r) Col(r, "Value"), StringComparer.OrdinalIgnoreCase)
        End Function

        ''' <summary>L3: replaces the user's preset tags for (system, program, key1, key2).</summary>
        Public Sub SavePreset(userName As String, system As String, program As String, key1 As String, key2 As String, tags As Dictionary(Of String, String))
            For Each row As DataRow In PresetRows(userName, system, program, key1, key2)
                row.Delete()
            Next
            For Each tag As KeyValuePair(Of String, String) In tags
                AddRow("REPORT_PRESET", "UserName", userName, "System", system, "Program", program, "Key1", key1, "Key2", key2, "Tag", tag.Key, "Value", tag.Value)
            Next
            Save()
        End Sub

        Private Function PresetRows(userName As String, system As String, program As String, key1 As String, key2 As String) As List(Of DataRow)
            Return TableRows("REPORT_PRESET").Where(Function(r) SameText(Col(r, "UserName"), userName) AndAlso SameText(Col(r, "System"), system) AndAlso
                SameText(Col(r, "Program"), program) AndAlso SameText(Col(r, "Key1"), key1) AndAlso SameText(Col(r, "Key2"), key2)).ToList()
        End Function
    End Module

End Namespace
