' A dialog that shows the text of a job script and lets the user print the form or close it.
' Callers pass the script to DisplayJobScript, which fills the text box and title and then shows
' the form modally. It is owned by the sender when the sender is a Form. The menu and toolbar
' items all feed one handler, which chooses its action from the clicked item's name.
Imports TELTANORSystem.TELTANORNetBase

Public Class frmJobScriptViewer

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetupMenuIcons()
    End Sub

    Private Sub SetupMenuIcons()
        tsmExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        tsbExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoPAYROLL24")
    End Sub

    Private Sub CentralMenuClickHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmPrintScreen.Click, tsmExit.Click, tsbPrintScreen.Click, tsbExit.Click
        Me.HandleMenuItemClick(sender, e)
    End Sub

    Private Sub HandleMenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not sender Is Nothing Then
            Dim OC As System.Windows.Forms.ToolStripItem = TryCast(sender, System.Windows.Forms.ToolStripItem)
            If Not OC Is Nothing Then
                Dim s As String = OC.Name
                ' The action is chosen by substring of the item's Name, so renaming an item
                ' without keeping "PrintScreen" or "Exit" makes its click do nothing.
                If s.Contains("PrintScreen") Then
                    TELTANORFormPrinter.PrintForm(Me, True, True)
                Else
                    If s.Contains("Exit") Then
                        Me.Close()
                    End If
                End If
            End If
        End If
    End Sub

    Public Sub DisplayJobScript(ByVal sender As Object, ByVal jobNumber As String,
                                ByVal js As System.Text.StringBuilder)
        ' With no script, the title is left unchanged and jobNumber is not used.
        If js Is Nothing Then
            txtJobScript.Text = "*****No Job script data*****"
        Else
            Text = "Job script for last job launched (" & jobNumber & ")"
            txtJobScript.Text = js.ToString
        End If
        Dim MainForm As Form = Nothing
        MainForm = TryCast(sender, Form)
        ' A sender that is not a Form, including Nothing, takes the unowned ShowDialog branch
        ' below.
        If Not MainForm Is Nothing Then
            Try
                Me.ShowDialog(MainForm)
            Catch ex As Exception
                ' ShowDialog throws if the form is already visible, so it is hidden and shown
                ' again; a second failure is swallowed.
                Try
                    Me.Visible = False
                    Me.ShowDialog(MainForm)
                Catch innerEx As Exception
                End Try
            End Try


        Else
            Try
                Me.ShowDialog()
            Catch ex As Exception
                ' Same hide-and-retry as the owned branch, with the same swallowed second failure.
                Try
                    Me.Visible = False
                    Me.ShowDialog()
                Catch innerEx As Exception
                End Try
            End Try
        End If
    End Sub
End Class
