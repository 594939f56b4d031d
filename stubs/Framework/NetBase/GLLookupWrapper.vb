' Stand-in (not the real product) for TELTANORSystem.TELTANORNetBase.GLLookupWrapper: the link to the
' separate GL account lookup program. Here the lookup is a plain window in this process that lists
' the stand-in store's active accounts of the user's district and year; the account picked (double
' click, Enter or Select) is handed back in AccountReturned, which the callers poll.

Namespace TELTANORSystem.TELTANORNetBase

    Public NotInheritable Class GLLookupWrapper

        Private Sub New()
        End Sub

        Public Shared DontReturnAcct As Boolean
        Public Shared SessionID As String
        Public Shared UserDI As String
        Public Shared UserYR As String
        Public Shared UserSite As String
        Public Shared DATAName As String
        ''' <summary>The account chosen in the lookup (stored form); "" until one is returned (the
        ''' callers poll it with Trim).</summary>
        Public Shared AccountReturned As String = ""
        Private Shared _window As LookupWindow

        ''' <summary>0 when the lookup is free to use; 1 while a lookup window is still open.</summary>
        Public Shared Function InitLookup() As Integer
            If _window IsNot Nothing AndAlso Not _window.IsDisposed Then Return 1
            AccountReturned = ""
            Return 0
        End Function

        ''' <summary>Opens the lookup positioned at acct (Nothing = no account).</summary>
        Public Shared Sub ShowLookUp(acct As String)
            Dim caller As Form = If(Form.ActiveForm, Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible))
            _window = New LookupWindow(StandIn.Updates.LookupAccounts(UserDI, UserYR), acct)
            _window.Text = "GL Account Lookup - District " & UserDI & ", Year " & UserYR
            ' As when the separate lookup program closes, the window that opened it gets the focus back.
            If caller IsNot Nothing Then AddHandler _window.FormClosed, Sub() ReturnFocus(caller)
            _window.Show()
        End Sub

        Private Shared Sub ReturnFocus(caller As Form)
            If caller.IsDisposed Then Return
            caller.Activate()
            Dim target As Control = caller.ActiveControl
            If target Is Nothing Then Return
            target.Focus()
        End Sub

        ''' <summary>The lookup window: a list of accounts with Select and Cancel.</summary>
        Private NotInheritable Class LookupWindow
            Inherits Form

            Private ReadOnly _list As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False}

            Friend Sub New(accounts As DataTable, startAccount As String)
                Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
                Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
                Dim btnSelect As New Button With {.Text = "Select"}
                buttons.Controls.AddRange(New Control() {btnCancel, btnSelect})
                _list.Columns.Add("Account", 140)
                _list.Columns.Add("Description", 280)
                Dim start As String = StandIn.Services.AccountKey(startAccount)
                For Each row As DataRow In accounts.Rows
                    Dim item As ListViewItem = _list.Items.Add(row("AcctClass").ToString())
                    item.SubItems.Add(row("Description").ToString())
                    If start <> "" AndAlso StandIn.Services.AccountKey(item.Text) = start Then item.Selected = True
                Next
                If _list.SelectedItems.Count = 0 AndAlso _list.Items.Count > 0 Then _list.Items(0).Selected = True
                Controls.Add(_list)
                Controls.Add(buttons)
                ClientSize = New Size(460, 320)
                StartPosition = FormStartPosition.CenterScreen
                KeyPreview = True
                CancelButton = btnCancel
                AddHandler btnSelect.Click, Sub() PickSelected()
                AddHandler btnCancel.Click, Sub() Close()
                AddHandler _list.DoubleClick, Sub() PickSelected()
                AddHandler KeyDown, Sub(s As Object, e As KeyEventArgs)
                                        If e.KeyCode = Keys.Enter Then PickSelected()
                                    End Sub
            End Sub

            Protected Overrides Sub OnShown(e As EventArgs)
                MyBase.OnShown(e)
                If _list.SelectedItems.Count > 0 Then _list.SelectedItems(0).EnsureVisible()
                _list.Focus()
            End Sub

            ''' <summary>Hands the selected account back (unless DontReturnAcct) and closes.</summary>
            Private Sub PickSelected()
                If _list.SelectedItems.Count = 0 Then Return
                If Not DontReturnAcct Then AccountReturned = _list.SelectedItems(0).Text
                Close()
            End Sub

        End Class

    End Class

End Namespace
