Imports TELTANORSystem.TELTANORNetBase

Public Class frmManualNumber

    Private Sub frmManualNumber_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoPAYROLL24")

        Me.lblCaption.Text = "Could not automatically assign Transaction number."

        'clear the global variables
        _SetManualNumber = ""
        ' Reset on every open, so closing without OK leaves the flag False.
        _ManualNumEntered = False

    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' Rejects blank or whitespace-only entries; accepted text is zero-padded, e.g. "42"
        ' becomes "000042".
        If Me.txtPONumber.Text.Trim = "" Then
            MsgBox("A Transaction Number must be entered.")
            Exit Sub
        End If

        'Fill the global variable to hold the value
        _SetManualNumber = Me.txtPONumber.Text.Trim.PadLeft(6, "0"c)

        'set the global flag
        _ManualNumEntered = True

        'Close me out
        Me.Close()

    End Sub

End Class
