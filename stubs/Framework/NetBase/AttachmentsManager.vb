' Stand-in (not the real product) for TELTANORSystem.TELTANORNetBase.AttachmentsManager: the
' attachment service (L4), answered from the store's ATTACHMENT rows (stubs/Servers/Attachments.vb).
' Access comes from the user's USERSEC record "ATTCH" + doc type: position 1 "1" = view, "2" = edit.
' The three namings of the doc types (TP/TQ, SingleFund_/AllFunds_PayrollTransfer,
' PayrollTransfer/CrossFundPayrollTransfer) are one value each, stored as "TP" and "TQ".
Imports TELTANORSystem.WCFServices.Wrappers

Namespace TELTANORSystem.TELTANORNetBase

    Public NotInheritable Class AttachmentsManager

        Private Sub New()
        End Sub

        Public Class AttachmentAccess
            Private ReadOnly _hasAccess As Boolean

            Friend Sub New(hasAccess As Boolean)
                _hasAccess = hasAccess
            End Sub

            Public ReadOnly Property HasAccess As Boolean
                Get
                    Return _hasAccess
                End Get
            End Property
        End Class

        Public Shared Function GetAttachmentAccessForModule(moduleName As String) As AttachmentAccess
            Dim right As String = Left(TELTANORClass.ProcessRequestForUSERSEC("ATTCH" & Trim(moduleName), 1, 1), 1)
            Return New AttachmentAccess(right = "1" OrElse right = "2")
        End Function

        ''' <summary>True when the user may add attachments of the doc type ("2" in ATTCH + type).</summary>
        Friend Shared Function CanEdit(docType As MarshallerObjects.AttachmentDocType) As Boolean
            Return TELTANORClass.ProcessRequestForUSERSEC("ATTCH" & DocTypeName(docType), 1, 1) = "2"
        End Function

        Public Shared Function GetAttachmentsCount(docType As MarshallerObjects.AttachmentDocType, district As String, year As String, id As String) As Integer
            Return GetAttachmentsList(docType, district, year, id).Attachment_DataSet.Tables(0).Rows.Count
        End Function

        ''' <summary>The document's attachments: Tables(0) with columns gDocType and gDescription, in order.</summary>
        Public Shared Function GetAttachmentsList(docType As MarshallerObjects.AttachmentDocType, district As String, year As String, id As String) As MarshallerObjects.AttachmentLookupdata
            Dim data As New DataSet("Attachments")
            Dim table As DataTable = data.Tables.Add("Attachments")
            table.Columns.Add("gDocType", GetType(String))
            table.Columns.Add("gDescription", GetType(String))
            For Each row As DataRow In StandIn.Attachments.AttachmentRows(DocTypeName(docType), district, year, id)
                table.Rows.Add(row("DocTypeCode").ToString(), row("Description").ToString())
            Next
            Return New MarshallerObjects.AttachmentLookupdata(data)
        End Function

        ''' <summary>Shows the attachment at position attachmentIdx (0-based) of the document's list.</summary>
        Public Shared Sub DisplayAttachment(docType As MarshallerObjects.AttachmentDocType, district As String, year As String, id As String, attachmentIdx As Integer)
            Dim rows As List(Of DataRow) = StandIn.Attachments.AttachmentRows(DocTypeName(docType), district, year, id)
            If attachmentIdx < 0 OrElse attachmentIdx >= rows.Count Then
                MsgBox("Attachment " & (attachmentIdx + 1) & " of " & DocTypeName(docType) & " " & id & " was not found.", MsgBoxStyle.Exclamation, "Attachments")
                Exit Sub
            End If
            Dim frm As New AttachmentViewer(rows(attachmentIdx))
            frm.Show()
        End Sub

        ''' <summary>Opens the attachment tool on the document: its list, view and (with the edit right) add.</summary>
        Public Shared Sub LaunchAttachmentTool(docType As MarshallerObjects.AttachmentDocType, district As String, year As String, id As String)
            Dim frm As New AttachmentTool(docType, district, year, id)
            frm.Show()
        End Sub

        ''' <summary>The stored doc type of a value ("TP" for all three single-fund names, "TQ" for the cross-fund ones).</summary>
        Friend Shared Function DocTypeName(docType As MarshallerObjects.AttachmentDocType) As String
            Select Case docType
                Case MarshallerObjects.AttachmentDocType.TP : Return "TP"
                Case MarshallerObjects.AttachmentDocType.TQ : Return "TQ"
                Case MarshallerObjects.AttachmentDocType.PO : Return "PO"
                Case MarshallerObjects.AttachmentDocType.PM : Return "PM"
                Case Else : Return "REQ"
            End Select
        End Function

    End Class

End Namespace
