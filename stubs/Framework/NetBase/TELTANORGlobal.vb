' Stand-in (not the real product) for the Module TELTANORSystem.TELTANORNetBase.TELTANORGlobal: global
' application values, command line, data folders, icons, progress/wait/status windows, callback
' registration, master-file tables and the user's settings.
Imports System.IO
Imports TELTANORSystem.Databases.GLDSYS

Namespace TELTANORSystem.TELTANORNetBase

    Public Module TELTANORGlobal

        Public ApplicationFriendlyName As String = ""
        Public GlobalWriteAccess As Boolean = True

        Private _cmdLine As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>The command-line pairs (keys in any case); never Nothing.</summary>
        Public Property CmdLineDictionary As Dictionary(Of String, String)
            Get
                Return _cmdLine
            End Get
            Set(value As Dictionary(Of String, String))
                If value Is Nothing Then
                    _cmdLine = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                ElseIf value.Comparer Is StringComparer.OrdinalIgnoreCase Then
                    _cmdLine = value
                Else
                    _cmdLine = New Dictionary(Of String, String)(value, StringComparer.OrdinalIgnoreCase)
                End If
            End Set
        End Property

        ''' <summary>True when cmdLine holds at least one KEY=VALUE pair; GetCmdLineKeyPairs then returns them.</summary>
        Public Function ParseCmdLineString(cmdLine As String) As Boolean
            Dim pairs As Dictionary(Of String, String) = TELTANORCommandLineParser.Parse(cmdLine)
            If pairs.Count = 0 Then Return False
            TELTANORCommandLineParser.LastPairs = pairs
            Return True
        End Function

        Public Function GetTELTANORStringRes(name As String) As String
            Select Case UCase(If(name, "").Trim())
                Case "PORT" : Return "7001"
                Case "SID" : Return "1"
                Case Else : Return ""
            End Select
        End Function

        Public Function GetServerPortFromModuleName(app As String, modl As String, defaultPort As String) As String
            Return defaultPort
        End Function

        ''' <summary>Every stand-in server runs on this machine.</summary>
        Public Function GetServerIPFromModuleName(app As String, modl As String, server As String) As String
            Return "127.0.0.1"
        End Function

