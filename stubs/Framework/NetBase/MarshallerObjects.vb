' Stand-in (not the real product) for TELTANORSystem.WCFServices.Wrappers.MarshallerObjects: the
' attachment document types and the attachment list the attachment service returns.

Namespace TELTANORSystem.WCFServices.Wrappers

    Public NotInheritable Class MarshallerObjects

        Private Sub New()
        End Sub

        Public Enum AttachmentDocType
            TP = 0
            TQ = 1
            PO = 2
            PM = 3
            REQ = 4
            SingleFund_PayrollTransfer = TP
            PayrollTransfer = TP
            AllFunds_PayrollTransfer = TQ
            CrossFundPayrollTransfer = TQ
        End Enum

        ''' <summary>The attachments of one document: Tables(0) has a row per file.</summary>
        Public Class AttachmentLookupdata
            Private ReadOnly _data As DataSet

            Public Sub New(data As DataSet)
                _data = data
            End Sub

            Public ReadOnly Property HasFiles As Boolean
                Get
                    Return _data IsNot Nothing AndAlso _data.Tables.Count > 0 AndAlso _data.Tables(0).Rows.Count > 0
                End Get
            End Property

            Public ReadOnly Property Attachment_DataSet As DataSet
                Get
                    Return _data
                End Get
            End Property
        End Class

    End Class

End Namespace
