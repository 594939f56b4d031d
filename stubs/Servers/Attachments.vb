' Stand-in (not the real product): the attachment service's store (L4). The store's ATTACHMENT rows
' (DocType "TP"/"TQ"/..., District "01", Year "27", RefNo "000101", Idx, DocTypeCode, Description,
' FileName) list the files of one document; an added file is copied to "<data folder>/attachments"
' and its row keeps the copy's name. Seeded files are read from "<program folder>/seed/attachments".
Imports System.IO

Namespace StandIn

    Public Module Attachments

        ''' <summary>The attachments of (doc type, district, year, document number) in their order.</summary>
        Public Function AttachmentRows(docType As String, district As String, year As String, refNo As String) As List(Of DataRow)
            Return TableRows("ATTACHMENT").Where(Function(r) SameText(Col(r, "DocType"), docType) AndAlso Col(r, "District") = Dist2(district) AndAlso
                Col(r, "Year") = Yy(year) AndAlso Num(Col(r, "RefNo"), 6) = Num(refNo, 6)).OrderBy(Function(r) Val(Col(r, "Idx"))).ToList()
        End Function

        ''' <summary>Copies the file into the attachment folder and adds its row after the document's others.</summary>
        Public Function AddAttachment(docType As String, district As String, year As String, refNo As String, description As String, sourceFile As String) As DataRow
            Dim rows As List(Of DataRow) = AttachmentRows(docType, district, year, refNo)
            Dim idx As Integer = rows.Select(Function(r) CInt(Val(Col(r, "Idx")))).DefaultIfEmpty(-1).Max() + 1
            Dim stored As String = docType & "_" & Dist2(district) & "_" & Yy(year) & "_" & Num(refNo, 6) & "_" & idx & "_" & Path.GetFileName(sourceFile)
            Directory.CreateDirectory(AttachmentFolder())
            File.Copy(sourceFile, Path.Combine(AttachmentFolder(), stored), True)
            Dim row As DataRow = AddRow("ATTACHMENT", "DocType", docType, "District", Dist2(district), "Year", Yy(year), "RefNo", Num(refNo, 6),
                                        "Idx", idx.ToString(), "DocTypeCode", docType, "Description", description, "FileName", stored)
            Save()
            Return row
        End Function

        ''' <summary>The stored file of an attachment row (the data folder's copy, else the seed's), or Nothing.</summary>
        Public Function AttachmentFile(row As DataRow) As String
            Dim name As String = Path.GetFileName(Col(row, "FileName"))
            If name = "" Then Return Nothing
            For Each folder As String In {AttachmentFolder(), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "seed", "attachments")}
                If File.Exists(Path.Combine(folder, name)) Then Return Path.Combine(folder, name)
            Next
            Return Nothing
        End Function

        Private Function AttachmentFolder() As String
            Return Path.Combine(DataFolder(), "attachments")
        End Function

    End Module

End Namespace
