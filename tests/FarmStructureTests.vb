' Job 2: a client's farm structure.
Public Class FarmStructureTests

    ''' <summary>
    ''' Saves an organisation with a farm, two paddocks and their zones, sections and plans, and
    ''' reloads to navigate up and down. It then renames a paddock, deletes a section and rereads.
    ''' </summary>
    <Fact>
    Public Sub AFarmStructureSavesReloadsNavigatesBothWaysChangesAndDeletes()
        Using db As New TestDatabase()
            Using context = db.Open()
                ' One SeasonYear is shared by both paddocks' zones and plans, so it is saved once
                ' and ends up with two plans.
                Dim season = Filled(New SeasonYear With {.GrowingYear = 2024, .Ref_Season = Filled(New Ref_Season With {.SeasonID = 1, .Description = "Winter"})})
                Dim organisation = Filled(New Organisation With {.OrganisationName = "Northside"})
                Dim farm = Filled(New Farm With {.FarmName = "Home", .Contact = Filled(New Contact With {.Surname = "Grower"})})
                organisation.Farms.Add(farm)
                ' Each name gives one paddock, one zone with sections "<name> A" and "<name> B",
                ' and one plan. In all that is 2 paddocks, 2 zones, 4 sections and 2 plans.
                For Each name In {"River", "Hill"}
                    Dim paddock = Filled(New Paddock With {.PaddockName = name})
                    farm.Paddocks.Add(paddock)
                    Dim zone = Filled(New ManagementZone With {.ManagementZoneName = name, .SeasonYear = season})
                    paddock.ManagementZones.Add(zone)
                    zone.PaddockSections.Add(Filled(New PaddockSection With {.PaddockSectionName = name & " A"}))
                    zone.PaddockSections.Add(Filled(New PaddockSection With {.PaddockSectionName = name & " B"}))
                    paddock.PaddockPlans.Add(Filled(New PaddockPlan With {.Comment = "Lime " & name, .SeasonYear = season}))
                Next
                ' Inserting the organisation carries the whole graph: farm, contact, paddocks,
                ' zones, sections, plans, season year and Ref_Season.
                context.Organisations.InsertOnSubmit(organisation)
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                ' Navigating while the query is still being read, as callers do.
                Dim river As Paddock = Nothing
                ' Each lazy load in this loop queries while the Paddocks reader is still open.
                ' That relies on MultipleActiveResultSets=True in SqliteBackedConnection's
                ' connection string.
                For Each paddock In context.Paddocks
                    Assert.Equal("Northside", paddock.Farm.Organisation.OrganisationName)
                    Assert.Equal({paddock.PaddockName & " A", paddock.PaddockName & " B"}, paddock.ManagementZones.Single().PaddockSections.Select(Function(s) s.PaddockSectionName).OrderBy(Function(n) n).ToArray())
                    If paddock.PaddockName = "River" Then river = paddock
                Next
                Dim farm = context.Farms.Single()
                Assert.Same(farm, river.Farm)
                Assert.Same(farm, farm.Contact.Farms.Single())
                Dim zone = river.ManagementZones.Single()
                Assert.Same(river, zone.PaddockSections.First().ManagementZone.Paddock)
                Assert.Equal("Winter", zone.SeasonYear.Ref_Season.Description)
                Assert.Equal(2, zone.SeasonYear.PaddockPlans.Count)
                Assert.Equal("Lime River", river.PaddockPlans.Single().Comment)
                Assert.Same(river, river.PaddockPlans.Single().Paddock)
                ' The rename and the deletion go out in one SubmitChanges.
                river.PaddockName = "River Flat"
                context.PaddockSections.DeleteOnSubmit(zone.PaddockSections.Single(Function(s) s.PaddockSectionName = "River B"))
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                Assert.Equal({"Hill", "River Flat"}, context.Paddocks.Select(Function(p) p.PaddockName).OrderBy(Function(n) n).ToArray())
                ' Only River B is gone; the renamed paddock keeps its remaining section under its
                ' old name.
                Assert.Equal({"Hill A", "Hill B", "River A"}, context.PaddockSections.Select(Function(s) s.PaddockSectionName).OrderBy(Function(n) n).ToArray())
            End Using
        End Using
    End Sub
End Class
