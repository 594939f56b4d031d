Imports System.Reflection
Imports System.Windows.Forms
Imports LORRALIN

''' <summary>
''' Helpers the test classes share: the main window's tree and pages, the fund search, rows of the
''' stand-in store, and timers that answer the windows the program opens (call them on the UI thread).
''' </summary>
Public Module TestHelpers

#Region " Main window "

    ''' <summary>The node of the main window's tree with the id (PG01, PG02, ...).</summary>
    Public Function Node(id As String) As LinkNode
        Return AllNodes(EntryPoint.MainForm.treeAP.Nodes).OfType(Of LinkNode).First(Function(n) n.MasterFileID.Trim = id)
    End Function

    Private Function AllNodes(nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return nodes.Cast(Of TreeNode).SelectMany(Function(n) {n}.Concat(AllNodes(n.Nodes)))
    End Function

    ''' <summary>The node with the id as the server lists the menu (LinkNode.RetrieveAll), not the tree's own.</summary>
    Public Function ListedNode(id As String) As LinkNode
        Return LinkNode.RetrieveAll(EntryPoint.GLSocketProxy).First(Function(n) n.MasterFileID.Trim = id)
    End Function

    ''' <summary>Opens the tree node with the id as a double-click does (a modal form it opens is shown until closed).</summary>
    Public Sub OpenNode(id As String)
        Dim main As frmMain = EntryPoint.MainForm
        main.treeAP.SelectedNode = Node(id)
        GetType(frmMain).GetMethod("treeAP_NodeMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {main.treeAP, Nothing})
    End Sub

    ''' <summary>Opens the page of the tree node (PG01 or PG02) as a double-click does; returns the page.</summary>
    Public Function OpenPage(id As String) As uctlSingleFund
        OpenNode(id)
        Return If(id = "PG01", EntryPoint.MainForm.ctlSingleFund, EntryPoint.MainForm.ctlCrossFund)
    End Function

    ''' <summary>The fund pages' transfer search (single fund) for the numbers low to high; the request
    ''' comes back with what the server found.</summary>
    Public Function FundSearch(district As String, year As String, low As String, high As String,
                               status As GlobalServerCalls.GLHeaderRecordData.ApprovalStatuses) As GlobalServerCalls.GLHeaderRecordData
        Dim search As New GlobalServerCalls.GLHeaderRecordData With {.District = district, .Year = year, .TransferLow = low, .TransferHigh = high,
            .TypeOfSearch = GlobalServerCalls.GLHeaderRecordData.SearchType.SingleFund, .ApprovalStatus = status}
        GlobalServerCalls.GetGLHeaderRecords(search)
        Return search
    End Function

#End Region

