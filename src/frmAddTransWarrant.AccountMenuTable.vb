' Account menu data is held inside the warrant form as a table of rows, and each row holds an
' array of columns. Rows and columns grow one slot at a time by resizing their arrays, and each
' added item is stamped with its position as Index. New rows are cloned from the last row, or from
' the template row when the table is empty, so they keep the column layout of their source. Cell
' writes drop any error silently.
Imports TELTANORNetDatabases.clsDataAccess
Imports TELTANORSystem.TELTANORNetBase.clsStrings
Imports System.Data.SqlClient

Partial Public Class frmAddTransWarrant
    Inherits System.Windows.Forms.Form

    Partial Class AccountMenuRow : Implements ICloneable
        Public ReadOnly Property TotalLength As Integer
            Get
                If ColumnCount <= 0 Then Return 0

                Dim retVal As Integer = 0
                For Each col In Columns
                    retVal += col.TotalLength
                Next
                Return retVal
            End Get
        End Property

        Public Overrides Function ToString() As String
            If Columns Is Nothing Then Return Nothing

            Dim sBuff As New System.Text.StringBuilder
            ' A column whose ToString throws is skipped together with its trailing space, and the
            ' result ends with a space after the last column written.
            For Each col In Columns
                Try
                    sBuff.Append(col.ToString)
                    sBuff.Append(Space(1))
                Catch ex As Exception
                End Try
            Next
            Return sBuff.ToString
        End Function

        Public Sub SetColumnValue(colIdx As Integer, value As Object)
            Try
                ' An out-of-range index or an empty column array is ignored, and the row stays
                ' unchanged.
                Columns(colIdx).Value = value
            Catch ex As Exception
            End Try
        End Sub

        Public Sub AddColumn(col As AccountMenuColumn)
            ReDim Preserve Columns(ColumnCount)

            col.Index = ColumnCount - 1
            Columns(col.Index) = col
        End Sub

        Public Sub ClearColumns()
            Columns = Nothing
        End Sub
        Public Function Clone() As Object Implements ICloneable.Clone
            ' MemberwiseClone also copies Index, and AddRow overwrites it when the copy is added.
            Dim copy As AccountMenuRow = CType(MemberwiseClone(), AccountMenuRow)
            ' The columns are copied too, so a cell set on the copy leaves this row as it was.
            If Columns IsNot Nothing Then copy.Columns = Array.ConvertAll(Columns, Function(col) CType(col.Clone, AccountMenuColumn))
            Return copy
        End Function
    End Class
    Class AccountMenuTable
        Public Rows() As AccountMenuRow
        Public TemplateRow As AccountMenuRow
        Public ReadOnly Property RowCount As Integer
            Get
                If Rows Is Nothing Then
                    Return 0
                Else
                    Return Rows.Length
                End If
            End Get
        End Property
        Public Sub AddRow(row As AccountMenuRow)
            ' The array grows by one. With 3 rows the upper bound becomes 3 and the length 4, so
            ' RowCount - 1 = 3 is the new slot. With no rows, a bound of 0 gives a single slot at
            ' index 0.
            ReDim Preserve Rows(RowCount)

            row.Index = RowCount - 1
            Rows(row.Index) = row
        End Sub

        Public Sub AddClonedRow()
            ' With an empty table and no TemplateRow, nothing is added.
            If RowCount <= 0 Then
                If TemplateRow IsNot Nothing Then
                    AddRow(CType(TemplateRow.Clone, AccountMenuRow))
                End If
            Else
                ' The new row gets its own copies of the columns, so setting a cell in it leaves
                ' the row it was cloned from unchanged.
                AddRow(CType(Rows(RowCount - 1).Clone, AccountMenuRow))
            End If
        End Sub

        Public Sub ClearRows()
            ' After this RowCount reads 0, so the next AddRow starts again at index 0.
            Rows = Nothing
        End Sub

        Public Sub SetCellValue(rowIdx As Integer, colIdx As Integer, value As Object)
            Try
                ' A bad row or column index, or an empty table, is swallowed and no cell changes.
                Rows(rowIdx).Columns(colIdx).Value = value
            Catch ex As Exception
            End Try
        End Sub
    End Class
    Public Delegate Sub CloseAllFormsEventHandler()
    Private Delegate Sub UpdateAcctClassClipText(clipText As String)
End Class
