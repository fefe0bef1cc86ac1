' Maps one row of the dbo.LabTestPrelogged table to a LINQ to SQL entity and keeps the in-memory
' object graph around that row consistent. Each scalar property is backed by a private field, and
' its setter compares the new value with the stored one, raises PropertyChanging, stores it, then
' raises PropertyChanged with the property name, so a DataContext can capture the row before its
' first edit. Seven foreign keys are paired with EntityRef fields; the reference setters keep the
' key column, the referenced object and that object's LabTestPreloggeds collection in step, and
' the key setters refuse a new value once their reference is loaded or assigned. Four EntitySet
' collections hold rows that point back here, including child rows of this same type linked
' through ParentLabTestPreloggedID, and their attach and detach callbacks set or clear each
' child's back-reference. The identity key and the rowversion column are generated by the database
' and read back by the context.
Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


''' <summary>
''' Row type for the table named in the attribute. Both change-notification interfaces are
''' implemented so a DataContext can learn of edits through events instead of keeping a copy of
''' every loaded row for later comparison.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.LabTestPrelogged")>  _
Public Class LabTestPrelogged
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' One instance shared by all objects of this class, with an empty property name; every
	''' SendPropertyChanging call reuses it, so a listener learns that some property of the sender
	''' is about to change, never which one.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
       ''' <summary>
       ''' Identity primary key; a new object holds 0, the Integer default, until insert, when
       ''' AutoSync.OnInsert has the generated value written back into this field.
       ''' </summary>
       Private _LabTestPreloggedID As Integer

	''' <summary>
	''' Key of the parent row in this same table; Nothing means no parent. The LabTestPrelogged
	''' property setter writes this field directly to keep it equal to the parent's key.
	''' </summary>
	Private _ParentLabTestPreloggedID As System.Nullable(Of Integer)

	Private _Sequence As Integer

	Private _Description As String

	Private _Barcode As String

	''' <summary>
	''' Like the other nullable IDs paired with an EntityRef field (_PaddockSectionID,
	''' _EvaluationID, _LocationID, _LocationSoilID, _TestTypeID), this key is rewritten by its
	''' reference setter; the remaining ID fields have no association in this class and are plain
	''' stored values.
	''' </summary>
	Private _LabTestID As System.Nullable(Of Integer)

	Private _PaddockSectionID As System.Nullable(Of Integer)

	Private _EvaluationID As System.Nullable(Of Integer)

	Private _LocationID As System.Nullable(Of Integer)

	Private _LocationSoilID As System.Nullable(Of Integer)

	Private _SampleDate As System.Nullable(Of Date)

	Private _PlantingDate As System.Nullable(Of Date)

	Private _HarvestDate As System.Nullable(Of Date)

	Private _SampleDepthFrom As System.Nullable(Of Decimal)

	Private _SampleDepthTo As System.Nullable(Of Decimal)

	Private _BulkDensity As System.Nullable(Of Decimal)

	Private _TargetYield As System.Nullable(Of Decimal)

	Private _TargetProtein As System.Nullable(Of Decimal)

	Private _PUm1PastPaddockCropID As System.Nullable(Of Integer)

	Private _PUm2PastPaddockCropID As System.Nullable(Of Integer)

	Private _PUm3PastPaddockCropID As System.Nullable(Of Integer)

	Private _PUm1ManureTypeID As System.Nullable(Of Integer)

	Private _PUm1ManureApplicationID As System.Nullable(Of Integer)

	Private _PUm1ManureRate As System.Nullable(Of Decimal)

	Private _PUm2ManureTypeID As System.Nullable(Of Integer)

	Private _PUm2ManureApplicationID As System.Nullable(Of Integer)

	Private _PUm2ManureRate As System.Nullable(Of Decimal)

	Private _PUm3ManureTypeID As System.Nullable(Of Integer)

	Private _PUm3ManureApplicationID As System.Nullable(Of Integer)

	Private _PUm3ManureRate As System.Nullable(Of Decimal)

	Private _PUm4ManureTypeID As System.Nullable(Of Integer)

	Private _PUm4ManureApplicationID As System.Nullable(Of Integer)

	Private _PUm4ManureRate As System.Nullable(Of Decimal)

	Private _UniqueRefLocal As System.Guid

	Private _DateCreated As Date

	Private _DateModified As Date

	''' <summary>
	''' Row version read from the database. The mapping marks it as the version member, so updates
	''' and deletes are checked against the value loaded here, and a row changed elsewhere in the
	''' meantime makes SubmitChanges report a change conflict.
	''' </summary>
	Private _UpdateVer As System.Data.Linq.Binary

	Private _CottonCropTypeID As System.Nullable(Of Integer)

	Private _CottonCompactionFactorID As System.Nullable(Of Integer)

	Private _CottonNAppliedPreplant As System.Nullable(Of Integer)

	Private _LabID As System.Nullable(Of Integer)

	Private _TestTypeID As System.Nullable(Of Integer)

       Private _PurchaseOrderNo As String

       Private _DistrictID As System.Nullable(Of Integer)

       Private _DistrictYieldPotential As System.Nullable(Of Decimal)

       Private _AvgBlockYield As System.Nullable(Of Decimal)

       Private _AdjustedYieldPotential As System.Nullable(Of Decimal)

       Private _NonTestedNitricK As System.Nullable(Of Decimal)

       Private _Sugar_CropClassID As System.Nullable(Of Integer)

       Private _Sugar_PlantTypeID As System.Nullable(Of Integer)

       Private _Sugar_LegumeCropID As System.Nullable(Of Integer)

       Private _LegumeCropHarvested As System.Nullable(Of Boolean)

       Private _Sugar_DryMass_RateID As System.Nullable(Of Integer)

       Private _Irrigation As System.Nullable(Of Boolean)

       Private _IrrigationVolume As System.Nullable(Of Decimal)

       Private _N_Concentration As System.Nullable(Of Decimal)

       Private _N_Estimate As System.Nullable(Of Decimal)

       Private _S_Concentration As System.Nullable(Of Decimal)

       Private _S_Estimate As System.Nullable(Of Decimal)

       Private _K_Concentration As System.Nullable(Of Decimal)

       Private _K_Estimate As System.Nullable(Of Decimal)

       Private _Sugar_MillByProductID As System.Nullable(Of Integer)

       Private _Sugar_MillByProduct_AppRate As System.Nullable(Of Decimal)

       Private _LatitudeGPS As System.Nullable(Of Double)

       Private _LongitudeGPS As System.Nullable(Of Double)

       Private _TargetYieldLow As System.Nullable(Of Decimal)

       Private _TargetYieldHigh As System.Nullable(Of Decimal)

       Private _TargetProteinLow As System.Nullable(Of Decimal)

       Private _TargetProteinHigh As System.Nullable(Of Decimal)

       Private _HarvestIndexAvg As System.Nullable(Of Decimal)

       Private _OverrideNTransferEfficiency As System.Nullable(Of Decimal)

       Private _InCropN As System.Nullable(Of Boolean)

       Private _ZaddocksDays As System.Nullable(Of Integer)

       Private _Cotton_PreviousCrop_FactorID As System.Nullable(Of Integer)

       Private _Cotton_ProductionTypeID As System.Nullable(Of Integer)

       Private _Cotton_SoilStructure_FactorID As System.Nullable(Of Integer)

       Private _Cotton_SoilType_FactorID As System.Nullable(Of Integer)

       Private _ClimateID As System.Nullable(Of Integer)

       Private _SodiumBaseSatPct As System.Nullable(Of Decimal)

       Private _ExchHPct As System.Nullable(Of Decimal)

       Private _CropInfo As String

       Private _PreLogTypeID As System.Nullable(Of Integer)

       Private _LabTestPreloggedIDBatch As System.Nullable(Of Integer)

       Private _Cotton_GreenManure_FactorID As System.Nullable(Of Integer)

	''' <summary>
	''' Storage for the property published as Cotton_BuildUp_Period_P; the field name lacks the _P
	''' suffix that the property carries.
	''' </summary>
	Private _Cotton_BuildUp_Period As System.Nullable(Of Decimal)

       Private _Cotton_BuildUp_Period_K As Nullable(Of Decimal)

       ''' <summary>
       ''' Child rows of this same type whose ParentLabTestPreloggedID equals this row's key; the
       ''' callbacks wired in the constructor keep each child's parent reference in step with
       ''' membership in this set.
       ''' </summary>
       Private _LabTestPreloggeds As EntitySet(Of LabTestPrelogged)

       ''' <summary>
       ''' LabTestPreloggedPaddock, RecommendationSoilMate and LabTestGP rows whose own
       ''' LabTestPreloggedID column matches this row's key; each set has its own attach/detach
       ''' pair.
       ''' </summary>
       Private _LabTestPreloggedPaddocks As EntitySet(Of LabTestPreloggedPaddock)

       Private _RecommendationSoilMates As EntitySet(Of RecommendationSoilMate)

       Private _LabTestGPs As EntitySet(Of LabTestGP)

       ''' <summary>
       ''' References to the rows this one points at. EntityRef is a value type, so
       ''' HasLoadedOrAssignedValue stays False until the context loads it or a setter assigns it,
       ''' and the key setters test exactly that flag before accepting a change.
       ''' </summary>
       Private _LabTest As EntityRef(Of LabTest)

       Private _LabTestPrelogged As EntityRef(Of LabTestPrelogged)

       Private _PaddockSection As EntityRef(Of PaddockSection)

       Private _Evaluation As EntityRef(Of Evaluation)

       Private _Location As EntityRef(Of Location)

       Private _LocationSoil As EntityRef(Of LocationSoil)

       Private _TestType As EntityRef(Of TestType)

	''' <summary>
	''' Creates the four collections with their callbacks and resets the seven references. Every
	''' other field keeps its type default, so Description and Barcode start as Nothing even though
	''' their columns are NOT NULL.
	''' </summary>
	Public Sub New()
		MyBase.New
		' AddressOf binds each callback to this instance, so adding or removing an item through
		' one of these collections also runs the matching attach_ or detach_ method and updates
		' the item's reference to this row.
		Me._LabTestPreloggeds = New EntitySet(Of LabTestPrelogged)(AddressOf Me.attach_LabTestPreloggeds, AddressOf Me.detach_LabTestPreloggeds)
		Me._LabTestPreloggedPaddocks = New EntitySet(Of LabTestPreloggedPaddock)(AddressOf Me.attach_LabTestPreloggedPaddocks, AddressOf Me.detach_LabTestPreloggedPaddocks)
		Me._RecommendationSoilMates = New EntitySet(Of RecommendationSoilMate)(AddressOf Me.attach_RecommendationSoilMates, AddressOf Me.detach_RecommendationSoilMates)
		Me._LabTestGPs = New EntitySet(Of LabTestGP)(AddressOf Me.attach_LabTestGPs, AddressOf Me.detach_LabTestGPs)
		' CType(Nothing, ...) gives the default EntityRef: no entity, nothing loaded or assigned,
		' so each key setter accepts new values until its reference is first loaded or assigned.
		Me._LabTest = CType(Nothing, EntityRef(Of LabTest))
		Me._LabTestPrelogged = CType(Nothing, EntityRef(Of LabTestPrelogged))
		Me._PaddockSection = CType(Nothing, EntityRef(Of PaddockSection))
		Me._Evaluation = CType(Nothing, EntityRef(Of Evaluation))
		Me._Location = CType(Nothing, EntityRef(Of Location))
		Me._LocationSoil = CType(Nothing, EntityRef(Of LocationSoil))
		Me._TestType = CType(Nothing, EntityRef(Of TestType))
	End Sub
	
	''' <summary>
	''' Identity primary key. IsDbGenerated keeps the value out of the INSERT and lets the database
	''' supply it; UpdateCheck.Never keeps it out of conflict checks.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LabTestPreloggedID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property LabTestPreloggedID() As Integer
		Get
			Return Me._LabTestPreloggedID
		End Get
		Set
			' Assigning the value already held raises no events, so a redundant set leaves the
			' change tracker untouched.
			If ((Me._LabTestPreloggedID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._LabTestPreloggedID = value
				Me.SendPropertyChanged("LabTestPreloggedID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Key of the parent row in this same table. The setter makes sure the key and the
	''' LabTestPrelogged reference cannot disagree: once that reference has been loaded or assigned,
	''' only the reference setter may change the key.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ParentLabTestPreloggedID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property ParentLabTestPreloggedID() As System.Nullable(Of Integer)
		Get
			Return Me._ParentLabTestPreloggedID
		End Get
		Set
               If (Me._ParentLabTestPreloggedID.Equals(value) = false) Then
                   ' Example: row.LabTestPrelogged = parent stores the parent's key, say 12; a
                   ' later row.ParentLabTestPreloggedID = 5 throws
                   ' ForeignKeyReferenceAlreadyHasValueException, while = 12 matches the stored
                   ' value, skips this block and does not throw.
                   If Me._LabTestPrelogged.HasLoadedOrAssignedValue Then
                       Throw New ForeignKeyReferenceAlreadyHasValueException
                   End If
                   Me.SendPropertyChanging()
                   Me._ParentLabTestPreloggedID = value
                   Me.SendPropertyChanged("ParentLabTestPreloggedID")
               End If
           End Set
	End Property
	
	''' <summary>
	''' NOT NULL Integer column; a new object starts at 0, and nothing in this class assigns or
	''' renumbers it.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sequence", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property Sequence() As Integer
		Get
			Return Me._Sequence
		End Get
		Set
			If ((Me._Sequence = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Sequence = value
				Me.SendPropertyChanged("Sequence")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The mapping declares the column NOT NULL with CanBeNull False and a limit of 100 characters,
	''' but the setter accepts any string including Nothing; the limits are enforced only when the
	''' row reaches the database.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property Description() As String
		Get
			Return Me._Description
		End Get
		Set
			' String.Equals(a, b) compares ordinally and case-sensitively and accepts Nothing on
			' either side: changing "abc" to "ABC" raises both events, Nothing to Nothing raises
			' none, and Nothing versus an empty string counts as a change.
			If (String.Equals(Me._Description, value) = false) Then
				Me.SendPropertyChanging
				Me._Description = value
				Me.SendPropertyChanged("Description")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Same NOT NULL rule as Description with a 20-character column; the setter neither trims nor
	''' checks length.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Barcode", DbType:="VarChar(20) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property Barcode() As String
		Get
			Return Me._Barcode
		End Get
		Set
			If (String.Equals(Me._Barcode, value) = false) Then
				Me.SendPropertyChanging
				Me._Barcode = value
				Me.SendPropertyChanged("Barcode")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Key of the referenced LabTest row, held in step with the LabTest property; it may be set
	''' directly only while _LabTest has neither been loaded nor assigned.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LabTestID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property LabTestID() As System.Nullable(Of Integer)
		Get
			Return Me._LabTestID
		End Get
		Set
               If (Me._LabTestID.Equals(value) = false) Then
                   If Me._LabTest.HasLoadedOrAssignedValue Then
                       Throw New ForeignKeyReferenceAlreadyHasValueException
                   End If
                   Me.SendPropertyChanging()
                   Me._LabTestID = value
                   Me.SendPropertyChanged("LabTestID")
               End If
           End Set
	End Property
	
	''' <summary>
	''' Same guarded pattern, tied to _PaddockSection. On a row loaded by a DataContext, reading
	''' PaddockSection loads the reference, and from then on this setter throws for any differing
	''' value.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PaddockSectionID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PaddockSectionID() As System.Nullable(Of Integer)
		Get
			Return Me._PaddockSectionID
		End Get
		Set
               If (Me._PaddockSectionID.Equals(value) = false) Then
                   If Me._PaddockSection.HasLoadedOrAssignedValue Then
                       Throw New ForeignKeyReferenceAlreadyHasValueException
                   End If
                   Me.SendPropertyChanging()
                   Me._PaddockSectionID = value
                   Me.SendPropertyChanged("PaddockSectionID")
               End If
           End Set
	End Property
	
	''' <summary>
	''' Guarded like the other keys. Nothing is a valid value meaning no Evaluation, and moving
	''' between Nothing and a number counts as a change because Nullable Equals treats a missing
	''' value as unequal to any present one.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EvaluationID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property EvaluationID() As System.Nullable(Of Integer)
		Get
			Return Me._EvaluationID
		End Get
		Set
               If (Me._EvaluationID.Equals(value) = false) Then
                   If Me._Evaluation.HasLoadedOrAssignedValue Then
                       Throw New ForeignKeyReferenceAlreadyHasValueException
                   End If
                   Me.SendPropertyChanging()
                   Me._EvaluationID = value
                   Me.SendPropertyChanged("EvaluationID")
               End If
           End Set
	End Property
	
	''' <summary>
	''' Location key guarded by _Location; the Location setter writes _LocationID directly, so its
	''' own key update never passes through this check.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LocationID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property LocationID() As System.Nullable(Of Integer)
		Get
			Return Me._LocationID
		End Get
		Set
               If (Me._LocationID.Equals(value) = false) Then
                   If Me._Location.HasLoadedOrAssignedValue Then
                       Throw New ForeignKeyReferenceAlreadyHasValueException
                   End If
                   Me.SendPropertyChanging()
                   Me._LocationID = value
                   Me.SendPropertyChanged("LocationID")
               End If
           End Set
	End Property
	
	''' <summary>
	''' LocationSoil key guarded by _LocationSoil; on a new object, setting it before the reference
	''' is used just stores the number without loading or assigning anything.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LocationSoilID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property LocationSoilID() As System.Nullable(Of Integer)
		Get
			Return Me._LocationSoilID
		End Get
		Set
               If (Me._LocationSoilID.Equals(value) = false) Then
                   If Me._LocationSoil.HasLoadedOrAssignedValue Then
                       Throw New ForeignKeyReferenceAlreadyHasValueException
                   End If
                   Me.SendPropertyChanging()
                   Me._LocationSoilID = value
                   Me.SendPropertyChanged("LocationSoilID")
               End If
           End Set
	End Property
	
	''' <summary>
	''' Nullable Date compared with Equals: two Nothing values are equal, and two dates are equal
	''' when their ticks match, so a value differing only in DateTimeKind raises no events.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SampleDate", DbType:="DateTime", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property SampleDate() As System.Nullable(Of Date)
		Get
			Return Me._SampleDate
		End Get
		Set
			If (Me._SampleDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._SampleDate = value
				Me.SendPropertyChanged("SampleDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PlantingDate", DbType:="DateTime", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PlantingDate() As System.Nullable(Of Date)
		Get
			Return Me._PlantingDate
		End Get
		Set
			If (Me._PlantingDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PlantingDate = value
				Me.SendPropertyChanged("PlantingDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_HarvestDate", DbType:="DateTime", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property HarvestDate() As System.Nullable(Of Date)
		Get
			Return Me._HarvestDate
		End Get
		Set
			If (Me._HarvestDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._HarvestDate = value
				Me.SendPropertyChanged("HarvestDate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Depth columns are Decimal(18,2), two digits after the point and at most sixteen before it;
	''' the setter does no rounding, so precision is reduced only when the value is written to the
	''' column.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SampleDepthFrom", DbType:="Decimal(18,2)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property SampleDepthFrom() As System.Nullable(Of Decimal)
		Get
			Return Me._SampleDepthFrom
		End Get
		Set
			' Decimal equality ignores trailing zeros: with 1.5 stored, assigning 1.50D compares
			' equal, raises nothing, and the stored value keeps its original scale.
			If (Me._SampleDepthFrom.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._SampleDepthFrom = value
				Me.SendPropertyChanged("SampleDepthFrom")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SampleDepthTo", DbType:="Decimal(18,2)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property SampleDepthTo() As System.Nullable(Of Decimal)
		Get
			Return Me._SampleDepthTo
		End Get
		Set
			If (Me._SampleDepthTo.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._SampleDepthTo = value
				Me.SendPropertyChanged("SampleDepthTo")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BulkDensity", DbType:="Decimal(18,2)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property BulkDensity() As System.Nullable(Of Decimal)
		Get
			Return Me._BulkDensity
		End Get
		Set
			If (Me._BulkDensity.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._BulkDensity = value
				Me.SendPropertyChanged("BulkDensity")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Yield and protein targets are plain nullable decimals; this class neither derives them nor
	''' relates them to TargetYieldLow/High or TargetProteinLow/High.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TargetYield", DbType:="Decimal(18,2)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property TargetYield() As System.Nullable(Of Decimal)
		Get
			Return Me._TargetYield
		End Get
		Set
			If (Me._TargetYield.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._TargetYield = value
				Me.SendPropertyChanged("TargetYield")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TargetProtein", DbType:="Decimal(18,2)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property TargetProtein() As System.Nullable(Of Decimal)
		Get
			Return Me._TargetProtein
		End Get
		Set
			If (Me._TargetProtein.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._TargetProtein = value
				Me.SendPropertyChanged("TargetProtein")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The PUm1 to PUm3 crop IDs and the PUm1 to PUm4 manure fields are plain columns: no
	''' association in this class uses them, so their setters have no reference guard and take any
	''' integer or Nothing.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm1PastPaddockCropID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PUm1PastPaddockCropID() As System.Nullable(Of Integer)
		Get
			Return Me._PUm1PastPaddockCropID
		End Get
		Set
			If (Me._PUm1PastPaddockCropID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PUm1PastPaddockCropID = value
				Me.SendPropertyChanged("PUm1PastPaddockCropID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm2PastPaddockCropID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PUm2PastPaddockCropID() As System.Nullable(Of Integer)
		Get
			Return Me._PUm2PastPaddockCropID
		End Get
		Set
			If (Me._PUm2PastPaddockCropID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PUm2PastPaddockCropID = value
				Me.SendPropertyChanged("PUm2PastPaddockCropID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm3PastPaddockCropID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PUm3PastPaddockCropID() As System.Nullable(Of Integer)
		Get
			Return Me._PUm3PastPaddockCropID
		End Get
		Set
			If (Me._PUm3PastPaddockCropID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PUm3PastPaddockCropID = value
				Me.SendPropertyChanged("PUm3PastPaddockCropID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Each numbered manure group has three columns (type, application, rate) that are stored
	''' independently; nothing here requires them to be set together or all left empty.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm1ManureTypeID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PUm1ManureTypeID() As System.Nullable(Of Integer)
		Get
			Return Me._PUm1ManureTypeID
		End Get
		Set
			If (Me._PUm1ManureTypeID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PUm1ManureTypeID = value
				Me.SendPropertyChanged("PUm1ManureTypeID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm1ManureApplicationID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PUm1ManureApplicationID() As System.Nullable(Of Integer)
		Get
			Return Me._PUm1ManureApplicationID
		End Get
		Set
			If (Me._PUm1ManureApplicationID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PUm1ManureApplicationID = value
				Me.SendPropertyChanged("PUm1ManureApplicationID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm1ManureRate", DbType:="Decimal(18,2)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PUm1ManureRate() As System.Nullable(Of Decimal)
		Get
			Return Me._PUm1ManureRate
		End Get
		Set
			If (Me._PUm1ManureRate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PUm1ManureRate = value
				Me.SendPropertyChanged("PUm1ManureRate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm2ManureTypeID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PUm2ManureTypeID() As System.Nullable(Of Integer)
		Get
			Return Me._PUm2ManureTypeID
		End Get
		Set
			If (Me._PUm2ManureTypeID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PUm2ManureTypeID = value
				Me.SendPropertyChanged("PUm2ManureTypeID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm2ManureApplicationID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PUm2ManureApplicationID() As System.Nullable(Of Integer)
		Get
			Return Me._PUm2ManureApplicationID
		End Get
		Set
			If (Me._PUm2ManureApplicationID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PUm2ManureApplicationID = value
				Me.SendPropertyChanged("PUm2ManureApplicationID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm2ManureRate", DbType:="Decimal(18,2)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PUm2ManureRate() As System.Nullable(Of Decimal)
		Get
			Return Me._PUm2ManureRate
		End Get
		Set
			If (Me._PUm2ManureRate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PUm2ManureRate = value
				Me.SendPropertyChanged("PUm2ManureRate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm3ManureTypeID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PUm3ManureTypeID() As System.Nullable(Of Integer)
		Get
			Return Me._PUm3ManureTypeID
		End Get
		Set
			If (Me._PUm3ManureTypeID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PUm3ManureTypeID = value
				Me.SendPropertyChanged("PUm3ManureTypeID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm3ManureApplicationID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PUm3ManureApplicationID() As System.Nullable(Of Integer)
		Get
			Return Me._PUm3ManureApplicationID
		End Get
		Set
			If (Me._PUm3ManureApplicationID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PUm3ManureApplicationID = value
				Me.SendPropertyChanged("PUm3ManureApplicationID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm3ManureRate", DbType:="Decimal(18,2)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PUm3ManureRate() As System.Nullable(Of Decimal)
		Get
			Return Me._PUm3ManureRate
		End Get
		Set
			If (Me._PUm3ManureRate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PUm3ManureRate = value
				Me.SendPropertyChanged("PUm3ManureRate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The fourth group has manure columns only, with no matching PastPaddockCropID column, and
	''' follows the same independent pattern.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm4ManureTypeID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PUm4ManureTypeID() As System.Nullable(Of Integer)
		Get
			Return Me._PUm4ManureTypeID
		End Get
		Set
			If (Me._PUm4ManureTypeID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PUm4ManureTypeID = value
				Me.SendPropertyChanged("PUm4ManureTypeID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm4ManureApplicationID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PUm4ManureApplicationID() As System.Nullable(Of Integer)
		Get
			Return Me._PUm4ManureApplicationID
		End Get
		Set
			If (Me._PUm4ManureApplicationID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PUm4ManureApplicationID = value
				Me.SendPropertyChanged("PUm4ManureApplicationID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm4ManureRate", DbType:="Decimal(18,2)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PUm4ManureRate() As System.Nullable(Of Decimal)
		Get
			Return Me._PUm4ManureRate
		End Get
		Set
			If (Me._PUm4ManureRate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PUm4ManureRate = value
				Me.SendPropertyChanged("PUm4ManureRate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Unique identifier column declared NOT NULL and kept out of conflict checks; nothing in this
	''' class generates it, so callers supply the value before insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UniqueRefLocal", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UniqueRefLocal() As System.Guid
		Get
			Return Me._UniqueRefLocal
		End Get
		Set
			' Guid equality compares every byte, so only a different identifier raises events.
			If ((Me._UniqueRefLocal = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._UniqueRefLocal = value
				Me.SendPropertyChanged("UniqueRefLocal")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The setter only records the value; neither this date nor DateModified is stamped on insert
	''' or update here. An unset Date holds its type default, which lies below the lowest value SQL
	''' Server's datetime type accepts, so inserting a row without it fails.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateCreated", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property DateCreated() As Date
		Get
			Return Me._DateCreated
		End Get
		Set
			If ((Me._DateCreated = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._DateCreated = value
				Me.SendPropertyChanged("DateCreated")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Holds whatever callers assign; with UpdateCheck.Never it plays no part in conflict
	''' detection, which relies on UpdateVer.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateModified", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property DateModified() As Date
		Get
			Return Me._DateModified
		End Get
		Set
			If ((Me._DateModified = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._DateModified = value
				Me.SendPropertyChanged("DateModified")
			End If
		End Set
	End Property
	
	''' <summary>
	''' AutoSync.Always has the DataContext read the new row version back after each insert and
	''' update; being IsDbGenerated, the value held here is never written to the column.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UpdateVer() As System.Data.Linq.Binary
		Get
			Return Me._UpdateVer
		End Get
		Set
			' Object.Equals returns True when both are Nothing and otherwise defers to
			' Binary.Equals, which compares the bytes, so reassigning an identical version is
			' silent.
			If (Object.Equals(Me._UpdateVer, value) = false) Then
				Me.SendPropertyChanging
				Me._UpdateVer = value
				Me.SendPropertyChanged("UpdateVer")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Cotton crop type and compaction factor IDs are plain nullable Int columns with no
	''' association in this class.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CottonCropTypeID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property CottonCropTypeID() As System.Nullable(Of Integer)
		Get
			Return Me._CottonCropTypeID
		End Get
		Set
			If (Me._CottonCropTypeID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CottonCropTypeID = value
				Me.SendPropertyChanged("CottonCropTypeID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CottonCompactionFactorID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property CottonCompactionFactorID() As System.Nullable(Of Integer)
		Get
			Return Me._CottonCompactionFactorID
		End Get
		Set
			If (Me._CottonCompactionFactorID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CottonCompactionFactorID = value
				Me.SendPropertyChanged("CottonCompactionFactorID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Typed Integer, unlike the decimal quantity columns, so fractional values cannot be stored
	''' here.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CottonNAppliedPreplant", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property CottonNAppliedPreplant() As System.Nullable(Of Integer)
		Get
			Return Me._CottonNAppliedPreplant
		End Get
		Set
			If (Me._CottonNAppliedPreplant.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CottonNAppliedPreplant = value
				Me.SendPropertyChanged("CottonNAppliedPreplant")
			End If
		End Set
	End Property
	
	''' <summary>
	''' LabID has no association in this class, so unlike TestTypeID it is never rewritten by a
	''' reference setter and has no guard.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LabID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property LabID() As System.Nullable(Of Integer)
		Get
			Return Me._LabID
		End Get
		Set
			If (Me._LabID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._LabID = value
				Me.SendPropertyChanged("LabID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' TestType key guarded by _TestType; once a TestType is assigned, only the TestType property
	''' setter changes it.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TestTypeID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property TestTypeID() As System.Nullable(Of Integer)
		Get
			Return Me._TestTypeID
		End Get
		Set
               If (Me._TestTypeID.Equals(value) = false) Then
                   If Me._TestType.HasLoadedOrAssignedValue Then
                       Throw New ForeignKeyReferenceAlreadyHasValueException
                   End If
                   Me.SendPropertyChanging()
                   Me._TestTypeID = value
                   Me.SendPropertyChanged("TestTypeID")
               End If
           End Set
	End Property
	
	''' <summary>
	''' Optional text: nullable VarChar(20), so Nothing is stored as NULL, unlike Barcode.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PurchaseOrderNo", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PurchaseOrderNo() As String
		Get
			Return Me._PurchaseOrderNo
		End Get
		Set
			If (String.Equals(Me._PurchaseOrderNo, value) = false) Then
				Me.SendPropertyChanging
				Me._PurchaseOrderNo = value
				Me.SendPropertyChanged("PurchaseOrderNo")
			End If
		End Set
	End Property
	
       ''' <summary>
       ''' From here through NonTestedNitricK and the Sugar group, the attributes omit UpdateCheck,
       ''' so these columns take the mapping's default update-check setting instead of Never.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DistrictID", DbType:="Int")> _
       Public Property DistrictID() As System.Nullable(Of Integer)
           Get
               Return Me._DistrictID
           End Get
           Set(ByVal value As System.Nullable(Of Integer))
               If (Me._DistrictID.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._DistrictID = value
                   Me.SendPropertyChanged("DistrictID")
               End If
           End Set
       End Property

       ''' <summary>
       ''' District yield potential, average block yield and adjusted yield potential are stored as
       ''' given; none is computed from the others in this class.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DistrictYieldPotential", DbType:="Decimal(18,2)")> _
       Public Property DistrictYieldPotential() As System.Nullable(Of Decimal)
           Get
               Return Me._DistrictYieldPotential
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._DistrictYieldPotential.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._DistrictYieldPotential = value
                   Me.SendPropertyChanged("DistrictYieldPotential")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AvgBlockYield", DbType:="Decimal(18,2)")> _
       Public Property AvgBlockYield() As System.Nullable(Of Decimal)
           Get
               Return Me._AvgBlockYield
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._AvgBlockYield.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._AvgBlockYield = value
                   Me.SendPropertyChanged("AvgBlockYield")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AdjustedYieldPotential", DbType:="Decimal(18,2)")> _
       Public Property AdjustedYieldPotential() As System.Nullable(Of Decimal)
           Get
               Return Me._AdjustedYieldPotential
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._AdjustedYieldPotential.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._AdjustedYieldPotential = value
                   Me.SendPropertyChanged("AdjustedYieldPotential")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NonTestedNitricK", DbType:="Decimal(18,2)")> _
       Public Property NonTestedNitricK() As System.Nullable(Of Decimal)
           Get
               Return Me._NonTestedNitricK
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._NonTestedNitricK.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._NonTestedNitricK = value
                   Me.SendPropertyChanged("NonTestedNitricK")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Sugar_ IDs are plain nullable Int columns with no association in this class and no guard
       ''' in their setters.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sugar_CropClassID", DbType:="Int")> _
       Public Property Sugar_CropClassID() As System.Nullable(Of Integer)
           Get
               Return Me._Sugar_CropClassID
           End Get
           Set(ByVal value As System.Nullable(Of Integer))
               If (Me._Sugar_CropClassID.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._Sugar_CropClassID = value
                   Me.SendPropertyChanged("Sugar_CropClassID")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sugar_PlantTypeID", DbType:="Int")> _
       Public Property Sugar_PlantTypeID() As System.Nullable(Of Integer)
           Get
               Return Me._Sugar_PlantTypeID
           End Get
           Set(ByVal value As System.Nullable(Of Integer))
               If (Me._Sugar_PlantTypeID.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._Sugar_PlantTypeID = value
                   Me.SendPropertyChanged("Sugar_PlantTypeID")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sugar_LegumeCropID", DbType:="Int")> _
       Public Property Sugar_LegumeCropID() As System.Nullable(Of Integer)
           Get
               Return Me._Sugar_LegumeCropID
           End Get
           Set(ByVal value As System.Nullable(Of Integer))
               If (Me._Sugar_LegumeCropID.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._Sugar_LegumeCropID = value
                   Me.SendPropertyChanged("Sugar_LegumeCropID")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Nullable Bit: True, False and Nothing are three distinct states, and moving between False
       ''' and Nothing counts as a change.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LegumeCropHarvested", DbType:="Bit")> _
       Public Property LegumeCropHarvested() As System.Nullable(Of Boolean)
           Get
               Return Me._LegumeCropHarvested
           End Get
           Set(ByVal value As System.Nullable(Of Boolean))
               If (Me._LegumeCropHarvested.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._LegumeCropHarvested = value
                   Me.SendPropertyChanged("LegumeCropHarvested")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sugar_DryMass_RateID", DbType:="Int")> _
       Public Property Sugar_DryMass_RateID() As System.Nullable(Of Integer)
           Get
               Return Me._Sugar_DryMass_RateID
           End Get
           Set(ByVal value As System.Nullable(Of Integer))
               If (Me._Sugar_DryMass_RateID.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._Sugar_DryMass_RateID = value
                   Me.SendPropertyChanged("Sugar_DryMass_RateID")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Irrigation and IrrigationVolume are stored independently; a volume can be held while
       ''' Irrigation is False or Nothing.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Irrigation", DbType:="Bit")> _
       Public Property Irrigation() As System.Nullable(Of Boolean)
           Get
               Return Me._Irrigation
           End Get
           Set(ByVal value As System.Nullable(Of Boolean))
               If (Me._Irrigation.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._Irrigation = value
                   Me.SendPropertyChanged("Irrigation")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IrrigationVolume", DbType:="Decimal(18,2)")> _
       Public Property IrrigationVolume() As System.Nullable(Of Decimal)
           Get
               Return Me._IrrigationVolume
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._IrrigationVolume.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._IrrigationVolume = value
                   Me.SendPropertyChanged("IrrigationVolume")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Each nutrient has a concentration column and an estimate column; this class stores both
       ''' as given and derives neither from the other.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_N_Concentration", DbType:="Decimal(18,2)")> _
       Public Property N_Concentration() As System.Nullable(Of Decimal)
           Get
               Return Me._N_Concentration
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._N_Concentration.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._N_Concentration = value
                   Me.SendPropertyChanged("N_Concentration")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_N_Estimate", DbType:="Decimal(18,2)")> _
       Public Property N_Estimate() As System.Nullable(Of Decimal)
           Get
               Return Me._N_Estimate
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._N_Estimate.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._N_Estimate = value
                   Me.SendPropertyChanged("N_Estimate")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_S_Concentration", DbType:="Decimal(18,2)")> _
       Public Property S_Concentration() As System.Nullable(Of Decimal)
           Get
               Return Me._S_Concentration
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._S_Concentration.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._S_Concentration = value
                   Me.SendPropertyChanged("S_Concentration")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_S_Estimate", DbType:="Decimal(18,2)")> _
       Public Property S_Estimate() As System.Nullable(Of Decimal)
           Get
               Return Me._S_Estimate
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._S_Estimate.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._S_Estimate = value
                   Me.SendPropertyChanged("S_Estimate")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_K_Concentration", DbType:="Decimal(18,2)")> _
       Public Property K_Concentration() As System.Nullable(Of Decimal)
           Get
               Return Me._K_Concentration
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._K_Concentration.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._K_Concentration = value
                   Me.SendPropertyChanged("K_Concentration")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_K_Estimate", DbType:="Decimal(18,2)")> _
       Public Property K_Estimate() As System.Nullable(Of Decimal)
           Get
               Return Me._K_Estimate
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._K_Estimate.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._K_Estimate = value
                   Me.SendPropertyChanged("K_Estimate")
               End If
           End Set
       End Property

       ''' <summary>
       ''' By-product ID and its application rate are separate nullable columns; nothing here links
       ''' a rate to a chosen ID.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sugar_MillByProductID", DbType:="Int")> _
       Public Property Sugar_MillByProductID() As System.Nullable(Of Integer)
           Get
               Return Me._Sugar_MillByProductID
           End Get
           Set(ByVal value As System.Nullable(Of Integer))
               If (Me._Sugar_MillByProductID.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._Sugar_MillByProductID = value
                   Me.SendPropertyChanged("Sugar_MillByProductID")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sugar_MillByProduct_AppRate", DbType:="Decimal(18,2)")> _
       Public Property Sugar_MillByProduct_AppRate() As System.Nullable(Of Decimal)
           Get
               Return Me._Sugar_MillByProduct_AppRate
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._Sugar_MillByProduct_AppRate.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._Sugar_MillByProduct_AppRate = value
                   Me.SendPropertyChanged("Sugar_MillByProduct_AppRate")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Float columns mapped to Double. Nullable(Of Double).Equals defers to Double.Equals, which
       ''' treats NaN as equal to NaN, so reassigning NaN raises no events.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LatitudeGPS", DbType:="Float", UpdateCheck:=UpdateCheck.Never)> _
       Public Property LatitudeGPS() As System.Nullable(Of Double)
           Get
               Return Me._LatitudeGPS
           End Get
           Set(ByVal value As System.Nullable(Of Double))
               If (Me._LatitudeGPS.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._LatitudeGPS = value
                   Me.SendPropertyChanged("LatitudeGPS")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LongitudeGPS", DbType:="Float", UpdateCheck:=UpdateCheck.Never)> _
       Public Property LongitudeGPS() As System.Nullable(Of Double)
           Get
               Return Me._LongitudeGPS
           End Get
           Set(ByVal value As System.Nullable(Of Double))
               If (Me._LongitudeGPS.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._LongitudeGPS = value
                   Me.SendPropertyChanged("LongitudeGPS")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Low and high bounds are separate nullable columns, stored independently of each other and
       ''' of TargetYield.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TargetYieldLow", DbType:="Decimal(18,2)", UpdateCheck:=UpdateCheck.Never)> _
       Public Property TargetYieldLow() As System.Nullable(Of Decimal)
           Get
               Return Me._TargetYieldLow
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._TargetYieldLow.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._TargetYieldLow = value
                   Me.SendPropertyChanged("TargetYieldLow")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TargetYieldHigh", DbType:="Decimal(18,2)", UpdateCheck:=UpdateCheck.Never)> _
       Public Property TargetYieldHigh() As System.Nullable(Of Decimal)
           Get
               Return Me._TargetYieldHigh
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._TargetYieldHigh.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._TargetYieldHigh = value
                   Me.SendPropertyChanged("TargetYieldHigh")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TargetProteinLow", DbType:="Decimal(18,2)", UpdateCheck:=UpdateCheck.Never)> _
       Public Property TargetProteinLow() As System.Nullable(Of Decimal)
           Get
               Return Me._TargetProteinLow
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._TargetProteinLow.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._TargetProteinLow = value
                   Me.SendPropertyChanged("TargetProteinLow")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TargetProteinHigh", DbType:="Decimal(18,2)", UpdateCheck:=UpdateCheck.Never)> _
       Public Property TargetProteinHigh() As System.Nullable(Of Decimal)
           Get
               Return Me._TargetProteinHigh
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._TargetProteinHigh.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._TargetProteinHigh = value
                   Me.SendPropertyChanged("TargetProteinHigh")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_HarvestIndexAvg", DbType:="Decimal(18,2)", UpdateCheck:=UpdateCheck.Never)> _
       Public Property HarvestIndexAvg() As System.Nullable(Of Decimal)
           Get
               Return Me._HarvestIndexAvg
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._HarvestIndexAvg.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._HarvestIndexAvg = value
                   Me.SendPropertyChanged("HarvestIndexAvg")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Nothing means no override is stored; this class substitutes no default value.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OverrideNTransferEfficiency", DbType:="Decimal(18,2)", UpdateCheck:=UpdateCheck.Never)> _
       Public Property OverrideNTransferEfficiency() As System.Nullable(Of Decimal)
           Get
               Return Me._OverrideNTransferEfficiency
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._OverrideNTransferEfficiency.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._OverrideNTransferEfficiency = value
                   Me.SendPropertyChanged("OverrideNTransferEfficiency")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_InCropN", DbType:="Bit", UpdateCheck:=UpdateCheck.Never)> _
       Public Property InCropN() As System.Nullable(Of Boolean)
           Get
               Return Me._InCropN
           End Get
           Set(ByVal value As System.Nullable(Of Boolean))
               If (Me._InCropN.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._InCropN = value
                   Me.SendPropertyChanged("InCropN")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Nullable day count; the setter accepts any Integer, negative values included.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ZaddocksDays", DbType:="Int", UpdateCheck:=UpdateCheck.Never)> _
       Public Property ZaddocksDays() As System.Nullable(Of Integer)
           Get
               Return Me._ZaddocksDays
           End Get
           Set(ByVal value As System.Nullable(Of Integer))
               If (Me._ZaddocksDays.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._ZaddocksDays = value
                   Me.SendPropertyChanged("ZaddocksDays")
               End If
           End Set
       End Property

       ''' <summary>
       ''' The Cotton_ factor and production-type IDs, ClimateID, SodiumBaseSatPct and ExchHPct also
       ''' omit UpdateCheck, like the district group.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Cotton_PreviousCrop_FactorID", DbType:="Int")> _
       Public Property Cotton_PreviousCrop_FactorID() As System.Nullable(Of Integer)
           Get
               Return Me._Cotton_PreviousCrop_FactorID
           End Get
           Set(ByVal value As System.Nullable(Of Integer))
               If (Me._Cotton_PreviousCrop_FactorID.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._Cotton_PreviousCrop_FactorID = value
                   Me.SendPropertyChanged("Cotton_PreviousCrop_FactorID")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Cotton_ProductionTypeID", DbType:="Int")> _
       Public Property Cotton_ProductionTypeID() As System.Nullable(Of Integer)
           Get
               Return Me._Cotton_ProductionTypeID
           End Get
           Set(ByVal value As System.Nullable(Of Integer))
               If (Me._Cotton_ProductionTypeID.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._Cotton_ProductionTypeID = value
                   Me.SendPropertyChanged("Cotton_ProductionTypeID")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Cotton_SoilStructure_FactorID", DbType:="Int")> _
       Public Property Cotton_SoilStructure_FactorID() As System.Nullable(Of Integer)
           Get
               Return Me._Cotton_SoilStructure_FactorID
           End Get
           Set(ByVal value As System.Nullable(Of Integer))
               If (Me._Cotton_SoilStructure_FactorID.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._Cotton_SoilStructure_FactorID = value
                   Me.SendPropertyChanged("Cotton_SoilStructure_FactorID")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Cotton_SoilType_FactorID", DbType:="Int")> _
       Public Property Cotton_SoilType_FactorID() As System.Nullable(Of Integer)
           Get
               Return Me._Cotton_SoilType_FactorID
           End Get
           Set(ByVal value As System.Nullable(Of Integer))
               If (Me._Cotton_SoilType_FactorID.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._Cotton_SoilType_FactorID = value
                   Me.SendPropertyChanged("Cotton_SoilType_FactorID")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ClimateID", DbType:="Int")> _
       Public Property ClimateID() As System.Nullable(Of Integer)
           Get
               Return Me._ClimateID
           End Get
           Set(ByVal value As System.Nullable(Of Integer))
               If (Me._ClimateID.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._ClimateID = value
                   Me.SendPropertyChanged("ClimateID")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SodiumBaseSatPct", DbType:="Decimal(18,2)")> _
       Public Property SodiumBaseSatPct() As System.Nullable(Of Decimal)
           Get
               Return Me._SodiumBaseSatPct
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._SodiumBaseSatPct.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._SodiumBaseSatPct = value
                   Me.SendPropertyChanged("SodiumBaseSatPct")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ExchHPct", DbType:="Decimal(18,2)")> _
       Public Property ExchHPct() As System.Nullable(Of Decimal)
           Get
               Return Me._ExchHPct
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._ExchHPct.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._ExchHPct = value
                   Me.SendPropertyChanged("ExchHPct")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Nullable free text up to 500 characters, compared ordinally like the other strings.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CropInfo", DbType:="Varchar(500)")> _
       Public Property CropInfo() As String
           Get
               Return Me._CropInfo
           End Get
           Set(ByVal value As String)
               If (String.Equals(Me._CropInfo, value) = False) Then
                   Me.SendPropertyChanging()
                   Me._CropInfo = value
                   Me.SendPropertyChanged("CropInfo")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PreLogTypeID", DbType:="Int")> _
        Public Property PreLogTypeID() As System.Nullable(Of Integer)
           Get
               Return Me._PreLogTypeID
           End Get
           Set(ByVal value As System.Nullable(Of Integer))
               If (Me._PreLogTypeID.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._PreLogTypeID = value
                   Me.SendPropertyChanged("PreLogTypeID")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Plain nullable int with no association in this class, unlike ParentLabTestPreloggedID;
       ''' setting it links no objects in memory.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LabTestPreloggedIDBatch", DbType:="int")> _
       Public Property LabTestPreloggedIDBatch() As System.Nullable(Of Integer)
           Get
               Return Me._LabTestPreloggedIDBatch
           End Get
           Set(ByVal value As System.Nullable(Of Integer))
               If (Me._LabTestPreloggedIDBatch.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._LabTestPreloggedIDBatch = value
                   Me.SendPropertyChanged("LabTestPreloggedIDBatch")
               End If
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Cotton_GreenManure_FactorID", DbType:="int")> _
       Public Property Cotton_GreenManure_FactorID() As System.Nullable(Of Integer)
           Get
               Return Me._Cotton_GreenManure_FactorID
           End Get
           Set(ByVal value As System.Nullable(Of Integer))
               If (Me._Cotton_GreenManure_FactorID.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._Cotton_GreenManure_FactorID = value
                   Me.SendPropertyChanged("Cotton_GreenManure_FactorID")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Exposed as Cotton_BuildUp_Period_P but stored in _Cotton_BuildUp_Period. Notifications
       ''' use the property name, so bindings must listen for Cotton_BuildUp_Period_P.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Cotton_BuildUp_Period", DbType:="Decimal(18,2)")> _
        Public Property Cotton_BuildUp_Period_P() As System.Nullable(Of Decimal)
           Get
               Return Me._Cotton_BuildUp_Period
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._Cotton_BuildUp_Period.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._Cotton_BuildUp_Period = value
                   Me.SendPropertyChanged("Cotton_BuildUp_Period_P")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Companion to Cotton_BuildUp_Period_P, with matching field and property names.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Cotton_BuildUp_Period_K", DbType:="Decimal(18,2)")>
       Public Property Cotton_BuildUp_Period_K() As System.Nullable(Of Decimal)
           Get
               Return Me._Cotton_BuildUp_Period_K
           End Get
           Set(ByVal value As System.Nullable(Of Decimal))
               If (Me._Cotton_BuildUp_Period_K.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._Cotton_BuildUp_Period_K = value
                   Me.SendPropertyChanged("Cotton_BuildUp_Period_K")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Children of this row within the same table. This association shares its Name with the
       ''' LabTestPrelogged property, which makes the two the ends of one relationship, from this
       ''' row's LabTestPreloggedID to each child's ParentLabTestPreloggedID.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="LabTestPrelogged_LabTestPrelogged", Storage:="_LabTestPreloggeds", ThisKey:="LabTestPreloggedID", OtherKey:="ParentLabTestPreloggedID")> _
       Public Property LabTestPreloggeds() As EntitySet(Of LabTestPrelogged)
           Get
               Return Me._LabTestPreloggeds
           End Get
           Set(ByVal value As EntitySet(Of LabTestPrelogged))
               ' The setter never replaces the EntitySet held in the field; it calls Assign on it,
               ' so the callbacks wired in the constructor stay in force.
               Me._LabTestPreloggeds.Assign(value)
           End Set
       End Property

       ''' <summary>
       ''' LabTestPreloggedPaddock rows whose LabTestPreloggedID matches this key; the set's
       ''' callbacks set or clear each row's LabTestPrelogged reference.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="LabTestPrelogged_LabTestPreloggedPaddock", Storage:="_LabTestPreloggedPaddocks", ThisKey:="LabTestPreloggedID", OtherKey:="LabTestPreloggedID")> _
       Public Property LabTestPreloggedPaddocks() As EntitySet(Of LabTestPreloggedPaddock)
           Get
               Return Me._LabTestPreloggedPaddocks
           End Get
           Set(ByVal value As EntitySet(Of LabTestPreloggedPaddock))
               Me._LabTestPreloggedPaddocks.Assign(value)
           End Set
       End Property

       ''' <summary>
       ''' Same one-to-many shape for RecommendationSoilMate rows here and for LabTestGP rows below,
       ''' each keyed on LabTestPreloggedID.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="LabTestPrelogged_RecommendationSoilMate", Storage:="_RecommendationSoilMates", ThisKey:="LabTestPreloggedID", OtherKey:="LabTestPreloggedID")> _
       Public Property RecommendationSoilMates() As EntitySet(Of RecommendationSoilMate)
           Get
               Return Me._RecommendationSoilMates
           End Get
           Set(ByVal value As EntitySet(Of RecommendationSoilMate))
               Me._RecommendationSoilMates.Assign(value)
           End Set
       End Property

       <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="LabTestPrelogged_LabTestGP", Storage:="_LabTestGPs", ThisKey:="LabTestPreloggedID", OtherKey:="LabTestPreloggedID")> _
       Public Property LabTestGPs() As EntitySet(Of LabTestGP)
           Get
               Return Me._LabTestGPs
           End Get
           Set(ByVal value As EntitySet(Of LabTestGP))
               Me._LabTestGPs.Assign(value)
           End Set
       End Property

       ''' <summary>
       ''' Reference side of the LabTest key. The setter moves this row from the old LabTest's
       ''' LabTestPreloggeds to the new one's and rewrites _LabTestID, so key, reference and
       ''' collection agree when it returns.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="LabTest_LabTestPrelogged", Storage:="_LabTest", ThisKey:="LabTestID", OtherKey:="LabTestID", IsForeignKey:=True)> _
       Public Property LabTest() As LabTest
           Get
               Return Me._LabTest.Entity
           End Get
           Set(ByVal value As LabTest)
               Dim previousValue As LabTest = Me._LabTest.Entity
               ' Runs when the entity differs, or when the reference was never loaded or assigned:
               ' on a new object with LabTestID set to 7, LabTest = Nothing still runs, marks the
               ' reference assigned and clears the key to Nothing.
               If ((Object.Equals(previousValue, value) = False) _
                           OrElse (Me._LabTest.HasLoadedOrAssignedValue = False)) Then
                   Me.SendPropertyChanging()
                   ' The reference is cleared before the old LabTest's collection is told, so a
                   ' callback that reads or reassigns this property during Remove finds it already
                   ' empty, and the equality test above stops a repeat.
                   If (Not (previousValue) Is Nothing) Then
                       Me._LabTest.Entity = Nothing
                       previousValue.LabTestPreloggeds.Remove(Me)
                   End If
                   ' Assigning the entity marks the reference as assigned, after which the
                   ' LabTestID setter throws for any differing value.
                   Me._LabTest.Entity = value
                   If (Not (value) Is Nothing) Then
                       value.LabTestPreloggeds.Add(Me)
                       ' Written to the field, not through LabTestID, because that setter would
                       ' throw now that the reference is assigned; it copies whatever key value
                       ' holds at this moment.
                       Me._LabTestID = value.LabTestID
                   Else
                       ' With no LabTest the key becomes Nothing as well.
                       Me._LabTestID = CType(Nothing, Nullable(Of Integer))
                   End If
                   ' Both events carry the reference name; no separate LabTestID notification is
                   ' raised even though the key field changed.
                   Me.SendPropertyChanged("LabTest")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Parent row in the same table. Traced with the callbacks below: child.LabTestPrelogged = p
       ''' stores p, then p.LabTestPreloggeds.Add(child) runs attach_LabTestPreloggeds, which sets
       ''' child.LabTestPrelogged = p again; that nested call finds p already assigned and returns,
       ''' and the outer call then copies p's key.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="LabTestPrelogged_LabTestPrelogged", Storage:="_LabTestPrelogged", ThisKey:="ParentLabTestPreloggedID", OtherKey:="LabTestPreloggedID", IsForeignKey:=True)>
       Public Property LabTestPrelogged() As LabTestPrelogged
           Get
               Return Me._LabTestPrelogged.Entity
           End Get
           Set(ByVal value As LabTestPrelogged)
               Dim previousValue As LabTestPrelogged = Me._LabTestPrelogged.Entity
               If ((Object.Equals(previousValue, value) = False) _
                           OrElse (Me._LabTestPrelogged.HasLoadedOrAssignedValue = False)) Then
                   Me.SendPropertyChanging()
                   If (Not (previousValue) Is Nothing) Then
                       Me._LabTestPrelogged.Entity = Nothing
                       ' Remove runs the old parent's detach_LabTestPreloggeds, which sets this
                       ' property to Nothing; since the entity was cleared just above and the
                       ' reference counts as assigned, that nested call does nothing.
                       previousValue.LabTestPreloggeds.Remove(Me)
                   End If
                   Me._LabTestPrelogged.Entity = value
                   If (Not (value) Is Nothing) Then
                       value.LabTestPreloggeds.Add(Me)
                       ' Written to the field because the ParentLabTestPreloggedID setter would
                       ' throw once the reference is assigned; a parent that has not been inserted
                       ' still has key 0 at this point.
                       Me._ParentLabTestPreloggedID = value.LabTestPreloggedID
                   Else
                       Me._ParentLabTestPreloggedID = CType(Nothing, Nullable(Of Integer))
                   End If
                   Me.SendPropertyChanged("LabTestPrelogged")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Same reference pattern for PaddockSection: leave the old section's LabTestPreloggeds,
       ''' join the new one's, and copy its key, with Nothing giving a Nothing key.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="PaddockSection_LabTestPrelogged", Storage:="_PaddockSection", ThisKey:="PaddockSectionID", OtherKey:="PaddockSectionID", IsForeignKey:=True)> _
       Public Property PaddockSection() As PaddockSection
           Get
               Return Me._PaddockSection.Entity
           End Get
           Set(ByVal value As PaddockSection)
               Dim previousValue As PaddockSection = Me._PaddockSection.Entity
               If ((Object.Equals(previousValue, value) = False) _
                           OrElse (Me._PaddockSection.HasLoadedOrAssignedValue = False)) Then
                   Me.SendPropertyChanging()
                   If (Not (previousValue) Is Nothing) Then
                       Me._PaddockSection.Entity = Nothing
                       previousValue.LabTestPreloggeds.Remove(Me)
                   End If
                   Me._PaddockSection.Entity = value
                   If (Not (value) Is Nothing) Then
                       value.LabTestPreloggeds.Add(Me)
                       Me._PaddockSectionID = value.PaddockSectionID
                   Else
                       Me._PaddockSectionID = CType(Nothing, Nullable(Of Integer))
                   End If
                   Me.SendPropertyChanged("PaddockSection")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Same pattern for Evaluation; after this setter has run, EvaluationID can only be changed
       ''' through it.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Evaluation_LabTestPrelogged", Storage:="_Evaluation", ThisKey:="EvaluationID", OtherKey:="EvaluationID", IsForeignKey:=True)> _
       Public Property Evaluation() As Evaluation
           Get
               Return Me._Evaluation.Entity
           End Get
           Set(ByVal value As Evaluation)
               Dim previousValue As Evaluation = Me._Evaluation.Entity
               If ((Object.Equals(previousValue, value) = False) _
                           OrElse (Me._Evaluation.HasLoadedOrAssignedValue = False)) Then
                   Me.SendPropertyChanging()
                   If (Not (previousValue) Is Nothing) Then
                       Me._Evaluation.Entity = Nothing
                       previousValue.LabTestPreloggeds.Remove(Me)
                   End If
                   Me._Evaluation.Entity = value
                   If (Not (value) Is Nothing) Then
                       value.LabTestPreloggeds.Add(Me)
                       Me._EvaluationID = value.EvaluationID
                   Else
                       Me._EvaluationID = CType(Nothing, Nullable(Of Integer))
                   End If
                   Me.SendPropertyChanged("Evaluation")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Same pattern for Location, keeping _LocationID equal to the assigned Location's key.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Location_LabTestPrelogged", Storage:="_Location", ThisKey:="LocationID", OtherKey:="LocationID", IsForeignKey:=True)> _
       Public Property Location() As Location
           Get
               Return Me._Location.Entity
           End Get
           Set(ByVal value As Location)
               Dim previousValue As Location = Me._Location.Entity
               If ((Object.Equals(previousValue, value) = False) _
                           OrElse (Me._Location.HasLoadedOrAssignedValue = False)) Then
                   Me.SendPropertyChanging()
                   If (Not (previousValue) Is Nothing) Then
                       Me._Location.Entity = Nothing
                       previousValue.LabTestPreloggeds.Remove(Me)
                   End If
                   Me._Location.Entity = value
                   If (Not (value) Is Nothing) Then
                       value.LabTestPreloggeds.Add(Me)
                       Me._LocationID = value.LocationID
                   Else
                       Me._LocationID = CType(Nothing, Nullable(Of Integer))
                   End If
                   Me.SendPropertyChanged("Location")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Same pattern for LocationSoil; Nothing removes this row from the old LocationSoil's
       ''' collection and clears _LocationSoilID.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="LocationSoil_LabTestPrelogged", Storage:="_LocationSoil", ThisKey:="LocationSoilID", OtherKey:="LocationSoilID", IsForeignKey:=True)> _
       Public Property LocationSoil() As LocationSoil
           Get
               Return Me._LocationSoil.Entity
           End Get
           Set(ByVal value As LocationSoil)
               Dim previousValue As LocationSoil = Me._LocationSoil.Entity
               If ((Object.Equals(previousValue, value) = False) _
                           OrElse (Me._LocationSoil.HasLoadedOrAssignedValue = False)) Then
                   Me.SendPropertyChanging()
                   If (Not (previousValue) Is Nothing) Then
                       Me._LocationSoil.Entity = Nothing
                       previousValue.LabTestPreloggeds.Remove(Me)
                   End If
                   Me._LocationSoil.Entity = value
                   If (Not (value) Is Nothing) Then
                       value.LabTestPreloggeds.Add(Me)
                       Me._LocationSoilID = value.LocationSoilID
                   Else
                       Me._LocationSoilID = CType(Nothing, Nullable(Of Integer))
                   End If
                   Me.SendPropertyChanged("LocationSoil")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Same pattern for TestType, rewriting _TestTypeID from the assigned TestType.
       ''' </summary>
       <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="TestType_LabTestPrelogged", Storage:="_TestType", ThisKey:="TestTypeID", OtherKey:="TestTypeID", IsForeignKey:=True)> _
       Public Property TestType() As TestType
           Get
               Return Me._TestType.Entity
           End Get
           Set(ByVal value As TestType)
               Dim previousValue As TestType = Me._TestType.Entity
               If ((Object.Equals(previousValue, value) = False) _
                           OrElse (Me._TestType.HasLoadedOrAssignedValue = False)) Then
                   Me.SendPropertyChanging()
                   If (Not (previousValue) Is Nothing) Then
                       Me._TestType.Entity = Nothing
                       previousValue.LabTestPreloggeds.Remove(Me)
                   End If
                   Me._TestType.Entity = value
                   If (Not (value) Is Nothing) Then
                       value.LabTestPreloggeds.Add(Me)
                       Me._TestTypeID = value.TestTypeID
                   Else
                       Me._TestTypeID = CType(Nothing, Nullable(Of Integer))
                   End If
                   Me.SendPropertyChanged("TestType")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Raised before a change, always with the shared empty-name arguments.
       ''' </summary>
       Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

       ''' <summary>
       ''' Raised after a change, with the property name or, for the reference setters, the
       ''' reference name.
       ''' </summary>
       Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

       ''' <summary>
       ''' Every setter calls this before assigning its field, so a tracker subscribed here sees the
       ''' object while it still holds the old value; Overridable lets a derived class add
       ''' behaviour.
       ''' </summary>
       Protected Overridable Sub SendPropertyChanging()
           RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
       End Sub

       ''' <summary>
       ''' Creates new arguments for each call carrying the given name; with no subscribers
       ''' RaiseEvent does nothing.
       ''' </summary>
       Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
           RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
       End Sub

       ''' <summary>
       ''' Called by _LabTestPreloggeds when a child is added: raises this row's PropertyChanging,
       ''' then sets the child's parent reference, whose setter copies this row's key into the
       ''' child's ParentLabTestPreloggedID.
       ''' </summary>
       Private Sub attach_LabTestPreloggeds(ByVal entity As LabTestPrelogged)
           Me.SendPropertyChanging()
           entity.LabTestPrelogged = Me
       End Sub

       ''' <summary>
       ''' Called when a child leaves the set; clearing the child's reference makes its setter set
       ''' the child's ParentLabTestPreloggedID to Nothing.
       ''' </summary>
       Private Sub detach_LabTestPreloggeds(ByVal entity As LabTestPrelogged)
           Me.SendPropertyChanging()
           entity.LabTestPrelogged = Nothing
       End Sub

       ''' <summary>
       ''' On add, a LabTestPreloggedPaddock row's LabTestPrelogged is pointed at this row, after
       ''' this row raises PropertyChanging; that class's setter then handles the row's own key.
       ''' </summary>
       Private Sub attach_LabTestPreloggedPaddocks(ByVal entity As LabTestPreloggedPaddock)
           Me.SendPropertyChanging()
           entity.LabTestPrelogged = Me
       End Sub

       ''' <summary>
       ''' On remove, the paddock row's reference is cleared to Nothing.
       ''' </summary>
       Private Sub detach_LabTestPreloggedPaddocks(ByVal entity As LabTestPreloggedPaddock)
           Me.SendPropertyChanging()
           entity.LabTestPrelogged = Nothing
       End Sub

       ''' <summary>
       ''' Same attach behaviour for RecommendationSoilMate rows.
       ''' </summary>
       Private Sub attach_RecommendationSoilMates(ByVal entity As RecommendationSoilMate)
           Me.SendPropertyChanging()
           entity.LabTestPrelogged = Me
       End Sub

       ''' <summary>
       ''' Clears the RecommendationSoilMate row's reference when it leaves the set.
       ''' </summary>
       Private Sub detach_RecommendationSoilMates(ByVal entity As RecommendationSoilMate)
           Me.SendPropertyChanging()
           entity.LabTestPrelogged = Nothing
       End Sub

       ''' <summary>
       ''' Same attach behaviour for LabTestGP rows.
       ''' </summary>
       Private Sub attach_LabTestGPs(ByVal entity As LabTestGP)
           Me.SendPropertyChanging()
           entity.LabTestPrelogged = Me
       End Sub

       ''' <summary>
       ''' Clears the LabTestGP row's reference when it leaves the set.
       ''' </summary>
       Private Sub detach_LabTestGPs(ByVal entity As LabTestGP)
           Me.SendPropertyChanging()
           entity.LabTestPrelogged = Nothing
       End Sub

   End Class
