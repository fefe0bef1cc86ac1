' Job 6: an adviser's recommendations, made per evaluation, lab test, paddock section and crop.
Public Class RecommendationTests

    ''' <summary>
    ''' Saves an adviser's recommendation with two evaluations, planned and actual blend rates and a
    ''' generic blend row, reloads it in a new context, walks every association from both ends, then
    ''' changes one rate and deletes another.
    ''' </summary>
    <Fact>
    Public Sub ARecommendationWithEvaluationsAndBlendsSavesReloadsNavigatesChangesAndDeletes()
        Using db As New TestDatabase()
            Using context = db.Open()
                Dim adviser = Filled(New Adviser With {.LoginName = "ann"})
                ' The recommendation is never passed to InsertOnSubmit; it is saved because the
                ' inserted AdviserRecommendation references it, and it also points straight at the
                ' adviser.
                Dim recommendation As New Recommendation With {.Adviser = adviser}
                context.AdviserRecommendations.InsertOnSubmit(Filled(New AdviserRecommendation With {.Adviser = adviser, .Recommendation = recommendation}))
                ' The evaluation, section, crop and analyte are shared by both bags, so each of
                ' these ends up with two RecommendationEvaluations.
                Dim evaluation = Filled(New Evaluation With {.EvaluationID = 1})
                Dim section = Filled(New PaddockSection With {.PaddockSectionName = "North"})
                Dim wheat = Filled(New Ref_Crop With {.CropID = 1, .Description = "Wheat"})
                Dim phosphorus = Filled(New Ref_Analyte With {.AnalyteID = 1, .AbbrName = "P"})
                Dim blend = Filled(New RecommendationBlend With {.Sequence = 1})
                Dim actual = Filled(New RecommendationBlendActual With {.Sequence = 1})
                recommendation.RecommendationBlends.Add(blend)
                recommendation.RecommendationBlendActuals.Add(actual)
                ' Each pass makes one RecommendationEvaluation with its own LabTest, one analyte
                ' result (12 for Bag 1, 18 for Bag 2), one ryegrass link, a planned rate of 100
                ' and an actual rate of 90.
                For Each bag In {"Bag 1", "Bag 2"}
                    Dim made As New RecommendationEvaluation With {.Evaluation = evaluation, .PaddockSection = section, .Ref_Crop = wheat,
                        .LabTest = Filled(New LabTest With {.SampleBagRef = bag})}
                    made.RecommendationEvaluationAnalytes.Add(Filled(New RecommendationEvaluationAnalyte With {.Ref_Analyte = phosphorus, .AnalyteResult = If(bag = "Bag 1", 12, 18)}))
                    made.RecommendationEvaluationRyegrassNSLinks.Add(Filled(New RecommendationEvaluationRyegrassNSLink With {.Month = 5}))
                    blend.RecommendationBlendRates.Add(New RecommendationBlendRate With {.RecommendationEvaluation = made, .Rate = 100})
                    actual.RecommendationBlendActualRates.Add(New RecommendationBlendActualRate With {.RecommendationEvaluation = made, .Rate = 90})
                Next
                ' The generic row below is linked by copying RecommendationID rather than by a
                ' reference, so the recommendation is submitted first and its key is read only
                ' after this call.
                context.SubmitChanges()
                context.RecommendationBlendGenerics.InsertOnSubmit(New RecommendationBlendGeneric With {.RecommendationID = recommendation.RecommendationID, .ApplicationRate = 50})
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                Dim adviser = context.Advisers.Single()
                ' Reached through the direct Adviser reference, separate from the
                ' AdviserRecommendation link checked next.
                Dim recommendation = adviser.Recommendations.Single()
                Assert.Same(adviser, recommendation.Adviser)
                Assert.Same(recommendation, adviser.AdviserRecommendations.Single().Recommendation)
                Assert.Same(adviser, recommendation.AdviserRecommendations.Single().Adviser)
                ' The single blend has two rates, one per bag.
                Dim rates = recommendation.RecommendationBlends.Single().RecommendationBlendRates
                Assert.Equal({"Bag 1", "Bag 2"}, rates.Select(Function(r) r.RecommendationEvaluation.LabTest.SampleBagRef).OrderBy(Function(b) b).ToArray())
                Dim made = rates.First().RecommendationEvaluation
                Assert.Equal("Wheat", made.Ref_Crop.Description)
                Assert.Equal("North", made.PaddockSection.PaddockSectionName)
                ' Two, because both evaluations share this one Evaluation; the section and crop
                ' counts below follow the same rule.
                Assert.Equal(2, made.Evaluation.RecommendationEvaluations.Count)
                ' Each bag has its own LabTest, so its set holds only this evaluation.
                Assert.Same(made, made.LabTest.RecommendationEvaluations.Single())
                Assert.Equal(2, made.PaddockSection.RecommendationEvaluations.Count)
                Assert.Equal(2, made.Ref_Crop.RecommendationEvaluations.Count)
                Assert.Same(made, made.RecommendationEvaluationAnalytes.Single().RecommendationEvaluation)
                Assert.Same(made, made.RecommendationEvaluationRyegrassNSLinks.Single().RecommendationEvaluation)
                Assert.Same(made, made.RecommendationBlendActualRates.Single().RecommendationEvaluation)
                ' Every actual rate is 90, so First gives the same answer whichever row loads
                ' first.
                Assert.Equal(90, made.RecommendationBlendActualRates.Single().RecommendationBlendActual.RecommendationBlendActualRates.First().Rate)
                Assert.Same(recommendation, made.RecommendationBlendActualRates.Single().RecommendationBlendActual.Recommendation)
                Assert.Equal(50, context.RecommendationBlendGenerics.Single(Function(g) g.RecommendationID = recommendation.RecommendationID).ApplicationRate)
                ' The kept planned rate becomes 120 and the other bag's planned rate is deleted.
                made.RecommendationBlendRates.Single().Rate = 120
                Dim other = rates.Single(Function(r) r.RecommendationEvaluation IsNot made)
                context.RecommendationBlendRates.DeleteOnSubmit(other)
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                Assert.Equal(120, context.RecommendationBlendRates.Single().Rate)
                ' Both evaluations remain, because deleting a rate row does not remove the
                ' evaluation it references.
                Assert.Equal(2, context.RecommendationEvaluations.Count())
            End Using
        End Using
    End Sub
End Class
