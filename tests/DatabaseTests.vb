' Jobs 1, 12 and 13, and the optimistic-concurrency rule, through SoilMate_LinqDataContext on the
' replacement database.
Public Class DatabaseTests

    Private Shared Function NewOrganisation(ByVal name As String) As Organisation
        Return Filled(New Organisation With {.OrganisationName = name})
    End Function

    <Fact>
    Public Sub EveryTableReadsAndASavedRowReadsBackThroughAnotherContext()
        Using db As New TestDatabase()
            Using context = db.Open()
                ' Reflection picks out each Table(Of T) property, and enumerating it runs a SELECT
                ' through SqliteBackedCommand. Any table whose translated schema or query SQLite
                ' rejects fails here. The cast to IEnumerable(Of Object) relies on covariance over
                ' the entity classes.
                For Each table In GetType(SoilMate_LinqDataContext).GetProperties().Where(Function(p) p.PropertyType.IsGenericType AndAlso p.PropertyType.GetGenericTypeDefinition() Is GetType(Table(Of )))
                    Assert.Empty(CType(table.GetValue(context, Nothing), IEnumerable(Of Object)).ToList())
                Next
                context.Organisations.InsertOnSubmit(NewOrganisation("Northside"))
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                Dim saved As Organisation = context.Organisations.Single()
                Assert.Equal("Northside", saved.OrganisationName)
                ' LINQ to SQL fills the key from SCOPE_IDENTITY(), which SqliteBackedCommand
                ' rewrites to last_insert_rowid().
                Assert.True(saved.OrganisationID > 0)
                ' Eight bytes matches the randomblob(8) default that CreateTable gives a
                ' rowversion column.
                Assert.Equal(8, saved.UpdateVer.Length)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Two contexts load the same organisation. The first saves; the second's save, carrying the
    ''' older row version, must be refused, leaving the first's value.
    ''' </summary>
    <Fact>
    Public Sub AStaleSecondEditIsRefused()
        Using db As New TestDatabase()
            Using context = db.Open()
                context.Organisations.InsertOnSubmit(NewOrganisation("Northside"))
                context.SubmitChanges()
            End Using
            Using first = db.Open(), second = db.Open()
                Dim one As Organisation = first.Organisations.Single()
                Dim two As Organisation = second.Organisations.Single()
                one.OrganisationName = "First"
                ' The AFTER UPDATE trigger from CreateTable gives the row a new random version, so
                ' the version second loaded no longer matches.
                first.SubmitChanges()
                two.OrganisationName = "Second"
                ' Second's UPDATE checks the old version and matches no row. changes(), the
                ' translation of @@ROWCOUNT, reports 0, which LINQ to SQL raises as
                ' ChangeConflictException.
                Assert.Throws(Of ChangeConflictException)(Sub() second.SubmitChanges())
            End Using
            Using context = db.Open()
                Assert.Equal("First", context.Organisations.Single().OrganisationName)
            End Using
        End Using
    End Sub

    Private Shared Function NewLab(ByVal id As Integer, ByVal name As String) As Ref_Lab
        Return Filled(New Ref_Lab With {.LabID = id, .LabName = name, .Active = True})
    End Function

    ''' <summary>
    ''' Barcode comes from the date's ticks, so prelogs with different dates get different barcodes;
    ''' each call here uses its own date.
    ''' </summary>
    Private Shared Function Prelog(ByVal order As String, ByVal lab As Integer, ByVal created As Date, ByVal labTestID As Integer?) As LabTestPrelogged
        Return Filled(New LabTestPrelogged With {.PurchaseOrderNo = order, .LabID = lab, .LabTestID = labTestID, .Barcode = "B" & created.Ticks, .DateCreated = created})
    End Function

    <Fact>
    Public Sub PurchaseOrderStatusGivesOneRowPerLabWithOrderedAndFilledCounts()
        Using db As New TestDatabase()
            Using context = db.Open()
                context.Ref_Labs.InsertAllOnSubmit({NewLab(1, "Alpha Lab"), NewLab(2, "Beta Lab")})
                context.LabTestPreloggeds.InsertAllOnSubmit({
                    Prelog("PO-1", 1, #3/2/2024#, Nothing), Prelog("PO-1", 1, #3/1/2024#, 5), Prelog("PO-1", 1, #3/5/2024#, 6),
                    Prelog("PO-1", 2, #4/1/2024#, Nothing), Prelog("PO-2", 1, #1/1/2024#, 7)})
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                ' LINQ to SQL sends an EXEC with @RETURN_VALUE. ToSqliteText swaps that batch for
                ' PoListStatus, with the call's parameter name in place of $1, and the return
                ' value is set to 0.
                Dim rows = context.SP_PO_List_Status("PO-1").ToList()
                Assert.Equal({"Alpha Lab", "Beta Lab"}, rows.Select(Function(r) r.LabName).OrderBy(Function(n) n).ToArray())
                Dim alpha = rows.Single(Function(r) r.LabName = "Alpha Lab")
                Assert.Equal("PO-1", alpha.PurchaseOrderNo)
                ' PO-1 has three Alpha rows, so OrderQty = COUNT(*) = 3. Two carry a LabTestID (5
                ' and 6), so FillQty = COUNT(LabTestID) = 2. poDate is MIN(DateCreated), the
                ' earliest of the three dates. The PO-2 row falls outside the WHERE.
                Assert.Equal(3, alpha.OrderQty.Value)
                Assert.Equal(2, alpha.FillQty)
                Assert.Equal(#3/1/2024#, alpha.poDate.Value)
                Dim beta = rows.Single(Function(r) r.LabName = "Beta Lab")
                Assert.Equal(1, beta.OrderQty.Value)
                ' Beta's single row has a null LabTestID, which COUNT of a column skips, giving 0.
                Assert.Equal(0, beta.FillQty)
                ' An order with no prelogged rows forms no groups, so the result is empty rather
                ' than a row of zeros.
                Assert.Empty(context.SP_PO_List_Status("PO-9"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub QueryResultsTurnIntoADataTableWithNullablesAsTheirUnderlyingType()
        Using db As New TestDatabase()
            Using context = db.Open()
                ' No Ref_Lab row exists for lab 1. The inserts still succeed because ALTER TABLE
                ' statements adding FOREIGN KEYs are dropped in translation.
                context.LabTestPreloggeds.InsertAllOnSubmit({Prelog("PO-1", 1, #3/2/2024#, Nothing), Prelog("PO-1", 1, #3/1/2024#, 5)})
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                ' Sorted by DateCreated, row 0 is the prelog with LabTestID 5 and row 1 the one
                ' with none.
                Dim rows = context.LabTestPreloggeds.OrderBy(Function(p) p.DateCreated).Select(Function(p) New With {p.Barcode, p.LabTestID, p.DateCreated}).ToList()
                ' Columns are expected in the anonymous type's property order. An Integer? becomes
                ' an Integer column, and Nothing is stored as DBNull.
                Dim table As DataTable = ConvertDataTable.ToADOTable(rows, Nothing)
                Assert.Equal({"Barcode", "LabTestID", "DateCreated"}, table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToArray())
                Assert.Equal(GetType(Integer), table.Columns("LabTestID").DataType)
                Assert.Equal(2, table.Rows.Count)
                Assert.Equal(5, table.Rows(0)("LabTestID"))
                Assert.Equal(DBNull.Value, table.Rows(1)("LabTestID"))
                Assert.Equal(#3/1/2024#, table.Rows(0)("DateCreated"))
                ' No farms were saved, so an empty list goes in, and the table comes back with
                ' neither columns nor rows.
                Dim empty As DataTable = ConvertDataTable.ToADOTable(context.Farms.ToList(), Nothing)
                Assert.Equal(0, empty.Columns.Count)
                Assert.Equal(0, empty.Rows.Count)
            End Using
        End Using
    End Sub
End Class
