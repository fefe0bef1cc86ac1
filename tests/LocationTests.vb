' Job 10: locations, their soils and crops, and climate.
Public Class LocationTests

    ''' <summary>
    ''' The test writes a location graph through one context, then reopens fresh contexts on the
    ''' same database file, so every later check reads rows back from the database rather than from
    ''' objects the first context still tracks.
    ''' </summary>
    <Fact>
    Public Sub LocationsWithSoilsCropsAndClimateSaveReloadNavigateChangeAndDelete()
        Using db As New TestDatabase()
            Using context = db.Open()
                ' Filled supplies the NOT NULL columns the test leaves unset (text as its column
                ' name, today's date, a new Guid, an eight-byte Binary), so only the values the
                ' assertions check are chosen here.
                Dim location = Filled(New Location With {.LocationID = 1, .LocationName = "Esperance"})
                location.LocationSoils.Add(Filled(New LocationSoil With {.LocationSoilID = 1, .SoilName = "Sandplain", .SoilCNRatio = 12.5D}))
                location.LocationSoils.Add(Filled(New LocationSoil With {.LocationSoilID = 2, .SoilName = "Duplex"}))
                For Each crop In {"Wheat", "Barley"}
                    ' The id comes from the count before each Add, so Wheat gets 1 and Barley gets
                    ' 2; the same number keys both the CropLocation and its Ref_Crop, and Wheat
                    ' ends up at index 0.
                    Dim id As Integer = location.CropLocations.Count + 1
                    location.CropLocations.Add(Filled(New CropLocation With {.CropLocationID = id, .DefaultYield = 2.5D,
                        .Ref_Crop = Filled(New Ref_Crop With {.CropID = id, .Description = crop})}))
                Next
                ' Both efficiencies go on Wheat, the CropLocation at index 0, which is what the
                ' reload later expects.
                location.CropLocations(0).CropLocationNEfficencies.Add(Filled(New CropLocationNEfficency With {.CropLocationNEfficencyID = 1, .GrainProtein = 10D}))
                location.CropLocations(0).CropLocationNEfficencies.Add(Filled(New CropLocationNEfficency With {.CropLocationNEfficencyID = 2, .GrainProtein = 12D}))
                Dim paddock = Filled(New Paddock With {.PaddockName = "River", .Farm = Filled(New Farm())})
                paddock.Cot_DayDegrees.Add(Filled(New Cot_DayDegree With {.DayDegree = 14.25D, .SampleDate = #11/1/2024#}))
                paddock.Cot_DayDegrees.Add(Filled(New Cot_DayDegree With {.DayDegree = 16.5D, .SampleDate = #11/8/2024#}))
                ' Only the roots are inserted: the soils, crop locations, crops and efficiencies
                ' are never passed to InsertOnSubmit and are saved because they are reachable from
                ' the location, as the paddock's Farm is from the paddock.
                context.Locations.InsertOnSubmit(location)
                context.Paddocks.InsertOnSubmit(paddock)
                context.Ref_Climates.InsertOnSubmit(Filled(New Ref_Climate With {.Description = "Mediterranean", .Factor = 0.85D}))
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                Dim location = context.Locations.Single()
                ' Soil names are sorted before comparing, because the query does not fix the order
                ' in which the set loads.
                Assert.Equal({"Duplex", "Sandplain"}, location.LocationSoils.Select(Function(s) s.SoilName).OrderBy(Function(s) s).ToArray())
                Assert.Equal(12.5D, location.LocationSoils.Single(Function(s) s.SoilName = "Sandplain").SoilCNRatio)
                ' Assert.Same checks that the back reference resolves to the very instance this
                ' context already tracks, not a second copy of the row.
                Assert.Same(location, location.LocationSoils.First().Location)
                Dim wheat = location.CropLocations.Single(Function(c) c.Ref_Crop.Description = "Wheat")
                ' Each Ref_Crop was given one CropLocation, so Single proves the reverse set holds
                ' exactly that row.
                Assert.Same(wheat, wheat.Ref_Crop.CropLocations.Single())
                Assert.Same(location, wheat.Location)
                Assert.Equal({10D, 12D}, wheat.CropLocationNEfficencies.Select(Function(e) e.GrainProtein).OrderBy(Function(g) g).ToArray())
                Assert.Same(wheat, wheat.CropLocationNEfficencies.First().CropLocation)
                Dim paddock = context.Paddocks.Single()
                Assert.Equal({14.25D, 16.5D}, paddock.Cot_DayDegrees.Select(Function(d) d.DayDegree).OrderBy(Function(d) d).ToArray())
                Assert.Same(paddock, paddock.Cot_DayDegrees.First().Paddock)
                Assert.Equal(0.85D, context.Ref_Climates.Single().Factor)
                ' One value is changed and one row is deleted in each of two child sets, so the
                ' third context can tell the updated and surviving rows from the removed ones.
                wheat.DefaultYield = 3.1D
                context.CropLocationNEfficencies.DeleteOnSubmit(wheat.CropLocationNEfficencies.Single(Function(e) e.CropLocationNEfficencyID = 2))
                context.Cot_DayDegrees.DeleteOnSubmit(paddock.Cot_DayDegrees.Single(Function(d) d.SampleDate = #11/8/2024#))
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                ' CropLocationID 1 is Wheat, following the count-based id above.
                Assert.Equal(3.1D, context.CropLocations.Single(Function(c) c.CropLocationID = 1).DefaultYield)
                ' Only efficiency 1, with grain protein 10, should survive the delete of
                ' efficiency 2.
                Assert.Equal(1, context.CropLocationNEfficencies.Single().CropLocationNEfficencyID)
                Assert.Equal(14.25D, context.Cot_DayDegrees.Single().DayDegree)
            End Using
        End Using
    End Sub
End Class
