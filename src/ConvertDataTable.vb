' Converts a sequence of objects into a DataTable by reflection, with one column per public
' property of the first item and one row per item, storing null property values as DBNull.
Imports System.Reflection

Public Module ConvertDataTable

    Public Delegate Function CreateRowDelegate(Of T)(ByVal item As T) As Object()

    Public Function ToADOTable(Of T)(ByVal varlist As IEnumerable(Of T), _
                                   ByVal fn As CreateRowDelegate(Of T)) As DataTable

        Dim dt As New DataTable()
        Dim oprops() As PropertyInfo = Nothing

        For Each rec As T In varlist

            ' Columns are built only once, from the runtime type of the first item. An empty
            ' sequence returns a table with no columns and no rows.
            If oprops Is Nothing Then
                oprops = rec.GetType().GetProperties()

                For Each pi As PropertyInfo In oprops

                    Dim colType As Type = pi.PropertyType

                    ' A DataColumn can't take a Nullable type, so for example an Integer? property
                    ' becomes an Integer column, and its null values arrive as DBNull.
                    If (colType.IsGenericType) AndAlso _
                        (colType.GetGenericTypeDefinition() Is GetType(Nullable(Of ))) Then
                        colType = colType.GetGenericArguments()(0)
                    End If
                    dt.Columns.Add(New DataColumn(pi.Name, colType))
                Next

            End If
            Dim dr As DataRow = dt.NewRow
            For Each pi As PropertyInfo In oprops
                dr(pi.Name) = If(pi.GetValue(rec, Nothing) Is Nothing, _
                                    DBNull.Value, pi.GetValue(rec, Nothing))
            Next
            dt.Rows.Add(dr)
        Next


        Return dt
    End Function

End Module
