' Stand-in (not the real product) for the attachments tool and viewer that the framework's
' AttachmentsManager launches: a plain window listing a document's attachments from the store, with
' View and (for a user with the edit right) Add, which copies a picked file into the store; and a
' window showing one stored attachment.
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports TELTANORSystem.WCFServices.Wrappers

Namespace TELTANORSystem.TELTANORNetBase

    Friend Class AttachmentTool
        Inherits Form

        Private ReadOnly _docType As MarshallerObjects.AttachmentDocType
        Private ReadOnly _district, _year, _id As String
        Private ReadOnly lstFiles As New ListBox With {.Dock = DockStyle.Fill, .Font = New Font("Courier New", 9)}
        Private ReadOnly txtDescription As New TextBox With {.Width = 250, .MaxLength = 60}
        Private ReadOnly btnAdd As New Button With {.Text = "Add File...", .Width = 90}
        Private ReadOnly btnView As New Button With {.Text = "View", .Width = 70}
        Private ReadOnly btnClose As New Button With {.Text = "Close", .Width = 70}

        Friend Sub New(docType As MarshallerObjects.AttachmentDocType, district As String, year As String, id As String)
            _docType = docType : _district = district : _year = year : _id = id
            Text = "Attachments - " & AttachmentsManager.DocTypeName(docType) & " " & district & "/" & year & " " & id
            Size = New Size(720, 360)
            StartPosition = FormStartPosition.CenterScreen
            CancelButton = btnClose
            Dim bottom As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34}
            bottom.Controls.AddRange(New Control() {New Label With {.Text = "Description:", .AutoSize = True, .Padding = New Padding(0, 6, 0, 0)},
                                                    txtDescription, btnAdd, btnView, btnClose})
            Controls.Add(lstFiles)
            Controls.Add(New Label With {.Text = Text, .Dock = DockStyle.Top, .Height = 22, .TextAlign = ContentAlignment.MiddleLeft})
            Controls.Add(bottom)
            btnAdd.Enabled = AttachmentsManager.CanEdit(docType)
            txtDescription.Enabled = btnAdd.Enabled
            AddHandler btnAdd.Click, AddressOf AddFile
            AddHandler btnView.Click, AddressOf ViewSelected
            AddHandler lstFiles.DoubleClick, AddressOf ViewSelected
            AddHandler btnClose.Click, Sub() Close()
            LoadList()
        End Sub

        Private Sub LoadList()
            lstFiles.Items.Clear()
            Dim list As DataTable = AttachmentsManager.GetAttachmentsList(_docType, _district, _year, _id).Attachment_DataSet.Tables(0)
            For i As Integer = 0 To list.Rows.Count - 1
                lstFiles.Items.Add((i + 1).ToString().PadLeft(3) & "  " & list.Rows(i)("gDocType").ToString() & " - " & list.Rows(i)("gDescription").ToString())
            Next
            If lstFiles.Items.Count = 0 Then lstFiles.Items.Add("     (no attachments)")
        End Sub

        Private Sub AddFile(sender As Object, e As EventArgs)
            If txtDescription.Text.Trim() = "" Then
                MsgBox("Please type a description for the attachment first.", MsgBoxStyle.Exclamation, Text)
                Exit Sub
            End If
            Using dlg As New OpenFileDialog With {.Title = "Attach a file", .CheckFileExists = True}
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                StandIn.Attachments.AddAttachment(AttachmentsManager.DocTypeName(_docType), _district, _year, _id, txtDescription.Text.Trim(), dlg.FileName)
            End Using
            txtDescription.Clear()
            LoadList()
        End Sub

        Private Sub ViewSelected(sender As Object, e As EventArgs)
            If lstFiles.SelectedIndex < 0 OrElse AttachmentsManager.GetAttachmentsCount(_docType, _district, _year, _id) = 0 Then
                MsgBox("Please select an attachment to view.", MsgBoxStyle.Exclamation, Text)
                Exit Sub
            End If
            AttachmentsManager.DisplayAttachment(_docType, _district, _year, _id, lstFiles.SelectedIndex)
        End Sub

    End Class

    Friend Class AttachmentViewer
        Inherits Form

        Friend Sub New(row As DataRow)
            Dim file As String = StandIn.Attachments.AttachmentFile(row)
            Text = "Attachment - " & row("Description").ToString()
            Size = New Size(700, 480)
            StartPosition = FormStartPosition.CenterScreen
            Dim btnClose As New Button With {.Text = "Close", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.Cancel}
            AddHandler btnClose.Click, Sub() Close()
            CancelButton = btnClose
            Dim txt As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False,
                                         .Dock = DockStyle.Fill, .Font = New Font("Courier New", 9)}
            Dim header As String = "Document: " & row("DocType").ToString() & " " & row("District").ToString() & "/" & row("Year").ToString() & " " & row("RefNo").ToString() &
                vbCrLf & "Description: " & row("Description").ToString() & vbCrLf & "File: " & row("FileName").ToString() & vbCrLf & New String("-"c, 60) & vbCrLf
            If file Is Nothing Then
                txt.Text = header & "The file is not in the attachment store."
            Else
                Dim bytes As Byte() = IO.File.ReadAllBytes(file)
                If bytes.Take(4096).Contains(CByte(0)) Then
                    txt.Text = header & "(binary file, " & bytes.Length & " bytes: " & file & ")"
                Else
                    txt.Text = header & IO.File.ReadAllText(file)
                End If
            End If
            Controls.Add(txt)
            Controls.Add(btnClose)
            AddHandler Shown, Sub() txt.Select(0, 0)
        End Sub

    End Class

End Namespace
