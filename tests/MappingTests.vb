' Checks, with no database, that the data context's attribute mapping builds and its associations
' line up, and that entity classes keep a reference, its child set and the foreign key in step in
' memory. The first test walks every Table(Of ) property through the MetaModel; the others set a
' reference or change a set and read the other side back.
Imports System.Data.Linq.Mapping

' The rules that every saving job rests on, with no database: the mapping loads, and both ends of
' an association stay in step.
Public Class MappingTests

    <Fact>
    Public Sub EveryTableAndAssociationOfTheDataContextResolves()
        ' GetModel reads the mapping attributes, so a bad attribute surfaces when types are
        ' resolved below.
        Dim model As MetaModel = New AttributeMappingSource().GetModel(GetType(SoilMate_LinqDataContext))
        Dim tables = GetType(SoilMate_LinqDataContext).GetProperties().
            Where(Function(p) p.PropertyType.IsGenericType AndAlso p.PropertyType.GetGenericTypeDefinition() Is GetType(Table(Of ))).ToList()
        ' Guards against reflection finding no tables, which would let the loop pass without
        ' checking anything.
        Assert.True(tables.Count > 100)
        For Each table In tables
            Dim type As MetaType = model.GetMetaType(table.PropertyType.GetGenericArguments()(0))
            Assert.NotNull(type.Table)
            ' A table with no identity members would leave LINQ to SQL unable to update or delete
            ' its rows.
            Assert.NotEmpty(type.IdentityMembers)
            For Each association As MetaAssociation In type.Associations
                Assert.NotNull(association.OtherType.Table)
                ' ThisKey and OtherKey are paired member by member, so their counts must match.
                Assert.Equal(association.ThisKey.Count, association.OtherKey.Count)
            Next
        Next
    End Sub

    <Fact>
    Public Sub AddingAChildToASetSetsItsParentAndKeyAndMovingItLeavesTheFirstSet()
        Dim first As New Evaluation With {.EvaluationID = 7}
        Dim second As New Evaluation With {.EvaluationID = 9}
        Dim child As New RecommendationEvaluation()
        first.RecommendationEvaluations.Add(child)
        Assert.Same(first, child.Evaluation)
        Assert.Equal(7, child.EvaluationID)
        ' Setting the reference moves the child: it leaves the first set, joins the second, and
        ' its key follows to 9.
        child.Evaluation = second
        Assert.Empty(first.RecommendationEvaluations)
        Assert.Same(child, second.RecommendationEvaluations.Single())
        Assert.Equal(9, child.EvaluationID)
        ' Removing the child from its set clears the reference and returns the key to 0.
        second.RecommendationEvaluations.Remove(child)
        Assert.Null(child.Evaluation)
        Assert.Equal(0, child.EvaluationID)
    End Sub

    <Fact>
    Public Sub AForeignKeyCannotChangeWhileItsReferenceIsLoaded()
        Dim evaluation As New RecommendationEvaluation With {.Evaluation = New Evaluation()}
        ' While a reference is loaded the key cannot be set directly; the change has to go through
        ' the reference.
        Assert.Throws(Of ForeignKeyReferenceAlreadyHasValueException)(Sub() evaluation.EvaluationID = 3)
        Dim recommendation As New Recommendation With {.Adviser = New Adviser With {.AdviserID = 4}}
        Assert.Equal(4, recommendation.AdviserID)
        Assert.Throws(Of ForeignKeyReferenceAlreadyHasValueException)(Sub() recommendation.AdviserID = 5)
        Dim soil As New LocationSoil With {.LocationSoilID = 2}
        Dim soilMate As New RecommendationSoilMate()
        ' Adding to the parent's set assigns key 2, after which the key is locked in the same way.
        soil.RecommendationSoilMates.Add(soilMate)
        Assert.Equal(2, soilMate.LocationSoilID)
        Assert.Throws(Of ForeignKeyReferenceAlreadyHasValueException)(Sub() soilMate.LocationSoilID = 6)
    End Sub
End Class