#Region " Store "

    ''' <summary>Adds a store row from pairs of column name and value (a record of the test's own).</summary>
    Public Function AddRow(table As String, ParamArray pairs As String()) As DataRow
        Dim row As DataRow = StandIn.Store.Data.Tables(table).NewRow()
        For i As Integer = 0 To pairs.Length - 2 Step 2
            row(pairs(i)) = pairs(i + 1)
        Next
        StandIn.Store.Data.Tables(table).Rows.Add(row)
        Return row
    End Function

    ''' <summary>Adds the GL_HEADER row of a transfer: its key, the same district, year and code as
    ''' Dist/Year/Code, then the pairs given.</summary>
    Public Function AddHeader(district As String, year As String, code As String, no As String, ParamArray pairs As String()) As DataRow
        Return AddRow("GL_HEADER", {"RefDist", district, "RefYear", year, "TransCode", code, "No", no,
                                    "Dist", district, "Year", year, "Code", code}.Concat(pairs).ToArray())
    End Function

    ''' <summary>Adds line seq (account, amount, then the pairs given) of the transfer whose GL_HEADER row
    ''' is header to table: GL_DETAIL, or GL_CONTROL for an offset line.</summary>
    Public Function AddLine(header As DataRow, table As String, seq As Integer, account As String, amount As String, ParamArray pairs As String()) As DataRow
        Dim district As String = header("RefDist").ToString, year As String = header("RefYear").ToString
        Return AddRow(table, {"RefDist", district, "RefYear", year, "TransCode", header("TransCode").ToString, "No", header("No").ToString,
                              "Seq", seq.ToString, "DiNo", district, "YrNo", year, "AcctClass", account, "Amount", amount}.Concat(pairs).ToArray())
    End Function

#End Region

#Region " Windows "

    ''' <summary>Mono's message box (MessageBoxForm).</summary>
    Public Function IsMessageBox(f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    ''' <summary>The text of Mono's message box, which it draws (its msgbox_text) rather than showing in a
    ''' control; for a window without that field, what otherwise gives (else Nothing).</summary>
    Public Function MessageBoxText(f As Form, Optional otherwise As Func(Of Form, String) = Nothing) As String
        Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If field IsNot Nothing Then Return CStr(field.GetValue(f))
        Return If(otherwise Is Nothing, Nothing, otherwise(f))
    End Function

    ''' <summary>Runs action while a timer, every interval ms, hands each open window that pick takes (all
    ''' picked before any is answered) to answer with the list of texts kept so far; returns that list.</summary>
    Public Function WhileAnswering(action As Action, pick As Func(Of Form, Boolean), answer As Action(Of Form, List(Of String)),
                                   Optional interval As Integer = 50) As List(Of String)
        Dim seen As New List(Of String)
        Dim timer As New Timer With {.Interval = interval}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(pick).ToList()
                                       answer(f, seen)
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return seen
    End Function

#End Region

End Module

''' <summary>
''' Answers the next visible window that matches, once its Load and Shown have ended (from a timer
''' started before the call that shows it modally): keeps its text and runs act on it. Of several
''' matching windows it takes the first opened, or with latest the last. The text is textOf's, else
''' a message box's message or the window's labels and text boxes. After 10 seconds it closes the
''' last opened window, then each one under it, up to the main window.
''' </summary>
Public Class Answer
    Public Text As String
    Private ReadOnly _timer As New Timer With {.Interval = 100}
    Private _ticks As Integer

    Public Sub New(match As Func(Of Form, Boolean), act As Action(Of Form), Optional latest As Boolean = False, Optional textOf As Func(Of Form, String) = Nothing)
        If textOf Is Nothing Then textOf = AddressOf AllText
        AddHandler _timer.Tick, Sub()
                                    _ticks += 1
                                    ' A tick run from a window's Load or Shown (their server calls pump messages) waits for them to end.
                                    If New StackTrace().GetFrames().Any(Function(frame) {"OnLoad", "OnShown"}.Contains(frame.GetMethod().Name)) Then Exit Sub
                                    Dim matching = Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso match(x))
                                    Dim f As Form = If(latest, matching.LastOrDefault(), matching.FirstOrDefault())
                                    If f IsNot Nothing Then
                                        _timer.Stop()
                                        Text = textOf(f)
                                        act(f)
                                    ElseIf _ticks > 100 Then
                                        Dim top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible AndAlso x IsNot EntryPoint.MainForm)
                                        If top Is Nothing Then _timer.Stop() Else top.Close()
                                    End If
                                End Sub
        _timer.Start()
    End Sub

    ''' <summary>The next message box (the last opened): its text is kept and it is closed.</summary>
    Public Shared Function Message() As Answer
        Return New Answer(AddressOf IsMessageBox, Sub(f) f.Close(), latest:=True)
    End Function

    Public Shared Function Button(caption As String) As Action(Of Form)
        Return Sub(f) AllControls(f).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = caption).PerformClick()
    End Function

    ''' <summary>The window's labels and text boxes, or a message box's message (drawn, not a control).</summary>
    Private Shared Function AllText(f As Form) As String
        Return MessageBoxText(f, Function(w) String.Join(vbLf, AllControls(w).Where(Function(c) TypeOf c Is Label OrElse TypeOf c Is TextBoxBase).Select(Function(c) c.Text)))
    End Function

    Private Shared Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function
End Class
