Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' Shows the history lines of the warrant loaded into a PayTransfer.
''' </summary>
Public Class frmWarrHistory

    Public Sub New(transfer As PayTransfer)
        InitializeComponent()
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoPAYROLL24")
        With transfer.WarrantData
            Me.Text = "Warrant History - " & Trim(.WarrNo)
            If .History IsNot Nothing Then txtHistory.Lines = .History
        End With
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
