' Job 9: advisers and their defaults.
Public Class AdviserTests

    ''' <summary>
    ''' Builds one adviser with every kind of child row and saves it. A second context reloads it,
    ''' checks each association both ways, then edits and deletes. A third context confirms what was
    ''' kept.
    ''' </summary>
    <Fact>
    Public Sub AnAdviserWithDefaultsSavesReloadsNavigatesChangesAndDeletes()
        Using db As New TestDatabase()
            Dim adviserID As Integer
            Using context = db.Open()
                Dim adviser = Filled(New Adviser With {.LoginName = "ann", .Contact = Filled(New Contact With {.Surname = "Adviser"})})
                adviser.AdviserComments.Add(Filled(New AdviserComment With {.AdviserCommentName = "Lime", .Comment = "Apply lime"}))
                adviser.AdviserComments.Add(Filled(New AdviserComment With {.AdviserCommentName = "Gypsum", .Comment = "Apply gypsum"}))
                For Each name In {"Broadcast", "Banded"}
                    Dim comment = Filled(New ApplicationComment With {.ApplicationCommentName = name})
                    adviser.ApplicationComments.Add(comment)
                    ' Each AdviserApplicationComment is attached only to its ApplicationComment,
                    ' which hangs off the adviser, so the adviser's insert reaches it through that
                    ' chain.
                    comment.AdviserApplicationComments.Add(Filled(New AdviserApplicationComment()))
                Next
                Dim timing = Filled(New TimingComment With {.TimingCommentName = "At sowing"})
                adviser.TimingComments.Add(timing)
                timing.AdviserTimingComments.Add(Filled(New AdviserTimingComment()))
                adviser.AdviserEvaluationModelParameters.Add(Filled(New AdviserEvaluationModelParameter With {
                    .EvaluationModelParameter = Filled(New EvaluationModelParameter With {.EvaluationModelParameterName = "Dryland"})}))
                ' Evaluation and RALVATEC_Blend get their IDs here; the adviser's ID is read back
                ' after the save.
                adviser.AdviserEvaluations.Add(Filled(New AdviserEvaluation With {.Evaluation = Filled(New Evaluation With {.EvaluationID = 1, .EvaluationName = "Wheat"})}))
                adviser.AdviserRALVATEC_Blends.Add(Filled(New AdviserRALVATEC_Blend With {.RALVATEC_Blend = Filled(New RALVATEC_Blend With {.RALVATECBlendID = 1, .BlendName = "Starter"})}))
                ' LINQ to SQL inserts every new entity reachable from the adviser through the
                ' associations set above. The Location is linked to none of them, so it needs its
                ' own InsertOnSubmit.
                context.Advisers.InsertOnSubmit(adviser)
                context.Locations.InsertOnSubmit(Filled(New Location With {.LocationID = 1, .LocationName = "Esperance"}))
                context.SubmitChanges()
                ' AdviserLocation is built from key values, not object references. It needs the
                ' adviser's key, which exists only after the first SubmitChanges, so it takes a
                ' second one.
                adviserID = adviser.AdviserID
                context.AdviserLocations.InsertOnSubmit(Filled(New AdviserLocation With {.AdviserID = adviserID, .LocationID = 1}))
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                Dim adviser = context.Advisers.Single()
                ' A DataContext maps each row to one object. Going out through an association and
                ' back must therefore return the very same instance, which shows both directions
                ' are wired.
                Assert.Same(adviser, adviser.Contact.Advisers.Single())
                Assert.Equal({"Gypsum", "Lime"}, adviser.AdviserComments.Select(Function(c) c.AdviserCommentName).OrderBy(Function(c) c).ToArray())
                Assert.Same(adviser, adviser.AdviserComments.First().Adviser)
                Dim banded = adviser.ApplicationComments.Single(Function(c) c.ApplicationCommentName = "Banded")
                Assert.Same(banded, banded.AdviserApplicationComments.Single().ApplicationComment)
                Assert.Same(adviser, adviser.TimingComments.Single().AdviserTimingComments.Single().TimingComment.Adviser)
                Dim parameter = adviser.AdviserEvaluationModelParameters.Single()
                Assert.Equal("Dryland", parameter.EvaluationModelParameter.EvaluationModelParameterName)
                Assert.Same(parameter, parameter.EvaluationModelParameter.AdviserEvaluationModelParameters.Single())
                Assert.Same(adviser, adviser.AdviserEvaluations.Single().Evaluation.AdviserEvaluations.Single().Adviser)
                Assert.Same(adviser, adviser.AdviserRALVATEC_Blends.Single().RALVATEC_Blend.AdviserRALVATEC_Blends.Single().Adviser)
                ' AdviserLocation was saved by keys, so it is looked up by AdviserID rather than
                ' navigated.
                Assert.Equal(1, context.AdviserLocations.Single(Function(l) l.AdviserID = adviserID).LocationID)
                adviser.AdviserComments.Single(Function(c) c.AdviserCommentName = "Lime").Comment = "Apply 2 t/ha lime"
                ' Only Banded's link row is deleted; the Banded ApplicationComment itself stays.
                context.AdviserApplicationComments.DeleteOnSubmit(banded.AdviserApplicationComments.Single())
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                Assert.Equal("Apply 2 t/ha lime", context.AdviserComments.Single(Function(c) c.AdviserCommentName = "Lime").Comment)
                ' Of the two link rows saved, only Broadcast's remains.
                Assert.Equal("Broadcast", context.AdviserApplicationComments.Single().ApplicationComment.ApplicationCommentName)
            End Using
        End Using
    End Sub
End Class
