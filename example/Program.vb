' Records a client's farm and samples prelogged under a purchase order, then shows the order's
' status and the farms. Usage: SoilMateExample.exe <SQLite file> <purchase order number>
Module Program

    Sub Main(ByVal args As String())
        ' The file is checked before the connection is built, so only a file that did not exist at
        ' start-up gets a schema. Both arguments are required, and a missing one throws
        ' IndexOutOfRangeException.
        Dim isNew As Boolean = Not IO.File.Exists(args(0))
        Using context As New SoilMate_LinqDataContext(New SqlServerOnSqlite.SqliteBackedConnection(args(0)))
            If isNew Then context.CreateDatabase()
            ' Lab 1 is seeded only when absent, so a rerun on the same file adds no second row
            ' with that key. Every prelogged sample below uses LabID 1.
            If Not context.Ref_Labs.Any(Function(l) l.LabID = 1) Then
                context.Ref_Labs.InsertOnSubmit(New Ref_Lab With {.LabID = 1, .LabName = "Soil Lab", .Active = True, .UpdateVer = New Data.Linq.Binary(New Byte(7) {})})
            End If
            Dim now As Date = Date.Now
            Dim contact As New Contact With {.Surname = "Grower", .UniqueRefLocal = Guid.NewGuid(), .DateCreated = now, .DateModified = now}
            Dim organisation As New Organisation With {.OrganisationName = "Grower Holdings", .UniqueRefLocal = Guid.NewGuid(), .DateCreated = now, .DateModified = now}
            ' These are linked in memory only. The farm and paddock need no InsertOnSubmit of
            ' their own, because LINQ to SQL also inserts new entities reachable from the inserted
            ' organisation.
            Dim farm As New Farm With {.FarmName = "Home Farm", .Contact = contact, .UniqueRefLocal = Guid.NewGuid(), .DateCreated = now, .DateModified = now}
            organisation.Farms.Add(farm)
            farm.Paddocks.Add(New Paddock With {.PaddockName = "River Flat", .OrderID = 1, .UniqueRefLocal = Guid.NewGuid(), .DateCreated = now, .DateModified = now})
            context.Organisations.InsertOnSubmit(organisation)
            For sample As Integer = 1 To 3
                ' Barcode joins the tick count and the sample number, so Ticks 500 with sample 2
                ' gives B5002, which differs per sample and per run.
                context.LabTestPreloggeds.InsertOnSubmit(New LabTestPrelogged With {.PurchaseOrderNo = args(1), .LabID = 1, .Sequence = sample,
                    .Description = "Sample " & sample, .Barcode = "B" & now.Ticks & sample, .UniqueRefLocal = Guid.NewGuid(), .DateCreated = now, .DateModified = now})
            Next
            ' One SubmitChanges writes every pending insert before the stored procedure below
            ' reads them back.
            context.SubmitChanges()

            For Each status In context.SP_PO_List_Status(args(1))
                Console.WriteLine("{0} at {1}: ordered {2}, filled {3}, since {4:d}", status.PurchaseOrderNo, status.LabName, status.OrderQty, status.FillQty, status.poDate)
            Next
            ' There is no filter, so farms from earlier runs on the same file are listed too.
            Dim farms As DataTable = ConvertDataTable.ToADOTable(context.Farms.Select(Function(f) New With {f.FarmID, f.FarmName, .Organisation = f.Organisation.OrganisationName, .Paddocks = f.Paddocks.Count()}).ToList(), Nothing)
            For Each row As DataRow In farms.Rows
                Console.WriteLine(String.Join(", ", farms.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName & " = " & row(c).ToString())))
            Next
        End Using
    End Sub
End Module
