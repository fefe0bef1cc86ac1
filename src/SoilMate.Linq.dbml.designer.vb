Option Strict On
Option Explicit On


<System.Data.Linq.Mapping.DatabaseAttribute(Name:="RaldeDor")>  _
Partial Public Class SoilMate_LinqDataContext
	Inherits System.Data.Linq.DataContext
	
	Private Shared mappingSource As System.Data.Linq.Mapping.MappingSource = New System.Data.Linq.Mapping.AttributeMappingSource
	
    Public Sub New()
        MyBase.New(My.MySettings.Default.RaldeDorConnectionString1, mappingSource)
        OnCreated
    End Sub
	
    Public Sub New(ByVal connection As String)
        MyBase.New(connection, mappingSource)
        OnCreated
    End Sub
	
    Public Sub New(ByVal connection As System.Data.IDbConnection)
        MyBase.New(connection, mappingSource)
        OnCreated
    End Sub
	
    Public Sub New(ByVal connection As String, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
        MyBase.New(connection, mappingSource)
        OnCreated
    End Sub
	
    Public Sub New(ByVal connection As System.Data.IDbConnection, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
        MyBase.New(connection, mappingSource)
        OnCreated
    End Sub
	
    Partial Private Sub OnCreated()
    End Sub
	
	Public ReadOnly Property Organisations() As System.Data.Linq.Table(Of Organisation)
		Get
			Return Me.GetTable(Of Organisation)
		End Get
	End Property
	
	Public ReadOnly Property Farms() As System.Data.Linq.Table(Of Farm)
		Get
			Return Me.GetTable(Of Farm)
		End Get
	End Property
	
	Public ReadOnly Property Paddocks() As System.Data.Linq.Table(Of Paddock)
		Get
			Return Me.GetTable(Of Paddock)
		End Get
	End Property
	
	Public ReadOnly Property ManagementZones() As System.Data.Linq.Table(Of ManagementZone)
		Get
			Return Me.GetTable(Of ManagementZone)
		End Get
	End Property
	
	Public ReadOnly Property PaddockSections() As System.Data.Linq.Table(Of PaddockSection)
		Get
			Return Me.GetTable(Of PaddockSection)
		End Get
	End Property
	
	Public ReadOnly Property LabTests() As System.Data.Linq.Table(Of LabTest)
		Get
			Return Me.GetTable(Of LabTest)
		End Get
	End Property
	
	Public ReadOnly Property LabTestAnalytes() As System.Data.Linq.Table(Of LabTestAnalyte)
		Get
			Return Me.GetTable(Of LabTestAnalyte)
		End Get
	End Property
	
	Public ReadOnly Property TestTypes() As System.Data.Linq.Table(Of TestType)
		Get
			Return Me.GetTable(Of TestType)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Analytes() As System.Data.Linq.Table(Of Ref_Analyte)
		Get
			Return Me.GetTable(Of Ref_Analyte)
		End Get
	End Property
	
	Public ReadOnly Property LabTestGroups() As System.Data.Linq.Table(Of LabTestGroup)
		Get
			Return Me.GetTable(Of LabTestGroup)
		End Get
	End Property
	
	Public ReadOnly Property NAS_Analytes() As System.Data.Linq.Table(Of NAS_Analyte)
		Get
			Return Me.GetTable(Of NAS_Analyte)
		End Get
	End Property
	
	Public ReadOnly Property NAS_TestTypes() As System.Data.Linq.Table(Of NAS_TestType)
		Get
			Return Me.GetTable(Of NAS_TestType)
		End Get
	End Property
	
	Public ReadOnly Property Contacts() As System.Data.Linq.Table(Of Contact)
		Get
			Return Me.GetTable(Of Contact)
		End Get
	End Property
	
	Public ReadOnly Property SeasonYears() As System.Data.Linq.Table(Of SeasonYear)
		Get
			Return Me.GetTable(Of SeasonYear)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Seasons() As System.Data.Linq.Table(Of Ref_Season)
		Get
			Return Me.GetTable(Of Ref_Season)
		End Get
	End Property
	
	Public ReadOnly Property LabTestPreloggeds() As System.Data.Linq.Table(Of LabTestPrelogged)
		Get
			Return Me.GetTable(Of LabTestPrelogged)
		End Get
	End Property
	
	Public ReadOnly Property LabTestCSBPs() As System.Data.Linq.Table(Of LabTestRALTEVIA)
		Get
			Return Me.GetTable(Of LabTestRALTEVIA)
		End Get
	End Property
	
	Public ReadOnly Property LabTestRALTEVIASoils() As System.Data.Linq.Table(Of LabTestRALTEVIASoil)
		Get
			Return Me.GetTable(Of LabTestRALTEVIASoil)
		End Get
	End Property
	
	Public ReadOnly Property LabTestRALTEVIAPlants() As System.Data.Linq.Table(Of LabTestRALTEVIAPlant)
		Get
			Return Me.GetTable(Of LabTestRALTEVIAPlant)
		End Get
	End Property
	
	Public ReadOnly Property Recommendations() As System.Data.Linq.Table(Of Recommendation)
		Get
			Return Me.GetTable(Of Recommendation)
		End Get
	End Property
	
	Public ReadOnly Property RecommendationEvaluations() As System.Data.Linq.Table(Of RecommendationEvaluation)
		Get
			Return Me.GetTable(Of RecommendationEvaluation)
		End Get
	End Property
	
	Public ReadOnly Property EvaluationModelParameters() As System.Data.Linq.Table(Of EvaluationModelParameter)
		Get
			Return Me.GetTable(Of EvaluationModelParameter)
		End Get
	End Property
	
	Public ReadOnly Property Advisers() As System.Data.Linq.Table(Of Adviser)
		Get
			Return Me.GetTable(Of Adviser)
		End Get
	End Property
	
	Public ReadOnly Property AdviserComments() As System.Data.Linq.Table(Of AdviserComment)
		Get
			Return Me.GetTable(Of AdviserComment)
		End Get
	End Property
	
	Public ReadOnly Property AdviserEvaluationModelParameters() As System.Data.Linq.Table(Of AdviserEvaluationModelParameter)
		Get
			Return Me.GetTable(Of AdviserEvaluationModelParameter)
		End Get
	End Property
	
	Public ReadOnly Property AdviserRecommendations() As System.Data.Linq.Table(Of AdviserRecommendation)
		Get
			Return Me.GetTable(Of AdviserRecommendation)
		End Get
	End Property
	
	Public ReadOnly Property AdviserApplicationComments() As System.Data.Linq.Table(Of AdviserApplicationComment)
		Get
			Return Me.GetTable(Of AdviserApplicationComment)
		End Get
	End Property
	
	Public ReadOnly Property AdviserTimingComments() As System.Data.Linq.Table(Of AdviserTimingComment)
		Get
			Return Me.GetTable(Of AdviserTimingComment)
		End Get
	End Property
	
	Public ReadOnly Property ApplicationComments() As System.Data.Linq.Table(Of ApplicationComment)
		Get
			Return Me.GetTable(Of ApplicationComment)
		End Get
	End Property
	
	Public ReadOnly Property TimingComments() As System.Data.Linq.Table(Of TimingComment)
		Get
			Return Me.GetTable(Of TimingComment)
		End Get
	End Property
	
	Public ReadOnly Property Evaluations() As System.Data.Linq.Table(Of Evaluation)
		Get
			Return Me.GetTable(Of Evaluation)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Crops() As System.Data.Linq.Table(Of Ref_Crop)
		Get
			Return Me.GetTable(Of Ref_Crop)
		End Get
	End Property
	
	Public ReadOnly Property Ref_CropTypes() As System.Data.Linq.Table(Of Ref_CropType)
		Get
			Return Me.GetTable(Of Ref_CropType)
		End Get
	End Property
	
	Public ReadOnly Property Ref_SampleTypes() As System.Data.Linq.Table(Of Ref_SampleType)
		Get
			Return Me.GetTable(Of Ref_SampleType)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Labs() As System.Data.Linq.Table(Of Ref_Lab)
		Get
			Return Me.GetTable(Of Ref_Lab)
		End Get
	End Property
	
	Public ReadOnly Property Ref_EvalModelAnalytes() As System.Data.Linq.Table(Of Ref_EvalModelAnalyte)
		Get
			Return Me.GetTable(Of Ref_EvalModelAnalyte)
		End Get
	End Property
	
	Public ReadOnly Property Ref_AnalyteGroups() As System.Data.Linq.Table(Of Ref_AnalyteGroup)
		Get
			Return Me.GetTable(Of Ref_AnalyteGroup)
		End Get
	End Property
	
	Public ReadOnly Property AnalyteGroupAnalytes() As System.Data.Linq.Table(Of AnalyteGroupAnalyte)
		Get
			Return Me.GetTable(Of AnalyteGroupAnalyte)
		End Get
	End Property
	
	Public ReadOnly Property Ref_SoilColours() As System.Data.Linq.Table(Of Ref_SoilColour)
		Get
			Return Me.GetTable(Of Ref_SoilColour)
		End Get
	End Property
	
	Public ReadOnly Property Ref_SoilTextures() As System.Data.Linq.Table(Of Ref_SoilTexture)
		Get
			Return Me.GetTable(Of Ref_SoilTexture)
		End Get
	End Property
	
	Public ReadOnly Property Ref_LabCalcs() As System.Data.Linq.Table(Of Ref_LabCalc)
		Get
			Return Me.GetTable(Of Ref_LabCalc)
		End Get
	End Property
	
	Public ReadOnly Property Ref_LabCalcAnalytes() As System.Data.Linq.Table(Of Ref_LabCalcAnalyte)
		Get
			Return Me.GetTable(Of Ref_LabCalcAnalyte)
		End Get
	End Property
	
	Public ReadOnly Property OtherBlends() As System.Data.Linq.Table(Of OtherBlend)
		Get
			Return Me.GetTable(Of OtherBlend)
		End Get
	End Property
	
	Public ReadOnly Property OtherBlendNutrients() As System.Data.Linq.Table(Of OtherBlendNutrient)
		Get
			Return Me.GetTable(Of OtherBlendNutrient)
		End Get
	End Property
	
	Public ReadOnly Property Locations() As System.Data.Linq.Table(Of Location)
		Get
			Return Me.GetTable(Of Location)
		End Get
	End Property
	
	Public ReadOnly Property LocationSoils() As System.Data.Linq.Table(Of LocationSoil)
		Get
			Return Me.GetTable(Of LocationSoil)
		End Get
	End Property
	
	Public ReadOnly Property RecommendationBlends() As System.Data.Linq.Table(Of RecommendationBlend)
		Get
			Return Me.GetTable(Of RecommendationBlend)
		End Get
	End Property
	
	Public ReadOnly Property RecommendationBlendRates() As System.Data.Linq.Table(Of RecommendationBlendRate)
		Get
			Return Me.GetTable(Of RecommendationBlendRate)
		End Get
	End Property
	
	Public ReadOnly Property RALVATEC_BlendIngredients() As System.Data.Linq.Table(Of RALVATEC_BlendIngredient)
		Get
			Return Me.GetTable(Of RALVATEC_BlendIngredient)
		End Get
	End Property
	
	Public ReadOnly Property RALVATEC_IngredientComponents() As System.Data.Linq.Table(Of RALVATEC_IngredientComponent)
		Get
			Return Me.GetTable(Of RALVATEC_IngredientComponent)
		End Get
	End Property
	
	Public ReadOnly Property RALVATEC_Ingredients() As System.Data.Linq.Table(Of RALVATEC_Ingredient)
		Get
			Return Me.GetTable(Of RALVATEC_Ingredient)
		End Get
	End Property
	
	Public ReadOnly Property RALVATEC_Components() As System.Data.Linq.Table(Of RALVATEC_Component)
		Get
			Return Me.GetTable(Of RALVATEC_Component)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Components() As System.Data.Linq.Table(Of Ref_Component)
		Get
			Return Me.GetTable(Of Ref_Component)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Nutrients() As System.Data.Linq.Table(Of Ref_Nutrient)
		Get
			Return Me.GetTable(Of Ref_Nutrient)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Sugar_AdjustedNRates() As System.Data.Linq.Table(Of Ref_Sugar_AdjustedNRate)
		Get
			Return Me.GetTable(Of Ref_Sugar_AdjustedNRate)
		End Get
	End Property
	
	Public ReadOnly Property Ref_SugarDistricts() As System.Data.Linq.Table(Of Ref_SugarDistrict)
		Get
			Return Me.GetTable(Of Ref_SugarDistrict)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Sugar_CropClasses() As System.Data.Linq.Table(Of Ref_Sugar_CropClass)
		Get
			Return Me.GetTable(Of Ref_Sugar_CropClass)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Sugar_CropCycles() As System.Data.Linq.Table(Of Ref_Sugar_CropCycle)
		Get
			Return Me.GetTable(Of Ref_Sugar_CropCycle)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Sugar_LegumeCrops() As System.Data.Linq.Table(Of Ref_Sugar_LegumeCrop)
		Get
			Return Me.GetTable(Of Ref_Sugar_LegumeCrop)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Sugar_MillByProducts() As System.Data.Linq.Table(Of Ref_Sugar_MillByProduct)
		Get
			Return Me.GetTable(Of Ref_Sugar_MillByProduct)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Sugar_MillByProduct_Credits() As System.Data.Linq.Table(Of Ref_Sugar_MillByProduct_Credit)
		Get
			Return Me.GetTable(Of Ref_Sugar_MillByProduct_Credit)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Sugar_NMineralisationIndexes() As System.Data.Linq.Table(Of Ref_Sugar_NMineralisationIndex)
		Get
			Return Me.GetTable(Of Ref_Sugar_NMineralisationIndex)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Sugar_Phosphorus_AppRates() As System.Data.Linq.Table(Of Ref_Sugar_Phosphorus_AppRate)
		Get
			Return Me.GetTable(Of Ref_Sugar_Phosphorus_AppRate)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Sugar_PlantTypes() As System.Data.Linq.Table(Of Ref_Sugar_PlantType)
		Get
			Return Me.GetTable(Of Ref_Sugar_PlantType)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Sugar_Potassium_AppRates() As System.Data.Linq.Table(Of Ref_Sugar_Potassium_AppRate)
		Get
			Return Me.GetTable(Of Ref_Sugar_Potassium_AppRate)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Sugar_Sulphur_AppRates() As System.Data.Linq.Table(Of Ref_Sugar_Sulphur_AppRate)
		Get
			Return Me.GetTable(Of Ref_Sugar_Sulphur_AppRate)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Sugar_DryMass_Rates() As System.Data.Linq.Table(Of Ref_Sugar_DryMass_Rate)
		Get
			Return Me.GetTable(Of Ref_Sugar_DryMass_Rate)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Sugar_LegumeCrop_Credits() As System.Data.Linq.Table(Of Ref_Sugar_LegumeCrop_Credit)
		Get
			Return Me.GetTable(Of Ref_Sugar_LegumeCrop_Credit)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Sugar_Phosphorus_SorptionClasses() As System.Data.Linq.Table(Of Ref_Sugar_Phosphorus_SorptionClass)
		Get
			Return Me.GetTable(Of Ref_Sugar_Phosphorus_SorptionClass)
		End Get
	End Property
	
	Public ReadOnly Property RecommendationEvaluationAnalytes() As System.Data.Linq.Table(Of RecommendationEvaluationAnalyte)
		Get
			Return Me.GetTable(Of RecommendationEvaluationAnalyte)
		End Get
	End Property
	
	Public ReadOnly Property EvaluationEvalModels() As System.Data.Linq.Table(Of EvaluationEvalModel)
		Get
			Return Me.GetTable(Of EvaluationEvalModel)
		End Get
	End Property
	
	Public ReadOnly Property RecommendationSoilMatePaddocks() As System.Data.Linq.Table(Of RecommendationSoilMatePaddock)
		Get
			Return Me.GetTable(Of RecommendationSoilMatePaddock)
		End Get
	End Property
	
	Public ReadOnly Property LabTestPreloggedPaddocks() As System.Data.Linq.Table(Of LabTestPreloggedPaddock)
		Get
			Return Me.GetTable(Of LabTestPreloggedPaddock)
		End Get
	End Property
	
	Public ReadOnly Property RecommendationSoilMates() As System.Data.Linq.Table(Of RecommendationSoilMate)
		Get
			Return Me.GetTable(Of RecommendationSoilMate)
		End Get
	End Property
	
	Public ReadOnly Property RALVATEC_Blends() As System.Data.Linq.Table(Of RALVATEC_Blend)
		Get
			Return Me.GetTable(Of RALVATEC_Blend)
		End Get
	End Property
	
	Public ReadOnly Property RecommendationEvaluationRyegrassNSLinks() As System.Data.Linq.Table(Of RecommendationEvaluationRyegrassNSLink)
		Get
			Return Me.GetTable(Of RecommendationEvaluationRyegrassNSLink)
		End Get
	End Property
	
	Public ReadOnly Property EvaluationAnalyteRanges() As System.Data.Linq.Table(Of EvaluationAnalyteRange)
		Get
			Return Me.GetTable(Of EvaluationAnalyteRange)
		End Get
	End Property
	
	Public ReadOnly Property Ref_AnalyteStatus() As System.Data.Linq.Table(Of Ref_AnalyteStatus)
		Get
			Return Me.GetTable(Of Ref_AnalyteStatus)
		End Get
	End Property
	
	Public ReadOnly Property AdviserEvaluations() As System.Data.Linq.Table(Of AdviserEvaluation)
		Get
			Return Me.GetTable(Of AdviserEvaluation)
		End Get
	End Property
	
	Public ReadOnly Property EvaluationEnterprises() As System.Data.Linq.Table(Of EvaluationEnterprise)
		Get
			Return Me.GetTable(Of EvaluationEnterprise)
		End Get
	End Property
	
	Public ReadOnly Property CropLocations() As System.Data.Linq.Table(Of CropLocation)
		Get
			Return Me.GetTable(Of CropLocation)
		End Get
	End Property
	
	Public ReadOnly Property Enterprises() As System.Data.Linq.Table(Of Enterprise)
		Get
			Return Me.GetTable(Of Enterprise)
		End Get
	End Property
	
	Public ReadOnly Property RALVATEC_ApplicationTypes() As System.Data.Linq.Table(Of RALVATEC_ApplicationType)
		Get
			Return Me.GetTable(Of RALVATEC_ApplicationType)
		End Get
	End Property
	
	Public ReadOnly Property RALVATEC_BlendApplicationTypes() As System.Data.Linq.Table(Of RALVATEC_BlendApplicationType)
		Get
			Return Me.GetTable(Of RALVATEC_BlendApplicationType)
		End Get
	End Property
	
	Public ReadOnly Property RALVATEC_Suppliers() As System.Data.Linq.Table(Of RALVATEC_Supplier)
		Get
			Return Me.GetTable(Of RALVATEC_Supplier)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Generic_Lookups() As System.Data.Linq.Table(Of Ref_Generic_Lookup)
		Get
			Return Me.GetTable(Of Ref_Generic_Lookup)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Climates() As System.Data.Linq.Table(Of Ref_Climate)
		Get
			Return Me.GetTable(Of Ref_Climate)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Cotton_GreenManure_Factors() As System.Data.Linq.Table(Of Ref_Cotton_GreenManure_Factor)
		Get
			Return Me.GetTable(Of Ref_Cotton_GreenManure_Factor)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Cotton_Month_Factors() As System.Data.Linq.Table(Of Ref_Cotton_Month_Factor)
		Get
			Return Me.GetTable(Of Ref_Cotton_Month_Factor)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Cotton_PreviousCrop_Factors() As System.Data.Linq.Table(Of Ref_Cotton_PreviousCrop_Factor)
		Get
			Return Me.GetTable(Of Ref_Cotton_PreviousCrop_Factor)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Cotton_ProductionTypes() As System.Data.Linq.Table(Of Ref_Cotton_ProductionType)
		Get
			Return Me.GetTable(Of Ref_Cotton_ProductionType)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Cotton_SoilStructure_Factors() As System.Data.Linq.Table(Of Ref_Cotton_SoilStructure_Factor)
		Get
			Return Me.GetTable(Of Ref_Cotton_SoilStructure_Factor)
		End Get
	End Property
	
	Public ReadOnly Property Ref_Cotton_SoilType_Factors() As System.Data.Linq.Table(Of Ref_Cotton_SoilType_Factor)
		Get
			Return Me.GetTable(Of Ref_Cotton_SoilType_Factor)
		End Get
	End Property
	
	Public ReadOnly Property RecommendationBlendGenerics() As System.Data.Linq.Table(Of RecommendationBlendGeneric)
		Get
			Return Me.GetTable(Of RecommendationBlendGeneric)
		End Get
	End Property
	
	Public ReadOnly Property Ref_RALTEVIASoilTextures() As System.Data.Linq.Table(Of Ref_RALTEVIASoilTexture)
		Get
			Return Me.GetTable(Of Ref_RALTEVIASoilTexture)
		End Get
	End Property
	
	Public ReadOnly Property CropLocationNEfficencies() As System.Data.Linq.Table(Of CropLocationNEfficency)
		Get
			Return Me.GetTable(Of CropLocationNEfficency)
		End Get
	End Property
	
	Public ReadOnly Property AdviserRALVATEC_Blends() As System.Data.Linq.Table(Of AdviserRALVATEC_Blend)
		Get
			Return Me.GetTable(Of AdviserRALVATEC_Blend)
		End Get
	End Property
	
	Public ReadOnly Property PaddockPlans() As System.Data.Linq.Table(Of PaddockPlan)
		Get
			Return Me.GetTable(Of PaddockPlan)
		End Get
	End Property
	
	Public ReadOnly Property RecommendationBlendActuals() As System.Data.Linq.Table(Of RecommendationBlendActual)
		Get
			Return Me.GetTable(Of RecommendationBlendActual)
		End Get
	End Property
	
	Public ReadOnly Property RecommendationBlendActualRates() As System.Data.Linq.Table(Of RecommendationBlendActualRate)
		Get
			Return Me.GetTable(Of RecommendationBlendActualRate)
		End Get
	End Property
	
	Public ReadOnly Property AnalyteSoilColourImports() As System.Data.Linq.Table(Of AnalyteSoilColourImport)
		Get
			Return Me.GetTable(Of AnalyteSoilColourImport)
		End Get
	End Property
	
	Public ReadOnly Property AnalyteSoilTextureImports() As System.Data.Linq.Table(Of AnalyteSoilTextureImport)
		Get
			Return Me.GetTable(Of AnalyteSoilTextureImport)
		End Get
	End Property
	
	Public ReadOnly Property Cot_DayDegrees() As System.Data.Linq.Table(Of Cot_DayDegree)
		Get
			Return Me.GetTable(Of Cot_DayDegree)
		End Get
	End Property
	
	Public ReadOnly Property DBVersions() As System.Data.Linq.Table(Of DBVersion)
		Get
			Return Me.GetTable(Of DBVersion)
		End Get
	End Property
	
	Public ReadOnly Property EnterpriseAnalytes() As System.Data.Linq.Table(Of EnterpriseAnalyte)
		Get
			Return Me.GetTable(Of EnterpriseAnalyte)
		End Get
	End Property
	
	Public ReadOnly Property LabTestGPs() As System.Data.Linq.Table(Of LabTestGP)
		Get
			Return Me.GetTable(Of LabTestGP)
		End Get
	End Property
	
	Public ReadOnly Property AdviserLocations() As System.Data.Linq.Table(Of AdviserLocation)
		Get
			Return Me.GetTable(Of AdviserLocation)
		End Get
	End Property
	
	<System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.SP_PO_List_Status")>  _
	Public Function SP_PO_List_Status(<System.Data.Linq.Mapping.ParameterAttribute(DbType:="VarChar(20)")> ByVal pPoNo As String) As System.Data.Linq.ISingleResult(Of SP_PO_List_StatusResult)
		Dim result As System.Data.Linq.IExecuteResult = Me.ExecuteMethodCall(Me, CType(System.Reflection.MethodInfo.GetCurrentMethod,System.Reflection.MethodInfo), pPoNo)
		Return CType(result.ReturnValue,System.Data.Linq.ISingleResult(Of SP_PO_List_StatusResult))
	End Function
End Class

<System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Organisation")>  _
Partial Public Class Organisation
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	Private _OrganisationID As Integer
	
	Private _OrganisationName As String
	
	Private _UniqueRefGlobal As System.Nullable(Of System.Guid)
	
	Private _UniqueRefLocal As System.Guid
	
	Private _DateCreated As Date
	
	Private _DateModified As Date
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	Private _Farms As System.Data.Linq.EntitySet(Of Farm)
	
	#Region "Extensibility Method Definitions"
	Partial Private Sub OnLoaded()
    End Sub
	Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
    End Sub
	Partial Private Sub OnCreated()
    End Sub
	Partial Private Sub OnOrganisationIDChanging(ByVal value As Integer)
    End Sub
	Partial Private Sub OnOrganisationIDChanged()
    End Sub
	Partial Private Sub OnOrganisationNameChanging(ByVal value As String)
    End Sub
	Partial Private Sub OnOrganisationNameChanged()
    End Sub
	Partial Private Sub OnUniqueRefGlobalChanging(ByVal value As System.Nullable(Of System.Guid))
    End Sub
	Partial Private Sub OnUniqueRefGlobalChanged()
    End Sub
	Partial Private Sub OnUniqueRefLocalChanging(ByVal value As System.Guid)
    End Sub
	Partial Private Sub OnUniqueRefLocalChanged()
    End Sub
	Partial Private Sub OnDateCreatedChanging(ByVal value As Date)
    End Sub
	Partial Private Sub OnDateCreatedChanged()
    End Sub
	Partial Private Sub OnDateModifiedChanging(ByVal value As Date)
    End Sub
	Partial Private Sub OnDateModifiedChanged()
    End Sub
	Partial Private Sub OnUpdateVerChanging(ByVal value As System.Data.Linq.Binary)
    End Sub
	Partial Private Sub OnUpdateVerChanged()
    End Sub
	#End Region
	
	Public Sub New()
		MyBase.New
		Me._Farms = New System.Data.Linq.EntitySet(Of Farm)(AddressOf Me.attach_Farms, AddressOf Me.detach_Farms)
		OnCreated
	End Sub
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OrganisationID", AutoSync:=System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property OrganisationID() As Integer
		Get
			Return Me._OrganisationID
		End Get
		Set
			If ((Me._OrganisationID = value)  _
						= false) Then
				Me.OnOrganisationIDChanging(value)
				Me.SendPropertyChanging
				Me._OrganisationID = value
				Me.SendPropertyChanged("OrganisationID")
				Me.OnOrganisationIDChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OrganisationName", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property OrganisationName() As String
		Get
			Return Me._OrganisationName
		End Get
		Set
			If (String.Equals(Me._OrganisationName, value) = false) Then
				Me.OnOrganisationNameChanging(value)
				Me.SendPropertyChanging
				Me._OrganisationName = value
				Me.SendPropertyChanged("OrganisationName")
				Me.OnOrganisationNameChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UniqueRefGlobal", DbType:="UniqueIdentifier", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property UniqueRefGlobal() As System.Nullable(Of System.Guid)
		Get
			Return Me._UniqueRefGlobal
		End Get
		Set
			If (Me._UniqueRefGlobal.Equals(value) = false) Then
				Me.OnUniqueRefGlobalChanging(value)
				Me.SendPropertyChanging
				Me._UniqueRefGlobal = value
				Me.SendPropertyChanged("UniqueRefGlobal")
				Me.OnUniqueRefGlobalChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UniqueRefLocal", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property UniqueRefLocal() As System.Guid
		Get
			Return Me._UniqueRefLocal
		End Get
		Set
			If ((Me._UniqueRefLocal = value)  _
						= false) Then
				Me.OnUniqueRefLocalChanging(value)
				Me.SendPropertyChanging
				Me._UniqueRefLocal = value
				Me.SendPropertyChanged("UniqueRefLocal")
				Me.OnUniqueRefLocalChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateCreated", DbType:="DateTime NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property DateCreated() As Date
		Get
			Return Me._DateCreated
		End Get
		Set
			If ((Me._DateCreated = value)  _
						= false) Then
				Me.OnDateCreatedChanging(value)
				Me.SendPropertyChanging
				Me._DateCreated = value
				Me.SendPropertyChanged("DateCreated")
				Me.OnDateCreatedChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateModified", DbType:="DateTime NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property DateModified() As Date
		Get
			Return Me._DateModified
		End Get
		Set
			If ((Me._DateModified = value)  _
						= false) Then
				Me.OnDateModifiedChanging(value)
				Me.SendPropertyChanging
				Me._DateModified = value
				Me.SendPropertyChanged("DateModified")
				Me.OnDateModifiedChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", AutoSync:=System.Data.Linq.Mapping.AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property UpdateVer() As System.Data.Linq.Binary
		Get
			Return Me._UpdateVer
		End Get
		Set
			If (Object.Equals(Me._UpdateVer, value) = false) Then
				Me.OnUpdateVerChanging(value)
				Me.SendPropertyChanging
				Me._UpdateVer = value
				Me.SendPropertyChanged("UpdateVer")
				Me.OnUpdateVerChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.AssociationAttribute(Name:="Organisation_Farm", Storage:="_Farms", ThisKey:="OrganisationID", OtherKey:="OrganisationID")>  _
	Public Property Farms() As System.Data.Linq.EntitySet(Of Farm)
		Get
			Return Me._Farms
		End Get
		Set
			Me._Farms.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging() 
		If ((Not (Me.PropertyChangingEvent) Is Nothing) _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String]) 
		If ((Not (Me.PropertyChangedEvent) Is Nothing) _
					= true) Then
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	Private Sub attach_Farms(ByVal entity As Farm)
		Me.SendPropertyChanging
		entity.Organisation = Me
	End Sub
	
	Private Sub detach_Farms(ByVal entity As Farm)
		Me.SendPropertyChanging
		entity.Organisation = Nothing
	End Sub
End Class