#Region "Folders"

        ''' <summary>The store's folder: LORRALIN_DATA, else the command-line pair DATA, else "data"
        ''' beside the program.</summary>
        Public ReadOnly Property DataFolder As String
            Get
                Dim folder As String = Environment.GetEnvironmentVariable("LORRALIN_DATA")
                If String.IsNullOrWhiteSpace(folder) Then
                    Dim pair As String = Nothing
                    If TELTANORCommandLineParser.ProcessPairs().TryGetValue("DATA", pair) Then folder = pair
                End If
                If String.IsNullOrWhiteSpace(folder) Then folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")
                Return folder.Trim()
            End Get
        End Property

        ''' <summary>The user's own folder under the data folder (with its "temp" folder), created on first use.</summary>
        Public ReadOnly Property TELTANORPathDataQCCUser As String
            Get
                Dim user As String = TELTANORClass.UserName
                If String.IsNullOrWhiteSpace(user) Then user = Environment.UserName.ToUpperInvariant()
                Dim folder As String = Path.Combine(DataFolder, "users", user.Trim())
                Directory.CreateDirectory(Path.Combine(folder, "temp"))
                Return folder
            End Get
        End Property

#End Region

#Region "Icons"

        Private ReadOnly _icons As New Dictionary(Of String, Icon)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>A generated icon for a resource key such as "icoPAYROLL24": a coloured square
        ''' with the key's first letter, 16 pixels for keys ending in "16", else 24.</summary>
        Public Function GetTELTANORIcon(name As String) As Icon
            If name Is Nothing Then name = ""
            Dim result As Icon = Nothing
            If _icons.TryGetValue(name, result) Then Return result

            Dim size As Integer = If(name.EndsWith("16"), 16, 24)
            Dim label As String = name
            If label.StartsWith("ico", StringComparison.OrdinalIgnoreCase) Then label = label.Substring(3)
            label = If(label = "", "?", label.Substring(0, 1).ToUpperInvariant())
            Dim hash As Integer = 0
            For Each c As Char In name
                hash = (hash * 31 + AscW(c)) And &HFFFFFF
            Next
            Dim back As Color = Color.FromArgb(255, 64 + (hash And &H7F), 64 + ((hash >> 8) And &H7F), 64 + ((hash >> 16) And &H7F))

            Using bmp As New Bitmap(size, size)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(back)
                    Using f As New Font(FontFamily.GenericSansSerif, size * 0.5F, FontStyle.Bold, GraphicsUnit.Pixel)
                        Dim sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                        g.DrawString(label, f, Brushes.White, New RectangleF(0, 0, size, size), sf)
                    End Using
                End Using
                result = IconFromBitmap(bmp)
            End Using
            _icons(name) = result
            Return result
        End Function

        ''' <summary>Writes the bitmap as a one-image 32-bit .ico and loads it.</summary>
        Private Function IconFromBitmap(bmp As Bitmap) As Icon
            Dim size As Integer = bmp.Width
            Dim maskBytes As Integer = ((size + 31) \ 32) * 4 * size
            Dim imageBytes As Integer = 40 + size * size * 4 + maskBytes
            Dim ms As New MemoryStream()
            Dim w As New BinaryWriter(ms)
            w.Write(CShort(0)) : w.Write(CShort(1)) : w.Write(CShort(1))
            w.Write(CByte(size)) : w.Write(CByte(size)) : w.Write(CByte(0)) : w.Write(CByte(0))
            w.Write(CShort(1)) : w.Write(CShort(32)) : w.Write(imageBytes) : w.Write(22)
            w.Write(40) : w.Write(size) : w.Write(size * 2) : w.Write(CShort(1)) : w.Write(CShort(32))
            w.Write(0) : w.Write(imageBytes - 40) : w.Write(0) : w.Write(0) : w.Write(0) : w.Write(0)
            For y As Integer = size - 1 To 0 Step -1
                For x As Integer = 0 To size - 1
                    Dim c As Color = bmp.GetPixel(x, y)
                    w.Write(c.B) : w.Write(c.G) : w.Write(c.R) : w.Write(c.A)
                Next
            Next
            w.Write(New Byte(maskBytes - 1) {})
            w.Flush()
            ms.Position = 0
            Return New Icon(ms)
        End Function

#End Region

#Region "Progress, wait and status windows"

        Private _progress As ProgressForm
        Private _progressIcon As Icon
        Private _wait As WaitForm
        Private ReadOnly _statusLines As New List(Of String)

        ''' <summary>The "please wait" window (a new one after the last was closed).</summary>
        Public ReadOnly Property frmWait As WaitForm
            Get
                If _wait Is Nothing OrElse _wait.IsDisposed Then _wait = New WaitForm()
                Return _wait
            End Get
        End Property

        ''' <summary>Shows (without blocking) a small progress window.</summary>
        Public Sub ShowProgress(title As String, message As String, percent As Integer, b1 As Boolean, b2 As Boolean, i As Integer)
            If _progress Is Nothing OrElse _progress.IsDisposed Then _progress = New ProgressForm()
            If _progressIcon IsNot Nothing Then _progress.Icon = _progressIcon
            _progress.ShowStep(title, message, percent)
        End Sub

        Public Sub CloseProgress()
            If _progress IsNot Nothing AndAlso Not _progress.IsDisposed Then _progress.Close()
            _progress = Nothing
        End Sub

        Public Sub UpdateProgressIcon(ico As Icon)
            _progressIcon = ico
            If _progress IsNot Nothing AndAlso Not _progress.IsDisposed AndAlso ico IsNot Nothing Then _progress.Icon = ico
        End Sub

        ''' <summary>Records one line of client-server activity for ShowStatus.</summary>
        Public Sub AddStatus(level As Integer, msg As String)
            SyncLock _statusLines
                _statusLines.Add(Now.ToString("HH:mm:ss") & "  [" & level & "]  " & msg)
                If _statusLines.Count > 2000 Then _statusLines.RemoveAt(0)
            End SyncLock
        End Sub

        ''' <summary>Shows the recorded status lines in a modal window.</summary>
        Public Sub ShowStatus(caption As String)
            Dim lines As String()
            SyncLock _statusLines
                lines = _statusLines.ToArray()
            End SyncLock
            Using f As New StatusForm(caption, lines)
                f.ShowDialog()
            End Using
        End Sub

#End Region

#Region "Callbacks"

        Private ReadOnly _socketCallBacks As New List(Of MySocketCallBack)
        Private ReadOnly _timerCallBacks As New List(Of MyServerTimerCallBack)
        Private ReadOnly _statusCallBacks As New List(Of MyServerStatusCallBack)
        Private _xdsCallBack As MyXDSCallBack
        Private _terminator As ITerminator

        Public Sub RegisterSocketCallBack(cb As MySocketCallBack)
            _socketCallBacks.Add(cb)
        End Sub

        Public Sub RegisterXDSCallBack(cb As MyXDSCallBack)
            _xdsCallBack = cb
        End Sub

        Public Sub RegisterServerTimerCallBack(cb As MyServerTimerCallBack)
            _timerCallBacks.Add(cb)
        End Sub

        Public Sub RegisterClientServerStatusCallBack(cb As MyServerStatusCallBack)
            _statusCallBacks.Add(cb)
        End Sub

        Public Sub RegisterTerminator(t As ITerminator)
            _terminator = t
        End Sub

        ''' <summary>The GL socket's callback: the first one registered.</summary>
        Friend ReadOnly Property FirstSocketCallBack As MySocketCallBack
            Get
                Return If(_socketCallBacks.Count > 0, _socketCallBacks(0), Nothing)
            End Get
        End Property

        Friend ReadOnly Property XDSCallBack As MyXDSCallBack
            Get
                Return _xdsCallBack
            End Get
        End Property

