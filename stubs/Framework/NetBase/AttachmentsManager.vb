' Stand-in (not the real product) for TELTANORSystem.TELTANORNetBase.AttachmentsManager: the
' attachment service. Plain for now: no user has attachment access and no document has attachments.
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
            Return New AttachmentAccess(False)
        End Function

        Public Shared Function GetAttachmentsCount(docType As MarshallerObjects.AttachmentDocType, district As String, year As String, id As String) As Integer
            Return GetAttachmentsList(docType, district, year, id).Attachment_DataSet.Tables(0).Rows.Count
        End Function

        ''' <summary>The document's attachments: Tables(0) with columns gDocType and gDescription.</summary>
        Public Shared Function GetAttachmentsList(docType As MarshallerObjects.AttachmentDocType, district As String, year As String, id As String) As MarshallerObjects.AttachmentLookupdata
            Dim data As New DataSet("Attachments")
            Dim table As DataTable = data.Tables.Add("Attachments")
            table.Columns.Add("gDocType", GetType(String))
            table.Columns.Add("gDescription", GetType(String))
            Return New MarshallerObjects.AttachmentLookupdata(data)
        End Function

        Public Shared Sub DisplayAttachment(docType As MarshallerObjects.AttachmentDocType, district As String, year As String, id As String, attachmentIdx As Integer)
            TELTANORGlobal.AddStatus(1, "Attachment " & attachmentIdx & " of " & docType.ToString() & " " & district & "/" & year & "/" & id & " requested")
        End Sub

        Public Shared Sub LaunchAttachmentTool(docType As MarshallerObjects.AttachmentDocType, district As String, year As String, id As String)
            TELTANORGlobal.AddStatus(1, "Attachment tool requested for " & docType.ToString() & " " & district & "/" & year & "/" & id)
        End Sub

    End Class

End Namespace
