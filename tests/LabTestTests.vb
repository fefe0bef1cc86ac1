' Job 3: lab tests and their results, with the labs' reference rows and imports.
Public Class LabTestTests

    ''' <summary>
    ''' Saves a lab test group with two tests, their analyte results, one-to-one detail rows and a
    ''' lab's import aliases. It reloads to navigate both ways, then changes one result and deletes
    ''' another.
    ''' </summary>
    <Fact>
    Public Sub LabTestsWithResultsSaveReloadNavigateBothWaysChangeAndDelete()
        Using db As New TestDatabase()
            Using context = db.Open()
                Dim lab = Filled(New Ref_Lab With {.LabID = 1, .LabName = "Alpha Lab"})
                ' Both tests share this test type, and through it the lab and the sample type.
                Dim testType = Filled(New TestType With {.TestTypeID = 1, .Name = "Soil", .Ref_Lab = lab, .Ref_SampleType = Filled(New Ref_SampleType With {.SampleTypeID = 1})})
                testType.NAS_TestTypes.Add(Filled(New NAS_TestType With {.NAS_TestTypeID = "NT1"}))
                Dim ph = Filled(New Ref_Analyte With {.AnalyteID = 1, .AbbrName = "pH"})
                Dim phosphorus = Filled(New Ref_Analyte With {.AnalyteID = 2, .AbbrName = "P"})
                ph.NAS_Analytes.Add(Filled(New NAS_Analyte With {.NAS_AnalyteID = "N1"}))
                Dim group = Filled(New LabTestGroup With {.ReportRef = "R1"})
                For Each bag In {"Bag 1", "Bag 2"}
                    group.LabTests.Add(Filled(New LabTest With {.SampleBagRef = bag, .TestType = testType}))
                Next
                ' LabTests(0) is Bag 1, the first added. It gets both results and two RALTEVIA
                ' rows; Bag 2 gets only the plant row.
                Dim first = group.LabTests(0)
                first.LabTestAnalytes.Add(Filled(New LabTestAnalyte With {.Ref_Analyte = ph, .ResultValue = 6.5}))
                first.LabTestAnalytes.Add(Filled(New LabTestAnalyte With {.Ref_Analyte = phosphorus, .ResultValue = 21}))
                ' These are single-valued associations, set by assignment rather than added to a
                ' collection.
                first.LabTestRALTEVIA = Filled(New LabTestRALTEVIA With {.RALTEVIAZoneID = 4})
                first.LabTestRALTEVIASoil = Filled(New LabTestRALTEVIASoil With {.SampleDepthTo = 10})
                group.LabTests(1).LabTestRALTEVIAPlant = Filled(New LabTestRALTEVIAPlant With {.PlantCount = 12})
                ' The import rows hang off the lab, which the group reaches only through the test
                ' type, so they are inserted with the group.
                lab.AnalyteSoilColourImports.Add(Filled(New AnalyteSoilColourImport With {.AnalyteSoilColourImportID = 1, .ImportAlias = "RED",
                    .Ref_SoilColour = Filled(New Ref_SoilColour With {.SoilColourID = 1, .Description = "Red"})}))
                lab.AnalyteSoilTextureImports.Add(Filled(New AnalyteSoilTextureImport With {.AnalyteSoilTextureImportID = 1, .ImportAlias = "CL",
                    .Ref_SoilTexture = Filled(New Ref_SoilTexture With {.SoilTextureID = 1, .Description = "Clay loam"})}))
                ' Only the group goes to InsertOnSubmit. Every new row reachable from it is
                ' inserted too, the lab and its imports included.
                context.LabTestGroups.InsertOnSubmit(group)
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                Dim group = context.LabTestGroups.Single()
                Assert.Equal(2, group.LabTests.Count)
                Dim first = group.LabTests.Single(Function(t) t.SampleBagRef = "Bag 1")
                Assert.Same(group, first.LabTestGroup)
                Assert.Equal("Alpha Lab", first.TestType.Ref_Lab.LabName)
                ' The sample type has one test type, and it must be the same instance first
                ' already holds.
                Assert.Same(first.TestType, first.TestType.Ref_SampleType.TestTypes.Single())
                Assert.Equal("NT1", first.TestType.NAS_TestTypes.Single().NAS_TestTypeID)
                Assert.Equal({"P", "pH"}, first.LabTestAnalytes.Select(Function(a) a.Ref_Analyte.AbbrName).OrderBy(Function(n) n).ToArray())
                Dim ph = context.Ref_Analytes.Single(Function(a) a.AbbrName = "pH")
                ' pH has one result, and it must lead back to the same LabTest object as first.
                Assert.Same(first, ph.LabTestAnalytes.Single().LabTest)
                Assert.Same(ph, ph.NAS_Analytes.Single().Ref_Analyte)
                Assert.Equal(4, first.LabTestRALTEVIA.RALTEVIAZoneID)
                Assert.Same(first, first.LabTestRALTEVIASoil.LabTest)
                Assert.Equal(12, group.LabTests.Single(Function(t) t.SampleBagRef = "Bag 2").LabTestRALTEVIAPlant.PlantCount)
                Dim lab = context.Ref_Labs.Single()
                Assert.Equal("Red", lab.AnalyteSoilColourImports.Single().Ref_SoilColour.Description)
                Assert.Same(lab, lab.AnalyteSoilTextureImports.Single().Ref_SoilTexture.AnalyteSoilTextureImports.Single().Ref_Lab)
                ' pH's result goes from 6.5 to 6.8, and phosphorus's result (AnalyteID 2) is
                ' deleted, in one SubmitChanges.
                ph.LabTestAnalytes.Single().ResultValue = 6.8
                context.LabTestAnalytes.DeleteOnSubmit(first.LabTestAnalytes.Single(Function(a) a.AnalyteID = 2))
                context.SubmitChanges()
            End Using
            Using context = db.Open()
                ' Only the pH result remains, carrying the new value.
                Assert.Equal(6.8, context.LabTestAnalytes.Single().ResultValue)
            End Using
        End Using
    End Sub
End Class