#End Region

#Region "Master files"

        Private ReadOnly _masterFiles As New Dictionary(Of String, Object())(StringComparer.OrdinalIgnoreCase)

        ''' <summary>Four (field, start, length, mask, default) key-field descriptions, kept as given.</summary>
        Public Function SetListDisplay(f1 As String, s1 As Integer, l1 As Integer, m1 As String, d1 As String,
                                       f2 As String, s2 As Integer, l2 As Integer, m2 As String, d2 As String,
                                       f3 As String, s3 As Integer, l3 As Integer, m3 As String, d3 As String,
                                       f4 As String, s4 As Integer, l4 As Integer, m4 As String, d4 As String) As Object
            Return New Object() {f1, s1, l1, m1, d1, f2, s2, l2, m2, d2, f3, s3, l3, m3, d3, f4, s4, l4, m4, d4}
        End Function

        ''' <summary>Keeps a master file's display set-up.</summary>
        Public Sub SetupMF(mfName As String, displayName As String, parms As Dictionary(Of String, Object),
                           a1 As String, a2 As String, a3 As String, a4 As String, a5 As String, a6 As String,
                           a7 As String, a8 As String, a9 As String, a10 As String, a11 As String)
            _masterFiles(If(mfName, "")) = New Object() {displayName, parms, a1, a2, a3, a4, a5, a6, a7, a8, a9, a10, a11}
        End Sub

        ''' <summary>The district master file as a table: the included fields (No, YrNo) and, when asked,
        ''' the GLDSYS.DISTRICT record in the column spec.ReturnObjectColumnName.</summary>
        Public Function ReturnMFAsDataTable(spec As SettingsMFDataTable) As DataTable
            Dim fields As String() = If(spec.FieldsToBeIncluded, New String() {"No", "YrNo"})
            Dim objectColumn As String = If(String.IsNullOrEmpty(spec.ReturnObjectColumnName), "DataObject", spec.ReturnObjectColumnName)
            Dim result As New DataTable("DISTRICT")
            For Each f As String In fields
                result.Columns.Add(f, GetType(String))
            Next
            If spec.ReturnTheObject Then result.Columns.Add(objectColumn, GetType(Object))

            Dim source As DataTable = StandIn.Services.DistrictTable()
            If source Is Nothing Then Return result
            For Each row As DataRow In source.Rows
                Dim d As DISTRICT = DistrictRecords.DistrictFromRow(row)
                Dim values As New List(Of Object)
                For Each f As String In fields
                    Select Case f.ToUpperInvariant()
                        Case "NO" : values.Add(d.No)
                        Case "YRNO" : values.Add(d.YrNo)
                        Case Else : values.Add(If(source.Columns.Contains(f), CStr(If(IsDBNull(row(f)), "", row(f))), ""))
                    End Select
                Next
                If spec.ReturnTheObject Then values.Add(d)
                result.Rows.Add(values.ToArray())
            Next
            If spec.Sorted AndAlso fields.Length > 0 Then
                result.DefaultView.Sort = String.Join(", ", fields)
                result = result.DefaultView.ToTable()
            End If
            Return result
        End Function

