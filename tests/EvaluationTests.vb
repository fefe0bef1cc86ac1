' Job 5: evaluating results against an evaluation's ranges and models.
Public Class EvaluationTests

    ''' <summary>
    ''' Saves an evaluation with analyte ranges, eval models and an enterprise, and reloads it to
    ''' check both directions of each association. It then changes a range, deletes a model and
    ''' rereads.
    ''' </summary>
    <Fact>
    Public Sub AnEvaluationWithRangesModelsAndEnterprisesSavesReloadsNavigatesChangesAndDeletes()
        Using db As New TestDatabase()
            Using context = db.Open()
                Dim evaluation = Filled(New Evaluation With {.EvaluationID = 1, .EvaluationName = "Wheat"})
                Dim phosphorus = Filled(New Ref_Analyte With {.AnalyteID = 1, .AbbrName = "P"})
                Dim low = Filled(New Ref_AnalyteStatus With {.AnalyteStatusID = 1, .Description = "Low"})
                Dim adequate = Filled(New Ref_AnalyteStatus With {.AnalyteStatusID = 2, .Description = "Adequate"})
                ' The two phosphorus ranges meet at 10: Low has only an UpperLevel of 10, and
                ' Adequate runs from 10 to 30.
                evaluation.EvaluationAnalyteRanges.Add(Filled(New EvaluationAnalyteRange With {.EvaluationAnalyteRangeID = 1, .Ref_Analyte = phosphorus, .Ref_AnalyteStatus = low, .UpperLevel = 10}))
                evaluation.EvaluationAnalyteRanges.Add(Filled(New EvaluationAnalyteRange With {.EvaluationAnalyteRangeID = 2, .Ref_Analyte = phosphorus, .Ref_AnalyteStatus = adequate, .LowerLevel = 10, .UpperLevel = 30}))
                evaluation.EvaluationEvalModels.Add(Filled(New EvaluationEvalModel With {.EvaluationEvalModelID = 1, .EvalModelID = 5}))
                evaluation.EvaluationEvalModels.Add(Filled(New EvaluationEvalModel With {.EvaluationEvalModelID = 2, .EvalModelID = 6}))
                evaluation.EvaluationEnterprises.Add(Filled(New EvaluationEnterprise With {.EvaluationEnterpriseID = 1, .Enterprise = Filled(New Enterprise With {.EnterpriseID = 1, .EnterpriseName = "Grains"})}))
                phosphorus.Ref_EvalModelAnalytes.Add(Filled(New Ref_EvalModelAnalyte With {.EvalModelAnalyteID = 1, .EvalModelID = 5}))
                ' Inserting the evaluation also inserts every new row reachable from it. That
                ' covers both ranges with their analyte and statuses, both models, the enterprise,
                ' and the Ref_EvalModelAnalyte hanging off phosphorus. The
                ' EvaluationModelParameter is linked to none of these, so it gets its own call.
                context.Evaluations.InsertOnSubmit(evaluation)
                context.EvaluationModelParameters.InsertOnSubmit(Filled(New EvaluationModelParameter With {.EvaluationModelParameterName = "Dryland", .Price = 320}))
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                Dim evaluation = context.Evaluations.Single()
                Assert.Equal({"Adequate", "Low"}, evaluation.EvaluationAnalyteRanges.Select(Function(r) r.Ref_AnalyteStatus.Description).OrderBy(Function(d) d).ToArray())
                ' Low comes from its own query, yet its range must lead back to the same
                ' evaluation object, since the context hands out one instance per row.
                Dim low = context.Ref_AnalyteStatus.Single(Function(s) s.Description = "Low")
                Assert.Same(evaluation, low.EvaluationAnalyteRanges.Single().Evaluation)
                Assert.Equal("P", low.EvaluationAnalyteRanges.Single().Ref_Analyte.AbbrName)
                Assert.Equal({5, 6}, evaluation.EvaluationEvalModels.Select(Function(m) m.EvalModelID).OrderBy(Function(i) i).ToArray())
                Assert.Same(evaluation, evaluation.EvaluationEvalModels.First().Evaluation)
                Dim grains = evaluation.EvaluationEnterprises.Single().Enterprise
                Assert.Equal("Grains", grains.EnterpriseName)
                Assert.Same(evaluation, grains.EvaluationEnterprises.Single().Evaluation)
                ' Both ranges point at the one phosphorus object, so a single Ref_Analyte row was
                ' saved and Single() holds.
                Assert.Equal(5, context.Ref_Analytes.Single().Ref_EvalModelAnalytes.Single().EvalModelID)
                Assert.Equal(320, context.EvaluationModelParameters.Single(Function(p) p.EvaluationModelParameterName = "Dryland").Price)
                ' In one SubmitChanges, Low's upper bound moves from 10 to 12 and model 6 is
                ' deleted.
                low.EvaluationAnalyteRanges.Single().UpperLevel = 12
                context.EvaluationEvalModels.DeleteOnSubmit(evaluation.EvaluationEvalModels.Single(Function(m) m.EvalModelID = 6))
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                ' AnalyteStatusID 1 is Low, the range edited above.
                Assert.Equal(12, context.EvaluationAnalyteRanges.Single(Function(r) r.AnalyteStatusID = 1).UpperLevel)
                Assert.Equal(5, context.EvaluationEvalModels.Single().EvalModelID)
            End Using
        End Using
    End Sub
End Class
