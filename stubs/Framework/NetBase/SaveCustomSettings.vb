' Stand-in (not the real product) for the Module TELTANORSystem.TELTANORNetBase.SaveCustomSettings:
' form size and position (section "FORMS") and grid column widths and order (section "GRIDS") kept
' in the user's settings.
Imports TELTANORSystem.GUI.Controls

Namespace TELTANORSystem.TELTANORNetBase

    Public Module SaveCustomSettings

        ''' <summary>Puts the form where it was saved (key: form type and suffix), else gives it the default size.</summary>
        Public Sub LoadFormSettings(frm As Form, defaultWidth As Integer, defaultHeight As Integer, Optional suffix As String = "")
            Dim parts As String() = TELTANORGlobal.SettingValue("FORMS", FormKey(frm, suffix), "").Split(","c)
            Dim l, t, w, h As Integer
            If parts.Length >= 4 AndAlso Integer.TryParse(parts(0), l) AndAlso Integer.TryParse(parts(1), t) AndAlso
               Integer.TryParse(parts(2), w) AndAlso Integer.TryParse(parts(3), h) AndAlso w > 0 AndAlso h > 0 Then
                Dim bounds As New Rectangle(l, t, w, h)
                If Screen.AllScreens.Any(Function(s) s.WorkingArea.IntersectsWith(bounds)) Then
                    frm.StartPosition = FormStartPosition.Manual
                    frm.Bounds = bounds
                Else
                    frm.Size = bounds.Size
                End If
                If parts.Length >= 5 AndAlso parts(4) = "M" Then frm.WindowState = FormWindowState.Maximized
            ElseIf defaultWidth > 0 AndAlso defaultHeight > 0 Then
                frm.Size = New Size(defaultWidth, defaultHeight)
            End If
        End Sub

        Public Sub SaveFormSettings(frm As Form, Optional suffix As String = "")
            Dim bounds As Rectangle = If(frm.WindowState = FormWindowState.Normal, frm.Bounds, frm.RestoreBounds)
            Dim value As String = bounds.Left & "," & bounds.Top & "," & bounds.Width & "," & bounds.Height & "," &
                                  If(frm.WindowState = FormWindowState.Maximized, "M", "N")
            Dim key As String = FormKey(frm, suffix)
            TELTANORGlobal.AddSettingsUpdate("FORMS", key, value, key, False)
            TELTANORGlobal.UpdateSettings()
        End Sub

        ''' <summary>Applies the saved column widths (b1) and order (b2) to the grid's columns.</summary>
        Public Sub LoadGridSettings(grid As TELTANORGridNET, b1 As Boolean, b2 As Boolean, Optional b3 As Boolean = False, Optional name As String = "")
            Dim saved As String = TELTANORGlobal.SettingValue("GRIDS", GridKey(grid, name), "")
            If saved = "" Then Exit Sub
            Dim entries As New List(Of Tuple(Of DataGridViewColumn, Integer, Integer))
            For Each item As String In saved.Split(";"c)
                Dim parts As String() = item.Split(":"c)
                Dim width, order As Integer
                If parts.Length < 3 OrElse Not Integer.TryParse(parts(1), width) OrElse Not Integer.TryParse(parts(2), order) Then Continue For
                If Not grid.Columns.Contains(parts(0)) Then Continue For
                entries.Add(Tuple.Create(grid.Columns(parts(0)), width, order))
            Next
            For Each e In entries.OrderBy(Function(x) x.Item3)
                Try
                    If b1 AndAlso e.Item2 > 0 Then e.Item1.Width = e.Item2
                    If b2 AndAlso e.Item3 >= 0 AndAlso e.Item3 < grid.Columns.Count Then e.Item1.DisplayIndex = e.Item3
                Catch ex As Exception
                End Try
            Next
        End Sub

        ''' <summary>Saves each named column's width and display order.</summary>
        Public Sub SaveGridSettings(grid As TELTANORGridNET, b1 As Boolean, b2 As Boolean, b3 As Boolean, name As String)
            Dim items As New List(Of String)
            For Each c As DataGridViewColumn In grid.Columns
                If Not String.IsNullOrEmpty(c.Name) Then items.Add(c.Name.Replace(":", "").Replace(";", "") & ":" & c.Width & ":" & c.DisplayIndex)
            Next
            Dim key As String = GridKey(grid, name)
            TELTANORGlobal.AddSettingsUpdate("GRIDS", key, String.Join(";", items), key, False)
            TELTANORGlobal.UpdateSettings()
        End Sub

        Private Function FormKey(frm As Form, suffix As String) As String
            Return frm.GetType().Name & If(suffix, "").Trim()
        End Function

        Private Function GridKey(grid As TELTANORGridNET, name As String) As String
            Return If(String.IsNullOrWhiteSpace(name), grid.Name, name.Trim())
        End Function

    End Module

End Namespace
