Module Utility
    ''' <summary>
    ''' Copies the rows of partable into the report's detail recordset: each report field takes the
    ''' table column of the same name (case ignored); fields without a column, and null cells, stay empty.
    ''' </summary>
    Public Sub FillRecordToReport(ByVal parreport As gregn6Lib.GridppReport, ByVal partable As DataTable)
        Dim rs As gregn6Lib.IGRRecordset = parreport.DetailGrid.Recordset
        Dim colindex(rs.Fields.Count - 1) As Integer
        For i As Integer = 0 To rs.Fields.Count - 1
            colindex(i) = partable.Columns.IndexOf(rs.Fields(i).Name)
        Next
        For Each dr As DataRow In partable.Rows
            rs.Append()
            For i As Integer = 0 To rs.Fields.Count - 1
                If colindex(i) >= 0 AndAlso Not IsDBNull(dr(colindex(i))) Then
                    rs.Fields(i).Value = dr(colindex(i))
                End If
            Next
            rs.Post()
        Next
    End Sub
End Module