#End Region

#Region "Settings"

        Private _settings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _pending As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private _clearPending As Boolean
        Private _cleared As Boolean
        Private _settingsUser As String
        Private _settingsApp As String = ""
        Private _settingsProgram As String = ""

        ''' <summary>Loads the user's saved settings (keyed "SECTION|KEY") for (app, program).</summary>
        Friend Sub LoadUserSettings(userName As String, app As String, program As String)
            _settingsUser = userName
            _settingsApp = If(app, "")
            _settingsProgram = If(program, "")
            Dim saved As Dictionary(Of String, String) = StandIn.Services.LoadSettings(SettingsUser, _settingsApp, _settingsProgram)
            _settings = If(saved Is Nothing, New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase),
                           New Dictionary(Of String, String)(saved, StringComparer.OrdinalIgnoreCase))
            _pending.Clear()
            _clearPending = False
            _cleared = False
        End Sub

        Friend ReadOnly Property CurrentSettings As Dictionary(Of String, String)
            Get
                Return _settings
            End Get
        End Property

        Private ReadOnly Property SettingsUser As String
            Get
                If Not String.IsNullOrWhiteSpace(_settingsUser) Then Return _settingsUser
                If Not String.IsNullOrWhiteSpace(TELTANORClass.UserName) Then Return TELTANORClass.UserName
                Return Environment.UserName.ToUpperInvariant()
            End Get
        End Property

        ''' <summary>Queues one setting for UpdateSettings; section "" with x True queues "delete all".</summary>
        Public Sub AddSettingsUpdate(section As String, key As String, value As String, x As Object, b As Boolean)
            If String.IsNullOrEmpty(section) AndAlso String.IsNullOrEmpty(key) AndAlso IsTrue(x) Then
                _pending.Clear()
                _clearPending = True
            Else
                _pending(If(section, "") & "|" & If(key, "")) = If(value, "")
            End If
        End Sub

        ''' <summary>Writes the queued settings to the store. After a "delete all" an empty set is
        ''' saved and nothing more is written in this session.</summary>
        Public Sub UpdateSettings()
            If _cleared Then
                _pending.Clear()
                Exit Sub
            End If
            If _clearPending Then
                _settings.Clear()
                _pending.Clear()
                _clearPending = False
                _cleared = True
                StandIn.Services.SaveSettings(SettingsUser, _settingsApp, _settingsProgram, New Dictionary(Of String, String))
                Exit Sub
            End If
            If _pending.Count = 0 Then Exit Sub
            For Each kv As KeyValuePair(Of String, String) In _pending
                _settings(kv.Key) = kv.Value
            Next
            _pending.Clear()
            StandIn.Services.SaveSettings(SettingsUser, _settingsApp, _settingsProgram, New Dictionary(Of String, String)(_settings))
        End Sub

        Public Function SettingValue(section As String, key As String, defaultValue As String) As String
            Dim value As String = Nothing
            If _settings.TryGetValue(If(section, "") & "|" & If(key, ""), value) Then Return value
            Return defaultValue
        End Function

        Private Function IsTrue(x As Object) As Boolean
            If TypeOf x Is Boolean Then Return DirectCast(x, Boolean)
            Return TypeOf x Is String AndAlso String.Equals(DirectCast(x, String), "True", StringComparison.OrdinalIgnoreCase)
        End Function

#End Region

    End Module

End Namespace
