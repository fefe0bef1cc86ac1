Imports System.Data.Linq.Mapping
Imports System.Text.RegularExpressions

' Fills what a test leaves empty in a new row but the database requires, as a caller's form would:
' NOT NULL text (its column name), dates, Guids and the caller-kept Binary columns.
Friend Module Rows
    Private ReadOnly Model As MetaModel = New AttributeMappingSource().GetModel(GetType(SoilMate_LinqDataContext))

    Public Function Filled(Of T)(ByVal row As T) As T
        For Each member As MetaDataMember In Model.GetMetaType(GetType(T)).PersistentDataMembers
            If member.IsDbGenerated OrElse member.DbType Is Nothing OrElse Not member.DbType.Contains("NOT NULL") Then Continue For
            Dim value As Object = member.MemberAccessor.GetBoxedValue(row)
            If member.Type Is GetType(String) AndAlso value Is Nothing Then
                Dim size As Match = Regex.Match(member.DbType, "Char\((\d+)\)")
                value = If(size.Success, Left(member.Name, CInt(size.Groups(1).Value)), member.Name)
            ElseIf member.Type Is GetType(Date) AndAlso CDate(value) = Date.MinValue Then
                value = Date.Today
            ElseIf member.Type Is GetType(Guid) AndAlso CType(value, Guid) = Guid.Empty Then
                value = Guid.NewGuid()
            ElseIf member.Type Is GetType(Binary) AndAlso value Is Nothing Then
                value = New Binary(New Byte(7) {})
            End If
            member.MemberAccessor.SetBoxedValue(row, value)
        Next
        Return row
    End Function
End Module
