' Stand-in (not the real product) for TELTANORSystem.TELTANORNetBase.ProcessPreset: a report's saved
' selections ("bulk tags"), kept per user in the stand-in store's REPORT_PRESET table (L3).
Namespace TELTANORSystem.TELTANORNetBase

    Public Class ProcessPreset

        Private ReadOnly _loaded As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _toSave As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>Loads the preset; False when none was saved.</summary>
        Public Function GetBulkTags(system As String, program As String, s3 As String, s4 As String) As Boolean
            _loaded.Clear()
            Dim tags As Dictionary(Of String, String) = StandIn.Services.LoadPreset(TELTANORClass.UserName, system, program, s3, s4)
            If tags Is Nothing Then Return False
            For Each tag As KeyValuePair(Of String, String) In tags
                _loaded(tag.Key) = tag.Value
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
            _toSave(If(tag, "")) = If(value, "")
        End Sub

        Public Function SaveBulkTags(system As String, program As String, s3 As String, s4 As String) As Boolean
            Try
                StandIn.Services.SavePreset(TELTANORClass.UserName, system, program, s3, s4, _toSave)
                Return True
            Catch ex As Exception
                TELTANORExceptionManager.LogException(ex, False)
                Return False
            End Try
        End Function

    End Class

End Namespace
