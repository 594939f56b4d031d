' Stand-in (not the real product) for TELTANORSystem.TELTANORNetBase.ProcessPreset: a report's saved
' selections ("bulk tags"), kept per user in a file in the user's data folder.
Imports System.IO

Namespace TELTANORSystem.TELTANORNetBase

    Public Class ProcessPreset

        Private ReadOnly _loaded As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _toSave As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>Loads the preset; False when none was saved.</summary>
        Public Function GetBulkTags(system As String, program As String, s3 As String, s4 As String) As Boolean
            _loaded.Clear()
            Dim file As String = PresetFile(system, program, s3, s4)
            If Not IO.File.Exists(file) Then Return False
            For Each line As String In IO.File.ReadAllLines(file)
                Dim cut As Integer = line.IndexOf("="c)
                If cut > 0 Then _loaded(line.Substring(0, cut)) = line.Substring(cut + 1)
            Next
            Return True
        End Function

        Public Function BulkTagsValue(tag As String, defaultValue As String) As String
            Dim value As String = Nothing
            If _loaded.TryGetValue(If(tag, ""), value) Then Return value
            Return defaultValue
        End Function

        ''' <summary>Adds a tag for SaveBulkTags; startNew drops the tags added before.</summary>
        Public Sub AddBulkTagValue(tag As String, value As String, startNew As Boolean)
            If startNew Then _toSave.Clear()
            _toSave(If(tag, "")) = If(value, "").Replace(vbCr, " ").Replace(vbLf, " ")
        End Sub

        Public Function SaveBulkTags(system As String, program As String, s3 As String, s4 As String) As Boolean
            Try
                IO.File.WriteAllLines(PresetFile(system, program, s3, s4), _toSave.Select(Function(kv) kv.Key & "=" & kv.Value))
                Return True
            Catch ex As Exception
                TELTANORExceptionManager.LogException(ex, False)
                Return False
            End Try
        End Function

        Private Shared Function PresetFile(system As String, program As String, s3 As String, s4 As String) As String
            Dim name As String = String.Join("_", {system, program, s3, s4}.Select(Function(p) If(p, "").Trim()))
            For Each c As Char In Path.GetInvalidFileNameChars()
                name = name.Replace(c, "_"c)
            Next
            Dim folder As String = Path.Combine(TELTANORGlobal.TELTANORPathDataQCCUser, "presets")
            Directory.CreateDirectory(folder)
            Return Path.Combine(folder, name & ".txt")
        End Function

    End Class

End Namespace
