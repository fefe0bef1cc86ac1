' Job 4: samples prelogged before they reach the lab.
Public Class PrelogTests

    ''' <summary>
    ''' Saves a prelogged sample with two child prelogs, two paddock links and two GPS positions,
    ''' reloads it in a new context, navigates both ends of each link, then changes one latitude and
    ''' deletes one child.
    ''' </summary>
    <Fact>
    Public Sub PrelogsWithChildrenPaddocksAndPositionsSaveReloadNavigateChangeAndDelete()
        Using db As New TestDatabase()
            Using context = db.Open()
                Dim farm = Filled(New Farm())
                Dim parent = Filled(New LabTestPrelogged With {.Barcode = "P1"})
                For Each name In {"River", "Hill"}
                    Dim paddock = Filled(New Paddock With {.PaddockName = name})
                    ' Each paddock is added to the farm so its farm row is inserted with it.
                    farm.Paddocks.Add(paddock)
                    parent.LabTestPreloggedPaddocks.Add(New LabTestPreloggedPaddock With {.Paddock = paddock})
                Next
                ' The children are LabTestPrelogged rows themselves, held in the parent's own
                ' LabTestPreloggeds set.
                parent.LabTestPreloggeds.Add(Filled(New LabTestPrelogged With {.Barcode = "C1"}))
                parent.LabTestPreloggeds.Add(Filled(New LabTestPrelogged With {.Barcode = "C2"}))
                parent.LabTestGPs.Add(Filled(New LabTestGP With {.GPSID = 1, .LatitudeGPS = -31.9, .LongitudeGPS = 115.8}))
                parent.LabTestGPs.Add(Filled(New LabTestGP With {.GPSID = 2, .LatitudeGPS = -32.1, .LongitudeGPS = 116.0}))
                ' Both roots are inserted; the paddocks are reachable through the farm and through
                ' the link rows, the children and GPS rows through the parent.
                context.Farms.InsertOnSubmit(farm)
                context.LabTestPreloggeds.InsertOnSubmit(parent)
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                Dim parent = context.LabTestPreloggeds.Single(Function(p) p.Barcode = "P1")
                Assert.Equal({"C1", "C2"}, parent.LabTestPreloggeds.Select(Function(p) p.Barcode).OrderBy(Function(b) b).ToArray())
                ' The child's LabTestPrelogged reference must resolve to the same tracked parent
                ' instance.
                Assert.Same(parent, parent.LabTestPreloggeds.First().LabTestPrelogged)
                Assert.Equal({"Hill", "River"}, parent.LabTestPreloggedPaddocks.Select(Function(p) p.Paddock.PaddockName).OrderBy(Function(n) n).ToArray())
                Dim river = context.Paddocks.Single(Function(p) p.PaddockName = "River")
                ' Checks the link from the paddock's side reaches the same parent as it does from
                ' the prelog's side.
                Assert.Same(parent, river.LabTestPreloggedPaddocks.Single().LabTestPrelogged)
                Assert.Same(parent, parent.LabTestGPs.First().LabTestPrelogged)
                parent.LabTestGPs.Single(Function(g) g.GPSID = 2).LatitudeGPS = -32.5
                ' Only child C2 is deleted, so the third context should find C1 and P1 left.
                context.LabTestPreloggeds.DeleteOnSubmit(parent.LabTestPreloggeds.Single(Function(p) p.Barcode = "C2"))
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                Assert.Equal({"C1", "P1"}, context.LabTestPreloggeds.Select(Function(p) p.Barcode).OrderBy(Function(b) b).ToArray())
                Assert.Equal(-32.5, context.LabTestGPs.Single(Function(g) g.GPSID = 2).LatitudeGPS)
            End Using
        End Using
    End Sub
End Class
