' Job 7: SoilMate recommendations for a soil at a location.
Public Class SoilMateRecommendationTests

    ''' <summary>
    ''' Saves a SoilMate recommendation tied to a location, a soil, a soil texture, a prelogged
    ''' sample and two paddocks, reloads it in a new context, checks each association from both
    ''' sides, then switches its texture and drops one paddock link.
    ''' </summary>
    <Fact>
    Public Sub ASoilRecommendationWithPaddocksSavesReloadsNavigatesChangesAndDeletes()
        Using db As New TestDatabase()
            Using context = db.Open()
                Dim location = Filled(New Location With {.LocationID = 1, .LocationName = "Esperance"})
                ' The soil, the prelog and the recommendation all reference this one location, so
                ' the reload can check they resolve to one instance.
                Dim soil = Filled(New LocationSoil With {.LocationSoilID = 1, .SoilName = "Sandplain", .Location = location})
                Dim sand = Filled(New Ref_SoilTexture With {.SoilTextureID = 1, .Description = "Sand"})
                ' Loam is inserted on its own, unused at first, so the second context can switch
                ' the recommendation to it.
                context.Ref_SoilTextures.InsertOnSubmit(Filled(New Ref_SoilTexture With {.SoilTextureID = 2, .Description = "Loam"}))
                Dim prelog = Filled(New LabTestPrelogged With {.Barcode = "S1", .LocationSoil = soil, .Location = location})
                ' Location, soil, texture and prelog are saved through these references; only the
                ' farm and the recommendation are passed to InsertOnSubmit.
                Dim recommendation As New RecommendationSoilMate With {.LabTestPrelogged = prelog, .LocationSoil = soil, .Ref_SoilTexture = sand, .Location = location}
                Dim farm = Filled(New Farm())
                For Each name In {"River", "Hill"}
                    Dim paddock = Filled(New Paddock With {.PaddockName = name})
                    farm.Paddocks.Add(paddock)
                    recommendation.RecommendationSoilMatePaddocks.Add(Filled(New RecommendationSoilMatePaddock With {.Paddock = paddock}))
                Next
                context.Farms.InsertOnSubmit(farm)
                context.RecommendationSoilMates.InsertOnSubmit(recommendation)
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                Dim location = context.Locations.Single()
                ' Navigation starts from the location and works down to the recommendation.
                Dim recommendation = location.RecommendationSoilMates.Single()
                Assert.Same(location, recommendation.Location)
                Assert.Same(recommendation, recommendation.LocationSoil.RecommendationSoilMates.Single())
                Assert.Same(location, recommendation.LocationSoil.Location)
                Assert.Equal("Sand", recommendation.Ref_SoilTexture.Description)
                Assert.Same(recommendation, recommendation.Ref_SoilTexture.RecommendationSoilMates.Single())
                Assert.Same(recommendation, recommendation.LabTestPrelogged.RecommendationSoilMates.Single())
                ' The prelog and the recommendation were given the same soil, so both references
                ' must yield the same tracked instance.
                Assert.Same(recommendation.LocationSoil, recommendation.LabTestPrelogged.LocationSoil)
                Assert.Equal({"Hill", "River"}, recommendation.RecommendationSoilMatePaddocks.Select(Function(p) p.Paddock.PaddockName).OrderBy(Function(n) n).ToArray())
                Dim hill = context.Paddocks.Single(Function(p) p.PaddockName = "Hill")
                Assert.Same(recommendation, hill.RecommendationSoilMatePaddocks.Single().RecommendationSoilMate)
                ' Assigning the Loam reference sets SoilTextureID to 2, which the third context
                ' reads back.
                recommendation.Ref_SoilTexture = context.Ref_SoilTextures.Single(Function(t) t.Description = "Loam")
                ' Only Hill's link is deleted; the River link and both paddock rows stay.
                context.RecommendationSoilMatePaddocks.DeleteOnSubmit(hill.RecommendationSoilMatePaddocks.Single())
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                Dim recommendation = context.RecommendationSoilMates.Single()
                Assert.Equal(2, recommendation.SoilTextureID)
                Assert.Equal("River", recommendation.RecommendationSoilMatePaddocks.Single().Paddock.PaddockName)
            End Using
        End Using
    End Sub
End Class
