' Maps one row of the dbo.Ref_Analyte table to a LINQ to SQL entity. Scalar column properties hold
' the row's values, and each setter raises PropertyChanging before the write and PropertyChanged
' after it, so a change tracker can record the original values. EntitySet properties hold the
' child rows that point at this analyte, and their attach/detach callbacks keep each child's
' back-reference in step with the collection. The EntityRef to Ref_Nutrient is the parent side,
' and its setter keeps the NutrientID key field and the nutrient's Ref_Analytes collection
' consistent with it.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping



''' <summary>
''' Binds the class to the dbo.Ref_Analyte table, so each instance read or inserted through a
''' DataContext stands for one row there.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Ref_Analyte")>  _
Public Class Ref_Analyte
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' One shared args instance is reused for every PropertyChanging raise, so a change does not
	''' allocate new event args.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _AnalyteID As Integer
	
	Private _Description As String
	
	Private _AnalyteTypeID As Integer
	
	Private _Unit As String
	
	''' <summary>
	''' Nullable foreign key that mirrors Ref_Nutrient. The Ref_Nutrient setter writes this field
	''' directly, and the NutrientID setter refuses changes once that reference is loaded or
	''' assigned.
	''' </summary>
	Private _NutrientID As System.Nullable(Of Integer)
	
	Private _AbbrName As String
	
	Private _AnalyteOrder As Integer
	
	''' <summary>
	''' Eight-byte column that is excluded from update checks by its mapping below. The class only
	''' stores and reports it.
	''' </summary>
	Private _UpdateVer As System.Data.Linq.Binary
	
	Private _Active As Boolean
	
	Private _ReportDecimalPlaces As Integer
	
	Private _LabTestAnalytes As EntitySet(Of LabTestAnalyte)
	
	Private _NAS_Analytes As EntitySet(Of NAS_Analyte)
	
	''' <summary>
	''' Four separate Ref_Lab collections, one for each Ref_Lab foreign-key column that points at an
	''' analyte. Each is paired with a different back-reference property on Ref_Lab.
	''' </summary>
	Private _Ref_Labs As EntitySet(Of Ref_Lab)
	
	Private _Ref_Labs1 As EntitySet(Of Ref_Lab)
	
	Private _Ref_Labs2 As EntitySet(Of Ref_Lab)
	
	Private _Ref_Labs3 As EntitySet(Of Ref_Lab)
	
	Private _Ref_EvalModelAnalytes As EntitySet(Of Ref_EvalModelAnalyte)
	
	Private _Ref_AnalyteGroups As EntitySet(Of Ref_AnalyteGroup)
	
	Private _AnalyteGroupAnalytes As EntitySet(Of AnalyteGroupAnalyte)
	
	Private _Ref_LabCalcAnalytes As EntitySet(Of Ref_LabCalcAnalyte)
	
	Private _RecommendationEvaluationAnalytes As EntitySet(Of RecommendationEvaluationAnalyte)
	
	Private _EvaluationAnalyteRanges As EntitySet(Of EvaluationAnalyteRange)
	
	''' <summary>
	''' Two EnterpriseAnalyte collections: the first matches on AnalyteID, the second on
	''' AssociatedAnalyteID.
	''' </summary>
	Private _EnterpriseAnalytes As EntitySet(Of EnterpriseAnalyte)
	
	Private _EnterpriseAnalytes1 As EntitySet(Of EnterpriseAnalyte)
	
	''' <summary>
	''' Parent reference. It starts empty and reports HasLoadedOrAssignedValue as False until it is
	''' loaded or assigned.
	''' </summary>
	Private _Ref_Nutrient As EntityRef(Of Ref_Nutrient)
	
	''' <summary>
	''' Each EntitySet is given this entity's attach and detach methods. Adding a child to a
	''' collection therefore points the child back at this analyte, and removing it clears that
	''' link.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._LabTestAnalytes = New EntitySet(Of LabTestAnalyte)(AddressOf Me.attach_LabTestAnalytes, AddressOf Me.detach_LabTestAnalytes)
		Me._NAS_Analytes = New EntitySet(Of NAS_Analyte)(AddressOf Me.attach_NAS_Analytes, AddressOf Me.detach_NAS_Analytes)
		Me._Ref_Labs = New EntitySet(Of Ref_Lab)(AddressOf Me.attach_Ref_Labs, AddressOf Me.detach_Ref_Labs)
		Me._Ref_Labs1 = New EntitySet(Of Ref_Lab)(AddressOf Me.attach_Ref_Labs1, AddressOf Me.detach_Ref_Labs1)
		Me._Ref_Labs2 = New EntitySet(Of Ref_Lab)(AddressOf Me.attach_Ref_Labs2, AddressOf Me.detach_Ref_Labs2)
		Me._Ref_Labs3 = New EntitySet(Of Ref_Lab)(AddressOf Me.attach_Ref_Labs3, AddressOf Me.detach_Ref_Labs3)
		Me._Ref_EvalModelAnalytes = New EntitySet(Of Ref_EvalModelAnalyte)(AddressOf Me.attach_Ref_EvalModelAnalytes, AddressOf Me.detach_Ref_EvalModelAnalytes)
		Me._Ref_AnalyteGroups = New EntitySet(Of Ref_AnalyteGroup)(AddressOf Me.attach_Ref_AnalyteGroups, AddressOf Me.detach_Ref_AnalyteGroups)
		Me._AnalyteGroupAnalytes = New EntitySet(Of AnalyteGroupAnalyte)(AddressOf Me.attach_AnalyteGroupAnalytes, AddressOf Me.detach_AnalyteGroupAnalytes)
		Me._Ref_LabCalcAnalytes = New EntitySet(Of Ref_LabCalcAnalyte)(AddressOf Me.attach_Ref_LabCalcAnalytes, AddressOf Me.detach_Ref_LabCalcAnalytes)
		Me._RecommendationEvaluationAnalytes = New EntitySet(Of RecommendationEvaluationAnalyte)(AddressOf Me.attach_RecommendationEvaluationAnalytes, AddressOf Me.detach_RecommendationEvaluationAnalytes)
		Me._EvaluationAnalyteRanges = New EntitySet(Of EvaluationAnalyteRange)(AddressOf Me.attach_EvaluationAnalyteRanges, AddressOf Me.detach_EvaluationAnalyteRanges)
		Me._EnterpriseAnalytes = New EntitySet(Of EnterpriseAnalyte)(AddressOf Me.attach_EnterpriseAnalytes, AddressOf Me.detach_EnterpriseAnalytes)
		Me._EnterpriseAnalytes1 = New EntitySet(Of EnterpriseAnalyte)(AddressOf Me.attach_EnterpriseAnalytes1, AddressOf Me.detach_EnterpriseAnalytes1)
		Me._Ref_Nutrient = New EntityRef(Of Ref_Nutrient)()
	End Sub
	
	''' <summary>
	''' Primary key. Every association below uses it as ThisKey, so child rows match on this value.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AnalyteID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property AnalyteID() As Integer
		Get
			Return Me._AnalyteID
		End Get
		Set
			' Every scalar setter follows this pattern: it does nothing when the value is
			' unchanged, and otherwise signals changing, writes, then signals changed. For
			' example, setting AnalyteID to 5 when it is already 5 raises no events and marks
			' nothing dirty.
			If ((Me._AnalyteID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._AnalyteID = value
				Me.SendPropertyChanged("AnalyteID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)>  _
	Public Property Description() As String
		Get
			Return Me._Description
		End Get
		Set
			' The shared String.Equals tolerates Nothing on either side. Nothing versus a non-null
			' string counts as a change, even though the column is mapped NOT NULL.
			If (String.Equals(Me._Description, value) = false) Then
				Me.SendPropertyChanging
				Me._Description = value
				Me.SendPropertyChanged("Description")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AnalyteTypeID", DbType:="Int NOT NULL")>  _
	Public Property AnalyteTypeID() As Integer
		Get
			Return Me._AnalyteTypeID
		End Get
		Set
			If ((Me._AnalyteTypeID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._AnalyteTypeID = value
				Me.SendPropertyChanged("AnalyteTypeID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Unit is the only string column here mapped without NOT NULL, so Nothing is a legitimate
	''' stored value.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Unit", DbType:="VarChar(50)")>  _
	Public Property Unit() As String
		Get
			Return Me._Unit
		End Get
		Set
			If (String.Equals(Me._Unit, value) = false) Then
				Me.SendPropertyChanging
				Me._Unit = value
				Me.SendPropertyChanged("Unit")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NutrientID", DbType:="Int")>  _
	Public Property NutrientID() As System.Nullable(Of Integer)
		Get
			Return Me._NutrientID
		End Get
		Set
			' Nullable equality: Nothing equals Nothing, and 3 against Nothing is a change.
			If (Me._NutrientID.Equals(value) = false) Then
				' Once the Ref_Nutrient reference has been loaded or assigned, the key cannot be
				' edited on its own. Callers must change the relationship through the Ref_Nutrient
				' property instead, or this throws.
				If Me._Ref_Nutrient.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._NutrientID = value
				Me.SendPropertyChanged("NutrientID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' No length check is made here against the VarChar(10) mapping; any string is accepted by the
	''' setter.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AbbrName", DbType:="VarChar(10) NOT NULL", CanBeNull:=false)>  _
	Public Property AbbrName() As String
		Get
			Return Me._AbbrName
		End Get
		Set
			If (String.Equals(Me._AbbrName, value) = false) Then
				Me.SendPropertyChanging
				Me._AbbrName = value
				Me.SendPropertyChanged("AbbrName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AnalyteOrder", DbType:="Int NOT NULL")>  _
	Public Property AnalyteOrder() As Integer
		Get
			Return Me._AnalyteOrder
		End Get
		Set
			If ((Me._AnalyteOrder = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._AnalyteOrder = value
				Me.SendPropertyChanged("AnalyteOrder")
			End If
		End Set
	End Property
	
	''' <summary>
	''' UpdateCheck.Never keeps this column out of the update-check comparison. Object.Equals
	''' compares the Binary values for equality, not just references.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UpdateVer() As System.Data.Linq.Binary
		Get
			Return Me._UpdateVer
		End Get
		Set
			If (Object.Equals(Me._UpdateVer, value) = false) Then
				Me.SendPropertyChanging
				Me._UpdateVer = value
				Me.SendPropertyChanged("UpdateVer")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Active", DbType:="Bit NOT NULL")>  _
	Public Property Active() As Boolean
		Get
			Return Me._Active
		End Get
		Set
			If ((Me._Active = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Active = value
				Me.SendPropertyChanged("Active")
			End If
		End Set
	End Property
	
	''' <summary>
	''' No range check: zero or negative counts are accepted as given.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReportDecimalPlaces", DbType:="Int NOT NULL")>  _
	Public Property ReportDecimalPlaces() As Integer
		Get
			Return Me._ReportDecimalPlaces
		End Get
		Set
			If ((Me._ReportDecimalPlaces = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ReportDecimalPlaces = value
				Me.SendPropertyChanged("ReportDecimalPlaces")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Children whose AnalyteID equals this entity's AnalyteID. Assigning a collection replaces the
	''' contents through Assign rather than the field, so the attach/detach callbacks still run for
	''' the items involved.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_LabTestAnalyte", Storage:="_LabTestAnalytes", ThisKey:="AnalyteID", OtherKey:="AnalyteID")>  _
	Public Property LabTestAnalytes() As EntitySet(Of LabTestAnalyte)
		Get
			Return Me._LabTestAnalytes
		End Get
		Set
			Me._LabTestAnalytes.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_NAS_Analyte", Storage:="_NAS_Analytes", ThisKey:="AnalyteID", OtherKey:="AnalyteID")>  _
	Public Property NAS_Analytes() As EntitySet(Of NAS_Analyte)
		Get
			Return Me._NAS_Analytes
		End Get
		Set
			Me._NAS_Analytes.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' The four Ref_Lab sets match on AnalyteID_SoilColourIn, AnalyteID_SoilColourOut,
	''' AnalyteID_SoilTextureIn and AnalyteID_SoilTextureOut in that order. Their callbacks set
	''' Ref_Analyte, Ref_Analyte1, Ref_Analyte2 and Ref_Analyte3 respectively.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_Ref_Lab", Storage:="_Ref_Labs", ThisKey:="AnalyteID", OtherKey:="AnalyteID_SoilColourIn")>  _
	Public Property Ref_Labs() As EntitySet(Of Ref_Lab)
		Get
			Return Me._Ref_Labs
		End Get
		Set
			Me._Ref_Labs.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_Ref_Lab1", Storage:="_Ref_Labs1", ThisKey:="AnalyteID", OtherKey:="AnalyteID_SoilColourOut")>  _
	Public Property Ref_Labs1() As EntitySet(Of Ref_Lab)
		Get
			Return Me._Ref_Labs1
		End Get
		Set
			Me._Ref_Labs1.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_Ref_Lab2", Storage:="_Ref_Labs2", ThisKey:="AnalyteID", OtherKey:="AnalyteID_SoilTextureIn")>  _
	Public Property Ref_Labs2() As EntitySet(Of Ref_Lab)
		Get
			Return Me._Ref_Labs2
		End Get
		Set
			Me._Ref_Labs2.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_Ref_Lab3", Storage:="_Ref_Labs3", ThisKey:="AnalyteID", OtherKey:="AnalyteID_SoilTextureOut")>  _
	Public Property Ref_Labs3() As EntitySet(Of Ref_Lab)
		Get
			Return Me._Ref_Labs3
		End Get
		Set
			Me._Ref_Labs3.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_Ref_EvalModelAnalyte", Storage:="_Ref_EvalModelAnalytes", ThisKey:="AnalyteID", OtherKey:="AnalyteID")>  _
	Public Property Ref_EvalModelAnalytes() As EntitySet(Of Ref_EvalModelAnalyte)
		Get
			Return Me._Ref_EvalModelAnalytes
		End Get
		Set
			Me._Ref_EvalModelAnalytes.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_Ref_AnalyteGroup", Storage:="_Ref_AnalyteGroups", ThisKey:="AnalyteID", OtherKey:="AnalyteID")>  _
	Public Property Ref_AnalyteGroups() As EntitySet(Of Ref_AnalyteGroup)
		Get
			Return Me._Ref_AnalyteGroups
		End Get
		Set
			Me._Ref_AnalyteGroups.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_AnalyteGroupAnalyte", Storage:="_AnalyteGroupAnalytes", ThisKey:="AnalyteID", OtherKey:="AnalyteID")>  _
	Public Property AnalyteGroupAnalytes() As EntitySet(Of AnalyteGroupAnalyte)
		Get
			Return Me._AnalyteGroupAnalytes
		End Get
		Set
			Me._AnalyteGroupAnalytes.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_Ref_LabCalcAnalyte", Storage:="_Ref_LabCalcAnalytes", ThisKey:="AnalyteID", OtherKey:="AnalyteID")>  _
	Public Property Ref_LabCalcAnalytes() As EntitySet(Of Ref_LabCalcAnalyte)
		Get
			Return Me._Ref_LabCalcAnalytes
		End Get
		Set
			Me._Ref_LabCalcAnalytes.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_RecommendationEvaluationAnalyte", Storage:="_RecommendationEvaluationAnalytes", ThisKey:="AnalyteID", OtherKey:="AnalyteID")>  _
	Public Property RecommendationEvaluationAnalytes() As EntitySet(Of RecommendationEvaluationAnalyte)
		Get
			Return Me._RecommendationEvaluationAnalytes
		End Get
		Set
			Me._RecommendationEvaluationAnalytes.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_EvaluationAnalyteRange", Storage:="_EvaluationAnalyteRanges", ThisKey:="AnalyteID", OtherKey:="AnalyteID")>  _
	Public Property EvaluationAnalyteRanges() As EntitySet(Of EvaluationAnalyteRange)
		Get
			Return Me._EvaluationAnalyteRanges
		End Get
		Set
			Me._EvaluationAnalyteRanges.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_EnterpriseAnalyte", Storage:="_EnterpriseAnalytes", ThisKey:="AnalyteID", OtherKey:="AnalyteID")>  _
	Public Property EnterpriseAnalytes() As EntitySet(Of EnterpriseAnalyte)
		Get
			Return Me._EnterpriseAnalytes
		End Get
		Set
			Me._EnterpriseAnalytes.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' Matches on AssociatedAnalyteID rather than AnalyteID, and is paired with
	''' EnterpriseAnalyte.Ref_Analyte1 in the callbacks below.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_EnterpriseAnalyte1", Storage:="_EnterpriseAnalytes1", ThisKey:="AnalyteID", OtherKey:="AssociatedAnalyteID")>  _
	Public Property EnterpriseAnalytes1() As EntitySet(Of EnterpriseAnalyte)
		Get
			Return Me._EnterpriseAnalytes1
		End Get
		Set
			Me._EnterpriseAnalytes1.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' IsForeignKey marks this entity as the child in the nutrient relationship, keyed through
	''' NutrientID.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Nutrient_Ref_Analyte", Storage:="_Ref_Nutrient", ThisKey:="NutrientID", OtherKey:="NutrientID", IsForeignKey:=true)>  _
	Public Property Ref_Nutrient() As Ref_Nutrient
		Get
			Return Me._Ref_Nutrient.Entity
		End Get
		Set
			Dim previousValue As Ref_Nutrient = Me._Ref_Nutrient.Entity
			' The body runs when the target differs, or when the reference was never loaded. In
			' the second case, assigning Nothing still runs and clears NutrientID.
			If (((previousValue Is value)  _
						= false)  _
						OrElse (Me._Ref_Nutrient.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing) _
							= false) Then
					' The reference is cleared before removal from the old nutrient's collection.
					' If that removal sets this entity's Ref_Nutrient back to Nothing, the
					' re-entered setter sees previous and new values equal with a loaded reference
					' and stops, instead of recursing.
					Me._Ref_Nutrient.Entity = Nothing
					previousValue.Ref_Analytes.Remove(Me)
				End If
				' The reference is set before Add for the same reason: a re-entrant assignment of
				' Me from the nutrient side finds the same object already in place. Moving from
				' nutrient 3 to nutrient 7 leaves this analyte out of 3's list, in 7's list, with
				' NutrientID 7.
				Me._Ref_Nutrient.Entity = value
				If ((value Is Nothing) _
							= false) Then
					value.Ref_Analytes.Add(Me)
					' The field is written directly because the NutrientID setter would throw now
					' that the reference holds an assigned value.
					Me._NutrientID = value.NutrientID
				Else
					Me._NutrientID = CType(Nothing,Integer?)
				End If
				Me.SendPropertyChanged("Ref_Nutrient")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before any field changes so listeners can capture the old state.
	''' PropertyChangingEvent is the hidden delegate field behind the event.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing) _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Unlike the changing event, this allocates args carrying the property name on every call.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Not (Me.PropertyChangedEvent) Is Nothing) _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Called by the LabTestAnalytes EntitySet when an item is added. This entity is marked as
	''' changing, and the child's Ref_Analyte is then pointed here.
	''' </summary>
	Private Sub attach_LabTestAnalytes(ByVal entity As LabTestAnalyte)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Me
	End Sub
	
	''' <summary>
	''' Called when an item leaves the set; the child's back-reference is cleared.
	''' </summary>
	Private Sub detach_LabTestAnalytes(ByVal entity As LabTestAnalyte)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Nothing
	End Sub
	
	Private Sub attach_NAS_Analytes(ByVal entity As NAS_Analyte)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Me
	End Sub
	
	Private Sub detach_NAS_Analytes(ByVal entity As NAS_Analyte)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Nothing
	End Sub
	
	Private Sub attach_Ref_Labs(ByVal entity As Ref_Lab)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Me
	End Sub
	
	Private Sub detach_Ref_Labs(ByVal entity As Ref_Lab)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Nothing
	End Sub
	
	''' <summary>
	''' These callbacks touch Ref_Analyte1, not Ref_Analyte. Swapping them would link the lab
	''' through the wrong foreign-key column.
	''' </summary>
	Private Sub attach_Ref_Labs1(ByVal entity As Ref_Lab)
		Me.SendPropertyChanging
		entity.Ref_Analyte1 = Me
	End Sub
	
	Private Sub detach_Ref_Labs1(ByVal entity As Ref_Lab)
		Me.SendPropertyChanging
		entity.Ref_Analyte1 = Nothing
	End Sub
	
	''' <summary>
	''' Pairs with AnalyteID_SoilTextureIn through Ref_Lab.Ref_Analyte2.
	''' </summary>
	Private Sub attach_Ref_Labs2(ByVal entity As Ref_Lab)
		Me.SendPropertyChanging
		entity.Ref_Analyte2 = Me
	End Sub
	
	Private Sub detach_Ref_Labs2(ByVal entity As Ref_Lab)
		Me.SendPropertyChanging
		entity.Ref_Analyte2 = Nothing
	End Sub
	
	''' <summary>
	''' Pairs with AnalyteID_SoilTextureOut through Ref_Lab.Ref_Analyte3.
	''' </summary>
	Private Sub attach_Ref_Labs3(ByVal entity As Ref_Lab)
		Me.SendPropertyChanging
		entity.Ref_Analyte3 = Me
	End Sub
	
	Private Sub detach_Ref_Labs3(ByVal entity As Ref_Lab)
		Me.SendPropertyChanging
		entity.Ref_Analyte3 = Nothing
	End Sub
	
	Private Sub attach_Ref_EvalModelAnalytes(ByVal entity As Ref_EvalModelAnalyte)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Me
	End Sub
	
	Private Sub detach_Ref_EvalModelAnalytes(ByVal entity As Ref_EvalModelAnalyte)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Nothing
	End Sub
	
	Private Sub attach_Ref_AnalyteGroups(ByVal entity As Ref_AnalyteGroup)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Me
	End Sub
	
	Private Sub detach_Ref_AnalyteGroups(ByVal entity As Ref_AnalyteGroup)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Nothing
	End Sub
	
	Private Sub attach_AnalyteGroupAnalytes(ByVal entity As AnalyteGroupAnalyte)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Me
	End Sub
	
	Private Sub detach_AnalyteGroupAnalytes(ByVal entity As AnalyteGroupAnalyte)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Nothing
	End Sub
	
	Private Sub attach_Ref_LabCalcAnalytes(ByVal entity As Ref_LabCalcAnalyte)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Me
	End Sub
	
	Private Sub detach_Ref_LabCalcAnalytes(ByVal entity As Ref_LabCalcAnalyte)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Nothing
	End Sub
	
	Private Sub attach_RecommendationEvaluationAnalytes(ByVal entity As RecommendationEvaluationAnalyte)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Me
	End Sub
	
	Private Sub detach_RecommendationEvaluationAnalytes(ByVal entity As RecommendationEvaluationAnalyte)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Nothing
	End Sub
	
	Private Sub attach_EvaluationAnalyteRanges(ByVal entity As EvaluationAnalyteRange)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Me
	End Sub
	
	Private Sub detach_EvaluationAnalyteRanges(ByVal entity As EvaluationAnalyteRange)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Nothing
	End Sub
	
	''' <summary>
	''' The first EnterpriseAnalyte set links through the child's Ref_Analyte.
	''' </summary>
	Private Sub attach_EnterpriseAnalytes(ByVal entity As EnterpriseAnalyte)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Me
	End Sub
	
	Private Sub detach_EnterpriseAnalytes(ByVal entity As EnterpriseAnalyte)
		Me.SendPropertyChanging
		entity.Ref_Analyte = Nothing
	End Sub
	
	''' <summary>
	''' The second EnterpriseAnalyte set links through Ref_Analyte1, matching its
	''' AssociatedAnalyteID key.
	''' </summary>
	Private Sub attach_EnterpriseAnalytes1(ByVal entity As EnterpriseAnalyte)
		Me.SendPropertyChanging
		entity.Ref_Analyte1 = Me
	End Sub
	
	Private Sub detach_EnterpriseAnalytes1(ByVal entity As EnterpriseAnalyte)
		Me.SendPropertyChanging
		entity.Ref_Analyte1 = Nothing
	End Sub
End Class
